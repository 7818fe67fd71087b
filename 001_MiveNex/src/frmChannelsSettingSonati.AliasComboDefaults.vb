' Fills the alias drop-down in column 5 of one DGRD row with the names that can be chosen for a
' sensor type, then picks which name the cell shows. The caller passes the sensor type, the row
' index and the alias saved earlier. The type selects one branch of a single Select Case. Each
' branch clears the cell's items before adding its own, so calling again for the same row replaces
' the list rather than extending it. Some branches restore the saved alias and fall back to a
' fixed default, others always reset the cell to a fixed entry. Text comparison mode makes every
' string test here ignore letter case, including the Case labels and the language check.
Option Compare Text
Imports ShamsiDate
Imports MiveNex.myDefine
Imports MiveNex.TCPIP
Imports System.ServiceProcess
Imports System.Math
Imports System.Data.SqlClient
Imports System.Threading.Thread

Partial Public Class frmChannelsSettingSonati
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' i must be a valid row index of DGRD, because every branch reads that row directly; an
    ''' out-of-range index throws outside any Try block. AliasName is only read by the branches that
    ''' wrap their value assignment in Try, and by the VIRTUAL branch; every other branch ignores
    ''' it.
    ''' </summary>
    Public Sub AliasNameComboAndOthers(ByVal sensorname As String, ByVal i As Integer, ByVal AliasName As String)

        ' sensorname is upper-cased before matching, yet labels such as WindRun, Surface status or
        ' Amount of Ice still match because Option Compare Text makes Select Case ignore case. For
        ' example "windrun" becomes "WINDRUN" and still selects the WindRun branch. Any name with
        ' no matching label, including an empty one, falls through to Case Else.
        Select Case UCase(sensorname)
            Case "TEMPERATURE"
                Dim cmb As New DataGridViewComboBoxCell
                ' Cell 5 is assigned to a combo-cell variable, so the cell in that column must be
                ' a DataGridViewComboBoxCell for this to succeed; every branch relies on the same
                ' column.
                cmb = DGRD.Rows(i).Cells(5)
                ' Clearing first keeps repeated calls for the same row from piling up duplicate
                ' entries.
                cmb.Items.Clear()
                cmb.Items.Add("Air Temperature")
                cmb.Items.Add("wet Temperature")
                ' A blank alias selects Air Temperature; otherwise the saved choice is restored.
                Try
                    If AliasName = "" Then
                        cmb.Value = "Air Temperature"
                    Else
                        ' A non-blank alias is assigned as given, whether or not it matches one of
                        ' the two entries just added. A Nothing alias counts as blank, because VB
                        ' compares Nothing as equal to an empty string.
                        cmb.Value = AliasName
                    End If
                Catch ex As Exception
                    ' If assigning the saved alias raises an exception, the cell falls back to the
                    ' same default that a blank alias gets.
                    cmb.Value = "Air Temperature"
                End Try

            Case "HUMIDITY"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("rel. Humidity")
                ' There is only one choice, so the cell is always reset to it and any saved alias
                ' is ignored.
                cmb.Value = "rel. Humidity"

            Case "DEWPOINT"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Dewpoint")
                cmb.Value = "Dewpoint"

            Case "QFF"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                ' Clearing Items does not reset Value, so the only entry is assigned explicitly.
                cmb.Items.Add("QFF")
                cmb.Value = "QFF"

            Case "AIR PRESSURE"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Air Pressure")
                ' The value is set before QFF and QNH are appended. This branch therefore always
                ' starts on Air Pressure and never restores a saved alias, even one of QFF or QNH.
                cmb.Value = "Air Pressure"
                cmb.Items.Add("QFF")
                cmb.Items.Add("QNH")

            Case "RADIATION"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Radiation")
                cmb.Items.Add("Total Radiation")
                ' When the alias is assigned, only Radiation and Total Radiation are in the list.
                ' A saved alias such as Direct is still assigned here, and the nine remaining
                ' entries are appended after it.
                Try
                    If AliasName = "" Then
                        cmb.Value = "Radiation"
                    Else
                        cmb.Value = AliasName
                    End If
                Catch ex As Exception
                    cmb.Value = "Radiation"
                End Try
                cmb.Items.Add("ReflectedRad")
                cmb.Items.Add("Shortwave")
                cmb.Items.Add("NetShortwave")
                cmb.Items.Add("Downward")
                cmb.Items.Add("Upward")
                cmb.Items.Add("Diffused")
                cmb.Items.Add("Direct")
                cmb.Items.Add("PositiveNet")
                cmb.Items.Add("NegativeNet")

            Case "PRECIPITATION"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Rain")
                cmb.Items.Add("Rain Sum")
                Try
                    If AliasName = "" Then
                        cmb.Value = "Rain"
                    Else
                        ' Rain Sum is shown only when it was the saved alias; a blank or Nothing
                        ' alias gives Rain.
                        cmb.Value = AliasName
                    End If
                Catch ex As Exception
                    cmb.Value = "Rain"
                End Try

            Case "WATER LEVEL"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("water level")
                cmb.Value = "water level"

            Case "SOIL TEMPERATURE"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Soil Temperature 0cm")
                cmb.Items.Add("Soil Temperature 5cm")
                cmb.Items.Add("Soil Temperature 10cm")
                cmb.Items.Add("Soil Temperature 20cm")
                cmb.Items.Add("Soil Temperature 30cm")
                cmb.Items.Add("Soil Temperature 50cm")
                cmb.Items.Add("Soil Temperature 100cm")
                Try
                    If AliasName = "" Then
                        ' The blank-alias default is the 5cm entry, not the first item. For
                        ' example, an empty AliasName leaves Soil Temperature 0cm in the list but
                        ' shows Soil Temperature 5cm.
                        cmb.Value = "Soil Temperature 5cm"
                    Else
                        cmb.Value = AliasName
                    End If
                Catch ex As Exception
                    cmb.Value = "Soil Temperature 5cm"
                End Try

            Case "SOIL MOISTURE"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Soil Humidity 5cm")
                cmb.Items.Add("Soil Humidity 10cm")
                cmb.Items.Add("Soil Humidity 20cm")
                cmb.Items.Add("Soil Humidity 30cm")
                cmb.Items.Add("Soil Humidity 50cm")
                cmb.Items.Add("Soil Humidity 70cm")
                cmb.Items.Add("Soil Humidity 100cm")
                Try
                    If AliasName = "" Then
                        ' Here the 5cm default is also the first entry, since this list has no 0cm
                        ' depth.
                        cmb.Value = "Soil Humidity 5cm"
                    Else
                        cmb.Value = AliasName
                    End If
                Catch ex As Exception
                    cmb.Value = "Soil Humidity 5cm"
                End Try

            Case "WIND SPEED"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Wind Speed")
                cmb.Value = "Wind Speed"
                ' The extra average, maximum and veering entries are offered only when the
                ' language value read by GetRegKey equals English, compared without regard to
                ' case; with any other value the list holds Wind Speed alone. The value is set
                ' before the check, so the cell shows Wind Speed in both cases.
                If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                    cmb.Items.Add("Avg Wind Speed 10")
                    cmb.Items.Add("Max Wind Speed 1")
                    cmb.Items.Add("Max Wind Speed 10")
                    cmb.Items.Add("Avg Wind Speed 2")
                    cmb.Items.Add("Min Veering Speed 10")
                    cmb.Items.Add("Max Veering Speed 10")
                End If

            Case "WIND DIRECTION"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Wind Direction")
                cmb.Value = "Wind Direction"
                ' Follows the same language rule as the wind speed branch, and the cell always
                ' starts on Wind Direction whatever AliasName holds.
                If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                    cmb.Items.Add("Avg Wind Direction 10")
                    cmb.Items.Add("Max Wind Direction 1")
                    cmb.Items.Add("Max Wind Direction 10")
                    cmb.Items.Add("Avg Wind Direction 2")
                    cmb.Items.Add("Min Veering Direction 10")
                    cmb.Items.Add("Max Veering Direction 10")
                End If

            Case "SURFACE TEMPERATURE"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Surface Temperature")
                cmb.Value = "Surface Temperature"

            Case "SUN SHINE"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Sun Shine")
                cmb.Value = "Sun Shine"

            Case "EVAPORATION"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Evaporation")
                cmb.Value = "Evaporation"

            Case "NA"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("NA")
                cmb.Value = "NA"

            Case "MANUAL INPUT"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                ' No value is assigned and AliasName is not used, so after this branch the cell
                ' still holds the Value it had before the call.
                cmb.Items.Add("Hail")
                cmb.Items.Add("Thunder Storme")
                cmb.Items.Add("Snow Depth")
                cmb.Items.Add("Visibility")

            Case "WindRun"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("WindRun")
                cmb.Value = "WindRun"

            Case "WaterTemp"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("WaterTemp")
                cmb.Value = "WaterTemp"

                Dim txt As New DataGridViewTextBoxCell

            Case "RainIndensity"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("RainIndensity")
                cmb.Value = "RainIndensity"

            Case "SnowHeight"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("SnowHeight")
                cmb.Value = "SnowHeight"

            Case "Visibility"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Visibility")
                cmb.Value = "Visibility"

            Case "PresentWeather"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("PresentWeather")
                cmb.Value = "PresentWeather"


            Case "VIRTUAL"

                ' Any failure while querying the formulas or filling the list is swallowed. The
                ' cell then keeps whatever items were added before the error.
                Try
                    ' Saved formulas are read into tblSensor through the database layer, and each
                    ' row's Name column becomes one choice for a virtual sensor.
                    mduMain.DatabaseLayer.usp_tblSavedFormula_SelectAll(tblSensor)
                    Dim cmb As New DataGridViewComboBoxCell
                    cmb = DGRD.Rows(i).Cells(5)
                    cmb.Items.Clear()
                    For j As Integer = 0 To tblSensor.Rows.Count - 1
                        cmb.Items.Add(tblSensor.Rows(j).Item("Name"))
                        ' The assignment repeats on every pass but always stores the same
                        ' AliasName, so the result equals assigning it once after the loop. With
                        ' no saved formulas the loop runs zero times, leaving an empty list and
                        ' the cell's previous value.
                        cmb.Value = AliasName
                    Next
                Catch ex As Exception

                End Try
            Case "CURRENT DIRECTION"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Current Direction 1")
                cmb.Items.Add("Current Direction 2")
                cmb.Items.Add("Current Direction 3")
                cmb.Items.Add("Current Direction 4")
                cmb.Items.Add("Current Direction 5")
                cmb.Items.Add("Current Direction 6")
                Try
                    If AliasName = "" Then
                        ' Same restore-or-default rule as the other multi-entry branches, with the
                        ' first of the six entries as the fallback.
                        cmb.Value = "Current Direction 1"
                    Else
                        cmb.Value = AliasName
                    End If
                Catch ex As Exception
                    cmb.Value = "Current Direction 1"
                End Try

            Case "CURRENT SPEED"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                ' These entries have two spaces before the digit, and the default assigned below
                ' uses exactly the same text.
                cmb.Items.Add("Current Speed  1")
                cmb.Items.Add("Current Speed  2")
                cmb.Items.Add("Current Speed  3")
                cmb.Items.Add("Current Speed  4")
                cmb.Items.Add("Current Speed  5")
                cmb.Items.Add("Current Speed  6")
                Try
                    If AliasName = "" Then
                        cmb.Value = "Current Speed  1"
                    Else
                        cmb.Value = AliasName
                    End If
                Catch ex As Exception
                    cmb.Value = "Current Speed  1"
                End Try

            Case "SALINITY"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Salinity 1")
                cmb.Items.Add("Salinity 2")
                cmb.Items.Add("Salinity 3")
                cmb.Items.Add("Salinity 4")
                cmb.Items.Add("Salinity 5")
                cmb.Items.Add("Salinity 6")
                Try
                    If AliasName = "" Then
                        ' Salinity 1 is the default for a blank alias and also the fallback when
                        ' the assignment throws.
                        cmb.Value = "Salinity 1"
                    Else
                        cmb.Value = AliasName
                    End If
                Catch ex As Exception
                    cmb.Value = "Salinity 1"
                End Try

            Case "SEA TEMPERATURE"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Sea Temperature 1")
                cmb.Items.Add("Sea Temperature 2")
                cmb.Items.Add("Sea Temperature 3")
                cmb.Items.Add("Sea Temperature 4")
                cmb.Items.Add("Sea Temperature 5")
                cmb.Items.Add("Sea Temperature 6")
                Try
                    If AliasName = "" Then
                        ' Sea Temperature 1 serves as both the blank-alias default and the
                        ' exception fallback.
                        cmb.Value = "Sea Temperature 1"
                    Else
                        cmb.Value = AliasName
                    End If
                Catch ex As Exception
                    cmb.Value = "Sea Temperature 1"
                End Try

            Case "WAVE PERIOD"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("wave period 1")
                cmb.Items.Add("wave period 2")
                Try
                    If AliasName = "" Then
                        ' Only two periods are listed, and a blank alias selects the first.
                        cmb.Value = "wave period 1"
                    Else
                        cmb.Value = AliasName
                    End If
                Catch ex As Exception
                    cmb.Value = "wave period 1"
                End Try

            Case "WAVE HEIGHT"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("wave Height 1")
                cmb.Items.Add("wave Height 2")
                Try
                    If AliasName = "" Then
                        ' Same two-entry rule as wave period, defaulting to wave Height 1.
                        cmb.Value = "wave Height 1"
                    Else
                        cmb.Value = AliasName
                    End If
                Catch ex As Exception
                    cmb.Value = "wave Height 1"
                End Try
            Case "SEA SURFACE TEMPERATURE"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Sea Surface Temperature")
                cmb.Value = "Sea Surface Temperature"

            Case "PAST WIND"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Past Wind 1")
                ' Only one entry exists, so the cell always shows Past Wind 1 regardless of the
                ' saved alias.
                cmb.Value = "Past Wind 1"

            Case "GEOPOTENTIAL HEIGHT"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Geopotential Height")
                cmb.Value = "Geopotential Height"

            Case "GRAIN"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Grain")
                cmb.Value = "Grain"

            ' This label is mixed case and still matches the upper-cased sensor name under text
            ' comparison.
            Case "Surface status"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Surface status")
                cmb.Value = "Surface status"

            Case "Coverage Thickness"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Coverage Thickness")
                cmb.Value = "Coverage Thickness"

            Case "Friction"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Friction")
                cmb.Value = "Friction"

            Case "Amount of Water"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Amount of Water")
                cmb.Value = "Amount of Water"

            Case "Amount of Ice"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Amount of Ice")
                cmb.Value = "Amount of Ice"

            Case "Amount of Snow"
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                cmb.Items.Add("Amount of Snow")
                cmb.Value = "Amount of Snow"
            Case Else
                Dim cmb As New DataGridViewComboBoxCell
                cmb = DGRD.Rows(i).Cells(5)
                cmb.Items.Clear()
                ' An unrecognised sensor type gets a single dash entry, so the column is not left
                ' without a choice for that row.
                cmb.Items.Add("-")
                cmb.Value = "-"
        End Select
    End Sub

End Class
