' Builds the pick lists that this form offers for coded fields and shows them in a modal grid
' dialog that returns the chosen code. _fill_dataset_and_lookups refills DataTable1 and stores
' several named lists in _lookups, with each label read in the language from a registry setting.
' In each list, row 0 holds the column headers after its first element, and every later row holds
' the code to return followed by the cells to show. _show_lookup builds a throwaway form, grid and
' two buttons from one named list. The Shown, KeyPress and CellDoubleClick handlers below size the
' dialog and close it; they find its parts by their order in the Controls collection. Option
' Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Partial Public Class MetarFrm
    Inherits System.Windows.Forms.Form

#Region " Decl "
#End Region

    ''' <summary>
    ''' Clears and rebuilds every lookup list, so a second call replaces the old lists rather than
    ''' adding to them. It must run before _show_lookup, which reads the lists by name.
    ''' </summary>
    Private Sub _fill_dataset_and_lookups()
        Try
            _lookups.Clear()

            ' DataTable1 gets two-column rows of a code and a label; the "-" and "/" rows show
            ' their own code as the label.
            DataSet12.DataTable1.Rows.Clear()

            DataSet12.DataTable1.Rows.Add(New Object() {"-", "-"})
            DataSet12.DataTable1.Rows.Add(New Object() {"U",
                 GetMsgByCode_Lang("_0456", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})

            DataSet12.DataTable1.Rows.Add(New Object() {"D",
                 GetMsgByCode_Lang("_0457", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})

            DataSet12.DataTable1.Rows.Add(New Object() {"N",
                 GetMsgByCode_Lang("_0458", CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})

            ' Only the DataTable1 rows are guarded: a failure there beeps, leaves whatever rows
            ' were added, and lets the list building below go ahead, while an exception in the
            ' list building reaches the caller.
            DataSet12.DataTable1.Rows.Add(New Object() {"/", "/"})
        Catch ex As Exception
            Beep()
        End Try

        ' Layout used by _show_lookup: element 0 of the first row is "=", and its other elements
        ' become column headers, so this row's four elements give three grid columns. In every
        ' other row, element 0 is the code returned on selection and elements 1 onward are the
        ' cells shown, so each data row here fills all three columns.
        Dim _L_ss As New List(Of String())
        _L_ss.Add(New String() {"=", GetMsgByCode_Lang("_0460",
                                                       CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))),
                                GetMsgByCode_Lang("_0455",
                                                  CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))),
                                GetMsgByCode_Lang("_0459",
                                                  CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})

        ' The fourth element is shown as written, in its own column, and is not translated.
        _L_ss.Add(New String() {"0", "0", GetMsgByCode_Lang("_0461",
                                                            CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))), "(0)"})
        _L_ss.Add(New String() {"1", "1", GetMsgByCode_Lang("_0461",
                                                            CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))), "(0 - 0.1)"})
        _L_ss.Add(New String() {"2", "2", GetMsgByCode_Lang("_0462",
                                                            CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))), "(0.1 - 0.5)"})
        _L_ss.Add(New String() {"3", "3", GetMsgByCode_Lang("_0463",
                                                            CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))), "(0.5 - 1.25)"})
        _L_ss.Add(New String() {"4", "4", GetMsgByCode_Lang("_0128",
                                                            CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))), "(1.25 - 2.5)"})
        _L_ss.Add(New String() {"5", "5", GetMsgByCode_Lang("_0464",
                                                            CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))), "(2.5 - 4)"})
        _L_ss.Add(New String() {"6", "6", GetMsgByCode_Lang("_0465",
                                                            CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))), "(4 - 6)"})
        _L_ss.Add(New String() {"7", "7", GetMsgByCode_Lang("_0466",
                                                            CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))), "(6 - 9)"})
        _L_ss.Add(New String() {"8", "8", GetMsgByCode_Lang("_0467",
                                                            CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))), "(9 - 14)"})
        _L_ss.Add(New String() {"9", "9", GetMsgByCode_Lang("_0468",
                                                            CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))),
                                GetMsgByCode_Lang("_0490",
                                                  CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})

        ' The list is stored under a fixed name, and callers of _show_lookup must pass exactly
        ' that name.
        _lookups.Add("sea", _L_ss)

        ' This header has three elements, so "layer" shows two columns: the code and its text.
        Dim _L_layer As New List(Of String())
        _L_layer.Add(New String() {"=", GetMsgByCode_Lang("_0460",
                                                          CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))),
                                   GetMsgByCode_Lang("_0491",
                                                     CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_layer.Add(New String() {"0", "0", GetMsgByCode_Lang("_0469",
                                                               CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_layer.Add(New String() {"1", "1", GetMsgByCode_Lang("_0470",
                                                                 CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_layer.Add(New String() {"2", "2", GetMsgByCode_Lang("_0471",
                                                                 CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_layer.Add(New String() {"3", "3", GetMsgByCode_Lang("_0472",
                                                                 CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_layer.Add(New String() {"4", "4", GetMsgByCode_Lang("_0473",
                                                                 CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_layer.Add(New String() {"5", "5", GetMsgByCode_Lang("_0474",
                                                                 CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_layer.Add(New String() {"6", "6", GetMsgByCode_Lang("_0475",
                                                                 CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_layer.Add(New String() {"7", "7", GetMsgByCode_Lang("_0476",
                                                                 CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_layer.Add(New String() {"8", "8", GetMsgByCode_Lang("_0477",
                                                                 CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_layer.Add(New String() {"9", "9", GetMsgByCode_Lang("_0478",
                                                                 CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_layer.Add(New String() {"/", "/", GetMsgByCode_Lang("_0479",
                                                                  CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})


        ' The "/" row is the last entry in this list; _show_lookup shows rows in list order.
        _lookups.Add("layer", _L_layer)

        ' Only the codes listed here can be picked; there are no rows for 3, 4 or the other
        ' values.
        Dim _L_polution As New List(Of String())
        _L_polution.Add(New String() {"=", GetMsgByCode_Lang("_0460",
                                                             CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))),
                                      GetMsgByCode_Lang("_0492",
                                                        CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_polution.Add(New String() {"1", "1", GetMsgByCode_Lang("_0480",
                                                                   CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_polution.Add(New String() {"2", "2", GetMsgByCode_Lang("_0481",
                                                                   CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_polution.Add(New String() {"5", "5", GetMsgByCode_Lang("_0482",
                                                                   CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_polution.Add(New String() {"9", "9", GetMsgByCode_Lang("_0483",
                                                                   CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_polution.Add(New String() {"/", "/", GetMsgByCode_Lang("_0484",
                                                                     CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})

        _lookups.Add("polution", _L_polution)

        ' Rows 121 to 140 have fixed labels and are not translated; only the header, "00", "99"
        ' and "/" use language messages.
        Dim _L_rlayer As New List(Of String())
        _L_rlayer.Add(New String() {"=", GetMsgByCode_Lang("_0460",
                                                           CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))),
                                    GetMsgByCode_Lang("_0485",
                                                      CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_rlayer.Add(New String() {"00", "00",
                                    GetMsgByCode_Lang("_0486",
                                                      CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_rlayer.Add(New String() {"01", "01", "1 mm"})
        _L_rlayer.Add(New String() {"02", "02", "2 mm"})
        _L_rlayer.Add(New String() {"03", "03", "3 mm"})
        ' These rows display "." but have an empty code, so picking one makes _show_lookup return
        ' "", the same as a cancel.
        _L_rlayer.Add(New String() {"", ".", "."})
        _L_rlayer.Add(New String() {"", ".", "."})
        _L_rlayer.Add(New String() {"", ".", "."})
        _L_rlayer.Add(New String() {"89", "89", "89 mm"})
        _L_rlayer.Add(New String() {"90", "90", "90 mm"})
        _L_rlayer.Add(New String() {"92", "92", "10 cm"})
        _L_rlayer.Add(New String() {"93", "93", "15 cm"})
        _L_rlayer.Add(New String() {"94", "94", "20 cm"})
        _L_rlayer.Add(New String() {"95", "95", "25 cm"})
        _L_rlayer.Add(New String() {"96", "96", "30 cm"})
        _L_rlayer.Add(New String() {"97", "97", "35 cm"})
        _L_rlayer.Add(New String() {"98", "98", "40 cm"})
        _L_rlayer.Add(New String() {"99", "99",
                                    GetMsgByCode_Lang("_0487",
                                                      CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_rlayer.Add(New String() {"/", "/",
                                    GetMsgByCode_Lang("_0488",
                                                      CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})

        _lookups.Add("rlayer", _L_rlayer)

        ' "c" shares the rlayer pattern: coded rows with fixed text, three "." rows whose code is
        ' empty, then translated rows from 91 onward.
        Dim _L_c As New List(Of String())
        _L_c.Add(New String() {"=", GetMsgByCode_Lang("_0460",
                                                      CStr(GetRegKey("Software\Lordabex\AWS\Config", "language"))),
                               GetMsgByCode_Lang("_0489",
                                                 CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_c.Add(New String() {"00", "00", "0.00"})
        _L_c.Add(New String() {"01", "01", "0.01"})
        _L_c.Add(New String() {"02", "02", "0.02"})
        _L_c.Add(New String() {"", ".", "."})
        _L_c.Add(New String() {"", ".", "."})
        _L_c.Add(New String() {"", ".", "."})
        _L_c.Add(New String() {"89", "89", "0.89"})
        _L_c.Add(New String() {"90", "90", "0.90"})
        _L_c.Add(New String() {"91", "91", GetMsgByCode_Lang("_0493",
                                                             CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_c.Add(New String() {"92", "92", GetMsgByCode_Lang("_0494",
                                                             CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_c.Add(New String() {"93", "93", GetMsgByCode_Lang("_0495",
                                                             CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_c.Add(New String() {"94", "94", GetMsgByCode_Lang("_0496",
                                                             CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_c.Add(New String() {"95", "95", GetMsgByCode_Lang("_0497",
                                                             CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_c.Add(New String() {"99", "99", GetMsgByCode_Lang("_0498",
                                                             CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})
        _L_c.Add(New String() {"/", "/", GetMsgByCode_Lang("_0499",
                                                              CStr(GetRegKey("Software\Lordabex\AWS\Config", "language")))})

        _lookups.Add("c", _L_c)
    End Sub

    ''' <summary>
    ''' Runs once the dialog first appears, after AutoSize has fitted the grid. It takes that size
    ''' and turns the size off so the Fill column below cannot grow the grid further. It relies on
    ''' _show_lookup adding the grid, OK and Cancel buttons in that order, at control indexes 0, 1
    ''' and 2.
    ''' </summary>
    Private Sub _lookup_shown(ByVal sender As Object, ByVal e As EventArgs)
        Dim _form As Form = CType(sender, Form)
        Dim _grid As DataGridView = CType(_form.Controls(0), DataGridView)

        Dim _width As Integer = _grid.Width
        Dim _height As Integer = _grid.Height
        _grid.AutoSize = False
        _grid.Width = _width
        _grid.Height = _height

        ' Fill makes the last column take up any width left over once the other columns have sized
        ' to their cells.
        _grid.Columns(_grid.ColumnCount - 1) _
            .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        ' Both buttons sit on the grid's bottom-left corner, 10 pixels in from its edges. For
        ' example, with a grid 300 high and buttons 75 by 23, OK goes to left 10, top 267, and
        ' Cancel to left 95, top 267, which leaves a 10 pixel gap.
        Dim _ok As Button = CType(_form.Controls(1), Button)
        Dim _cancel As Button = CType(_form.Controls(2), Button)
        _ok.Left = 10
        _ok.Top = _height - 10 - _ok.Height

        _cancel.Left = 20 + _ok.Width
        _cancel.Top = _height - 10 - _cancel.Height

        ' The buttons overlap the grid, so sending the grid to the back keeps them drawn on top
        ' and clickable.
        _grid.SendToBack()
    End Sub

    ''' <summary>
    ''' KeyPreview is set on the form, so Escape reaches this handler even while the grid has focus.
    ''' Setting DialogResult on a modal form closes it, and _show_lookup then returns "".
    ''' </summary>
    Private Sub _lookup_keypress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If e.KeyChar = ChrW(27) Then
            Dim _form As Form = CType(sender, Form)
            _form.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    ''' <summary>
    ''' The sender is the grid, so FindForm gets the dialog. Setting OK closes it, and _show_lookup
    ''' then reads the selected row; with full-row selection, that is normally the row just
    ''' double-clicked.
    ''' </summary>
    Private Sub _lookup_cell_dclick(ByVal sender As Object, _
                                    ByVal e As DataGridViewCellEventArgs)
        Dim _form As Form = _
            CType(sender, DataGridView).FindForm
        _form.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Shows the list named lookup_name in a modal dialog and returns the element-0 code of the
    ''' chosen row. It returns "" on cancel or Escape, when no row is selected, and for rows whose
    ''' code is empty. The name must be one that _fill_dataset_and_lookups added.
    ''' </summary>
    Private Function _show_lookup(ByVal title As String, _
                                  ByVal lookup_name As String) As String
        ' Grows and shrinks to fit the grid. The Font made here belongs to this method and is
        ' disposed at the end.
        Dim _form As New Form
        With _form
            .AutoSize = True
            .AutoSizeMode = AutoSizeMode.GrowAndShrink
            .Text = title
            .Font = _
                    New Drawing.Font("tahoma", 8, _
                                     FontStyle.Regular)
            .FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
            .StartPosition = FormStartPosition.CenterScreen
            .Tag = False
            .KeyPreview = True
            AddHandler .Shown, _
                New EventHandler(AddressOf _lookup_shown)
            AddHandler .KeyPress, _
                New KeyPressEventHandler( _
                    AddressOf _lookup_keypress)
        End With

        ' AutoSize lets the grid fit its columns and rows before Shown; _lookup_shown then fixes
        ' that size. Programmatic-only editing and the disabled add, delete and resize options
        ' keep the grid read-only for the user.
        Dim _g As New DataGridView
        With _g
            .AutoSize = True
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .RightToLeft = Windows.Forms.RightToLeft.Yes
            .RowHeadersVisible = False
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            .RowsDefaultCellStyle.WrapMode = DataGridViewTriState.True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToOrderColumns = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .EditMode = DataGridViewEditMode.EditProgrammatically
            AddHandler .CellDoubleClick, _
                New DataGridViewCellEventHandler( _
                    AddressOf _lookup_cell_dclick)
        End With

        ' Starts at 1 because element 0 of the header row is the "=" marker. Column i-1 gets
        ' header text i, so a four-element header gives columns 0 to 2.
        For i As Integer = 1 To _
            _lookups(lookup_name)(0).Count - 1
            _g.Columns.Add(CStr(i), _
                            _lookups(lookup_name)(0)(i))
            _g.Columns(i - 1).AutoSizeMode = _
                DataGridViewAutoSizeColumnMode.AllCells
        Next

        ' Starts at 1 to skip the header row. Skip(1) drops the code so only the display cells
        ' fill the row.
        For i As Integer = 1 To _
            _lookups(lookup_name).Count - 1
            _g.Rows.Add(_lookups(lookup_name)(i) _
                        .Skip(1).ToArray)
            ' The Tag keeps the list index, so row 0 has Tag 1. In "sea", picking the row that
            ' shows "3" reads Tag 4 and returns _lookups("sea")(4)(0), which is "3".
            _g.Rows(i - 1).Tag = i
            ' Odd list indexes, which are grid rows 0, 2, 4 and so on, are shaded, giving
            ' alternate-row banding that starts with the first data row.
            If i Mod 2 <> 0 Then
                _g.Rows(i - 1).DefaultCellStyle _
                    .BackColor = Color.LightCyan
            End If
        Next

        ' The order of these three Add calls sets the Controls indexes that _lookup_shown depends
        ' on.
        _form.Controls.Add(_g)

        Dim _ok As New Button()
        _ok.Text = "&Ok"
        ' Both buttons close the modal dialog through their DialogResult with no click handler,
        ' and Cancel gives the same "" result as Escape.
        _ok.DialogResult = DialogResult.OK
        _form.Controls.Add(_ok)

        Dim _cancel As New Button()
        _cancel.Text = "&Cancel"
        _cancel.DialogResult = DialogResult.Cancel
        _form.Controls.Add(_cancel)

        Dim _R As String = ""
        If _form.ShowDialog = _
            Windows.Forms.DialogResult.OK Then
            If _g.SelectedRows.Count > 0 Then
                ' The row's Tag holds its list index, which stays valid after a column sort.
                _R = _lookups(lookup_name) _
                        (CInt(_g.SelectedRows(0).Tag))(0)
            End If
        End If

        ' The handlers are detached before the controls are disposed. This works because
        ' RemoveHandler matches a new delegate to the same method and target.
        RemoveHandler _form.Shown, _
            New EventHandler(AddressOf _lookup_shown)
        RemoveHandler _form.KeyPress, _
            New KeyPressEventHandler(AddressOf _lookup_keypress)

        RemoveHandler _g.CellDoubleClick, _
            New DataGridViewCellEventHandler(AddressOf _lookup_cell_dclick)

        _form.Controls.Remove(_cancel)
        _form.Controls.Remove(_ok)
        _form.Controls.Remove(_g)

        _cancel.Dispose()
        _ok.Dispose()
        _g.Dispose()
        ' Form.Font is read before the form is disposed so the Font created above can be released
        ' after it.
        Dim _font As Drawing.Font = _form.Font
        _form.Dispose()
        _font.Dispose()

        Return _R

    End Function

End Class
