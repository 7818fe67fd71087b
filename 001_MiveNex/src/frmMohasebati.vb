' Takes station readings typed into text boxes, computes derived meteorological values with the
' mcCalc routines, and writes each rounded result back to its own box. Button1_Click runs the
' calculations in a fixed order because later steps read boxes that earlier steps fill: QFE first,
' vapour pressure before dewpoint, and wet bulb before relative humidity. Each step has its own
' Try, so a failed step leaves its box unchanged and the rest still run. Height and latitude are
' kept in the registry under regAdd, restored on Load, and a stored language value picks the
' resource strings for the labels.
Option Compare Text
Imports System.IO.Ports

Imports System.Data.SqlClient

Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports MiveNex.mcCalc

Public Class frmMohasebati

    ''' <summary>
    ''' Registry subkey under LocalMachine shared by SetRegKey and GetRegKey; it holds CalcHeight,
    ''' CalcLatt and language.
    ''' </summary>
    Public Const regAdd As String = "Software\Lordabex\AWS\Config"
    
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Try
            ' If any assigned pressure, temperature, height or latitude box is blank, CDbl throws
            ' and txtQFE keeps whatever the user typed, so every later step uses that typed QFE
            ' instead.
            txtQFE.Text = Math.Round(DQFE(CDbl(txtAssigned_Pressure.Text), CDbl(txtAssigned_temp.Text), CDbl(txtheight.Text), CDbl(txtLatitude.Text)), 2)
        Catch ex As Exception

        End Try

        Try
            txtSpecific.Text = Math.Round(Specific_Humidity(CDbl(txthumidity.Text), CDbl(txttemp.Text), CDbl(txtQFE.Text)), 1)
        Catch ex As Exception

        End Try

        Try
            txtAbsolute.Text = Math.Round(Absolute_Humidity(CDbl(txttemp.Text), CDbl(txthumidity.Text), CDbl(txtQFE.Text)), 1)
        Catch ex As Exception

        End Try

        Try
            txtMixing.Text = Math.Round(Mixing_Rato(CDbl(txthumidity.Text), CDbl(txttemp.Text), CDbl(txtQFE.Text)), 2)
        Catch ex As Exception

        End Try

        Try
            txtdensity.Text = Math.Round(Density_Of_Air(CDbl(txtQFE.Text), CDbl(txttemp.Text), CDbl(txthumidity.Text)), 4)
        Catch ex As Exception

        End Try

        Try
            txtAcceleration.Text = Math.Round(Acceleration_Of_Gravity(CDbl(txtQFE.Text), CDbl(txttemp.Text)), 2)
        Catch ex As Exception

        End Try


        Try
            ' QNH receives the raw text of the boxes rather than Doubles, so any conversion
            ' happens inside QNH.
            txtQNH1.Text = Math.Round(QNH(txtQFE.Text, txtheight.Text), 2)
        Catch ex As Exception

        End Try

        Try
            ' Recomputes QNH instead of reading txtQNH1, so the inch value comes from the
            ' unrounded figure.
            txtQNH2.Text = Math.Round(QNH_Inch(QNH(txtQFE.Text, txtheight.Text)), 2)
        Catch ex As Exception

        End Try

        Try
            txtDewpointDep.Text = Math.Round(Dewponi_depression(CDbl(txttemp.Text), CDbl(txthumidity.Text)), 1)
        Catch ex As Exception

        End Try

        Try
            txtQFF.Text = Math.Round(QFF(txtQFE.Text, txtheight.Text, txttemp.Text, txttemp12.Text, txthumidity.Text, txtLatitude.Text), 1)
        Catch ex As Exception

        End Try

        Try
            ' The vapour pressure is stored rounded to 2 decimals, and the dewpoint step below
            ' reads that rounded text back.
            txtActual.Text = Math.Round(mcCalc.VAPORPRESSURE(CDbl(txttemp.Text), CDbl(txthumidity.Text)), 2)
        Catch ex As Exception

        End Try

        Try
            txtdewpointtemp.Text = Math.Round(DEWPOINT(CDbl(txttemp.Text), CDbl(txtActual.Text)), 1)
        Catch ex As Exception

        End Try


        Try
            ' The message appears only when all three boxes are blank; QFE alone or both assigned
            ' values is enough to continue.
            If txtAssigned_temp.Text = "" And txtAssigned_Pressure.Text = "" And txtQFE.Text = "" Then
                MsgBox(" یا فشارخوانده شده ودمای پیوست راواردکنیدQFE")
            Else
                ' With either assigned value missing, the QFE box is passed as the last argument;
                ' otherwise DQFE is recomputed with the same inputs and rounding used for txtQFE
                ' above.
                If txtAssigned_temp.Text = "" Or txtAssigned_Pressure.Text = "" Then
                    txtVirtual.Text = Math.Round(Virtual_Temperature(CDbl(txttemp.Text), CDbl(txttemp12.Text), CDbl(txtQFE.Text), CDbl(txthumidity.Text), CDbl(txtQFE.Text)), 2)
                Else
                    txtVirtual.Text = Math.Round(Virtual_Temperature(CDbl(txttemp.Text), CDbl(txttemp12.Text), CDbl(txtQFE.Text), CDbl(txthumidity.Text), Math.Round(DQFE(CDbl(txtAssigned_Pressure.Text), CDbl(txtAssigned_temp.Text), CDbl(txtheight.Text), CDbl(txtLatitude.Text)), 2)), 2)
                End If

            End If

        Catch ex As Exception

        End Try

        Try

            txtWet.Text = Math.Round(WETBULBTEMP(txttemp.Text, txtQFE.Text, txthumidity.Text), 2)
        Catch ex As Exception

        End Try

        Try
            txtRelative.Text = Math.Round(RELATIVEHUMIDITY(txttemp.Text, txtWet.Text, txtQFE.Text), 1)
            ' When humidity was left blank, for example after typing in the wet-bulb box, the
            ' computed relative humidity is copied in and the whole handler runs again so the
            ' humidity-dependent steps can succeed. The second pass sees a non-empty box, so it
            ' recurses at most once, and the steps after this one then run a second time in the
            ' outer call.
            If txthumidity.Text = "" Then

                txthumidity.Text = txtRelative.Text
                Button1_Click(sender, e)

            End If
        Catch ex As Exception
        End Try


        Try
            txtSaturation.Text = Math.Round(Saturation_Dificit(CDbl(txttemp.Text), CDbl(txthumidity.Text), CDbl(txtQFE.Text)), 2)
        Catch ex As Exception

        End Try

        Try
            txtHeight850.Text = Math.Round(HEIGHT_OF_850(txtQFE.Text, txttemp.Text, txthumidity.Text, txttemp12.Text, txtheight.Text, txtLatitude.Text), 1)
        Catch ex As Exception

        End Try

        Try
            txtHeight850_m.Text = Math.Round(HEIGHT_OF_850_m(CDbl(txtQFE.Text), CDbl(txttemp.Text), CDbl(txthumidity.Text), CDbl(txttemp12.Text), CDbl(txtheight.Text)), 1)
        Catch ex As Exception

        End Try


        Try
            ' Height and latitude are saved even when calculations failed, so they are restored on
            ' the next Load; a refused registry write is swallowed.
            SetRegKey(regAdd, "CalcHeight", txtheight.Text)
            SetRegKey(regAdd, "CalcLatt", txtLatitude.Text)
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Clearing humidity makes the next calculation derive it from the wet-bulb value through the
    ''' recursion in Button1_Click.
    ''' </summary>
    Private Sub txtWet_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWet.KeyPress
        txthumidity.Text = ""
    End Sub


    Private Sub txttemp12_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttemp12.KeyPress, txthumidity.KeyPress, txttemp.KeyPress, txtQFE.KeyPress, txtLatitude.KeyPress, txtheight.KeyPress, txtAssigned_temp.KeyPress, txtAssigned_Pressure.KeyPress, txtdensity.KeyPress, txtVirtual.KeyPress, txtMixing.KeyPress, txtAbsolute.KeyPress, txtSpecific.KeyPress, txtRelative.KeyPress, txtActual.KeyPress, txtdewpointtemp.KeyPress, txtQFF.KeyPress, txtQNH2.KeyPress, txtQNH1.KeyPress, txtWet.KeyPress, txtSaturation.KeyPress, txtHeight850.KeyPress, txtHeight850_m.KeyPress, txtAcceleration.KeyPress, txtDewpointDep.KeyPress

        ' Digits 0 to 9, backspace, x, point and minus pass; any other key becomes Chr(0), which
        ' discards it. Under Option Compare Text an uppercase X also passes, and UCase turns x
        ' into X.
        If (Asc(e.KeyChar) >= Asc(CStr(0)) And Asc(e.KeyChar) <= Asc(CStr(9))) Or e.KeyChar = Chr(8) Or e.KeyChar = "x" Or e.KeyChar = "." Or e.KeyChar = "-" Then
            e.KeyChar = UCase(e.KeyChar)
        Else
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub frmMohasebati_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Pressing Enter in any box runs the calculation.
            Me.AcceptButton = Button1
            ' GetRegKey yields an empty string when nothing was saved yet, so these boxes start
            ' blank on first run.
            txtheight.Text = GetRegKey(regAdd, "CalcHeight")
            txtLatitude.Text = GetRegKey(regAdd, "CalcLatt")
        Catch ex As Exception

        End Try

        Try
            ' Any stored value other than English, including a missing one, selects Farsi; Option
            ' Compare Text makes the match case-insensitive.
            If GetRegKey(regAdd, "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Public Sub SetRegKey(ByVal KeyAddress As String, ByVal DataName As String, ByVal Value As Object)
        ' Despite the variable name, values go under LocalMachine; CreateSubKey opens the path or
        ' creates it if absent. Any failure is dropped without notice.
        Try
            Dim CurrentUserKey As RegistryKey = Registry.LocalMachine
            Dim RegKey As RegistryKey = CurrentUserKey.CreateSubKey(KeyAddress)
            RegKey.SetValue(DataName, Value)
            RegKey.Close()
            CurrentUserKey.Close()
        Catch ex As Exception

        End Try
    End Sub

    Public Function GetRegKey(ByVal KeyAddress As String, ByVal DataName As String) As Object
        Try
            Dim CurrentUserKey As RegistryKey = Registry.LocalMachine
            Dim RegKey As RegistryKey = CurrentUserKey.OpenSubKey(KeyAddress, False)
            ' A missing subkey leaves RegKey as Nothing, so this line throws and the Catch returns
            ' an empty string; a missing value is mapped to an empty string just below.
            GetRegKey = RegKey.GetValue(DataName)
            If GetRegKey Is Nothing Then
                GetRegKey = ""
            End If
            RegKey.Close()
            CurrentUserKey.Close()
        Catch ex As Exception
            GetRegKey = ""
        End Try
    End Function

    Private Sub setToEnglish()
        ' If any resource lookup fails, the assignments stop there and the remaining labels keep
        ' their previous text.
        Try
            Me.Text = My.Resources.RsrcfrmMohasebatiEng.text
            StationToolLabel.Text = My.Resources.RsrcfrmMohasebatiEng.StationToolLabel
            lblDewpointtxt.Text = My.Resources.RsrcfrmMohasebatiEng.lblDewpointtxt
            Label6.Text = My.Resources.RsrcfrmMohasebatiEng.Label6
            Label45.Text = My.Resources.RsrcfrmMohasebatiEng.Label45
            Label44.Text = My.Resources.RsrcfrmMohasebatiEng.Label44
            Label4.Text = My.Resources.RsrcfrmMohasebatiEng.Label4
            Label27.Text = My.Resources.RsrcfrmMohasebatiEng.Label27
            Label26.Text = My.Resources.RsrcfrmMohasebatiEng.Label26
            Label2.Text = My.Resources.RsrcfrmMohasebatiEng.Label2
            Label10.Text = My.Resources.RsrcfrmMohasebatiEng.Label10
            Label1.Text = My.Resources.RsrcfrmMohasebatiEng.Label1
            Button1.Text = My.Resources.RsrcfrmMohasebatiEng.Button1

        Catch ex As Exception

        End Try
    End Sub

    Private Sub setToFarsi()
        ' Mirrors setToEnglish with the Farsi resource set; a failed lookup likewise leaves later
        ' labels unchanged.
        Try
            Me.Text = My.Resources.RsrcfrmMohasebatiFarsi.text
            StationToolLabel.Text = My.Resources.RsrcfrmMohasebatiFarsi.StationToolLabel
            lblDewpointtxt.Text = My.Resources.RsrcfrmMohasebatiFarsi.lblDewpointtxt
            Label6.Text = My.Resources.RsrcfrmMohasebatiFarsi.Label6
            Label45.Text = My.Resources.RsrcfrmMohasebatiFarsi.Label45
            Label44.Text = My.Resources.RsrcfrmMohasebatiFarsi.Label44
            Label4.Text = My.Resources.RsrcfrmMohasebatiFarsi.Label4
            Label27.Text = My.Resources.RsrcfrmMohasebatiFarsi.Label27
            Label26.Text = My.Resources.RsrcfrmMohasebatiFarsi.Label26
            Label2.Text = My.Resources.RsrcfrmMohasebatiFarsi.Label2
            Label10.Text = My.Resources.RsrcfrmMohasebatiFarsi.Label10
            Label1.Text = My.Resources.RsrcfrmMohasebatiFarsi.Label1
            Button1.Text = My.Resources.RsrcfrmMohasebatiFarsi.Button1


        Catch ex As Exception

        End Try
    End Sub

End Class
