''' <summary>The question every report form asks before it saves and sends (here MINMAX's), in both languages.</summary>
<Collection("Reports")>
Public Class SaveQuestionTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
        s.Clear()
    End Sub

    <Fact>
    Public Sub TheSaveQuestionAsksForAnyReport()
        Try
            For Each ask As String() In {({"فارسی", "گزارش ذخیره و ارسال شود؟"}), ({"English", "Save and send the report?"})}
                SetConfig("language", ask(0))
                Using catcher As New MsgBoxCatcher, main As New frmMain
                    Station.Invoke(main, "mnuSubMaxMin_Click", Nothing, EventArgs.Empty)
                    Dim f As Form = CType(Station.ProgramType("mdlConfig").GetField("frmMinmaxptr").GetValue(Nothing), Form)
                    Station.Click(f, "btnSendSyn")
                    f.Close()
                    f.Dispose()
                    Assert.Equal(ask(1), catcher.Texts.FirstOrDefault)
                End Using
            Next
        Finally
            SetConfig("language", "فارسی")
        End Try
    End Sub
End Class
