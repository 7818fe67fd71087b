''' <summary>
''' A one-time data patch driven by a WMO code entered in TextBox1, with progress logged to
''' RichTextBox1 in green for success and red for failure. On the button click it checks a registry
''' flag and, if unset, runs three database steps in order: a type change, padding of logger module
''' IDs, and padding of the sensor-type link IDs. Each step catches its own errors, so later steps
''' still run after a failure. The flag is written only when every step succeeds. After that the
''' patch refuses to run again, and the WMO code box is prefilled from the registry on load.
''' </summary>
Public Class Form1

    Private busy_logfile1 As Boolean = False

    Private Sub RichTextBox1_KeyPress(ByVal sender As System.Object, _
      ByVal e As System.Windows.Forms.KeyPressEventArgs) _
      Handles RichTextBox1.KeyPress

        If Asc(e.KeyChar) >= Asc(1) And _
        Asc(e.KeyChar) <= Asc(4) Or _
        e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) Then

        Else
            e.KeyChar = (Chr(0))
        End If
    End Sub
    Public Sub writetext(ByVal log As String)
        While busy_logfile1 : Application.DoEvents() : End While
        busy_logfile1 = True
        Try
            RichTextBox1.AppendText(log & ControlChars.NewLine)
        Catch ex As Exception
        Finally
            busy_logfile1 = False
        End Try
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text = "" Then
            MsgBox("Enter WMOCode .")
            Exit Sub
        End If
        If GetRegKey(regAdd, "AWSPatch001-ChangeID") = "False" Or GetRegKey(regAdd, "AWSPatch001-ChangeID") = "" Then
            Dim stepFailed As Boolean = False
            Try
                DatabaseLayer.usp_ChangeIDType()
                RichTextBox1.SelectionColor = Color.Green
                writetext("FrcID,samplingID type changed.")
            Catch ex As Exception
                RichTextBox1.SelectionColor = Color.Red
                writetext("FrcID,samplingID type not changed." & ex.Message)
                stepFailed = True
            End Try
            Dim dtLoggerModule As DataTable
            Dim ChangeID As String
            Try

                dtLoggerModule = New DataTable
                DatabaseLayer.usp_tblLoggerModules_SelectAll(dtLoggerModule, Trim(TextBox1.Text))
                ' If the first ID is already 7 characters, the IDs count as converted. Exit Try
                ' then skips the rest of this step, and the link-ID step still runs. An
                ' empty table throws here and lands in the Catch below.
                If dtLoggerModule.Rows(0).Item("LoggerModuleID").ToString.Length = 7 Then
                    Exit Try
                End If
                For i As Integer = 0 To dtLoggerModule.Rows.Count - 1
                    If Mid(dtLoggerModule.Rows(i).Item("LoggerModuleID"), 6, dtLoggerModule.Rows(i).Item("LoggerModuleID").ToString.Length) < 10 Then

                        ChangeID = Mid(dtLoggerModule.Rows(i).Item("LoggerModuleID"), 1, 5) & "0" & Mid(dtLoggerModule.Rows(i).Item("LoggerModuleID"), 6, dtLoggerModule.Rows(i).Item("LoggerModuleID").ToString.Length)
                    Else
                        ChangeID = dtLoggerModule.Rows(i).Item("LoggerModuleID")
                    End If
                    DatabaseLayer.usp_tblLoggerModules_Update_ID(dtLoggerModule.Rows(i).Item("LoggerModuleID"), ChangeID)
                    RichTextBox1.SelectionColor = Color.Green
                    writetext("LoggerModuleID  changed= " & ChangeID)
                Next
            Catch ex As Exception
                RichTextBox1.SelectionColor = Color.Red
                writetext("LoggerModuleID  not changed." & ex.Message)
                stepFailed = True
            End Try


            Dim dtLoggerModule_SensorType As DataTable
            Dim ChangeID_LoggerModule_SensorType As String
            Try

                dtLoggerModule_SensorType = New DataTable
                DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_bywmocode(dtLoggerModule_SensorType, Trim(TextBox1.Text))

                For i As Integer = 0 To dtLoggerModule_SensorType.Rows.Count - 1
                    If Mid(dtLoggerModule_SensorType.Rows(i).Item("JoinSensorType_LoggerModuleID"), 6, dtLoggerModule_SensorType.Rows(i).Item("JoinSensorType_LoggerModuleID").ToString.Length).Length < 4 Then
                        '7078051
                        ChangeID_LoggerModule_SensorType = Mid(dtLoggerModule_SensorType.Rows(i).Item("JoinSensorType_LoggerModuleID"), 1, 5) & "0" & Mid(dtLoggerModule_SensorType.Rows(i).Item("JoinSensorType_LoggerModuleID"), 6, dtLoggerModule_SensorType.Rows(i).Item("JoinSensorType_LoggerModuleID").ToString.Length)
                    Else
                        ChangeID_LoggerModule_SensorType = dtLoggerModule_SensorType.Rows(i).Item("JoinSensorType_LoggerModuleID")

                    End If
                    DatabaseLayer.usp_tblJoinSensorType_LoggerModule_Update_ID(dtLoggerModule_SensorType.Rows(i).Item("JoinSensorType_LoggerModuleID"), ChangeID_LoggerModule_SensorType)
                    RichTextBox1.SelectionColor = Color.Green
                    writetext("JoinSensorType_LoggerModuleID  changed= " & ChangeID_LoggerModule_SensorType)
                Next
                ' Reached only when the link loop finishes without error; the flag is set only
                ' when the two earlier steps also succeeded.
                If Not stepFailed Then
                    SetRegKey(regAdd, "AWSPatch001-ChangeID", True)
                    MsgBox("successfully finished.")
                End If
            Catch ex As Exception
                RichTextBox1.SelectionColor = Color.Red
                writetext("JoinSensorType_LoggerModuleID  not changed." & ex.Message)
            End Try
        Else
            MsgBox("You use this app once.you can not use it again.")
            Exit Sub
        End If

    End Sub

 
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = GetRegKey(regAdd, "WMOCode")
    End Sub
End Class
