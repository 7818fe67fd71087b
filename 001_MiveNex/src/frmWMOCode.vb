' Lets the user pick which station this install acts as, shows that station's details, and saves
' the settings. Load restores the language and saved values from the Config registry key. It fills
' the WMO code combo from the station tables and the station-type combo from the database, then
' calls cboWMOCOde_SelectedIndexChanged, which puts the selected station's and province's data
' into labels and two UC_Details panels. btnOK writes the form's values back to the registry,
' updates the station in the database, copies its row into shared st variables, writes fixed-width
' station and user text files under LoggingPath, and closes the form. Option Compare Text makes
' every string comparison here ignore case, including the checks against "English".
Option Compare Text
Imports System.IO
Public Class frmWMOCode

    ''' <summary>
    ''' Every station row, filled in Load; only used there to test for an active station and to list
    ''' codes when none is active.
    ''' </summary>
    Dim tblstationsss As New DataTable
    ''' <summary>
    ''' Active stations; only its first row is used, and only when tblstationsss has an active row.
    ''' </summary>
    Dim tblActive As New DataTable
    ''' <summary>
    ''' Province, code and region of the selected station; refilled on each selection change and
    ''' read only from its first row.
    ''' </summary>
    Dim tblprovince As New DataTable
    Private Sub frmWMOCODE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Runs before anything reads cmbActiveTime, because setToEnglish and setToFarsi are
            ' what add its three items. Any other saved value, including an empty one, gives
            ' Farsi.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If

        Catch ex As Exception

        End Try
        Try
            ' Clears the combo so a second Load does not keep old codes.
            Me.cboWMOCOde.Items.Clear()
        Catch ex As Exception

        End Try
        Try


            Call DatabaseLayer.tblStations_SelectAll(tblstationsss)

            Dim find As Boolean = False
            ' Stops at the first row whose Active text converts to True. If a value does not
            ' convert to Boolean, the exception skips the rest of this block and the combo stays
            ' empty.
            For i As Integer = 0 To tblstationsss.Rows.Count - 1
                If tblstationsss.Rows(i).Item("Active").ToString Then
                    find = True
                    Exit For
                End If
            Next

            ' With any active station, the combo holds only the first active code, so the user
            ' cannot pick another. Otherwise every station's code is listed in table order.
            If find Then
                Call DatabaseLayer.usp_tblStations_SelectAll_Active(tblActive)
                cboWMOCOde.Items.Add(tblActive.Rows(0).Item("WMOCode"))
                ' Setting SelectedIndex raises SelectedIndexChanged, which fills lblstationname
                ' and lbllICAOCode before the registry writes below read them. An empty table
                ' makes this line throw, and the empty Catch leaves nothing selected.
                cboWMOCOde.SelectedIndex = 0
            Else
                For i As Integer = 0 To tblstationsss.Rows.Count - 1
                    cboWMOCOde.Items.Add(tblstationsss.Rows(i).Item("WMOCode").ToString)
                Next
                ' Same event path as the active case; zero stations throws here and is swallowed.
                cboWMOCOde.SelectedIndex = 0
            End If
        Catch ex As Exception

        End Try
        Try
            ' An empty or unreadable AboveHeight falls back to 1500, which the implicit conversion
            ' shows as the text "1500".
            If GetRegKey("Software\Lordabex\AWS\Config", "AboveHeight") = "" Then
                txtAboveHeight.Text = 1500
            Else
                txtAboveHeight.Text = GetRegKey("Software\Lordabex\AWS\Config", "AboveHeight")
            End If
        Catch ex As Exception
            txtAboveHeight.Text = 1500
        End Try
        Try
            ' These three values are shown as stored, and an empty key gives an empty box. A
            ' registry failure is the only error in Load that is shown to the user rather than
            ' swallowed.
            txtTasht.Text = GetRegKey("Software\Lordabex\AWS\Config", "TashtType")
            txtWind.Text = GetRegKey("Software\Lordabex\AWS\Config", "Windunit")
            txtGMT.Text = GetRegKey("Software\Lordabex\AWS\Config", "GMT")
        Catch ex As Exception
            MsgBox("Registery :" & ex.Message)
        End Try
        Try
            ' Written during Load itself, so the selected station's ICAO code, name and WMO code
            ' stay saved even if the user then presses Cancel.
            SetRegKey("Software\Lordabex\AWS\Config", "IKAOID", lbllICAOCode.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "StationName", lblstationname.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "WMOCode", cboWMOCOde.SelectedItem)
        Catch ex As Exception

        End Try
        Try
            ' Both keys are always read because And does not short-circuit. The heights are
            ' restored only when both are non-empty, and the handler call at the end of Load sets
            ' both boxes again from the database.
            If GetRegKey("Software\Lordabex\AWS\Config", "Ht1") <> "" And GetRegKey("Software\Lordabex\AWS\Config", "Ht2") <> "" Then
                lblHeight.Text = GetRegKey("Software\Lordabex\AWS\Config", "Ht1")
                txtHeightJive.Text = GetRegKey("Software\Lordabex\AWS\Config", "Ht2")

            End If
        Catch ex As Exception

        End Try
        Try
            ' The saved text must equal one of the three localized items added by setToEnglish or
            ' setToFarsi. A value saved under the other language matches nothing, and the combo
            ' keeps its current selection.
            cmbActiveTime.SelectedItem = GetRegKey("Software\Lordabex\AWS\Config", "StationTime")
        Catch ex As Exception

        End Try

        'stationtype
        Try
            Try
                cmbostationtype.Items.Clear()

            Catch ex As Exception

            End Try
            Dim tblstyp As String() = Nothing
            Dim tblstypid As Integer() = Nothing
            ' Fills the name and id arrays; only the names are used here. If the names array is
            ' still Nothing afterwards, Count throws and the Catch below logs it.
            DatabaseLayer.GetStationsType(tblstyp, tblstypid)

            For i As Integer = 0 To tblstyp.Count - 1
                cmbostationtype.Items.Add(tblstyp(i))
            Next
            ' With no saved type, the first type from the database is selected.
            If GetRegKey("Software\Lordabex\AWS\Config", "StationType") = "" Then
                cmbostationtype.SelectedIndex = 0
            Else
                cmbostationtype.SelectedItem = GetRegKey("Software\Lordabex\AWS\Config", "StationType")
            End If

            ' The label shows the saved type, not the combo's current selection, so it is empty
            ' until OK has been pressed once.
            lbllStationType.Text = GetRegKey("Software\Lordabex\AWS\Config", "StationType")
            ' Called again so the details panels pick up the station type set on the line above.
            ' The earlier call from setting SelectedIndex ran while the label was still empty.
            cboWMOCOde_SelectedIndexChanged(sender, e)

        Catch ex As Exception
            ' Only this block logs its failures; the other blocks in Load ignore theirs.
            WriteLog("error for stationtype fill :" + ex.Message)
        End Try


    End Sub


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without saving, but the keys already written in Load remain.
        Me.Close()
    End Sub


    ''' <summary>
    ''' Saves in a fixed order: registry values, the database update, the shared station variables,
    ''' the two exports, then Close. Each step has its own Try, so a failure in one step does not
    ''' stop the later ones.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim tblStationList As New DataTable

        Try

            ' If either write throws, the Catch writes Ht1 again on its own.
            SetRegKey("Software\Lordabex\AWS\Config", "Ht1", lblHeight.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "Ht2", txtHeightJive.Text)

        Catch ex As Exception
            SetRegKey("Software\Lordabex\AWS\Config", "Ht1", lblHeight.Text)
        End Try
        Try
            SetRegKey("Software\Lordabex\AWS\Config", "TashtType", txtTasht.Text)
            ' With no time selected, ToString throws and Windunit and GMT are not saved; a message
            ' box reports it.
            SetRegKey("Software\Lordabex\AWS\Config", "StationTime", cmbActiveTime.SelectedItem.ToString)
            SetRegKey("Software\Lordabex\AWS\Config", "Windunit", txtWind.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "GMT", txtGMT.Text)
        Catch ex As Exception
            MsgBox("Registery :" & ex.Message)
        End Try
        Try
            ' The province code from lblProvinceCode is saved under the ServerIcaocode key.
            SetRegKey("Software\Lordabex\AWS\Config", "ServerIcaocode", lblProvinceCode.Text)
            SetRegKey("Software\Lordabex\AWS\Config", "ProvinceName", lblProvince.Text)

        Catch ex As Exception

        End Try
        Try
            SetRegKey("Software\Lordabex\AWS\Config", "AboveHeight", txtAboveHeight.Text)

        Catch ex As Exception

        End Try
        Try
            ' Sends the selected WMO code and the image path box to the database. The success
            ' message code _0053 is looked up in the saved language and shown only when this call
            ' did not throw.
            DatabaseLayer.usp_tblStations_Update_active(cboWMOCOde.SelectedItem.ToString, txtImgPath.Text)
            MsgBox(GetMsgByCode_Lang("_0053", GetRegKey("Software\Lordabex\AWS\Config", "language")))
        Catch ex As Exception
            MsgBox("can not do it successfully")
        End Try
        Dim StInfo As New DataTable
        Try

            ' Loads the selected station again to fill the st variables used by the rest of this
            ' method. With no row, Rows.Item(0) throws and every variable not yet assigned keeps
            ' its previous value.
            DatabaseLayer.GetStationInfo_Load(StInfo, cboWMOCOde.SelectedItem.ToString)
            stName = StInfo.Rows.Item(0)("StationName")
            stWmocode = StInfo.Rows.Item(0)("WMOCode")
            ' The WMO code is also copied into mduMain in AWS_DialUp_Service, so that module sees
            ' the new station.
            AWS_DialUp_Service.mduMain.stWmocode = stWmocode
            stIKoCode = StInfo.Rows.Item(0)("IKAOCode")
            stLongtude = StInfo.Rows.Item(0)("GPSLongitude")
            stLattittude = StInfo.Rows.Item(0)("GPSLatitude")
            stHeight = StInfo.Rows.Item(0)("GPSHeight")
            stType = StInfo.Rows.Item(0)("StationTypeName")
        Catch ex As Exception

        End Try
        Try
            ' Replaces the GPSHeight just read: checked uses the typed value from txtHeightJive,
            ' unchecked uses lblHeight, which shows the database height.
            If (chbxDasti.Checked) Then
                stHeight = txtHeightJive.Text
            Else
                stHeight = lblHeight.Text
            End If

        Catch ex As Exception

        End Try

        Try
            ' These values come from the database row, not from the labels, so they override what
            ' Load wrote earlier. If the row could not be read, the old st values are written
            ' instead.
            SetRegKey("Software\Lordabex\AWS\Config", "WMOCode", stWmocode)
            SetRegKey("Software\Lordabex\AWS\Config", "StationName", stName)
            SetRegKey("Software\Lordabex\AWS\Config", "IKAOID", stIKoCode)

        Catch ex As Exception

        End Try
        Try
            ' Saves the combo's current type, which Load later shows in lbllStationType.
            SetRegKey("Software\Lordabex\AWS\Config", "StationType", cmbostationtype.SelectedItem.ToString)
        Catch ex As Exception

        End Try

        ' LoggingPath is joined to the file name with no separator, so the saved path must end
        ' with one. FileMode.Create overwrites an existing file. A failure to open the file is
        ' logged, and the steps below still run.
        Dim STraet As FileStream = Nothing
        ' The file name carries the WMO code, so each station's export has its own file.
        Dim STwriter As StreamWriter = Nothing
        Try
            STraet = New FileStream(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigStation_" & stWmocode & ".txt", FileMode.Create, _
                       FileAccess.Write, _
                       FileShare.ReadWrite)
            STwriter = New StreamWriter(STraet)

            Try

                ' Every column name is padded to 50 characters. For example, "WMOCode" has 7
                ' characters and gets Space(43), so the next name starts at column 50.
                STwriter.WriteLine(("WMOCode" +
                             Space(50 - "WMOCode".Length) +
                "IKAOCode" + Space(50 - "IKAOCode".Length) +
                                     "StationName" + Space(50 - "StationName".Length) +
                                     "Password" + Space(50 - "Password".Length) +
                                     "GPSLongitude" + Space(50 - "GPSLongitude".Length) +
                                     "GPSLatitude" + Space(50 - "GPSLatitude".Length) +
                                     "GPSHeight" + Space(50 - "GPSHeight".Length) +
                                     "Address" + Space(50 - "Address".Length) +
                                     "PhoneNo" + Space(50 - "PhoneNo".Length) +
                                     "CellPhone" + Space(50 - "CellPhone".Length) +
                                     "IP" + Space(50 - "IP".Length) +
                                     "Port" + Space(50 - "Port".Length) +
                                     "AdminName" + Space(50 - "AdminName".Length) +
                                     "AdminPhone" + Space(50 - "AdminPhone".Length) +
                                     "DataFolderAddress" + Space(50 - "DataFolderAddress".Length) +
                                     "XCoordination" + Space(50 - "XCoordination".Length) +
                                     "YCoordination" + Space(50 - "YCoordination".Length) +
                                     "FK_TypeOfCommunicationID" +
                     Space(50 - "FK_TypeOfCommunicationID".Length) +
                                     "IsSendingStandardReports" +
                    Space(50 - "IsSendingStandardReports".Length) +
                                     "IssendingMetaData" + Space(50 - "IssendingMetaData".Length) +
                                     "IsFirstConfigChanged" +
                                     Space(50 - "IsFirstConfigChanged".Length) +
                                     "Comment" + Space(50 - "Comment".Length) +
                                     "PicAdd" + Space(50 - "PicAdd".Length) +
                                     "FK_StationTypeID" + Space(50 - "FK_StationTypeID".Length) +
                                    "Active" + Space(50 - "Active".Length) +
                                     "ProvinceName" + Space(50 - "ProvinceName".Length) +
                                     "ProvinceCode" + Space(50 - "ProvinceCode".Length) +
                                     "RegionName" + Space(50 - "RegionName".Length)))


                Try
                    ' Only row 0 of StInfo is written after this call, so the file holds one
                    ' header line and one data line.
                    DatabaseLayer.usp_tblStations_Select_withRegion(StInfo)
                    ' Each value is padded the same way as its header. A value longer than 50
                    ' characters makes Space get a negative count, which throws; the Catch logs
                    ' "Export to text file1", and the data line is not written.
                    STwriter.WriteLine((StInfo.Rows.Item(0)("WMOCode") &
                                        Space(50 - StInfo.Rows.Item(0)("WMOCode").ToString.Length) &
                                         StInfo.Rows.Item(0)("IKAOCode") &
                                         Space(50 - StInfo.Rows.Item(0)("IKAOCode").ToString.Length) &
                                        StInfo.Rows.Item(0)("StationName").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("StationName").ToString.Length) &
                                        StInfo.Rows.Item(0)("Password").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("Password").ToString.Length) &
                                        StInfo.Rows.Item(0)("GPSLongitude").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("GPSLongitude").ToString.Length) &
                                        StInfo.Rows.Item(0)("GPSLatitude").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("GPSLatitude").ToString.Length) &
                                        StInfo.Rows.Item(0)("GPSHeight").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("GPSHeight").ToString.Length) &
                                        StInfo.Rows.Item(0)("Address").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("Address").ToString.Length) &
                                        StInfo.Rows.Item(0)("PhoneNo").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("PhoneNo").ToString.Length) &
                                        StInfo.Rows.Item(0)("CellPhone").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("CellPhone").ToString.Length) &
                                        StInfo.Rows.Item(0)("IP").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("IP").ToString.Length) &
                                        StInfo.Rows.Item(0)("Port").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("Port").ToString.Length) &
                                        StInfo.Rows.Item(0)("AdminName").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("AdminName").ToString.Length) &
                                        StInfo.Rows.Item(0)("AdminPhone").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("AdminPhone").ToString.Length) &
                                        StInfo.Rows.Item(0)("DataFolderAddress").ToString &
                                         Space(50 -
                                               StInfo.Rows.Item(0)("DataFolderAddress").ToString.Length) &
                                        StInfo.Rows.Item(0)("XCoordination").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("XCoordination").ToString.Length) &
                                        StInfo.Rows.Item(0)("YCoordination").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("YCoordination").ToString.Length) &
                                        StInfo.Rows.Item(0)("FK_TypeOfCommunicationID").ToString &
                                         Space(50 -
                                               StInfo.Rows.Item(0)("FK_TypeOfCommunicationID").ToString.Length) &
                                        StInfo.Rows.Item(0)("IsSendingStandardReports").ToString &
                                         Space(50 -
                                               StInfo.Rows.Item(0)("IsSendingStandardReports").ToString.Length) &
                                        StInfo.Rows.Item(0)("IssendingMetaData").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("IssendingMetaData").ToString.Length) &
                                         StInfo.Rows.Item(0)("IsFirstConfigChanged").ToString &
                                         Space(50 -
                                               StInfo.Rows.Item(0)("IsFirstConfigChanged").ToString.Length) &
                                        StInfo.Rows.Item(0)("Comment").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("Comment").ToString.Length) &
                                        StInfo.Rows.Item(0)("PicAdd").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("PicAdd").ToString.Length) &
                                        StInfo.Rows.Item(0)("FK_StationTypeID").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("FK_StationTypeID").ToString.Length) &
                                         StInfo.Rows.Item(0)("Active").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("Active").ToString.Length) &
                                         StInfo.Rows.Item(0)("ProvinceName").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("ProvinceName").ToString.Length) &
                                         StInfo.Rows.Item(0)("ProvinceCode").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("ProvinceCode").ToString.Length) &
                                        StInfo.Rows.Item(0)("RegionName").ToString &
                                         Space(50 - StInfo.Rows.Item(0)("RegionName").ToString.Length)))


                    ' Closing the writer also closes STraet. When a line fails, the Finally below
                    ' closes them instead.
                    STwriter.Flush()
                    STwriter.Close()
                    STraet.Dispose()

                Catch ex As Exception
                    WriteLog(" Export to text file1" & ex.Message)
                End Try
            Catch ex As Exception
                WriteLog(" Export to text file2" & ex.Message)
            End Try


        Catch ex As Exception
            WriteLog(" Export to text file3" & ex.Message)
        Finally
            ' After a normal run, Close and Dispose are called a second time; both may be repeated
            ' on these stream types without throwing.
            If STwriter IsNot Nothing Then STwriter.Close()
            If STraet IsNot Nothing Then STraet.Dispose()
        End Try
        Dim tblSts As New DataTable
        Try
            ' Users whose UserID text is shorter than three characters are passed to
            ' UpdateIntotblUser_FirstTime. For example, ID 7 ("7", one character) is passed, and
            ' ID 125 is not.
            Call DatabaseLayer.usp_tbluser_Select(tblSts)
            For i As Integer = 0 To tblSts.Rows.Count - 1
                If tblSts.Rows(i).Item("UserID").ToString.Length < 3 Then
                    Call DatabaseLayer.UpdateIntotblUser_FirstTime(tblSts.Rows(i).Item("UserID"))
                End If
            Next
            Try
                WriteLog(";;;;;;;;;;;;;;;;;;;;;;;;;;")
                ' Selects the users again after the updates and logs every UserID between two
                ' separator lines. Any failure here is ignored.
                DatabaseLayer.usp_tbluser_Select(tblSts)
                For i As Integer = 0 To tblSts.Rows.Count - 1
                    WriteLog("UpdateIntotblUser_FirstTime : " & tblSts.Rows(i).Item("UserID"))
                Next
                WriteLog(";;;;;;;;;;;;;;;;;;;;;;;;;;")
            Catch ex As Exception

            End Try


        Catch ex As Exception
            WriteLog("UpdateIntotblUser_FirstTime : " & ex.Message)
        End Try

        Dim traet As FileStream = Nothing
        Dim writer As StreamWriter = Nothing

        Try
            ' Goes to the same LoggingPath folder as the station file, so the same
            ' trailing-separator rule applies, and an existing file is overwritten.
            traet = New FileStream(GetRegKey("Software\Lordabex\AWS\Config", "LoggingPath") & "ConfigUsers_" & stWmocode & ".txt", FileMode.Create, _
                        FileAccess.Write, _
                        FileShare.ReadWrite)
            writer = New StreamWriter(traet)
            ' Columns here are 30 characters wide. For example, "UserWelcomeMessage" has 18
            ' characters and gets Space(12).
            writer.WriteLine(("WMOCode" +
                                        Space(30 - "WMOCode".Length) +
                                        "UserID" + Space(30 - "UserID".Length) +
                                        "UserName" + Space(30 - "UserName".Length) +
                                        "UserPassword" + Space(30 - "UserPassword".Length) +
                                        "UserEmail" + Space(30 - "UserEmail".Length) +
                                        "UserMobile" + Space(30 - "UserMobile".Length) +
                                        "UserTel" + Space(30 - "UserTel".Length) +
                                        "UserIP" + Space(30 - "UserIP".Length) +
                                        "UserPort" + Space(30 - "UserPort".Length) +
                                        "UserOnline" + Space(30 - "UserOnline".Length) +
                                        "UserWelcomeMessage" +
                                        Space(30 - "UserWelcomeMessage".Length) +
                                        "IsAdmin" + Space(30 - "IsAdmin".Length)))

            Try
                DatabaseLayer.usp_tbluser_Select(tblSts)
                ' Writes one line per user. A value longer than 30 characters makes Space throw,
                ' and the empty Catch ends the export without logging. The Finally's Close still
                ' flushes the lines already written.
                For i As Integer = 0 To tblSts.Rows.Count - 1
                    ' Every user row starts with the station's WMO code, so users exported for
                    ' different stations can be told apart. The password column is left blank:
                    ' passwords are not written to this file.
                    writer.WriteLine((stWmocode & Space(30 - stWmocode.ToString.Length) &
                                      tblSts.Rows(i).Item("UserID") &
                                      Space(30 - tblSts.Rows(i).Item("UserID").ToString.Length) &
                                      tblSts.Rows(i).Item("UserName").ToString &
                                      Space(30 -
                                            tblSts.Rows(i).Item("UserName").ToString.Length) &
                                      Space(30) &
                                      tblSts.Rows(i).Item("UserEmail").ToString &
                                      Space(30 -
                                            tblSts.Rows(i).Item("UserEmail").ToString.Length) &
                                      tblSts.Rows(i).Item("UserMobile").ToString &
                                      Space(30 - tblSts.Rows(i).Item("UserMobile").ToString.Length) &
                                      tblSts.Rows(i).Item("UserTel").ToString &
                                      Space(30 - tblSts.Rows(i).Item("UserTel").ToString.Length) &
                                      tblSts.Rows(i).Item("UserIP").ToString &
                                      Space(30 - tblSts.Rows(i).Item("UserIP").ToString.Length) &
                                      tblSts.Rows(i).Item("UserPort").ToString &
                                      Space(30 - tblSts.Rows(i).Item("UserPort").ToString.Length) &
                                      tblSts.Rows(i).Item("UserOnline").ToString &
                                      Space(30 - tblSts.Rows(i).Item("UserOnline").ToString.Length) &
                                      tblSts.Rows(i).Item("UserWelcomeMessage").ToString &
                                      Space(30 -
                                            tblSts.Rows(i).Item("UserWelcomeMessage").ToString.Length) &
                                      tblSts.Rows(i).Item("IsAdmin").ToString &
                                      Space(30 - tblSts.Rows(i).Item("IsAdmin").ToString.Length)))

                Next


                writer.Flush()
                writer.Close()
                traet.Dispose()
            Catch ex As Exception

            End Try

        Catch ex As Exception

        Finally
            If writer IsNot Nothing Then writer.Close()
            If traet IsNot Nothing Then traet.Dispose()
        End Try

        ' Closes even when the database update or the exports failed, including a failed
        ' FileStream open.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Fills the labels from the selected station and its province, then rebuilds both detail
    ''' panels from those labels. The panels therefore show the previous text for any lookup that
    ''' failed.
    ''' </summary>
    Private Sub cboWMOCOde_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cboWMOCOde.SelectedIndexChanged
        Dim tblStations As New DataTable

        Try

            ' With nothing selected, ToString throws, and the labels keep their old text.
            Call DatabaseLayer.GetStationInfo_Load(tblStations, cboWMOCOde.SelectedItem.ToString)
            lblstationname.Text = tblStations.Rows(0)("StationName")
            lbllICAOCode.Text = tblStations.Rows(0)("IKAOCode")
            lblLong.Text = tblStations.Rows(0)("GPSLongitude")
            lblLat.Text = tblStations.Rows(0)("GPSLatitude")
            lblHeight.Text = tblStations.Rows(0)("GPSHeight")
        Catch ex As Exception

        End Try

            Try
                ' tblprovince is a form field, so each selection refills the same table.
                DatabaseLayer.usp_Get_Province_By_WMOCode(tblprovince, cboWMOCOde.SelectedItem.ToString)
                lblProvince.Text = tblprovince.Rows(0)("ProvinceName").ToString
                lblProvinceCode.Text = tblprovince.Rows(0)("ProvinceCode").ToString
                llblRegion.Text = tblprovince.Rows(0)("RegionName").ToString
            Catch ex As Exception

            End Try

            ' The language is read again on each selection rather than kept from Load.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                Try
                    ' Panels are cleared before adding, so repeated selections do not stack
                    ' duplicate rows.
                    Me.UC_Details2.Clear()
                Catch ex As Exception

                End Try
                Try
                    With Me.UC_Details2
                        .AddDetail(New UC_Details.CLS_Detail With {.Value = "Latitude", .Title = lblLat.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        .AddDetail(New UC_Details.CLS_Detail With {.Value = "Longitude", .Title = lblLong.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        .AddDetail(New UC_Details.CLS_Detail With {.Value = "Altitude ", .Title = lblHeight.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        .AddDetail(New UC_Details.CLS_Detail With {.Value = "Station Type", .Title = lbllStationType.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                    End With
                Catch ex As Exception

                End Try
                Try
                    Me.UC_Details1.Clear()
                Catch ex As Exception

                End Try

                Try
                    With Me.UC_Details1
                        .AddDetail(New UC_Details.CLS_Detail With {.Value = "Station Name", .Title = lblstationname.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        .AddDetail(New UC_Details.CLS_Detail With {.Value = "ICAO Indicator", .Title = lbllICAOCode.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        .AddDetail(New UC_Details.CLS_Detail With {.Value = "Province Name", .Title = lblProvince.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        .AddDetail(New UC_Details.CLS_Detail With {.Value = "Province Code", .Title = lblProvinceCode.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        .AddDetail(New UC_Details.CLS_Detail With {.Value = "Region Name", .Title = llblRegion.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                    End With
                Catch ex As Exception

                End Try

        Else
                ' The Farsi branch uses one Try for both panels, so a failure in UC_Details2 also
                ' skips UC_Details1.
                Try
                    Try
                        Me.UC_Details2.Clear()
                    Catch ex As Exception

                    End Try
                    With Me.UC_Details2
                        .AddDetail(New UC_Details.CLS_Detail With {.Title = "عرض", .Value = lblLat.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        .AddDetail(New UC_Details.CLS_Detail With {.Title = "طول", .Value = lblLong.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        .AddDetail(New UC_Details.CLS_Detail With {.Title = "ارتفاع", .Value = lblHeight.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        .AddDetail(New UC_Details.CLS_Detail With {.Title = "نوع ایستگاه", .Value = lbllStationType.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                    End With

                    Try
                        Me.UC_Details1.Clear()
                    Catch ex As Exception

                    End Try

                    With Me.UC_Details1
                        .AddDetail(New UC_Details.CLS_Detail With {.Title = "نام ایستگاه", .Value = lblstationname.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        .AddDetail(New UC_Details.CLS_Detail With {.Title = "شناسه ایستگاه", .Value = lbllICAOCode.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        .AddDetail(New UC_Details.CLS_Detail With {.Title = "نام استان", .Value = lblProvince.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        .AddDetail(New UC_Details.CLS_Detail With {.Title = "استان شناسه", .Value = lblProvinceCode.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                        .AddDetail(New UC_Details.CLS_Detail With {.Title = "منطقه", .Value = llblRegion.Text, .Font = New Font("tahoma", 9), .SplitLine = 0.46, .TitleForeColor = Brushes.Black, .BorderRoundness = 1})
                    End With

                Catch ex As Exception

                End Try
        End If

        ' Reuses tblStations from the top of this handler. If that load failed, Rows(0) throws and
        ' both height fields keep their previous values.
        Try
            ' lblHeight always shows the database height. txtHeightJive gets the saved Ht2 when
            ' chbxDasti is checked, and the database height otherwise.
            If (chbxDasti.Checked) Then
                lblHeight.Text = tblStations.Rows(0)("GPSHeight")
                txtHeightJive.Text = GetRegKey("Software\Lordabex\AWS\Config", "Ht2")
            Else
                lblHeight.Text = tblStations.Rows(0)("GPSHeight")
                txtHeightJive.Text = tblStations.Rows(0)("GPSHeight")
            End If

        Catch ex As Exception

        End Try


    End Sub


    Private Sub btnWind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWind.Click
        ' Opens as a modal dialog, so this form waits until it closes.
        frmIw4Station.ShowDialog()
    End Sub

    Private Sub btnTasht_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTasht.Click
        ' Modal like the wind dialog.
        frmtasht.ShowDialog()
    End Sub
    ''' <summary>
    ''' Sets the English captions from RsrcFrmWmocodeEng. A failure before the combo block skips
    ''' every later caption and leaves cmbActiveTime without items.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Label2.Text = My.Resources.RsrcFrmWmocodeEng.Label2
            Me.Text = My.Resources.RsrcFrmWmocodeEng.text


            GroupBox2.Text = My.Resources.RsrcFrmWmocodeEng.GroupBox2

            Label8.Text = My.Resources.RsrcFrmWmocodeEng.Label8
            Label6.Text = My.Resources.RsrcFrmWmocodeEng.Label6
            Label28.Text = My.Resources.RsrcFrmWmocodeEng.Label28
            Label11.Text = My.Resources.RsrcFrmWmocodeEng.Label11
            Label16.Text = My.Resources.RsrcFrmWmocodeEng.Label16

            btnOK.Text = My.Resources.RsrcFrmWmocodeEng.btnOK
            btnCancel.Text = My.Resources.RsrcFrmWmocodeEng.btncancel

            Label12.Text = My.Resources.RsrcFrmWmocodeEng.Label12
            chbxDasti.Text = My.Resources.RsrcFrmWmocodeEng.chbxDasti

            Label27.Text = My.Resources.RsrcFrmWmocodeEng.Label27

            Label10.Text = My.Resources.RsrcFrmWmocodeEng.Label10
            Label13.Text = My.Resources.RsrcFrmWmocodeEng.Label13

            Try
                ' The items are cleared first, so calling this again does not duplicate the three
                ' entries.
                Me.cmbActiveTime.Items.Clear()
                cmbActiveTime.Items.Add(My.Resources.RsrcFrmWmocodeEng.cmbActiveTime0)
                cmbActiveTime.Items.Add(My.Resources.RsrcFrmWmocodeEng.cmbActiveTime1)
                cmbActiveTime.Items.Add(My.Resources.RsrcFrmWmocodeEng.cmbActiveTime2)
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Mirrors setToEnglish with RsrcFrmWmocodeFarsi, setting the same controls in the same order;
    ''' a failure before the combo block likewise leaves cmbActiveTime without items.
    ''' </summary>
    Private Sub setToFarsi()
        Try
            Label2.Text = My.Resources.RsrcFrmWmocodeFarsi.Label2
            Me.Text = My.Resources.RsrcFrmWmocodeFarsi.text


            GroupBox2.Text = My.Resources.RsrcFrmWmocodeFarsi.GroupBox2

            Label8.Text = My.Resources.RsrcFrmWmocodeFarsi.Label8
            Label6.Text = My.Resources.RsrcFrmWmocodeFarsi.Label6
            Label28.Text = My.Resources.RsrcFrmWmocodeFarsi.Label28
            Label11.Text = My.Resources.RsrcFrmWmocodeFarsi.Label11
            Label16.Text = My.Resources.RsrcFrmWmocodeFarsi.Label16

            btnOK.Text = My.Resources.RsrcFrmWmocodeFarsi.btnOK
            btnCancel.Text = My.Resources.RsrcFrmWmocodeFarsi.btncancel

            Label12.Text = My.Resources.RsrcFrmWmocodeFarsi.Label12
            chbxDasti.Text = My.Resources.RsrcFrmWmocodeFarsi.chbxDasti

            Label27.Text = My.Resources.RsrcFrmWmocodeFarsi.Label27

            Label10.Text = My.Resources.RsrcFrmWmocodeFarsi.Label10
            Label13.Text = My.Resources.RsrcFrmWmocodeFarsi.Label13

            Try
                ' Same three-item rebuild as the English version, so a saved StationTime can only
                ' match items of one language.
                Me.cmbActiveTime.Items.Clear()
                cmbActiveTime.Items.Add(My.Resources.RsrcFrmWmocodeFarsi.cmbActiveTime0)
                cmbActiveTime.Items.Add(My.Resources.RsrcFrmWmocodeFarsi.cmbActiveTime1)
                cmbActiveTime.Items.Add(My.Resources.RsrcFrmWmocodeFarsi.cmbActiveTime2)
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try
    End Sub

    Private Sub lblHeight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblHeight.Click
        Try
            ' Copies the database height shown in the label into the manual height box.
            txtHeightJive.Text = lblHeight.Text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Opened with Show, not ShowDialog, so this form stays usable while it is open. Province
        ' labels update only on the next station selection.
        frmInsertProvince.Show()
    End Sub

    Private Sub btnImageBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImageBrowse.Click
        ' Only an OK result puts the chosen file into the path box.
        If CD.ShowDialog() = DialogResult.OK Then
            ' The chosen file's path is sent to the database only when OK is pressed.
            txtImgPath.Text = CD.FileName
        End If
    End Sub
End Class
