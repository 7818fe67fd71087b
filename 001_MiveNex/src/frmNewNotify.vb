' Lists this station's alarm definitions and adds or deletes them. Load fills three combo boxes
' with names and fills a parallel ID list for each, so a combo's SelectedIndex picks the matching
' ID in its list. btnOk resolves the three IDs, rejects a duplicate, and inserts one row built
' from the form's controls. Each add or delete, even one that fails, reloads the grid through
' FillAlarms. All reads and writes use the shared station code stWmocode.
Option Compare Text

''' <summary>
''' Voice and other alarms of this station: lists the alarm definitions and adds a new one
''' (alarm type, sending way, user, tries, expiry, active) to tblAlarmDefinations.
''' </summary>
Public Class frmNewNotify
    ''' <summary>
    ''' Index n of each list belongs to item n of its combo, so the two must always be filled
    ''' together.
    ''' </summary>
    Dim AlarmTypeID As New List(Of Integer)
    Dim AlarmViaID As New List(Of Integer)
    Dim UserID As New List(Of Long)

    Private Sub frmNewNotify_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim names As New List(Of String)
            DatabaseLayer.GetAlarmType(names, AlarmTypeID)
            cmbAlarmType.Items.AddRange(names.ToArray)
            names = New List(Of String)
            DatabaseLayer.GetAlarmSendingVia(names, AlarmViaID)
            cmbAlarmVia.Items.AddRange(names.ToArray)
            Dim tblUsers As New DataTable
            DatabaseLayer.GetUserAndGroup(tblUsers)
            For i As Integer = 0 To tblUsers.Rows.Count - 1
                ' Rows with a null UserID are skipped before either collection is touched, which
                ' keeps cmbUser and UserID aligned.
                If IsDBNull(tblUsers.Rows(i)("UserID")) Then Continue For
                cmbUser.Items.Add(tblUsers.Rows(i)("UserName").ToString)
                UserID.Add(CLng(tblUsers.Rows(i)("UserID")))
            Next
            If cmbAlarmType.Items.Count > 0 Then cmbAlarmType.SelectedIndex = 0
            If cmbAlarmVia.Items.Count > 0 Then cmbAlarmVia.SelectedIndex = 0
            If cmbUser.Items.Count > 0 Then cmbUser.SelectedIndex = 0
        Catch ex As Exception
            WriteLog("frmNewNotify: " & ex.Message)
        End Try
        ' Runs even if filling the combos failed, so existing alarms still show.
        FillAlarms()
    End Sub

    Private Sub FillAlarms()
        Try
            Dim tblAlarms As New DataTable
            ' Each call binds a new table and replaces the grid's previous rows.
            DatabaseLayer.GetAlarmInfoByWMOCODE(tblAlarms, stWmocode)
            DataGridView1.DataSource = tblAlarms
        Catch ex As Exception
            WriteLog("frmNewNotify: " & ex.Message)
        End Try
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            ' If any selection is missing, the method returns without a message and without
            ' refreshing the grid.
            If cmbAlarmType.SelectedIndex < 0 Or cmbAlarmVia.SelectedIndex < 0 Or cmbUser.SelectedIndex < 0 Then Exit Sub
            ' A duplicate is a match on all four of type, user, station and sending way. Number of
            ' tries, expiry and active state are not compared.
            If DatabaseLayer.ISAlarmExist(AlarmTypeID(cmbAlarmType.SelectedIndex), UserID(cmbUser.SelectedIndex), stWmocode, AlarmViaID(cmbAlarmVia.SelectedIndex)) Then
                MsgBox(GetMsgByCode_Lang("_0054", GetRegKey("Software\Lordabex\AWS\Config", "language")), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            Dim tblAlarm As New DataTable
            tblAlarm.Columns.Add("FK_AlarmTypeID")
            tblAlarm.Columns.Add("WMOCode")
            tblAlarm.Columns.Add("FK_AlarmViaID")
            tblAlarm.Columns.Add("Fk_UserID")
            tblAlarm.Columns.Add("MaximonTryCounter")
            tblAlarm.Columns.Add("ExpireTime")
            tblAlarm.Columns.Add("Active")
            tblAlarm.Columns.Add("Language")
            ' Values fill the columns by position, so their order must match the Columns.Add calls
            ' above. Language stores the current registry setting.
            tblAlarm.Rows.Add(AlarmTypeID(cmbAlarmType.SelectedIndex), stWmocode, AlarmViaID(cmbAlarmVia.SelectedIndex), _
                              UserID(cmbUser.SelectedIndex), CInt(numTry.Value), CInt(numExpire.Value), chkActive.Checked, _
                              GetRegKey("Software\Lordabex\AWS\Config", "language"))
            DatabaseLayer.InsertIntotblAlarmDefination(tblAlarm)
        Catch ex As Exception
            WriteLog("frmNewNotify: " & ex.Message)
        End Try
        FillAlarms()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If DataGridView1.CurrentRow Is Nothing Then Exit Sub
            ' Needs an AlarmDefinationID column in the bound table. The delete runs at once, with
            ' no confirmation.
            DatabaseLayer.DeleteAlarmDefinatins(CLng(DataGridView1.CurrentRow.Cells("AlarmDefinationID").Value))
        Catch ex As Exception
            WriteLog("frmNewNotify: " & ex.Message)
        End Try
        FillAlarms()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
