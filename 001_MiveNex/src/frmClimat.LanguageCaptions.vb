' Switches the captions this Windows Forms form shows between English and Farsi by copying strings
' from one of two resource classes onto its controls and its title bar. The two routines mirror
' each other: each assigns the same controls in the same order, and each resource property is
' named after the control it feeds, so both resource classes must expose matching entries. Neither
' routine records which language is active, so the last one called decides what is shown, and
' calling one twice just overwrites the text with the same strings. Only Text properties change,
' so values, checked states and layout are left alone.
Partial Public Class frmClimat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads every caption from the English resource class. Keep this list in step with setToFarsi:
    ''' a control listed in only one of the two keeps its old text when the language is switched,
    ''' which leaves the form showing two languages at once.
    ''' </summary>
    Private Sub setToEnglish()
        ' All the assignments share one Try with an empty Catch, so an exception from any of them
        ' silently stops the rest. Controls above the failing line then show English, controls
        ' below keep their previous text, and the caller gets no sign that anything went wrong.
        Try
            ' Me.Text is the form's title bar. Its resource entry is called Text because it has no
            ' control name to match.
            Me.Text = My.Resources.RsrcfrmClimatEng.Text

            txmnuSettings.Text = My.Resources.RsrcfrmClimatEng.txmnuSettings

            ' The group box caption and the labels inside it are set together. The order of
            ' assignments has no effect on the result, because each line is independent of the
            ' others.
            GroupBox1.Text = My.Resources.RsrcfrmClimatEng.GroupBox1
            Label1.Text = My.Resources.RsrcfrmClimatEng.Label1
            Label5.Text = My.Resources.RsrcfrmClimatEng.Label5
            Label3.Text = My.Resources.RsrcfrmClimatEng.Label3
            Label2.Text = My.Resources.RsrcfrmClimatEng.Label2

            btnRefresh.Text = My.Resources.RsrcfrmClimatEng.btnRefresh

            ' Tab headers are updated even for pages that are not selected, so a page the user has
            ' not opened yet already shows the new language when it is chosen.
            TabPage1.Text = My.Resources.RsrcfrmClimatEng.TabPage1
            TabPage2.Text = My.Resources.RsrcfrmClimatEng.TabPage2
            TabPage3.Text = My.Resources.RsrcfrmClimatEng.TabPage3
            TabPage4.Text = My.Resources.RsrcfrmClimatEng.TabPage4

            GroupBox2.Text = My.Resources.RsrcfrmClimatEng.GroupBox2
            GroupBox3.Text = My.Resources.RsrcfrmClimatEng.GroupBox3
            GroupBox5.Text = My.Resources.RsrcfrmClimatEng.GroupBox5
            GroupBox4.Text = My.Resources.RsrcfrmClimatEng.GroupBox4

            ' Only the captions change here. The checked state of chbxSending and chbxBufr is not
            ' touched, so the user's choices survive a language switch.
            chbxSending.Text = My.Resources.RsrcfrmClimatEng.chbxSending
            chbxBufr.Text = My.Resources.RsrcfrmClimatEng.chbxBufr


            Button1.Text = My.Resources.RsrcfrmClimatEng.Button1
            Button2.Text = My.Resources.RsrcfrmClimatEng.Button2

            ' The resource key on the right always equals the control name on the left: Label77
            ' takes the entry Label77. Renaming a control in the designer therefore means renaming
            ' its entry in both resource classes and changing the line in both routines.
            Label77.Text = My.Resources.RsrcfrmClimatEng.Label77
            Label78.Text = My.Resources.RsrcfrmClimatEng.Label78
            Label76.Text = My.Resources.RsrcfrmClimatEng.Label76
            Label80.Text = My.Resources.RsrcfrmClimatEng.Label80
            Label28.Text = My.Resources.RsrcfrmClimatEng.Label28
            Label29.Text = My.Resources.RsrcfrmClimatEng.Label29
            Label25.Text = My.Resources.RsrcfrmClimatEng.Label25
            Label32.Text = My.Resources.RsrcfrmClimatEng.Label32
            Label10.Text = My.Resources.RsrcfrmClimatEng.Label10
            Label79.Text = My.Resources.RsrcfrmClimatEng.Label79
            Label71.Text = My.Resources.RsrcfrmClimatEng.Label71
            Label68.Text = My.Resources.RsrcfrmClimatEng.Label68
            Label66.Text = My.Resources.RsrcfrmClimatEng.Label66
            Label30.Text = My.Resources.RsrcfrmClimatEng.Label30
            Label17.Text = My.Resources.RsrcfrmClimatEng.Label17
            Label12.Text = My.Resources.RsrcfrmClimatEng.Label12
            Label7.Text = My.Resources.RsrcfrmClimatEng.Label7
            Label8.Text = My.Resources.RsrcfrmClimatEng.Label8
            Label85.Text = My.Resources.RsrcfrmClimatEng.Label85
            Label37.Text = My.Resources.RsrcfrmClimatEng.Label37
            Label35.Text = My.Resources.RsrcfrmClimatEng.Label35

            ' The label numbers follow no sequence. The list matches setToFarsi entry for entry,
            ' which makes it easy to compare the two routines when adding or removing a caption.
            Label38.Text = My.Resources.RsrcfrmClimatEng.Label38
            Label22.Text = My.Resources.RsrcfrmClimatEng.Label22
            Label84.Text = My.Resources.RsrcfrmClimatEng.Label84
            Label27.Text = My.Resources.RsrcfrmClimatEng.Label27
            Label143.Text = My.Resources.RsrcfrmClimatEng.Label143
            Label144.Text = My.Resources.RsrcfrmClimatEng.Label144
            Label86.Text = My.Resources.RsrcfrmClimatEng.Label86
            Label55.Text = My.Resources.RsrcfrmClimatEng.Label55
            Label81.Text = My.Resources.RsrcfrmClimatEng.Label81
            Label54.Text = My.Resources.RsrcfrmClimatEng.Label54
            Label20.Text = My.Resources.RsrcfrmClimatEng.Label20
            Label36.Text = My.Resources.RsrcfrmClimatEng.Label36
            Label87.Text = My.Resources.RsrcfrmClimatEng.Label87
            Label148.Text = My.Resources.RsrcfrmClimatEng.Label148
            Label147.Text = My.Resources.RsrcfrmClimatEng.Label147
            Label88.Text = My.Resources.RsrcfrmClimatEng.Label88
            Label63.Text = My.Resources.RsrcfrmClimatEng.Label63
            Label61.Text = My.Resources.RsrcfrmClimatEng.Label61
            Label59.Text = My.Resources.RsrcfrmClimatEng.Label59
            Label57.Text = My.Resources.RsrcfrmClimatEng.Label57
            Label53.Text = My.Resources.RsrcfrmClimatEng.Label53
            Label51.Text = My.Resources.RsrcfrmClimatEng.Label51
            Label45.Text = My.Resources.RsrcfrmClimatEng.Label45
            Label98.Text = My.Resources.RsrcfrmClimatEng.Label98
            Label43.Text = My.Resources.RsrcfrmClimatEng.Label43
            Label42.Text = My.Resources.RsrcfrmClimatEng.Label42
            Label94.Text = My.Resources.RsrcfrmClimatEng.Label94
            Label92.Text = My.Resources.RsrcfrmClimatEng.Label92
            Label90.Text = My.Resources.RsrcfrmClimatEng.Label90
            Label49.Text = My.Resources.RsrcfrmClimatEng.Label49
            Label110.Text = My.Resources.RsrcfrmClimatEng.Label110
            Label108.Text = My.Resources.RsrcfrmClimatEng.Label108
            Label106.Text = My.Resources.RsrcfrmClimatEng.Label106
            Label104.Text = My.Resources.RsrcfrmClimatEng.Label104
            Label102.Text = My.Resources.RsrcfrmClimatEng.Label102
            Label100.Text = My.Resources.RsrcfrmClimatEng.Label100
            Label47.Text = My.Resources.RsrcfrmClimatEng.Label47
            Label126.Text = My.Resources.RsrcfrmClimatEng.Label126
            Label124.Text = My.Resources.RsrcfrmClimatEng.Label124

            ' These labels continue the same pattern, one resource entry per label with the same
            ' name.
            Label122.Text = My.Resources.RsrcfrmClimatEng.Label122
            Label119.Text = My.Resources.RsrcfrmClimatEng.Label119
            Label118.Text = My.Resources.RsrcfrmClimatEng.Label118
            Label116.Text = My.Resources.RsrcfrmClimatEng.Label116
            Label114.Text = My.Resources.RsrcfrmClimatEng.Label114
            Label111.Text = My.Resources.RsrcfrmClimatEng.Label111
            Label142.Text = My.Resources.RsrcfrmClimatEng.Label142
            Label140.Text = My.Resources.RsrcfrmClimatEng.Label140
            Label138.Text = My.Resources.RsrcfrmClimatEng.Label138
            Label135.Text = My.Resources.RsrcfrmClimatEng.Label135
            Label134.Text = My.Resources.RsrcfrmClimatEng.Label134
            Label132.Text = My.Resources.RsrcfrmClimatEng.Label132
            Label130.Text = My.Resources.RsrcfrmClimatEng.Label130
            ' Label127 is the last caption assigned. An entry added to the resource classes has no
            ' effect on screen until a line like this one assigns it.
            Label127.Text = My.Resources.RsrcfrmClimatEng.Label127

        Catch ex As Exception


        End Try
    End Sub

    ''' <summary>
    ''' Farsi counterpart of setToEnglish. It reads from RsrcfrmClimatFarsi and covers the same
    ''' controls, so running it after the English routine replaces every caption that routine set,
    ''' and the reverse is also true.
    ''' </summary>
    Private Sub setToFarsi()
        ' Same silent catch as in the English routine. A failure partway through leaves Farsi
        ' captions above the failing line and the earlier text below it, with nothing raised to
        ' the caller.
        Try
            ' Sets the title bar from the Farsi entry named Text, which matches the English
            ' routine.
            Me.Text = My.Resources.RsrcfrmClimatFarsi.Text

            txmnuSettings.Text = My.Resources.RsrcfrmClimatFarsi.txmnuSettings

            GroupBox1.Text = My.Resources.RsrcfrmClimatFarsi.GroupBox1
            Label1.Text = My.Resources.RsrcfrmClimatFarsi.Label1
            Label5.Text = My.Resources.RsrcfrmClimatFarsi.Label5
            Label3.Text = My.Resources.RsrcfrmClimatFarsi.Label3
            Label2.Text = My.Resources.RsrcfrmClimatFarsi.Label2

            btnRefresh.Text = My.Resources.RsrcfrmClimatFarsi.btnRefresh

            ' The tab headers switch language even on pages that are not selected.
            TabPage1.Text = My.Resources.RsrcfrmClimatFarsi.TabPage1
            TabPage2.Text = My.Resources.RsrcfrmClimatFarsi.TabPage2
            TabPage3.Text = My.Resources.RsrcfrmClimatFarsi.TabPage3
            TabPage4.Text = My.Resources.RsrcfrmClimatFarsi.TabPage4

            GroupBox2.Text = My.Resources.RsrcfrmClimatFarsi.GroupBox2
            GroupBox3.Text = My.Resources.RsrcfrmClimatFarsi.GroupBox3
            GroupBox5.Text = My.Resources.RsrcfrmClimatFarsi.GroupBox5
            GroupBox4.Text = My.Resources.RsrcfrmClimatFarsi.GroupBox4

            ' As in the English routine, the checked state of these check boxes is not changed.
            chbxSending.Text = My.Resources.RsrcfrmClimatFarsi.chbxSending
            chbxBufr.Text = My.Resources.RsrcfrmClimatFarsi.chbxBufr


            Button1.Text = My.Resources.RsrcfrmClimatFarsi.Button1
            Button2.Text = My.Resources.RsrcfrmClimatFarsi.Button2

            ' This block mirrors the English label block name for name. Every label here must also
            ' appear there, or switching back to English would leave it in Farsi.
            Label77.Text = My.Resources.RsrcfrmClimatFarsi.Label77
            Label78.Text = My.Resources.RsrcfrmClimatFarsi.Label78
            Label76.Text = My.Resources.RsrcfrmClimatFarsi.Label76
            Label80.Text = My.Resources.RsrcfrmClimatFarsi.Label80
            Label28.Text = My.Resources.RsrcfrmClimatFarsi.Label28
            Label29.Text = My.Resources.RsrcfrmClimatFarsi.Label29
            Label25.Text = My.Resources.RsrcfrmClimatFarsi.Label25
            Label32.Text = My.Resources.RsrcfrmClimatFarsi.Label32
            Label10.Text = My.Resources.RsrcfrmClimatFarsi.Label10
            Label79.Text = My.Resources.RsrcfrmClimatFarsi.Label79
            Label71.Text = My.Resources.RsrcfrmClimatFarsi.Label71
            Label68.Text = My.Resources.RsrcfrmClimatFarsi.Label68
            Label66.Text = My.Resources.RsrcfrmClimatFarsi.Label66
            Label30.Text = My.Resources.RsrcfrmClimatFarsi.Label30
            Label17.Text = My.Resources.RsrcfrmClimatFarsi.Label17
            Label12.Text = My.Resources.RsrcfrmClimatFarsi.Label12
            Label7.Text = My.Resources.RsrcfrmClimatFarsi.Label7
            Label8.Text = My.Resources.RsrcfrmClimatFarsi.Label8
            Label85.Text = My.Resources.RsrcfrmClimatFarsi.Label85
            Label37.Text = My.Resources.RsrcfrmClimatFarsi.Label37
            Label35.Text = My.Resources.RsrcfrmClimatFarsi.Label35

            ' These assignments are independent, so their order matters only for how far the
            ' routine got before any exception in the shared Try.
            Label38.Text = My.Resources.RsrcfrmClimatFarsi.Label38
            Label22.Text = My.Resources.RsrcfrmClimatFarsi.Label22
            Label84.Text = My.Resources.RsrcfrmClimatFarsi.Label84
            Label27.Text = My.Resources.RsrcfrmClimatFarsi.Label27
            Label143.Text = My.Resources.RsrcfrmClimatFarsi.Label143
            Label144.Text = My.Resources.RsrcfrmClimatFarsi.Label144
            Label86.Text = My.Resources.RsrcfrmClimatFarsi.Label86
            Label55.Text = My.Resources.RsrcfrmClimatFarsi.Label55
            Label81.Text = My.Resources.RsrcfrmClimatFarsi.Label81
            Label54.Text = My.Resources.RsrcfrmClimatFarsi.Label54
            Label20.Text = My.Resources.RsrcfrmClimatFarsi.Label20
            Label36.Text = My.Resources.RsrcfrmClimatFarsi.Label36
            Label87.Text = My.Resources.RsrcfrmClimatFarsi.Label87
            Label148.Text = My.Resources.RsrcfrmClimatFarsi.Label148
            Label147.Text = My.Resources.RsrcfrmClimatFarsi.Label147
            Label88.Text = My.Resources.RsrcfrmClimatFarsi.Label88
            Label63.Text = My.Resources.RsrcfrmClimatFarsi.Label63
            Label61.Text = My.Resources.RsrcfrmClimatFarsi.Label61
            Label59.Text = My.Resources.RsrcfrmClimatFarsi.Label59
            Label57.Text = My.Resources.RsrcfrmClimatFarsi.Label57
            Label53.Text = My.Resources.RsrcfrmClimatFarsi.Label53
            Label51.Text = My.Resources.RsrcfrmClimatFarsi.Label51
            Label45.Text = My.Resources.RsrcfrmClimatFarsi.Label45
            Label98.Text = My.Resources.RsrcfrmClimatFarsi.Label98
            Label43.Text = My.Resources.RsrcfrmClimatFarsi.Label43
            Label42.Text = My.Resources.RsrcfrmClimatFarsi.Label42
            Label94.Text = My.Resources.RsrcfrmClimatFarsi.Label94
            Label92.Text = My.Resources.RsrcfrmClimatFarsi.Label92
            Label90.Text = My.Resources.RsrcfrmClimatFarsi.Label90
            Label49.Text = My.Resources.RsrcfrmClimatFarsi.Label49
            Label110.Text = My.Resources.RsrcfrmClimatFarsi.Label110
            Label108.Text = My.Resources.RsrcfrmClimatFarsi.Label108
            Label106.Text = My.Resources.RsrcfrmClimatFarsi.Label106
            Label104.Text = My.Resources.RsrcfrmClimatFarsi.Label104
            Label102.Text = My.Resources.RsrcfrmClimatFarsi.Label102
            Label100.Text = My.Resources.RsrcfrmClimatFarsi.Label100
            Label47.Text = My.Resources.RsrcfrmClimatFarsi.Label47
            Label126.Text = My.Resources.RsrcfrmClimatFarsi.Label126
            Label124.Text = My.Resources.RsrcfrmClimatFarsi.Label124

            ' The last group of labels matches the English routine's last group in the same order.
            Label122.Text = My.Resources.RsrcfrmClimatFarsi.Label122
            Label119.Text = My.Resources.RsrcfrmClimatFarsi.Label119
            Label118.Text = My.Resources.RsrcfrmClimatFarsi.Label118
            Label116.Text = My.Resources.RsrcfrmClimatFarsi.Label116
            Label114.Text = My.Resources.RsrcfrmClimatFarsi.Label114
            Label111.Text = My.Resources.RsrcfrmClimatFarsi.Label111
            Label142.Text = My.Resources.RsrcfrmClimatFarsi.Label142
            Label140.Text = My.Resources.RsrcfrmClimatFarsi.Label140
            Label138.Text = My.Resources.RsrcfrmClimatFarsi.Label138
            Label135.Text = My.Resources.RsrcfrmClimatFarsi.Label135
            Label134.Text = My.Resources.RsrcfrmClimatFarsi.Label134
            Label132.Text = My.Resources.RsrcfrmClimatFarsi.Label132
            Label130.Text = My.Resources.RsrcfrmClimatFarsi.Label130
            ' This is the final assignment. Any control added to the form needs a line in both
            ' routines and an entry in both resource classes.
            Label127.Text = My.Resources.RsrcfrmClimatFarsi.Label127

        Catch ex As Exception


        End Try
    End Sub

End Class
