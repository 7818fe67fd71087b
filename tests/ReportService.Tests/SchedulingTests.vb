''' <summary>
''' When the minute tick makes which report: the slot masks of the schedule form, the creation
''' minute, and the last-created key that keeps a slot from being made twice.
''' </summary>
Public Class SchedulingTests

    <Fact>
    Public Sub Tick_AtTheCurrentTime_MakesTheMetarSlotOnce()
        ' minutes 28 and 29 belong to the half-hour report, and 59 would end the hour mid-test
        Do While Now.Minute = 28 OrElse Now.Minute = 29 OrElse Now.Minute = 59
            Threading.Thread.Sleep(5000)
        Loop
        Using run As New ServiceRun
            TestRegistry.SetConfig("CreateReport", "0")
            TestRegistry.SetConfig("LastCreationReportTimeMETAR", "")
            run.Invoke("tmrGenerateStandardReport_Tick", Nothing, EventArgs.Empty)
            Assert.Equal(1, run.Reports("METAR").Rows.Count)
            Assert.Equal(Format(Now.AddHours(1), "yyyyMMddHH"), TestRegistry.GetConfig("LastCreationReportTimeMETAR"))

            ' the next tick in the same hour finds the slot made
            run.Invoke("tmrGenerateStandardReport_Tick", Nothing, EventArgs.Empty)
            Assert.Equal(1, run.Reports("METAR").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Masks_ReadOneCharacterPerSlot()
        TestRegistry.SetConfig("LoggingPath", Path.GetTempPath())
        Dim s As New AWS_StandardReportService
        ' METAR: one character per hour
        Assert.False(s.MetShouldBeGen(5, "111110111111111111111111"))
        Assert.True(s.MetShouldBeGen(6, "111110111111111111111111"))
        ' SYNOP: one character per synoptic hour, hour / 3
        Assert.False(s.SynShouldBeGen(15, "11111011"))
        Assert.True(s.SynShouldBeGen(18, "11111011"))
        Assert.False(s.SynShouldBeGen(4, "11111111"))
    End Sub

End Class
