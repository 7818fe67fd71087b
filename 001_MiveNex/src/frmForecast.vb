' Fills two linked combo boxes, province and then station, from the database, imports four
' compressed text files of present weather and of 24, 48 and 72-hour forecasts into the database,
' and shows the stored values for the chosen station in labels and icon pictures. Load runs in a
' fixed order: it fills the province list, restores the saved province from the registry, and only
' then handles each file by calling Compress on its text path and, when the matching .gz exists,
' Decompress and then the matching read function. Each read function parses the lines after the
' header, writes the fields into the first row of a scratch DataTable and passes it to an insert
' or an update procedure. That choice is made once per file, by whether the matching select
' procedure returns any rows. Choosing a province refills the station list and selects its first
' entry, which calls fillLabel; fillLabel reads the forecast and present rows for that station and
' picks an N or D icon by the current hour.
Option Compare Text
Imports System.Io
Public Class frmForecast
    ''' <summary>
    ''' Province rows from SelectfromtblProvince; each row's ProvinceName becomes one cmbProvince
    ''' entry. It is a form field and is filled only in Load.
    ''' </summary>
    Dim tblprovince As New DataTable
    ''' <summary>
    ''' Station rows for the selected province, fetched again on every province change. Its
    ''' StationName column is what cboWMOCOde lists, and so what fillLabel later passes as the
    ''' station key.
    ''' </summary>
    Dim tblstation As New DataTable
    ''' <summary>
    ''' Because the file imports come after the saved province is selected, and that selection
    ''' already triggers station loading and fillLabel, the labels first shown reflect the database
    ''' as it was before this load read its files. Button1 shows the newly imported values.
    ''' </summary>
    Private Sub frmForecast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            cboWMOCOde.Items.Clear()
            cmbProvince.Items.Clear()
        Catch ex As Exception

        End Try
        Try
            Dim count As Integer

            ' Fills the form-level tblprovince. If this throws, the outer Catch below runs and the
            ' registry selection is skipped.
            mduMain.DatabaseLayer.SelectfromtblProvince(tblprovince)
            Try


                ' The inner Try stops adding names at the first row that fails but still lets the
                ' saved selection below run, so the list can be partial. With no rows the loop
                ' body never runs.
                For count = 0 To tblprovince.Rows.Count - 1
                    cmbProvince.Items.Add(tblprovince.Rows(count).Item("ProvinceName"))
                Next
            Catch ex As Exception

            End Try
            ' Setting SelectedItem fires cmbProvince_SelectedIndexChanged only when the registry
            ' name is found in the list. The lookup uses the item's own equality, not Option
            ' Compare Text, so with string items a name that differs only in case is not matched
            ' and nothing is selected.
            cmbProvince.SelectedItem = mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "ProvinceName")
        Catch ex As Exception
            ' Reached only when something above throws. With an empty province list nothing is
            ' selected.
            If cmbProvince.Items.Count > 0 Then cmbProvince.SelectedIndex = 0
        End Try
        ' NEWPRODUCTSPATH is joined to the file name by plain concatenation, so it must end with a
        ' separator: a value of in\ gives in\DailyFile.TXT, while in gives inDailyFile.TXT. This
        ' Compress call sits outside any Try, so an exception from it ends Load and skips every
        ' later file.
        MDL_Compression.Compress(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH") & "DailyFile.TXT")
        Try
            ' Only the existence of the .gz file decides whether this file is read. Without it the
            ' text file is not parsed and the database keeps its earlier present-weather rows.
            If IO.File.Exists(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH") & "DailyFile.TXT.gz") Then
                ' After Decompress, the plain DailyFile.TXT path is the one parsed, passed as both
                ' arguments. An exception from Decompress lands in the empty Catch below with no
                ' log entry.
                MDL_Compression.Decompress(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH") & "DailyFile.TXT.gz")
                readPresentWeather((mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH") & "DailyFile.TXT"), (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH") & "DailyFile.TXT"))
            End If


        Catch ex As Exception

        End Try
        ' Same compress, check, decompress and read sequence as for DailyFile.TXT, here for the
        ' 24-hour forecast file; again only Compress is outside the Try.
        MDL_Compression.Compress(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH") & "Forecast24.TXT")
        Try
            If IO.File.Exists(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH") & "Forecast24.TXT.gz") Then
                MDL_Compression.Decompress(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH") & "Forecast24.TXT.gz")
                readForecastFile_24((mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH") & "Forecast24.TXT"), (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH") & "Forecast24.TXT"))
            End If


        Catch ex As Exception

        End Try
        ' Same sequence for the 48-hour forecast file.
        MDL_Compression.Compress(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH") & "Forecast48.TXT")
        Try
            If IO.File.Exists(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH") & "Forecast48.TXT.gz") Then
                MDL_Compression.Decompress(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH") & "Forecast48.TXT.gz")
                readForecastFile_48((mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH") & "Forecast48.TXT"), (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH") & "Forecast48.TXT"))

            End If


        Catch ex As Exception

        End Try
        ' Same sequence for the 72-hour forecast file, the last step of Load.
        MDL_Compression.Compress(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH") & "Forecast72.TXT")
        Try
            If IO.File.Exists(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH") & "Forecast72.TXT.gz") Then
                MDL_Compression.Decompress(mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH") & "Forecast72.TXT.gz")
                readForecastFile_72((mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH") & "Forecast72.TXT"), (mdlConfig.GetRegKey("Software\Lordabex\AWS\Config", "NEWPRODUCTSPATH") & "Forecast72.TXT"))

            End If


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Imports present-weather lines from the file at HexFullFileName. Every line after the header
    ''' goes to usp_InsertPresentWeather when usp_tblPresentWeathers_Select_all returns no rows, and
    ''' otherwise to usp_UpdatePresentWeather. Failures are written to the log and not rethrown, so
    ''' Load goes on to the next file.
    ''' </summary>
    Function readPresentWeather(ByVal HexFullFileName As String, ByVal FileName As String) As Long
        Dim fileText As String
        Dim lines(), fields() As String
        ' Scratch table handed to the database procedures. Column order is not file order: t_Min
        ' and t_Max are the fourth and fifth columns but come from fields 8 and 9. The columns are
        ' added without a type, so the DataTable stores every value as a String.
        Dim tmptable As New DataTable
        tmptable.Columns.Clear()

        tmptable.Columns.Add("WMOCode")
        tmptable.Columns.Add("DateTime")
        tmptable.Columns.Add("Cur_Temp")
        tmptable.Columns.Add("t_Min")
        tmptable.Columns.Add("t_Max")
        tmptable.Columns.Add("Cur_Hum")
        tmptable.Columns.Add("Cur_WS")
        tmptable.Columns.Add("Cur_WD")
        tmptable.Columns.Add("Rain24")
        tmptable.Columns.Add("Horiz_View")
        tmptable.Columns.Add("XMLFilename")
        tmptable.Columns.Add("weather")
        Dim tmptable2 As New DataTable
        ' tmptable2 is only counted; its rows are never read.
        mduMain.DatabaseLayer.usp_tblPresentWeathers_Select_all(tmptable2)

        ' The insert-or-update choice is made once for the whole file, not per line: if the table
        ' holds even one row, every line of the file goes through the update procedure.
        If tmptable2.Rows.Count = 0 Then
            Try

                ' FileShare.None denies any other open of the file while it is read. If another
                ' handle already holds the file, this constructor throws and the Catch logs the
                ' message.
                Dim fs As New FileStream(HexFullFileName, FileMode.Open, FileAccess.Read, FileShare.None)
                Dim sr As New System.IO.StreamReader(fs)
                ' ReadToEnd consumes the whole stream on the first pass, so the loop body runs at
                ' most once. An empty file never enters it, and the finish message is logged with
                ' nothing written.
                While Not sr.EndOfStream
                    fileText = sr.ReadToEnd()
                    ' Lines are split on vbNewLine, which is CR LF. A file that uses bare LF
                    ' arrives as a single element at index 0, which the loop skips, so nothing is
                    ' imported.
                    lines = Split(fileText, vbNewLine)
                    ' Starting at 1 skips the header at index 0. For a header and three data lines
                    ' each ending in CR LF, Split gives five elements and i runs from 1 to 4.
                    For i As Integer = 1 To lines.Count - 1 Step 1
                        ' The empty last element after a trailing CR LF, and any blank line, is
                        ' skipped here.
                        If lines(i) <> "" Then
                            ' A line needs at least 11 comma-separated fields. A shorter one
                            ' throws at the first missing index, which ends the import after the
                            ' earlier lines have already been passed to the procedure.
                            fields = Split(lines(i), ",")
                            ' Each line appends a row, but only Rows(0) is written. After three
                            ' lines the table has three rows: row 0 holds the third line's values
                            ' and rows 1 and 2 are empty.
                            tmptable.Rows.Add()
                            tmptable.Rows(0).Item("WMOCode") = fields(0).ToString
                            tmptable.Rows(0).Item("DateTime") = fields(1).ToString
                            tmptable.Rows(0).Item("Cur_Temp") = fields(2)
                            tmptable.Rows(0).Item("Cur_Hum") = fields(3)
                            tmptable.Rows(0).Item("Cur_WS") = fields(4)
                            tmptable.Rows(0).Item("Cur_WD") = fields(5)
                            tmptable.Rows(0).Item("Rain24") = fields(6)
                            tmptable.Rows(0).Item("Horiz_View") = fields(7)
                            tmptable.Rows(0).Item("t_Min") = fields(8)
                            tmptable.Rows(0).Item("t_Max") = fields(9)
                            ' XMLFilename does not come from the file; every row gets the text -.
                            tmptable.Rows(0).Item("XMLFilename") = "-"
                            tmptable.Rows(0).Item("weather") = fields(10)

                            ' The whole table, with its growing number of empty rows, is passed
                            ' once per data line.
                            mduMain.DatabaseLayer.usp_InsertPresentWeather(tmptable)
                        End If
                    Next
                End While
                fs.Dispose()
                sr.Close()
                sr.Dispose()

                ' Logged only when every line succeeded; a failure jumps to the Catch, which logs
                ' the exception message instead.
                mduMain.WriteLog(" inset finish PresentWeather")
            Catch ex As Exception

                mduMain.WriteLog("can not inset PresentWeather" & ex.Message)

            End Try

        Else
            ' Same parsing as the insert branch. Only the procedure called differs, since ToString
            ' on a String gives the same text.
            Try
                Dim fs As New FileStream(HexFullFileName, FileMode.Open, FileAccess.Read, FileShare.None)
                Dim sr As New System.IO.StreamReader(fs)
                While Not sr.EndOfStream
                    fileText = sr.ReadToEnd()
                    lines = Split(fileText, vbNewLine)
                    For i As Integer = 1 To lines.Count - 1 Step 1
                        If lines(i) <> "" Then
                            fields = Split(lines(i), ",")
                            tmptable.Rows.Add()
                            tmptable.Rows(0).Item("WMOCode") = fields(0).ToString
                            tmptable.Rows(0).Item("DateTime") = fields(1).ToString
                            tmptable.Rows(0).Item("Cur_Temp") = fields(2).ToString
                            tmptable.Rows(0).Item("Cur_Hum") = fields(3).ToString
                            tmptable.Rows(0).Item("Cur_WS") = fields(4).ToString
                            tmptable.Rows(0).Item("Cur_WD") = fields(5).ToString
                            tmptable.Rows(0).Item("Rain24") = fields(6).ToString
                            tmptable.Rows(0).Item("Horiz_View") = fields(7).ToString
                            tmptable.Rows(0).Item("t_Min") = fields(8).ToString
                            tmptable.Rows(0).Item("t_Max") = fields(9).ToString
                            tmptable.Rows(0).Item("XMLFilename") = "-"
                            tmptable.Rows(0).Item("weather") = fields(10).ToString

                            ' Called once per data line, with the same growing table as in the
                            ' insert branch.
                            mduMain.DatabaseLayer.usp_UpdatePresentWeather(tmptable)
                        End If
                    Next
                End While
                fs.Dispose()
                sr.Close()
                sr.Dispose()

                mduMain.WriteLog(" update finish PresentWeather")
            Catch ex As Exception

                mduMain.WriteLog("can not update PresentWeather " & ex.Message)
            End Try
        End If
    End Function
    ''' <summary>
    ''' Imports the 24-hour forecast file in the same way as readPresentWeather but with 16 fields
    ''' per line. Each row is tagged with Term_Of_Forecast 24 and WSCode 1. Insert or update depends
    ''' on whether usp_tblForecastWeather_Select_all, called with 24, returns any rows.
    ''' </summary>
    Function readForecastFile_24(ByVal HexFullFileName As String, ByVal FileName As String) As Long
        Dim fileText As String
        Dim lines(), fields() As String
        ' The columns have no type, so each value is stored as a String, including
        ' Term_Of_Forecast, which becomes the text 24.
        Dim tmptable As New DataTable
        tmptable.Columns.Clear()

        tmptable.Columns.Add("WMOCode")
        tmptable.Columns.Add("DateTime")
        tmptable.Columns.Add("Min_Temp")
        tmptable.Columns.Add("Max_Temp")
        tmptable.Columns.Add("WS1")
        tmptable.Columns.Add("WC1")
        tmptable.Columns.Add("WS2")
        tmptable.Columns.Add("WC2")
        tmptable.Columns.Add("WS3")
        tmptable.Columns.Add("WC3")
        tmptable.Columns.Add("WS4")
        tmptable.Columns.Add("WC4")
        tmptable.Columns.Add("WS5")
        tmptable.Columns.Add("WC5")
        tmptable.Columns.Add("WS6")
        tmptable.Columns.Add("WSCode")
        tmptable.Columns.Add("Term_Of_Forecast")
        tmptable.Columns.Add("XMLFilename")
        tmptable.Columns.Add("weather")
        Dim tmptable2 As New DataTable
        ' Only the row count is used; the argument 24 is what distinguishes this check from the 48
        ' and 72 ones.
        mduMain.DatabaseLayer.usp_tblForecastWeather_Select_all(tmptable2, 24)
        If tmptable2.Rows.Count = 0 Then
            Try
                ' Using disposes the FileStream when the block ends, even after an exception.
                ' FileShare.None makes the open throw if the file is held elsewhere.
                Using fs As New FileStream(HexFullFileName, FileMode.Open, FileAccess.Read, FileShare.None)
                Dim sr As New System.IO.StreamReader(fs)
                ' Runs at most once, because ReadToEnd empties the stream; the text is split on CR
                ' LF as in readPresentWeather.
                While Not sr.EndOfStream
                    fileText = sr.ReadToEnd()
                    lines = Split(fileText, vbNewLine)
                    ' There is no blank-line check here. The empty element after a trailing CR LF
                    ' splits into a single field, so fields(1) throws, the Catch logs can not
                    ' insert 24 and the finish message is not written, although every earlier line
                    ' has already been sent.
                    For i As Integer = 1 To lines.Count - 1 Step 1
                        ' Field layout: 0 WMOCode, 1 date-time, 2 minimum, 3 maximum, 4 to 14
                        ' alternating WS and WC values from WS1 to WS6, and 15 weather. A line
                        ' with fewer than 16 fields throws.
                        fields = Split(lines(i), ",")
                        tmptable.Rows.Add()
                        tmptable.Rows(0).Item("WMOCode") = fields(0).ToString
                        tmptable.Rows(0).Item("DateTime") = fields(1).ToString
                        tmptable.Rows(0).Item("Min_Temp") = fields(2).ToString
                        tmptable.Rows(0).Item("Max_Temp") = fields(3).ToString
                        tmptable.Rows(0).Item("WS1") = fields(4).ToString
                        tmptable.Rows(0).Item("WC1") = fields(5).ToString
                        tmptable.Rows(0).Item("WS2") = fields(6).ToString
                        tmptable.Rows(0).Item("WC2") = fields(7).ToString
                        tmptable.Rows(0).Item("WS3") = fields(8).ToString
                        tmptable.Rows(0).Item("WC3") = fields(9).ToString
                        tmptable.Rows(0).Item("WS4") = fields(10).ToString
                        tmptable.Rows(0).Item("WC4") = fields(11).ToString
                        tmptable.Rows(0).Item("WS5") = fields(12).ToString
                        tmptable.Rows(0).Item("WC5") = fields(13).ToString
                        tmptable.Rows(0).Item("WS6") = fields(14).ToString
                        tmptable.Rows(0).Item("weather") = fields(15).ToString
                        ' WSCode and XMLFilename never come from the file; every row gets 1 and -
                        ' respectively.
                        tmptable.Rows(0).Item("WSCode") = "1"
                        tmptable.Rows(0).Item("Term_Of_Forecast") = 24
                        tmptable.Rows(0).Item("XMLFilename") = "-"

                        ' One procedure call per line, with the same growing table as in
                        ' readPresentWeather: the values are always in Rows(0), with one more
                        ' empty row per line.
                        mduMain.DatabaseLayer.usp_InsertForecastWeather(tmptable)
                    Next
                End While
                fs.Dispose()
                sr.Close()
                sr.Dispose()
                End Using

                mduMain.WriteLog(" insert finish 24")
            Catch ex As Exception

                mduMain.WriteLog("can not insert 24" & ex.Message)
            End Try
        Else
            ' Update branch: parsing is identical and only the procedure differs.
            Try
                Using fs As New FileStream(HexFullFileName, FileMode.Open, FileAccess.Read, FileShare.None)
                Dim sr As New System.IO.StreamReader(fs)
                While Not sr.EndOfStream
                    fileText = sr.ReadToEnd()
                    lines = Split(fileText, vbNewLine)
                    For i As Integer = 1 To lines.Count - 1 Step 1
                        fields = Split(lines(i), ",")
                        tmptable.Rows.Add()
                        tmptable.Rows(0).Item("WMOCode") = fields(0).ToString
                        tmptable.Rows(0).Item("DateTime") = fields(1).ToString
                        tmptable.Rows(0).Item("Min_Temp") = fields(2).ToString
                        tmptable.Rows(0).Item("Max_Temp") = fields(3).ToString
                        tmptable.Rows(0).Item("WS1") = fields(4).ToString
                        tmptable.Rows(0).Item("WC1") = fields(5).ToString
                        tmptable.Rows(0).Item("WS2") = fields(6).ToString
                        tmptable.Rows(0).Item("WC2") = fields(7).ToString
                        tmptable.Rows(0).Item("WS3") = fields(8).ToString
                        tmptable.Rows(0).Item("WC3") = fields(9).ToString
                        tmptable.Rows(0).Item("WS4") = fields(10).ToString
                        tmptable.Rows(0).Item("WC4") = fields(11).ToString
                        tmptable.Rows(0).Item("WS5") = fields(12).ToString
                        tmptable.Rows(0).Item("WC5") = fields(13).ToString
                        tmptable.Rows(0).Item("WS6") = fields(14).ToString
                        tmptable.Rows(0).Item("weather") = fields(15).ToString
                        tmptable.Rows(0).Item("WSCode") = "1"
                        tmptable.Rows(0).Item("Term_Of_Forecast") = 24
                        tmptable.Rows(0).Item("XMLFilename") = "-"

                        mduMain.DatabaseLayer.usp_UpdateForecastWeather(tmptable)
                    Next
                End While
                fs.Dispose()
                sr.Close()
                sr.Dispose()
                End Using

                mduMain.WriteLog(" update finish24")
            Catch ex As Exception

                mduMain.WriteLog("can not update 24" & ex.Message)
            End Try
        End If
    End Function
    ''' <summary>
    ''' Same import as readForecastFile_24, with 48 in the select call and in every row.
    ''' </summary>
    Function readForecastFile_48(ByVal HexFullFileName As String, ByVal FileName As String) As Long
        Dim fileText As String
        Dim lines(), fields() As String
        Dim tmptable As New DataTable
        tmptable.Columns.Clear()

        tmptable.Columns.Add("WMOCode")
        tmptable.Columns.Add("DateTime")
        tmptable.Columns.Add("Min_Temp")
        tmptable.Columns.Add("Max_Temp")
        tmptable.Columns.Add("WS1")
        tmptable.Columns.Add("WC1")
        tmptable.Columns.Add("WS2")
        tmptable.Columns.Add("WC2")
        tmptable.Columns.Add("WS3")
        tmptable.Columns.Add("WC3")
        tmptable.Columns.Add("WS4")
        tmptable.Columns.Add("WC4")
        tmptable.Columns.Add("WS5")
        tmptable.Columns.Add("WC5")
        tmptable.Columns.Add("WS6")
        tmptable.Columns.Add("WSCode")
        tmptable.Columns.Add("Term_Of_Forecast")
        tmptable.Columns.Add("XMLFilename")
        tmptable.Columns.Add("weather")
        Dim tmptable2 As New DataTable
        mduMain.DatabaseLayer.usp_tblForecastWeather_Select_all(tmptable2, 48)
        If tmptable2.Rows.Count = 0 Then
            Try
                Using fs As New FileStream(HexFullFileName, FileMode.Open, FileAccess.Read, FileShare.None)
                Dim sr As New System.IO.StreamReader(fs)
                While Not sr.EndOfStream
                    fileText = sr.ReadToEnd()
                    lines = Split(fileText, vbNewLine)
                    For i As Integer = 1 To lines.Count - 1 Step 1
                        fields = Split(lines(i), ",")
                        tmptable.Rows.Add()
                        tmptable.Rows(0).Item("WMOCode") = fields(0).ToString
                        tmptable.Rows(0).Item("DateTime") = fields(1).ToString
                        tmptable.Rows(0).Item("Min_Temp") = fields(2).ToString
                        tmptable.Rows(0).Item("Max_Temp") = fields(3).ToString
                        tmptable.Rows(0).Item("WS1") = fields(4).ToString
                        tmptable.Rows(0).Item("WC1") = fields(5).ToString
                        tmptable.Rows(0).Item("WS2") = fields(6).ToString
                        tmptable.Rows(0).Item("WC2") = fields(7).ToString
                        tmptable.Rows(0).Item("WS3") = fields(8).ToString
                        tmptable.Rows(0).Item("WC3") = fields(9).ToString
                        tmptable.Rows(0).Item("WS4") = fields(10).ToString
                        tmptable.Rows(0).Item("WC4") = fields(11).ToString
                        tmptable.Rows(0).Item("WS5") = fields(12).ToString
                        tmptable.Rows(0).Item("WC5") = fields(13).ToString
                        tmptable.Rows(0).Item("WS6") = fields(14).ToString
                        tmptable.Rows(0).Item("weather") = fields(15).ToString
                        tmptable.Rows(0).Item("WSCode") = "1"
                        ' This 48 must match the 48 passed to the select above, or the
                        ' insert-or-update decision is based on a different term's rows.
                        tmptable.Rows(0).Item("Term_Of_Forecast") = 48
                        tmptable.Rows(0).Item("XMLFilename") = "-"

                        mduMain.DatabaseLayer.usp_InsertForecastWeather(tmptable)
                    Next
                End While
                fs.Dispose()
                sr.Close()
                sr.Dispose()
                End Using

                mduMain.WriteLog(" insert finish 48")
            Catch ex As Exception

                mduMain.WriteLog("can not insert 48" & ex.Message)
            End Try
        Else
            Try
                Using fs As New FileStream(HexFullFileName, FileMode.Open, FileAccess.Read, FileShare.None)
                Dim sr As New System.IO.StreamReader(fs)
                While Not sr.EndOfStream
                    fileText = sr.ReadToEnd()
                    lines = Split(fileText, vbNewLine)
                    For i As Integer = 1 To lines.Count - 1 Step 1
                        fields = Split(lines(i), ",")
                        tmptable.Rows.Add()
                        tmptable.Rows(0).Item("WMOCode") = fields(0).ToString
                        tmptable.Rows(0).Item("DateTime") = fields(1).ToString
                        tmptable.Rows(0).Item("Min_Temp") = fields(2).ToString
                        tmptable.Rows(0).Item("Max_Temp") = fields(3).ToString
                        tmptable.Rows(0).Item("WS1") = fields(4).ToString
                        tmptable.Rows(0).Item("WC1") = fields(5).ToString
                        tmptable.Rows(0).Item("WS2") = fields(6).ToString
                        tmptable.Rows(0).Item("WC2") = fields(7).ToString
                        tmptable.Rows(0).Item("WS3") = fields(8).ToString
                        tmptable.Rows(0).Item("WC3") = fields(9).ToString
                        tmptable.Rows(0).Item("WS4") = fields(10).ToString
                        tmptable.Rows(0).Item("WC4") = fields(11).ToString
                        tmptable.Rows(0).Item("WS5") = fields(12).ToString
                        tmptable.Rows(0).Item("WC5") = fields(13).ToString
                        tmptable.Rows(0).Item("WS6") = fields(14).ToString
                        tmptable.Rows(0).Item("weather") = fields(15).ToString
                        tmptable.Rows(0).Item("WSCode") = "1"
                        tmptable.Rows(0).Item("Term_Of_Forecast") = 48
                        tmptable.Rows(0).Item("XMLFilename") = "-"

                        mduMain.DatabaseLayer.usp_UpdateForecastWeather(tmptable)
                    Next
                End While
                fs.Dispose()
                sr.Close()
                sr.Dispose()
                End Using

                mduMain.WriteLog(" update finish48")
            Catch ex As Exception

                mduMain.WriteLog("can not update 48" & ex.Message)
            End Try
        End If
    End Function
    ''' <summary>
    ''' Same import as readForecastFile_24, with 72 in the select call and in every row; it is the
    ''' last file Load reads.
    ''' </summary>
    Function readForecastFile_72(ByVal HexFullFileName As String, ByVal FileName As String) As Long
        Dim fileText As String
        Dim lines(), fields() As String
        Dim tmptable As New DataTable
        tmptable.Columns.Clear()

        tmptable.Columns.Add("WMOCode")
        tmptable.Columns.Add("DateTime")
        tmptable.Columns.Add("Min_Temp")
        tmptable.Columns.Add("Max_Temp")
        tmptable.Columns.Add("WS1")
        tmptable.Columns.Add("WC1")
        tmptable.Columns.Add("WS2")
        tmptable.Columns.Add("WC2")
        tmptable.Columns.Add("WS3")
        tmptable.Columns.Add("WC3")
        tmptable.Columns.Add("WS4")
        tmptable.Columns.Add("WC4")
        tmptable.Columns.Add("WS5")
        tmptable.Columns.Add("WC5")
        tmptable.Columns.Add("WS6")
        tmptable.Columns.Add("WSCode")
        tmptable.Columns.Add("Term_Of_Forecast")
        tmptable.Columns.Add("XMLFilename")
        tmptable.Columns.Add("weather")
        Dim tmptable2 As New DataTable
        mduMain.DatabaseLayer.usp_tblForecastWeather_Select_all(tmptable2, 72)
        If tmptable2.Rows.Count = 0 Then
            Try
                Using fs As New FileStream(HexFullFileName, FileMode.Open, FileAccess.Read, FileShare.None)
                Dim sr As New System.IO.StreamReader(fs)
                While Not sr.EndOfStream
                    fileText = sr.ReadToEnd()
                    lines = Split(fileText, vbNewLine)
                    For i As Integer = 1 To lines.Count - 1 Step 1
                        fields = Split(lines(i), ",")
                        tmptable.Rows.Add()
                        tmptable.Rows(0).Item("WMOCode") = fields(0).ToString
                        tmptable.Rows(0).Item("DateTime") = fields(1).ToString
                        tmptable.Rows(0).Item("Min_Temp") = fields(2).ToString
                        tmptable.Rows(0).Item("Max_Temp") = fields(3).ToString
                        tmptable.Rows(0).Item("WS1") = fields(4).ToString
                        tmptable.Rows(0).Item("WC1") = fields(5).ToString
                        tmptable.Rows(0).Item("WS2") = fields(6).ToString
                        tmptable.Rows(0).Item("WC2") = fields(7).ToString
                        tmptable.Rows(0).Item("WS3") = fields(8).ToString
                        tmptable.Rows(0).Item("WC3") = fields(9).ToString
                        tmptable.Rows(0).Item("WS4") = fields(10).ToString
                        tmptable.Rows(0).Item("WC4") = fields(11).ToString
                        tmptable.Rows(0).Item("WS5") = fields(12).ToString
                        tmptable.Rows(0).Item("WC5") = fields(13).ToString
                        tmptable.Rows(0).Item("WS6") = fields(14).ToString
                        tmptable.Rows(0).Item("weather") = fields(15).ToString
                        tmptable.Rows(0).Item("WSCode") = "1"
                        ' This 72 must match the 72 passed to the select above.
                        tmptable.Rows(0).Item("Term_Of_Forecast") = 72
                        tmptable.Rows(0).Item("XMLFilename") = "-"
                        mduMain.DatabaseLayer.usp_InsertForecastWeather(tmptable)
                    Next
                End While
                fs.Dispose()
                sr.Close()
                sr.Dispose()
                End Using

                mduMain.WriteLog(" insert finish72")
            Catch ex As Exception

                mduMain.WriteLog("can not insert72 " & ex.Message)
            End Try
        Else
            Try
                Using fs As New FileStream(HexFullFileName, FileMode.Open, FileAccess.Read, FileShare.None)
                Dim sr As New System.IO.StreamReader(fs)
                While Not sr.EndOfStream
                    fileText = sr.ReadToEnd()
                    lines = Split(fileText, vbNewLine)
                    For i As Integer = 1 To lines.Count - 1 Step 1
                        fields = Split(lines(i), ",")
                        tmptable.Rows.Add()
                        tmptable.Rows(0).Item("WMOCode") = fields(0).ToString
                        tmptable.Rows(0).Item("DateTime") = fields(1).ToString
                        tmptable.Rows(0).Item("Min_Temp") = fields(2).ToString
                        tmptable.Rows(0).Item("Max_Temp") = fields(3).ToString
                        tmptable.Rows(0).Item("WS1") = fields(4).ToString
                        tmptable.Rows(0).Item("WC1") = fields(5).ToString
                        tmptable.Rows(0).Item("WS2") = fields(6).ToString
                        tmptable.Rows(0).Item("WC2") = fields(7).ToString
                        tmptable.Rows(0).Item("WS3") = fields(8).ToString
                        tmptable.Rows(0).Item("WC3") = fields(9).ToString
                        tmptable.Rows(0).Item("WS4") = fields(10).ToString
                        tmptable.Rows(0).Item("WC4") = fields(11).ToString
                        tmptable.Rows(0).Item("WS5") = fields(12).ToString
                        tmptable.Rows(0).Item("WC5") = fields(13).ToString
                        tmptable.Rows(0).Item("WS6") = fields(14).ToString
                        tmptable.Rows(0).Item("weather") = fields(15).ToString
                        tmptable.Rows(0).Item("WSCode") = "1"
                        tmptable.Rows(0).Item("Term_Of_Forecast") = 72
                        tmptable.Rows(0).Item("XMLFilename") = "-"
                        mduMain.DatabaseLayer.usp_UpdateForecastWeather(tmptable)
                    Next
                End While
                fs.Dispose()
                sr.Close()
                sr.Dispose()
                End Using

                mduMain.WriteLog(" update finish72")
            Catch ex As Exception

                mduMain.WriteLog("can not update72 " & ex.Message)
            End Try
        End If
    End Function
    ''' <summary>
    ''' Rebuilds the station list for the selected province and selects the first station, which
    ''' fires cboWMOCOde_SelectedIndexChanged and so fillLabel.
    ''' </summary>
    Private Sub cmbProvince_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbProvince.SelectedIndexChanged
        Try
            ' Items.Clear resets SelectedIndex to -1, so setting it to 0 below is always a change
            ' and always fires the station handler.
            cboWMOCOde.Items.Clear()
        Catch ex As Exception

        End Try
        Try

            ' The selected province item is passed as it is; the procedure fills the form-level
            ' tblstation, which is read right after.
            mduMain.DatabaseLayer.usp_tblStations_Select_By_Province(tblstation, cmbProvince.SelectedItem)

            ' One StationName per row, in row order; with no rows the list stays empty.
            For count As Integer = 0 To tblstation.Rows.Count - 1
                cboWMOCOde.Items.Add(tblstation.Rows(count).Item("StationName"))
            Next
            ' With an empty list this throws ArgumentOutOfRangeException, which is caught
            ' silently. fillLabel then does not run, and the labels keep the previous station's
            ' values.
            cboWMOCOde.SelectedIndex = 0

        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Every station change, whether by the user or by code, redraws all labels.
    ''' </summary>
    Private Sub cboWMOCOde_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboWMOCOde.SelectedIndexChanged
        fillLabel()
    End Sub
    ''' <summary>
    ''' Only closes the form; no data is written.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Reads the database again for the current station, which shows the values Load imported after
    ''' the first automatic fillLabel.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        fillLabel()
    End Sub
    ''' <summary>
    ''' Shows the stored forecasts and the present weather for the selected station in two separate
    ''' Try blocks, so a failure in the forecast part still lets the present-weather part run.
    ''' Labels and pictures are only assigned, never cleared, so a term or station with no row keeps
    ''' whatever was shown before.
    ''' </summary>
    Sub fillLabel()
        Dim tmptable24 As New DataTable
        Dim tmptable As New DataTable
        Dim fileName As String = ""
        Try


            ' SelectedItem is the StationName text from cboWMOCOde, passed as the lookup key for
            ' that station's forecast rows.
            mduMain.DatabaseLayer.usp_tblForecastWeathers_select_ByWmocode(tmptable24, cboWMOCOde.SelectedItem)

            ' Rows are matched by term only, so when several rows share a term the last one sets
            ' the labels. The first exception, such as a missing icon file, stops the loop and is
            ' swallowed without a log entry, leaving the later terms unchanged.
            For count As Integer = 0 To tmptable24.Rows.Count - 1
                ' Rows whose term is not 24, 48 or 72 are ignored.
                If tmptable24.Rows(count).Item("Term_Of_Forecast") = "24" Then
                    lblMaxT24.Text = tmptable24.Rows(count).Item("Max_Temperature")
                    lblMinT24.Text = tmptable24.Rows(count).Item("Min_Temperature")
                    ' Builds three lines joined with single spaces: WSfarsi1 confarsi1 WSfarsi2
                    ' confarsi2, then WSfarsi3 confarsi3 WSfarsi4 confarsi4, then WSfarsi5
                    ' confarsi5 WSfarsi6. There are six WSfarsi values but only five confarsi
                    ' values.
                    lbl24.Text = tmptable24.Rows(count).Item("WSfarsi1") & " " & tmptable24.Rows(count).Item("confarsi1") & " " & tmptable24.Rows(count).Item("WSfarsi2") & " " & tmptable24.Rows(count).Item("confarsi2") & vbNewLine & tmptable24.Rows(count).Item("WSfarsi3") & " " & tmptable24.Rows(count).Item("confarsi3") & " " & tmptable24.Rows(count).Item("WSfarsi4") & " " & tmptable24.Rows(count).Item("confarsi4") & vbNewLine & tmptable24.Rows(count).Item("WSfarsi5") & " " & tmptable24.Rows(count).Item("confarsi5") & " " & tmptable24.Rows(count).Item("WSfarsi6")
                    lblUpdateDT24.Text = tmptable24.Rows(count).Item("FW_DateTime")

                    ' The weather value becomes an icon name with an N or D prefix from
                    ' GetforecastPictures.
                    fileName = GetforecastPictures(tmptable24.Rows(count).Item("weather"))

                    ' Icons are loaded from a Forecast ICONS folder beside the executable; for
                    ' example, weather 3 at 14:00 loads D3.png. A missing file makes FromFile
                    ' throw, which ends the loop.
                    Me.PictureBox24.Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "Forecast ICONS", fileName + ".png"))
                ElseIf tmptable24.Rows(count).Item("Term_Of_Forecast") = "48" Then
                    lblMaxT48.Text = tmptable24.Rows(count).Item("Max_Temperature")
                    lblMinT48.Text = tmptable24.Rows(count).Item("Min_Temperature")
                    lbl48.Text = tmptable24.Rows(count).Item("WSfarsi1") & " " & tmptable24.Rows(count).Item("confarsi1") & " " & tmptable24.Rows(count).Item("WSfarsi2") & " " & tmptable24.Rows(count).Item("confarsi2") & vbNewLine & tmptable24.Rows(count).Item("WSfarsi3") & " " & tmptable24.Rows(count).Item("confarsi3") & " " & tmptable24.Rows(count).Item("WSfarsi4") & " " & tmptable24.Rows(count).Item("confarsi4") & vbNewLine & tmptable24.Rows(count).Item("WSfarsi5") & " " & tmptable24.Rows(count).Item("confarsi5") & " " & tmptable24.Rows(count).Item("WSfarsi6")
                    lblUpdateDT48.Text = tmptable24.Rows(count).Item("FW_DateTime")

                    fileName = GetforecastPictures(tmptable24.Rows(count).Item("weather"))
                    Me.PictureBox48.Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "Forecast ICONS", fileName + ".png"))
                ElseIf tmptable24.Rows(count).Item("Term_Of_Forecast") = "72" Then
                    lblMaxT72.Text = tmptable24.Rows(count).Item("Max_Temperature")
                    lblMinT72.Text = tmptable24.Rows(count).Item("Min_Temperature")
                    lbl72.Text = tmptable24.Rows(count).Item("WSfarsi1") & " " & tmptable24.Rows(count).Item("confarsi1") & " " & tmptable24.Rows(count).Item("WSfarsi2") & " " & tmptable24.Rows(count).Item("confarsi2") & vbNewLine & tmptable24.Rows(count).Item("WSfarsi3") & " " & tmptable24.Rows(count).Item("confarsi3") & " " & tmptable24.Rows(count).Item("WSfarsi4") & " " & tmptable24.Rows(count).Item("confarsi4") & vbNewLine & tmptable24.Rows(count).Item("WSfarsi5") & " " & tmptable24.Rows(count).Item("confarsi5") & " " & tmptable24.Rows(count).Item("WSfarsi6")
                    lblUpdateDT72.Text = tmptable24.Rows(count).Item("FW_DateTime")

                    fileName = GetforecastPictures(tmptable24.Rows(count).Item("weather"))
                    Me.PictureBox72.Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "Forecast ICONS", fileName + ".png"))
                End If

            Next
        Catch ex As Exception

        End Try

        ' Runs even if the forecast block failed, and unlike that block it logs the exception
        ' message.
        Try
            mduMain.DatabaseLayer.usp_tblPresentWeathers_select_ByWmocode(tmptable, cboWMOCOde.SelectedItem)

            ' All labels are overwritten for each row, so with several rows for the station the
            ' last row wins; with none, the labels keep their old text.
            For count2 As Integer = 0 To tmptable.Rows.Count - 1
                lblUpdateDT.Text = tmptable.Rows(count2).Item("PW_DateTime")
                fileName = GetforecastPictures(tmptable.Rows(count2).Item("weather"))
                ' The icon is loaded before the remaining labels are set, so if the file is
                ' missing only lblUpdateDT is updated for that row before the exception leaves the
                ' loop.
                Me.PictureBoxnow.Image = Image.FromFile(IO.Path.Combine(My.Application.Info.DirectoryPath, "Forecast ICONS", fileName + ".png"))
                lblnow.Text = tmptable.Rows(count2).Item("WS_Farsi")
                lblTemp.Text = tmptable.Rows(count2).Item("Cur_Temperature")
                lblWS.Text = tmptable.Rows(count2).Item("Cur_Wind_Speed")
                lblWD.Text = tmptable.Rows(count2).Item("Cur_Wind_Direction")
                lblRH.Text = tmptable.Rows(count2).Item("Cur_Humidity")
                lblVis.Text = tmptable.Rows(count2).Item("Horiz_View")
                lblRain24.Text = tmptable.Rows(count2).Item("Rain_24_Hours")
                lblMaxTemp24.Text = tmptable.Rows(count2).Item("t_max")
                lblMinTemp24.Text = tmptable.Rows(count2).Item("t_Min")
            Next
        Catch ex As Exception
            mduMain.WriteLog("forcast err" & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the icon file name from the weather code: N plus the code when the local hour is
    ''' after 20, otherwise D plus the code. At 20:59 Now.Hour is 20, which gives D; from 21:00 to
    ''' 23:59 it gives N; and from midnight to 20:59, early morning included, it gives D.
    ''' </summary>
    Function GetforecastPictures(statusNum As String) As String
        Try
            GetforecastPictures = ""
            If Now.Hour > 20 Then
                GetforecastPictures = "N" + statusNum
                Return GetforecastPictures
            Else
                GetforecastPictures = "D" + statusNum
                Return GetforecastPictures
            End If
        Catch ex As Exception
            GetforecastPictures = "PATH ERR"
        End Try
    End Function

End Class
