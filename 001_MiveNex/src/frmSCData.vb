' Generates a monthly SCData file from the SYNOP records stored for the configured WMO code, then
' copies it into the configured SCData folder and records it in the database. Generate must run
' before Save, because it builds DatabaseLayer and sets SCDataFullFileName, which Save reads. Save
' is disabled until Generate is clicked. Option Compare Text makes the "=" and "<>" string tests
' here ignore case, including the language check and the path comparison before copying.
Option Compare Text

Imports System.IO

Public Class frmSCData
    Public CA As New clsConfigAccess
    Public DatabaseLayer As clsDataBase
    Private Const RegPath As String = "Software\Lordabex\AWS\Config"
    Private Busy_Logfile As Boolean = False

    ''' <summary>
    ''' Holds the path of the last generated file, for Save to read. Save changes it to the copy's
    ''' path.
    ''' </summary>
    Private SCDataFullFileName As String = ""
    ''' <summary>
    ''' If reading the language key throws, neither setter runs and the designer texts stay. Any
    ''' value other than "English" selects Farsi.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If mdlConfig.GetRegKey(RegPath, "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try

        txtSCDataPath.Text = My.Computer.FileSystem.SpecialDirectories.Desktop
        cmbYear.SelectedItem = Format(Now.Year, "00")
        cmbMonth.SelectedIndex = 0
        btnSave.Enabled = False
    End Sub

    Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        btnSave.Enabled = True
        Try
            ' If this throws, DatabaseLayer keeps its previous value or Nothing, so the later
            ' database call fails into the outer Catch.
            DatabaseLayer = New clsDataBase(CA.GetConfigItem(RegPath, "ICSDBConnectionString"))
        Catch ex As Exception
            MsgBox("DB ERROR:" + ex.Message)
        End Try
        Dim T As New DataTable
        Dim SCD As New clsSCData
        Dim dt As DateTime = Now
        Dim RepMsg As String = ""
        Dim res As Long
        Dim S_DateTime, E_DateTime As DateTime
        Try
            ' Cleared so that a failed run cannot leave an earlier file that the existence check
            ' would report as a success.
            SCDataFullFileName = ""
            SCD.Path = txtSCDataPath.Text + "\"
            Dim SCYear As Long = Val(cmbYear.SelectedItem)
            Dim SCMonth As Long = Val(cmbMonth.SelectedItem)
            ' A result of 0 means the month's start and end were filled in through the ByRef
            ' arguments. Any other value skips the query, and the run reports failure.
            res = SCD.GetSatrtEndDateTimeForEachMonth(SCYear, SCMonth, S_DateTime, E_DateTime)
            WriteLogs("SC_Data.GetSatrtEndDateTimeForEachMonth():" + res.ToString + " S_DateTime:" + S_DateTime.ToString("yyyy/MM/dd HH:mm:ss") + " E_DateTime:" + E_DateTime.ToString("yyyy/MM/dd HH:mm:ss"))
            If res = 0 Then
                res = DatabaseLayer.GetCreatedSYNOP_In_Month(CA.GetConfigItem(RegPath, "WMOCode"), S_DateTime, E_DateTime, T)
                WriteLogs("DatabaseLayer.GetCreatedSYNOP_In_Month():" + res.ToString)
                If T.Rows.Count > 0 Then
                    ' The period is the two-digit year followed by the padded month. For example,
                    ' 2024 and month 3 give 24 & "03" = "2403".
                    res = SCD.GenerateSCDataFile(T, CA.GetConfigItem(RegPath, "WMOCode"), SCYear - 2000 & SCMonth.ToString("0#"), SCDataFullFileName, RepMsg)
                    WriteLogs("SC_Data.GenerateSCDataFile():" + res.ToString + " Error Msg:" + RepMsg)
                Else
                    WriteLogs("There is no SYNOP(s) between " + S_DateTime.ToString("yyyy/MM/dd HH:mm:ss") + " and " + E_DateTime.ToString("yyyy/MM/dd HH:mm:ss") + " to SCData generation.")
                End If
            Else

            End If
            ' Success is judged only by whether a file exists at the returned path, not by res.
            If File.Exists(SCDataFullFileName) Then
                MsgBox("SCData produced successfully")
            Else
                MsgBox("SCData can not produce")
            End If

        Catch ex As Exception
            MsgBox("SCData can not produce")
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim dt As DateTime = Now
        Dim GenFileID As String
        Dim res As Long
        Try
            ' The ID joins the WMO code, the literal "03" and a timestamp to the minute. Two saves
            ' in the same minute therefore produce the same ID.
            GenFileID = CA.GetConfigItem(RegPath, "WMOCode") & "03" & dt.ToString("yyyyMMddHHmm")
            WriteLogs("GenFileID:" + GenFileID + " SCDataFullFileName:" + SCDataFullFileName)
            Dim fname As String
            ' Thrown into the outer Catch, so the user sees the failure message and nothing is
            ' inserted.
            If Not File.Exists(SCDataFullFileName) Then Throw New FileNotFoundException("SCData file not found", SCDataFullFileName)

            Try
                If Not Directory.Exists(GetRegKey(RegPath, "SCDataPath")) Then Directory.CreateDirectory(GetRegKey(RegPath, "SCDataPath"))
                If File.Exists(SCDataFullFileName) Then
                    ' Mid is 1-based, so starting at Length-11 with a count of 12 takes the last
                    ' twelve characters of the path as the stored file name.
                    fname = Mid(SCDataFullFileName, SCDataFullFileName.Length - 11, 12)
                    ' File.Copy does not overwrite; if it fails, nothing is stored and the failure
                    ' is shown. A file generated in that folder is already in place.
                    If Path.GetFullPath(Path.Combine(GetRegKey(RegPath, "SCDataPath"), fname)) <> Path.GetFullPath(SCDataFullFileName) Then
                        File.Copy(SCDataFullFileName, Path.Combine(GetRegKey(RegPath, "SCDataPath"), fname))
                    End If
                    WriteLog("File Copied")
                End If
            Catch ex As Exception
                ' Rethrown so that a directory or copy failure skips the insert and shows the
                ' outer failure message.
                Throw
            End Try

            ' From here on the path points to the copy in the configured folder, and that is the
            ' path recorded in the database.
            SCDataFullFileName = Path.Combine(GetRegKey(RegPath, "SCDataPath"), fname)
            res = DatabaseLayer.InsertGeneratedFile(CA.GetConfigItem(RegPath, "WMOCode"), GenFileID, "SCData", SCDataFullFileName, dt, False)
            WriteLogs("DatabaseLayer.InsertGeneratedFile():" + res.ToString)
            MsgBox("SCData saved successfully in DataBase")
        Catch ex As Exception
            MsgBox("SCData can not saved successfully in DataBase")
        End Try
    End Sub


    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Cancelling the dialog keeps the current output folder.
            txtSCDataPath.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub


    ''' <summary>
    ''' An exception stops the remaining assignments, so later captions keep their previous text.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Label2.Text = My.Resources.RsrcfrmSCDataEng.Label2
            Label1.Text = My.Resources.RsrcfrmSCDataEng.Label1
            Label3.Text = My.Resources.RsrcfrmSCDataEng.Label3
            btnGenerate.Text = My.Resources.RsrcfrmSCDataEng.btnGenerate
            btnSave.Text = My.Resources.RsrcfrmSCDataEng.btnSave

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' As with English, a failure partway leaves the remaining captions unchanged.
    ''' </summary>
    Private Sub setToFarsi()

        Try
            Label2.Text = My.Resources.RsrcfrmSCDataFarsi.Label2
            Label1.Text = My.Resources.RsrcfrmSCDataFarsi.Label1
            Label3.Text = My.Resources.RsrcfrmSCDataFarsi.Label3
            btnGenerate.Text = My.Resources.RsrcfrmSCDataFarsi.btnGenerate
            btnSave.Text = My.Resources.RsrcfrmSCDataFarsi.btnSave

        Catch ex As Exception

        End Try
    End Sub


End Class
