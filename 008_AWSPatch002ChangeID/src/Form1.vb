' Patches a SQL Server database from a Windows form. A button click first applies four schema
' changes through DatabaseLayer, guarded by a registry flag. It then runs a chosen SQL script file
' on a worker thread. The script is read whole, stripped of a fixed header, split into batches at
' lines holding only GO, and run batch by batch; a batch that fails because an object already
' exists may be rewritten from CREATE to ALTER and run again. All progress goes to RichTextBox1
' through writetext, which moves calls from the worker onto the UI thread, and Button1_Click pumps
' messages while it waits so those calls can complete.
Imports System.Text.RegularExpressions

Public Class Form1
    Private con As New SqlClient.SqlConnection
    Private com As New SqlClient.SqlCommand
    Private da As New SqlClient.SqlDataAdapter
    Private ds As New DataSet
    ''' <summary>
    ''' Set while writetext appends; writetext moves worker-thread calls onto the UI thread, so the
    ''' wait on this flag only comes into play when DoEvents re-enters writetext.
    ''' </summary>
    Dim busy_logfile1 As Boolean = False
    Private Sub RichTextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RichTextBox1.KeyPress
        ' Asc(1) and Asc(4) turn the numbers into the strings "1" and "4", so the test admits the
        ' digit keys 1 to 4 plus Backspace; And binds tighter than Or.
        If Asc(e.KeyChar) >= Asc(1) And Asc(e.KeyChar) <= Asc(4) Or e.KeyChar = ChrW(Keys.Back) Then
        Else
            ' A KeyChar of Chr(0) makes the control drop the key.
            e.KeyChar = Chr(0)
        End If
    End Sub
    ''' <summary>
    ''' Appends one line to RichTextBox1. Callers set SelectionColor first to pick its colour. Calls
    ''' from another thread are re-run on the UI thread through a blocking Invoke and then return.
    ''' </summary>
    Public Sub writetext(ByVal log As String)
        ' textbox is not multi-thread protected, so I'll make 
        'slightly thread safe
        If RichTextBox1.InvokeRequired Then
            RichTextBox1.Invoke(New Action(Of String)(AddressOf writetext), log)
            Return
        End If

        ' Waits, still handling window messages, while another append is under way.
        While busy_logfile1
            Application.DoEvents()
        End While
        busy_logfile1 = True
        ' Append failures are swallowed so logging never aborts the caller, and Finally always
        ' clears the flag.
        Try
            RichTextBox1.AppendText(log & vbCrLf)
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
        If txtpath.Text = "" Then
            MsgBox("Select Last sql update file.")
            Exit Sub
        End If

        ' The schema steps run only while the registry value is missing or "False". Each step has
        ' its own Try, so a failing step does not stop the later ones.
        If GetRegKey("Software\Lordabex\AWS\Config", "AWSPatch002-ChangeID") = "False" Or GetRegKey("Software\Lordabex\AWS\Config", "AWSPatch002-ChangeID") = "" Then
            Try
                DatabaseLayer.changeTblmodulefiled()
                RichTextBox1.SelectionColor = Color.Green
                writetext("ext_module added.")
            Catch ex As Exception
                ' This text is the start of SQL Server's duplicate-column message, taken here as a
                ' sign the column is already present.
                If ex.Message.Contains("Column names in each table must be uniqu") Then
                    RichTextBox1.SelectionColor = Color.Red
                    writetext("You run this program before")
                Else
                    RichTextBox1.SelectionColor = Color.Red
                    writetext("ext_module can not added." & ex.Message)
                End If

            End Try

            Try
                DatabaseLayer.changeTblDailyfiled()
                RichTextBox1.SelectionColor = Color.Green
                writetext("Is_Sent added.")
            Catch ex As Exception

                If ex.Message.Contains("Column names in each table must be uniqu") Then
                    RichTextBox1.SelectionColor = Color.Red
                    writetext("You run this program before")
                Else
                    RichTextBox1.SelectionColor = Color.Red
                    writetext("Is_Sent can not added." & ex.Message)
                End If

            End Try
            Try
                DatabaseLayer.changeTblDailyfiled_default()
                RichTextBox1.SelectionColor = Color.Green
                writetext("Is_Sent default change.")
            Catch ex As Exception

                If ex.Message.Contains("Column names in each table must be uniqu") Then
                    RichTextBox1.SelectionColor = Color.Red
                    writetext("You run this program before")
                Else
                    RichTextBox1.SelectionColor = Color.Red
                    writetext("Is_Sent default can not change." & ex.Message)
                End If

            End Try


            Try
                DatabaseLayer.usp_tblLoggerModules_Update_Ext()
                RichTextBox1.SelectionColor = Color.Green
                writetext("[Ext_Module]  changed to false")
                ' Only the fourth step's success sets the flag, even when earlier steps failed; if
                ' this step fails, the next click retries all four.
                SetRegKey("Software\Lordabex\AWS\Config", "AWSPatch002-ChangeID", "True")
            Catch ex As Exception

                RichTextBox1.SelectionColor = Color.Red
                writetext("[Ext_Module]  not changed." & ex.Message)
            End Try
        End If
        CheckForIllegalCrossThreadCalls = False
        Dim sa As String = txtpath.Text
        Try

            ' Case-sensitive test on the whole path. Without "sp" no script runs, and the error
            ' line is logged.
            Dim ok As Boolean = False
            If sa.Contains("sp") Then
                ' The lambda captures ok, so the worker's result is visible here after Join
                ' returns True.
                Dim Othread As New Threading.Thread(Sub() ok = Parsefile(sa))
                Button1.Enabled = False
                Othread.Start()
                ' The loop keeps the form responsive until the script ends. Parsefile catches
                ' batch errors itself, so the success line below follows even when batches failed.
                Do While Not Othread.Join(50)
                    ' DoEvents also lets the UI thread run the Invoke calls that writetext and
                    ' Parsefile make from the worker, each of which blocks the worker until it
                    ' runs.
                    Application.DoEvents()
                Loop
                Button1.Enabled = True

            End If
            If ok Then
                RichTextBox1.SelectionColor = Color.Green
                writetext("Script reader successful.")
            Else
                RichTextBox1.SelectionColor = Color.Red
                writetext("Script reader error.")
            End If

        Catch ex As Exception
            writetext("Script reader error.")

        End Try
    End Sub
    ''' <summary>
    ''' Runs the script at exename against the database named by the ICSDBConnectionString registry
    ''' value. Returns True once every batch has been tried, and False when the file, the connection
    ''' or a non-SQL error stops the run.
    ''' </summary>
    Public Function Parsefile(ByVal exename As String) As Boolean
        Try
            ' Sets the log colour on the UI thread before this method writes any line.
            RichTextBox1.Invoke(New MethodInvoker(Sub() RichTextBox1.SelectionColor = Color.Red))

            Try
                CheckForIllegalCrossThreadCalls = False
                Dim ContinueAferfailed As Boolean = False
                ' These header blocks are removed below only when they appear exactly like this:
                ' CRLF-separated, with no extra spaces.
                Dim Line1 As String = "SET ANSI_NULLS ON" & vbCrLf & "GO" & vbCrLf & "SET QUOTED_IDENTIFIER ON" & vbCrLf & "GO"
                Dim Line2 As String = "USE [ICSDB]" & vbCrLf & "GO"
                Dim str As String = exename
                Dim strline As String = ""
                Dim str1 As System.IO.FileStream
                Dim re As System.IO.StreamReader
                Try
                    str1 = New System.IO.FileStream(str, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
                    re = New System.IO.StreamReader(str1)

                    While Not re.EndOfStream
                        ' Each line is preceded by CRLF, so the text starts with an empty line and
                        ' the multi-line header strings can match across the joined lines.
                        strline = strline & vbCrLf & re.ReadLine
                    End While
                Catch ex As Exception
                End Try

                strline = strline.Replace(Line1, "")
                strline = strline.Replace(Line2, "")
                ' The upper-case copy decides whether GO appears anywhere. The single-batch path
                ' also uses it for one CREATE TABLE test.
                Dim s As String = UCase(strline)

                ' If the file could not be opened, re is Nothing here. The outer Catch then ends
                ' the parse, logs the error and nothing runs.
                re.Close()
                str1.Close()

                Dim conn As New Data.SqlClient.SqlConnection
                conn.ConnectionString = GetRegKey("Software\Lordabex\AWS\Config", "ICSDBConnectionString")
                Dim dsX As New DataSet
                Dim comX As New SqlClient.SqlCommand

                comX.Connection = conn
                ' Zero removes the command time limit, so long scripts are not cut off.
                comX.CommandTimeout = 0
                comX.CommandType = CommandType.Text

                conn.Open()
                Try

                    ' Any "GO" in any case, even inside a word, selects this path. If no line is
                    ' GO on its own, Split returns the whole text as one piece.
                    If s.Contains("GO") Then

                        ' A line holding only GO, in any case, is a batch separator, and Split
                        ' cuts only at such lines.
                        strline = Regex.Replace(strline, "^[ \t]*go[ \t]*(?=\r?$)", "GO", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
                        Dim IMPLSTR As String = "GO"
                        ' Example: "\r\nCREATE PROC p AS SELECT 1\r\n go \r\nSELECT 2" is first
                        ' normalised to a bare GO line, then splits into "\r\nCREATE PROC p AS
                        ' SELECT 1\r\n" and "\r\nSELECT 2"; the lookahead keeps the line breaks in
                        ' the pieces.
                        Dim IMPLSTRAr() As String = Regex.Split(strline, "^" & IMPLSTR & "(?=\r?$)", RegexOptions.Multiline)
                        ' Every piece runs, including the last one; blank pieces are skipped.
                        For a As Integer = 0 To IMPLSTRAr.Count - 1

                            Try
                                ' Reset before the blank check, so a skipped piece never re-runs
                                ' the previous batch.
                                ContinueAferfailed = False
                                If IMPLSTRAr(a).Trim() = "" Then Continue For

                                comX.CommandType = CommandType.Text
                                comX.CommandText = IMPLSTRAr(a)
                                comX.ExecuteNonQuery()

                            Catch ex As SqlClient.SqlException
                                ' Only SqlException is caught here. Any other exception leaves the
                                ' loop and is swallowed by the Catch further down, so the method
                                ' returns False without a log line.
                                Dim buid As String = ex.Message
                                If buid.Contains("There is already an object named ") Then
                                    ' Not covers only the parenthesised group. The rewrite happens
                                    ' when the batch mentions none of that group's names, or any
                                    ' name listed after it. The ALTER TABLE and CREATE TABLE tests
                                    ' are case-insensitive; the name tests are not.
                                    If Not (UCase(IMPLSTRAr(a).ToString).Contains("ALTER TABLE") _
                                            Or (IMPLSTRAr(a).ToString).Contains("usp_GetReportForSendingbySMS") _
                           Or (IMPLSTRAr(a).ToString).Contains("tblSMSInfo_ISExist") _
                           Or (IMPLSTRAr(a).ToString).Contains("tblSMSInfo_ISSend") _
                           Or (IMPLSTRAr(a).ToString).Contains("usp_GetSMSAlarm") _
                           Or (IMPLSTRAr(a).ToString).Contains("usp_tblReports_UpdateSendToSwitchBYSMSID") _
                           Or (IMPLSTRAr(a).ToString).Contains("usp_tblSendSMSInfo_ISSend") _
                           Or (IMPLSTRAr(a).ToString).Contains("usp_tblSendSMSInfo_UpdateISSend") _
                           Or (IMPLSTRAr(a).ToString).Contains("usp_tblSMSInfo_Delete") _
                           Or UCase(IMPLSTRAr(a).ToString).Contains("CREATE TABLE") _
                           Or (IMPLSTRAr(a).ToString).Contains("usp_GetCreatedFilesInCurrentMonth") _
                            Or (IMPLSTRAr(a).ToString).Contains("usp_tblReport_SelectRow_For_")) _
                           Or IMPLSTRAr(a).ToString.Contains("usp_tblSMSInfo_GetCompleteSMS") _
                           Or IMPLSTRAr(a).ToString.Contains("usp_tblSMSInfo_GetReportContentBYReportID") _
                           Or IMPLSTRAr(a).ToString.Contains("usp_tblSMSInfo_GetSMSThatRecAllPart") _
                           Or IMPLSTRAr(a).ToString.Contains("usp_tblSMSInfo_Insert") _
                           Or IMPLSTRAr(a).ToString.Contains("usp_tblSMSInfo_Insert_Center") _
                           Or IMPLSTRAr(a).ToString.Contains("usp_tblSMSInfo_ISReportExist") _
                           Or IMPLSTRAr(a).ToString.Contains("usp_tblSMSInfo_Update_Center") _
                           Or IMPLSTRAr(a).ToString.Contains("usp_tblSMSInfo_Update") Then

                                        ' Only these three spellings change, and only where the word
                                        ' starts a procedure, function, view or trigger definition.
                                        IMPLSTRAr(a) = Regex.Replace(IMPLSTRAr(a).ToString, "\bcreate(?=\s+(?i:proc|procedure|function|view|trigger)\b)", "ALTER")
                                        IMPLSTRAr(a) = Regex.Replace(IMPLSTRAr(a).ToString, "\bCreate(?=\s+(?i:proc|procedure|function|view|trigger)\b)", "ALTER")
                                        IMPLSTRAr(a) = Regex.Replace(IMPLSTRAr(a).ToString, "\bCREATE(?=\s+(?i:proc|procedure|function|view|trigger)\b)", "ALTER")
                                        ' Example: a batch "Create Procedure dbo.x ..." becomes
                                        ' "ALTER Procedure dbo.x ..." and runs a second time
                                        ' below.
                                        ContinueAferfailed = True

                                    End If
                                ElseIf buid.Contains("Column names in each table must be unique") Or buid.Contains("Column already has a DEFAULT bound") Then
                                Else
                                    ' Duplicate-column and existing-default errors are skipped
                                    ' silently as already applied. Every other SQL error is logged
                                    ' with the zero-based piece index.
                                    writetext("Error for item " & a & vbCrLf & ex.Message)
                                End If

                            End Try

                            ' A second failure is logged, and the loop goes on to the next piece.
                            If ContinueAferfailed Then

                                Try

                                    comX.CommandType = CommandType.Text
                                    comX.CommandText = IMPLSTRAr(a)
                                    comX.ExecuteNonQuery()

                                Catch ex As Exception
                                    writetext("Error for item " & a & "  " & ex.Message)

                                End Try

                            End If
                        Next


                    Else

                        ' Without GO the whole text is a single command, and any exception type is
                        ' caught here.
                        Try


                            comX.CommandType = CommandType.Text
                            comX.CommandText = strline
                            ContinueAferfailed = False
                            comX.ExecuteNonQuery()

                        Catch ex As Exception
                            Dim buid As String = ex.Message
                            If buid.Contains("There is already an object named ") Then
                                ' Same shape as the batch path. Here ALTER TABLE and CREATE TABLE
                                ' are tested case-sensitively on strline, and s adds an upper-case
                                ' CREATE TABLE test inside the negated group.
                                If Not (strline.ToString.Contains("ALTER TABLE") _
                                       Or strline.ToString.Contains("CREATE TABLE") _
                                        Or (strline.ToString).Contains("usp_GetReportForSendingbySMS") _
                           Or (strline.ToString).Contains("tblSMSInfo_ISExist") _
                           Or (strline.ToString).Contains("tblSMSInfo_ISSend") _
                           Or (strline.ToString).Contains("usp_GetSMSAlarm") _
                           Or (strline.ToString).Contains("usp_tblReports_UpdateSendToSwitchBYSMSID") _
                           Or (strline.ToString).Contains("usp_tblSendSMSInfo_ISSend") _
                           Or (strline.ToString).Contains("usp_tblSendSMSInfo_UpdateISSend") _
                           Or (strline.ToString).Contains("usp_tblSMSInfo_Delete") _
                           Or s.ToString.Contains("CREATE TABLE") _
                           Or (strline.ToString).Contains("usp_GetCreatedFilesInCurrentMonth") _
                            Or (strline.ToString).Contains("usp_tblReport_SelectRow_For_")) _
                           Or (strline.ToString).Contains("usp_tblSMSInfo_GetCompleteSMS") _
                           Or (strline.ToString).Contains("usp_tblSMSInfo_GetReportContentBYReportID") _
                           Or (strline.ToString).Contains("usp_tblSMSInfo_GetSMSThatRecAllPart") _
                           Or (strline.ToString).Contains("usp_tblSMSInfo_Insert") _
                           Or (strline.ToString).Contains("usp_tblSMSInfo_Insert_Center") _
                           Or (strline.ToString).Contains("usp_tblSMSInfo_ISReportExist") _
                           Or (strline.ToString).Contains("usp_tblSMSInfo_Update_Center") _
                           Or (strline.ToString).Contains("usp_tblSMSInfo_Update") _
                            Or (strline.ToString).Contains("usp_GetCreatedFilesInCurrentMonth") _
                            Or (strline.ToString).Contains("usp_tblReport_SelectRow_For_") Then

                                    strline = Regex.Replace(strline.ToString, "\bcreate(?=\s+(?i:proc|procedure|function|view|trigger)\b)", "ALTER")
                                    strline = Regex.Replace(strline.ToString, "\bCreate(?=\s+(?i:proc|procedure|function|view|trigger)\b)", "ALTER")
                                    strline = Regex.Replace(strline.ToString, "\bCREATE(?=\s+(?i:proc|procedure|function|view|trigger)\b)", "ALTER")
                                    ContinueAferfailed = True

                                End If
                            ElseIf buid.Contains("Column names in each table must be unique") Or buid.Contains("Column already has a DEFAULT bound") Then
                            Else
                                writetext("Error for  " & ex.Message)
                            End If

                        End Try

                        If ContinueAferfailed Then

                            Try

                                comX.CommandType = CommandType.Text
                                comX.CommandText = strline
                                ' Only this path logs the retry and its success.
                                writetext("reExecuting scipt  ")
                                comX.ExecuteNonQuery()
                                writetext("Operation finish successfully  ")


                            Catch ex As Exception
                                writetext("Error for  " & ex.Message)
                            End Try

                        End If
                    End If
                    Return True

                Catch ex As Exception

                Finally
                    ' Closes the connection on every exit from this block, the Return included.
                    conn.Dispose()
                End Try

            Catch ex As Exception
                ' Failures reading the file, closing the reader or opening the connection end up
                ' here. They are logged, and the method returns False.
                writetext(ex.Message)
            End Try

        Catch ex As Exception

        End Try
    End Function

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Prefills the WMOCode box from the registry; Button1_Click will not run while the box is
        ' empty.
        TextBox1.Text = GetRegKey("Software\Lordabex\AWS\Config", "WMOCode")
    End Sub

  
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpath.Click
        ' Cancelling the dialog keeps the previous path.
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            txtpath.Text = OpenFileDialog1.FileName
        End If
    End Sub
    
End Class
