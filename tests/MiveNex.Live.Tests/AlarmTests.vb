''' <summary>
''' The alarm timer (tmrAlarmSynMet, started by both main windows): at minute 50 it queues the SYNOP
''' reminder in the synoptic hours and the METAR reminder in the others. The machine clock can't be
''' set here, so the tick runs at the present time and what it queued is checked against that time.
''' </summary>
<Collection("Live")>
Public Class AlarmTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
    End Sub

    <Fact>
    Public Sub TheTickQueuesTheReminderOfThePresentMinute()
        S.Db.Execute("DELETE FROM tblAlarmDefinations")
        S.Db.Execute("INSERT INTO tblAlarmDefinations (WMOCode, FK_AlarmTypeID) SELECT 40754, AlarmTypeID FROM tblAlarmTypes")
        Dim before, after As String
        Do
            S.Db.Execute("DELETE FROM tblAlarmQueue")
            before = Format(Date.Now, "HH:mm")
            Station.Invoke("mdlConfig", "tmrAlarmSynMet_Tick", Nothing, EventArgs.Empty)
            after = Format(Date.Now, "HH:mm")
        Loop Until before = after
        CType(Station.GetField("mdlConfig", "_tmrAlarmSynMet"), Timers.Timer).Enabled = False
        Dim queued = S.Db.Execute("SELECT AlarmContent FROM tblAlarmQueue").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToList
        If before.EndsWith(":50") Then
            Dim synop As Boolean = {"23", "02", "05", "08", "11", "14", "17", "20"}.Contains(before.Substring(0, 2))
            Assert.Equal({If(synop, "msg\synop.wav", "msg\metar.wav")}, queued)
        Else
            Assert.Empty(queued)
        End If
    End Sub

    <Fact>
    Public Sub EveryAlarmMessageIsASoundOfTheProgram()
        Using f As New frmMain
            For Each name As String In {"DBDISCONNECTALARM", "SERVERALARM", "SENSORQUALITYALARM", "SYNOPALARM", "METARALARM", "RAINALARM", "WARNING"}
                Assert.True(File.Exists(f.ReturnAlarmMessage(name)), name)
            Next
            Station.StopTimers(f)
        End Using
    End Sub
End Class
