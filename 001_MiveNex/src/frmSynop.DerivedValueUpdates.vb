' Keeps the observation form's weather boxes consistent by working out values that can be derived
' from the others whenever the routine runs. Each box's unrounded value is read from its Tag, or
' from its Text when the Tag is blank. The derivations then run in a fixed order three times, so
' that later results can feed earlier ones. Finally, rounded values are written back to every box
' that lacks focus. Static copies of the previous run's rounded values let each derivation fire
' only when one of its inputs changed, and -9999 marks a missing value throughout; the shared
' stHeight and stLattittude fields supply station height and latitude.
Option Compare Text
Imports System.Security.Permissions
Imports AwsCode
Imports AwsCode.MDL_Compute
Imports AwsCode.MDL_DataBase
Imports AwsCode.MDL_date
Imports AwsCode.Mdl_Log
Imports AwsCode.MDL_Main
Imports System.IO.Ports
Imports System.Threading.Thread
Imports System.Diagnostics.Eventlog
Imports AwsCode.mdlConfig
Imports System.ServiceModel
Imports System.Data.SqlClient
Imports System.Data.OleDb

Partial Public Class frmSynop
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Nothing is computed while _clearing or _updating is set, or while an earlier call is still
    ''' inside the body; loop_01 is advanced before those checks, so it counts every call.
    ''' </summary>
    Sub alltextchanges()
        loop_01 = loop_01 + 1
        ' This guard persists across calls; a call arriving while it is True skips all work, so
        ' the text assignments at the end cannot start a nested recalculation inside this one.
        Static AlertUpDownInClick As Boolean = False
        ' Working copies for one run, each -9999 when its box has no value.
        Dim DewPoint As Double
        Dim AirTemperature As Double
        Dim AirPressure As Double
        Dim Temp12H As Double
        Dim RelativeHumidity As Double
        Dim WetTemperature As Double
        Dim SP As Double
        Dim ReadPressure As Double
        Dim AssignetTemp As Double
        Dim QFF As Double
        Dim QNH As Double
        Dim Ag As Double
        Dim HeightOf850 As Double

        If _clearing Or _updating Then Exit Sub
        If Not AlertUpDownInClick Then
            AlertUpDownInClick = True
            Try
            ' These survive between calls and hold the previous run's rounded results; they start
            ' at -9999, so on the first run every present input counts as changed.
            Static LatestDewPoint As Double = -9999
            Static LatestAirTemperature As Double = -9999
            Static LatestAirPressure As Double = -9999
            Static LatestTemp12H As Double = -9999
            Static LatestRelativeHumidity As Double = -9999
            Static LatestStHeight As Double = -9999
            Static LatestWetTemperature As Double = -9999
            Static LatestLatitude As Double = -9999
            Static LatestSP As Double = -9999
            Static LatestReadPressure As Double = -9999
            Static LatestAssignetTemp As Double = -9999
            Static LatestQFF As Double = -9999
            Static LatestQNH As Double = -9999
            Static LatestAg As Double = -9999
            Static LatestHeightOf850 As Double = -9999
            ' Copying the focused box's text into its Tag makes the value being typed win over the
            ' full-precision value stored on the previous run. Air temperature, 12-hour temperature,
            ' read pressure and assigned temperature are never derived here, so their text always
            ' wins, also when the form fills or clears it.
            If txtDewPoint.Focused Then txtDewPoint.Tag = txtDewPoint.Text
            txtAirTemperature.Tag = txtAirTemperature.Text
            If txtAirPressure.Focused Then txtAirPressure.Tag = txtAirPressure.Text
            txtTemp12h.Tag = txtTemp12h.Text
            If txtRelativeHumidity.Focused Then txtRelativeHumidity.Tag = txtRelativeHumidity.Text
            If txtWetTemperature.Focused Then txtWetTemperature.Tag = txtWetTemperature.Text
            If txtSP.Focused Then txtSP.Tag = txtSP.Text
            txtReadPressure.Tag = txtReadPressure.Text
            txtAssignetTemp.Tag = txtAssignetTemp.Text
            If txtQFF.Focused Then txtQFF.Tag = txtQFF.Text
            If txtQNH.Focused Then txtQNH.Tag = txtQNH.Text
            If txtAg.Focused Then txtAg.Tag = txtAg.Text
            If txtHeightOf850.Focused Then txtHeightOf850.Tag = txtHeightOf850.Text
            ' The Tag holds last run's unrounded value, so it is preferred over the rounded Text;
            ' a blank Tag falls back to Text, and empty Text becomes -9999. Val reads only the
            ' leading number, so "12a" gives 12 and non-numeric text gives 0 rather than missing.
            DewPoint = IIf((txtDewPoint.Tag Is Nothing) OrElse txtDewPoint.Tag.Trim = "", IIf(txtDewPoint.Text = "", -9999, Val(txtDewPoint.Text)), Val(txtDewPoint.Tag))
            AirTemperature = IIf((txtAirTemperature.Tag Is Nothing) OrElse txtAirTemperature.Tag.Trim = "", IIf(txtAirTemperature.Text = "", -9999, Val(txtAirTemperature.Text)), Val(txtAirTemperature.Tag))
            AirPressure = IIf((txtAirPressure.Tag Is Nothing) OrElse txtAirPressure.Tag.Trim = "", IIf(txtAirPressure.Text = "", -9999, Val(txtAirPressure.Text)), Val(txtAirPressure.Tag))
            Temp12H = IIf((txtTemp12h.Tag Is Nothing) OrElse txtTemp12h.Tag.Trim = "", IIf(txtTemp12h.Text = "", -9999, Val(txtTemp12h.Text)), Val(txtTemp12h.Tag))
            RelativeHumidity = IIf((txtRelativeHumidity.Tag Is Nothing) OrElse txtRelativeHumidity.Tag.Trim = "", IIf(txtRelativeHumidity.Text = "", -9999, Val(txtRelativeHumidity.Text)), Val(txtRelativeHumidity.Tag))
            WetTemperature = IIf((txtWetTemperature.Tag Is Nothing) OrElse txtWetTemperature.Tag.Trim = "", IIf(txtWetTemperature.Text = "", -9999, Val(txtWetTemperature.Text)), Val(txtWetTemperature.Tag))
            ' Latitude comes from the shared stLattittude string rather than a box, with the same
            ' -9999 rule for empty text.
            Dim Latitude As Double = IIf(stLattittude Is Nothing OrElse stLattittude.Trim = "", IIf(stLattittude = "", -9999, Val(stLattittude)), Val(stLattittude))
            SP = IIf((txtSP.Tag Is Nothing) OrElse txtSP.Tag.Trim = "", IIf(txtSP.Text = "", -9999, Val(txtSP.Text)), Val(txtSP.Tag))
            ReadPressure = IIf((txtReadPressure.Tag Is Nothing) OrElse txtReadPressure.Tag.Trim = "", IIf(txtReadPressure.Text = "", -9999, Val(txtReadPressure.Text)), Val(txtReadPressure.Tag))
            AssignetTemp = IIf((txtAssignetTemp.Tag Is Nothing) OrElse txtAssignetTemp.Tag.Trim = "", IIf(txtAssignetTemp.Text = "", -9999, Val(txtAssignetTemp.Text)), Val(txtAssignetTemp.Tag))
            QFF = IIf((txtQFF.Tag Is Nothing) OrElse txtQFF.Tag.Trim = "", IIf(txtQFF.Text = "", -9999, Val(txtQFF.Text)), Val(txtQFF.Tag))
            QNH = IIf((txtQNH.Tag Is Nothing) OrElse txtQNH.Tag.Trim = "", IIf(txtQNH.Text = "", -9999, Val(txtQNH.Text)), Val(txtQNH.Tag))
            Ag = IIf((txtAg.Tag Is Nothing) OrElse txtAg.Tag.Trim = "", IIf(txtAg.Text = "", -9999, Val(txtAg.Text)), Val(txtAg.Tag))
            HeightOf850 = IIf((txtHeightOf850.Tag Is Nothing) OrElse txtHeightOf850.Tag.Trim = "", IIf(txtHeightOf850.Text = "", -9999, Val(txtHeightOf850.Text)), Val(txtHeightOf850.Tag))
            ' Because the Latest values stay fixed during the loop, a derivation whose inputs
            ' changed fires in every pass. Example, with pressure and air temperature present and
            ' humidity typed but no wet temperature: pass one gets SP from temperature and
            ' humidity, then the wet-bulb temperature. In pass two the new wet temperature differs
            ' from its Latest value, so SP is recomputed by the wet-bulb path.
            For loop_02 As Integer = 1 To 3
                ' Pressure is settled first because most later derivations take AirPressure as an
                ' input.
                If Not txtAirPressure.Focused Then
                    ' Station pressure is derived only when all four inputs are present and the
                    ' read pressure, assigned temperature or latitude has changed. This path
                    ' uses the Ht2 height.
                    If ReadPressure <> -9999 AndAlso AssignetTemp <> -9999 AndAlso stHeight <> -9999 AndAlso Latitude <> -9999 AndAlso (ReadPressure <> LatestReadPressure OrElse AssignetTemp <> LatestAssignetTemp OrElse Latitude <> LatestLatitude) Then
                        'استفاده از فشار ایستگاه و دمای متوسط ۱۲ ساعت 
                        stHeight = GetRegKey("Software\Lordabex\AWS\Config", "Ht2")
                        ' The result replaces AirPressure for the rest of the pass, and txtQFE_COR
                        ' shows how far it moved from the read pressure, e.g. 851.3 against 850.0
                        ' shows 1.3.
                        AirPressure = MDL_Compute.CLS_Compute.DQFE((ReadPressure), (AssignetTemp), (stHeight), (Latitude))
                        txtQFE_COR.Text = MyMath.round(AirPressure - ReadPressure, 1, 2)
                    End If
                Else
                    ' While the pressure box has focus, the typed value is kept. The height
                    ' switches to the Ht1 entry when read pressure or assigned temperature is
                    ' missing, or when the typed pressure differs from the last rounded read
                    ' pressure.
                    If ReadPressure = -9999 OrElse AssignetTemp = -9999 OrElse AirPressure <> LatestReadPressure Then
                        stHeight = GetRegKey("Software\Lordabex\AWS\Config", "Ht1")
                    End If
                End If
                ' An exception from the sensor lookup or the humidity formula is swallowed,
                ' leaving RelativeHumidity as read from its box, and the remaining derivations
                ' still run.
                Try
                    If Not txtRelativeHumidity.Focused Then
                        ' When the sensor exists and the rbKhokar setting is True, the empty
                        ' branch keeps the measured humidity. And evaluates both sides, so the
                        ' lookup and the registry read happen on every pass.
                        If mduMain.DatabaseLayer.IsExistSensor("rel. Humidity") And GetRegKey("Software\Lordabex\AWS\Config", "rbKhokar") = True Then
                        ElseIf (AirTemperature <> -9999 AndAlso WetTemperature <> -9999 AndAlso AirPressure <> -9999) Then
                            'استفاده از دمای هوا و دمای تر
                            If AirTemperature <> LatestAirTemperature OrElse WetTemperature <> LatestWetTemperature OrElse AirPressure <> LatestAirPressure Then
                                RelativeHumidity = MDL_Compute.CLS_Compute.RELATIVEHUMIDITY(AirTemperature, WetTemperature, AirPressure)
                            End If
                        End If
                    End If
                Catch ex As Exception

                End Try

                ' SP is taken from the first source that applies: the wet-bulb path, then a dew
                ' point that changed, then air temperature with humidity.
                If Not txtSP.Focused Then
                    If AirTemperature <> -9999 AndAlso WetTemperature <> -9999 AndAlso AirPressure <> -9999 AndAlso (AirTemperature <> LatestAirTemperature OrElse WetTemperature <> LatestWetTemperature OrElse AirPressure <> LatestAirPressure) Then
                        'استفاده از دمای هوا و دمای تر و فشار ایستگاه
                        SP = MDL_Compute.CLS_Compute.VAPORPRESSURE(AirTemperature, WetTemperature, AirPressure)
                    ElseIf (DewPoint <> -9999 AndAlso DewPoint <> LatestDewPoint) Then
                        'استفاده از نقطه شبنم
                        SP = MDL_Compute.CLS_Compute.Vapor_Pressure(DewPoint)
                    ElseIf (AirTemperature <> -9999 AndAlso RelativeHumidity <> -9999 AndAlso (AirTemperature <> LatestAirTemperature OrElse RelativeHumidity <> LatestRelativeHumidity)) Then
                        SP = MDL_Compute.CLS_Compute.Vapor_Pressure(AirTemperature, RelativeHumidity)
                    End If
                End If
                If Not txtWetTemperature.Focused Then
                    ' This is the same sensor-and-setting test as for humidity, here keeping a
                    ' measured wet temperature.
                    If mduMain.DatabaseLayer.IsExistSensor("wet temperature") And GetRegKey("Software\Lordabex\AWS\Config", "rbKhokar") = True Then
                    ElseIf (AirTemperature <> -9999 AndAlso AirPressure <> -9999 AndAlso RelativeHumidity <> -9999) Then
                        If AirTemperature <> LatestAirTemperature OrElse AirPressure <> LatestAirPressure OrElse RelativeHumidity <> LatestRelativeHumidity Then
                            WetTemperature = MDL_Compute.CLS_Compute.Wet_Bulb_Temperature(AirTemperature, AirPressure, RelativeHumidity)
                        End If
                    End If
                End If
                If Not txtQFF.Focused Then
                    ' QFF needs six inputs and reruns when any of five changed; station height is
                    ' checked for presence but not for change.
                    If mduMain.DatabaseLayer.IsExistSensor("QFF") And GetRegKey("Software\Lordabex\AWS\Config", "rbKhokar") = True Then
                    ElseIf AirPressure <> -9999 AndAlso stHeight <> -9999 AndAlso AirTemperature <> -9999 AndAlso Temp12H <> -9999 AndAlso RelativeHumidity <> -9999 AndAlso Latitude <> -9999 AndAlso (AirPressure <> LatestAirPressure OrElse AirTemperature <> LatestAirTemperature OrElse Temp12H <> LatestTemp12H OrElse RelativeHumidity <> LatestRelativeHumidity OrElse Latitude <> LatestLatitude) Then
                        QFF = MDL_Compute.CLS_Compute.QFF((AirPressure), stHeight, AirTemperature, Temp12H, RelativeHumidity, Latitude)
                    End If
                End If
                If Not txtQNH.Focused Then
                    If mduMain.DatabaseLayer.IsExistSensor("QNH") And GetRegKey("Software\Lordabex\AWS\Config", "rbKhokar") = True Then
                    ElseIf (AirPressure <> -9999 AndAlso stHeight <> -9999 AndAlso AirPressure <> LatestAirPressure) Then
                        ' QNH follows pressure and height when the pressure changed; only
                        ' otherwise is it computed back from a changed Ag, e.g. Ag 30.00 gives
                        ' 30.00 / 0.02953 ≈ 1015.9.
                        QNH = MDL_Compute.CLS_Compute.QNH(AirPressure, stHeight)
                    ElseIf (Ag <> -9999) AndAlso (Ag <> LatestAg) Then
                        QNH = Ag / 0.02953
                    End If
                End If
                If Not txtAg.Focused Then
                    If QNH <> -9999 AndAlso QNH <> LatestQNH Then
                        ' This is the forward product with the same factor, e.g. QNH 1013.2 gives
                        ' about 29.92, so either box can drive the other.
                        Ag = QNH * 0.02953
                    End If
                End If
                If Not txtDewPoint.Focused Then
                    If mduMain.DatabaseLayer.IsExistSensor("Dewpoint") And GetRegKey("Software\Lordabex\AWS\Config", "rbKhokar") = True Then
                    ElseIf (AirTemperature <> -9999 AndAlso SP <> -9999) AndAlso (AirTemperature <> LatestAirTemperature OrElse SP <> LatestSP) Then
                        ' The dew point uses the SP chosen earlier in the same pass.
                        DewPoint = MDL_Compute.CLS_Compute.DEWPOINT(AirTemperature, SP)
                    End If
                End If
                If Not txtHeightOf850.Focused Then
                    If mduMain.DatabaseLayer.IsExistSensor("Geopotential Height") And GetRegKey("Software\Lordabex\AWS\Config", "rbKhokar") = True Then
                    ElseIf AirPressure <> -9999 AndAlso stHeight <> -9999 AndAlso AirTemperature <> -9999 AndAlso Temp12H <> -9999 AndAlso RelativeHumidity <> -9999 AndAlso Latitude <> -9999 AndAlso (AirPressure <> LatestAirPressure OrElse AirTemperature <> LatestAirTemperature OrElse Temp12H <> LatestTemp12H OrElse RelativeHumidity <> LatestRelativeHumidity OrElse Latitude <> LatestLatitude) Then
                        ' This uses the same six inputs and change test as QFF, passed in a
                        ' different order.
                        HeightOf850 = MDL_Compute.CLS_Compute.HEIGHT_OF_850(AirPressure, AirTemperature, RelativeHumidity, Temp12H, stHeight, Latitude)
                    End If
                End If
            Next
            ' These rounded values become the next run's change baselines and the numbers shown in
            ' the boxes. Latitude, SP and Ag pass 2 as the second argument of MyMath.round; the
            ' rest pass 1.
            LatestDewPoint = MyMath.round(DewPoint, 1, 2)
            LatestAirTemperature = MyMath.round(AirTemperature, 1, 2)
            LatestAirPressure = MyMath.round(AirPressure, 1, 2)
            LatestTemp12H = MyMath.round(Temp12H, 1, 2)
            LatestRelativeHumidity = MyMath.round(RelativeHumidity, 1, 2)
            If Not LatestStHeight = -9999 Then LatestStHeight = MyMath.round(stHeight, 1, 2)
            LatestWetTemperature = MyMath.round(WetTemperature, 1, 2)
            LatestLatitude = MyMath.round(Latitude, 2, 2)
            LatestSP = MyMath.round(SP, 2, 2)
            LatestReadPressure = MyMath.round(ReadPressure, 1, 2)
            LatestAssignetTemp = MyMath.round(AssignetTemp, 1, 2)
            LatestQFF = MyMath.round(QFF, 1, 2)
            LatestQNH = MyMath.round(QNH, 1, 2)
            LatestAg = MyMath.round(Ag, 2, 2)
            LatestHeightOf850 = MyMath.round(HeightOf850, 1, 2)
            ' The Tags keep unrounded results, so the next run computes from full precision while
            ' the boxes show rounded text. A missing value stores an empty Tag, which sends the
            ' next run back to the box text.
            txtDewPoint.Tag = IIf(DewPoint = -9999, "", CStr(DewPoint))
            txtAirTemperature.Tag = IIf(AirTemperature = -9999, "", CStr(AirTemperature))
            txtAirPressure.Tag = IIf(AirPressure = -9999, "", CStr(AirPressure))
            txtTemp12h.Tag = IIf(Temp12H = -9999, "", CStr(Temp12H))
            txtRelativeHumidity.Tag = IIf(RelativeHumidity = -9999, "", CStr(RelativeHumidity))
            txtWetTemperature.Tag = IIf(WetTemperature = -9999, "", CStr(WetTemperature))
            txtSP.Tag = IIf(SP = -9999, "", CStr(SP))
            txtReadPressure.Tag = IIf(ReadPressure = -9999, "", CStr(ReadPressure))
            txtAssignetTemp.Tag = IIf(AssignetTemp = -9999, "", CStr(AssignetTemp))
            txtQFF.Tag = IIf(QFF = -9999, "", CStr(QFF))
            txtQNH.Tag = IIf(QNH = -9999, "", CStr(QNH))
            txtAg.Tag = IIf(Ag = -9999, "", CStr(Ag))
            txtHeightOf850.Tag = IIf(HeightOf850 = -9999, "", CStr(HeightOf850))
            ' A box is written only when its value exists and it lacks focus, so text being typed
            ' is not overwritten here, and a missing value leaves the existing text alone.
            If LatestDewPoint <> -9999 AndAlso Not txtDewPoint.Focused Then txtDewPoint.Text = LatestDewPoint
            If LatestAirTemperature <> -9999 AndAlso Not txtAirTemperature.Focused Then txtAirTemperature.Text = LatestAirTemperature
            If LatestAirPressure <> -9999 AndAlso Not txtAirPressure.Focused Then txtAirPressure.Text = LatestAirPressure
            If LatestTemp12H <> -9999 AndAlso Not txtTemp12h.Focused Then txtTemp12h.Text = LatestTemp12H
            If LatestRelativeHumidity <> -9999 AndAlso Not txtRelativeHumidity.Focused Then txtRelativeHumidity.Text = LatestRelativeHumidity
            If LatestStHeight <> -9999 AndAlso Not stHeight Then stHeight = LatestStHeight
            If LatestWetTemperature <> -9999 AndAlso Not txtWetTemperature.Focused Then txtWetTemperature.Text = LatestWetTemperature
            If LatestSP <> -9999 AndAlso Not txtSP.Focused Then txtSP.Text = LatestSP
            If LatestReadPressure <> -9999 AndAlso Not txtReadPressure.Focused Then txtReadPressure.Text = LatestReadPressure
            If LatestAssignetTemp <> -9999 AndAlso Not txtAssignetTemp.Focused Then txtAssignetTemp.Text = LatestAssignetTemp
            If LatestQFF <> -9999 AndAlso Not txtQFF.Focused Then txtQFF.Text = LatestQFF
            If LatestQNH <> -9999 AndAlso Not txtQNH.Focused Then txtQNH.Text = LatestQNH
            If LatestAg <> -9999 AndAlso Not txtAg.Focused Then txtAg.Text = LatestAg
            If LatestHeightOf850 <> -9999 AndAlso Not txtHeightOf850.Focused Then txtHeightOf850.Text = LatestHeightOf850
            ' The flag is cleared whether the body completes normally or an exception escapes.
            Finally
                AlertUpDownInClick = False
            End Try
        End If

    End Sub
End Class
