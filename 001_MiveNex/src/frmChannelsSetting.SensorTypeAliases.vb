' Fills the alias drop-down with the alias names that belong to whichever sensor type the user
' picks, and preselects a default alias for that type. The "Virtual" type is different: its
' aliases come from saved formulas loaded through DatabaseLayer into the form's tblSensor table,
' and the channel-name box is then locked to "Arithmetic". Every other type gets a fixed list,
' which for wind types depends on the configured language. Option Compare Text makes the Select
' Case labels and the language check below compare case-insensitively. The range button only sets
' the form's flagchange field and opens the monthly min/max form.
Option Compare Text

Partial Public Class frmChannelsSetting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each case follows the same order: clear the alias list, add the names, and set SelectedItem
    ''' only after the matching name has been added. Setting SelectedItem to a string that is not
    ''' yet in Items selects nothing. The channel-name box is changed in only two cases, so the
    ''' other cases leave the text the user typed.
    ''' </summary>
    Private Sub cmbSentype_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSentype.SelectedIndexChanged
        ' The Virtual case disables the channel-name box, so it is re-enabled here first. Picking
        ' any other type after Virtual then unlocks it again.
        cmbchannelName.Enabled = True
        ' With Option Compare Text a type such as "Wind Speed" matches the "WIND SPEED" label
        ' whatever its casing. A value that matches no label, including an empty one, falls
        ' through to Case Else.
        Select Case UCase(cmbSentype.SelectedItem)
            Case "TEMPERATURE"
                Try
                    ' Any exception from Clear is swallowed by the empty Catch, and the names
                    ' below are still added to whatever the list holds.
                    Me.cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try


                Me.cmbaliasname.Items.Add("Air Temperature")

                ' Single-alias types add exactly one item and select it, so the alias box always
                ' shows a value for them.
                Me.cmbaliasname.SelectedItem = "Air Temperature"
            Case "HUMIDITY"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try
     
                Me.cmbaliasname.Items.Add("rel. Humidity")
                Me.cmbaliasname.SelectedItem = "rel. Humidity"
            Case "DEWPOINT"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try
             
                Me.cmbaliasname.Items.Add("Dewpoint")
                Me.cmbaliasname.SelectedItem = "Dewpoint"
            Case "QFF"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try
              
                Me.cmbaliasname.Items.Add("QFF")
                Me.cmbaliasname.SelectedItem = "QFF"

            Case "AIR PRESSURE"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try

                Me.cmbaliasname.Items.Add("Air Pressure")
                Me.cmbaliasname.SelectedItem = "Air Pressure"
            Case "RADIATION"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try

                Me.cmbaliasname.Items.Add("Radiation")
                ' The default is selected before the remaining radiation names are appended.
                ' Appending items later does not move the selection, so "Radiation" stays the
                ' chosen alias among the eleven entries.
                Me.cmbaliasname.SelectedItem = "Radiation"
                Me.cmbaliasname.Items.Add("Global Radiation")
                Me.cmbaliasname.Items.Add("ReflectedRad")
                Me.cmbaliasname.Items.Add("Shortwave")
                Me.cmbaliasname.Items.Add("NetShortwave")
                Me.cmbaliasname.Items.Add("Downward")
                Me.cmbaliasname.Items.Add("Upward")
                Me.cmbaliasname.Items.Add("Diffused")
                Me.cmbaliasname.Items.Add("Direct")
                Me.cmbaliasname.Items.Add("PositiveNet")
                Me.cmbaliasname.Items.Add("NegativeNet")

            Case "PRECIPITATION"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try
          
                ' "Rain" is added and selected before "Rain Sum" is appended, so Rain is the
                ' default of the two.
                Me.cmbaliasname.Items.Add("Rain")
                Me.cmbaliasname.SelectedItem = "Rain"
                Me.cmbaliasname.Items.Add("Rain Sum")
            Case "WATER LEVEL"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try
          
                Me.cmbaliasname.Items.Add("water level")
                Me.cmbaliasname.SelectedItem = "water level"
            Case "SOIL TEMPERATURE"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try

                Me.cmbaliasname.Items.Add("Soil Temperature 0cm")
                Me.cmbaliasname.Items.Add("Soil Temperature 5cm")
                Me.cmbaliasname.Items.Add("Soil Temperature 10cm")
                Me.cmbaliasname.Items.Add("Soil Temperature 20cm")
                Me.cmbaliasname.Items.Add("Soil Temperature 30cm")
                Me.cmbaliasname.Items.Add("Soil Temperature 50cm")
                Me.cmbaliasname.Items.Add("Soil Temperature 100cm")
                ' Here the default is the second entry (5cm), not the first (0cm). The selection
                ' is set after all seven depths are added.
                Me.cmbaliasname.SelectedItem = "Soil Temperature 5cm"
            Case "SOIL MOISTURE"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try

                Me.cmbaliasname.Items.Add("Soil Humidity 5cm")
                Me.cmbaliasname.Items.Add("Soil Humidity 10cm")
                Me.cmbaliasname.Items.Add("Soil Humidity 20cm")
                Me.cmbaliasname.Items.Add("Soil Humidity 30cm")
                Me.cmbaliasname.Items.Add("Soil Humidity 50cm")
                Me.cmbaliasname.Items.Add("Soil Humidity 70cm")
                Me.cmbaliasname.Items.Add("Soil Humidity 100cm")
                ' Soil moisture has no 0cm entry, so its first entry, 5cm, is also the default.
                Me.cmbaliasname.SelectedItem = "Soil Humidity 5cm"
            Case "WIND SPEED"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try
           
                Me.cmbaliasname.Items.Add("Wind Speed")
                Me.cmbaliasname.SelectedItem = "Wind Speed"
                ' The six averaged, maximum and veering aliases are offered only when GetRegKey
                ' returns "English" for the "language" value. For any other result the list holds
                ' just "Wind Speed".
                If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                    Me.cmbaliasname.Items.Add("Avg Wind Speed 10")
                    Me.cmbaliasname.Items.Add("Max Wind Speed 1")
                    Me.cmbaliasname.Items.Add("Max Wind Speed 10")
                    Me.cmbaliasname.Items.Add("Avg Wind Speed 2")
                    Me.cmbaliasname.Items.Add("Min Veering Speed 10")
                    Me.cmbaliasname.Items.Add("Max Veering Speed 10")

                End If


            Case "WIND DIRECTION"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try

                Me.cmbaliasname.Items.Add("Wind Direction")
                Me.cmbaliasname.SelectedItem = "Wind Direction"
                ' Wind direction uses the same language gate as wind speed. Without the English
                ' setting the only alias is "Wind Direction".
                If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                    Me.cmbaliasname.Items.Add("Avg Wind Direction 10")
                    Me.cmbaliasname.Items.Add("Max Wind Direction 1")
                    Me.cmbaliasname.Items.Add("Max Wind Direction 10")
                    Me.cmbaliasname.Items.Add("Avg Wind Direction 2")
                    Me.cmbaliasname.Items.Add("Min Veering Direction 10")
                    Me.cmbaliasname.Items.Add("Max Veering Direction 10")

                End If


            Case "SURFACE TEMPERATURE"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try
           
                Me.cmbaliasname.Items.Add("Surface Temperature")
                Me.cmbaliasname.SelectedItem = "Surface Temperature"
            Case "SUN SHINE"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try

                Me.cmbaliasname.Items.Add("Sun Shine")
                Me.cmbaliasname.SelectedItem = "Sun Shine"
            Case "EVAPORATION"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try
                Me.cmbaliasname.Items.Add("Evaporation")
                Me.cmbaliasname.SelectedItem = "Evaporation"

            ' "NA" is an explicit type with its own single alias. It is kept apart from Case Else,
            ' which uses "-" instead.
            Case "NA"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try
                Me.cmbaliasname.Items.Add("NA")
                Me.cmbaliasname.SelectedItem = "NA"
            Case "MANUAL INPUT"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try
                ' "Hail" is the default, and the three other phenomena are appended after it.
                Me.cmbaliasname.Items.Add("Hail")
                Me.cmbaliasname.SelectedItem = "Hail"
                Me.cmbaliasname.Items.Add("Thunder Storme")
                Me.cmbaliasname.Items.Add("Snow Depth")
                Me.cmbaliasname.Items.Add("Visibility")
                ' Manual input also sets the channel name to "Phenomenon". Unlike Virtual, it
                ' leaves the box enabled, so the user can still edit the name.
                cmbchannelName.Text = "Phenomenon"

            Case "WINDRUN"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try
            
                Me.cmbaliasname.Items.Add("WindRun")
                Me.cmbaliasname.SelectedItem = "WindRun"
            Case "WATERTEMP"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try
           
                Me.cmbaliasname.Items.Add("WaterTemp")
                Me.cmbaliasname.SelectedItem = "WaterTemp"
            Case "RAININDENSITY"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try
 
                Me.cmbaliasname.Items.Add("RainIndensity")
                Me.cmbaliasname.SelectedItem = "RainIndensity"

            Case "SNOWHEIGHT"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try
    
                Me.cmbaliasname.Items.Add("SnowHeight")
                Me.cmbaliasname.SelectedItem = "SnowHeight"
            Case "VISIBILITY"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try
         
                Me.cmbaliasname.Items.Add("Visibility")
                Me.cmbaliasname.SelectedItem = "Visibility"
            Case "PRESENTWEATHER"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try
        
                Me.cmbaliasname.Items.Add("PresentWeather")
                Me.cmbaliasname.SelectedItem = "PresentWeather"
                Dim objCell As New DataGridViewTextBoxCell

            Case "PAST WIND"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try

                Me.cmbaliasname.Items.Add("Past Wind 1")
                Me.cmbaliasname.SelectedItem = "Past Wind 1"
                Dim objCell As New DataGridViewTextBoxCell


            Case "GEOPOTENTIAL HEIGHT"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try

                Me.cmbaliasname.Items.Add("Geopotential Height")
                Me.cmbaliasname.SelectedItem = "Geopotential Height"
                Dim objCell As New DataGridViewTextBoxCell

            Case "GRAIN"
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try

                Me.cmbaliasname.Items.Add("Grain")
                Me.cmbaliasname.SelectedItem = "Grain"
                Dim objCell As New DataGridViewTextBoxCell

            Case "VIRTUAL"
                Try
                    ' The inner Try ignores a failed Clear only. The outer Try covers the database
                    ' load and the loop that adds the names.
                    Try
                        Me.cmbaliasname.Items.Clear()

                    Catch ex As Exception
                    End Try

                    ' The saved formulas are read into the form's tblSensor table, and each row's
                    ' "Name" value becomes one alias. If the query or the "Name" lookup throws,
                    ' the outer Catch stops the loop silently, and the aliases added so far stay
                    ' in the list.
                    DatabaseLayer.usp_tblSavedFormula_SelectAll(Me.tblSensor)
                    For i = 0 To Me.tblSensor.Rows.Count - 1

                        Me.cmbaliasname.Items.Add(Me.tblSensor.Rows(i).Item("Name"))

                    Next

                Catch ex As Exception

                End Try
                ' The channel name is set whether or not any formulas were loaded.
                cmbchannelName.Text = "Arithmetic"
                ' SelectedIndex = 0 on an empty list would throw ArgumentOutOfRangeException. So
                ' the first formula is chosen only when at least one name was added: with three
                ' saved formulas the first is selected, and with none the alias box stays blank.
                If cmbaliasname.Items.Count > 0 Then
                    cmbaliasname.SelectedIndex = 0
                End If
                cmbchannelName.Text = "Arithmetic"
                cmbchannelName.Enabled = False


            ' Unlisted types get a single "-" placeholder, so the alias box never keeps entries
            ' from the previously selected type.
            Case Else
                Try
                    Me.cmbaliasname.Items.Clear()

                Catch ex As Exception
                End Try

                ' "-" is added and then selected, so the box shows the placeholder instead of an
                ' empty selection.
                Me.cmbaliasname.Items.Add("-")
                Me.cmbaliasname.SelectedItem = "-"

        End Select

    End Sub
    Private Sub btnRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRange.Click
        ' The form's flagchange field is set to True before the other form opens, even if the user
        ' then changes nothing there.
        flagchange = True
        ' Show opens the default instance of frmMonthlySensorMinMax without blocking. This handler
        ' returns right away, and both forms stay usable side by side.
        frmMonthlySensorMinMax.Show()
    End Sub
End Class
