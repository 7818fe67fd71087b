' Fills the alias drop-down in column index 5 of one DGRD row with the names allowed for that
' row's sensor type, and selects one of them. AliasNameCombo matches the sensor name against a
' fixed set of types. Each branch clears the cell's list, adds its own entries and sets the cell
' value. That value is the saved alias, a fixed default, or, for VIRTUAL, names read from the
' saved-formula table plus the alias itself. Option Compare Text makes every string comparison in
' this file case-insensitive, and any exception is swallowed, leaving the row as far as it was
' filled.
Option Compare Text

Partial Public Class frmChannelsSetting
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Called per row with the sensor type, the row index i into DGRD and the previously saved
    ''' alias; it returns nothing and reports no failure, and only Cells(5) of that row is changed.
    ''' Example: sensorname "humidity", i = 3 and AliasName "rel. Humidity" become "HUMIDITY", so
    ''' row 3's list holds just "rel. Humidity" and that value is shown.
    ''' </summary>
    Public Sub AliasNameCombo(ByVal sensorname As String, ByVal i As Integer, ByVal AliasName As String)
        ' Every branch assigns this variable before using it, except VIRTUAL, which works on its
        ' own local cbo instead.
        Dim cboAlias As DataGridViewComboBoxCell

        ' This handler catches every error from the branches, such as the DirectCast failing when
        ' column 5 is not a combo column. Its empty body means a failed row keeps whatever list
        ' and value it had reached when the error occurred.
        Try
            '------------------ correct driver file fo add alias name
            Select Case UCase(sensorname)
                Case "TEMPERATURE"
                    cboAlias = New DataGridViewComboBoxCell
                    ' Rows(i) throws for an index outside 0 to Rows.Count - 1. That exception
                    ' reaches the outer handler before any item has been cleared, so the row is
                    ' left untouched.
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    ' Clearing first means a later call for the same row replaces the entries of
                    ' an earlier sensor type instead of appending to them.
                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Air Temperature")
                    cboAlias.Items.Add("wet Temperature")
                    ' The saved alias is assigned as given, even when it is empty or differs from
                    ' both listed entries; this branch chooses no default.
                    cboAlias.Value = AliasName
                Case "HUMIDITY"
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("rel. Humidity")
                    ' There is a single humidity alias, and the saved value is assigned without
                    ' being checked against it.
                    cboAlias.Value = AliasName
                Case "DEWPOINT"
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Dewpoint")
                    ' As with humidity, there is one entry and the saved alias is assigned
                    ' unchecked.
                    cboAlias.Value = AliasName
                Case "QFF"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("QFF")
                    ' A QFF sensor lists only "QFF", while an AIR PRESSURE sensor also offers QFF
                    ' among its three choices.
                    cboAlias.Value = AliasName
                Case "AIR PRESSURE"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Air Pressure")
                    cboAlias.Items.Add("QFF")
                    cboAlias.Items.Add("QNH")
                    ' The saved pressure alias is assigned directly; an empty alias leaves no
                    ' listed name selected.
                    cboAlias.Value = AliasName
                Case "RADIATION"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Radiation")
                    cboAlias.Items.Add("Total Radiation")

                    ' An empty alias selects "Radiation", and so does Nothing, because VB compares
                    ' Nothing as equal to "". If assigning the saved alias throws, the handler
                    ' falls back to the same default.
                    Try
                        If AliasName = "" Then
                            cboAlias.Value = "Radiation"
                        Else
                            cboAlias.Value = AliasName
                        End If
                    Catch ex As Exception
                        cboAlias.Value = "Radiation"
                    End Try

                    ' These nine entries are appended after the value has been set, so the
                    ' selection is made while the list holds only the first two names. Adding
                    ' items does not change the cell's Value.
                    cboAlias.Items.Add("ReflectedRad")
                    cboAlias.Items.Add("Shortwave")
                    cboAlias.Items.Add("NetShortwave")
                    cboAlias.Items.Add("Downward")
                    cboAlias.Items.Add("Upward")
                    cboAlias.Items.Add("Diffused")
                    cboAlias.Items.Add("Direct")
                    cboAlias.Items.Add("PositiveNet")
                    cboAlias.Items.Add("NegativeNet")
                Case "PRECIPITATION"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Rain")
                    cboAlias.Items.Add("Rain Sum")
                    ' An empty alias selects "Rain"; otherwise the saved name is used, for example
                    ' "Rain Sum".
                    Try
                        If AliasName = "" Then
                            cboAlias.Value = "Rain"
                        Else
                            cboAlias.Value = AliasName
                        End If
                    Catch ex As Exception
                        cboAlias.Value = "Rain"
                    End Try
                Case "WATER LEVEL"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("water level")
                    ' The single water level entry is lowercase; any casing of a saved alias is
                    ' assigned as it stands.
                    cboAlias.Value = AliasName
                Case "SOIL TEMPERATURE"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    ' Example: sensorname "Soil Temperature" with AliasName "" upper-cases to
                    ' "SOIL TEMPERATURE". These seven depth entries are listed, and the default
                    ' below selects "Soil Temperature 5cm".
                    cboAlias.Items.Add("Soil Temperature 0cm")
                    cboAlias.Items.Add("Soil Temperature 5cm")
                    cboAlias.Items.Add("Soil Temperature 10cm")
                    cboAlias.Items.Add("Soil Temperature 20cm")
                    cboAlias.Items.Add("Soil Temperature 30cm")
                    cboAlias.Items.Add("Soil Temperature 50cm")
                    cboAlias.Items.Add("Soil Temperature 100cm")
                    ' The default here is the 5cm depth, not the first entry (0cm).
                    Try
                        If AliasName = "" Then
                            cboAlias.Value = "Soil Temperature 5cm"
                        Else
                            cboAlias.Value = AliasName
                        End If
                    Catch ex As Exception
                        cboAlias.Value = "Soil Temperature 5cm"
                    End Try
                Case "SOIL MOISTURE"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    ' The soil moisture depths start at 5cm and include 70cm, unlike the soil
                    ' temperature list; the default below is the first entry.
                    cboAlias.Items.Add("Soil Humidity 5cm")
                    cboAlias.Items.Add("Soil Humidity 10cm")
                    cboAlias.Items.Add("Soil Humidity 20cm")
                    cboAlias.Items.Add("Soil Humidity 30cm")
                    cboAlias.Items.Add("Soil Humidity 50cm")
                    cboAlias.Items.Add("Soil Humidity 70cm")
                    cboAlias.Items.Add("Soil Humidity 100cm")
                    Try
                        If AliasName = "" Then
                            cboAlias.Value = "Soil Humidity 5cm"
                        Else
                            cboAlias.Value = AliasName
                        End If
                    Catch ex As Exception
                        cboAlias.Value = "Soil Humidity 5cm"
                    End Try
                Case "WIND SPEED"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    ' This branch lists "Wind Speed" first and always has it available as the
                    ' fallback selection.
                    cboAlias.Items.Add("Wind Speed")
                    ' The row starts on "Wind Speed"; a saved AliasName found in the list is
                    ' selected once the list is complete.
                    cboAlias.Value = "Wind Speed"
                    ' The value GetRegKey returns for the language setting is compared
                    ' case-insensitively. Any other result, including an empty one, leaves only
                    ' "Wind Speed" in the list.
                    If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                        cboAlias.Items.Add("Avg Wind Speed 10")
                        cboAlias.Items.Add("Max Wind Speed 1")
                        cboAlias.Items.Add("Max Wind Speed 10")
                        cboAlias.Items.Add("Avg Wind Speed 2")
                        cboAlias.Items.Add("Min Veering Speed 10")
                        cboAlias.Items.Add("Max Veering Speed 10")
                    End If
                    ' Contains uses the items' own string equality rather than Option Compare
                    ' Text, so the saved alias is selected only on an exact, case-sensitive match.
                    ' Example: with a non-English setting, a saved "Max Wind Speed 10" is not
                    ' listed, so the row keeps "Wind Speed".
                    If AliasName <> "" AndAlso cboAlias.Items.Contains(AliasName) Then
                        cboAlias.Value = AliasName
                    End If

                Case "WIND DIRECTION"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Wind Direction")
                    ' AliasName is ignored and "Wind Direction" is always selected.
                    cboAlias.Value = "Wind Direction"
                    ' This is the same language test as for wind speed; the six extra direction
                    ' entries appear only with the English setting.
                    If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                        cboAlias.Items.Add("Avg Wind Direction 10")
                        cboAlias.Items.Add("Max Wind Direction 1")
                        cboAlias.Items.Add("Max Wind Direction 10")
                        cboAlias.Items.Add("Avg Wind Direction 2")
                        cboAlias.Items.Add("Min Veering Direction 10")
                        cboAlias.Items.Add("Max Veering Direction 10")
                    End If
                Case "SURFACE TEMPERATURE"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Surface Temperature")
                    ' The surface temperature alias is taken from the caller unchanged, including
                    ' an empty value.
                    cboAlias.Value = AliasName
                Case "SUN SHINE"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Sun Shine")
                    ' The sunshine entry is the only choice, and the saved alias is assigned
                    ' without a check.
                    cboAlias.Value = AliasName
                Case "EVAPORATION"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Evaporation")
                    ' The evaporation entry follows the same one-item pattern as the branches
                    ' above it.
                    cboAlias.Value = AliasName
                ' The selector was upper-cased, so this label matches "na", "Na" or "NA".
                Case "NA"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("NA")
                    ' Fixed value; the saved alias is never consulted for NA rows.
                    cboAlias.Value = "NA"
                Case "MANUAL INPUT"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    ' These are four manually entered observation names; the saved alias is
                    ' assigned with no default for an empty value.
                    cboAlias.Items.Add("Hail")
                    cboAlias.Items.Add("Thunder Storme")
                    cboAlias.Items.Add("Snow Depth")
                    cboAlias.Items.Add("Visibility")
                    cboAlias.Value = AliasName
                ' This label is mixed case while the selector was upper-cased. The match still
                ' succeeds because Option Compare Text makes Select Case compare without regard to
                ' case, and the same holds for the mixed-case labels below.
                Case "WindRun"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("WindRun")
                    cboAlias.Value = AliasName
                Case "WaterTemp"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("WaterTemp")
                    ' The single-entry branches from WindRun to PresentWeather assign the saved
                    ' alias as given.
                    cboAlias.Value = AliasName
                Case "RainIndensity"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("RainIndensity")
                    cboAlias.Value = AliasName
                Case "SnowHeight"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("SnowHeight")
                    cboAlias.Value = AliasName
                ' A "Visibility" sensor gets this one entry, separate from the Visibility choice
                ' offered under MANUAL INPUT.
                Case "Visibility"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Visibility")
                    cboAlias.Value = AliasName
                Case "PresentWeather"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("PresentWeather")
                    cboAlias.Value = AliasName
                Case "VIRTUAL"
                    '-------------------- new part (alias name part)
                    Dim cbo As New DataGridViewComboBoxCell
                    Try
                        Dim dt As New DataTable
                        ' The cell is cast and its list cleared before the formula table is loaded,
                        ' so a database error still leaves the alias below on the grid cell.
                        cbo = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)
                        cbo.Items.Clear()
                        ' The DatabaseLayer call fills dt with the saved formulas, and each row's
                        ' Name column becomes one list entry.
                        DatabaseLayer.usp_tblSavedFormula_SelectAll(dt)
                        For j As Integer = 0 To dt.Rows.Count - 1
                            cbo.Items.Add(dt.Rows(j).Item("Name"))
                            ' Setting Value on every pass leaves the same AliasName selected each
                            ' time. With zero formula rows the loop body never runs.
                            cbo.Value = AliasName
                        Next j
                    Catch ex As Exception

                    End Try
                    ' The alias is appended as its own entry so it can be shown even when no
                    ' formula of that name was loaded. A name already in the table then appears
                    ' twice, and an empty alias adds an empty entry.
                    Try
                        ' If AliasName is Nothing, Items.Add throws, and the empty handler skips
                        ' the selection that follows.
                        cbo.Items.Add(AliasName)
                        cbo.Value = AliasName
                    Catch ex As Exception

                    End Try

                Case "CURRENT DIRECTION"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    ' These are six numbered current direction entries, and the default for an
                    ' empty alias is the first one.
                    cboAlias.Items.Add("Current Direction 1")
                    cboAlias.Items.Add("Current Direction 2")
                    cboAlias.Items.Add("Current Direction 3")
                    cboAlias.Items.Add("Current Direction 4")
                    cboAlias.Items.Add("Current Direction 5")
                    cboAlias.Items.Add("Current Direction 6")

                    ' A failed assignment also falls back to "Current Direction 1", so a row
                    ' always ends with some value set when the cast succeeded.
                    Try
                        If AliasName = "" Then
                            cboAlias.Value = "Current Direction 1"
                        Else
                            cboAlias.Value = AliasName
                        End If
                    Catch ex As Exception
                        cboAlias.Value = "Current Direction 1"
                    End Try
                Case "CURRENT SPEED"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    ' These entries have two spaces before the number, and the default below uses
                    ' the same two-space form.
                    cboAlias.Items.Add("Current Speed  1")
                    cboAlias.Items.Add("Current Speed  2")
                    cboAlias.Items.Add("Current Speed  3")
                    cboAlias.Items.Add("Current Speed  4")
                    cboAlias.Items.Add("Current Speed  5")
                    cboAlias.Items.Add("Current Speed  6")

                    Try
                        If AliasName = "" Then
                            cboAlias.Value = "Current Speed  1"
                        Else
                            cboAlias.Value = AliasName
                        End If
                    Catch ex As Exception
                        cboAlias.Value = "Current Speed  1"
                    End Try
                Case "SALINITY"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    ' Six numbered salinity entries; the default is "Salinity 1" for an empty
                    ' alias or a failed assignment.
                    cboAlias.Items.Add("Salinity 1")
                    cboAlias.Items.Add("Salinity 2")
                    cboAlias.Items.Add("Salinity 3")
                    cboAlias.Items.Add("Salinity 4")
                    cboAlias.Items.Add("Salinity 5")
                    cboAlias.Items.Add("Salinity 6")
                    Try
                        If AliasName = "" Then
                            cboAlias.Value = "Salinity 1"
                        Else
                            cboAlias.Value = AliasName
                        End If
                    Catch ex As Exception
                        cboAlias.Value = "Salinity 1"
                    End Try

                Case "SEA TEMPERATURE"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    ' The sea temperature entries follow the same six-item, default-first pattern
                    ' as salinity.
                    cboAlias.Items.Add("Sea Temperature 1")
                    cboAlias.Items.Add("Sea Temperature 2")
                    cboAlias.Items.Add("Sea Temperature 3")
                    cboAlias.Items.Add("Sea Temperature 4")
                    cboAlias.Items.Add("Sea Temperature 5")
                    cboAlias.Items.Add("Sea Temperature 6")
                    Try
                        If AliasName = "" Then
                            cboAlias.Value = "Sea Temperature 1"
                        Else
                            cboAlias.Value = AliasName
                        End If
                    Catch ex As Exception
                        cboAlias.Value = "Sea Temperature 1"
                    End Try
                Case "WAVE PERIOD"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    ' Two wave period entries, defaulting to the first.
                    cboAlias.Items.Add("wave period 1")
                    cboAlias.Items.Add("wave period 2")
                    Try
                        If AliasName = "" Then
                            cboAlias.Value = "wave period 1"
                        Else
                            cboAlias.Value = AliasName
                        End If
                    Catch ex As Exception
                        cboAlias.Value = "wave period 1"
                    End Try
                Case "WAVE HEIGHT"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    ' Two wave height entries, defaulting to "wave Height 1" in the same way.
                    cboAlias.Items.Add("wave Height 1")
                    cboAlias.Items.Add("wave Height 2")
                    Try
                        If AliasName = "" Then
                            cboAlias.Value = "wave Height 1"
                        Else
                            cboAlias.Value = AliasName
                        End If
                    Catch ex As Exception
                        cboAlias.Value = "wave Height 1"
                    End Try
                Case "SEA SURFACE TEMPERATURE"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Sea Surface Temperature")
                    ' From here to GPS Longitude, each branch lists one fixed name and selects it,
                    ' ignoring the saved alias.
                    cboAlias.Value = "Sea Surface Temperature"
                Case "PAST WIND"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Past Wind 1")
                    cboAlias.Value = "Past Wind 1"
                Case "GEOPOTENTIAL HEIGHT"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Geopotential Height")
                    cboAlias.Value = "Geopotential Height"
                Case "GRAIN"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Grain")
                    cboAlias.Value = "Grain"
                ' This label and the others below it are mixed case and still match the
                ' upper-cased selector because of Option Compare Text.
                Case "Previling Visibility"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Previling Visibility")
                    cboAlias.Value = "Previling Visibility"
                Case "Surface status"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Surface status")
                    cboAlias.Value = "Surface status"
                Case "Coverage Thickness"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Coverage Thickness")
                    cboAlias.Value = "Coverage Thickness"
                Case "Friction"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Friction")
                    cboAlias.Value = "Friction"
                Case "Amount of Water"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Amount of Water")
                    cboAlias.Value = "Amount of Water"
                Case "Amount of Ice"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Amount of Ice")
                    cboAlias.Value = "Amount of Ice"
                Case "Amount of Snow"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("Amount of Snow")
                    cboAlias.Value = "Amount of Snow"
                ' Latitude and longitude each get their own single fixed entry.
                Case "GPS latitude"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("GPS latitude")
                    cboAlias.Value = "GPS latitude"
                Case "GPS Longitude"
                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("GPS Longitude")
                    cboAlias.Value = "GPS Longitude"
                ' Any sensor type not matched above, including an empty name, gets a single "-"
                ' entry that is also selected, so the cell shows a listed value.
                Case Else

                    '-------------------- new part (alias name part)
                    cboAlias = New DataGridViewComboBoxCell
                    cboAlias = DirectCast(DGRD.Rows(i).Cells(5), DataGridViewComboBoxCell)

                    cboAlias.Items.Clear()
                    cboAlias.Items.Add("-")
                    cboAlias.Value = "-"

            End Select
        Catch ex As Exception

        End Try

    End Sub

End Class
