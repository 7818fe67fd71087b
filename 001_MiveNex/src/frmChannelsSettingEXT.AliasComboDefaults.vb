' Fills the alias drop-down in the sixth cell (index 5) of one DGRD row with the names allowed for
' a sensor type, and picks which name is shown. AliasNameComboAndOthers matches the sensor name
' against a fixed set of types. Each branch takes the grid's own combo cell, clears its items,
' adds that type's names and then sets Value. Value is either a fixed default or, for the types
' that offer several names, the stored AliasName when one is given. The VIRTUAL type instead loads
' its names through DatabaseLayer into the form-level tblSensor. Option Compare Text makes every
' string comparison in the file ignore case.
Option Compare Text

Partial Public Class frmChannelsSettingEXT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sensorname chooses the branch, i is the DGRD row index and AliasName is the previously
    ''' stored alias. The method works only by side effect on the row's cell and returns nothing. i
    ''' must be a valid row index or the Rows lookup throws, and cell 5 of that row must be a combo
    ''' cell for the assignment in each branch to succeed.
    ''' </summary>
    Public Sub AliasNameComboAndOthers(ByVal sensorname As String, ByVal i As Int32, ByVal AliasName As String)
        ' The first matching Case wins, and each label is also upper-cased. Because of Option
        ' Compare Text the match would ignore case anyway, so "temperature", "Temperature" and
        ' "TEMPERATURE" all reach the first branch.
        Select Case UCase(sensorname)
            Case UCase("TEMPERATURE")
                Dim Ch_AliasName As New DataGridViewComboBoxCell
                ' The variable is pointed at the cell already in the grid, so every change below
                ' lands in the visible row. The cell created by New on the previous line is never
                ' placed in the grid. Every branch repeats this pattern.
                Ch_AliasName = DGRD.Rows(i).Cells(5)
                ' Clearing first keeps repeated calls for the same row, for example after the
                ' sensor type is changed, from piling up duplicate entries.
                Ch_AliasName.Items.Clear()
                Ch_AliasName.Items.Add("Air Temperature")
                Ch_AliasName.Items.Add("wet Temperature")
                ' The TEMPERATURE branch ignores AliasName and always selects "Air Temperature",
                ' even when "wet Temperature" was stored before.
                Ch_AliasName.Value = "Air Temperature"
            Case UCase("HUMIDITY")
                Dim Ch_AliasName As New DataGridViewComboBoxCell
                Ch_AliasName = DGRD.Rows(i).Cells(5)
                Ch_AliasName.Items.Clear()
                Ch_AliasName.Items.Add("rel. Humidity")
                Ch_AliasName.Value = "rel. Humidity"
            Case UCase("DEWPOINT")
                Dim Ch_AliasName As New DataGridViewComboBoxCell
                Ch_AliasName = DGRD.Rows(i).Cells(5)
                Ch_AliasName.Items.Clear()
                Ch_AliasName.Items.Add("Dewpoint")
                Ch_AliasName.Value = "Dewpoint"
            Case UCase("QFF")
                Dim Ch_AliasName As New DataGridViewComboBoxCell
                Ch_AliasName = DGRD.Rows(i).Cells(5)
                Ch_AliasName.Items.Clear()
                Ch_AliasName.Items.Add("QFF")
                Ch_AliasName.Value = "QFF"
            ' The label is upper-cased to "AIR PRESSURE", so a sensor name such as "air pressure"
            ' matches here.
            Case UCase("Air Pressure")
                Dim Ch_AliasName As New DataGridViewComboBoxCell
                Ch_AliasName = DGRD.Rows(i).Cells(5)
                Ch_AliasName.Items.Clear()
                Ch_AliasName.Items.Add("Air Pressure")
                ' Value is fixed to "Air Pressure" whatever AliasName holds, and QFF and QNH are
                ' appended afterwards as further choices.
                Ch_AliasName.Value = "Air Pressure"
                Ch_AliasName.Items.Add("QFF")
                Ch_AliasName.Items.Add("QNH")
            Case UCase("RADIATION")
                Dim Ch_AliasName As New DataGridViewComboBoxCell
                Ch_AliasName = DGRD.Rows(i).Cells(5)
                Ch_AliasName.Items.Clear()
                Ch_AliasName.Items.Add("Radiation")
                Ch_AliasName.Items.Add("Total Radiation")
                ' The guarded assignment is the pattern for multi-choice types. An empty AliasName
                ' selects the first, default name, while any other text is assigned as given. If
                ' the assignment raises an exception, the default is used instead.
                Try
                    ' Under Visual Basic string rules a Nothing AliasName also compares equal to
                    ' "", so a missing alias takes the default as well.
                    If AliasName = "" Then
                        Ch_AliasName.Value = "Radiation"
                    Else
                        Ch_AliasName.Value = AliasName
                    End If
                Catch ex As Exception
                    Ch_AliasName.Value = "Radiation"
                End Try
                ' These nine names are appended after Value has already been chosen. They still
                ' appear in the list, so a stored alias such as "Shortwave" can be offered in the
                ' drop-down.
                Ch_AliasName.Items.Add("ReflectedRad")
                Ch_AliasName.Items.Add("Shortwave")
                Ch_AliasName.Items.Add("NetShortwave")
                Ch_AliasName.Items.Add("Downward")
                Ch_AliasName.Items.Add("Upward")
                Ch_AliasName.Items.Add("Diffused")
                Ch_AliasName.Items.Add("Direct")
                Ch_AliasName.Items.Add("PositiveNet")
                Ch_AliasName.Items.Add("NegativeNet")
            Case UCase("PRECIPITATION")
                Dim Ch_AliasName As New DataGridViewComboBoxCell
                Ch_AliasName = DGRD.Rows(i).Cells(5)
                Ch_AliasName.Items.Clear()
                ' Two choices are offered, and the stored alias or "Rain" is selected by the same
                ' guarded pattern used for RADIATION.
                Ch_AliasName.Items.Add("Rain")
                Ch_AliasName.Items.Add("Rain Sum")
                Try
                    If AliasName = "" Then
                        Ch_AliasName.Value = "Rain"
                    Else
                        Ch_AliasName.Value = AliasName
                    End If
                Catch ex As Exception
                    Ch_AliasName.Value = "Rain"
                End Try
            Case UCase("WATER LEVEL")
                Dim Ch_AliasName As New DataGridViewComboBoxCell
                Ch_AliasName = DGRD.Rows(i).Cells(5)
                Ch_AliasName.Items.Clear()
                Ch_AliasName.Items.Add("water level")
                Ch_AliasName.Value = "water level"
            Case UCase("SOIL TEMPERATURE")
                Dim Ch_AliasName As New DataGridViewComboBoxCell
                Ch_AliasName = DGRD.Rows(i).Cells(5)
                Ch_AliasName.Items.Clear()
                ' The seven depth variants are listed in increasing depth. The default further
                ' down is the 5cm entry rather than the first item, 0cm.
                Ch_AliasName.Items.Add("Soil Temperature 0cm")
                Ch_AliasName.Items.Add("Soil Temperature 5cm")
                Ch_AliasName.Items.Add("Soil Temperature 10cm")
                Ch_AliasName.Items.Add("Soil Temperature 20cm")
                Ch_AliasName.Items.Add("Soil Temperature 30cm")
                Ch_AliasName.Items.Add("Soil Temperature 50cm")
                Ch_AliasName.Items.Add("Soil Temperature 100cm")
                Try
                    If AliasName = "" Then
                        Ch_AliasName.Value = "Soil Temperature 5cm"
                    Else
                        Ch_AliasName.Value = AliasName
                    End If
                Catch ex As Exception
                    Ch_AliasName.Value = "Soil Temperature 5cm"
                End Try
            Case UCase("SOIL MOISTURE")
                Dim Ch_AliasName As New DataGridViewComboBoxCell
                Ch_AliasName = DGRD.Rows(i).Cells(5)
                Ch_AliasName.Items.Clear()
                ' Unlike soil temperature there is no 0cm entry, so the default "Soil Humidity
                ' 5cm" is also the first item.
                Ch_AliasName.Items.Add("Soil Humidity 5cm")
                Ch_AliasName.Items.Add("Soil Humidity 10cm")
                Ch_AliasName.Items.Add("Soil Humidity 20cm")
                Ch_AliasName.Items.Add("Soil Humidity 30cm")
                Ch_AliasName.Items.Add("Soil Humidity 50cm")
                Ch_AliasName.Items.Add("Soil Humidity 70cm")
                Ch_AliasName.Items.Add("Soil Humidity 100cm")
                Try
                    If AliasName = "" Then
                        Ch_AliasName.Value = "Soil Humidity 5cm"
                    Else
                        Ch_AliasName.Value = AliasName
                    End If
                Catch ex As Exception
                    Ch_AliasName.Value = "Soil Humidity 5cm"
                End Try
            Case UCase("WIND SPEED")
                Dim Ch_AliasName As New DataGridViewComboBoxCell
                Ch_AliasName = DGRD.Rows(i).Cells(5)
                Ch_AliasName.Items.Clear()
                ' The two base names are added first and the selection is made before any
                ' language-dependent items exist.
                Ch_AliasName.Items.Add("Wind Speed")
                Ch_AliasName.Items.Add("Wind Gusty")
                Try
                    If AliasName = "" Then
                        Ch_AliasName.Value = "Wind Speed"
                    Else
                        Ch_AliasName.Value = AliasName
                    End If
                Catch ex As Exception
                    Ch_AliasName.Value = "Wind Speed"
                End Try

                ' The six extra averaged, maximum and veering names are offered only when
                ' GetRegKey returns "English" for the language value. With Option Compare Text,
                ' "english" also matches. Any other result leaves just the two base names.
                If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                    Ch_AliasName.Items.Add("Avg Wind Speed 10")
                    Ch_AliasName.Items.Add("Max Wind Speed 1")
                    Ch_AliasName.Items.Add("Max Wind Speed 10")
                    Ch_AliasName.Items.Add("Avg Wind Speed 2")
                    Ch_AliasName.Items.Add("Min Veering Speed 10")
                    Ch_AliasName.Items.Add("Max Veering Speed 10")
                End If
            Case UCase("WIND DIRECTION")
                Dim Ch_AliasName As New DataGridViewComboBoxCell
                Ch_AliasName = DGRD.Rows(i).Cells(5)
                Ch_AliasName.Items.Clear()
                ' Here the default is set unconditionally, so a stored AliasName is never restored
                ' for wind direction.
                Ch_AliasName.Items.Add("Wind Direction")
                Ch_AliasName.Value = "Wind Direction"
                ' This uses the same language check as the wind speed branch. It adds six
                ' direction variants after the value is set.
                If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                    Ch_AliasName.Items.Add("Avg Wind Direction 10")
                    Ch_AliasName.Items.Add("Max Wind Direction 1")
                    Ch_AliasName.Items.Add("Max Wind Direction 10")
                    Ch_AliasName.Items.Add("Avg Wind Direction 2")
                    Ch_AliasName.Items.Add("Min Veering Direction 10")
                    Ch_AliasName.Items.Add("Max Veering Direction 10")
                End If
            Case UCase("SURFACE TEMPERATURE")
                Dim Ch_AliasName As New DataGridViewComboBoxCell
                Ch_AliasName = DGRD.Rows(i).Cells(5)
                Ch_AliasName.Items.Clear()
                Ch_AliasName.Items.Add("Surface Temperature")
                Ch_AliasName.Value = "Surface Temperature"
            Case UCase("SUN SHINE")
                Dim Ch_AliasName As New DataGridViewComboBoxCell
                Ch_AliasName = DGRD.Rows(i).Cells(5)
                Ch_AliasName.Items.Clear()
                Ch_AliasName.Items.Add("Sun Shine")
                Ch_AliasName.Value = "Sun Shine"
            Case UCase("EVAPORATION")
                Dim Ch_AliasName As New DataGridViewComboBoxCell
                Ch_AliasName = DGRD.Rows(i).Cells(5)
                Ch_AliasName.Items.Clear()
                Ch_AliasName.Items.Add("Evaporation")
                Ch_AliasName.Value = "Evaporation"
            Case UCase("NA")
                Dim Ch_AliasName As New DataGridViewComboBoxCell
                Ch_AliasName = DGRD.Rows(i).Cells(5)
                Ch_AliasName.Items.Clear()
                Ch_AliasName.Items.Add("NA")
                Ch_AliasName.Value = "NA"
            Case UCase("MANUAL INPUT")
                Dim Ch_AliasName As New DataGridViewComboBoxCell
                Ch_AliasName = DGRD.Rows(i).Cells(5)
                Ch_AliasName.Items.Clear()
                ' These four items get no Value assignment, so the cell's value is left as it was
                ' before the items were replaced.
                Ch_AliasName.Items.Add("Hail")
                Ch_AliasName.Items.Add("Thunder Storme")
                Ch_AliasName.Items.Add("Snow Depth")
                Ch_AliasName.Items.Add("Visibility")
            Case UCase("WindRun")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                ' This is a one-item branch. The only name is also the selected one, and AliasName
                ' is ignored.
                CH_AliasName.Items.Add("WindRun")
                CH_AliasName.Value = "WindRun"
            Case UCase("WaterTemp")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                ' The same one-item pattern is used for WaterTemp. The text cell declared after it
                ' is not placed in the grid.
                CH_AliasName.Items.Add("WaterTemp")
                CH_AliasName.Value = "WaterTemp"

                Dim CH_Unit As New DataGridViewTextBoxCell

            Case UCase("RainIndensity")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                ' The type label and the alias text are identical strings, so the row shows the
                ' sensor type name as its alias.
                CH_AliasName.Items.Add("RainIndensity")
                CH_AliasName.Value = "RainIndensity"
            Case UCase("SnowHeight")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                CH_AliasName.Items.Add("SnowHeight")
                CH_AliasName.Value = "SnowHeight"
            Case UCase("Visibility")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                CH_AliasName.Items.Add("Visibility")
                CH_AliasName.Value = "Visibility"
            Case UCase("PresentWeather")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                CH_AliasName.Items.Add("PresentWeather")
                CH_AliasName.Value = "PresentWeather"

            ' The VIRTUAL type takes its choices from data rather than from a fixed list. Every
            ' step is inside the Try, so a failure anywhere leaves the cell with whatever items
            ' were added up to that point, and no error reaches the caller.
            Case UCase("VIRTUAL")
                Try
                    ' This call fills the form-level tblSensor used by the loop below. Any earlier
                    ' contents of that table are shared with other code on the form that reads it.
                    Call DatabaseLayer.usp_tblSavedFormula_SelectAll(tblSensor)
                    Dim CH_AliasName As New DataGridViewComboBoxCell
                    CH_AliasName = DGRD.Rows(i).Cells(5)
                    CH_AliasName.Items.Clear()
                    Dim n As Int32
                    ' One item is added per row, taken from the "Name" column. With zero rows the
                    ' list stays empty and Value is never assigned. With three rows, Value is set
                    ' to AliasName three times, ending with the same result as a single
                    ' assignment.
                    For n = 0 To tblSensor.Rows.Count - 1
                        CH_AliasName.Items.Add(tblSensor.Rows(n).Item("Name"))
                        CH_AliasName.Value = AliasName
                    Next

                Catch ex As Exception

                End Try
            Case UCase("CURRENT DIRECTION")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                ' Six numbered direction slots are offered, and the stored alias or slot 1 is
                ' selected by the guarded pattern.
                CH_AliasName.Items.Add("Current Direction 1")
                CH_AliasName.Items.Add("Current Direction 2")
                CH_AliasName.Items.Add("Current Direction 3")
                CH_AliasName.Items.Add("Current Direction 4")
                CH_AliasName.Items.Add("Current Direction 5")
                CH_AliasName.Items.Add("Current Direction 6")
                Try
                    If AliasName = "" Then
                        CH_AliasName.Value = "Current Direction 1"
                    Else
                        CH_AliasName.Value = AliasName
                    End If
                Catch ex As Exception
                    CH_AliasName.Value = "Current Direction 1"
                End Try
            Case UCase("CURRENT SPEED")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                ' These names contain two spaces before the digit. The default on the next lines
                ' repeats that exact spacing, so it equals the first item.
                CH_AliasName.Items.Add("Current Speed  1")
                CH_AliasName.Items.Add("Current Speed  2")
                CH_AliasName.Items.Add("Current Speed  3")
                CH_AliasName.Items.Add("Current Speed  4")
                CH_AliasName.Items.Add("Current Speed  5")
                CH_AliasName.Items.Add("Current Speed  6")
                Try
                    If AliasName = "" Then
                        CH_AliasName.Value = "Current Speed  1"
                    Else
                        CH_AliasName.Value = AliasName
                    End If
                Catch ex As Exception
                    CH_AliasName.Value = "Current Speed  1"
                End Try
            Case UCase("SALINITY")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                ' Salinity offers six levels, L1 to L6, and defaults to L1 when no alias is
                ' stored.
                CH_AliasName.Items.Add("Salinity_L1")
                CH_AliasName.Items.Add("Salinity_L2")
                CH_AliasName.Items.Add("Salinity_L3")
                CH_AliasName.Items.Add("Salinity_L4")
                CH_AliasName.Items.Add("Salinity_L5")
                CH_AliasName.Items.Add("Salinity_L6")
                Try
                    If AliasName = "" Then
                        CH_AliasName.Value = "Salinity_L1"
                    Else
                        CH_AliasName.Value = AliasName
                    End If
                Catch ex As Exception
                    CH_AliasName.Value = "Salinity_L1"
                End Try
            Case UCase("SEA TEMPERATURE")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                ' Sea temperature uses the same six-level layout as salinity, with L1 as the
                ' default.
                CH_AliasName.Items.Add("Sea Temperature_L1")
                CH_AliasName.Items.Add("Sea Temperature_L2")
                CH_AliasName.Items.Add("Sea Temperature_L3")
                CH_AliasName.Items.Add("Sea Temperature_L4")
                CH_AliasName.Items.Add("Sea Temperature_L5")
                CH_AliasName.Items.Add("Sea Temperature_L6")

                Try
                    If AliasName = "" Then
                        CH_AliasName.Value = "Sea Temperature_L1"
                    Else
                        CH_AliasName.Value = AliasName
                    End If
                Catch ex As Exception
                    CH_AliasName.Value = "Sea Temperature_L1"
                End Try

            Case UCase("WAVE PERIOD")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                ' Only two levels exist for wave period, and the default is L1.
                CH_AliasName.Items.Add("wave period_L1")
                CH_AliasName.Items.Add("wave period_L2")

                Try
                    If AliasName = "" Then
                        CH_AliasName.Value = "wave period_L1"
                    Else
                        CH_AliasName.Value = AliasName
                    End If
                Catch ex As Exception
                    CH_AliasName.Value = "wave period_L1"
                End Try

            Case UCase("WAVE HEIGHT")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                ' Wave height mirrors wave period, with two levels and L1 as the default.
                CH_AliasName.Items.Add("wave height_L1")
                CH_AliasName.Items.Add("wave height_L2")

                Try
                    If AliasName = "" Then
                        CH_AliasName.Value = "wave height_L1"
                    Else
                        CH_AliasName.Value = AliasName
                    End If
                Catch ex As Exception
                    CH_AliasName.Value = "wave height_L1"
                End Try

            Case UCase("SEA SURFACE TEMPERATURE")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                ' The one-item branches from here to GPS and snow all follow the same rule: the
                ' single name becomes the value, and AliasName is not consulted.
                CH_AliasName.Items.Add("Sea Surface Temperature")
                CH_AliasName.Value = "Sea Surface Temperature"

            Case UCase("PAST WIND")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                ' Only the first past-wind entry is offered, and it is always selected.
                CH_AliasName.Items.Add("Past Wind 1")
                CH_AliasName.Value = "Past Wind 1"

            Case UCase("GEOPOTENTIAL HEIGHT")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                CH_AliasName.Items.Add("Geopotential Height")
                CH_AliasName.Value = "Geopotential Height"

            Case UCase("GRAIN")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                CH_AliasName.Items.Add("Grain")
                CH_AliasName.Value = "Grain"
            Case UCase("Previling Visibility")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                ' The label and the item are the same string, so a sensor stored under this exact
                ' spelling (in any case) gets this alias.
                CH_AliasName.Items.Add("Previling Visibility")
                CH_AliasName.Value = "Previling Visibility"

            Case UCase("Surface status")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                CH_AliasName.Items.Add("Surface status")
                CH_AliasName.Value = "Surface status"
            Case UCase("Coverage Thickness")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                CH_AliasName.Items.Add("Coverage Thickness")
                CH_AliasName.Value = "Coverage Thickness"

            Case UCase("Friction")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                CH_AliasName.Items.Add("Friction")
                CH_AliasName.Value = "Friction"

            Case UCase("Amount of Water")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                CH_AliasName.Items.Add("Amount of Water")
                CH_AliasName.Value = "Amount of Water"
            Case UCase("Amount of Ice")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                CH_AliasName.Items.Add("Amount of Ice")
                CH_AliasName.Value = "Amount of Ice"
            Case UCase("GPS latitude")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                ' Latitude and longitude are separate sensor types, each with its own single
                ' alias.
                CH_AliasName.Items.Add("GPS latitude")
                CH_AliasName.Value = "GPS latitude"
            Case UCase("GPS Longitude")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                CH_AliasName.Items.Add("GPS Longitude")
                CH_AliasName.Value = "GPS Longitude"
            Case UCase("Amount of Snow")
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                CH_AliasName.Items.Add("Amount of Snow")
                CH_AliasName.Value = "Amount of Snow"
            ' Any sensor name not listed above, including an empty one, gets the single
            ' placeholder "-" so the cell is never left holding names from a previous sensor type.
            Case Else
                Dim CH_AliasName As New DataGridViewComboBoxCell
                CH_AliasName = DGRD.Rows(i).Cells(5)
                CH_AliasName.Items.Clear()
                CH_AliasName.Items.Add("-")
                CH_AliasName.Value = "-"

        End Select
    End Sub
End Class
