' Fills the alias drop-down in column 5 of one row of the DGRD grid with the choices that fit that
' row's sensor type, and selects one of them. The caller passes the sensor type, the row index and
' any stored alias. The sensor type picks a single branch, which clears the cell's list, adds that
' branch's fixed choices and sets Value to either a default or the stored alias. Option Compare
' Text makes the Select Case and the string tests ignore case, so the upper-cased sensor name
' still matches mixed-case labels such as "WindRun" or "GPS latitude". The virtual branch builds
' its list from saved formulas in the shared tblSensor table, and the two wind branches read a
' language setting from the registry.
Option Compare Text
Imports MiveNex.mdlGlobal
Imports System.Data.SqlClient
Imports System.Math
Partial Public Class frmChannelsSetting
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Preconditions: i must be a valid row index of DGRD, and that row's column 5 must hold a
	''' combo box cell, because every branch converts that cell to DataGridViewComboBoxCell. The New
	''' cell made by each Dim is replaced at once by the grid's own cell, so all edits land in the
	''' grid. An empty AliasName selects the branch default, and branches that add a single item
	''' ignore AliasName.
	''' </summary>
	Sub AliasNameComboAndOthers(sensorname As String, i As Integer, AliasName As String)
		' "temperature", "Temperature" and "TEMPERATURE" all reach the same branch. Any name that
		' matches no case falls to Case Else and gets the single choice "-".
		Select Case UCase(sensorname)
			Case "TEMPERATURE"
				Dim c1 As New DataGridViewComboBoxCell()
				c1 = DGRD.Rows(i).Cells(5)
				c1.Items.Clear()
				c1.Items.Add("Air Temperature")
				c1.Items.Add("wet Temperature")
				c1.Value = "Air Temperature"
				' The alias replaces the default only when it is one of the two items. For
				' example, "wet Temperature" is selected, while an unknown alias leaves "Air
				' Temperature".
				If AliasName <> "" AndAlso c1.Items.Contains(AliasName) Then
					c1.Value = AliasName
				End If
			Case "HUMIDITY"
				Dim c2 As New DataGridViewComboBoxCell()
				c2 = DGRD.Rows(i).Cells(5)
				c2.Items.Clear()
				c2.Items.Add("rel. Humidity")
				c2.Value = "rel. Humidity"
			Case "DEWPOINT"
				Dim c3 As New DataGridViewComboBoxCell()
				c3 = DGRD.Rows(i).Cells(5)
				c3.Items.Clear()
				c3.Items.Add("Dewpoint")
				c3.Value = "Dewpoint"
			Case "QFF"
				Dim c4 As New DataGridViewComboBoxCell()
				c4 = DGRD.Rows(i).Cells(5)
				' Clearing Items does not clear Value, so Value is set to the only item.
				c4.Items.Clear()
				c4.Items.Add("QFF")
				c4.Value = "QFF"
			Case "AIR PRESSURE"
				Dim c5 As New DataGridViewComboBoxCell()
				c5 = DGRD.Rows(i).Cells(5)
				c5.Items.Clear()
				c5.Items.Add("Air Pressure")
				' Value is set before QFF and QNH are added, and no stored alias is applied, so
				' this branch always starts at "Air Pressure" whatever the row held before.
				c5.Value = "Air Pressure"
				c5.Items.Add("QFF")
				c5.Items.Add("QNH")
			Case "RADIATION"
				Dim c6 As New DataGridViewComboBoxCell()
				c6 = DGRD.Rows(i).Cells(5)
				c6.Items.Clear()
				c6.Items.Add("Radiation")
				c6.Items.Add("Total Radiation")
				' Unlike the temperature branch, the alias is assigned without checking Items. A
				' stored alias outside the list still becomes Value, and the Catch falls back to
				' "Radiation" only if the assignment throws.
				Try
					If AliasName = "" Then
						c6.Value = "Radiation"
					Else
						c6.Value = AliasName
					End If
				Catch ex As Exception
					c6.Value = "Radiation"
				End Try
				' The remaining choices are added after Value is chosen. Because the final list
				' contains them, a stored alias such as "Diffused" ends up naming one of the
				' offered items.
				c6.Items.Add("ReflectedRad")
				c6.Items.Add("Shortwave")
				c6.Items.Add("NetShortwave")
				c6.Items.Add("Downward")
				c6.Items.Add("Upward")
				c6.Items.Add("Diffused")
				c6.Items.Add("Direct")
				c6.Items.Add("PositiveNet")
				c6.Items.Add("NegativeNet")
			Case "PRECIPITATION"
				Dim c7 As New DataGridViewComboBoxCell()
				c7 = DGRD.Rows(i).Cells(5)
				c7.Items.Clear()
				c7.Items.Add("Rain")
				c7.Items.Add("Rain Sum")
				Try
					If AliasName = "" Then
						c7.Value = "Rain"
					Else
						c7.Value = AliasName
					End If
				Catch ex As Exception
					c7.Value = "Rain"
				End Try
			Case "WATER LEVEL"
				Dim c8 As New DataGridViewComboBoxCell()
				c8 = DGRD.Rows(i).Cells(5)
				c8.Items.Clear()
				c8.Items.Add("water level")
				c8.Value = "water level"
			Case "SOIL TEMPERATURE"
				Dim c9 As New DataGridViewComboBoxCell()
				c9 = DGRD.Rows(i).Cells(5)
				c9.Items.Clear()
				' Worked case: sensorname "soil temperature" with AliasName "" upper-cases to
				' "SOIL TEMPERATURE", adds these seven depths and selects "Soil Temperature 5cm",
				' the second item, not the first.
				c9.Items.Add("Soil Temperature 0cm")
				c9.Items.Add("Soil Temperature 5cm")
				c9.Items.Add("Soil Temperature 10cm")
				c9.Items.Add("Soil Temperature 20cm")
				c9.Items.Add("Soil Temperature 30cm")
				c9.Items.Add("Soil Temperature 50cm")
				c9.Items.Add("Soil Temperature 100cm")
				Try
					If AliasName = "" Then
						c9.Value = "Soil Temperature 5cm"
					Else
						c9.Value = AliasName
					End If
				Catch ex As Exception
					c9.Value = "Soil Temperature 5cm"
				End Try
			Case "SOIL MOISTURE"
				Dim c10 As New DataGridViewComboBoxCell()
				c10 = DGRD.Rows(i).Cells(5)
				c10.Items.Clear()
				' The moisture list starts at 5cm and the default is its first item. The
				' temperature list above starts at 0cm but defaults to 5cm.
				c10.Items.Add("Soil Humidity 5cm")
				c10.Items.Add("Soil Humidity 10cm")
				c10.Items.Add("Soil Humidity 20cm")
				c10.Items.Add("Soil Humidity 30cm")
				c10.Items.Add("Soil Humidity 50cm")
				c10.Items.Add("Soil Humidity 70cm")
				c10.Items.Add("Soil Humidity 100cm")
				Try
					If AliasName = "" Then
						c10.Value = "Soil Humidity 5cm"
					Else
						c10.Value = AliasName
					End If
				Catch ex As Exception
					c10.Value = "Soil Humidity 5cm"
				End Try
			Case "WIND SPEED"
				Dim c11 As New DataGridViewComboBoxCell()
				c11 = DGRD.Rows(i).Cells(5)
				c11.Items.Clear()
				c11.Items.Add("Wind Speed")
				c11.Value = "Wind Speed"
				' The extra averaged and veering choices are added only when the registry language
				' value equals "English", compared without regard to case. Otherwise the list
				' holds "Wind Speed" alone.
				If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
					c11.Items.Add("Avg Wind Speed 10")
					c11.Items.Add("Max Wind Speed 1")
					c11.Items.Add("Max Wind Speed 10")
					c11.Items.Add("Avg Wind Speed 2")
					c11.Items.Add("Min Veering Speed 10")
					c11.Items.Add("Max Veering Speed 10")
				End If
				' This check runs after the optional items are added. A stored alias such as "Avg
				' Wind Speed 10" is therefore kept only under the English setting; otherwise Value
				' stays "Wind Speed".
				If AliasName <> "" AndAlso c11.Items.Contains(AliasName) Then
					c11.Value = AliasName
				End If
			Case "WIND DIRECTION"
				Dim c12 As New DataGridViewComboBoxCell()
				c12 = DGRD.Rows(i).Cells(5)
				c12.Items.Clear()
				c12.Items.Add("Wind Direction")
				c12.Value = "Wind Direction"
				' Unlike wind speed, no stored alias is applied here, so Value is always "Wind
				' Direction", even when the alias names one of the extra items.
				If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
					c12.Items.Add("Avg Wind Direction 10")
					c12.Items.Add("Max Wind Direction 1")
					c12.Items.Add("Max Wind Direction 10")
					c12.Items.Add("Avg Wind Direction 2")
					c12.Items.Add("Min Veering Direction 10")
					c12.Items.Add("Max Veering Direction 10")
				End If
			Case "SURFACE TEMPERATURE"
				Dim c14 As New DataGridViewComboBoxCell()
				c14 = DGRD.Rows(i).Cells(5)
				c14.Items.Clear()
				c14.Items.Add("Surface Temperature")
				c14.Value = "Surface Temperature"
			Case "SUN SHINE"
				Dim c15 As New DataGridViewComboBoxCell()
				c15 = DGRD.Rows(i).Cells(5)
				c15.Items.Clear()
				c15.Items.Add("Sun Shine")
				c15.Value = "Sun Shine"
			Case "EVAPORATION"
				Dim c16 As New DataGridViewComboBoxCell()
				c16 = DGRD.Rows(i).Cells(5)
				c16.Items.Clear()
				c16.Items.Add("Evaporation")
				c16.Value = "Evaporation"
			Case "NA"
				Dim c17 As New DataGridViewComboBoxCell()
				c17 = DGRD.Rows(i).Cells(5)
				c17.Items.Clear()
				c17.Items.Add("NA")
				c17.Value = "NA"
			Case "MANUAL INPUT"
				Dim c18 As New DataGridViewComboBoxCell()
				c18 = DGRD.Rows(i).Cells(5)
				c18.Items.Clear()
				c18.Items.Add("Hail")
				' The earlier value is kept only if it is one of these items; otherwise the first is selected.
				c18.Items.Add("Thunder Storme")
				c18.Items.Add("Snow Depth")
				c18.Items.Add("Visibility")
				If c18.Value Is Nothing OrElse Not c18.Items.Contains(c18.Value) Then
					c18.Value = "Hail"
				End If
			Case "WindRun"
				Dim c20 As New DataGridViewComboBoxCell()
				c20 = DGRD.Rows(i).Cells(5)
				c20.Items.Clear()
				c20.Items.Add("WindRun")
				c20.Value = "WindRun"
			Case "WaterTemp"
				Dim c21 As New DataGridViewComboBoxCell()
				c21 = DGRD.Rows(i).Cells(5)
				c21.Items.Clear()
				c21.Items.Add("WaterTemp")
				c21.Value = "WaterTemp"
				Dim c28 As New DataGridViewTextBoxCell()
			Case "RainIndensity"
				Dim c22 As New DataGridViewComboBoxCell()
				c22 = DGRD.Rows(i).Cells(5)
				c22.Items.Clear()
				c22.Items.Add("RainIndensity")
				c22.Value = "RainIndensity"
			Case "SnowHeight"
				Dim c23 As New DataGridViewComboBoxCell()
				c23 = DGRD.Rows(i).Cells(5)
				c23.Items.Clear()
				c23.Items.Add("SnowHeight")
				c23.Value = "SnowHeight"
			Case "Visibility"
				Dim c24 As New DataGridViewComboBoxCell()
				c24 = DGRD.Rows(i).Cells(5)
				c24.Items.Clear()
				c24.Items.Add("Visibility")
				c24.Value = "Visibility"
			Case "PresentWeather"
				Dim c25 As New DataGridViewComboBoxCell()
				c25 = DGRD.Rows(i).Cells(5)
				c25.Items.Clear()
				c25.Items.Add("PresentWeather")
				c25.Value = "PresentWeather"
			Case "VIRTUAL"
				Try
					' The shared tblSensor is passed to the saved-formula query, and the loop
					' below reads its "Name" column. The query must therefore leave a table with
					' that column, and whatever tblSensor holds afterwards is also what other code
					' using it will see.
					Call DatabaseLayer.usp_tblSavedFormula_SelectAll(tblSensor)
					Dim c26 As New DataGridViewComboBoxCell()
					c26 = DGRD.Rows(i).Cells(5)
					c26.Items.Clear()
					' Each formula row adds one item, and Value is set to AliasName on every pass,
					' so only the last pass counts. With zero rows the cell is left with an empty
					' list. Any exception from the query or the column lookup is swallowed by the
					' empty Catch, which can leave the list partly filled.
					For j As Integer = 0 To tblSensor.Rows.Count - 1
						c26.Items.Add(tblSensor.Rows(j)("Name"))
						c26.Value = AliasName
					Next

				Catch ex As Exception

				End Try

			Case "CURRENT DIRECTION"
				Dim c26 As New DataGridViewComboBoxCell()
				c26 = DGRD.Rows(i).Cells(5)
				c26.Items.Clear()
				c26.Items.Add("Current Direction 1")
				c26.Items.Add("Current Direction 2")
				c26.Items.Add("Current Direction 3")
				c26.Items.Add("Current Direction 4")
				c26.Items.Add("Current Direction 5")
				c26.Items.Add("Current Direction 6")
				' As in the radiation branch, a non-empty alias is assigned as is. The default
				' "Current Direction 1" is used only when the alias is empty or the assignment
				' throws.
				Try
					If AliasName = "" Then
						c26.Value = "Current Direction 1"
					Else
						c26.Value = AliasName
					End If
				Catch ex As Exception
					c26.Value = "Current Direction 1"
				End Try
			Case "CURRENT SPEED"
				Dim c27 As New DataGridViewComboBoxCell()
				c27 = DGRD.Rows(i).Cells(5)
				c27.Items.Clear()
				' These items have two spaces before the digit, so a stored alias must use the
				' same spacing to equal one of them.
				c27.Items.Add("Current Speed  1")
				c27.Items.Add("Current Speed  2")
				c27.Items.Add("Current Speed  3")
				c27.Items.Add("Current Speed  4")
				c27.Items.Add("Current Speed  5")
				c27.Items.Add("Current Speed  6")
				Try
					If AliasName = "" Then
						c27.Value = "Current Speed  1"
					Else
						c27.Value = AliasName
					End If
				Catch ex As Exception
					c27.Value = "Current Speed  1"
				End Try
			Case "SALINITY"
				Dim c28 As New DataGridViewComboBoxCell()
				c28 = DGRD.Rows(i).Cells(5)
				c28.Items.Clear()
				c28.Items.Add("Salinity 1")
				c28.Items.Add("Salinity 2")
				c28.Items.Add("Salinity 3")
				c28.Items.Add("Salinity 4")
				c28.Items.Add("Salinity 5")
				c28.Items.Add("Salinity 6")
				' The six salinity, sea temperature and wave branches follow the same rule: an
				' empty alias gives the first numbered item, and any other alias is assigned
				' directly.
				Try
					If AliasName = "" Then
						c28.Value = "Salinity 1"
					Else
						c28.Value = AliasName
					End If
				Catch ex As Exception
					c28.Value = "Salinity 1"
				End Try
			Case "SEA TEMPERATURE"
				Dim c29 As New DataGridViewComboBoxCell()
				c29 = DGRD.Rows(i).Cells(5)
				c29.Items.Clear()
				c29.Items.Add("Sea Temperature 1")
				c29.Items.Add("Sea Temperature 2")
				c29.Items.Add("Sea Temperature 3")
				c29.Items.Add("Sea Temperature 4")
				c29.Items.Add("Sea Temperature 5")
				c29.Items.Add("Sea Temperature 6")
				Try
					If AliasName = "" Then
						c29.Value = "Sea Temperature 1"
					Else
						c29.Value = AliasName
					End If
				Catch ex As Exception
					c29.Value = "Sea Temperature 1"
				End Try
			Case "WAVE PERIOD"
				Dim c30 As New DataGridViewComboBoxCell()
				c30 = DGRD.Rows(i).Cells(5)
				c30.Items.Clear()
				c30.Items.Add("wave period 1")
				c30.Items.Add("wave period 2")
				Try
					If AliasName = "" Then
						c30.Value = "wave period 1"
					Else
						c30.Value = AliasName
					End If
				Catch ex As Exception
					c30.Value = "wave period 1"
				End Try
			Case "WAVE HEIGHT"
				Dim c31 As New DataGridViewComboBoxCell()
				c31 = DGRD.Rows(i).Cells(5)
				c31.Items.Clear()
				c31.Items.Add("wave Height 1")
				c31.Items.Add("wave Height 2")
				Try
					If AliasName = "" Then
						c31.Value = "wave Height 1"
					Else
						c31.Value = AliasName
					End If
				Catch ex As Exception
					c31.Value = "wave Height 1"
				End Try
			Case "SEA SURFACE TEMPERATURE"
				Dim c32 As New DataGridViewComboBoxCell()
				c32 = DGRD.Rows(i).Cells(5)
				c32.Items.Clear()
				c32.Items.Add("Sea Surface Temperature")
				c32.Value = "Sea Surface Temperature"
			Case "PAST WIND"
				Dim c33 As New DataGridViewComboBoxCell()
				c33 = DGRD.Rows(i).Cells(5)
				c33.Items.Clear()
				c33.Items.Add("Past Wind 1")
				c33.Value = "Past Wind 1"
			Case "GEOPOTENTIAL HEIGHT"
				Dim c34 As New DataGridViewComboBoxCell()
				c34 = DGRD.Rows(i).Cells(5)
				c34.Items.Clear()
				c34.Items.Add("Geopotential Height")
				c34.Value = "Geopotential Height"
			Case "GRAIN"
				Dim c35 As New DataGridViewComboBoxCell()
				c35 = DGRD.Rows(i).Cells(5)
				c35.Items.Clear()
				c35.Items.Add("Grain")
				c35.Value = "Grain"
			Case "Previling Visibility"
				Dim c36 As New DataGridViewComboBoxCell()
				c36 = DGRD.Rows(i).Cells(5)
				c36.Items.Clear()
				c36.Items.Add("Previling Visibility")
				c36.Value = "Previling Visibility"
			Case "Surface status"
				Dim c37 As New DataGridViewComboBoxCell()
				c37 = DGRD.Rows(i).Cells(5)
				c37.Items.Clear()
				c37.Items.Add("Surface status")
				c37.Value = "Surface status"
			Case "Coverage Thickness"
				Dim c38 As New DataGridViewComboBoxCell()
				c38 = DGRD.Rows(i).Cells(5)
				c38.Items.Clear()
				c38.Items.Add("Coverage Thickness")
				c38.Value = "Coverage Thickness"
			Case "Friction"
				Dim c39 As New DataGridViewComboBoxCell()
				c39 = DGRD.Rows(i).Cells(5)
				c39.Items.Clear()
				c39.Items.Add("Friction")
				c39.Value = "Friction"
			Case "Amount of Water"
				Dim c40 As New DataGridViewComboBoxCell()
				c40 = DGRD.Rows(i).Cells(5)
				c40.Items.Clear()
				c40.Items.Add("Amount of Water")
				c40.Value = "Amount of Water"
			Case "Amount of Ice"
				Dim c41 As New DataGridViewComboBoxCell()
				c41 = DGRD.Rows(i).Cells(5)
				c41.Items.Clear()
				c41.Items.Add("Amount of Ice")
				c41.Value = "Amount of Ice"
			Case "GPS latitude"
				Dim c42 As New DataGridViewComboBoxCell()
				c42 = DGRD.Rows(i).Cells(5)
				c42.Items.Clear()
				c42.Items.Add("GPS latitude")
				c42.Value = "GPS latitude"
			Case "GPS Longitude"
				Dim c43 As New DataGridViewComboBoxCell()
				c43 = DGRD.Rows(i).Cells(5)
				c43.Items.Clear()
				c43.Items.Add("GPS Longitude")
				c43.Value = "GPS Longitude"
			Case "Amount of Snow"
				Dim c44 As New DataGridViewComboBoxCell()
				c44 = DGRD.Rows(i).Cells(5)
				c44.Items.Clear()
				c44.Items.Add("Amount of Snow")
				c44.Value = "Amount of Snow"
			Case Else
				' Sensor types that no branch names end here with the single choice "-", which
				' also replaces any alias the row held.
				Dim c13 As New DataGridViewComboBoxCell()
				c13 = DGRD.Rows(i).Cells(5)
				c13.Items.Clear()
				c13.Items.Add("-")
				c13.Value = "-"
		End Select
	End Sub
End Class
