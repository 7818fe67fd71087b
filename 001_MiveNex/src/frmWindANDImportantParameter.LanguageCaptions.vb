' Fills the visible captions of this form's group boxes and labels from one of two strongly typed
' resource classes, an English one and a Farsi one. setToEnglish and setToFarsi have the same
' shape and touch the same controls in the same order, each copying a resource string with the
' control's own name into that control's Text. They change only Text, so layout and other designer
' settings stay as they are. Each method wraps its assignments in a single Try, so a failure
' partway through leaves the remaining controls showing whatever text they had before.
Partial Public Class frmWindANDImportantParameter
    Inherits System.Windows.Forms.Form

#Region "  SET LANGUAGE TO ENGLISH  "
    ''' <summary>
    ''' Takes each caption from the generated English resource class, whose members are properties
    ''' named after the controls. A key missing from that class is caught when the project is built,
    ''' not at run time.
    ''' </summary>
    Private Sub setToEnglish()
        ' The first exception ends the run of assignments and is discarded without any message.
        ' Controls after the failing line keep their earlier text, so the form can end up with
        ' captions in two languages.
        Try
            ' The group box headings are set first and the labels after them. No assignment reads
            ' another control, so the order matters only for which controls stay unchanged when a
            ' line throws.
            gbIMPORTANT.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.gbIMPORTANT
            GroupBox8.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.GroupBox8
            gbRain.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.gbRain
            GroupBox1.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.GroupBox1
            GroupBox4.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.GroupBox4
            GroupBox2.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.GroupBox2
            GroupBox3.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.GroupBox3
            GroupBox5.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.GroupBox5
            GroupBox6.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.GroupBox6
            GroupBox7.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.GroupBox7
            Label11.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.Label11
            lbl_24.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lbl_24
            Label4.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.Label4
            Label3.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.Label3
            ' The wind speed and direction labels come in pairs for the _10, _2 and _24 suffixes.
            ' Each label has its own resource entry, so the captions of a pair can be translated
            ' separately.
            lblWS_10.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblWS_10
            lblWD_10.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblWD_10
            lblWS_2.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblWS_2
            lblWD_2.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblWD_2
            lblWS_24.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblWS_24
            lblWD_24.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblWD_24
            ' The max and min captions for temperature and humidity are separate entries, so each
            ' bound can carry its own wording.
            lblMaxTemp.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblMaxTemp
            lblMinTemp.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblMinTemp
            Label6.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.Label6
            Label5.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.Label5
            lblMaxhumidity.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblMaxhumidity
            ' Visual Basic identifiers ignore case, so lblminhumidity and lblMinhumidity name the
            ' same member. The different casing on the two sides has no effect.
            lblminhumidity.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblMinhumidity
            Label8.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.Label8
            Label7.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.Label7

            ' The labels ending in txt are set here in the same way as the labels above. Whatever
            ' values the rest of the form writes into other labels are not touched by this method.
            lblLastUpdatetxt.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblLastUpdatetxt
            lblWindDirectiontxt.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblWindDirectiontxt
            lblWindspeedtxt.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblWindspeedtxt
            lblTemperaturetxt.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblTemperaturetxt
            lblWetTemptxt.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblWetTemptxt
            lblDewpointtxt.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblDewpointtxt
            lblVaporPressuretxt.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblVaporPressuretxt
            lblHumiditytxt.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblHumiditytxt
            lblpressuretxt.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblpressuretxt
            ' lblQNH, Label10 and lblQFF each read the resource entry with their own name.
            ' Renaming one of these controls in the designer also means renaming its entry in both
            ' resource files.
            lblQNH.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblQNH
            Label10.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.Label10
            lblQFF.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblQFF
            lblRaintxt.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblRaintxt
            lblradiationtxt.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.lblradiationtxt
            Label18.Text = My.Resources.RsrcfrmWindANDImportantParameterEng.Label18

        Catch ex As Exception

        End Try
    End Sub

#End Region


#Region "  SET LANGUAGE TO FARSI  "
    ''' <summary>
    ''' Mirrors setToEnglish control for control, reading from the Farsi resource class instead. A
    ''' control added to one method must be added to the other, with an entry in both resource
    ''' classes. Otherwise switching language leaves that control showing the previous language's
    ''' caption.
    ''' </summary>
    Private Sub setToFarsi()
        ' Same silent catch as the English version: a throwing line stops every assignment after
        ' it, and nothing reports the failure.
        Try
            gbIMPORTANT.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.gbIMPORTANT
            GroupBox8.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.GroupBox8
            gbRain.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.gbRain
            GroupBox1.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.GroupBox1
            GroupBox4.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.GroupBox4
            GroupBox2.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.GroupBox2
            GroupBox3.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.GroupBox3
            GroupBox5.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.GroupBox5
            GroupBox6.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.GroupBox6
            GroupBox7.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.GroupBox7
            Label11.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.Label11
            lbl_24.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lbl_24
            Label4.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.Label4
            Label3.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.Label3
            lblWS_10.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblWS_10
            lblWD_10.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblWD_10
            lblWS_2.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblWS_2
            lblWD_2.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblWD_2
            lblWS_24.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblWS_24
            lblWD_24.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblWD_24
            lblMaxTemp.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblMaxTemp
            lblMinTemp.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblMinTemp
            Label6.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.Label6
            Label5.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.Label5
            lblMaxhumidity.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblMaxhumidity
            lblminhumidity.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblMinhumidity
            Label8.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.Label8
            Label7.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.Label7

            lblLastUpdatetxt.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblLastUpdatetxt
            lblWindDirectiontxt.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblWindDirectiontxt
            lblWindspeedtxt.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblWindspeedtxt
            lblTemperaturetxt.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblTemperaturetxt
            lblWetTemptxt.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblWetTemptxt
            lblDewpointtxt.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblDewpointtxt
            lblVaporPressuretxt.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblVaporPressuretxt
            lblHumiditytxt.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblHumiditytxt
            lblpressuretxt.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblpressuretxt
            lblQNH.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblQNH
            Label10.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.Label10
            lblQFF.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblQFF
            lblRaintxt.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblRaintxt
            lblradiationtxt.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.lblradiationtxt
            ' Label18 is assigned last, so it is the control most likely to keep old text when any
            ' earlier line in this block throws.
            Label18.Text = My.Resources.RsrcfrmWindANDImportantParameterFarsi.Label18
        Catch ex As Exception

        End Try
    End Sub
#End Region

End Class
