' Lets the user choose between the main communication channel and a secondary one, and pick the
' server address used with the main channel. On load it reads the stored channel flag and a
' pipe-separated address list from the Config registry key, fills the combo box and preselects the
' saved ServerIP. Each read has its own Try, so a missing value only leaves that control at its
' default. Save writes the choice back and closes; Cancel closes without writing anything.
Option Compare Text

Public Class frmMannualComunicationselect
    Private Sub frmMannualComunicationselect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Option Compare Text makes this test case-insensitive; any other value, or a missing
            ' one, selects the secondary option.
            If GetRegKey("Software\Lordabex\AWS\Config", "MainComunication") = "True" Then
                rbMain.Checked = True
                rbSecondary.Checked = False
            Else
                rbMain.Checked = False
                rbSecondary.Checked = True

            End If
        Catch ex As Exception

        End Try

        Dim allIP As String = ""
        Try
            cmbxallIP.Items.Clear()
        Catch ex As Exception

        End Try

        Try
            allIP = GetRegKey("Software\Lordabex\AWS\Config", "AllIP")
        Catch ex As Exception

        End Try

        Try
            Dim tmpIPStr As String = ""

            Dim ipArr() As String = Split(allIP, "|")
            ' The loop stops at Length - 2, so the last piece after the final pipe is not added:
            ' "a|b|" splits into "a", "b", "" and adds two items, while an empty value adds none.
            For i = 0 To ipArr.Length - 2
                cmbxallIP.Items.Add(ipArr(i))
            Next

            ' If the saved address is not in the list, nothing is selected.
            cmbxallIP.SelectedItem = GetRegKey("Software\Lordabex\AWS\Config", "ServerIP")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Select Case rbMain.Checked
                Case True
                    ' If no address is selected this line throws: the error is logged and shown,
                    ' the three keys below are left unchanged and the form stays open.
                    SetRegKey("Software\Lordabex\AWS\Config", "ServerIP", cmbxallIP.SelectedItem.ToString)
                    SetRegKey("Software\Lordabex\AWS\Config", "MainComunication", "True")
                    ' Choosing the main channel also clears the DialUP and GPRS flags.
                    SetRegKey("Software\Lordabex\AWS\Config", "DialUP", "False")
                    SetRegKey("Software\Lordabex\AWS\Config", "GPRS", "False")


                Case Else

                    ' The secondary choice writes only the flag and shows a message; ServerIP,
                    ' DialUP and GPRS keep their stored values. If neither option is checked,
                    ' nothing is written and the form still closes.
                    If rbSecondary.Checked = True Then
                        SetRegKey("Software\Lordabex\AWS\Config", "MainComunication", "False")
                        MsgBox("از صفحه تنظیمات سرویس نوع بستر پشتیبان را تعیین کنید")
                    End If

            End Select

        Catch ex As Exception
            DatabaseLayer.usp_tblLogs_Insert(stWmocode, "MiveNex", "MiveNex_Log", Now.ToString("yyyy/MM/dd HH:mm:ss"), "Error_Log", "save setting in mannualcomunicat errion select form error " + ex.Message)
            MsgBox(GetMsgByCode_Lang("_0174", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Exclamation)
            Return
        End Try

        ' Reached only when the save succeeded.
        Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
    End Sub



End Class
