' Handles two events on the channel settings form. Picking a sensor type refills the alias combo
' box with that type's alias names and preselects a default. For the VIRTUAL type, the names come
' from the saved formulas that the database layer loads into the shared tblSensor table, and the
' channel name is fixed to "Arithmetic" and locked. The range button sets the form-level
' flagchange flag and opens the monthly sensor min/max form. Option Compare Text makes every
' string comparison in this file case-insensitive, including Select Case and the registry language
' check.
Option Compare Text
Imports System.Data.SqlClient
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Partial Public Class frmChannelsSettingEXT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the alias list whenever the sensor type changes and preselects a default alias.
    ''' Every branch clears the list first.
    ''' </summary>
    Private Sub cmbSentype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSentype.SelectedIndexChanged
        ' Runs on every type change, so moving away from VIRTUAL (which disables the channel name
        ' below) unlocks the channel name again.
        cmbchannelName.Enabled = True
        ' The upper-cased item is matched against the Case labels. For example, "Wind Speed"
        ' becomes "WIND SPEED" and takes that branch. Any type without a label falls through to
        ' Case Else, which offers only "-".
        Select Case UCase(cmbSentype.SelectedItem)
            Case "TEMPERATURE"
                ' Any exception from Clear is swallowed and the new aliases are still added, so
                ' the handler never stops at this step. Every branch below uses the same pattern.
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("Air Temperature")
                ' The default is selected only after it has been added, because assigning
                ' SelectedItem a value that is not in Items does not select it.
                cmbaliasname.SelectedItem = "Air Temperature"
            Case "HUMIDITY"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("rel. Humidity")
                cmbaliasname.SelectedItem = "rel. Humidity"
            Case "DEWPOINT"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("Dewpoint")
                cmbaliasname.SelectedItem = "Dewpoint"
            Case "QFF"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("QFF")
                cmbaliasname.SelectedItem = "QFF"
            Case "AIR PRESSURE"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("Air Pressure")
                cmbaliasname.SelectedItem = "Air Pressure"
            Case "RADIATION"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try

                cmbaliasname.Items.Add("Radiation")
                ' The default is selected after the first of eleven radiation aliases. The Adds
                ' that follow append to the list and leave "Radiation" selected.
                cmbaliasname.SelectedItem = "Radiation"
                cmbaliasname.Items.Add("Global Radiation")
                cmbaliasname.Items.Add("ReflectedRad")
                cmbaliasname.Items.Add("Shortwave")
                cmbaliasname.Items.Add("NetShortwave")
                cmbaliasname.Items.Add("Downward")
                cmbaliasname.Items.Add("Upward")
                cmbaliasname.Items.Add("Diffused")
                cmbaliasname.Items.Add("Direct")
                cmbaliasname.Items.Add("PositiveNet")
                cmbaliasname.Items.Add("NegativeNet")
            Case "PRECIPITATION"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("Rain")
                ' "Rain" stays the default even though "Rain Sum" is appended after the selection
                ' is made.
                cmbaliasname.SelectedItem = "Rain"
                cmbaliasname.Items.Add("Rain Sum")
            Case "WATER LEVEL"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("water level")
                cmbaliasname.SelectedItem = "water level"

            Case "SOIL TEMPERATURE"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("Soil Temperature 0cm")
                cmbaliasname.Items.Add("Soil Temperature 5cm")
                cmbaliasname.Items.Add("Soil Temperature 10cm")
                cmbaliasname.Items.Add("Soil Temperature 20cm")
                cmbaliasname.Items.Add("Soil Temperature 30cm")
                cmbaliasname.Items.Add("Soil Temperature 50cm")
                cmbaliasname.Items.Add("Soil Temperature 100cm")
                ' The default is the 5cm entry, the second item, not the first entry (0cm).
                ' Reordering or renaming these items must keep this string in step.
                cmbaliasname.SelectedItem = "Soil Temperature 5cm"
            Case "SOIL MOISTURE"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                ' Soil moisture aliases are labelled "Soil Humidity". Here the default is the
                ' first entry, 5cm, and the depth list differs from the soil temperature list
                ' (70cm instead of 0cm).
                cmbaliasname.Items.Add("Soil Humidity 5cm")
                cmbaliasname.Items.Add("Soil Humidity 10cm")
                cmbaliasname.Items.Add("Soil Humidity 20cm")
                cmbaliasname.Items.Add("Soil Humidity 30cm")
                cmbaliasname.Items.Add("Soil Humidity 50cm")
                cmbaliasname.Items.Add("Soil Humidity 70cm")
                cmbaliasname.Items.Add("Soil Humidity 100cm")
                cmbaliasname.SelectedItem = "Soil Humidity 5cm"

            Case "WIND SPEED"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("Wind Speed")
                cmbaliasname.SelectedItem = "Wind Speed"
                ' The six extra wind speed aliases appear only when the registry language value
                ' equals "English". Under Option Compare Text, "english" also matches. Any other
                ' value leaves "Wind Speed" as the only choice.
                If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                    cmbaliasname.Items.Add("Avg Wind Speed 10")
                    cmbaliasname.Items.Add("Max Wind Speed 1")
                    cmbaliasname.Items.Add("Max Wind Speed 10")
                    cmbaliasname.Items.Add("Avg Wind Speed 2")
                    cmbaliasname.Items.Add("Min Veering Speed 10")
                    cmbaliasname.Items.Add("Max Veering Speed 10")
                End If

            Case "WIND DIRECTION"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("Wind Direction")
                cmbaliasname.SelectedItem = "Wind Direction"
                ' Mirrors the wind speed branch: the six extra direction aliases depend on the
                ' same registry language check, and otherwise only "Wind Direction" is offered.
                If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                    cmbaliasname.Items.Add("Avg Wind Direction 10")
                    cmbaliasname.Items.Add("Max Wind Direction 1")
                    cmbaliasname.Items.Add("Max Wind Direction 10")
                    cmbaliasname.Items.Add("Avg Wind Direction 2")
                    cmbaliasname.Items.Add("Min Veering Direction 10")
                    cmbaliasname.Items.Add("Max Veering Direction 10")
                End If
            Case "SURFACE TEMPERATURE"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("Surface Temperature")
                cmbaliasname.SelectedItem = "Surface Temperature"

            Case "SUN SHINE"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("Sun Shine")
                cmbaliasname.SelectedItem = "Sun Shine"
            Case "EVAPORATION"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("Evaporation")
                cmbaliasname.SelectedItem = "Evaporation"
            Case "NA"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("NA")
                cmbaliasname.SelectedItem = "NA"
            Case "MANUAL INPUT"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try

                ' Manual input offers four phenomenon aliases, with "Hail" as the default.
                cmbaliasname.Items.Add("Hail")
                cmbaliasname.SelectedItem = "Hail"
                cmbaliasname.Items.Add("Thunder Storme")
                cmbaliasname.Items.Add("Snow Depth")
                cmbaliasname.Items.Add("Visibility")

                ' This sets the combo box's text rather than selecting an item. The channel name
                ' stays enabled, so the user can still change it.
                cmbchannelName.Text = "Phenomenon"

            Case "WINDRUN"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("WindRun")
                cmbaliasname.SelectedItem = "WindRun"
            Case "WATERTEMP"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("WaterTemp")
                cmbaliasname.SelectedItem = "WaterTemp"
            Case "RAININDENSITY"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("RainIndensity")
                cmbaliasname.SelectedItem = "RainIndensity"
            Case "SNOWHEIGHT"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("SnowHeight")
                cmbaliasname.SelectedItem = "SnowHeight"
            Case "VISIBILITY"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("Visibility")
                cmbaliasname.SelectedItem = "Visibility"
            Case "PRESENTWEATHER"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("PresentWeather")
                cmbaliasname.SelectedItem = "PresentWeather"
                Dim col As New System.Windows.Forms.DataGridViewTextBoxCell

            Case "PAST WIND"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try

                cmbaliasname.Items.Add("Past Wind 1")
                cmbaliasname.SelectedItem = "Past Wind 1"
                Dim col As New System.Windows.Forms.DataGridViewTextBoxCell

            Case "GEOPOTENTIAL HEIGHT"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("Geopotential Height")
                cmbaliasname.SelectedItem = "Geopotential Height"
                Dim col As New System.Windows.Forms.DataGridViewTextBoxCell
            Case "GRAIN"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("Grain")
                cmbaliasname.SelectedItem = "Grain"
                Dim col As New System.Windows.Forms.DataGridViewTextBoxCell

            Case "VIRTUAL"
                Try
                    Try
                        cmbaliasname.Items.Clear()
                    Catch ex As Exception

                    End Try
                    ' Loads every saved formula into the form-level tblSensor table, then adds
                    ' each row's Name as an alias. If the load or any Name lookup throws, the
                    ' outer Catch swallows it and keeps the aliases added so far. For example,
                    ' three saved formulas give three aliases, and the first is selected below.
                    mduMain.DatabaseLayer.usp_tblSavedFormula_SelectAll(tblSensor)
                    For i As Integer = 0 To tblSensor.Rows.Count - 1
                        cmbaliasname.Items.Add(tblSensor.Rows(i)("Name"))
                    Next
                Catch ex As Exception

                End Try
                cmbchannelName.Text = "Arithmetic"
                ' Guards against an empty list, where setting SelectedIndex to 0 would throw. With
                ' no saved formulas, the alias list stays empty and nothing is selected.
                If cmbaliasname.Items.Count > 0 Then
                    cmbaliasname.SelectedIndex = 0
                End If
                ' The channel name is assigned "Arithmetic" again after the alias selection, so it
                ' holds that text when the control is disabled.
                cmbchannelName.Text = "Arithmetic"
                ' Disabled so that a virtual channel keeps "Arithmetic" as its channel name. The
                ' first line of this handler re-enables the control on the next type change.
                cmbchannelName.Enabled = False
            Case Else
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                ' The fallback for unlisted sensor types is a single "-" alias, which is
                ' preselected so the combo box is never left empty.
                cmbaliasname.Items.Add("-")
                cmbaliasname.SelectedItem = "-"
        End Select
    End Sub

    ''' <summary>
    ''' Marks the settings as changed through the shared flagchange flag before opening the range
    ''' editor.
    ''' </summary>
    Private Sub btnRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRange.Click
        flagchange = True
        ' Show opens the default instance without blocking, so this form stays usable while the
        ' min/max form is open.
        frmMonthlySensorMinMax.Show()
    End Sub
End Class
