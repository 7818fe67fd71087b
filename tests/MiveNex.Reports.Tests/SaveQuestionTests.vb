''' <summary>The question every report form asks before it saves and sends (here MINMAX's), in both languages.</summary>
<Collection("Reports")>
Public Class SaveQuestionTests
    Private ReadOnly S As Station

    Public Sub New(ByVal s As Station)
        Me.S = s
        ' Empties tblReports and tblMiscellaneous, so earlier reports do not interfere.
        s.Clear()
    End Sub

    <Fact>
    Public Sub TheSaveQuestionAsksForAnyReport()
        Try
            ' Each pair holds a language setting and the save question expected in that language.
            For Each ask As String() In {({"فارسی", "گزارش ذخیره و ارسال شود؟"}), ({"English", "Save and send the report?"})}
                SetConfig("language", ask(0))
                Using catcher As New MsgBoxCatcher, main As New frmMain
                    Station.OnForm(main, "mnuSubMaxMin_Click", "frmMinmaxptr", Sub(f) Station.Click(f, "btnSendSyn"))
                    Assert.Equal(ask(1), catcher.Texts.FirstOrDefault)
                End Using
            Next
        Finally
            ' Restores the language the Station fixture sets, for the tests that follow.
            SetConfig("language", "فارسی")
        End Try
    End Sub
End Class
