' Startup form that picks one of two operating modes, remembers the choice in the registry and
' opens the matching main form. Load refuses a second copy, applies the stored language, seeds
' missing settings and, when "always" is stored, skips the dialog and opens the stored form at
' once. The continue button writes the mode flags and switches three Windows services between
' disabled and automatic start. It then opens whichever form the stored flags name. Option Compare
' Text makes every string "=" here case-insensitive, including the language test and the file-name
' match in MonoCopies.
Option Compare Text
Public Class frmStart
    ''' <summary>
    ''' Checking one mode clears the other, so at most one is selected. The cleared button raises
    ''' its own handler, but its guard stops it doing anything.
    ''' </summary>
    Private Sub rbKhokar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbKhokar.CheckedChanged
        If rbKhokar.Checked Then
            rbSonati.Checked = False
        End If
    End Sub

    Private Sub rbSonati_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSonati.CheckedChanged
        If rbSonati.Checked Then
            rbKhokar.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Ends the process at once; no setting is written on this path.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click

        End

    End Sub

    ''' <summary>
    ''' Application.Exit followed by End tears the whole process down, so closing this form also
    ''' closes any main form opened from it. Any failure here is ignored.
    ''' </summary>
    Private Sub frmStart_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Application.Exit()
            End
        Catch ex As Exception

        End Try
    End Sub
    Function PrevInstance() As Boolean
        ' UBound is the array length minus one, so it exceeds 0 only when two or more processes
        ' share this name. With two copies the length is 2, UBound is 1, and the result is True.
        If UBound(Diagnostics.Process.GetProcessesByName(Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0 OrElse MonoCopies() > 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Under Mono every program runs under the name of the runtime, so the copies of this program are
    ''' told by the program file in their command line. Elsewhere this gives 0.
    ''' </summary>
    Function MonoCopies() As Integer
        ' Under Mono the count includes this process itself, so one running copy gives 1 and
        ' PrevInstance needs more than 1.
        If Type.GetType("Mono.Runtime") Is Nothing Then Return 0
        Dim exe As String = IO.Path.GetFileName(Application.ExecutablePath)
        Dim count As Integer = 0
        For Each p As Diagnostics.Process In Diagnostics.Process.GetProcesses()
            Try
                ' cmdline holds the arguments separated by NUL characters. A match on any
                ' argument's file name counts the process once. Processes whose file cannot be
                ' read fall into the Catch and are skipped.
                If IO.File.ReadAllText("/proc/" & p.Id & "/cmdline").Split(ChrW(0)).Any(Function(a) IO.Path.GetFileName(a) = exe) Then count += 1
            Catch ex As Exception
            End Try
        Next
        Return count
    End Function

    Private Sub frmStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs before anything is read or written, so a second copy changes no settings.
        If PrevInstance() = True Then
            MsgBox("another instance is run.")
            End
        End If
        Try
            ' A missing or unreadable language value falls through to Farsi, or leaves the
            ' designer captions if the read throws.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try
        ' Rewritten on every start: the version text and the install directory with a trailing
        ' backslash, joined by "|".
        SetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS Plus.exe", "93.0912.1|" & My.Application.Info.DirectoryPath & "\")
        Try
            ' CBool throws when the stored value is missing or not boolean. The Catch then stores
            ' False, and the checkbox keeps its designer state.
            chbxAlways.Checked = CBool(GetRegKey("Software\Lordabex\AWS\Config", "chbxAlways"))
        Catch ex As Exception
            SetRegKey("Software\Lordabex\AWS\Config", "chbxAlways", False)
        End Try
        Try
            ' Only an empty value is reset, so an existing count survives restarts.
            If GetRegKey("Software\Lordabex\AWS\Config", "UnsentReportCount") = "" Then
                SetRegKey("Software\Lordabex\AWS\Config", "UnsentReportCount", 0)
            End If
        Catch ex As Exception
            SetRegKey("Software\Lordabex\AWS\Config", "UnsentReportCount", 0)

        End Try
        Try
            If GetRegKey("Software\Lordabex\AWS\Config", "chbxAlways") = True Then
                rbSonati.Checked = CBool(GetRegKey("Software\Lordabex\AWS\Config", "rbSonati"))
                rbKhokar.Checked = CBool(GetRegKey("Software\Lordabex\AWS\Config", "rbKhokar"))
                ' ShowDialog blocks, so Load does not finish until the chosen main form closes.
                ' Hiding first keeps this form out of sight meanwhile.
                Me.Hide()
                If CBool(GetRegKey("Software\Lordabex\AWS\Config", "rbSonati")) = True Then
                    frmMainSonati.ShowDialog()
                ElseIf CBool(GetRegKey("Software\Lordabex\AWS\Config", "rbKhokar")) = True Then
                    frmMain.ShowDialog()
                End If
            Else
                rbSonati.Checked = CBool(GetRegKey("Software\Lordabex\AWS\Config", "rbSonati"))
                rbKhokar.Checked = CBool(GetRegKey("Software\Lordabex\AWS\Config", "rbKhokar"))
            End If
        Catch ex As Exception
            ' On a failed read the defaults favour rbKhokar. They are only written to the registry
            ' here; the buttons are left as they were.
            SetRegKey("Software\Lordabex\AWS\Config", "rbKhokar", True)
            SetRegKey("Software\Lordabex\AWS\Config", "rbSonati", False)

        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsaveANDcontinue.Click

        WriteLog("step111")
        Try
            ' An empty language value is taken as a sign the settings could not be written. The
            ' message only warns, and the steps below still run.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "" Then
                MsgBox("Your program should start as administrator.")
            End If
        Catch ex As Exception
            MsgBox("Your program should start as administrator.")
        End Try

        Try
            If chbxAlways.Checked = True Then
                SetRegKey("Software\Lordabex\AWS\Config", "chbxAlways", True)
            Else
                SetRegKey("Software\Lordabex\AWS\Config", "chbxAlways", False)
            End If
            If rbSonati.Checked = True Then
                SetRegKey("Software\Lordabex\AWS\Config", "rbSonati", True)
                SetRegKey("Software\Lordabex\AWS\Config", "rbKhokar", False)

                ' Each service is stopped in its own Try, so a missing or failing service does not
                ' prevent the others from being handled.
                Try
                    Dim aws As ServiceProcess.ServiceController = FindService("AWS Main Service")
                    If Not aws Is Nothing Then

                        If aws.Status = ServiceProcess.ServiceControllerStatus.Running Then

                            aws.Stop()
                            aws.Refresh()
                            WriteLog("aws main servise stop")
                        End If
                    End If
                Catch ex As Exception
                    WriteLog("aws main servise stop err " & ex.Message)
                End Try
                WriteLog("step112")
                Try
                    Dim aws As ServiceProcess.ServiceController = FindService("GenerateDailyParameter")
                    If Not aws Is Nothing Then

                        If aws.Status = ServiceProcess.ServiceControllerStatus.Running Then

                            aws.Stop()
                            aws.Refresh()
                            WriteLog("aws main servise stop")
                        End If
                    End If
                Catch ex As Exception

                End Try
                WriteLog("step113")

                Try
                    Dim aws As ServiceProcess.ServiceController = FindService("AWS_StandardReportService")
                    If Not aws Is Nothing Then

                        If aws.Status = ServiceProcess.ServiceControllerStatus.Running Then

                            aws.Stop()
                            aws.Refresh()
                            WriteLog("aws main servise stop")

                        End If
                    End If
                Catch ex As Exception

                End Try
                WriteLog("step114")
                ' Gives the stop requests time to take effect before the start type is changed.
                delay(2000)

                Try
                    ' A Start value of 4 marks a Windows service as disabled, so these services
                    ' stay off after a reboot.
                    SetRegKey("SYSTEM\CurrentControlSet\Services\AWS Main Service", "Start", 4)
                    SetRegKey("SYSTEM\CurrentControlSet\Services\AWS_StandardReportService", "Start", 4)
                    SetRegKey("SYSTEM\CurrentControlSet\Services\GenerateDailyParameter", "Start", 4)
                Catch ex As Exception

                End Try
            ElseIf rbKhokar.Checked = True Then
                Try
                    ' A Start value of 2 is automatic start. These services are not started now,
                    ' only at the next boot.
                    SetRegKey("SYSTEM\CurrentControlSet\Services\AWS Main Service", "Start", 2)
                    SetRegKey("SYSTEM\CurrentControlSet\Services\AWS_StandardReportService", "Start", 2)
                    SetRegKey("SYSTEM\CurrentControlSet\Services\GenerateDailyParameter", "Start", 2)
                Catch ex As Exception

                End Try

                SetRegKey("Software\Lordabex\AWS\Config", "rbKhokar", True)
                SetRegKey("Software\Lordabex\AWS\Config", "rbSonati", False)
            End If

        Catch ex As Exception
            WriteLog("step err")

        End Try
        WriteLog("step115")
        Me.Hide()
        Try

            ' The form to open is chosen from the stored flags, not from the buttons. If a write
            ' above failed, the previously stored mode wins.
            If CBool(GetRegKey("Software\Lordabex\AWS\Config", "rbSonati")) = True Then
                frmMainSonati.ShowDialog()
            ElseIf CBool(GetRegKey("Software\Lordabex\AWS\Config", "rbKhokar")) = True Then
                frmMain.ShowDialog()
            End If
        Catch ex As Exception
            WriteLog("step err 2" & ex.Message)
        End Try

        WriteLog("step116")

    End Sub
    ''' <summary>
    ''' Each caption is copied from the English resource class. If one read throws, the later
    ''' captions keep their current text.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.GroupBox1.Text = My.Resources.rsrcfrmStartEng.GroupBox1
            Me.btnsave.Text = My.Resources.rsrcfrmStartEng.btnsave
            Me.btnsaveANDcontinue.Text = My.Resources.rsrcfrmStartEng.btnsaveANDcontinue
            Me.rbSonati.Text = My.Resources.rsrcfrmStartEng.rbSonati
            Me.rbKhokar.Text = My.Resources.rsrcfrmStartEng.rbKhokar
            Me.chbxAlways.Text = My.Resources.rsrcfrmStartEng.chbxAlways
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as setToEnglish, using the Farsi resource class.
    ''' </summary>
    Private Sub setToFarsi()
        Try
            Me.GroupBox1.Text = My.Resources.RsrcfrmStartFarsi.GroupBox1
            Me.btnsave.Text = My.Resources.RsrcfrmStartFarsi.btnsave
            Me.btnsaveANDcontinue.Text = My.Resources.RsrcfrmStartFarsi.btnsaveANDcontinue
            Me.rbSonati.Text = My.Resources.RsrcfrmStartFarsi.rbSonati
            Me.rbKhokar.Text = My.Resources.RsrcfrmStartFarsi.rbKhokar
            Me.chbxAlways.Text = My.Resources.RsrcfrmStartFarsi.chbxAlways
        Catch ex As Exception
        End Try
    End Sub

End Class
