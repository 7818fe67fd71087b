''' <summary>
''' A settings form that lets the user choose a folder for each of eight fixed executable names,
''' plus up to three typed name and folder pairs, and saves them as values under one Versions
''' registry key. On load it fills the eight fixed boxes from that key. Each browse button reuses
''' the one FolderBrowserDialog1, so the dialog keeps the SelectedPath of the previous pick.
''' Button10 then writes every non-empty box back through SetRegKey, seeds a "script" value if
''' absent, and closes the form.
''' </summary>
Public Class frmBrowse

    ''' <summary>
    ''' Every browse handler follows this pattern: the chosen path replaces the box text only on OK,
    ''' so cancelling leaves whatever was typed or loaded.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then txtMain.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then txtSender.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then txtReport.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then txtStandard.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then txtDaily.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then txtWatch.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then txtDial.Text = FolderBrowserDialog1.SelectedPath
    End Sub


    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then txtaws.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    ''' <summary>
    ''' txtexe is the folder half of the first custom pair, whose value name is typed into txtother;
    ''' Button10 saves it only when both boxes are filled.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then txtexe.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    ''' <summary>
    ''' Reads the eight fixed value names from the Versions key into their boxes. The stored string
    ''' is shown as-is, so a path saved by Button10 with a leading "|" and trailing backslash
    ''' appears with them. The three custom pairs are never loaded back.
    ''' </summary>
    Private Sub frmBrowse_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All reads share one Try with an empty Catch. If any read throws, the remaining boxes
        ' keep their designer text and no message is shown.
        Try
            Dim str As String
            str = GetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS_Main_Service.exe")
            txtMain.Text = str


            Dim str1 As String
            str1 = GetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS_Sender_Service.exe")
            txtSender.Text = str1

            Dim str2 As String
            str2 = GetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS_Report_Sender_Service.exe")
            txtReport.Text = str2

            Dim str3 As String
            str3 = GetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS_StandardReportService.exe")
            txtStandard.Text = str3

            Dim str4 As String
            str4 = GetRegKey("Software\Lordabex\AWS\Config\Versions", "GenerateDailyParameter.exe")
            txtDaily.Text = str4

            Dim str5 As String
            str5 = GetRegKey("Software\Lordabex\AWS\Config\Versions", "WatchDogService.exe")
            txtWatch.Text = str5

            Dim str6 As String
            str6 = GetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS_DialUp_Service.exe")
            txtDial.Text = str6

            Dim str7 As String
            str7 = GetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS Plus.exe")
            txtaws.Text = str7
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Closes without writing, so any edits made on the form are dropped.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves each filled box under its value name in the Versions key, in a fixed order. An empty
    ''' box is skipped, not cleared, so the value already in the registry stays.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Try
            ' The non-empty test also guards Mid. With an empty string the start position would be
            ' 0, and Mid throws for a start below 1.
            If txtMain.Text <> "" Then
                '//Setting Main Service Path
                If Mid(txtMain.Text, txtMain.Text.Length, 1) = "\" Then
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS_Main_Service.exe", txtMain.Text)
                Else
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS_Main_Service.exe", "|" & txtMain.Text & "\")
                End If
            End If
            If txtSender.Text <> "" Then
                '//Setting Second Service Path
                If Mid(txtSender.Text, txtSender.Text.Length, 1) = "\" Then
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS_Sender_Service.exe", txtSender.Text)
                Else
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS_Sender_Service.exe", "|" & txtSender.Text & "\")
                End If
            End If
            If txtReport.Text <> "" Then
                '//Setting Third Service Path
                If Mid(txtReport.Text, txtReport.Text.Length, 1) = "\" Then
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS_Report_Sender_Service.exe", txtReport.Text)
                Else
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS_Report_Sender_Service.exe", "|" & txtReport.Text & "\")
                End If
            End If
            If txtStandard.Text <> "" Then
                '//Setting standard Service Path
                If Mid(txtStandard.Text, txtStandard.Text.Length, 1) = "\" Then
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS_StandardReportService.exe", txtStandard.Text)
                Else
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS_StandardReportService.exe", "|" & txtStandard.Text & "\")
                End If
            End If
            If txtDaily.Text <> "" Then
                '//Setting Daily Service Path
                If Mid(txtDaily.Text, txtDaily.Text.Length, 1) = "\" Then
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", "GenerateDailyParameter.exe", txtDaily.Text)
                Else
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", "GenerateDailyParameter.exe", "|" & txtDaily.Text & "\")
                End If
            End If
            If txtWatch.Text <> "" Then
                '//Setting watch Service Path
                If Mid(txtWatch.Text, txtWatch.Text.Length, 1) = "\" Then
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", "WatchDogService.exe", txtWatch.Text)
                Else
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", "WatchDogService.exe", "|" & txtWatch.Text & "\")
                End If
            End If
            If txtDial.Text <> "" Then
                '//Setting dial Service Path
                If Mid(txtDial.Text, txtDial.Text.Length, 1) = "\" Then
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS_DialUp_Service.exe", txtDial.Text)
                Else
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS_DialUp_Service.exe", "|" & txtDial.Text & "\")
                End If
            End If
            If txtaws.Text <> "" Then
                '//Setting AWS Service Path
                If Mid(txtaws.Text, txtaws.Text.Length, 1) = "\" Then
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS Plus.exe", txtaws.Text)
                Else
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", "AWS Plus.exe", "|" & txtaws.Text & "\")
                End If
            End If
            ' The custom pairs use the typed name as the registry value name and the folder as its
            ' data. Both must be non-empty. And evaluates both sides, which here only reads two
            ' Text properties.
            If txtexe.Text <> "" And txtother.Text <> "" Then
                If Mid(txtexe.Text, txtexe.Text.Length, 1) = "\" Then
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", txtother.Text, txtexe.Text)
                Else
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", txtother.Text, "|" & txtexe.Text & "\")
                End If
            End If
            ' The second custom pair follows the same rule as the first. If two pairs share a
            ' name, the later write replaces the earlier one.
            If txtEXE2.Text <> "" And txtOther2.Text <> "" Then
                If Mid(txtEXE2.Text, txtEXE2.Text.Length, 1) = "\" Then
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", txtOther2.Text, txtEXE2.Text)
                Else
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", txtOther2.Text, "|" & txtEXE2.Text & "\")
                End If
            End If
            ' In the third custom pair, a name that repeats a fixed one, such as
            ' WatchDogService.exe, overwrites the value written for that fixed box above.
            If txtEXE3.Text <> "" And txtOther3.Text <> "" Then
                If Mid(txtEXE3.Text, txtEXE3.Text.Length, 1) = "\" Then
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", txtOther3.Text, txtEXE3.Text)
                Else
                    SetRegKey("Software\Lordabex\AWS\Config\Versions", txtOther3.Text, "|" & txtEXE3.Text & "\")
                End If
            End If
            ' "script" is written only when reading it returns an empty string. Repeated saves
            ' therefore keep whatever script value is already stored.
            If GetRegKey("Software\Lordabex\AWS\Config\Versions", "script") = "" Then
                SetRegKey("Software\Lordabex\AWS\Config\Versions", "script", "sp00|")
            End If
            ' Reached only if every write succeeded. An exception keeps the form open and shows
            ' its message, and writes made before it stay in the registry.
            Me.Close()
        Catch ex As Exception
            ' Shows the exception text and leaves the form open, so the user can correct a box and
            ' save again.
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Fills the folder half of the second custom pair. Its name goes in txtOther2, which has no
    ''' browse button and must be typed.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then txtEXE2.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    ''' <summary>
    ''' Fills the folder half of the third custom pair, saved only together with the name typed in
    ''' txtOther3.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then txtEXE3.Text = FolderBrowserDialog1.SelectedPath
    End Sub
End Class
