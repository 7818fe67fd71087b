' Lets the user pick a .DAT file, copies it into the configured data folder, and records the copy
' through DatabaseLayer.InsertGeneratedFile. Button1 fills the path box, and btnSave reads that
' box. On load, the labels are set to English or Farsi from a registry value. WriteLogs writes to
' daily log files, but only when the logging flag in the configuration is on. Text comparison
' makes the "=" and "<>" string tests case-insensitive, but String.Contains still compares
' case-sensitively.
Option Compare Text

Public Class frmSCDatasave

    Private Const RegPath As String = "Software\Lordabex\AWS\Config"
    Public CA As New clsConfigAccess
    ''' <summary>
    ''' Set while WriteLogs is writing, so that a second call waits instead of opening the same file
    ''' at the same time.
    ''' </summary>
    Private Busy_Logfile As Boolean = False

    Private SCDataFullFileName As String = ""

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default is a folder, not a .DAT file, so Save does nothing until the user picks a
        ' file.
        txtSCDataPath.Text = My.Computer.FileSystem.SpecialDirectories.Desktop

        Try
            ' Any other value selects Farsi. If the read throws, neither runs and the designer
            ' texts stay.
            If GetRegKey(RegPath, "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub WriteLogs(ByVal log As String)
        Dim strLog As String = ""
        If (CA.GetConfigItem(RegPath, "ReportSenderLoggingEnabled") = True) Then

            Do While Busy_Logfile
                ' DoEvents keeps the UI responsive while waiting. This lets a reentrant call from
                ' an event handler wait here until the first call finishes.
                Application.DoEvents()
            Loop
            Busy_Logfile = True

            Try
                strLog = Format(Now, "yyyyMMdd")
                ' The day folder name is appended to LoggingPath without a separator, so the
                ' configured path must end with a backslash.
                If (Not System.IO.Directory.Exists(CA.GetConfigItem(RegPath, "LoggingPath") & strLog)) Then
                    System.IO.Directory.CreateDirectory(CA.GetConfigItem(RegPath, "LoggingPath") & strLog)
                End If
                Dim tw As New System.IO.StreamWriter(CA.GetConfigItem(RegPath, "LoggingPath") & strLog & "\" & "AWS_Report_Sender_Service_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                tw.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & log)
                tw.Close()
            Catch ex As System.Exception
                ' Failures are reported to a separate error file in the same folder. If that write
                ' also fails, the error is dropped.
                Try
                    Dim tw As New System.IO.StreamWriter(CA.GetConfigItem(RegPath, "LoggingPath") & strLog & "\" & "AWS_Report_Sender_Service_Log_Error_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
                    tw.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") & ":" & "AWS_Report_Sender_Service:" & ex.Message)
                    tw.Close()
                Catch exx As System.Exception

                End Try
            Finally
                ' Clearing the flag in Finally stops later calls from waiting forever after an
                ' exception.
                Busy_Logfile = False
            End Try
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim InsertedDateTime As DateTime = Now
        Dim LastFileID As String = ""
        Dim LastGFID As Long
        Try
            ' The ID is WMOCode, then "03", then a 12-digit minute timestamp. For a code "X", this
            ' gives "X03" followed by yyyyMMddHHmm.
            LastFileID = CA.GetConfigItem(RegPath, "WMOCode") & "03" & InsertedDateTime.ToString("yyyyMMddHHmm")
            SCDataFullFileName = txtSCDataPath.Text
            WriteLogs("GenFileID:" & LastFileID & " SCDataFullFileName:" & SCDataFullFileName)
            ' Mid is 1-based, so this takes the last 12 characters. A path shorter than 12
            ' characters gives a start below 1, which throws and shows the failure message. A
            ' non-.DAT path does nothing.
            If Mid(SCDataFullFileName, SCDataFullFileName.Length - 11, 12).Contains(".DAT") Then
                Dim fileName As String = ""
                Try
                    If Not System.IO.Directory.Exists(GetRegKey(RegPath, "SCDataPath")) Then
                        System.IO.Directory.CreateDirectory(mdlConfig.GetRegKey(RegPath, "SCDataPath"))
                    End If


                    If System.IO.File.Exists(SCDataFullFileName) Then
                        fileName = System.IO.Path.GetFileName(SCDataFullFileName)
                        ' Errors here, such as an existing target file, show the failure and no
                        ' database record is written. A file chosen in that folder is already in place.
                        If System.IO.Path.GetFullPath(System.IO.Path.Combine(GetRegKey(RegPath, "SCDataPath"), fileName)) <> System.IO.Path.GetFullPath(SCDataFullFileName) Then
                            System.IO.File.Copy(SCDataFullFileName, System.IO.Path.Combine(GetRegKey(RegPath, "SCDataPath"), fileName))
                        End If
                        WriteLog("File Copied")
                    End If
                Catch ex As Exception
                    ' Rethrowing sends any copy or folder error to the outer handler's failure
                    ' message.
                    Throw
                End Try

                ' fileName stays empty when the chosen file does not exist.
                If fileName = "" Then
                    Throw New System.IO.FileNotFoundException(SCDataFullFileName)
                End If
                ' The database records the copy in the data folder, not the original location.
                SCDataFullFileName = System.IO.Path.Combine(mdlConfig.GetRegKey(RegPath, "SCDataPath"), fileName)
                LastGFID = DatabaseLayer.InsertGeneratedFile(CA.GetConfigItem(RegPath, "WMOCode"), LastFileID, "SCData", SCDataFullFileName, InsertedDateTime, False)
                WriteLogs("DatabaseLayer.InsertGeneratedFile():" & LastGFID)
                MsgBox("SCData saved successfully in DataBase")

            End If
        Catch ex As Exception
            MsgBox("SCData can not saved successfully in DataBase")


        End Try
    End Sub



    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Only the text box is updated here. Save reads the path from the box when it is
            ' clicked.
            txtSCDataPath.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub setToEnglish()
        ' Missing resources are ignored, and the designer texts stay.
        Try
            Me.Label3.Text = My.Resources.RsrcfrmSCDataSaveEng.Label3
            Me.Text = My.Resources.RsrcfrmSCDataSaveEng.text
            Me.btnSave.Text = My.Resources.RsrcfrmSCDataSaveEng.btnSave
        Catch ex As Exception
        End Try
    End Sub

    Private Sub setToFarsi()
        Try
            Me.Label3.Text = My.Resources.RsrcfrmSCDataSaveFarsi.Label3
            Me.Text = My.Resources.RsrcfrmSCDataSaveFarsi.text
            Me.btnSave.Text = My.Resources.RsrcfrmSCDataSaveFarsi.btnSave
        Catch ex As Exception
        End Try
    End Sub


End Class
