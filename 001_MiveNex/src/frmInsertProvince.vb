' Imports province rows from a colon-separated Province.txt beside the executable, then station
' records from an XML station list, into the database through mduMain.DatabaseLayer, and can first
' download that XML from a service address kept in the registry. Choosing a file with btnDione
' sets ReadPath and starts ReadStation on a new thread; provinces are always processed before
' stations. Each record is copied into a one-row DataTable that is cleared and refilled per
' record, and a lookup by ID or WMO code decides between the insert and the update calls. Progress
' goes to the txtinfo box through WritetextLogs, which hands the work to the form's thread when
' needed. WriteLogs keeps a separate daily log file under Logs.
Option Compare Text

Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Xml
Imports System.Threading
Imports System.Linq


''' <summary>
''' Because Option Compare Text is in force, every string comparison with = or &lt;&gt; here ignores
''' case, including Select Case on element names and the empty-name checks; String.Contains is not
''' affected.
''' </summary>
Public Class frmInsertProvince
    Public log As String
    ''' <summary>
    ''' Set only when a province line matches a row already in the database, so it holds the stored
    ''' code of the last such province.
    ''' </summary>
    Public CurrentProvinceCode As String

    Private Sub frmmain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub


    ''' <summary>
    ''' Puts a fixed marker line in the info box as soon as the form loads, before any import can
    ''' start.
    ''' </summary>
    Private Sub frmmain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        WritetextLogs("Patch ver is =93.0107", TextType.INFO)
    End Sub

    ''' <summary>
    ''' Makes sure Logs\yyyyMMdd exists under the application folder, then removes the folder dated
    ''' exactly seven days back. Older folders are left alone, so a day skipped by the program is
    ''' never cleaned up. Any error is swallowed, so logging goes on without the folder work.
    ''' </summary>
    Public Sub checkDirectory()
        Dim LastFolderName As String = Format(DateTime.Now, "yyyyMMdd")
        Try
            If Not Directory.Exists(My.Application.Info.DirectoryPath + "\Logs") Then
                Directory.CreateDirectory(My.Application.Info.DirectoryPath + "\Logs")
            End If
            If Not Directory.Exists(My.Application.Info.DirectoryPath + "\Logs\" + LastFolderName) Then
                Directory.CreateDirectory(My.Application.Info.DirectoryPath + "\Logs\" + LastFolderName)
            End If
            Dim LastTime = DateTime.Now
            Dim DataTimeOfPreviousWeek As String = Format(LastTime.AddDays(-7), "yyyyMMdd")

            If Directory.Exists(My.Application.Info.DirectoryPath + "\Logs\" + DataTimeOfPreviousWeek) Then
                Dim array() = Directory.GetFiles(My.Application.Info.DirectoryPath + "\Logs\" + DataTimeOfPreviousWeek)
                ' Files are deleted first because Directory.Delete without the recursive flag
                ' throws on a non-empty folder; a subfolder would still make it throw, and the
                ' Catch hides that.
                For Each Fil In array
                    File.Delete(Fil)
                Next
                Directory.Delete(My.Application.Info.DirectoryPath + "\Logs\" + DataTimeOfPreviousWeek)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends one line, stamped with the current local time, to log.txt in today's folder.
    ''' checkDirectory runs first so the folder exists; failures to open or write are ignored.
    ''' </summary>
    Public Sub WriteLogs(ByVal log As String)
        checkDirectory()
        Dim LastFolderName As String = Format(DateTime.Now, "yyyyMMdd")
        Try
            ' The True argument opens in append mode and creates log.txt when it is missing.
            Dim outfile As New StreamWriter(My.Application.Info.DirectoryPath + "\Logs\" + LastFolderName + "\log.txt", True)
            outfile.WriteLine(Format(Now, "yyyy/MM/dd HH:mm:ss") + ":" + log)
            outfile.Close()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Starts at 1, so ErrorType is 2 and OK is 3; WritetextLogs maps each to a colour.
    ''' </summary>
    Enum TextType
        INFO = 1
        ErrorType
        OK
    End Enum

    Public Sub WritetextLogs(ByVal text As String, ByVal type As TextType)
        ' The import thread writes through the window's own thread: Mono's text box blocks when
        ' another thread scrolls it.
        If txtinfo.InvokeRequired Then
            ' Invoke is synchronous, so the import thread waits until the line is appended, which
            ' keeps lines in call order.
            txtinfo.Invoke(New Action(Of String, TextType)(AddressOf WritetextLogs), text, type)
            Return
        End If
        ' A value outside the three cases leaves the current selection colour unchanged.
        Select Case type
            Case TextType.INFO
                txtinfo.SelectionColor = Color.Blue
            Case TextType.ErrorType
                txtinfo.SelectionColor = Color.Red
            Case TextType.OK
                txtinfo.SelectionColor = Color.Green
        End Select
        txtinfo.AppendText(text + ControlChars.CrLf)
        ' Restoring the fore colour means later appends without a type are not drawn in the last
        ' colour used.
        txtinfo.SelectionColor = txtinfo.ForeColor
    End Sub

    ''' <summary>
    ''' Returns the 1-based position of the last space in the first run of spaces, after line breaks
    ''' are removed. For "ab   cd": InStr gives 3, the loop sees spaces at 3, 4 and 5 and stops at
    ''' "c" on 6, so the count is 3 and the result is 3 + 3 - 1 = 5. The loop ends at Length - 1, so
    ''' the final character is never checked.
    ''' </summary>
    Public Function SpaceCounter(ByVal strText As String) As Integer
        strText = strText.Replace(vbNewLine, "")
        Dim vFirstSpace As Integer = InStr(strText, " ")
        Dim vSpaceCounter As Integer = 0
        Dim vLenText As Integer = strText.Length - 1

        For count = vFirstSpace To vLenText
            If Mid(strText, count, 1) = " " Then
                vSpaceCounter += 1
            Else
                Exit For
            End If
        Next
        Return vFirstSpace + vSpaceCounter - 1
    End Function
    ''' <summary>
    ''' ReadStation turns this timer off when an import begins; its Elapsed handler does nothing.
    ''' </summary>
    Public WithEvents tmrTRTWMO As New Timers.Timer
    ''' <summary>
    ''' This relative default resolves against the current working directory; btnDione replaces it
    ''' with the full path the user picks.
    ''' </summary>
    Dim ReadPath As String = "Station-List.xml"

    Private Sub tmrTRTWMO_Tick(sender As Object, e As System.Timers.ElapsedEventArgs) Handles tmrTRTWMO.Elapsed
    End Sub

    ''' <summary>
    ''' Runs on the thread started by btnDione. The province pass comes first and its errors are
    ''' logged without stopping the station pass; only a read failure inside a line (MsgBox then
    ''' Exit Sub) or a station-list load failure ends the whole method.
    ''' </summary>
    Public Sub ReadStation()
        Try
            CheckForIllegalCrossThreadCalls = False
            tmrTRTWMO.Enabled = False
            WritetextLogs("Operation Start", TextType.INFO)
            Dim dtProvince As New DataTable
            dtProvince.Columns.Add("ProvinceID")
            dtProvince.Columns.Add("ProvinceName")
            dtProvince.Columns.Add("provinceCode")
            dtProvince.Columns.Add("ProvinceName_Farsi")

            Dim bRowExist As Boolean = False
            Dim msg As String = ""
            Dim ProvinceID As String
            Dim ProvinceName As String
            Dim ProvinceCode As String
            Dim ProvinceName_Farsi As String
            Dim tmpMessage As String
            Dim readLog As FileStream
            Dim sr As StreamReader
            Try
                ' Each line is expected as ID:Name:Code:FarsiName. A blank line or one without a
                ' name is skipped; a missing code or Farsi name is skipped by the Try blocks below.
                readLog = New FileStream(My.Application.Info.DirectoryPath & "\Province.txt", FileMode.Open, FileAccess.Read, FileShare.Read)
                sr = New StreamReader(readLog)

                ' msg is emptied after each handled line and on each skipped line, so each loop
                ' works on one line only.
                While Not sr.EndOfStream
                    Try
                        msg &= sr.ReadLine
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try

                    Dim bCommit As Boolean = True
                    Dim XWord() As String = Split(msg, ":")
                    If XWord.Length < 2 Then
                        msg = ""
                        Continue While
                    End If

                    Try
                        ProvinceID = (XWord(0))
                    Catch ex As Exception
                    End Try
                    Try
                        ProvinceName = (XWord(1))
                    Catch ex As Exception
                    End Try
                    Try
                        ProvinceCode = (XWord(2))
                    Catch ex As Exception
                    End Try
                    Try
                        ProvinceName_Farsi = (XWord(3))
                    Catch ex As Exception
                    End Try

                    Dim objTblProvinces As New DataTable
                    ' Lookup by the first field; a found row sends this line to the update branch
                    ' and records its stored code.
                    mduMain.DatabaseLayer.usp_tblProvinces_SelectRow(ProvinceID, objTblProvinces)
                    If objTblProvinces.Rows.Count > 0 Then
                        ' Despite its name, bRowExist is True when no row was found, and True
                        ' selects the insert branch.
                        bRowExist = False
                        CurrentProvinceCode = objTblProvinces.Rows(0).Item("ProvinceCode")
                    Else
                        bRowExist = True
                    End If

                    Try
                        ' Clearing drops the previous line's row so Rows(0) below is always the
                        ' current line.
                        dtProvince.Clear()
                    Catch ex As Exception

                    End Try

                    dtProvince.Rows.Add()
                    Try
                        dtProvince.Rows(0).Item("ProvinceID") = XWord(0)
                    Catch ex As Exception
                    End Try
                    Try
                        dtProvince.Rows(0).Item("ProvinceName") = XWord(1)
                    Catch ex As Exception
                    End Try
                    Try
                        ' When the third field is missing this column stays DBNull, whereas a
                        ' missing fourth field becomes an empty string.
                        dtProvince.Rows(0).Item("provinceCode") = XWord(2)
                    Catch ex As Exception
                    End Try
                    Try
                        dtProvince.Rows(0).Item("ProvinceName_Farsi") = XWord(3)
                    Catch ex As Exception
                        dtProvince.Rows(0).Item("ProvinceName_Farsi") = ""
                    End Try

                    If bRowExist Then
                        WritetextLogs("Inserting Province " & XWord(1) & "  start ", TextType.INFO)
                        mduMain.DatabaseLayer.usp_tblProvinces_Insert(dtProvince, tmpMessage)
                        ' UCase comes first because Contains is case-sensitive even under Option
                        ' Compare Text, so "error" or "Error" in the returned message also shows
                        ' red.
                        WritetextLogs("Inserting Province " & XWord(1) & tmpMessage, IIf(UCase(tmpMessage).Contains("ERROR"), TextType.ErrorType, TextType.OK))
                        tmpMessage = ""
                        WritetextLogs("Inserting region " & XWord(1) & tmpMessage, IIf(UCase(tmpMessage).Contains("ERROR"), TextType.ErrorType, TextType.OK))
                        mduMain.DatabaseLayer.usp_tblRegion_Insert(dtProvince, tmpMessage)
                    Else
                        WritetextLogs("updating Province " & XWord(1) & "  start ", TextType.INFO)
                        mduMain.DatabaseLayer.usp_tblProvinces_Update(dtProvince, tmpMessage)
                        WritetextLogs("updating Province " & XWord(1) & tmpMessage, IIf(UCase(tmpMessage).Contains("ERROR"), TextType.ErrorType, TextType.OK))
                        tmpMessage = ""
                        ' Both branches pass the same one-row table to the region insert after the
                        ' province call.
                        mduMain.DatabaseLayer.usp_tblRegion_Insert(dtProvince, tmpMessage)
                    End If
                    msg = ""
                End While
            Catch ex As Exception
                WritetextLogs("Reading Province ERROR: " & ex.Message, TextType.ErrorType)
            Finally
                ' When Province.txt can't be opened, sr and readLog stay Nothing, the error is
                ' logged above, and the station pass still runs.
                If sr IsNot Nothing Then Call sr.Close()
                If readLog IsNot Nothing Then Call readLog.Close()
            End Try


            '****************** Read Station List ****************'
            Dim dtStation As New DataTable
            ' Only some columns are filled below; the rest, such as IP, Port and the admin fields,
            ' stay DBNull.
            dtStation.Columns.Add("WMOCode")
            dtStation.Columns.Add("IKAOCode")
            dtStation.Columns.Add("FK_StationTypeID")
            dtStation.Columns.Add("PicAdd")
            dtStation.Columns.Add("StationName")
            dtStation.Columns.Add("Password")
            dtStation.Columns.Add("GPSLongitude")
            dtStation.Columns.Add("GPSLatitude")
            dtStation.Columns.Add("GPSHeight")
            dtStation.Columns.Add("Address")
            dtStation.Columns.Add("PhoneNo")
            dtStation.Columns.Add("CellPhone")

            dtStation.Columns.Add("IP")
            dtStation.Columns.Add("Port")
            dtStation.Columns.Add("AdminName")
            dtStation.Columns.Add("AdminPhone")
            dtStation.Columns.Add("DataFolderAddress")
            dtStation.Columns.Add("XCoordination")
            dtStation.Columns.Add("YCoordination")
            dtStation.Columns.Add("FK_RegionID")
            dtStation.Columns.Add("IsSendingStandardReports")
            dtStation.Columns.Add("FK_TypeOfCommunicationID")
            dtStation.Columns.Add("IsSendingSynopMetar")
            dtStation.Columns.Add("IssendingMetaData")
            dtStation.Columns.Add("IsFirstConfigChanged")
            dtStation.Columns.Add("Comment")
            dtStation.Columns.Add("Active")
            dtStation.Columns.Add("StationID")

            Dim StationWMO As String = ""
            Dim StationID As String = ""
            Dim StationName As String = ""
            ' ProvinceCode is reused here for the province ID read from each station element.
            ProvinceCode = ""
            Dim Longitude As String = ""
            Dim Lat As String = ""
            Dim Height As Int64

            Dim xddoduement As XElement

            Try
                ' A failure here leaves through Exit Sub, but the outer Finally still shows
                ' "Finish".
                xddoduement = XElement.Load(ReadPath)
            Catch ex As Exception
                MsgBox("please select Station-List.xml  at first")
                Exit Sub
            End Try

            Dim elements As IEnumerable(Of XElement)
            ' Each child of the root is one station and each of its children one field. The
            ' variables aren't reset between stations, so a field missing from one station keeps
            ' the previous station's value.
            elements = xddoduement.Elements()
            For Each e In elements
                For Each e1 In e.Elements
                    Dim str = e1.Name.LocalName
                    Select Case str
                        Case "WMOCode"  'StationWMO 
                            Try
                                StationWMO = e1.Value
                                ' An empty WMO code ends the whole import, skipping every later
                                ' station, not just this one.
                                If StationWMO = "" Then
                                    Exit Sub
                                End If
                            Catch ex As Exception
                                Exit Sub
                            End Try

                            WritetextLogs("WMO:" & StationWMO, TextType.INFO)

                        Case "IKAOCode" 'stationID 
                            StationID = e1.Value
                            WritetextLogs("StationID:" & StationID, TextType.INFO)
                        Case "Name" ' StationName
                            StationName = e1.Value
                            WritetextLogs("StationName:" & StationName, TextType.INFO)
                        Case "ProvinceID"
                            'DistrictCode 
                            ProvinceCode = e1.Value
                            WritetextLogs("ProvinceCode:" & ProvinceCode, TextType.INFO)
                        Case "GPSHeight"
                            Try
                                ' The string is converted implicitly to Int64; text that isn't
                                ' numeric, such as an empty value, throws and is stored as 0.
                                Height = e1.Value
                            Catch ex As Exception
                                Height = 0
                            End Try
                            WritetextLogs("Height:" & Height, TextType.INFO)
                        Case "GPSLng"
                            Longitude = (e1.Value)
                            WritetextLogs("Longitude:" & Longitude, TextType.INFO)
                        Case "GPSLat"
                            Lat = (e1.Value)
                            WritetextLogs("Latitude:" & Lat, TextType.INFO)
                        Case "Center"
                    End Select
                Next
                ' Defaults to the insert branch, which also stays chosen if the existence check
                ' throws.
                bRowExist = True
                Try
                    If Not mduMain.DatabaseLayer.IsExistStationWMOCODE(StationWMO) Then

                        bRowExist = True
                    Else
                        WritetextLogs("The station has been declared  before", TextType.INFO)
                        bRowExist = False
                    End If
                Catch ex As Exception

                End Try

                Try
                    dtStation.Rows.Clear()
                Catch ex As Exception

                End Try
                dtStation.Rows.Add()
                dtStation.Rows(0).Item("WMOCode") = StationWMO
                dtStation.Rows(0).Item("IKAOCode") = StationID
                dtStation.Rows(0).Item("FK_StationTypeID") = 1
                dtStation.Rows(0).Item("StationName") = StationName
                ' New rows get fixed defaults: station type 1, inactive, coordinates -1 and "NO
                ' SET" for the picture.
                dtStation.Rows(0).Item("Password") = "1234"
                dtStation.Rows(0).Item("GPSLongitude") = Longitude
                dtStation.Rows(0).Item("GPSLatitude") = Lat
                dtStation.Rows(0).Item("GPSHeight") = Height
                dtStation.Rows(0).Item("FK_RegionID") = 1
                dtStation.Rows(0).Item("FK_TypeOfCommunicationID") = 1
                dtStation.Rows(0).Item("IsFirstConfigChanged") = 0
                dtStation.Rows(0).Item("Comment") = ""
                dtStation.Rows(0).Item("Active") = 0
                dtStation.Rows(0).Item("XCoordination") = -1
                dtStation.Rows(0).Item("YCoordination") = -1
                dtStation.Rows(0).Item("PicAdd") = "NO SET"
                ' If the region lookup throws, RegionCode keeps its default of 0, and that 0
                ' replaces the 1 set above.
                Dim RegionCode As Int64
                Try
                    RegionCode = mduMain.DatabaseLayer.GetRegionCodeBProvinceCode(ProvinceCode)
                Catch ex As Exception

                End Try
                dtStation.Rows(0).Item("FK_RegionID") = RegionCode
                If bRowExist Then


                    WritetextLogs("Inserting Station " & dtStation.Rows(0).Item("StationName") & "  start ", TextType.INFO)

                    Dim ret As Int64
                    Dim stationMsg As String
                    ' The message text decides the colour; the returned number is not used.
                    ret = mduMain.DatabaseLayer.InSertInToTblStation(dtStation, stationMsg)
                    WritetextLogs("Inserting Station " & dtStation.Rows(0).Item("StationName") & stationMsg, IIf(UCase(stationMsg).Contains("ERROR"), TextType.ErrorType, TextType.OK))
                    WritetextLogs(vbNewLine, TextType.INFO)
                    If stationMsg.Contains("Error") Then
                    End If
                Else
                    WritetextLogs("updateing Station " & dtStation.Rows(0).Item("StationName") & "  start ", TextType.INFO)
                    Dim ret As Int64
                    Dim stationMsg As String
                    ' Stations whose WMO code already exists are updated with the same row,
                    ' defaults included.
                    ret = mduMain.DatabaseLayer.updateTblStation(dtStation, stationMsg)
                    WritetextLogs("updateing Station " & dtStation.Rows(0).Item("StationName") & stationMsg, IIf(UCase(stationMsg).Contains("ERROR"), TextType.ErrorType, TextType.OK))
                    WritetextLogs(vbNewLine, TextType.INFO)
                    If stationMsg.Contains("Error") Then
                    End If
                End If

            Next
        Catch ex As Exception
        Finally
            ' Runs on every exit from the outer Try, including the early Exit Sub paths, so
            ' "Finish" appears even when the import stopped early.
            MsgBox("Finish")
        End Try
    End Sub

    Public txttype As TextType

    ''' <summary>
    ''' Picks the station list, stores its path in ReadPath and starts ReadStation on a new thread.
    ''' A new Thread is a foreground thread by default, so the process stays alive until the import
    ''' ends even if the form closes.
    ''' </summary>
    Private Sub btnDione_Click(sender As Object, e As System.EventArgs) Handles btnDione.Click
        OpenFileDialog1.Filter = "XML Documents (*.xml)|*.xml|All Files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 0
        Try
            OpenFileDialog1.InitialDirectory = My.Application.Info.DirectoryPath
        Catch ex As Exception

        End Try

        OpenFileDialog1.ShowDialog()
        Try
            ' An empty file name stops here before any import thread starts.
            If OpenFileDialog1.FileName <> "" Then
                ReadPath = OpenFileDialog1.FileName
            Else
                MsgBox("Please select Station list")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("Please select Station list")
            Exit Sub
        End Try

        Try
            Dim thr As New System.Threading.Thread(AddressOf ReadStation) ' Create Thread and bind to Start Method
            thr.Start() 'Start Thread
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Downloads the station list from the address stored under the registry key and saves it as
    ''' Station-List.xml in the application folder; it doesn't start an import, and btnDione must
    ''' still be used to pick the file.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click

        Try
            Dim xmlfile As New XmlDocument
            xmlfile.XmlResolver = Nothing
            Try
                ' An empty stored address, or an error while reading it, writes the default
                ' service address before loading.
                If GetRegKey("Software\Lordabex\AWS\Config", "ServiceLink") = "" Then
                    SetRegKey("Software\Lordabex\AWS\Config", "ServiceLink", "http://stations.example:8085/WebService.asmx/Stations")
                Else
                End If
            Catch ex As Exception
                SetRegKey("Software\Lordabex\AWS\Config", "ServiceLink", "http://stations.example:8085/WebService.asmx/Stations")
            End Try
            xmlfile.Load(GetRegKey("Software\Lordabex\AWS\Config", "ServiceLink"))
            ' Save overwrites any earlier Station-List.xml in the application folder.
            xmlfile.Save(My.Application.Info.DirectoryPath + "\Station-List.xml")
            MsgBox("Download Station File Finish.")
        Catch ex As Exception
            MsgBox("Download Station File error is ." & ex.Message)
            Exit Sub
        End Try
    End Sub
End Class
