' Lets an operator enter manual sensor values and daily parameters for the station in stWmocode
' and save them through DatabaseLayer. Load sets the form's language from a registry value, fills
' the sensor type and unit choices, and then lists the station's known sensors in the grid, using
' one DataTable for both queries. Button2 writes each non-empty grid value as an alias update plus
' FRC and sampling inserts, and switches to updates when an insert reports a duplicate. btnSave
' first makes sure a daily row exists for the chosen date, then updates each daily parameter in
' its own handler so one failure does not stop the rest.
Option Compare Text
Option Explicit On
Public Class frmEnterData
    ''' <summary>
    ''' Shared by both queries in Load: it first holds the sensor types used for the dropdown items,
    ''' then the station's sensors that become grid rows.
    ''' </summary>
    Dim tblSensor As New DataTable
    Private Sub frmEnterData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' With Option Compare Text this match ignores case, so "english" also selects English
            ' and any other value selects Farsi. If the registry read throws, the Catch swallows
            ' it and the form keeps its designer text.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try

        Try
            ' The headers are chosen by testing for the Farsi value instead, so a language value
            ' that is neither one gets Farsi labels from the block above but English headers here.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "فارسی" Then
                DGRD.Columns(0).HeaderText = "شناسه"
                DGRD.Columns(1).HeaderText = "نوع حسگر"
                DGRD.Columns(2).HeaderText = "نام مستعار حسگر"
                DGRD.Columns(3).HeaderText = "مقدار"
                DGRD.Columns(4).HeaderText = "زمان بروز رسانی"
                DGRD.Columns(5).HeaderText = "واحد"
            Else
                DGRD.Columns(0).HeaderText = "ID"
                DGRD.Columns(1).HeaderText = "sensor Type"
                DGRD.Columns(2).HeaderText = "sensor Alias Name"
                DGRD.Columns(3).HeaderText = "value"
                DGRD.Columns(4).HeaderText = "uppdate time"
                DGRD.Columns(5).HeaderText = "unit"
            End If


        Catch ex As Exception

        End Try
        DatabaseLayer.GetSensorTypeList(tblSensor, True, 900)
        SenType.Items.Clear()
        SenUnit.Items.Clear()
        ' Types and units are added row by row in parallel, so a unit shared by several types
        ' appears more than once in the SenUnit items.
        For i As Integer = 0 To tblSensor.Rows.Count - 1
            SenType.Items.Add(tblSensor.Rows(i).Item("SensorTypeName"))
            SenUnit.Items.Add(tblSensor.Rows(i).Item("MeasurementUnit"))
        Next
        Try
            DGRD.Rows.Clear()
            ' If this load fails, the error is logged and the sensor type list from the call above
            ' is cleared, so the loop below adds no rows.
            If DatabaseLayer.GetKnownSensors_Of_Staion_WithOutNA(tblSensor, stWmocode) <> 0 Then tblSensor.Rows.Clear()

        Catch ex As Exception
            WriteLog("Load station sensors err" & ex.Message)
            tblSensor.Rows.Clear()
        End Try
        Try
            ' One grid row is added per table row, so grid row i matches tblSensor row i. An
            ' exception partway through stops adding but keeps the rows already added.
            For i As Integer = 0 To tblSensor.Rows.Count - 1
                DGRD.Rows.Add()
                DGRD.Rows(i).Cells("SenID").Value = tblSensor.Rows(i).Item("JoinSensorType_LoggerModuleID")
                ' Column index 2 holds the alias. Its only item is the row's own alias, so the
                ' dropdown offers just that value.
                Dim cmb As DataGridViewComboBoxCell = DGRD.Rows(i).Cells(2)
                cmb.Items.Add(tblSensor.Rows(i).Item("SensorAliasName"))
                cmb.Value = tblSensor.Rows(i).Item("SensorAliasName")
                DGRD.Rows(i).Cells("SenType").Value = tblSensor.Rows(i).Item("SensorTypeName")
                ' The value starts empty, and Button2 skips any row whose value is still empty.
                DGRD.Rows(i).Cells("SenValue").Value = ""
                DGRD.Rows(i).Cells("SenUnit").Value = tblSensor.Rows(i).Item("MeasurementUnit")
                DGRD.Rows(i).Cells("LastValueUpdatedDateTime").Value = tblSensor.Rows(i).Item("LastValueUpdatedDateTime")


            Next

        Catch ex As Exception

        End Try
    End Sub

 
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

 


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Seconds are forced to zero, so a picker time of 14:37:52 is sent as 14:37:00. The same
        ' string is used for every call in this save.
        Dim DateOfUpdate As String = Format(DateTimePicker.Value, "yyyy/MM/dd HH:mm:00")
        Dim allSaved As Boolean = True
        Try
            Try
                ' Each row's alias update has its own Try, so a failing row is logged and the
                ' remaining alias updates still run. The insert loop below still runs.
                For i As Integer = 0 To DGRD.Rows.Count - 1
                    ' CStr of an unset cell gives an empty string, so both null and blank values
                    ' are skipped.
                    If Not CStr(DGRD.Rows(i).Cells("SenValue").Value) = "" Then

                        Try
                            DatabaseLayer.tblJoinSensorType_LoggerModule_Update_Sonati(DGRD.Rows(i).Cells("AliasName").Value, DateOfUpdate, DGRD.Rows(i).Cells("SenValue").Value)
                        Catch ex As Exception
                            WriteLog("update alias value err" & ex.Message)
                            allSaved = False
                        End Try
                    End If

                Next
            Catch ex As Exception

            End Try
            ' Rows are processed in grid order. For each non-empty value the FRC write runs before
            ' the sampling write, and a failure in one does not stop the other.
            For i As Integer = 0 To DGRD.Rows.Count - 1
                If Not CStr(DGRD.Rows(i).Cells("SenValue").Value) = "" Then
                    Try
                        DatabaseLayer.usp_tblFRCs_Insert_For_Station_Sonati(stWmocode, DateOfUpdate, DGRD.Rows(i).Cells("SenValue").Value, DGRD.Rows(i).Cells("AliasName").Value)

                    Catch ex As Exception
                        ' Detecting a duplicate by message text means this fallback update runs
                        ' only when the message contains this phrase. Any other insert failure is
                        ' logged and the loop moves on to the sampling insert.
                        If ex.Message.Contains("Cannot insert duplicate") Then
                            ' This fallback has no handler of its own. If it throws, the exception
                            ' leaves the loop, the outer handler shows message _0174, and later
                            ' rows are not saved.
                            DatabaseLayer.usp_tblFrcs_Update_For_Station_Sonati(stWmocode, DateOfUpdate, DGRD.Rows(i).Cells("SenValue").Value, DGRD.Rows(i).Cells("AliasName").Value)
                            WriteLog("update frcs finish")
                        Else
                            WriteLog("insert frcs err" & ex.Message)
                            allSaved = False
                        End If
                    End Try
                    Try
                        DatabaseLayer.usp_tblSamplings_Insert_For_Station_Sonati(stWmocode, DateOfUpdate, DGRD.Rows(i).Cells("SenValue").Value, DGRD.Rows(i).Cells("AliasName").Value)
                    Catch ex As Exception
                        ' This is the same duplicate-message fallback as above, applied to the
                        ' sampling record, and it also has no handler of its own.
                        If ex.Message.Contains("Cannot insert duplicate") Then
                            DatabaseLayer.usp_tblSamplings_Update_For_Station_Sonati(stWmocode, DateOfUpdate, DGRD.Rows(i).Cells("SenValue").Value, DGRD.Rows(i).Cells("AliasName").Value)
                            WriteLog("update sampling finish")
                        Else
                            WriteLog("insert sampling err" & ex.Message)
                            allSaved = False
                        End If
                    End Try

                End If
            Next
            ' Row failures are caught inside the loop and recorded, so the success message appears
            ' only if every row was saved.
            If allSaved Then
                ' _0173 and _0174 are message codes looked up in the language read from the
                ' registry at the moment the message is shown.
                MsgBox(GetMsgByCode_Lang("_0173", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
            Else
                MsgBox(GetMsgByCode_Lang("_0174", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(GetMsgByCode_Lang("_0174", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Opens the default instance as a modal dialog, so this handler waits until that form is
        ' closed.
        frmEditSomeSynops.ShowDialog()
    End Sub
    ''' <summary>
    ''' All assignments share one Try, so an exception stops the remaining ones and leaves those
    ''' controls with their current text.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmEnterDataEng.Text
            TabPage2.Text = My.Resources.RsrcfrmEnterDataEng.TabPage2
            TabPage1.Text = My.Resources.RsrcfrmEnterDataEng.TabPage1
            lbldatetime.Text = My.Resources.RsrcfrmEnterDataEng.lbldatetime
            Label64.Text = My.Resources.RsrcfrmEnterDataEng.Label64
            Label8.Text = My.Resources.RsrcfrmEnterDataEng.Label8
            Label6.Text = My.Resources.RsrcfrmEnterDataEng.Label6
            Label2.Text = My.Resources.RsrcfrmEnterDataEng.Label2
            Label1.Text = My.Resources.RsrcfrmEnterDataEng.Label1
            Label60.Text = My.Resources.RsrcfrmEnterDataEng.Label60
            Label58.Text = My.Resources.RsrcfrmEnterDataEng.Label58
            Label73.Text = My.Resources.RsrcfrmEnterDataEng.Label73
            btnSave.Text = My.Resources.RsrcfrmEnterDataEng.btnSave
            btnCancel.Text = My.Resources.RsrcfrmEnterDataEng.btnCancel

            Button1.Text = My.Resources.RsrcfrmEnterDataEng.Button1
            ' Button2 takes its caption from the btnSave resource, so both save buttons show the
            ' same text.
            Button2.Text = My.Resources.RsrcfrmEnterDataEng.btnSave
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Works like setToEnglish but uses the Farsi resource set, with the same control list and the
    ''' same shared caption for the two save buttons.
    ''' </summary>
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmEnterDataFarsi.Text
            TabPage2.Text = My.Resources.RsrcfrmEnterDataFarsi.TabPage2
            TabPage1.Text = My.Resources.RsrcfrmEnterDataFarsi.TabPage1
            lbldatetime.Text = My.Resources.RsrcfrmEnterDataFarsi.lbldatetime
            Label64.Text = My.Resources.RsrcfrmEnterDataFarsi.Label64
            Label8.Text = My.Resources.RsrcfrmEnterDataFarsi.Label8
            Label6.Text = My.Resources.RsrcfrmEnterDataFarsi.Label6
            Label2.Text = My.Resources.RsrcfrmEnterDataFarsi.Label2
            Label1.Text = My.Resources.RsrcfrmEnterDataFarsi.Label1
            Label60.Text = My.Resources.RsrcfrmEnterDataFarsi.Label60
            Label58.Text = My.Resources.RsrcfrmEnterDataFarsi.Label58
            Label73.Text = My.Resources.RsrcfrmEnterDataFarsi.Label73
            btnSave.Text = My.Resources.RsrcfrmEnterDataFarsi.btnSave
            btnCancel.Text = My.Resources.RsrcfrmEnterDataFarsi.btnCancel

            Button1.Text = My.Resources.RsrcfrmEnterDataFarsi.Button1
            Button2.Text = My.Resources.RsrcfrmEnterDataFarsi.btnSave
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnSave_Click_1(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Try
            ' The existence check uses the WMOCode registry value while the insert uses stWmocode.
            ' The date string has no time part, and the slash in the pattern is the current
            ' culture's date separator.
            If DatabaseLayer.IsDateExist(Format(DateTimePicker.Value, "yyyy/MM/dd"), GetRegKey("Software\Lordabex\AWS\Config", "WMOCode")) = False Then
                DatabaseLayer.InserttblDailyFirstTime(stWmocode, DateTimePicker.Value.Date)
                ' The insert only logs its own failure, so the row is looked up again.
                If DatabaseLayer.IsDateExist(Format(DateTimePicker.Value, "yyyy/MM/dd"), GetRegKey("Software\Lordabex\AWS\Config", "WMOCode")) = False Then Throw New Exception("InserttblDailyFirstTime")

            End If


        Catch ex As Exception
            WriteLog("Insert enter data daily row err" & ex.Message)
            MsgBox(GetMsgByCode_Lang("_0174", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Information)
            ' Without a daily row none of the parameter updates below are attempted.
            Exit Sub
        End Try
        Try
            ' Each parameter has its own Try, so a failing update is logged and the rest still
            ' run. No message box reports how these updates went, and the text box contents are
            ' passed as typed.
            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(DateTimePicker.Value, "yyyy/MM/dd HH:mm:00"), "SunShine", txtSunshine.Text)
            ' Runs only if the sunshine update succeeded, because both calls share one Try.
            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(DateTimePicker.Value, "yyyy/MM/dd HH:mm:00"), "ISComplete", 0)
        Catch ex As Exception
            WriteLog("Update enter data sunshine err" & ex.Message)
        End Try
        Try
            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(DateTimePicker.Value, "yyyy/MM/dd HH:mm:00"), "WDMax", txtWindDirection.Text)
        Catch ex As Exception
            WriteLog("Update enter data WDMax err" & ex.Message)
        End Try
        Try
            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(DateTimePicker.Value, "yyyy/MM/dd HH:mm:00"), "WSMax", txtWindSpeed.Text)
        Catch ex As Exception
            WriteLog("Update enter data WSMax err" & ex.Message)
        End Try
        Try
            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(DateTimePicker.Value, "yyyy/MM/dd HH:mm:00"), "Diffused", txtDiffused.Text)
        Catch ex As Exception
            WriteLog("Update enter data Diffused err" & ex.Message)
        End Try
        Try
            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(DateTimePicker.Value, "yyyy/MM/dd HH:mm:00"), "Reflected", txtReflectedRad.Text)
        Catch ex As Exception
            WriteLog("Update enter data Reflected err" & ex.Message)
        End Try
        Try
            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(DateTimePicker.Value, "yyyy/MM/dd HH:mm:00"), "Radiation", txtTotalRadiation.Text)
        Catch ex As Exception
            WriteLog("Update enter data Radiation err" & ex.Message)
        End Try
        Try
            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(DateTimePicker.Value, "yyyy/MM/dd HH:mm:00"), "GustyWS", txtWSgust24.Text)
        Catch ex As Exception
            WriteLog("Update enter data GustyWS err" & ex.Message)
        End Try
        Try
            DatabaseLayer.tblDaily_Update_Sonati_Parameters(stWmocode, Format(DateTimePicker.Value, "yyyy/MM/dd HH:mm:00"), "GustyWD", txtWDgust24.Text)
        Catch ex As Exception
            WriteLog("Update enter data GustyWD err" & ex.Message)
        End Try
    End Sub

    Private Sub DateTimePicker_ValueChanged(sender As Object, e As System.EventArgs) Handles DateTimePicker.ValueChanged
        Try
            For i As Integer = 0 To DGRD.Rows.Count - 1

                ' Shows the picker time with its seconds, unlike the zeroed seconds used when
                ' saving. This only changes the display, since Button2 reads the picker directly.
                DGRD.Rows(i).Cells("LastValueUpdatedDateTime").Value = DateTimePicker.Value.ToString("yyyy/MM/dd HH:mm:ss")
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
