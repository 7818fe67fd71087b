' Login dialog that shows its captions in English or Farsi according to a registry language value,
' fills a username list from the database, and checks the chosen name and typed password through a
' login query. When a row comes back, its group decides which menu and toolbar items are switched
' on in frmMain and frmMainSonati. Administrators get extra configuration, station and user items.
' The username is then saved to the registry and read back into the status label of both main
' forms. Most failures either show a message in lblError or are swallowed silently, so the form
' stays open for another try.
Option Compare Text
Imports Microsoft.VisualBasic

Imports System.Drawing.Drawing2D
Imports System.Drawing.Graphics
Imports System.Security.Permissions

Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Imports System
Imports System.IO.Ports
Imports System.Data.SqlClient
Public Class frmLogIn

    Private Sub FormLogIn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Option Compare Text makes this comparison case-insensitive. Any other value,
            ' including an empty one, selects Farsi. If GetRegKey throws, neither method runs and
            ' the designer captions stay.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Call setToEnglish()
            Else
                Call setToFarsi()
            End If
        Catch ex As Exception
        End Try

        Try
            ' Enter now fires btnLogin and Esc fires btnCancel.
            Me.AcceptButton = Me.btnLogin
            Me.CancelButton = Me.btnCancel
            Me.cmboUsername.Focus()
        Catch ex As Exception

        End Try
        Dim dt As New DataTable
        Try
            DatabaseLayer.usp_tbluser_Select(dt)
            ' Names are added in the row order the query returns.
            For i As Integer = 0 To dt.Rows.Count - 1 Step 1
                Me.cmboUsername.Items.Add(dt.Rows(i).Item("Username").ToString)
            Next
            ' On an empty table, setting SelectedIndex to 0 throws ArgumentOutOfRangeException, so
            ' the catch puts that message in lblError and the list stays empty.
            Me.cmboUsername.SelectedIndex = 0
        Catch ex As Exception
            lblError.Text = ex.Message
        End Try

    End Sub

    Private con As New SqlConnection()
    Private dr As SqlDataReader
    Private com As New SqlCommand()
    Private da As New SqlDataAdapter
    Private ds As New DataSet
    ''' <summary>
    ''' Passed to the login query and then read as its result by btnLogin_Click.
    ''' </summary>
    Private tblSensors_Main_Ref As DataTable
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click

        Try
            DatabaseLayer.usp_tbluser_Select4Login(tblSensors_Main_Ref, cmboUsername.SelectedItem, txtPassword.Text)
            Dim nPointer As Integer
            Try
                ' With no matching row, Rows(0) throws and control jumps to the inner catch, which
                ' shows message _0001. The same happens if the table was never set.
                nPointer = (tblSensors_Main_Ref.Rows(0).Item("UserID"))
                ' The group name is compared case-insensitively, so "administrator" in any casing
                ' takes this branch.
                If UCase(tblSensors_Main_Ref.Rows(0).Item("GroupName")) = UCase("Administrator") Then
                    frmMain.tsLoggerConfiguration.Enabled = True
                    frmMain.mnuSubtsLoggerConfiguration.Enabled = True
                    frmMain.mnuSubtsLoggerConfiguration.Enabled = True
                    frmMain.tsmnuServiceSettings.Enabled = True
                    frmMain.mnuSubStation.Enabled = True
                    frmMain.mnuSubeditStation.Enabled = True
                    frmMain.mnuSubAddStation.Enabled = True
                    frmMain.mnuSubUsers.Enabled = True
                    frmMain.tsLogin.Enabled = False
                    frmMain.mnuSubLogin.Enabled = False
                    frmMain.mnuSubMaxMin.Enabled = True
                    frmMain.mnuSubEditor.Enabled = True
                    frmMain.tsSynop.Enabled = True
                    frmMain.tsMetar.Enabled = True
                    frmMain.mnuSubEnterData.Enabled = True
                    frmMain.mnuSubSettingStandard.Enabled = True

                    ' frmMainSonati has its own Try, so a failure there still lets the username be
                    ' saved and the dialog close.
                    Try
                        frmMainSonati.tsmnuServiceSettings.Enabled = True
                        frmMainSonati.mnuSubStation.Enabled = True
                        frmMainSonati.mnuSubeditStation.Enabled = True
                        frmMainSonati.mnuSubAddStation.Enabled = True
                        frmMainSonati.mnuSubUsers.Enabled = True
                        frmMainSonati.tsLogin.Enabled = False
                        frmMainSonati.mnuSubLogin.Enabled = False
                        frmMainSonati.mnuSubMaxMin.Enabled = True
                        frmMainSonati.tsmnuSensors.Enabled = True
                        frmMainSonati.mnuSubEditor.Enabled = True
                        frmMainSonati.tsSynop.Enabled = True
                        frmMainSonati.tsMetar.Enabled = True
                        frmMainSonati.mnuSubEnterData.Enabled = True

                    Catch ex As Exception

                    End Try
                    Try
                        ' The stored username is what the status labels show later, not the row
                        ' value directly.
                        SetRegKey("Software\Lordabex\AWS\Config", "Username", tblSensors_Main_Ref.Rows(0).Item("Username"))
                    Catch ex As Exception

                    End Try

                    frmMain.tsLogOut.Enabled = True
                    frmMain.mnuSubLogOut.Enabled = True
                    frmMain.mnusubsyn.Enabled = True
                    frmMain.mnuSubMetar.Enabled = True
                    frmMain.mnuSubBouy.Enabled = True
                    frmMain.mnuSubClimat.Enabled = True
                    frmMain.mnuSubMaxMin.Enabled = True
                    frmMain.mnuSubEditor.Enabled = True
                    frmMain.tsSynop.Enabled = True
                    frmMain.tsMetar.Enabled = True
                    frmMain.mnuSubEnterData.Enabled = True
                    frmMain.mnuSubEditSynop.Enabled = True

                    Try
                        frmMainSonati.tsLogOut.Enabled = True
                        frmMainSonati.mnuSubLogOut.Enabled = True
                        frmMainSonati.mnusubsyn.Enabled = True
                        frmMainSonati.mnuSubMetar.Enabled = True
                        frmMainSonati.mnuSubBouy.Enabled = True
                        frmMainSonati.mnuSubClimat.Enabled = True
                        frmMainSonati.mnuSubMaxMin.Enabled = True
                        frmMainSonati.mnuSubEditor.Enabled = True
                        frmMainSonati.tsSynop.Enabled = True
                        frmMainSonati.tsMetar.Enabled = True
                        frmMainSonati.mnuSubEnterData.Enabled = True
                        frmMainSonati.mnuSubEditSynop.Enabled = True
                    Catch ex As Exception

                    End Try

                    ' Close does not leave the method, so execution goes on to the status-label
                    ' update below.
                    Me.Close()
                Else
                    If tblSensors_Main_Ref.Rows.Count = 0 Then
                        Try
                            lblError.Text = GetMsgByCode_Lang("_0001", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                        Catch ex As Exception

                        End Try


                        ' Without a user row, only the service-settings item is enabled on each
                        ' main form.
                        frmMain.tsmnuServiceSettings.Enabled = True
                        frmMainSonati.tsmnuServiceSettings.Enabled = True
                    Else
                        ' A non-administrator gets the logout, report and editing items but not
                        ' the logger, station, service-settings or user items.
                        Try
                            SetRegKey("Software\Lordabex\AWS\Config", "Username", tblSensors_Main_Ref.Rows(0).Item("Username"))

                        Catch ex As Exception

                        End Try

                        ' These mirror the administrator block's second half, plus
                        ' mnuSubSettingStandard on frmMain.
                        frmMain.tsLogin.Enabled = False
                        frmMain.mnuSubLogin.Enabled = False
                        frmMain.mnusubsyn.Enabled = True
                        frmMain.mnuSubMetar.Enabled = True
                        frmMain.mnuSubBouy.Enabled = True
                        frmMain.mnuSubClimat.Enabled = True
                        frmMain.tsLogOut.Enabled = True
                        frmMain.mnuSubLogOut.Enabled = True
                        frmMain.mnuSubMaxMin.Enabled = True
                        frmMain.mnuSubEditor.Enabled = True
                        frmMain.tsSynop.Enabled = True
                        frmMain.tsMetar.Enabled = True
                        frmMain.mnuSubEnterData.Enabled = True
                        frmMain.mnuSubEditSynop.Enabled = True
                        frmMain.mnuSubSettingStandard.Enabled = True

                        Try
                            frmMainSonati.tsLogin.Enabled = False
                            frmMainSonati.mnuSubLogin.Enabled = False
                            frmMainSonati.mnusubsyn.Enabled = True
                            frmMainSonati.mnuSubMetar.Enabled = True
                            frmMainSonati.mnuSubBouy.Enabled = True
                            frmMainSonati.mnuSubClimat.Enabled = True
                            frmMainSonati.tsLogOut.Enabled = True
                            frmMainSonati.mnuSubLogOut.Enabled = True
                            frmMainSonati.mnuSubMaxMin.Enabled = True
                            frmMainSonati.mnuSubEnterData.Enabled = True
                            frmMainSonati.mnuSubEditor.Enabled = True
                            frmMainSonati.tsSynop.Enabled = True
                            frmMainSonati.tsMetar.Enabled = True
                            frmMainSonati.mnuSubEnterData.Enabled = True
                            frmMainSonati.mnuSubEditSynop.Enabled = True
                        Catch ex As Exception

                        End Try

                        Me.Close()
                    End If
                End If
                Try
                    ' Both labels read the registry value just written. If the earlier save
                    ' failed, they show whatever was stored before.
                    frmMain.tssUsername.Text = GetRegKey("Software\Lordabex\AWS\Config", "Username")
                    Try
                        ' This nested Try keeps a failure on frmMainSonati from affecting
                        ' frmMain's label, but a failure on frmMain skips both.
                        frmMainSonati.tssUsername.Text = GetRegKey("Software\Lordabex\AWS\Config", "Username")
                    Catch ex As Exception

                    End Try

                Catch ex As Exception

                End Try


            Catch exx As Exception
                Try
                    ' Message _0001 is looked up in the language stored in the registry, the same
                    ' one that chose the form's captions.
                    lblError.Text = GetMsgByCode_Lang("_0001", GetRegKey("Software\Lordabex\AWS\Config", "language"))
                Catch ex As Exception

                End Try


                ' This line is not wrapped in its own Try, so if it throws, the outer catch shows
                ' the exception text instead.
                frmMain.tsmnuServiceSettings.Enabled = True
                Try
                    frmMainSonati.tsmnuServiceSettings.Enabled = True
                Catch ex As Exception

                End Try

            End Try

        Catch ex As Exception
            ' This catches failures of the login query itself, such as connection errors, and
            ' shows the raw exception text.
            lblError.Text = ex.Message
        End Try


    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel closes the dialog without touching either main form, so their menu states stay as
        ' they were.
        Me.Close()
    End Sub


    ''' <summary>
    ''' Copies English resource strings onto the form title, the buttons and the two labels. If one
    ''' lookup fails, the remaining captions keep their designer text.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcFrmLoginEng.Text
            Me.btnCancel.Text = My.Resources.RsrcFrmLoginEng.btnCancel
            Me.btnLogin.Text = My.Resources.RsrcFrmLoginEng.btnLogin
            Me.Label1.Text = My.Resources.RsrcFrmLoginEng.Label1
            Me.Label2.Text = My.Resources.RsrcFrmLoginEng.Label2

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The Farsi counterpart reads the same five keys from a differently named resource class. A
    ''' failure partway also leaves the later captions unchanged.
    ''' </summary>
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RscrFrmLoginFarsi.Text
            Me.btnCancel.Text = My.Resources.RscrFrmLoginFarsi.btnCancel
            Me.btnLogin.Text = My.Resources.RscrFrmLoginFarsi.btnLogin
            Me.Label1.Text = My.Resources.RscrFrmLoginFarsi.Label1
            Me.Label2.Text = My.Resources.RscrFrmLoginFarsi.Label2
        Catch ex As Exception

        End Try

    End Sub

 
End Class
