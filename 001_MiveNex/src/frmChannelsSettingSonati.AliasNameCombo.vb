' Fills the alias drop-down in the sixth cell of one DGRD row with the alias choices for that
' row's sensor type, then selects an alias. One Select Case on the upper-cased sensor name picks
' the branch. Option Compare Text makes every string comparison here ignore case, including the
' mixed-case Case labels and the tests against an empty alias. Each branch clears the cell's Items
' before adding its own choices, so a repeated call for the same row replaces the list instead of
' extending it. Any exception ends the method silently, even if the list was already cleared.
Option Compare Text

Imports System.IO.Ports
Imports System.ServiceModel
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports MiveNex.mdlCOMMON
Imports MiveNex.mduMain
Imports MiveNex.MTI_Wrapper
Imports MiveNex.SyncWebService


Partial Public Class frmChannelsSettingSonati
    Inherits Form

    ''' <summary>
    ''' sensorname chooses the list, i is the index into DGRD.Rows, and AliasName is the alias to
    ''' show. Nothing is returned; the result is written straight into the grid cell, so the row
    ''' must already exist in DGRD.
    ''' </summary>
    Public Sub AliasNameCombo(ByVal sensorname As String, ByVal i As Integer, ByVal AliasName As String)
        Try
            ' Upper-casing does not stop the mixed-case labels further down from matching, because
            ' Select Case uses text comparison here. For example, "windrun" becomes "WINDRUN" and
            ' still matches Case "WindRun".
            Select Case UCase(sensorname)
                Case "TEMPERATURE"
                    Dim Cellx As New DataGridViewComboBoxCell
                    ' The grid's own cell replaces the new cell from the line above, so every
                    ' later edit goes to the grid. If column 5 of this row is not a combo cell,
                    ' the conversion throws and the outer Catch ends the method.
                    Cellx = DGRD.Rows(i).Cells(5)
                    ' Clearing first matters because the cell may still hold the list from a
                    ' different sensor type set by an earlier call.
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Air Temperature")
                    Cellx.Items.Add("wet Temperature")
                    ' The alias is assigned without being checked against the two items just
                    ' added.
                    Cellx.Value = AliasName
                Case "HUMIDITY"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("rel. Humidity")
                    Cellx.Value = AliasName
                Case "DEWPOINT"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Dewpoint")
                    Cellx.Value = AliasName
                Case "QFF"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("QFF")
                    Cellx.Value = AliasName
                Case "AIR PRESSURE"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Air Pressure")
                    ' A pressure channel can carry "QFF" as well as the dedicated QFF sensor type,
                    ' so the same alias text is reachable from two branches.
                    Cellx.Items.Add("QFF")
                    Cellx.Items.Add("QNH")
                    Cellx.Value = AliasName
                Case "RADIATION"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Radiation")
                    Cellx.Items.Add("Total Radiation")
                    Try
                        ' An empty alias, or Nothing (which equals "" in a VB string comparison),
                        ' falls back to "Radiation", the first item. The Catch applies the same
                        ' fallback if the assignment throws.
                        If AliasName = "" Then
                            Cellx.Value = "Radiation"
                        Else
                            Cellx.Value = AliasName
                        End If
                    Catch ex As Exception
                        Cellx.Value = "Radiation"
                    End Try
                    ' The other radiation choices are added after the value is chosen. The value
                    ' is not checked again, so adding them later does not change which alias is
                    ' selected.
                    Cellx.Items.Add("ReflectedRad")
                    Cellx.Items.Add("Shortwave")
                    Cellx.Items.Add("NetShortwave")
                    Cellx.Items.Add("Downward")
                    Cellx.Items.Add("Upward")
                    Cellx.Items.Add("Diffused")
                    Cellx.Items.Add("Direct")
                    Cellx.Items.Add("PositiveNet")
                    Cellx.Items.Add("NegativeNet")

                Case "PRECIPITATION"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Rain")
                    Cellx.Items.Add("Rain Sum")
                    ' Same defaulting pattern as radiation. For example, an empty alias selects
                    ' "Rain", while a saved "Rain Sum" is kept as is.
                    Try
                        If AliasName = "" Then
                            Cellx.Value = "Rain"
                        Else
                            Cellx.Value = AliasName
                        End If
                    Catch ex As Exception
                        Cellx.Value = "Rain"
                    End Try

                Case "WATER LEVEL"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    ' The lower-case item text is what gets stored when the user picks it, so
                    ' saved aliases for this type start in lower case.
                    Cellx.Items.Add("water level")
                    Cellx.Value = AliasName
                Case "SOIL TEMPERATURE"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Soil Temperature 0cm")
                    Cellx.Items.Add("Soil Temperature 5cm")
                    Cellx.Items.Add("Soil Temperature 10cm")
                    Cellx.Items.Add("Soil Temperature 20cm")
                    Cellx.Items.Add("Soil Temperature 30cm")
                    Cellx.Items.Add("Soil Temperature 50cm")
                    Cellx.Items.Add("Soil Temperature 100cm")
                    Try
                        ' With an empty alias the default is "Soil Temperature 5cm", which is the
                        ' second item, not the first "0cm" entry.
                        If AliasName = "" Then
                            Cellx.Value = "Soil Temperature 5cm"
                        Else
                            Cellx.Value = AliasName
                        End If
                    Catch ex As Exception
                        Cellx.Value = "Soil Temperature 5cm"
                    End Try
                Case "SOIL MOISTURE"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Soil Humidity 5cm")
                    Cellx.Items.Add("Soil Humidity 10cm")
                    Cellx.Items.Add("Soil Humidity 20cm")
                    Cellx.Items.Add("Soil Humidity 30cm")
                    Cellx.Items.Add("Soil Humidity 50cm")
                    Cellx.Items.Add("Soil Humidity 70cm")
                    Cellx.Items.Add("Soil Humidity 100cm")
                    Try
                        ' The soil moisture default is "Soil Humidity 5cm", which is the first
                        ' item in this list.
                        If AliasName = "" Then
                            Cellx.Value = "Soil Humidity 5cm"
                        Else
                            Cellx.Value = AliasName
                        End If
                    Catch ex As Exception
                        Cellx.Value = "Soil Humidity 5cm"
                    End Try


                Case "WIND SPEED"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Wind Speed")
                    ' A saved alias found in the list is selected once the list is complete.
                    Cellx.Value = "Wind Speed"
                    ' The six averaged and extreme variants are offered only when the stored
                    ' language setting equals "English", compared without case. Otherwise the list
                    ' holds just "Wind Speed".
                    If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                        Cellx.Items.Add("Avg Wind Speed 10")
                        Cellx.Items.Add("Max Wind Speed 1")
                        Cellx.Items.Add("Max Wind Speed 10")
                        Cellx.Items.Add("Avg Wind Speed 2")
                        Cellx.Items.Add("Min Veering Speed 10")
                        Cellx.Items.Add("Max Veering Speed 10")
                    End If
                    ' Contains uses string equality, which is case-sensitive, unlike the = tests
                    ' in this file. For example, a saved "Max Wind Speed 10" under a non-English
                    ' setting is not in the one-item list, so "Wind Speed" stays selected.
                    If AliasName <> "" AndAlso Cellx.Items.Contains(AliasName) Then
                        Cellx.Value = AliasName
                    End If

                Case "WIND DIRECTION"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Wind Direction")
                    ' AliasName is never used in this branch. The cell always shows "Wind
                    ' Direction", whatever alias was saved.
                    Cellx.Value = "Wind Direction"
                    ' The language gating is the same as for wind speed: the six extra direction
                    ' variants appear only for the English setting.
                    If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                        Cellx.Items.Add("Avg Wind Direction 10")
                        Cellx.Items.Add("Max Wind Direction 1")
                        Cellx.Items.Add("Max Wind Direction 10")
                        Cellx.Items.Add("Avg Wind Direction 2")
                        Cellx.Items.Add("Min Veering Direction 10")
                        Cellx.Items.Add("Max Veering Direction 10")
                    End If

                Case "SURFACE TEMPERATURE"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Surface Temperature")
                    Cellx.Value = AliasName

                Case "SUN SHINE"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Sun Shine")
                    Cellx.Value = AliasName

                Case "EVAPORATION"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Evaporation")
                    Cellx.Value = AliasName

                Case "NA"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("NA")
                    ' The NA type has a fixed single choice, and the saved alias is ignored.
                    Cellx.Value = "NA"

                Case "MANUAL INPUT"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    ' Manual input offers four observer-entered quantities. No default is chosen,
                    ' so the saved alias is shown as given.
                    Cellx.Items.Add("Hail")
                    Cellx.Items.Add("Thunder Storme")
                    Cellx.Items.Add("Snow Depth")
                    Cellx.Items.Add("Visibility")
                    Cellx.Value = AliasName

                ' This label and the mixed-case labels after it match the upper-cased sensor name
                ' only because of Option Compare Text.
                Case "WindRun"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("WindRun")
                    Cellx.Value = AliasName

                Case "WaterTemp"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("WaterTemp")
                    Cellx.Value = AliasName

                Case "RainIndensity"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("RainIndensity")
                    Cellx.Value = AliasName

                Case "SnowHeight"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("SnowHeight")
                    Cellx.Value = AliasName

                Case "Visibility"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Visibility")
                    Cellx.Value = AliasName

                Case "PresentWeather"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("PresentWeather")
                    Cellx.Value = AliasName
                Case "VIRTUAL"
                    ' For virtual channels the choices come from saved formula names read from the
                    ' database rather than from a fixed list.
                    Dim Cellx As New DataGridViewComboBoxCell
                    Try

                        Dim dtVirtual As New DataTable
                        ' The database layer fills dtVirtual. The "Name" column of each row
                        ' becomes one item, in row order.
                        DatabaseLayer.usp_tblSavedFormula_SelectAll(dtVirtual)
                        Cellx = DGRD.Rows(i).Cells(5)
                        Cellx.Items.Clear()
                        For x As Integer = 0 To dtVirtual.Rows.Count - 1
                            Cellx.Items.Add(dtVirtual.Rows(x).Item("Name"))
                            ' The value is set on every pass, which has the same effect as setting
                            ' it once after the loop. With zero rows it is never set here.
                            Cellx.Value = AliasName
                        Next

                    Catch exp As Exception

                    End Try
                    ' This block runs whether or not loading succeeded. Appending AliasName keeps
                    ' the saved alias among the choices even if no formula row has that name, but
                    ' a name that is already listed appears twice. A Nothing alias makes Add
                    ' throw, which the empty Catch absorbs.
                    Try
                        Cellx.Items.Add(AliasName)
                        Cellx.Value = AliasName
                    Catch ex As Exception

                    End Try

                Case "CURRENT DIRECTION"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    ' Six numbered current-direction channels are listed. An empty alias selects
                    ' the first one.
                    Cellx.Items.Add("Current Direction 1")
                    Cellx.Items.Add("Current Direction 2")
                    Cellx.Items.Add("Current Direction 3")
                    Cellx.Items.Add("Current Direction 4")
                    Cellx.Items.Add("Current Direction 5")
                    Cellx.Items.Add("Current Direction 6")
                    Try
                        If AliasName = "" Then
                            Cellx.Value = "Current Direction 1"
                        Else
                            Cellx.Value = AliasName
                        End If
                    Catch ex As Exception
                        Cellx.Value = "Current Direction 1"
                    End Try
                Case "CURRENT SPEED"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    ' The item text has two spaces before the digit, so a stored alias matches one
                    ' of these items only if it uses the same spacing.
                    Cellx.Items.Add("Current Speed  1")
                    Cellx.Items.Add("Current Speed  2")
                    Cellx.Items.Add("Current Speed  3")
                    Cellx.Items.Add("Current Speed  4")
                    Cellx.Items.Add("Current Speed  5")
                    Cellx.Items.Add("Current Speed  6")
                    Try
                        If AliasName = "" Then
                            Cellx.Value = "Current Speed  1"
                        Else
                            Cellx.Value = AliasName
                        End If
                    Catch ex As Exception
                        Cellx.Value = "Current Speed  1"
                    End Try
                Case "SALINITY"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    ' Salinity follows the same six-channel pattern, defaulting to "Salinity 1" on
                    ' an empty alias or a failed assignment.
                    Cellx.Items.Add("Salinity 1")
                    Cellx.Items.Add("Salinity 2")
                    Cellx.Items.Add("Salinity 3")
                    Cellx.Items.Add("Salinity 4")
                    Cellx.Items.Add("Salinity 5")
                    Cellx.Items.Add("Salinity 6")
                    Try
                        If AliasName = "" Then
                            Cellx.Value = "Salinity 1"
                        Else
                            Cellx.Value = AliasName
                        End If
                    Catch ex As Exception
                        Cellx.Value = "Salinity 1"
                    End Try
                Case "SEA TEMPERATURE"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    ' Sea temperature follows the same six-channel pattern, defaulting to "Sea
                    ' Temperature 1".
                    Cellx.Items.Add("Sea Temperature 1")
                    Cellx.Items.Add("Sea Temperature 2")
                    Cellx.Items.Add("Sea Temperature 3")
                    Cellx.Items.Add("Sea Temperature 4")
                    Cellx.Items.Add("Sea Temperature 5")
                    Cellx.Items.Add("Sea Temperature 6")
                    Try
                        If AliasName = "" Then
                            Cellx.Value = "Sea Temperature 1"
                        Else
                            Cellx.Value = AliasName
                        End If
                    Catch ex As Exception
                        Cellx.Value = "Sea Temperature 1"
                    End Try
                Case "WAVE PERIOD"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    ' Wave period has only two channels. An empty alias selects "wave period 1".
                    Cellx.Items.Add("wave period 1")
                    Cellx.Items.Add("wave period 2")
                    Try
                        If AliasName = "" Then
                            Cellx.Value = "wave period 1"
                        Else
                            Cellx.Value = AliasName
                        End If
                    Catch ex As Exception
                        Cellx.Value = "wave period 1"
                    End Try
                Case "WAVE HEIGHT"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    ' Wave height mirrors wave period: two channels, defaulting to "wave Height
                    ' 1".
                    Cellx.Items.Add("wave Height 1")
                    Cellx.Items.Add("wave Height 2")
                    Try
                        If AliasName = "" Then
                            Cellx.Value = "wave Height 1"
                        Else
                            Cellx.Value = AliasName
                        End If
                    Catch ex As Exception
                        Cellx.Value = "wave Height 1"
                    End Try
                Case "SEA SURFACE TEMPERATURE"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Sea Surface Temperature")
                    ' From here on, the upper-case branches ignore AliasName and always select
                    ' their single fixed item.
                    Cellx.Value = "Sea Surface Temperature"
                Case "PAST WIND"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Past Wind 1")
                    Cellx.Value = "Past Wind 1"
                Case "GEOPOTENTIAL HEIGHT"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Geopotential Height")
                    Cellx.Value = "Geopotential Height"
                Case "GRAIN"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Grain")
                    Cellx.Value = "Grain"

                Case "Surface status"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    ' The remaining mixed-case branches also ignore AliasName: each one lists one
                    ' item matching its label and selects it.
                    Cellx.Items.Add("Surface status")
                    Cellx.Value = "Surface status"

                Case "Coverage Thickness"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Coverage Thickness")
                    Cellx.Value = "Coverage Thickness"
                Case "Friction"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Friction")
                    Cellx.Value = "Friction"
                Case "Amount of Water"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Amount of Water")
                    Cellx.Value = "Amount of Water"
                Case "Amount of Ice"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Amount of Ice")
                    Cellx.Value = "Amount of Ice"
                Case "Amount of Snow"
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    Cellx.Items.Add("Amount of Snow")
                    Cellx.Value = "Amount of Snow"
                Case Else
                    Dim Cellx As New DataGridViewComboBoxCell
                    Cellx = DGRD.Rows(i).Cells(5)
                    Cellx.Items.Clear()
                    ' Any sensor name not listed above, including an empty one, gets a single "-"
                    ' placeholder, which is selected.
                    Cellx.Items.Add("-")
                    Cellx.Value = "-"
            End Select
        Catch ex As Exception

        End Try
    End Sub

End Class
