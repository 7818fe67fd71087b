' Fills the form's contact links and company label from the values returned for the Config key,
' writing a default back through SetRegKey whenever one is blank, and then sets the captions from
' the stored language. The update check reads name and version pairs from the HKLM Versions key
' into Soft_list, asks the update web service for each program's latest version, compares the two,
' and reports the outdated names in message boxes. Option Compare Text makes every string
' comparison here case-insensitive, including the language test and the text fallback in
' IsOlderVersion.
Option Compare Text
Imports Microsoft.Win32
Public Class frmSystem
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Refilled by Load_Version_List on each check, which clears it first so entries from earlier
    ''' checks do not pile up.
    ''' </summary>
    Public Soft_list As New List(Of SOFT_VER)


    Private Sub frmSystem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim currDir As String
        currDir = My.Application.Info.DirectoryPath
        Try

            lnklblWebSite.Text = CA.GetConfigItem("Software\Lordabex\AWS\Config", "WEBSITE")
            lnklblEmail.Text = CA.GetConfigItem("Software\Lordabex\AWS\Config", "EMAIL")
            lblPhone.Text = CA.GetConfigItem("Software\Lordabex\AWS\Config", "PHONE")
            Label12.Text = CA.GetConfigItem("Software\Lordabex\AWS\Config", "COMPANYNAME")
            ' Each item is fetched again rather than taken from the label, and a blank one gets
            ' its default both shown and stored, so the next load finds a value.
            If CA.GetConfigItem("Software\Lordabex\AWS\Config", "WEBSITE") = "" Then
                lnklblWebSite.Text = "http://www.weatherstation.example"
                SetRegKey("Software\Lordabex\AWS\Config", "WEBSITE", "http://www.weatherstation.example")
            End If
            If CA.GetConfigItem("Software\Lordabex\AWS\Config", "EMAIL") = "" Then
                lnklblEmail.Text = "info@weatherstation.example"
                SetRegKey("Software\Lordabex\AWS\Config", "EMAIL", "info@weatherstation.example")
            End If
            If CA.GetConfigItem("Software\Lordabex\AWS\Config", "PHONE") = "" Then
                lblPhone.Text = "+98 21 00000000"
                SetRegKey("Software\Lordabex\AWS\Config", "PHONE", "+98 21 00000000")
            End If
            If CA.GetConfigItem("Software\Lordabex\AWS\Config", "COMPANYNAME") = "" Then
                Label12.Text = " Sample Co."
                SetRegKey("Software\Lordabex\AWS\Config", "COMPANYNAME", " Sample Co.")
            End If

        Catch ex As Exception
            lblPhone.Text = "+98 21 00000000"
            lnklblEmail.Text = "info@weatherstation.example"
            lnklblWebSite.Text = "http://www.weatherstation.example"
            Label12.Text = "Sample Co."

        End Try

        Try
            ' Any other value, including an empty one or "english" in another case, is handled as
            ' stated by the text comparison, so everything but English selects Farsi; errors leave
            ' the designer captions in place.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                PictureBox1.SizeMode = PictureBoxSizeMode.Zoom
                lnklblWebSite.Visible = True
                setToFarsi()

            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start(lnklblWebSite.Text)
    End Sub

    Private Sub setToEnglish()
        Try

            Button1.Text = My.Resources.RsrcfrmSystemENG.Button1
            Label1.Text = My.Resources.RsrcfrmSystemENG.Label1
            Label4.Text = My.Resources.RsrcfrmSystemENG.Label4
            Me.Text = My.Resources.RsrcfrmSystemENG.text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub setToFarsi()
        Try
            Button1.Text = My.Resources.RsrcfrmSystemFarsi.Button1
            Label1.Text = My.Resources.RsrcfrmSystemFarsi.Label1
            Label4.Text = My.Resources.RsrcfrmSystemFarsi.Label4
            Me.Text = My.Resources.RsrcfrmSystemFarsi.text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        StartToCheckUpdate()
    End Sub

    Public Sub StartToCheckUpdate()
        Try

            ' 0 means the list was read, 1 means the Versions key could not be read.
            Dim RESULT_ As Integer = Load_Version_List("Software\Lordabex\AWS\Config\Versions", Soft_list)
            Dim AppsToUpdate As String = ""
            ' A result of 1 means the Versions key could not be read, and the check stops with a
            ' message.
            If RESULT_ = 0 Then
                For i = 0 To Soft_list.Count - 1
                    ' Check all programs for needs to update

                    If NeedToUpdate(Soft_list(i).SOFT_Name, Soft_list(i).SOFT_Ver) Then
                        ' Each name is appended with a leading separator, so programs A and B give
                        ' " , A , B".
                        AppsToUpdate = AppsToUpdate + " , " & Soft_list(i).SOFT_Name
                    End If
                Next i
            ElseIf RESULT_ = 1 Then
                MsgBox("The list of installed programs could not be read.")
                Exit Sub
            End If

            ' Both messages appear even when no program needs an update, the second then ending
            ' after the colon.
            MsgBox("LastUpdateTime= " & GetRegKey("Software\Lordabex\AWS\Config", "LastUpdateTime").ToString())
            MsgBox("Program needs update : " & AppsToUpdate)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Versions are compared as numbers when both parse, otherwise as text. Any case not
    ''' matched falls through and returns False.
    ''' </summary>
    Public Function NeedToUpdate(ByVal softName As String, ByVal version As String) As Boolean
        ' An empty version is read as unrecorded and always counts as needing an update.
        If version = "" Then
            Return True
        ElseIf IsOlderVersion(version, GetUpdateVersions(softName)) Then
            Return True
        End If
    End Function

    Private Function IsOlderVersion(ByVal installed As String, ByVal latest As String) As Boolean
        Dim a As System.Version = Nothing
        Dim b As System.Version = Nothing
        ' A one-number version such as "9" reads as "9.0".
        If System.Version.TryParse(installed & IIf(InStr(installed, ".") = 0, ".0", ""), a) AndAlso System.Version.TryParse(latest & IIf(InStr(latest, ".") = 0, ".0", ""), b) Then
            ' Numeric comparison keeps "1.10" newer than "1.9", where a text comparison would call
            ' "1.10" the older one.
            Return a < b
        End If
        ' Reached when either side fails to parse; if the server lookup failed, latest is Nothing,
        ' which VB compares as an empty string, so a non-empty installed version is never reported
        ' as older.
        Return installed < latest
    End Function

    Public Function GetUpdateVersions(ByVal exename As String) As String
        Dim result As String = Nothing
        Try
            ' A new client is made per call; any failure shows a message and the function returns
            ' Nothing.
            Dim UpdateClient As New UpdateService.WebServiceSoapClient
            result = UpdateClient.Get_Version(exename)
            WriteLog(result)
        Catch ex As Exception
            MsgBox("Access to the server is not Possible.")
        End Try

        Return result
    End Function


    Public Function Load_Version_List(ByVal KeyAddress As String, ByRef VerList As List(Of SOFT_VER)) As Long
        Dim i As Integer = 0
        Dim key As Microsoft.Win32.RegistryKey = Nothing
        Dim subkey As Microsoft.Win32.RegistryKey = Nothing
        ' SOFT_VER is a structure, so each Add stores a copy and reusing this one variable across
        ' values is harmless.
        Dim vAr As New SOFT_VER
        Dim vArA() As String

        Try
            VerList.Clear()
        Catch ex As Exception

        End Try

        Try
            ' OpenSubKey returns Nothing for a missing key, so GetValueNames then throws and the
            ' function returns 1.
            subkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(KeyAddress)
            For Each ValueName As String In subkey.GetValueNames()
                ' Values are stored as "version|path"; a value without "|" makes vArA(1) throw,
                ' which also blanks the version, so "2.1" alone becomes an empty version and is
                ' then flagged for update.
                vArA = Split(CStr(subkey.GetValue(ValueName)), "|")
                vAr.SOFT_Name = ValueName
                Try
                    vAr.SOFT_Ver = vArA(0)
                    vAr.SOFT_Path = vArA(1)

                Catch ex As Exception
                    vAr.SOFT_Ver = ""
                    vAr.SOFT_Path = ""
                End Try


                VerList.Add(vAr)
            Next
            Return 0
        Catch exp As Exception
            Return 1
        Finally
            ' Runs on both the success and failure returns, so the key handle is released either
            ' way.
            If subkey IsNot Nothing Then subkey.Close()
        End Try

    End Function

    ''' <summary>
    ''' One entry per registry value: the value name, and the version and path split from its data.
    ''' </summary>
    Public Structure SOFT_VER
        Public SOFT_Name As String
        Public SOFT_Ver As String
        Public SOFT_Path As String
    End Structure

    Private Sub LinkLabel1_LinkClicked_1(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)

    End Sub
End Class
