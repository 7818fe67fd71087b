' Replaces the buoy form's visible captions with strings from the RsrcFrmBuoyFarsi resource set.
' Its one routine reads each string through My.Resources and writes it to the form title, labels,
' group boxes, check boxes and buttons. Only Text properties change, so control values, layout and
' event wiring stay as they are. The controls must already exist, so the routine is only useful
' after the designer code has built them.
Partial Public Class frmBuoy
    Inherits System.Windows.Forms.Form

#Region "Farsi"

    ''' <summary>
    ''' Private, so it runs only from inside the form; calling it again is harmless because each
    ''' step overwrites a Text property with the same resource string.
    ''' </summary>
    Private Sub setToFarsi()
        ' The assignments run strictly in order, so if one throws, for example because a control
        ' is still Nothing, the empty catch ends the routine: captions set before that point stay
        ' in Farsi and the rest keep their current text.
        Try
            ' Unqualified Text is the form's own title bar caption.
            Text = My.Resources.RsrcFrmBuoyFarsi.text

            Label9.Text = My.Resources.RsrcFrmBuoyFarsi.Label9
            Label16.Text = My.Resources.RsrcFrmBuoyFarsi.Label14
            Label18.Text = My.Resources.RsrcFrmBuoyFarsi.Label12
            Label8.Text = My.Resources.RsrcFrmBuoyFarsi.Label8
            Label7.Text = My.Resources.RsrcFrmBuoyFarsi.Label7
            Label65.Text = My.Resources.RsrcFrmBuoyFarsi.Label65
            Label62.Text = My.Resources.RsrcFrmBuoyFarsi.Label62
            Label61.Text = My.Resources.RsrcFrmBuoyFarsi.Label61
            Label60.Text = My.Resources.RsrcFrmBuoyFarsi.Label60
            Label6.Text = My.Resources.RsrcFrmBuoyFarsi.Label6
            Label58.Text = My.Resources.RsrcFrmBuoyFarsi.Label58
            Label57.Text = My.Resources.RsrcFrmBuoyFarsi.Label57
            Label55.Text = My.Resources.RsrcFrmBuoyFarsi.Label55
            Label54.Text = My.Resources.RsrcFrmBuoyFarsi.Label54
            Label5.Text = My.Resources.RsrcFrmBuoyFarsi.Label5
            Label49.Text = My.Resources.RsrcFrmBuoyFarsi.Label49
            Label48.Text = My.Resources.RsrcFrmBuoyFarsi.Label48
            Label46.Text = My.Resources.RsrcFrmBuoyFarsi.Label46
            Label45.Text = My.Resources.RsrcFrmBuoyFarsi.Label45
            Label44.Text = My.Resources.RsrcFrmBuoyFarsi.Label44
            Label42.Text = My.Resources.RsrcFrmBuoyFarsi.Label42
            Label41.Text = My.Resources.RsrcFrmBuoyFarsi.Label41
            Label40.Text = My.Resources.RsrcFrmBuoyFarsi.Label40
            Label4.Text = My.Resources.RsrcFrmBuoyFarsi.Label4
            Label39.Text = My.Resources.RsrcFrmBuoyFarsi.Label39
            Label38.Text = My.Resources.RsrcFrmBuoyFarsi.Label38
            Label37.Text = My.Resources.RsrcFrmBuoyFarsi.Label37
            Label27.Text = My.Resources.RsrcFrmBuoyFarsi.Label27
            Label26.Text = My.Resources.RsrcFrmBuoyFarsi.Label26
            Label22.Text = My.Resources.RsrcFrmBuoyFarsi.Label22
            Label20.Text = My.Resources.RsrcFrmBuoyFarsi.Label20
            Label2.Text = My.Resources.RsrcFrmBuoyFarsi.Label2
            Label19.Text = My.Resources.RsrcFrmBuoyFarsi.Label19
            Label17.Text = My.Resources.RsrcFrmBuoyFarsi.Label17
            Label15.Text = My.Resources.RsrcFrmBuoyFarsi.Label15
            Label14.Text = My.Resources.RsrcFrmBuoyFarsi.Label14
            Label13.Text = My.Resources.RsrcFrmBuoyFarsi.Label13
            Label12.Text = My.Resources.RsrcFrmBuoyFarsi.Label12
            Label11.Text = My.Resources.RsrcFrmBuoyFarsi.Label11
            Label10.Text = My.Resources.RsrcFrmBuoyFarsi.Label10
            Label1.Text = My.Resources.RsrcFrmBuoyFarsi.Label1

            ' Group box captions come next; they head the sections that hold the labels set above.
            GroupBox5.Text = My.Resources.RsrcFrmBuoyFarsi.GroupBox5
            GroupBox4.Text = My.Resources.RsrcFrmBuoyFarsi.GroupBox4
            GroupBox3.Text = My.Resources.RsrcFrmBuoyFarsi.GroupBox3
            GroupBox2.Text = My.Resources.RsrcFrmBuoyFarsi.GroupBox2
            GroupBox1.Text = My.Resources.RsrcFrmBuoyFarsi.GroupBox1

            ' Check box and button captions change only the shown text, not their checked state or
            ' click handling.
            chkCOR.Text = My.Resources.RsrcFrmBuoyFarsi.chkCOR
            chbxSending.Text = My.Resources.RsrcFrmBuoyFarsi.chbxSending
            chbxBufr.Text = My.Resources.RsrcFrmBuoyFarsi.chbxBufr
            Button2.Text = My.Resources.RsrcFrmBuoyFarsi.Button2
            Button1.Text = My.Resources.RsrcFrmBuoyFarsi.Button1
            btnRefresh.Text = My.Resources.RsrcFrmBuoyFarsi.btnRefresh

            ' These three buttons and Label33 are set last, so they are the first to keep their
            ' old text if an earlier step fails.
            btnQt.Text = My.Resources.RsrcFrmBuoyFarsi.btnQt
            btnQll.Text = My.Resources.RsrcFrmBuoyFarsi.btnQll
            btnQAA.Text = My.Resources.RsrcFrmBuoyFarsi.btnQAA
            Label33.Text = My.Resources.RsrcFrmBuoyFarsi.Label33
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
