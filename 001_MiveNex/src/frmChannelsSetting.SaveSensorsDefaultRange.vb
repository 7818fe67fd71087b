' Saves sensor alias edits from the channel grid to the database, reloads the station's sensors
' into the grid, starts the main service if it is stopped, and writes a fixed-width sensor
' configuration text file. The click handler runs these steps in order. It copies grid rows into a
' DataTable, updates the database, reloads tblSensor, refills DGRD and re-applies alias combos
' from the saved table. Only when the grid is non-empty does it show a message and write the file.
' SetDefaultRange maps an alias to a "min&max" range string, and FindService locates a Windows
' service for the handler. Option Compare Text makes each string = and Select Case comparison here
' case-insensitive.
Option Compare Text

Partial Public Class frmChannelsSetting
    Inherits System.Windows.Forms.Form

   Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn.Click
      flagchange = True
      btn.ForeColor = Color.Black
      tmrBlinkButton2.Enabled = False
      Dim i As Long
      ' Row i of this table holds grid row i, and that index pairing is reused after the grid is
      ' rebuilt.
      Dim tbl As New DataTable
      tbl.Columns.Add("JoinSensorType_LoggerModuleID")
      tbl.Columns.Add("SensorAliasName")
      tbl.Columns.Add("SensorTypeName")

      For i = 0 To DGRD.Rows.Count - 1


         tbl.Rows.Add()
         With tbl.Rows(i)
            .Item("JoinSensorType_LoggerModuleID") = DGRD.Rows(i).Cells("SenID").Value

            ' Column 5 is read by position and cast to a combo cell, so moving that column makes
            ' the cast throw outside any Try.
            Dim Combo As DataGridViewComboBoxCell = DGRD.Rows(i).Cells(5)
            ' Convert.ToString turns an unset combo value (Nothing) into an empty string.
            .Item("SensorAliasName") = Convert.ToString(Combo.Value)
            .Item("SensorTypeName") = DGRD.Rows(i).Cells("SenType").Value
         End With
      Next

      ' The update is not inside a Try, so a database failure leaves the handler before the grid
      ' is cleared.
      DatabaseLayer.Update_Sensors_Definition(tbl)
      Try
         DGRD.Rows.Clear()

         DatabaseLayer.GetSensors_Of_Staion(tblSensor, stWmocode)

         ' Rows(0) throws when the station has no sensors; the empty Catch then skips module
         ' selection, the grid stays empty and the handler later exits at the row-count check.
         If Not cmbModule.Items.Contains(tblSensor.Rows(0).Item("LoggerModuleName")) Then
            cmbModule.Items.Add(tblSensor.Rows(0).Item("LoggerModuleName"))
         End If

         cmbModule.SelectedIndex = 0

      Catch ex As Exception

      End Try

      Try

         ' Each combo cell gets exactly one item, the stored alias, so the Value set next is
         ' always in its item list.
         For i = 0 To tblSensor.Rows.Count - 1

            DGRD.Rows.Add()
            DGRD.Rows(i).Cells("SenID").Value = tblSensor.Rows(i).Item("JoinSensorType_LoggerModuleID")

            DGRD.Rows(i).Cells("SenOwner").Value = tblSensor.Rows(i).Item("LoggerModuleName")
            Dim Combo2 As DataGridViewComboBoxCell = DGRD.Rows(i).Cells(5)

            Combo2.Items.Add(tblSensor.Rows(i).Item("SensorAliasName"))

            Combo2.Value = tblSensor.Rows(i).Item("SensorAliasName")
            DGRD.Rows(i).Cells("SenName").Value = tblSensor.Rows(i).Item("ChannelName")
            DGRD.Rows(i).Cells("SenType").Value = tblSensor.Rows(i).Item("SensorTypeName")
            DGRD.Rows(i).Cells("SenValue").Value = tblSensor.Rows(i).Item("SensorValue")
            DGRD.Rows(i).Cells("SenUnit").Value = tblSensor.Rows(i).Item("MeasurementUnit")

            ' Under Option Compare Text, "arithmetic" in any casing takes this branch.
            If tblSensor.Rows(i).Item("ChannelName") = "Arithmetic" Then
               DatabaseLayer.usp_tblJoinSensorType_LoggerModule_SelectAll_ArithmeticFormul(tblSensor1, stWmocode, tblSensor.Rows(i).Item("JoinSensorType_LoggerModuleID"))

               ' Only the first formula row is used. If no row exists, the formula shows as "-".
               DGRD.Rows(i).Cells("formula").Value = If(tblSensor1.Rows.Count > 0, tblSensor1.Rows(0).Item("Formula"), "-")
               ' For arithmetic channels the formula's Unit replaces the MeasurementUnit already
               ' written to the cell.
               If tblSensor1.Rows.Count > 0 Then DGRD.Rows(i).Cells("SenUnit").Value = tblSensor1.Rows(0).Item("Unit")
            Else
               DGRD.Rows(i).Cells("formula").Value = "-"
            End If

         Next

         Try
            For i = 0 To tbl.Rows.Count - 1


               ' Saved row i is applied to rebuilt grid row i, so this holds only while the reload
               ' returns the same sensors in the same order; any error is swallowed.
               AliasNameCombo(tbl.Rows(i).Item("SensorTypeName"), i, tbl.Rows(i).Item("SensorAliasName"))

            Next
         Catch ex As Exception

         End Try

      Catch ex As Exception

      End Try

      Try

         ' FindService returns Nothing when the service is absent, so Status throws and the empty
         ' Catch skips starting it.
         Dim SvrAws As ServiceProcess.ServiceController = FindService("AWS Main Service")
         If SvrAws.Status = ServiceProcess.ServiceControllerStatus.Stopped Then
            SvrAws.Start()
            ' Refresh updates the cached Status after Start.
            SvrAws.Refresh()
         End If
      Catch ex As Exception


      End Try

      ' An empty grid ends the handler with no message and no config file.
      If DGRD.Rows.Count = 0 Then Exit Sub
      ' Message "_0069" is fetched in the language stored in the registry.
      Dim Msg__ As String = GetMsgByCode_Lang("_0069", GetRegKey("Software\Lordabex\AWS\Config", "language"))

      MsgBox(Msg__, MsgBoxStyle.Information)

      Try

         DatabaseLayer.usp_GetSensorsOfStation_config(dgdSensors, stWmocode)

         ' The registry LoggingPath is joined directly to the file name, so it must end with a
         ' path separator; FileMode.Create overwrites any earlier file for this station.
         Dim Str As New System.IO.FileStream(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigSensors_" & stWmocode & ".txt", IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.ReadWrite)

         Dim writer As New System.IO.StreamWriter(Str)

         Try
            ' Every field is padded to 30 characters with Space(30 - length). For example,
            ' "JoinSensorType_LoggerModuleID" (29 chars) gets 1 space. Channel and alias names
            ' go through LSet, which cuts them to 30. Any other value longer than 30 makes Space
            ' throw, which ends writing at that row.
            writer.WriteLine("WMOCode" & Space(30 - ("WMOCode".Length)) & "FK_LoggerModuleID" & Space(30 - ("FK_LoggerModuleID".Length)) & "ChannelName" & Space(30 - ("ChannelName".Length)) & "LastValueUpdatedDateTime" & Space(30 - ("LastValueUpdatedDateTime".Length)) & "SensorAliasName" & Space(30 - ("SensorAliasName".Length)) & "SensorLocalMinValue" & Space(30 - ("SensorLocalMinValue".Length)) & "SensorLocalMaxValue" & Space(30 - ("SensorLocalMaxValue".Length)) & "MeasurementUnit" & Space(30 - ("MeasurementUnit".Length)) & "FK_SensorTypeID" & Space(30 - ("FK_SensorTypeID".Length)) & "ValueQuality" & Space(30 - ("ValueQuality".Length)) & "IsSendingAlarm" & Space(30 - ("IsSendingAlarm".Length)) & "JoinSensorType_LoggerModuleID" & Space(30 - ("JoinSensorType_LoggerModuleID".Length)) & "SensorValue" & Space(30 - ("SensorValue".Length)))
            For i = 0 To dgdSensors.Rows.Count - 1
               ' The columns under the SensorLocalMinValue and SensorLocalMaxValue headers are
               ' filled from MonthlySensorMin and MonthlySensorMax. For example, a 5-character WMO
               ' code is followed by 25 spaces, and LSet pads or cuts ChannelName to exactly 30.
               writer.WriteLine(stWmocode & Space(30 - (stWmocode.ToString.Length)) & dgdSensors.Rows(i).Item("FK_LoggerModuleID") & Space(30 - (dgdSensors.Rows(i).Item("FK_LoggerModuleID").ToString.Length)) & LSet(dgdSensors.Rows(i).Item("ChannelName").ToString, 30) & dgdSensors.Rows(i).Item("LastValueUpdatedDateTime").ToString & Space(30 - (dgdSensors.Rows(i).Item("LastValueUpdatedDateTime").ToString.Length)) & LSet(dgdSensors.Rows(i).Item("SensorAliasName").ToString, 30) & dgdSensors.Rows(i).Item("MonthlySensorMin").ToString & Space(30 - (dgdSensors.Rows(i).Item("MonthlySensorMin").ToString.Length)) & dgdSensors.Rows(i).Item("MonthlySensorMax").ToString & Space(30 - (dgdSensors.Rows(i).Item("MonthlySensorMax").ToString.Length)) & dgdSensors.Rows(i).Item("MeasurementUnit").ToString & Space(30 - (dgdSensors.Rows(i).Item("MeasurementUnit").ToString.Length)) & dgdSensors.Rows(i).Item("FK_SensorTypeID").ToString & Space(30 - (dgdSensors.Rows(i).Item("FK_SensorTypeID").ToString.Length)) & dgdSensors.Rows(i).Item("ValueQuality").ToString & Space(30 - (dgdSensors.Rows(i).Item("ValueQuality").ToString.Length)) & dgdSensors.Rows(i).Item("IsSendingAlarm").ToString & Space(30 - (dgdSensors.Rows(i).Item("IsSendingAlarm").ToString.Length)) & dgdSensors.Rows(i).Item("JoinSensorType_LoggerModuleID").ToString & Space(30 - (dgdSensors.Rows(i).Item("JoinSensorType_LoggerModuleID").ToString.Length)) & dgdSensors.Rows(i).Item("SensorValue").ToString & Space(30 - (dgdSensors.Rows(i).Item("SensorValue").ToString.Length)))
            Next

            writer.Flush()
            writer.Close()
            Str.Dispose()

         Catch ex As Exception

         Finally
            ' If a row throws, this Close flushes the buffer, so rows written before the failing
            ' one stay in the file.
            writer.Close()
            Str.Dispose()
         End Try
      Catch ex As Exception

      End Try

   End Sub



   ''' <summary>
   ''' The result is a "min&amp;max" string, and with no As clause it is returned as Object. For
   ''' example, "Air Temperature" lowercases to "air temperature" and gives "-50&amp;50". Mixed-case
   ''' labels such as "reflectedRad" and "NA" still match because the comparison ignores case. An
   ''' unknown alias falls to Case Else and gives "-10000&amp;10000".
   ''' </summary>
   Public Function SetDefaultRange(ByVal AliasName As String)

      Select Case LCase(AliasName)

         Case "air temperature"
            Return ("-50&50")

         Case "rel. humidity"
            Return "1&100"

         Case "dewpoint"
            Return "-50&50"

         Case "qff"
            Return "900&1100"

         Case "air pressure"
            Return "680&1100"

         Case "radiation", "reflectedRad", "shortwave", "netshortwave", "downward", "upward", "diffused", "direct", "positiveNet", "negativeNet"
            Return "0&4000"

         Case "total radiation"
            Return "0&100000"

            'Precipitation
         Case "rain", "rain sum"
            Return "0&100"

         Case "water level"
            Return "0&500"

         Case "soil temperature 0cm", "soil temperature 5cm", "soil temperature 10cm", "soil temperature 20cm", "soil temperature 30cm", "soil temperature 50cm", "soil temperature 100cm"
            Return "-50&50"

         Case "soil humidity 5cm", "soil humidity 10cm", "soil humidity 20cm", "soil humidity 30cm", "soil humidity 50cm", "soil humidity 70cm", "soil humidity 100cm"
            Return "1&100"

         Case "wind speed"
            Return "0&60"

         Case "wind direction"
            Return "0&360"

         Case "surface temperature"
            Return "-50&50"

         Case "sun shine"
            Return "0&1000"


         Case "evaporation"
            Return "0&50"

         Case "NA"
            Return "-10000&10000"

         Case "hail", "thunder storme", "snow depth"
            Return "-10000&10000"

         Case "windrun"
            Return "0&50"

         Case "watertemp"
            Return "-50&50"

         Case "rainindensity"
            Return "0&60"

         Case "snowheight"
            Return "0&300"

         Case "visibility"
            Return "0&50000"

         Case "presentweather"
            Return "0&100"

         Case Else
            Return "-10000&10000"

      End Select

   End Function

   ''' <summary>
   ''' ReleaseComObject throws for a non-COM object; that error is caught, and GC.Collect runs in
   ''' Finally either way.
   ''' </summary>
   Private Sub releaseObject(ByVal obj As Object)
      Try
         System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
         ' obj is passed ByVal, so clearing it affects only the local copy.
         obj = Nothing
      Catch ex As Exception
         obj = Nothing
      Finally
         GC.Collect()
      End Try
   End Sub


   ''' <summary>
   ''' All installed services are scanned linearly by ServiceName, not display name, with a
   ''' case-insensitive comparison; the result is Nothing when none matches.
   ''' </summary>
   Private Function FindService(ByVal servicename As String) As System.ServiceProcess.ServiceController
      Dim svr As System.ServiceProcess.ServiceController
      For Each svr In System.ServiceProcess.ServiceController.GetServices()
         If (svr.ServiceName = servicename) Then
            Return svr
         End If
      Next
      Return Nothing
   End Function

   Private Sub btnGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
      ' The fixed Persian notice warns against changing the default aliases of the air
      ' temperature, radiation and relative humidity sensors.
      MsgBox("توجه : نام مستعار سنسور های دمای هوا، تشعشع و رطوبت نسبی رااز حالت پیش فرض تعیین شده تغیر ندهید", MsgBoxStyle.Information)
   End Sub

End Class
