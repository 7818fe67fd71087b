' Fills the alias-name drop-down of the channel settings form from the chosen sensor type, and
' gives the form's controls and grid column headers English captions. Choosing a type in
' cmbSentype rebuilds cmbaliasname in one of three ways: from a fixed list, from a fixed list
' extended by a registry language check for the wind types, or from saved formula names for
' virtual sensors. setToEnglish copies captions from an English resource set into labels, buttons,
' group boxes and the DGRDModules and DGRD headers, so it only succeeds fully once those grid
' columns exist. Option Compare Text makes every string comparison in this file ignore case,
' including the Select Case labels and the language check.
Option Compare Text

Partial Public Class frmChannelsSettingSonati
    Inherits Form

    ''' <summary>
    ''' Each branch follows the same steps: empty the alias list, add the aliases allowed for that
    ''' sensor type, then select a default. The selected alias therefore always comes from the
    ''' current type's list and never from the previous one's, except where a branch sets no
    ''' default.
    ''' </summary>
    Private Sub cmbSentype_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSentype.SelectedIndexChanged
        ' The selected object is converted to a string and upper-cased before matching, so an item
        ' "Wind Speed" becomes "WIND SPEED" and lands in the wind speed branch. A type matching no
        ' label falls through to Case Else.
        Select Case UCase(cmbSentype.SelectedItem)
            Case "TEMPERATURE"
                Try
                    ' A failure while clearing is swallowed, and the branch still adds its entries
                    ' on top of whatever remained in the list.
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("Air Temperature")
                ' Assigning SelectedItem to an entry that was just added makes it the alias shown
                ' by default.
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
                ' The default is chosen before the other ten entries are added. Appending items
                ' later does not move the selection, so "Radiation" at index 0 stays selected
                ' among the 11 choices.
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
                ' "Rain" is the default, and "Rain Sum" is offered as the only alternative.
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
                ' The default here is the 5cm depth, which is the second of seven entries, not the
                ' 0cm entry that comes first.
                cmbaliasname.SelectedItem = "Soil Temperature 5cm"
            Case "SOIL MOISTURE"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("Soil Humidity 5cm")
                cmbaliasname.Items.Add("Soil Humidity 10cm")
                cmbaliasname.Items.Add("Soil Humidity 20cm")
                cmbaliasname.Items.Add("Soil Humidity 30cm")
                cmbaliasname.Items.Add("Soil Humidity 50cm")
                cmbaliasname.Items.Add("Soil Humidity 70cm")
                cmbaliasname.Items.Add("Soil Humidity 100cm")
                ' Here the 5cm entry is the first of seven, because soil moisture offers no 0cm
                ' depth.
                cmbaliasname.SelectedItem = "Soil Humidity 5cm"
            Case "WIND SPEED"
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                cmbaliasname.Items.Add("Wind Speed")
                cmbaliasname.SelectedItem = "Wind Speed"

                ' The registry is read again every time the type changes. Only when the stored
                ' language value compares equal to "English" (any case, because of Option Compare
                ' Text) are the six averaged, maximum and veering aliases offered. Otherwise "Wind
                ' Speed" is the only choice.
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
                ' Same language rule as for wind speed. With any other language value, "Wind
                ' Direction" is the only entry.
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
                cmbaliasname.Items.Add("Hail")
                ' "Hail" is the default among the four manually entered quantities.
                cmbaliasname.SelectedItem = "Hail"
                cmbaliasname.Items.Add("Thunder Storme")
                cmbaliasname.Items.Add("Snow Depth")
                cmbaliasname.Items.Add("Visibility")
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
                Catch
                End Try
                cmbaliasname.Items.Add("PresentWeather")
                cmbaliasname.SelectedItem = "PresentWeather"

                ' Declared inside this branch, the cell exists only while the branch runs.
                Dim CellPrestWeather As New DataGridViewTextBoxCell
            Case "PAST WIND"
                Try
                    cmbaliasname.Items.Clear()
                Catch
                End Try
                cmbaliasname.Items.Add("Past Wind 1")
                cmbaliasname.SelectedItem = "Past Wind 1"

                Dim CellPastWind1 As New DataGridViewTextBoxCell
            Case "GEOPOTENTIAL HEIGHT"
                Try
                    cmbaliasname.Items.Clear()
                Catch
                End Try

                cmbaliasname.Items.Add("Geopotential Height")
                cmbaliasname.SelectedItem = "Geopotential Height"

                Dim CellGeopotentialHeight As New DataGridViewTextBoxCell
            Case "GRAIN"
                Try
                    cmbaliasname.Items.Clear()
                Catch
                End Try

                cmbaliasname.Items.Add("Grain")
                cmbaliasname.SelectedItem = "Grain"

                Dim CellGrain As New DataGridViewTextBoxCell
            Case "VIRTUAL"
                ' The outer Try makes any failure in loading or reading the formula rows end the
                ' branch silently. Entries added before the failure stay in the list.
                Try
                    Try
                        cmbaliasname.Items.Clear()
                    Catch
                    End Try
                    ' The names listed below come from the form-level tblSensor as it stands after
                    ' this call. Any other member of the form that uses tblSensor works on the
                    ' same table object.
                    DatabaseLayer.usp_tblSavedFormula_SelectAll(tblSensor)
                    ' With zero rows the loop does not run and the list stays empty. Unlike every
                    ' fixed branch, no default is selected here, so the alias box is left with
                    ' nothing chosen.
                    For i As Integer = 0 To tblSensor.Rows.Count - 1

                        ' Each row's "Name" value becomes one entry, in row order. A table without
                        ' a "Name" column throws here, and the outer Catch ends the loop.
                        cmbaliasname.Items.Add(tblSensor.Rows(i).Item("Name"))
                    Next
                Catch
                End Try
            Case Else
                Try
                    cmbaliasname.Items.Clear()
                Catch ex As Exception
                End Try
                ' An unrecognised type offers the single placeholder "-" and selects it, so the
                ' alias box never keeps entries from another type.
                cmbaliasname.Items.Add("-")
                cmbaliasname.SelectedItem = "-"
        End Select
    End Sub

    Private Sub btnRange_Click(sender As System.Object, e As System.EventArgs) Handles btnRange.Click
        ' The form is referenced by its class name, which uses the project's default instance and
        ' shows it without blocking this form. While that form stays open, further clicks reuse
        ' the same instance instead of opening copies.
        frmMonthlySensorMinMax.Show()
    End Sub
    ''' <summary>
    ''' All assignments share one Try block. The first failure, such as a column name that
    ''' DGRDModules or DGRD does not contain (the lookup returns Nothing and setting HeaderText
    ''' throws), silently skips every caption after it. In that case the earlier captions are
    ''' English and the later ones keep their previous text.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.text
            Me.GroupBox2.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.GroupBox2
            Me.GroupBox1.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.GroupBox1
            Me.GroupBox3.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.GroupBox3
            Me.btnScan.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.btnScan
            Me.btnSensorUpdate.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.btnSensorUpdate
            Me.btnSensorDel.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.btnSensorDel
            Me.Label1.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.Label1
            Me.Label3.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.Label3
            Me.Label2.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.Label2
            Me.Label4.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.Label4
            Me.Label11.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.Label11
            Me.Label7.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.Label7
            Me.Label8.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.Label8
            Me.btnRange.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.btnRange
            Me.btnAddformula.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.btnAddformula
            Me.btnIitielize.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.btnIitielize
            Me.btnEvaluate.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.btnEvaluate
            Me.btnAddVirtual.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.btnAddVirtual
            Me.Button1.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.Button1
            Me.btnCancel.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.btnCancel
            Me.btnSelectall.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.btnSelectall
            Me.btnAdd.Text = My.Resources.RsrcfrmChannelsSettingSonatiEng.btnAdd

            ' Columns are looked up by their Name property, so these strings must match the grid's
            ' column names exactly. Renaming a grid column without updating this lookup stops the
            ' caption updates at this point.
            DGRDModules.Columns("LoggerModuleName").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiEng.LoggerModuleName
            DGRDModules.Columns("LoggerModuleModel").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiEng.LoggerModuleModel
            DGRDModules.Columns("HardwareVersion").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiEng.HardwareVersion
            DGRDModules.Columns("SoftwareVersion").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiEng.SoftwareVersion
            DGRDModules.Columns("SerialNumber").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiEng.SerialNumber
            DGRDModules.Columns("VendorName").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiEng.VendorName
            DGRDModules.Columns("ChannelNumber").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiEng.ChannelNumber

            ' The DGRD headers are set last, so they are the first captions lost when any earlier
            ' step fails.
            DGRD.Columns("SenOwner").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiEng.SenOwner
            DGRD.Columns("SenID").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiEng.SenId
            DGRD.Columns("SenName").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiEng.SenName
            DGRD.Columns("SenType").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiEng.SenType
            DGRD.Columns("AliasName").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiEng.AliasName
            DGRD.Columns("SenValue").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiEng.SenValue
            DGRD.Columns("SenUnit").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiEng.SenUnit
            DGRD.Columns("formula").HeaderText = My.Resources.RsrcfrmChannelsSettingSonatiEng.formula

            Exit Sub
        Catch ex As Exception


        End Try

    End Sub
    
End Class
