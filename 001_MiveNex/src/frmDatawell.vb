' On load the dialog sets its captions from the language registry value and shows the stored
' BUOY-DATAFOLDER path. Browsing puts the chosen folder in the box and enables saving. Saving
' writes the box back and closes only once a read-back matches. The other button closes without
' writing, so edits in the box are dropped.
Option Compare Text

Imports System.ServiceProcess

''' <summary>
''' Loads and saves the export folder as the BUOY-DATAFOLDER registry value.
''' </summary>
Public Class frmDatawell
    Private Sub frmDatawell_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' If the registry read throws, neither setter runs and the designer captions stay.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception
        End Try
        Try
            ' This read has its own Try, so the path still loads if the caption step failed; a
            ' failed read leaves the box unchanged.
            txtDatawellPath.Text = GetRegKey("Software\Lordabex\AWS\Config", "BUOY-DATAFOLDER")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Cancelling the browser keeps both the current path and the save button's state.
        If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtDatawellPath.Text = FolderBrowserDialog1.SelectedPath
            btnSave.Enabled = True
        End If
    End Sub

    Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        btnSave.Enabled = True
        ' SetRegKey swallows its own errors, so the value is read back: a failed write is shown
        ' to the user and the dialog stays open.
        SetRegKey("Software\Lordabex\AWS\Config", "BUOY-DATAFOLDER", txtDatawellPath.Text)
        If GetRegKey("Software\Lordabex\AWS\Config", "BUOY-DATAFOLDER") <> txtDatawellPath.Text Then
            MsgBox(GetMsgByCode_Lang("_0174", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Exclamation)
            Return
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without touching the registry, whatever the box now holds.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A missing resource stops the remaining captions in this setter, but the error is swallowed
    ''' so the load goes on.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            btnSave.Text = My.Resources.RsrcfrmDegreanXariaEng.btnSave
            Button2.Text = My.Resources.RsrcfrmDegreanXariaEng.Button2
            Label3.Text = "Datawell Data Path:"
        Catch ex As Exception

        End Try
    End Sub
    Private Sub setToFarsi()
        Try
            btnSave.Text = My.Resources.RsrcfrmDegreanXariaFarsi.btnSave
            Button2.Text = My.Resources.RsrcfrmDegreanXariaFarsi.Button2
            Label3.Text = "مسیر داده‌های Datawell:"
        Catch ex As Exception

        End Try
    End Sub
End Class
