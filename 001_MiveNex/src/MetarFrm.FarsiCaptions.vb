' Switches the form's visible text to Farsi, opens a second window on demand, and keeps the
' visibility entry box in step with the chosen unit. setToFarsi reads one string per control from
' RsrcMetarFrmFarsi and writes it to that control's Text. It then rebuilds the comboCOR list and
' eight RVR lists, placing fixed "-" and "/" markers around shared resource strings. The unit
' handler reacts only to CmbVisibility, setting how many digits txtHVisibility accepts and the
' unit shown in Label67. Option Compare Text applies to every string comparison here, including
' the unit checks.
Option Compare Text
Imports System.IO.Ports
Imports System.Management
Imports System.ServiceProcess
Imports System.Data.OleDb
Imports System.Data.OleDb.OleDbDataAdapter
Imports System.Windows
Imports System.Math
Imports System.String


Partial Public Class MetarFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces captions and list items with the Farsi resource strings. The outer Try covers the
    ''' captions and comboCOR, so one failing assignment skips every later caption and the comboCOR
    ''' list. Each RVR list below has its own Try and is still filled.
    ''' </summary>
    Private Sub setToFarsi()
        ' Every Catch here is empty, so no error is shown or recorded. If the controls do not
        ' exist yet, the first assignment throws and nothing in this block changes, so the method
        ' has an effect only after the form's controls are created.
        Try
            ' Each line pairs a control with the resource property of the same name, so renaming
            ' either the control or the resource key stops this file from compiling until the
            ' other is renamed to match.
            btnClear.Text = My.Resources.RsrcMetarFrmFarsi.btnClear
            btnPhenomena.Text = My.Resources.RsrcMetarFrmFarsi.btnPhenomena
            btnPrePhenomena.Text = My.Resources.RsrcMetarFrmFarsi.btnPrePhenomena
            btnRefresh.Text = My.Resources.RsrcMetarFrmFarsi.btnRefresh
            btnReport.Text = My.Resources.RsrcMetarFrmFarsi.btnReport
            ' Button2 to Button7 get their captions only through resource keys with the same
            ' names, so the resource file, not this code, decides what each of these buttons says.
            Button2.Text = My.Resources.RsrcMetarFrmFarsi.Button2
            Button3.Text = My.Resources.RsrcMetarFrmFarsi.Button3
            Button4.Text = My.Resources.RsrcMetarFrmFarsi.Button4
            Button5.Text = My.Resources.RsrcMetarFrmFarsi.Button5
            Button7.Text = My.Resources.RsrcMetarFrmFarsi.Button7
            chbxBufr.Text = My.Resources.RsrcMetarFrmFarsi.chbxBufr
            chbxSending.Text = My.Resources.RsrcMetarFrmFarsi.chbxSending
            chbxSMS.Text = My.Resources.RsrcMetarFrmFarsi.chbxSMS
            chkAuto.Text = My.Resources.RsrcMetarFrmFarsi.chkAuto
            chkCOR.Text = My.Resources.RsrcMetarFrmFarsi.chkCOR
            chkOver10k.Text = My.Resources.RsrcMetarFrmFarsi.chkOver10k
            chkVRB.Text = My.Resources.RsrcMetarFrmFarsi.chkVRB
            chkWindshrAll.Text = My.Resources.RsrcMetarFrmFarsi.chkWindshrAll
            ' A GroupBox's Text is the caption drawn in its border; changing it leaves the child
            ' controls and their values untouched.
            GroupBox10.Text = My.Resources.RsrcMetarFrmFarsi.GroupBox10
            GroupBox11.Text = My.Resources.RsrcMetarFrmFarsi.GroupBox11
            GroupBox4.Text = My.Resources.RsrcMetarFrmFarsi.GroupBox4
            GroupBox5.Text = My.Resources.RsrcMetarFrmFarsi.GroupBox5
            GroupBox8.Text = My.Resources.RsrcMetarFrmFarsi.GroupBox8
            GroupBox9.Text = My.Resources.RsrcMetarFrmFarsi.GroupBox9
            Grp.Text = My.Resources.RsrcMetarFrmFarsi.Grp
            grpLowClouds.Text = My.Resources.RsrcMetarFrmFarsi.grpLowClouds
            GrpWind.Text = My.Resources.RsrcMetarFrmFarsi.GrpWind
            Label121.Text = My.Resources.RsrcMetarFrmFarsi.Label121
            Label122.Text = My.Resources.RsrcMetarFrmFarsi.Label122
            Label123.Text = My.Resources.RsrcMetarFrmFarsi.Label123
            Label124.Text = My.Resources.RsrcMetarFrmFarsi.Label124
            Label125.Text = My.Resources.RsrcMetarFrmFarsi.Label125
            Label126.Text = My.Resources.RsrcMetarFrmFarsi.Label126
            Label20.Text = My.Resources.RsrcMetarFrmFarsi.Label20
            Label21.Text = My.Resources.RsrcMetarFrmFarsi.Label21
            Label22.Text = My.Resources.RsrcMetarFrmFarsi.Label22
            Label31.Text = My.Resources.RsrcMetarFrmFarsi.Label31
            Label32.Text = My.Resources.RsrcMetarFrmFarsi.Label32
            Label33.Text = My.Resources.RsrcMetarFrmFarsi.Label33
            Label34.Text = My.Resources.RsrcMetarFrmFarsi.Label34
            Label35.Text = My.Resources.RsrcMetarFrmFarsi.Label35
            Label4.Text = My.Resources.RsrcMetarFrmFarsi.Label4
            Label40.Text = My.Resources.RsrcMetarFrmFarsi.Label40
            Label41.Text = My.Resources.RsrcMetarFrmFarsi.Label41
            Label42.Text = My.Resources.RsrcMetarFrmFarsi.Label42
            Label44.Text = My.Resources.RsrcMetarFrmFarsi.Label44
            Label45.Text = My.Resources.RsrcMetarFrmFarsi.Label45
            Label46.Text = My.Resources.RsrcMetarFrmFarsi.Label46
            Label5.Text = My.Resources.RsrcMetarFrmFarsi.Label5
            Label52.Text = My.Resources.RsrcMetarFrmFarsi.Label52
            Label54.Text = My.Resources.RsrcMetarFrmFarsi.Label54
            Label55.Text = My.Resources.RsrcMetarFrmFarsi.Label55
            Label58.Text = My.Resources.RsrcMetarFrmFarsi.Label58
            Label73.Text = My.Resources.RsrcMetarFrmFarsi.Label73
            Label74.Text = My.Resources.RsrcMetarFrmFarsi.Label74
            Label75.Text = My.Resources.RsrcMetarFrmFarsi.Label75
            Label76.Text = My.Resources.RsrcMetarFrmFarsi.Label76
            Label77.Text = My.Resources.RsrcMetarFrmFarsi.Label77
            Label78.Text = My.Resources.RsrcMetarFrmFarsi.Label78
            Label93.Text = My.Resources.RsrcMetarFrmFarsi.Label93
            Label94.Text = My.Resources.RsrcMetarFrmFarsi.Label94
            ' Only captions change here; nothing the user typed into a text box is touched by any
            ' line in this block.
            lblAVGHVis.Text = My.Resources.RsrcMetarFrmFarsi.lblAVGHVis
            lblDates.Text = My.Resources.RsrcMetarFrmFarsi.lblDates
            lblDeg1.Text = My.Resources.RsrcMetarFrmFarsi.lblDeg1
            lblDeg2.Text = My.Resources.RsrcMetarFrmFarsi.lblDeg2
            lblDir.Text = My.Resources.RsrcMetarFrmFarsi.lblDir
            lblHour.Text = My.Resources.RsrcMetarFrmFarsi.lblHour
            lblM1.Text = My.Resources.RsrcMetarFrmFarsi.lblM1
            lblM2.Text = My.Resources.RsrcMetarFrmFarsi.lblM2
            lblM3.Text = My.Resources.RsrcMetarFrmFarsi.lblM3
            lblMaxVis.Text = My.Resources.RsrcMetarFrmFarsi.lblMaxVis
            lblMinVis.Text = My.Resources.RsrcMetarFrmFarsi.lblMinVis
            lblMS1.Text = My.Resources.RsrcMetarFrmFarsi.lblMS1
            lblMS2.Text = My.Resources.RsrcMetarFrmFarsi.lblMS2
            lblParallelBand.Text = My.Resources.RsrcMetarFrmFarsi.lblParallelBand
            lblPreveiling.Text = My.Resources.RsrcMetarFrmFarsi.lblPreveiling
            lblRVRBand.Text = My.Resources.RsrcMetarFrmFarsi.lblRVRBand
            lblupdateDateTimeText.Text = My.Resources.RsrcMetarFrmFarsi.lblupdateDateTimeText
            lblVerticalVis.Text = My.Resources.RsrcMetarFrmFarsi.lblVerticalVis
            lblVisChange1.Text = My.Resources.RsrcMetarFrmFarsi.lblVisChange1
            lblVisChange2.Text = My.Resources.RsrcMetarFrmFarsi.lblVisChange2
            lblVisibilityChange.Text = My.Resources.RsrcMetarFrmFarsi.lblVisibilityChange
            lblWchange.Text = My.Resources.RsrcMetarFrmFarsi.lblWchange
            lblWD.Text = My.Resources.RsrcMetarFrmFarsi.lblWD
            lblWgusty.Text = My.Resources.RsrcMetarFrmFarsi.lblWgusty
            lblWS.Text = My.Resources.RsrcMetarFrmFarsi.lblWS
            ' Changing a radio button's Text does not change which one is checked, so the option
            ' the user picked survives a switch to Farsi.
            radioMetar.Text = My.Resources.RsrcMetarFrmFarsi.radioMetar
            radioMetarHalf.Text = My.Resources.RsrcMetarFrmFarsi.radioMetarHalf
            radioSpeci.Text = My.Resources.RsrcMetarFrmFarsi.radioSpeci
            ' Me.Text is the window title bar caption.
            Me.Text = My.Resources.RsrcMetarFrmFarsi.Text
            ' These three come after Me.Text inside the same Try, so a failure at any earlier
            ' assignment also leaves Label66, GroupBox3 and btnMohasebati with their old captions.
            Label66.Text = My.Resources.RsrcMetarFrmFarsi.Label66
            GroupBox3.Text = My.Resources.RsrcMetarFrmFarsi.GroupBox3
            ' This is the button whose Click handler below opens frmMohasebati.
            btnMohasebati.Text = My.Resources.RsrcMetarFrmFarsi.btnMohasebati
            ' This inner Try catches its own failures, so a problem while filling comboCOR never
            ' reaches the outer Catch. Because it is the last step of the outer block, nothing
            ' else is skipped either way.
            Try
                ' Clearing first keeps a repeated call from duplicating entries. The list then
                ' holds "-" at index 0 and the three comboCOR resource strings at indexes 1 to 3.
                comboCOR.Items.Clear()
                ' Clear also drops the current selection and leaves SelectedIndex at -1, so any
                ' earlier choice must be set again after this runs. The "-" entry is a literal and
                ' reads the same in every language.
                comboCOR.Items.Add("-")
                comboCOR.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboCOR0)
                comboCOR.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboCOR1)
                comboCOR.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboCOR2)
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try
        ' This block sits outside the first Try, so the RVR lists are rebuilt even when a caption
        ' assignment above failed.
        Try
            ' Every RVR list gets the same five items: "-" at index 0, the three
            ' comboRVR1changeVis resource strings at 1 to 3, and "/" at 4. All eight lists share
            ' those three resources, so editing one resource changes every list.
            comboRVR1changeVis.Items.Clear()
            comboRVR1changeVis.Items.Add("-")
            comboRVR1changeVis.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis0)
            comboRVR1changeVis.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis1)
            comboRVR1changeVis.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis2)
            ' With this order, SelectedIndex 0 means "-" and 4 means "/", while indexes 1 to 3 map
            ' to comboRVR1changeVis0 to comboRVR1changeVis2, one above the resource suffix; for
            ' example, index 2 shows comboRVR1changeVis1.
            comboRVR1changeVis.Items.Add("/")
        Catch ex As Exception

        End Try
        ' Each list has its own Try, so a failure on one list leaves the others filled.
        Try
            ' Same five items in the same order as the first list, so an index chosen in one RVR
            ' list stands for the same entry in any other.
            comboRVR2changeVis.Items.Clear()
            comboRVR2changeVis.Items.Add("-")
            comboRVR2changeVis.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis0)
            comboRVR2changeVis.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis1)
            comboRVR2changeVis.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis2)
            comboRVR2changeVis.Items.Add("/")
        Catch ex As Exception

        End Try
        Try
            comboRVR3changeVis.Items.Clear()
            comboRVR3changeVis.Items.Add("-")
            comboRVR3changeVis.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis0)
            comboRVR3changeVis.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis1)
            comboRVR3changeVis.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis2)
            comboRVR3changeVis.Items.Add("/")
        Catch ex As Exception

        End Try
        Try
            comboRVR4changeVis.Items.Clear()
            comboRVR4changeVis.Items.Add("-")
            comboRVR4changeVis.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis0)
            comboRVR4changeVis.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis1)
            comboRVR4changeVis.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis2)
            comboRVR4changeVis.Items.Add("/")
        Catch ex As Exception

        End Try
        ' This second set of four lists repeats the first set item for item. The two sets stay
        ' identical only while both blocks are edited together.
        Try
            ' The second set differs only in control names ending in 2; each list still draws on
            ' the comboRVR1changeVis resources, not on keys of its own.
            comboRVR1changeVis2.Items.Clear()
            comboRVR1changeVis2.Items.Add("-")
            comboRVR1changeVis2.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis0)
            comboRVR1changeVis2.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis1)
            comboRVR1changeVis2.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis2)
            comboRVR1changeVis2.Items.Add("/")
        Catch ex As Exception

        End Try
        Try
            comboRVR2changeVis2.Items.Clear()
            comboRVR2changeVis2.Items.Add("-")
            comboRVR2changeVis2.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis0)
            comboRVR2changeVis2.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis1)
            comboRVR2changeVis2.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis2)
            comboRVR2changeVis2.Items.Add("/")
        Catch ex As Exception

        End Try
        Try
            comboRVR3changeVis2.Items.Clear()
            comboRVR3changeVis2.Items.Add("-")
            comboRVR3changeVis2.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis0)
            comboRVR3changeVis2.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis1)
            comboRVR3changeVis2.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis2)
            comboRVR3changeVis2.Items.Add("/")
        Catch ex As Exception

        End Try
        Try
            comboRVR4changeVis2.Items.Clear()
            comboRVR4changeVis2.Items.Add("-")
            comboRVR4changeVis2.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis0)
            comboRVR4changeVis2.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis1)
            comboRVR4changeVis2.Items.Add(My.Resources.RsrcMetarFrmFarsi.comboRVR1changeVis2)
            comboRVR4changeVis2.Items.Add("/")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' sender and e are not used, so the handler behaves the same however the click is raised.
    ''' </summary>
    Private Sub btnMohasebati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMohasebati.Click
        ' Show opens the window modelessly, so the report screen stays usable while it is open.
        frmMohasebati.Show()
    End Sub
    ''' <summary>
    ''' Option Compare Text makes these checks case-insensitive, so "M" or "KM" also match. Any
    ''' other selection leaves MaxLength and the unit label unchanged.
    ''' </summary>
    Private Sub CmbVisibility_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbVisibility.SelectedIndexChanged
        ' SelectedItem is an Object compared with a String, so the check is made at run time with
        ' text comparison. When nothing is selected, SelectedItem is Nothing, which compares as an
        ' empty string and matches neither branch, so the settings stay as they were. For example,
        ' choosing "KM" takes the second branch and sets MaxLength to 2.
        If CmbVisibility.SelectedItem = "m" Then
            ' Five characters allow up to 99999 m. MaxLength only limits typing and pasting, so
            ' text already longer than the new limit stays in the box.
            txtHVisibility.MaxLength = 5
            ' The label shows the literal "m" rather than the selected item, so a list entry
            ' written "M" still appears in lowercase here.
            Label67.Text = "m"
        ElseIf CmbVisibility.SelectedItem = "Km" Then
            ' Two characters allow up to 99 Km.
            txtHVisibility.MaxLength = 2
            ' MaxLength and Label67 are set together in each branch, so after a recognized choice
            ' the unit shown always matches the allowed length.
            Label67.Text = "Km"
        End If
    End Sub
End Class
