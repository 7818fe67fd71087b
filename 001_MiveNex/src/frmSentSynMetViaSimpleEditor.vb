' Lets a user look up stored report messages by report type, user and time range, lists them in a
' grid, and copies one row's first-column text into a text box when that row is clicked. On load
' it sets English or Farsi captions from a registry value, then fills the user combo box from the
' user table. Button6 turns the two pickers into timestamps and runs one database query per
' checked report type. Every query writes into the shared tblSensors_Main_Ref table, and the grid
' is rebound to it each time, so the last query to run decides what is shown. The seven
' report-type checkboxes uncheck one another, chbxAll disables the user combo, and chbxAllReport
' disables the type checkboxes.
Option Compare Text

Imports Microsoft.Office.Interop

Public Class frmSentSynMetViaSimpleEditor
    Dim worksheet As Excel._Worksheet
    ''' <summary>
    ''' This one table serves two jobs: the user list on load and every query result later. Load
    ''' reads rows from it right after the user select, so that call is expected to leave it filled.
    ''' After a search the grid stays bound to this same object.
    ''' </summary>
    Dim tblSensors_Main_Ref As DataTable
    Dim tblAuto As DataTable


    ''' <summary>
    ''' Language and users sit in separate Try blocks, so a failed registry read does not stop the
    ''' user list from loading. If the read throws, neither caption set is applied and the designer
    ''' captions stay.
    ''' </summary>
    Private Sub frmSentSynMet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Option Compare Text makes this "=" case-insensitive, so a stored value of "english"
            ' or "ENGLISH" also selects English. Any other value, including an empty one, selects
            ' Farsi.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try
        Try
            mduMain.DatabaseLayer.usp_tbluser_Select(tblSensors_Main_Ref)
            For i = 0 To tblSensors_Main_Ref.Rows.Count - 1
                ComboBox1.Items.Add(tblSensors_Main_Ref.Rows(i)("Username"))
            Next
            ' With no user rows, setting index 0 throws and the empty Catch swallows it, leaving
            ' the combo with no selection. A later per-user search then passes Nothing as the user
            ' name.
            ComboBox1.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs the checked queries in a fixed order: METAR, SYNOP, CLIMAT, MINMAX, METARHALFHOUR,
    ''' BOUY, SPECI, then all reports. If any procedure returns a nonzero code, a DataException is
    ''' thrown, the remaining blocks are skipped and the grid is cleared. If nothing is checked, no
    ''' query runs and the grid keeps its previous content.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim date1 As DateTime
        Dim date2 As DateTime
        ' Formatting the picker value and parsing it back drops the fractional seconds. For
        ' example, 10:15:30.742 becomes 10:15:30. Both steps use the current culture, so the round
        ' trip stays consistent on one machine.
        date1 = Convert.ToDateTime(Format(DateTimePicker1.Value, "yyyy/MM/dd") & Space(2) & Format(DateTimePicker1.Value, "HH:mm:ss"))
        date2 = Convert.ToDateTime(Format(DateTimePicker2.Value, "yyyy/MM/dd") & Space(2) & Format(DateTimePicker2.Value, "HH:mm:ss"))
        Try
            If chbxMetar.Checked = True Then
                If chbxAll.Checked = True Then
                    ' When chbxAll is checked, the literal "all" is passed where a user name would
                    ' go. Otherwise the selected combo item is passed.
                    If mduMain.DatabaseLayer.usp_tblMiscellaneous_SelectByUser_Miscellaneous(tblSensors_Main_Ref, "METAR", "all", date1, date2) <> 0 Then Throw New DataException("usp_tblMiscellaneous_SelectByUser_Miscellaneous")
                    ' The DataSource is cleared first because the same DataTable object is
                    ' assigned again. Without that step, the grid would see an unchanged source
                    ' and would not rebind or rebuild its columns.
                    DataGridView1.DataSource = Nothing
                    DataGridView1.DataSource = tblSensors_Main_Ref
                    ' Column 0 is the one the cell-click handler copies into TextBox1, so its
                    ' position matters beyond this header.
                    DataGridView1.Columns(0).HeaderText = "Content"
                Else
                    If mduMain.DatabaseLayer.usp_tblMiscellaneous_SelectByUser_Miscellaneous(tblSensors_Main_Ref, "METAR", CType(ComboBox1.SelectedItem, String), date1, date2) <> 0 Then Throw New DataException("usp_tblMiscellaneous_SelectByUser_Miscellaneous")
                    DataGridView1.DataSource = Nothing
                    DataGridView1.DataSource = tblSensors_Main_Ref
                    DataGridView1.Columns(0).HeaderText = "Content"

                End If


            End If
            If chbxSynop.Checked = True Then
                If chbxAll.Checked = True Then
                    If mduMain.DatabaseLayer.usp_tblMiscellaneous_SelectByUser_Miscellaneous(tblSensors_Main_Ref, "SYNOP", "all", date1, date2) <> 0 Then Throw New DataException("usp_tblMiscellaneous_SelectByUser_Miscellaneous")
                    DataGridView1.DataSource = Nothing
                    DataGridView1.DataSource = tblSensors_Main_Ref
                    DataGridView1.Columns(0).HeaderText = "Content"

                Else
                    If mduMain.DatabaseLayer.usp_tblMiscellaneous_SelectByUser_Miscellaneous(tblSensors_Main_Ref, "SYNOP", CType(ComboBox1.SelectedItem, String), date1, date2) <> 0 Then Throw New DataException("usp_tblMiscellaneous_SelectByUser_Miscellaneous")
                    DataGridView1.DataSource = Nothing
                    DataGridView1.DataSource = tblSensors_Main_Ref
                    DataGridView1.Columns(0).HeaderText = "Content"

                End If

            End If

            If chbxClimat.Checked = True Then
                If chbxAll.Checked = True Then
                    If mduMain.DatabaseLayer.usp_tblMiscellaneous_SelectByUser_Miscellaneous(tblSensors_Main_Ref, "CLIMAT", "all", date1, date2) <> 0 Then Throw New DataException("usp_tblMiscellaneous_SelectByUser_Miscellaneous")
                    DataGridView1.DataSource = Nothing
                    DataGridView1.DataSource = tblSensors_Main_Ref
                    DataGridView1.Columns(0).HeaderText = "Content"

                Else
                    If mduMain.DatabaseLayer.usp_tblMiscellaneous_SelectByUser_Miscellaneous(tblSensors_Main_Ref, "CLIMAT", CType(ComboBox1.SelectedItem, String), date1, date2) <> 0 Then Throw New DataException("usp_tblMiscellaneous_SelectByUser_Miscellaneous")
                    DataGridView1.DataSource = Nothing
                    DataGridView1.DataSource = tblSensors_Main_Ref
                    DataGridView1.Columns(0).HeaderText = "Content"

                End If

            End If
            If chbxMinMax.Checked = True Then
                If chbxAll.Checked = True Then
                    If mduMain.DatabaseLayer.usp_tblMiscellaneous_SelectByUser_Miscellaneous(tblSensors_Main_Ref, "MINMAX", "all", date1, date2) <> 0 Then Throw New DataException("usp_tblMiscellaneous_SelectByUser_Miscellaneous")
                    DataGridView1.DataSource = Nothing
                    DataGridView1.DataSource = tblSensors_Main_Ref
                    DataGridView1.Columns(0).HeaderText = "Content"

                Else
                    If mduMain.DatabaseLayer.usp_tblMiscellaneous_SelectByUser_Miscellaneous(tblSensors_Main_Ref, "MINMAX", CType(ComboBox1.SelectedItem, String), date1, date2) <> 0 Then Throw New DataException("usp_tblMiscellaneous_SelectByUser_Miscellaneous")
                    DataGridView1.DataSource = Nothing
                    DataGridView1.DataSource = tblSensors_Main_Ref
                    DataGridView1.Columns(0).HeaderText = "Content"

                End If

            End If
            If chbxMetarHalf.Checked = True Then
                If chbxAll.Checked = True Then
                    If mduMain.DatabaseLayer.usp_tblMiscellaneous_SelectByUser_Miscellaneous(tblSensors_Main_Ref, "METARHALFHOUR", "all", date1, date2) <> 0 Then Throw New DataException("usp_tblMiscellaneous_SelectByUser_Miscellaneous")
                    DataGridView1.DataSource = Nothing
                    DataGridView1.DataSource = tblSensors_Main_Ref
                    DataGridView1.Columns(0).HeaderText = "Content"

                Else
                    If mduMain.DatabaseLayer.usp_tblMiscellaneous_SelectByUser_Miscellaneous(tblSensors_Main_Ref, "METARHALFHOUR", CType(ComboBox1.SelectedItem, String), date1, date2) <> 0 Then Throw New DataException("usp_tblMiscellaneous_SelectByUser_Miscellaneous")
                    DataGridView1.DataSource = Nothing
                    DataGridView1.DataSource = tblSensors_Main_Ref
                    DataGridView1.Columns(0).HeaderText = "Content"

                End If

            End If
            If chbxBouy.Checked = True Then
                If chbxAll.Checked = True Then
                    If mduMain.DatabaseLayer.usp_tblMiscellaneous_SelectByUser_Miscellaneous(tblSensors_Main_Ref, "BOUY", "all", date1, date2) <> 0 Then Throw New DataException("usp_tblMiscellaneous_SelectByUser_Miscellaneous")
                    DataGridView1.DataSource = Nothing
                    DataGridView1.DataSource = tblSensors_Main_Ref
                    DataGridView1.Columns(0).HeaderText = "Content"

                Else
                    If mduMain.DatabaseLayer.usp_tblMiscellaneous_SelectByUser_Miscellaneous(tblSensors_Main_Ref, "BOUY", CType(ComboBox1.SelectedItem, String), date1, date2) <> 0 Then Throw New DataException("usp_tblMiscellaneous_SelectByUser_Miscellaneous")
                    DataGridView1.DataSource = Nothing
                    DataGridView1.DataSource = tblSensors_Main_Ref
                    DataGridView1.Columns(0).HeaderText = "Content"

                End If

            End If
            If chbxSpeci.Checked = True Then
                If chbxAll.Checked = True Then
                    If mduMain.DatabaseLayer.usp_tblMiscellaneous_SelectByUser_Miscellaneous(tblSensors_Main_Ref, "SPECI", "all", date1, date2) <> 0 Then Throw New DataException("usp_tblMiscellaneous_SelectByUser_Miscellaneous")
                    DataGridView1.DataSource = Nothing
                    DataGridView1.DataSource = tblSensors_Main_Ref
                    DataGridView1.Columns(0).HeaderText = "Content"

                Else
                    If mduMain.DatabaseLayer.usp_tblMiscellaneous_SelectByUser_Miscellaneous(tblSensors_Main_Ref, "SPECI", CType(ComboBox1.SelectedItem, String), date1, date2) <> 0 Then Throw New DataException("usp_tblMiscellaneous_SelectByUser_Miscellaneous")
                    DataGridView1.DataSource = Nothing
                    DataGridView1.DataSource = tblSensors_Main_Ref
                    DataGridView1.Columns(0).HeaderText = "Content"

                End If

            End If

            ' This uses a different procedure that takes no report type. It runs last, so when it
            ' is checked its result replaces any type-specific result already shown.
            If chbxAllReport.Checked = True Then
                If chbxAll.Checked = True Then
                    If mduMain.DatabaseLayer.usp_AllReports_SelectByUser_Miscellaneous(tblSensors_Main_Ref, "all", date1, date2) <> 0 Then Throw New DataException("usp_AllReports_SelectByUser_Miscellaneous")
                    DataGridView1.DataSource = Nothing
                    DataGridView1.DataSource = tblSensors_Main_Ref
                    DataGridView1.Columns(0).HeaderText = "Content"

                Else
                    If mduMain.DatabaseLayer.usp_AllReports_SelectByUser_Miscellaneous(tblSensors_Main_Ref, CType(ComboBox1.SelectedItem, String), date1, date2) <> 0 Then Throw New DataException("usp_AllReports_SelectByUser_Miscellaneous")
                    DataGridView1.DataSource = Nothing
                    DataGridView1.DataSource = tblSensors_Main_Ref
                    DataGridView1.Columns(0).HeaderText = "Content"

                End If

            End If

        Catch ex As Exception
            ' Clearing the source means the column-1 formatting below has no columns and fails
            ' silently. The user then sees only the message box.
            DataGridView1.DataSource = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' This is a separate Try so a missing column after a failed query is contained here.
        ' With fewer than two columns it throws and the grid is left unformatted.
        Try

            ' The slashes are quoted, so they print as literal "/" even where the culture's date
            ' separator is different, such as a dot. This only has a visible effect when column 1
            ' holds DateTime values.
            DataGridView1.Columns(1).DefaultCellStyle.Format = "yyyy'/'MM'/'dd HH:mm:ss"
            DataGridView1.Columns(1).Width = 125
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The seven report-type handlers together make those checkboxes mutually exclusive. Unchecking
    ''' the others here does fire their handlers, but each acts only when its own box becomes
    ''' checked, so nothing cascades. A new report type needs adding to all seven handlers, to
    ''' chbxAllReport_CheckedChanged and to the Button6 chain.
    ''' </summary>
    Private Sub chbxSynop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbxSynop.CheckedChanged
        If chbxSynop.Checked = True Then
            chbxMetar.Checked = False
            chbxMinMax.Checked = False
            chbxClimat.Checked = False
            chbxMetarHalf.Checked = False
            chbxBouy.Checked = False
            chbxSpeci.Checked = False
        End If
    End Sub

    Private Sub chbxMetar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbxMetar.CheckedChanged
        If chbxMetar.Checked = True Then
            chbxSynop.Checked = False
            chbxMinMax.Checked = False
            chbxClimat.Checked = False
            chbxMetarHalf.Checked = False
            chbxBouy.Checked = False
            chbxSpeci.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The combo's value is ignored while chbxAll is checked, so it is disabled to show that no
    ''' user filter applies.
    ''' </summary>
    Private Sub chbxAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbxAll.CheckedChanged
        If chbxAll.Checked = True Then
            ComboBox1.Enabled = False
        Else
            ComboBox1.Enabled = True
        End If
    End Sub

    Private Sub chbxClimat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbxClimat.CheckedChanged
        If chbxClimat.Checked = True Then
            chbxSynop.Checked = False
            chbxMinMax.Checked = False
            chbxMetar.Checked = False
            chbxSpeci.Checked = False
            chbxMetarHalf.Checked = False
            chbxBouy.Checked = False
        End If
    End Sub

    Private Sub chbxMinMax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbxMinMax.CheckedChanged
        If chbxMinMax.Checked = True Then
            chbxSynop.Checked = False
            chbxClimat.Checked = False
            chbxMetar.Checked = False
            chbxMetarHalf.Checked = False
            chbxBouy.Checked = False
            chbxSpeci.Checked = False
        End If
    End Sub

    Private Sub chbxMetarHalf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbxMetarHalf.CheckedChanged
        If chbxMetarHalf.Checked = True Then
            chbxSynop.Checked = False
            chbxClimat.Checked = False
            chbxMetar.Checked = False
            chbxMinMax.Checked = False
            chbxBouy.Checked = False
            chbxSpeci.Checked = False
        End If
    End Sub

    Private Sub SplitContainer2_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer2.Panel1.Paint

    End Sub

    Private Sub chbxBouy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbxBouy.CheckedChanged
        If chbxBouy.Checked = True Then
            chbxSynop.Checked = False
            chbxClimat.Checked = False
            chbxMetar.Checked = False
            chbxMinMax.Checked = False
            chbxMetarHalf.Checked = False
            chbxSpeci.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' This disables the type checkboxes but does not uncheck them. A type left checked still runs
    ''' its query in Button6, because Checked is read regardless of Enabled. The all-reports query
    ''' then runs after it and replaces that result.
    ''' </summary>
    Private Sub chbxAllReport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbxAllReport.CheckedChanged
        If chbxAllReport.Checked = True Then
            chbxSynop.Enabled = False
            chbxClimat.Enabled = False
            chbxMetar.Enabled = False
            chbxMinMax.Enabled = False
            chbxMetarHalf.Enabled = False
            chbxBouy.Enabled = False
            chbxSpeci.Enabled = False
        Else
            chbxSynop.Enabled = True
            chbxClimat.Enabled = True
            chbxMetar.Enabled = True
            chbxMinMax.Enabled = True
            chbxMetarHalf.Enabled = True
            chbxBouy.Enabled = True
            chbxSpeci.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' CellContentClick fires only when the click lands on a cell's content, not on empty space in
    ''' the cell. A click on the header row gives RowIndex -1, which makes the Rows indexer throw;
    ''' the empty Catch ignores that. A value that cannot convert to String also ends up in that
    ''' Catch.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Try
            TextBox1.Text = DataGridView1.Rows(e.RowIndex).Cells(0).Value

        Catch ex As Exception

        End Try
    End Sub

    Private Sub chbxSpeci_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbxSpeci.CheckedChanged
        If chbxSpeci.Checked = True Then
            chbxSynop.Checked = False
            chbxClimat.Checked = False
            chbxMetar.Checked = False
            chbxMinMax.Checked = False
            chbxMetarHalf.Checked = False
            chbxBouy.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Every caption is set inside one Try, so if one resource lookup fails, the controls after it
    ''' keep their earlier captions. The control list here must stay in step with setToFarsi.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorEng.text

            Label27.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorEng.Label27
            Label26.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorEng.Label26
            Label1.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorEng.Label1
            chbxAll.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorEng.chbxAll
            chbxAllReport.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorEng.chbxAllReport
            chbxMinMax.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorEng.chbxMinMax
            chbxMetarHalf.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorEng.chbxMetarHalf
            chbxMetar.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorEng.chbxMetar
            chbxClimat.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorEng.chbxclimat
            chbxSynop.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorEng.chbxSynop
            chbxBouy.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorEng.chbxBouy
            chbxSpeci.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorEng.chbxSpeci
            Button6.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorEng.Button6


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors setToEnglish line for line but reads from the Farsi resource class. A control added
    ''' to one method needs adding to the other.
    ''' </summary>
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorFarsi.text

            Label27.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorFarsi.Label27
            Label26.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorFarsi.Label26
            Label1.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorFarsi.Label1
            chbxAll.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorFarsi.chbxAll
            chbxAllReport.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorFarsi.chbxAllReport
            chbxMinMax.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorFarsi.chbxMinMax
            chbxMetarHalf.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorFarsi.chbxMetarHalf
            chbxMetar.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorFarsi.chbxMetar
            chbxClimat.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorFarsi.chbxclimat
            chbxSynop.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorFarsi.chbxSynop
            chbxBouy.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorFarsi.chbxBouy
            chbxSpeci.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorFarsi.chbxSpeci
            Button6.Text = My.Resources.RsrcfrmSentSynMetViaSimpleEditorFarsi.Button6

        Catch ex As Exception

        End Try
    End Sub

End Class
