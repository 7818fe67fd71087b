' Fills the alias drop-down in column 5 of one row of the form's DGRD grid. It picks a list of
' alias names from the row's sensor type and then preselects the saved alias. One method does all
' the work: it matches the sensor type against a fixed set of labels, clears the row's combo cell,
' adds that type's entries and sets the cell's value, and many types fall back to a default entry
' when the saved alias is empty. The virtual type reads its entries from the saved-formula table
' through DatabaseLayer, and the wind types read a language setting from the registry. Option
' Compare Text makes every string comparison here ignore letter case, including the Select Case
' labels and the empty-alias checks.
Option Compare Text
Imports System.Data.SqlClient

Partial Public Class frmChannelsSettingEXT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the alias list of row i's column-5 combo cell for the sensor type in sensorname,
    ''' then selects AliasName or a per-type default. The cell must already be a
    ''' DataGridViewComboBoxCell and i must be a valid row index. Any exception, such as an
    ''' out-of-range row or a cell of another type, is swallowed by the outer Try, and the row keeps
    ''' whatever state it had reached. Calling it again for the same row rebuilds the list rather
    ''' than appending to it, because each branch clears the items first.
    ''' </summary>
    Public Sub AliasNameCombo(ByVal sensorname As String, ByVal i As Integer, ByVal AliasName As String)
        Try
            ' UCase upper-cases the type, and under Option Compare Text the mixed-case labels
            ' further down, such as "WindRun" or "GPS latitude", still match. For example,
            ' "windrun" becomes "WINDRUN", which equals "WindRun" under text comparison. A type
            ' that matches no label goes to Case Else.
            Select Case UCase(sensorname)
                Case "TEMPERATURE"
                    Dim AirTemperature As New DataGridViewComboBoxCell
                    ' The New cell declared above is replaced at once by the grid's own cell, so
                    ' the items and value below are written into the row itself. If column 5 holds
                    ' another kind of cell, DirectCast throws and the outer Try ends the method
                    ' without a message.
                    AirTemperature = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    ' Clearing first keeps entries from an earlier sensor type out of the list
                    ' when the same row is loaded again with a different type.
                    AirTemperature.Items.Clear()
                    AirTemperature.Items.Add("Air Temperature")
                    AirTemperature.Items.Add("wet Temperature")
                    ' No default is substituted here, unlike the radiation or wind branches, so
                    ' the cell takes AliasName exactly as passed.
                    AirTemperature.Value = AliasName
                Case "HUMIDITY"
                    ' Humidity offers a single entry, and the saved alias is assigned unchanged.
                    Dim RelHumidity As New DataGridViewComboBoxCell
                    RelHumidity = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    RelHumidity.Items.Clear()
                    RelHumidity.Items.Add("rel. Humidity")
                    RelHumidity.Value = AliasName
                Case "DEWPOINT"
                    Dim Dewpoint As New DataGridViewComboBoxCell
                    Dewpoint = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    Dewpoint.Items.Clear()
                    Dewpoint.Items.Add("Dewpoint")
                    Dewpoint.Value = AliasName
                ' QFF as a sensor type gets only its own name as an entry. The air pressure branch
                ' below also lists QFF, together with QNH.
                Case "QFF"
                    Dim QFF As New DataGridViewComboBoxCell
                    QFF = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    QFF.Items.Clear()
                    QFF.Items.Add("QFF")
                    QFF.Value = AliasName
                Case "AIR PRESSURE"
                    Dim AirPressure As New DataGridViewComboBoxCell
                    AirPressure = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    AirPressure.Items.Clear()
                    AirPressure.Items.Add("Air Pressure")
                    ' A row typed as air pressure can therefore carry the QFF or QNH alias as well
                    ' as the plain "Air Pressure" name.
                    AirPressure.Items.Add("QFF")
                    AirPressure.Items.Add("QNH")
                    AirPressure.Value = AliasName
                Case "RADIATION"
                    Dim Radiation As New DataGridViewComboBoxCell
                    Radiation = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    Radiation.Items.Clear()
                    Radiation.Items.Add("Radiation")
                    Radiation.Items.Add("Total Radiation")
                    ' Only the first two entries exist when the value is chosen here; the nine
                    ' entries below are appended afterwards, giving eleven in all. An empty alias
                    ' selects "Radiation", and if assigning the value throws, the catch also falls
                    ' back to "Radiation".
                    Try
                        If AliasName = "" Then
                            Radiation.Value = "Radiation"
                        Else
                            Radiation.Value = AliasName
                        End If
                    Catch ex As Exception
                        Radiation.Value = "Radiation"
                    End Try

                    ' These nine entries come after the value is set, so they only extend the
                    ' list. The final order is "Radiation", "Total Radiation", then these in the
                    ' order written.
                    Radiation.Items.Add("ReflectedRad")
                    Radiation.Items.Add("Shortwave")
                    Radiation.Items.Add("NetShortwave")
                    Radiation.Items.Add("Downward")
                    Radiation.Items.Add("Upward")
                    Radiation.Items.Add("Diffused")
                    Radiation.Items.Add("Direct")
                    Radiation.Items.Add("PositiveNet")
                    Radiation.Items.Add("NegativeNet")
                Case "PRECIPITATION"
                    Dim Rain As New DataGridViewComboBoxCell
                    Rain = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    Rain.Items.Clear()
                    ' The precipitation list has two entries. An empty alias or a failed
                    ' assignment selects "Rain", the first of them.
                    Rain.Items.Add("Rain")
                    Rain.Items.Add("Rain Sum")
                    Try
                        If AliasName = "" Then
                            Rain.Value = "Rain"
                        Else
                            Rain.Value = AliasName
                        End If
                    Catch ex As Exception
                        Rain.Value = "Rain"
                    End Try
                ' Water level has one entry and takes the saved alias unchanged, with no default
                ' for an empty alias.
                Case "WATER LEVEL"
                    Dim Watercan As New DataGridViewComboBoxCell
                    Watercan = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    Watercan.Items.Clear()
                    Watercan.Items.Add("water level")
                    Watercan.Value = AliasName
                Case "SOIL TEMPERATURE"
                    Dim SoilTemperature As New DataGridViewComboBoxCell
                    SoilTemperature = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    SoilTemperature.Items.Clear()
                    ' Seven depths from 0 cm to 100 cm are offered. The default on an empty alias
                    ' is the 5 cm entry, which is the second item, not the first.
                    SoilTemperature.Items.Add("Soil Temperature 0cm")
                    SoilTemperature.Items.Add("Soil Temperature 5cm")
                    SoilTemperature.Items.Add("Soil Temperature 10cm")
                    SoilTemperature.Items.Add("Soil Temperature 20cm")
                    SoilTemperature.Items.Add("Soil Temperature 30cm")
                    SoilTemperature.Items.Add("Soil Temperature 50cm")
                    SoilTemperature.Items.Add("Soil Temperature 100cm")
                    Try
                        If AliasName = "" Then
                            SoilTemperature.Value = "Soil Temperature 5cm"
                        Else
                            SoilTemperature.Value = AliasName
                        End If
                    Catch ex As Exception
                        SoilTemperature.Value = "Soil Temperature 5cm"
                    End Try
                Case "SOIL MOISTURE"
                    Dim SoilMoisture As New DataGridViewComboBoxCell
                    SoilMoisture = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    SoilMoisture.Items.Clear()
                    ' The moisture depths differ from the soil temperature depths: there is no 0
                    ' cm entry and a 70 cm entry is added. Here the 5 cm entry is both the first
                    ' item and the default.
                    SoilMoisture.Items.Add("Soil Humidity 5cm")
                    SoilMoisture.Items.Add("Soil Humidity 10cm")
                    SoilMoisture.Items.Add("Soil Humidity 20cm")
                    SoilMoisture.Items.Add("Soil Humidity 30cm")
                    SoilMoisture.Items.Add("Soil Humidity 50cm")
                    SoilMoisture.Items.Add("Soil Humidity 70cm")
                    SoilMoisture.Items.Add("Soil Humidity 100cm")
                    Try
                        If AliasName = "" Then
                            SoilMoisture.Value = "Soil Humidity 5cm"
                        Else
                            SoilMoisture.Value = AliasName
                        End If
                    Catch ex As Exception
                        SoilMoisture.Value = "Soil Humidity 5cm"
                    End Try
                ' Wind speed starts with two entries and may gain six more below, depending on the
                ' language setting.
                Case "WIND SPEED"
                    Dim WindSpeed As New DataGridViewComboBoxCell
                    WindSpeed = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    WindSpeed.Items.Clear()
                    WindSpeed.Items.Add("Wind Speed")
                    WindSpeed.Items.Add("Wind Gusty")
                    Try
                        If AliasName = "" Then
                            WindSpeed.Value = "Wind Speed"
                        Else
                            WindSpeed.Value = AliasName
                        End If
                    Catch ex As Exception
                        WindSpeed.Value = "Wind Speed"
                    End Try
                    ' The six averaged and extreme wind-speed entries are added only when the
                    ' value read from this registry key equals "English", in any letter case under
                    ' Option Compare Text. Otherwise the list keeps just the two entries above, so
                    ' it ends with either two or eight entries. The value has already been chosen
                    ' from the first two entries before these are added.
                    If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                        WindSpeed.Items.Add("Avg Wind Speed 10")
                        WindSpeed.Items.Add("Max Wind Speed 1")
                        WindSpeed.Items.Add("Max Wind Speed 10")
                        WindSpeed.Items.Add("Avg Wind Speed 2")
                        WindSpeed.Items.Add("Min Veering Speed 10")
                        WindSpeed.Items.Add("Max Veering Speed 10")
                    End If
                Case "WIND DIRECTION"
                    Dim winddirection As New DataGridViewComboBoxCell
                    winddirection = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    winddirection.Items.Clear()
                    winddirection.Items.Add("Wind Direction")
                    ' The saved alias is selected; an empty alias selects "Wind Direction".
                    Try
                        If AliasName = "" Then
                            winddirection.Value = "Wind Direction"
                        Else
                            winddirection.Value = AliasName
                        End If
                    Catch ex As Exception
                        winddirection.Value = "Wind Direction"
                    End Try

                    ' Same language rule as for wind speed.
                    If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                        ' Six entries are added here, so in English the direction list ends with
                        ' seven entries; otherwise it holds only "Wind Direction".
                        winddirection.Items.Add("Avg Wind Direction 10")
                        winddirection.Items.Add("Max Wind Direction 1")
                        winddirection.Items.Add("Max Wind Direction 10")
                        winddirection.Items.Add("Avg Wind Direction 2")
                        winddirection.Items.Add("Min Veering Direction 10")
                        winddirection.Items.Add("Max Veering Direction 10")
                    End If


                Case "SURFACE TEMPERATURE"
                    Dim SurfaceTemperature As New DataGridViewComboBoxCell
                    SurfaceTemperature = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    SurfaceTemperature.Items.Clear()
                    SurfaceTemperature.Items.Add("Surface Temperature")
                    ' Surface temperature, sunshine and evaporation each offer one entry named
                    ' after the type and take the saved alias unchanged.
                    SurfaceTemperature.Value = AliasName
                Case "SUN SHINE"
                    Dim Sunshine As New DataGridViewComboBoxCell
                    Sunshine = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    Sunshine.Items.Clear()
                    Sunshine.Items.Add("Sun Shine")
                    Sunshine.Value = AliasName
                Case "EVAPORATION"
                    Dim Evaporation As New DataGridViewComboBoxCell
                    Evaporation = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    Evaporation.Items.Clear()
                    Evaporation.Items.Add("Evaporation")
                    Evaporation.Value = AliasName
                Case "NA"
                    Dim NA As New DataGridViewComboBoxCell
                    NA = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    NA.Items.Clear()
                    NA.Items.Add("NA")
                    ' The NA type ignores AliasName and always selects "NA", whatever was saved
                    ' for the row.
                    NA.Value = "NA"
                Case "MANUAL INPUT"
                    Dim MANUAL As New DataGridViewComboBoxCell
                    MANUAL = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    MANUAL.Items.Clear()
                    ' Manual input offers four observation names as aliases. No default is
                    ' applied, so the cell takes AliasName as given, even when it is empty.
                    MANUAL.Items.Add("Hail")
                    MANUAL.Items.Add("Thunder Storme")
                    MANUAL.Items.Add("Snow Depth")
                    MANUAL.Items.Add("Visibility")
                    MANUAL.Value = AliasName
                ' The labels from here to "PresentWeather" are written in mixed case. They match
                ' the upper-cased type only because of Option Compare Text. Each offers a single
                ' entry of the same text and assigns the saved alias unchanged.
                Case "WindRun"
                    Dim WindRun As New DataGridViewComboBoxCell
                    WindRun = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    WindRun.Items.Clear()
                    WindRun.Items.Add("WindRun")
                    WindRun.Value = AliasName
                Case "WaterTemp"
                    Dim Watertemp As New DataGridViewComboBoxCell
                    Watertemp = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    Watertemp.Items.Clear()
                    Watertemp.Items.Add("WaterTemp")
                    Watertemp.Value = AliasName
                ' The entry text is spelled the same as its label, so the sensor type and the
                ' alias entry share one spelling.
                Case "RainIndensity"
                    Dim RainIndensity As New DataGridViewComboBoxCell
                    RainIndensity = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    RainIndensity.Items.Clear()
                    RainIndensity.Items.Add("RainIndensity")
                    RainIndensity.Value = AliasName
                Case "SnowHeight"
                    Dim SnowHeight As New DataGridViewComboBoxCell
                    SnowHeight = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    SnowHeight.Items.Clear()
                    SnowHeight.Items.Add("SnowHeight")
                    SnowHeight.Value = AliasName
                ' This label does not clash with the manual input branch: that branch only lists
                ' "Visibility" as one of its entries, it does not match on it.
                Case "Visibility"
                    Dim Visibility As New DataGridViewComboBoxCell
                    Visibility = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    Visibility.Items.Clear()
                    Visibility.Items.Add("Visibility")
                    Visibility.Value = AliasName
                Case "PresentWeather"
                    Dim PresentWeather As New DataGridViewComboBoxCell
                    PresentWeather = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    PresentWeather.Items.Clear()
                    PresentWeather.Items.Add("PresentWeather")
                    PresentWeather.Value = AliasName
                Case "VIRTUAL"
                    Dim VIRTUAL As New DataGridViewComboBoxCell
                    ' VIRTUAL is declared outside the Try so that the second Try below can still
                    ' reach it after a failure in the first.
                    Try
                        Dim FormulaTable As New DataTable
                        ' The grid's cell is taken and cleared before the query, so if the
                        ' query throws, the next Try block still works on the row's own cell.
                        VIRTUAL = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                        VIRTUAL.Items.Clear()
                        ' Each row that usp_tblSavedFormula_SelectAll places in FormulaTable
                        ' becomes one entry, taken from its Name column, so the list order follows
                        ' the table order.
                        DatabaseLayer.usp_tblSavedFormula_SelectAll(FormulaTable)
                        For n As Integer = 0 To FormulaTable.Rows.Count - 1
                            VIRTUAL.Items.Add(FormulaTable.Rows(n).Item("Name"))
                            ' The value is reassigned to the same alias on every pass. When the
                            ' table has no rows, the loop body never runs and no value is set
                            ' here.
                            VIRTUAL.Value = AliasName
                        Next
                    Catch ex As Exception
                        ' A failed query, or a row without a Name column, shows the error text in
                        ' a message box. Execution then falls through to the second block, so the
                        ' list keeps whatever entries were added before the failure.
                        MsgBox(ex.Message)
                    End Try
                    Try
                        ' The saved alias is appended after the formula names even when a formula
                        ' already has that name, in which case the list holds it twice. With an
                        ' empty formula table, the alias becomes the only entry. Any error in this
                        ' block is ignored.
                        VIRTUAL.Items.Add(AliasName)
                        VIRTUAL.Value = AliasName
                    Catch ex As Exception

                    End Try

                Case "CURRENT DIRECTION"

                    Dim CURRENTDirection As New DataGridViewComboBoxCell

                    CURRENTDirection = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    CURRENTDirection.Items.Clear()

                    ' Six numbered entries are listed. An empty alias or a failed assignment
                    ' selects "Current Direction 1".
                    CURRENTDirection.Items.Add("Current Direction 1")
                    CURRENTDirection.Items.Add("Current Direction 2")
                    CURRENTDirection.Items.Add("Current Direction 3")
                    CURRENTDirection.Items.Add("Current Direction 4")
                    CURRENTDirection.Items.Add("Current Direction 5")
                    CURRENTDirection.Items.Add("Current Direction 6")
                    Try

                        If AliasName = "" Then

                            CURRENTDirection.Value = "Current Direction 1"
                        Else
                            CURRENTDirection.Value = AliasName
                        End If
                    Catch ex As Exception

                        CURRENTDirection.Value = "Current Direction 1"

                    End Try


                Case "CURRENT SPEED"

                    Dim CURRENTSpeed As New DataGridViewComboBoxCell

                    CURRENTSpeed = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    CURRENTSpeed.Items.Clear()

                    ' Each entry has two spaces before its digit, and the default below uses the
                    ' same two spaces. A saved alias written with one space is therefore different
                    ' text from every entry.
                    CURRENTSpeed.Items.Add("Current Speed  1")
                    CURRENTSpeed.Items.Add("Current Speed  2")
                    CURRENTSpeed.Items.Add("Current Speed  3")
                    CURRENTSpeed.Items.Add("Current Speed  4")
                    CURRENTSpeed.Items.Add("Current Speed  5")
                    CURRENTSpeed.Items.Add("Current Speed  6")
                    Try

                        If AliasName = "" Then

                            CURRENTSpeed.Value = "Current Speed  1"
                        Else
                            CURRENTSpeed.Value = AliasName
                        End If
                    Catch ex As Exception

                        CURRENTSpeed.Value = "Current Speed  1"

                    End Try


                Case "SALINITY"

                    Dim SALINITY As New DataGridViewComboBoxCell

                    SALINITY = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    SALINITY.Items.Clear()

                    ' Salinity and sea temperature both offer six levels with the suffixes _L1 to
                    ' _L6. The _L1 entry is the default for an empty alias or a failed assignment.
                    SALINITY.Items.Add("Salinity_L1")
                    SALINITY.Items.Add("Salinity_L2")
                    SALINITY.Items.Add("Salinity_L3")
                    SALINITY.Items.Add("Salinity_L4")
                    SALINITY.Items.Add("Salinity_L5")
                    SALINITY.Items.Add("Salinity_L6")

                    Try

                        If AliasName = "" Then

                            SALINITY.Value = "Salinity_L1"
                        Else
                            SALINITY.Value = AliasName
                        End If
                    Catch ex As Exception

                        SALINITY.Value = "Salinity_L1"

                    End Try


                Case "SEA TEMPERATURE"

                    Dim SeaTEMPERATURE As New DataGridViewComboBoxCell

                    SeaTEMPERATURE = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    SeaTEMPERATURE.Items.Clear()

                    ' These six levels follow the same pattern as salinity above: the alias is
                    ' selected when given, otherwise the _L1 entry.
                    SeaTEMPERATURE.Items.Add("Sea Temperature_L1")
                    SeaTEMPERATURE.Items.Add("Sea Temperature_L2")
                    SeaTEMPERATURE.Items.Add("Sea Temperature_L3")
                    SeaTEMPERATURE.Items.Add("Sea Temperature_L4")
                    SeaTEMPERATURE.Items.Add("Sea Temperature_L5")
                    SeaTEMPERATURE.Items.Add("Sea Temperature_L6")

                    Try

                        If AliasName = "" Then

                            SeaTEMPERATURE.Value = "Sea Temperature_L1"
                        Else
                            SeaTEMPERATURE.Value = AliasName
                        End If
                    Catch ex As Exception

                        SeaTEMPERATURE.Value = "Sea Temperature_L1"

                    End Try


                Case "WAVE PERIOD"

                    Dim WAVEPERIOD As New DataGridViewComboBoxCell

                    WAVEPERIOD = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    WAVEPERIOD.Items.Clear()

                    ' Wave period and wave height offer only two levels each. The _L1 entry is the
                    ' default.
                    WAVEPERIOD.Items.Add("wave period_L1")
                    WAVEPERIOD.Items.Add("wave period_L2")


                    Try

                        If AliasName = "" Then

                            WAVEPERIOD.Value = "wave period_L1"
                        Else
                            WAVEPERIOD.Value = AliasName
                        End If
                    Catch ex As Exception

                        WAVEPERIOD.Value = "wave period_L1"

                    End Try


                Case "WAVE HEIGHT"

                    Dim WAVEHEIGHT As New DataGridViewComboBoxCell

                    WAVEHEIGHT = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    WAVEHEIGHT.Items.Clear()

                    WAVEHEIGHT.Items.Add("wave height_L1")
                    WAVEHEIGHT.Items.Add("wave height_L2")

                    Try

                        If AliasName = "" Then

                            WAVEHEIGHT.Value = "wave height_L1"
                        Else
                            WAVEHEIGHT.Value = AliasName
                        End If
                    Catch ex As Exception

                        WAVEHEIGHT.Value = "wave height_L1"

                    End Try

                ' From here down, each named type has one fixed entry and ignores AliasName,
                ' always selecting that entry. A saved alias with different text is replaced in
                ' the cell by the type's own name.
                Case "SEA SURFACE TEMPERATURE"
                    Dim SEATemperature As New DataGridViewComboBoxCell

                    SEATemperature = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    SEATemperature.Items.Clear()
                    SEATemperature.Items.Add("Sea Surface Temperature")
                    SEATemperature.Value = "Sea Surface Temperature"

                Case "PAST WIND"

                    Dim pastwind As New DataGridViewComboBoxCell

                    pastwind = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    pastwind.Items.Clear()

                    pastwind.Items.Add("Past Wind 1")
                    pastwind.Value = "Past Wind 1"

                Case "GEOPOTENTIAL HEIGHT"

                    Dim geopotentialheight As New DataGridViewComboBoxCell

                    geopotentialheight = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    geopotentialheight.Items.Clear()

                    geopotentialheight.Items.Add("Geopotential Height")
                    geopotentialheight.Value = "Geopotential Height"

                Case "GRAIN"

                    Dim grain As New DataGridViewComboBoxCell

                    grain = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    grain.Items.Clear()

                    grain.Items.Add("Grain")
                    grain.Value = "Grain"

                ' The label and the entry text are identical. The sensor type is compared ignoring
                ' case, so "PREVILING VISIBILITY" matches.
                Case "Previling Visibility"

                    Dim previling As New DataGridViewComboBoxCell

                    previling = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    previling.Items.Clear()

                    previling.Items.Add("Previling Visibility")
                    previling.Value = "Previling Visibility"

                Case "Surface status"

                    Dim surface As New DataGridViewComboBoxCell

                    surface = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    surface.Items.Clear()

                    surface.Items.Add("Surface status")
                    surface.Value = "Surface status"

                Case "Coverage Thickness"

                    Dim coverage As New DataGridViewComboBoxCell

                    coverage = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    coverage.Items.Clear()

                    coverage.Items.Add("Coverage Thickness")
                    coverage.Value = "Coverage Thickness"

                Case "Friction"

                    Dim friction As New DataGridViewComboBoxCell

                    friction = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    friction.Items.Clear()

                    friction.Items.Add("Friction")
                    friction.Value = "Friction"

                ' Water, ice and snow amounts each get their own single-entry branch, selected the
                ' same way.
                Case "Amount of Water"

                    Dim water As New DataGridViewComboBoxCell

                    water = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    water.Items.Clear()

                    water.Items.Add("Amount of Water")
                    water.Value = "Amount of Water"
                Case "Amount of Ice"

                    Dim ice As New DataGridViewComboBoxCell

                    ice = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    ice.Items.Clear()

                    ice.Items.Add("Amount of Ice")
                    ice.Value = "Amount of Ice"

                Case "Amount of Snow"

                    Dim snow As New DataGridViewComboBoxCell

                    snow = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    snow.Items.Clear()

                    snow.Items.Add("Amount of Snow")
                    snow.Value = "Amount of Snow"

                ' Latitude and longitude are separate types, each with one fixed entry named after
                ' it.
                Case "GPS latitude"

                    Dim lat As New DataGridViewComboBoxCell

                    lat = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    lat.Items.Clear()

                    lat.Items.Add("GPS latitude")
                    lat.Value = "GPS latitude"

                Case "GPS Longitude"

                    Dim longi As New DataGridViewComboBoxCell

                    longi = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    longi.Items.Clear()

                    longi.Items.Add("GPS Longitude")
                    longi.Value = "GPS Longitude"

                ' Any sensor type not listed, including an empty one, gets a single "-" entry that
                ' is also selected. This way the cell never keeps entries left from an earlier
                ' type.
                Case Else
                    Dim NA As New DataGridViewComboBoxCell
                    NA = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                    NA.Items.Clear()
                    NA.Items.Add("-")
                    NA.Value = "-"
            End Select
        Catch ex As Exception

        End Try
    End Sub
End Class
