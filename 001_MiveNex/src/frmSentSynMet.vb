' Shows stored weather reports in a grid, filtered by report type, sending user and a date range,
' with labels in English or Farsi. On load, the form picks a language from a registry value and
' fills the user list from the database layer. The query button turns the two pickers into a range
' and calls a stored-procedure wrapper for each checked report type, binding each result to
' DataGridView1. The checkbox handlers keep the report-type boxes exclusive and enable or disable
' controls for the "all users", "all reports" and automatic modes. Clicking a cell copies that
' row's first column into TextBox1. Option Compare Text makes every string "=" comparison in this
' file case-insensitive, so a registry value of "english" still selects English.
Option Compare Text

Public Class frmSentSynMet
    Dim worksheet As Microsoft.Office.Interop.Excel._Worksheet
    ''' <summary>
    ''' Shared by the load handler, which fills it with user rows, and the query button, which
    ''' reuses it for report rows, so after any query it no longer holds the user list.
    ''' </summary>
    Dim tblSensors_Main_Ref As DataTable
    ''' <summary>
    ''' Receives only the automatic-report result, so it is separate from the table used for
    ''' user-selected reports.
    ''' </summary>
    Dim tblAuto As DataTable

    ''' <summary>
    ''' Localizes the controls first, then loads user names into ComboBox1, each step in its own Try
    ''' so a failure in one does not stop the other.
    ''' </summary>
    Private Sub frmSentSynMet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Any value other than English, including an empty or missing one, selects Farsi; if
            ' GetRegKey throws, neither method runs and the designer text stays.
            If GetRegKey("Software\Lordabex\AWS\Config", "language") = "English" Then
                setToEnglish()
            Else
                setToFarsi()
            End If
        Catch ex As Exception

        End Try
        Try
            ' The table is read right after this call, so the code relies on the database layer to
            ' fill it with rows that have a "Username" column.
            mduMain.DatabaseLayer.usp_tbluser_Select(tblSensors_Main_Ref)

            For i = 0 To tblSensors_Main_Ref.Rows.Count - 1
                Me.ComboBox1.Items.Add(tblSensors_Main_Ref.Rows(i).Item("Username"))
            Next
            ' Throws when no users were loaded; the empty Catch then leaves the combo with no
            ' selection.
            Me.ComboBox1.SelectedIndex = 0
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Runs either the automatic query alone or one query per checked report type, each rebinding
    ''' the grid, then formats the time column if it exists.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Dim datefrom, dateto As Date
        ' Formatting and parsing back drops fractions of a second, so a picker value of
        ' 14:05:09.730 becomes 14:05:09 and the range works at whole-second precision.
        datefrom = Convert.ToDateTime(Format(DateTimePicker1.Value, "yyyy/MM/dd") & Space(2) & Format(DateTimePicker1.Value, "HH:mm:ss"))
        dateto = Convert.ToDateTime(Format(DateTimePicker2.Value, "yyyy/MM/dd") & Space(2) & Format(DateTimePicker2.Value, "HH:mm:ss"))
        Try
            ' Automatic mode skips every type and user filter and always passes "-" and "all" to
            ' its procedure.
            If chbxAuto.Checked = True Then
                ' A nonzero return code counts as failure; the DataException carries the procedure
                ' name, and the Catch below shows it as the message.
                If mduMain.DatabaseLayer.usp_AllReports_Automatic(tblAuto, "-", "all", datefrom, dateto) <> 0 Then Throw New DataException("usp_AllReports_Automatic")
                ' Clearing the source first makes the grid rebuild its columns from the new table
                ' instead of keeping the old layout.
                DataGridView1.DataSource = Nothing
                DataGridView1.DataSource = tblAuto
                ' Only the first column is renamed; the grid takes the other headers from the
                ' table's column names.
                DataGridView1.Columns(0).HeaderText = "Content"


            Else
                ' The type blocks below all follow this pattern: the type string goes to the
                ' procedure, and chbxAll picks the literal "all" or the selected user name.
                If chbxMetar.Checked = True Then
                    If chbxAll.Checked = True Then
                        If mduMain.DatabaseLayer.usp_tblReports_SelectByUser(tblSensors_Main_Ref, "METAR", "all", datefrom, dateto) <> 0 Then Throw New DataException("usp_tblReports_SelectByUser")
                        DataGridView1.DataSource = Nothing
                        DataGridView1.DataSource = tblSensors_Main_Ref
                        DataGridView1.Columns(0).HeaderText = "Content"
                    Else
                        ' The selected item is passed as-is; with no selection it is Nothing.
                        If mduMain.DatabaseLayer.usp_tblReports_SelectByUser(tblSensors_Main_Ref, "METAR", Me.ComboBox1.SelectedItem, datefrom, dateto) <> 0 Then Throw New DataException("usp_tblReports_SelectByUser")
                        DataGridView1.DataSource = Nothing
                        DataGridView1.DataSource = tblSensors_Main_Ref
                        DataGridView1.Columns(0).HeaderText = "Content"
                    End If
                End If

                If chbxSynop.Checked = True Then
                    If chbxAll.Checked = True Then
                        If mduMain.DatabaseLayer.usp_tblReports_SelectByUser(tblSensors_Main_Ref, "SYNOP", "all", datefrom, dateto) <> 0 Then Throw New DataException("usp_tblReports_SelectByUser")
                        DataGridView1.DataSource = Nothing
                        DataGridView1.DataSource = tblSensors_Main_Ref
                        DataGridView1.Columns(0).HeaderText = "Content"
                    Else

                        If mduMain.DatabaseLayer.usp_tblReports_SelectByUser(tblSensors_Main_Ref, "SYNOP", Me.ComboBox1.SelectedItem, datefrom, dateto) <> 0 Then Throw New DataException("usp_tblReports_SelectByUser")
                        DataGridView1.DataSource = Nothing
                        DataGridView1.DataSource = tblSensors_Main_Ref
                        DataGridView1.Columns(0).HeaderText = "Content"
                    End If
                End If

                If chbxClimat.Checked = True Then
                    If chbxAll.Checked = True Then
                        If mduMain.DatabaseLayer.usp_tblReports_SelectByUser(tblSensors_Main_Ref, "CLIMAT", "all", datefrom, dateto) <> 0 Then Throw New DataException("usp_tblReports_SelectByUser")
                        DataGridView1.DataSource = Nothing
                        DataGridView1.DataSource = tblSensors_Main_Ref
                        DataGridView1.Columns(0).HeaderText = "Content"
                    Else
                        If mduMain.DatabaseLayer.usp_tblReports_SelectByUser(tblSensors_Main_Ref, "CLIMAT", Me.ComboBox1.SelectedItem, datefrom, dateto) <> 0 Then Throw New DataException("usp_tblReports_SelectByUser")
                        DataGridView1.DataSource = Nothing
                        DataGridView1.DataSource = tblSensors_Main_Ref
                        DataGridView1.Columns(0).HeaderText = "Content"
                    End If
                End If

                If chbxMinMax.Checked = True Then
                    If chbxAll.Checked = True Then
                        If mduMain.DatabaseLayer.usp_tblReports_SelectByUser(tblSensors_Main_Ref, "MINMAX", "all", datefrom, dateto) <> 0 Then Throw New DataException("usp_tblReports_SelectByUser")
                        DataGridView1.DataSource = Nothing
                        DataGridView1.DataSource = tblSensors_Main_Ref
                        DataGridView1.Columns(0).HeaderText = "Content"
                    Else
                        If mduMain.DatabaseLayer.usp_tblReports_SelectByUser(tblSensors_Main_Ref, "MINMAX", Me.ComboBox1.SelectedItem, datefrom, dateto) <> 0 Then Throw New DataException("usp_tblReports_SelectByUser")
                        DataGridView1.DataSource = Nothing
                        DataGridView1.DataSource = tblSensors_Main_Ref
                        DataGridView1.Columns(0).HeaderText = "Content"
                    End If
                End If

                ' The type strings passed here, such as "METARHALFHOUR" and "BOUY", are the values
                ' the procedure receives and cannot be renamed on this side alone.
                If chbxMetarHalf.Checked = True Then
                    If chbxAll.Checked = True Then
                        If mduMain.DatabaseLayer.usp_tblReports_SelectByUser(tblSensors_Main_Ref, "METARHALFHOUR", "all", datefrom, dateto) <> 0 Then Throw New DataException("usp_tblReports_SelectByUser")
                        DataGridView1.DataSource = Nothing
                        DataGridView1.DataSource = tblSensors_Main_Ref
                        DataGridView1.Columns(0).HeaderText = "Content"
                    Else
                        If mduMain.DatabaseLayer.usp_tblReports_SelectByUser(tblSensors_Main_Ref, "METARHALFHOUR", Me.ComboBox1.SelectedItem, datefrom, dateto) <> 0 Then Throw New DataException("usp_tblReports_SelectByUser")
                        DataGridView1.DataSource = Nothing
                        DataGridView1.DataSource = tblSensors_Main_Ref
                        DataGridView1.Columns(0).HeaderText = "Content"
                    End If
                End If


                If chbxBouy.Checked = True Then
                    If chbxAll.Checked = True Then
                        If mduMain.DatabaseLayer.usp_tblReports_SelectByUser(tblSensors_Main_Ref, "BOUY", "all", datefrom, dateto) <> 0 Then Throw New DataException("usp_tblReports_SelectByUser")
                        DataGridView1.DataSource = Nothing
                        DataGridView1.DataSource = tblSensors_Main_Ref
                        DataGridView1.Columns(0).HeaderText = "Content"
                    Else
                        If mduMain.DatabaseLayer.usp_tblReports_SelectByUser(tblSensors_Main_Ref, "BOUY", Me.ComboBox1.SelectedItem, datefrom, dateto) <> 0 Then Throw New DataException("usp_tblReports_SelectByUser")
                        DataGridView1.DataSource = Nothing
                        DataGridView1.DataSource = tblSensors_Main_Ref
                        DataGridView1.Columns(0).HeaderText = "Content"
                    End If
                End If

                If chbxSpeci.Checked = True Then
                    If chbxAll.Checked = True Then
                        If mduMain.DatabaseLayer.usp_tblReports_SelectByUser(tblSensors_Main_Ref, "SPECI", "all", datefrom, dateto) <> 0 Then Throw New DataException("usp_tblReports_SelectByUser")
                        DataGridView1.DataSource = Nothing
                        DataGridView1.DataSource = tblSensors_Main_Ref
                        DataGridView1.Columns(0).HeaderText = "Content"
                    Else
                        If mduMain.DatabaseLayer.usp_tblReports_SelectByUser(tblSensors_Main_Ref, "SPECI", Me.ComboBox1.SelectedItem, datefrom, dateto) <> 0 Then Throw New DataException("usp_tblReports_SelectByUser")
                        DataGridView1.DataSource = Nothing
                        DataGridView1.DataSource = tblSensors_Main_Ref
                        DataGridView1.Columns(0).HeaderText = "Content"
                    End If
                End If

                ' chbxAllReport only disables the type boxes and does not uncheck them, so a type
                ' box checked earlier still runs its query above, and this block then rebinds the
                ' grid last, so its result is what stays shown.
                If chbxAllReport.Checked = True Then
                    If chbxAll.Checked = True Then
                        ' This procedure takes no type argument; it filters only by user and date
                        ' range.
                        If mduMain.DatabaseLayer.usp_AllReports_SelectByUser(tblSensors_Main_Ref, "all", datefrom, dateto) <> 0 Then Throw New DataException("usp_AllReports_SelectByUser")
                        DataGridView1.DataSource = Nothing
                        DataGridView1.DataSource = tblSensors_Main_Ref
                        DataGridView1.Columns(0).HeaderText = "Content"
                    Else
                        If mduMain.DatabaseLayer.usp_AllReports_SelectByUser(tblSensors_Main_Ref, Me.ComboBox1.SelectedItem, datefrom, dateto) <> 0 Then Throw New DataException("usp_AllReports_SelectByUser")
                        DataGridView1.DataSource = Nothing
                        DataGridView1.DataSource = tblSensors_Main_Ref
                        DataGridView1.Columns(0).HeaderText = "Content"
                    End If

                End If
            End If
        Catch ex As Exception
            ' Any failing procedure empties the grid, so the results of earlier blocks in the same
            ' click are not left visible.
            DataGridView1.DataSource = Nothing
            MessageBox.Show(ex.Message)
        End Try
        ' Kept separate so the formatting runs after an error or an empty result as well; when the
        ' grid has fewer than two columns, Columns(1) throws and the empty Catch skips the
        ' formatting.
        Try
            ' The quoted slashes stay literal, so the date shows with "/" whatever the culture's
            ' date separator is.
            DataGridView1.Columns(1).DefaultCellStyle.Format = "yyyy'/'MM'/'dd HH:mm:ss"
            DataGridView1.Columns(1).Width = 125
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unchecking the other type boxes raises their own CheckedChanged, but those handlers act only
    ''' when their box becomes checked, so there is no chain of events.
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

    ''' <summary>
    ''' Same exclusivity rule as the SYNOP handler: checking METAR clears the other six type boxes.
    ''' </summary>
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
    ''' When all users are chosen, the combo is disabled because the query sends "all" instead of
    ''' the selected name.
    ''' </summary>
    Private Sub chbxAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbxAll.CheckedChanged
        If chbxAll.Checked = True Then
            ComboBox1.Enabled = False
        Else
            ComboBox1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Checking CLIMAT clears the other six type boxes.
    ''' </summary>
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

    ''' <summary>
    ''' Checking MINMAX clears the other six type boxes.
    ''' </summary>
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

    ''' <summary>
    ''' Checking BOUY clears the other six type boxes.
    ''' </summary>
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
    ''' Only the Enabled state changes here; the Checked state of the type boxes stays as it was.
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
    ''' A click on the header row gives RowIndex -1, so Rows(-1) throws and the empty Catch leaves
    ''' TextBox1 unchanged.
    ''' </summary>
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
        Try
            ' Column 0 is the one renamed "Content" after each query, so the selected report's
            ' text appears in the box.
            TextBox1.Text = DataGridView1.Rows(e.RowIndex).Cells(0).Value
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Checking unchecks and disables the manual filters, so only the automatic branch of the query
    ''' button applies; unchecking only re-enables them and leaves them unchecked.
    ''' </summary>
    Private Sub chbxAuto_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbxAuto.CheckedChanged
        If chbxAuto.Checked = True Then
            chbxAllReport.Checked = False
            chbxSynop.Checked = False
            chbxClimat.Checked = False
            chbxMetar.Checked = False
            chbxMinMax.Checked = False
            chbxMetarHalf.Checked = False
            chbxBouy.Checked = False
            chbxAll.Checked = False
            chbxAllReport.Enabled = False
            chbxSynop.Enabled = False
            chbxClimat.Enabled = False
            chbxMetar.Enabled = False
            chbxMinMax.Enabled = False
            chbxMetarHalf.Enabled = False
            chbxBouy.Enabled = False
            ' chbxAll is unchecked just above before being disabled, so when automatic mode ends,
            ' the combo re-enabled below matches the unchecked "all users" box.
            chbxAll.Enabled = False
            ComboBox1.Enabled = False
            chbxSpeci.Enabled = False

        Else
            chbxAllReport.Enabled = True
            chbxSynop.Enabled = True
            chbxClimat.Enabled = True
            chbxMetar.Enabled = True
            chbxMinMax.Enabled = True
            chbxMetarHalf.Enabled = True
            chbxBouy.Enabled = True
            chbxAll.Enabled = True
            ComboBox1.Enabled = True
            chbxSpeci.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Checking SPECI clears the other six type boxes.
    ''' </summary>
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
    ''' Copies English resource strings onto the form title and controls; an exception on any
    ''' assignment stops the rest and leaves those controls with their designer text.
    ''' </summary>
    Private Sub setToEnglish()
        Try
            Me.Text = My.Resources.RsrcfrmSentSynMetEng.text
            Label27.Text = My.Resources.RsrcfrmSentSynMetEng.Label27
            Label26.Text = My.Resources.RsrcfrmSentSynMetEng.Label26

            Label1.Text = My.Resources.RsrcfrmSentSynMetEng.Label1
            chbxAll.Text = My.Resources.RsrcfrmSentSynMetEng.chbxAll
            chbxAllReport.Text = My.Resources.RsrcfrmSentSynMetEng.chbxAllReport
            chbxMinMax.Text = My.Resources.RsrcfrmSentSynMetEng.chbxMinMax
            chbxMetarHalf.Text = My.Resources.RsrcfrmSentSynMetEng.chbxMetarHalf
            chbxMetar.Text = My.Resources.RsrcfrmSentSynMetEng.chbxMetar
            ' The resource property is spelled "chbxclimat" in lowercase here, unlike the control
            ' name.
            chbxClimat.Text = My.Resources.RsrcfrmSentSynMetEng.chbxclimat
            chbxSynop.Text = My.Resources.RsrcfrmSentSynMetEng.chbxSynop
            chbxBouy.Text = My.Resources.RsrcfrmSentSynMetEng.chbxBouy
            chbxSpeci.Text = My.Resources.RsrcfrmSentSynMetEng.chbxSpeci

            Button6.Text = My.Resources.RsrcfrmSentSynMetEng.Button6

            chbxAuto.Text = My.Resources.RsrcfrmSentSynMetEng.chbxAuto

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors setToEnglish with the Farsi resource set, assigning the same controls in the same
    ''' order and with the same empty Catch.
    ''' </summary>
    Private Sub setToFarsi()
        Try
            Me.Text = My.Resources.RsrcfrmSentSynMetFarsi.text
            Label27.Text = My.Resources.RsrcfrmSentSynMetFarsi.Label27
            Label26.Text = My.Resources.RsrcfrmSentSynMetFarsi.Label26

            Label1.Text = My.Resources.RsrcfrmSentSynMetFarsi.Label1
            chbxAll.Text = My.Resources.RsrcfrmSentSynMetFarsi.chbxAll
            chbxAllReport.Text = My.Resources.RsrcfrmSentSynMetFarsi.chbxAllReport
            chbxMinMax.Text = My.Resources.RsrcfrmSentSynMetFarsi.chbxMinMax
            chbxMetarHalf.Text = My.Resources.RsrcfrmSentSynMetFarsi.chbxMetarHalf
            chbxMetar.Text = My.Resources.RsrcfrmSentSynMetFarsi.chbxMetar
            chbxClimat.Text = My.Resources.RsrcfrmSentSynMetFarsi.chbxclimat
            chbxSynop.Text = My.Resources.RsrcfrmSentSynMetFarsi.chbxSynop
            chbxBouy.Text = My.Resources.RsrcfrmSentSynMetFarsi.chbxBouy
            chbxSpeci.Text = My.Resources.RsrcfrmSentSynMetFarsi.chbxSpeci

            Button6.Text = My.Resources.RsrcfrmSentSynMetFarsi.Button6
            chbxAuto.Text = My.Resources.RsrcfrmSentSynMetFarsi.chbxAuto

        Catch ex As Exception

        End Try
    End Sub
End Class
