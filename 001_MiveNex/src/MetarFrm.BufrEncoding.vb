' Stores a BUFR-encoded METAR, half-hourly METAR or SPECI report for the configured station in the
' reports table. Each routine reads the user name from the registry, turns the correction
' selection into a two-digit suffix, builds a date key from it and looks up the station ID by WMO
' code. It then inserts a row and, when the insert returns 3, updates the same key instead. All
' three share form state (comboCOR, radioSpeci, stWmocode, stIKoCode, _bufrMetar) and the
' tblSensors_Main_Refff table, which the station lookup fills before its first row is read.
Option Compare Text

Imports System.Data.SqlClient
Imports ShamsiCalendar
Imports System.IO.Ports
Imports System.Math

Partial Public Class MetarFrm
    Inherits System.Windows.Forms.Form

#Region "SPECI"
    '############################################################################
    Sub SPECI_BUFR()

        Dim _ID As Integer
        Dim DateStr As String
        Dim CorStr As String
        Dim username As String
        ' An empty registry value becomes a single space, and that space is what gets passed as
        ' the user name to the insert or update.
        If GetRegKey("Software\Lordabex\AWS\Config", "Username") = "" Then
            username = " "
        Else
            username = GetRegKey("Software\Lordabex\AWS\Config", "Username")
        End If
        Try
            Try
                ' Indexes 1, 2 and 3 map to "02", "03" and "04"; index 0, no selection (-1) or any
                ' other index falls through to "01".
                If comboCOR.SelectedIndex = 1 Then
                    CorStr = "02"
                ElseIf comboCOR.SelectedIndex = 2 Then
                    CorStr = "03"
                ElseIf comboCOR.SelectedIndex = 3 Then
                    CorStr = "04"
                Else
                    CorStr = "01"
                End If
            Catch ex As Exception
                WriteLog("comboCOR.SelectedIndex err " & ex.Message)
                ' If reading the combo throws, the suffix still falls back to "01", so the date
                ' key is always built.
                CorStr = "01"
            End Try

            ' The digits in CorStr are not date specifiers, so they are copied literally after the
            ' hour: at hour 14 with suffix "02" the key is the eight date digits followed by
            ' "1402".
            DateStr = Format(Now, "yyyyMMddHH" & CorStr)
            Try
                ' This call fills tblSensors_Main_Refff, and Rows(0) is read from it next; when no
                ' station matches, Rows(0) throws and the catch below logs it.
                DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, stWmocode)
                ' The StationID text is converted implicitly to Integer on assignment.
                _ID = tblSensors_Main_Refff.Rows(0).Item("StationID").ToString()
                ' The report text comes from _bufrMetar.ToFullReport, with radioSpeci.Checked
                ' passed as its second argument; the return code picks the branch below.
                Dim ff As Integer = DatabaseLayer.tblReports_Insert_Bufr(stWmocode, DateStr, "SPECI_BUFR", _ID,
                            _bufrMetar.ToFullReport(stIKoCode, radioSpeci.Checked, 1), Date.Now, True, False, username,
                            False, "NO Error")
                If ff = 2 Then
                    WriteLog("Speci bufr: ")
                ElseIf ff = 3 Then
                    ' Return code 3 rewrites the row under the same station, key and report type,
                    ' building the report text a second time.
                    DatabaseLayer.tblReports_Update_BUFR(stWmocode, DateStr, "SPECI_BUFR", _ID,
                            _bufrMetar.ToFullReport(stIKoCode, radioSpeci.Checked, 1), Date.Now, True, False, username,
                            False, "NO Error")
                    WriteLog(GetMsgByCode_Lang("_0039", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                Else
                    WriteLog(GetMsgByCode_Lang("_0045", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                End If
            Catch ex As Exception
                ' Lookup, insert and update errors are logged here and do not leave the routine.
                WriteLog(" buffer Speci: " & ex.Message)
            End Try


        Catch ex As Exception

        End Try
    End Sub


    '############################################################################

#End Region

#Region "METAR"
    '############################################################################
    Sub METAR_BUFRHalf()
        Dim _ID As Integer
        Dim DateStr As String
        Dim CorStr As String
        Dim username As String
        If GetRegKey("Software\Lordabex\AWS\Config", "Username") = "" Then
            username = " "
        Else
            username = GetRegKey("Software\Lordabex\AWS\Config", "Username")
        End If
        Try
            If comboCOR.SelectedIndex = 1 Then
                CorStr = "02"
            ElseIf comboCOR.SelectedIndex = 2 Then
                CorStr = "03"
            ElseIf comboCOR.SelectedIndex = 3 Then
                CorStr = "04"
            Else
                CorStr = "01"
            End If
        Catch ex As Exception
            WriteLog("comboCOR.SelectedIndex err " & ex.Message)
            CorStr = "01"
        End Try

        ' Same key layout as the SPECI key: the current hour followed by the correction suffix.
        DateStr = Format(Now, "yyyyMMddHH" & CorStr)
        Try
            DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, stWmocode)
            _ID = tblSensors_Main_Refff.Rows(0).Item("StationID").ToString()
            ' The report type "METARHALFHOUR_BUFR" keeps these rows apart from "METAR_BUFR" rows
            ' that have the same station and key.
            Dim ff As Integer = DatabaseLayer.tblReports_Insert_Bufr(stWmocode, DateStr, "METARHALFHOUR_BUFR", _ID,
                        _bufrMetar.ToFullReport(stIKoCode, radioSpeci.Checked, 1), Date.Now, True, False, username, False, "NO Error")
            If ff = 2 Then
                WriteLog("metarHalf bufr: ")
            ElseIf ff = 3 Then
                DatabaseLayer.tblReports_Update_BUFR(stWmocode, DateStr, "METARHALFHOUR_BUFR", _ID,
                        _bufrMetar.ToFullReport(stIKoCode, radioSpeci.Checked, 1), Date.Now, True, False, username, False, "NO Error")
                WriteLog(GetMsgByCode_Lang("_0038", GetRegKey("Software\Lordabex\AWS\Config", "language")))
            Else
                ' Any return code other than 2 or 3 only logs the localized message and changes
                ' nothing.
                WriteLog(GetMsgByCode_Lang("_0044", GetRegKey("Software\Lordabex\AWS\Config", "language")))
            End If
        Catch ex As Exception
            WriteLog(" buffer metarHalf: " & ex.Message)
        End Try

    End Sub

    '############################################################################
    Sub METAR_BUFR()
        Dim sf As SaveFileDialog = New SaveFileDialog()
        Dim _ID As Integer
        Dim DateStr As String
        Dim CorStr As String
        Dim username As String
        If GetRegKey("Software\Lordabex\AWS\Config", "Username") = "" Then
            username = " "
        Else
            username = GetRegKey("Software\Lordabex\AWS\Config", "Username")
        End If

        Try
            Try
                Try
                    If comboCOR.SelectedIndex = 1 Then
                        CorStr = "02"
                    ElseIf comboCOR.SelectedIndex = 2 Then
                        CorStr = "03"
                    ElseIf comboCOR.SelectedIndex = 3 Then
                        CorStr = "04"
                    Else
                        CorStr = "01"
                    End If
                Catch ex As Exception
                    WriteLog("comboCOR.SelectedIndex err " & ex.Message)
                    CorStr = "01"
                End Try

                ' After 23:30 on the local clock, the date part is taken from the next day.
                If Now.Hour = 23 And Now.Minute > 30 Then
                    If chkCOR.Checked = True Then
                        ' The hour part is the comboUTC selected item, inserted into the format
                        ' string, so the key is date digits, that item, then the suffix; chkCOR
                        ' does not change the result.
                        DateStr = Format(Now.AddDays(1), "yyyyMMdd" & comboUTC.SelectedItem & CorStr)
                    Else
                        DateStr = Format(Now.AddDays(1), "yyyyMMdd" & comboUTC.SelectedItem & CorStr)
                    End If
                Else
                    If chkCOR.Checked = True Then
                        DateStr = Format(Now, "yyyyMMdd" & comboUTC.SelectedItem & CorStr)
                    Else
                        DateStr = Format(Now, "yyyyMMdd" & comboUTC.SelectedItem & CorStr)
                    End If
                End If

                ' As in the other routines, an unknown WMO code makes Rows(0) throw, and the inner
                ' catch logs it.
                DatabaseLayer.tblStations_SelectRowByWMOCode(tblSensors_Main_Refff, stWmocode)
                _ID = tblSensors_Main_Refff.Rows(0).Item("StationID").ToString()
                Dim ff As Integer = DatabaseLayer.tblReports_Insert_Bufr(stWmocode, DateStr, "METAR_BUFR", _ID,
                            _bufrMetar.ToFullReport(stIKoCode, radioSpeci.Checked, 1), Date.Now, True, False, username,
                            False, "NO Error")
                If ff = 2 Then
                    WriteLog("metar bufr: ")
                ElseIf ff = 3 Then
                    ' Return code 3 leads to an update of the "METAR_BUFR" row under the same key,
                    ' with the report text built again.
                    DatabaseLayer.tblReports_Update_BUFR(stWmocode, DateStr, "METAR_BUFR", _ID,
                            _bufrMetar.ToFullReport(stIKoCode, radioSpeci.Checked, 1), Date.Now, True, False, username,
                            False, "NO Error")
                    WriteLog(GetMsgByCode_Lang("_0037", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                Else
                    WriteLog(GetMsgByCode_Lang("_0043", GetRegKey("Software\Lordabex\AWS\Config", "language")))
                End If
            Catch ex As Exception
                WriteLog(" buffer metar: " & ex.Message)
                ' After a logged failure the routine returns at once, so the outer handler is not
                ' reached.
                Return
            End Try
        Catch ex As Exception

        End Try

    End Sub

    '############################################################################
#End Region

End Class
