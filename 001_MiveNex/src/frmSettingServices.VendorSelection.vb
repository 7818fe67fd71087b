' Fills the protocol list from the chosen vendor, then preselects the protocol whose numeric ID is
' stored under the registry value ProtocolID. Each protocol entry's text starts with that same
' number, which ties the hard-coded list to the Select Case below, so adding a protocol means
' editing both places. A second handler opens another form modally. Option Compare Text makes the
' vendor string checks below ignore case.
Option Compare Text

Imports System
Imports System.ServiceProcess
Imports System.Data.SqlClient
Imports System.IO.Ports

Imports VB = Microsoft.VisualBasic
Partial Public Class frmSettingServices
    Inherits System.Windows.Forms.Form

    Private Sub cmbVendor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVendor.SelectedIndexChanged
        ' Clearing first keeps entries from the previously chosen vendor from piling up, since
        ' every branch below only adds items.
        Try
            cmbProtocolID.Items.Clear()
        Catch ex As Exception

        End Try

        ' A vendor with no matching branch leaves the protocol list empty.
        If cmbVendor.SelectedItem = "Lordabex" Then
            cmbProtocolID.Items.Add("11 Lordabex")
        ElseIf cmbVendor.SelectedItem = "Theodor Friedrichs" Then
            cmbProtocolID.Items.Add("1 Theodor Fredrich")
            cmbProtocolID.Items.Add("111 Theodor Fredrich1022")
        ElseIf cmbVendor.SelectedItem = "Thies_CLIMA" Then
            cmbProtocolID.Items.Add("2 Thies DL14")
            cmbProtocolID.Items.Add("21 Thies DL16")
        ElseIf cmbVendor.SelectedItem = "LAMBRECHT" Then
            cmbProtocolID.Items.Add("3 LAMBRECHT")
            cmbProtocolID.Items.Add("31 LAMBRECHT CPUII")
            cmbProtocolID.Items.Add("32 TROPOS 100")
        ElseIf cmbVendor.SelectedItem = "Vaisala" Then
            cmbProtocolID.Items.Add("4 Vaisala")
            cmbProtocolID.Items.Add("44 Vaisala DXS")
            cmbProtocolID.Items.Add("45 Vaisala WXT520")
        ElseIf cmbVendor.SelectedItem = "Gantner" Then
            ' Gantner is offered the same entry as Theodor Friedrichs, protocol ID 1.
            cmbProtocolID.Items.Add("1 Theodor Fredrich")
        ElseIf cmbVendor.SelectedItem = "NoVendor" Then
            cmbProtocolID.Items.Add("NoVendor")
        ElseIf cmbVendor.SelectedItem = "Lufft" Then
            cmbProtocolID.Items.Add("5 Lufft")
        ElseIf cmbVendor.SelectedItem = "Degreane" Then
            cmbProtocolID.Items.Add("6 Degrean Xaria")
        ElseIf cmbVendor.SelectedItem = "DataWell" Then
            cmbProtocolID.Items.Add("71 Buoy_DataWell")
        ElseIf cmbVendor.SelectedItem = "AAnderAA" Then
            cmbProtocolID.Items.Add("72 Buoy_AAnderAA")
        ElseIf cmbVendor.SelectedItem = "oceanor" Then
            cmbProtocolID.Items.Add("73 Buoy_oceanor")
        End If

        Try
            ' The stored ID is matched against fixed numbers. For example, ID 31 with vendor
            ' LAMBRECHT selects "31 LAMBRECHT CPUII". An ID with no case, or one whose entry is
            ' not in the current vendor's list, leaves the selection unchanged.
            Select Case GetRegKey("Software\Lordabex\AWS\Config", "ProtocolID")
                Case 1
                    cmbProtocolID.SelectedItem = "1 Theodor Fredrich"

                Case 11
                    cmbProtocolID.SelectedItem = "11 Lordabex"

                Case 111
                    cmbProtocolID.SelectedItem = "111 Theodor Fredrich1022"

                Case 2
                    cmbProtocolID.SelectedItem = "2 Thies DL14"

                Case 21
                    cmbProtocolID.SelectedItem = "21 Thies DL16"

                Case 3
                    cmbProtocolID.SelectedItem = "3 LAMBRECHT"

                Case 31
                    cmbProtocolID.SelectedItem = "31 LAMBRECHT CPUII"

                Case 32
                    cmbProtocolID.SelectedItem = "32 TROPOS 100"

                Case 4
                    cmbProtocolID.SelectedItem = "4 Vaisala"

                Case 5
                    cmbProtocolID.SelectedItem = "5 Lufft"

                Case 6
                    cmbProtocolID.SelectedItem = "6 Degrean Xaria"

                Case 44
                    cmbProtocolID.SelectedItem = "44 Vaisala DXS"

                Case 71
                    cmbProtocolID.SelectedItem = "71 Buoy_DataWell"

                Case 72
                    cmbProtocolID.SelectedItem = "72 Buoy_AAnderAA"

                Case 73
                    cmbProtocolID.SelectedItem = "73 Buoy_oceanor"

                Case 45
                    cmbProtocolID.SelectedItem = "45 Vaisala WXT520"

            End Select

        Catch ex As Exception
            ' If reading or converting the registry value throws, the first entry is chosen as the
            ' fallback.
            cmbProtocolID.SelectedIndex = 0
        End Try

    End Sub

    ''' <summary>
    ''' Shows frmExtreamModul through its default instance as a modal dialog, so control returns
    ''' only after that form closes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs)

        frmExtreamModul.ShowDialog()


    End Sub

End Class
