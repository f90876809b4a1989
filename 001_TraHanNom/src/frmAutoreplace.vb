' Shows the shared table dt_Num_Repl in a grid. From the grid the user can copy an entry's Nom
' text to the clipboard or send it to Word, open frmEditAuto to add or edit an entry, or delete
' the chosen row through da_Num_Repl. The grid's scroll position and selected row are kept in
' AutoReplceDGV_TopRow and AutoReplceDGV_SelectRow. The scroll and selection handlers update these
' values, and Load restores them after binding. LoadData is raised while the grid is being bound
' or unbound, so those handlers leave the saved position alone. Repl_Edit tells the editing path
' whether an add or an edit was chosen.
Imports System.Data.OleDb
Public Class frmAutoreplace
    Dim AddContext As Boolean = False
    Dim nonNumberEntered As Boolean = False
    Const ConMSH_Add_MENU As String = "Thêm"
    Const ConMSH_Edit_MENU As String = "Chỉnh sửa"
    Const ConMSH_Del_MENU As String = "Xóa"
    ''' <summary>
    ''' True from the moment Edit unbinds the grid, or Load starts binding it, until the end of
    ''' Load; the scroll and selection handlers skip saving the position while it is set.
    ''' </summary>
    Public LoadData As Boolean = False

    ''' <summary>
    ''' Styles the grid after dt_Num_Repl is bound, so it must run after DataSource is set; it
    ''' expects the columns ID, ID_Str, Nom and Detail to exist.
    ''' </summary>
    Sub Tittle()
        Dim I As Integer
        For I = 0 To DGV_AutoReplase.Rows.Count - 1
            ' Rows 0, 2, 4 and so on get the tint, while odd rows keep the default colour, which
            ' gives alternating stripes.
            If (I Mod 2 = 0 Or I = 0) Then
                DGV_AutoReplase.Rows(I).DefaultCellStyle.BackColor = Color.AntiqueWhite
            End If
        Next
        DGV_AutoReplase.Columns("ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGV_AutoReplase.Columns("ID").DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Bold)
        DGV_AutoReplase.Columns("ID").HeaderText = "STT"
        DGV_AutoReplase.Columns("ID_Str").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DGV_AutoReplase.Columns("ID_Str").DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Regular)
        DGV_AutoReplase.Columns("ID_Str").HeaderText = "Thay thế"
        DGV_AutoReplase.Columns("Nom").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DGV_AutoReplase.Columns("Nom").DefaultCellStyle.Font = New System.Drawing.Font("chu nom khai", 13, FontStyle.Regular)
        DGV_AutoReplase.Columns("Nom").HeaderText = "Câu thay thế"

        DGV_AutoReplase.Columns("Detail").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DGV_AutoReplase.Columns("Detail").DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 9, FontStyle.Regular)
        DGV_AutoReplase.Columns("Detail").HeaderText = "Ghi chú"

        With DGV_AutoReplase.Columns("ID")
            .Width = 41
        End With

        With DGV_AutoReplase.Columns("ID_Str")
            .Width = 60
        End With

        With DGV_AutoReplase.Columns("Nom")
            .Width = 300
        End With

        With DGV_AutoReplase.Columns("Detail")
            .Width = 250
        End With

        ' With programmatic sorting a header click does not reorder rows, so a grid row index
        ' keeps matching the same index in dt_Num_Repl, which Del and Edit rely on.
        For I = 0 To DGV_AutoReplase.Columns.Count - 1
            DGV_AutoReplase.Columns(I).SortMode = DataGridViewColumnSortMode.Programmatic
        Next

    End Sub

    ''' <summary>
    ''' Copies the Nom text of the first selected row to the clipboard. When the main form's QLHS
    ''' toggle is off, the text is also passed to Send2MSWord. The range check stops a stale saved
    ''' index from reaching an empty or shrunken grid.
    ''' </summary>
    Private Sub DGV_AutoReplase_DoubleClick(sender As Object, e As System.EventArgs) Handles DGV_AutoReplase.DoubleClick
        ''------------------------------------------------------
        If AutoReplceDGV_SelectRow >= 0 And AutoReplceDGV_SelectRow < DGV_AutoReplase.Rows.Count Then
            ''------------------------------------------------------
            Dim row As DataGridViewRow = DGV_AutoReplase.SelectedRows(0)
            Dim Str As String = CStr(row.Cells("Nom").Value)
            Clipboard.SetText(Str)
            If frmTraHanNom.ToggleButton_QLHS.Checked = True Then
                Clipboard.SetText(Str)
            Else
                Call Send2MSWord(Str)
            End If
        End If
        ''------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Shared by the add and edit buttons and menu items: it hides this form, saves the position,
    ''' unbinds the grid and opens frmEditAuto owned by frmTraHanNom. For an edit, the editor opens
    ''' only when the saved index is inside dt_Num_Repl; otherwise this form stays hidden with its
    ''' grid unbound.
    ''' </summary>
    Private Sub DGV_AutoReplase_Edit()
        Me.Hide()
        ' The position is saved before unbinding, because the grid loses it once DataSource is
        ' cleared. Load rebinds and restores it. An empty grid has no current cell to save.
        AutoReplceDGV_TopRow = DGV_AutoReplase.FirstDisplayedScrollingRowIndex
        If DGV_AutoReplase.CurrentCell IsNot Nothing Then AutoReplceDGV_SelectRow = DGV_AutoReplase.CurrentCell.RowIndex

        ' Set before clearing DataSource so that the selection events raised while the grid
        ' empties don't overwrite the values just saved.
        LoadData = True
        DGV_AutoReplase.DataSource = Nothing
        If Repl_Edit = True Then
            If AutoReplceDGV_SelectRow < dt_Num_Repl.Rows.Count Then
                frmEditAuto.Show(frmTraHanNom)
            End If
        Else
            frmEditAuto.Show(frmTraHanNom)
        End If

    End Sub

    ''' <summary>
    ''' After the user confirms, marks the row at the saved index as deleted, writes the delete to
    ''' the database, then moves the selection to a row that still exists.
    ''' </summary>
    Private Sub DGV_AutoReplase_Del()

        If dt_Num_Repl.Rows.Count > 0 Then
            Dim strmsg = MsgBox("Bạn có chắc chắn muốn xóa không ?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Xóa dữ liệu")

            If strmsg <> vbYes Then Exit Sub
            If AutoReplceDGV_SelectRow < dt_Num_Repl.Rows.Count Then
                Dim Row As DataRow
                Row = dt_Num_Repl.Rows(AutoReplceDGV_SelectRow)
                Row.BeginEdit()
                Row.Delete()
                Row.EndEdit()

                Dim cmd As OleDbCommand = New OleDbCommand("DELETE FROM AutoReplace WHERE ID = @ID", con_Num)
                Dim MyParameter1 As OleDbParameter = cmd.Parameters.Add("@ID", OleDbType.Numeric, 0, "ID")
                ' A deleted row's current values can no longer be read, so the ID must come from
                ' the Original version, or Update would fail to build the command.
                MyParameter1.SourceVersion = DataRowVersion.Original
                da_Num_Repl.DeleteCommand = cmd
                ' Update runs the DELETE for each row marked Deleted; on success the row leaves
                ' dt_Num_Repl, so Rows.Count drops by one.
                da_Num_Repl.Update(dt_Num_Repl)

                ' Example: with 5 rows, deleting index 4 leaves indexes 0–3, so the index becomes
                ' 3. Deleting index 2 keeps 2, which now holds the next entry. Deleting the only
                ' row gives -1, and the reselect is skipped.
                If AutoReplceDGV_SelectRow > dt_Num_Repl.Rows.Count - 1 Then
                    AutoReplceDGV_SelectRow = AutoReplceDGV_SelectRow - 1
                End If

                If AutoReplceDGV_SelectRow >= 0 Then
                    ' Keeps the column the user was in; this needs the grid to still have a
                    ' current cell.
                    DGV_AutoReplase.CurrentCell = DGV_AutoReplase.Rows(AutoReplceDGV_SelectRow).Cells(DGV_AutoReplase.CurrentCell.ColumnIndex)
                    DGV_AutoReplase.CurrentRow.Selected = True
                End If
            End If
        End If
    End Sub

    Private Sub Cmd_Edit_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_Edit.Click
        Repl_Edit = True
        Call DGV_AutoReplase_Edit()
    End Sub

    Private Sub Cmd_Add_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_Add.Click
        Repl_Edit = False
        Call DGV_AutoReplase_Edit()
    End Sub

    Private Sub Cmd_Delete_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_Delete.Click
        Call DGV_AutoReplase_Del()
        ' When the saved index points past the end of a non-empty grid, AddContext keeps its
        ' value; in every other case it is cleared.
        If AutoReplceDGV_SelectRow >= DGV_AutoReplase.Rows.Count And DGV_AutoReplase.Rows.Count <> 0 Then
            Exit Sub
        End If
        AddContext = False
    End Sub

    Private Sub DGV_AutoReplase_Scroll(sender As Object, e As _
                                  System.Windows.Forms.ScrollEventArgs) Handles DGV_AutoReplase.Scroll
        ' Saves the top row and the current row while the user scrolls, unless a bind or unbind is
        ' in progress.
        If LoadData = False Then
            AutoReplceDGV_TopRow = DGV_AutoReplase.FirstDisplayedScrollingRowIndex
            AutoReplceDGV_SelectRow = DGV_AutoReplase.CurrentCell.RowIndex
        End If
    End Sub

    Private Sub DGV_AutoReplase_SelectionChanged(sender As Object, e As System.EventArgs) Handles DGV_AutoReplase.SelectionChanged
        If LoadData = False And DGV_AutoReplase.CurrentCell IsNot Nothing Then
            AutoReplceDGV_TopRow = DGV_AutoReplase.FirstDisplayedScrollingRowIndex
            AutoReplceDGV_SelectRow = DGV_AutoReplase.CurrentCell.RowIndex
        End If
        ' The saved index is echoed into TextBox1 whenever the grid has rows, even during loading.
        If DGV_AutoReplase.RowCount > 0 Then
            TextBox1.Text = CStr(AutoReplceDGV_SelectRow)
            AddContext = True
        End If
    End Sub

    Private Sub frmAutoreplace_FormClosed(ByVal sender As Object, _
                                  ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                                  Handles Me.FormClosed
        ' Unchecks the main form's replace toggle so it matches this window being closed.
        frmTraHanNom.ToggleButton_Replace.Checked = False
    End Sub

    Private Sub frmAutoreplace_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Binding moves the current cell to row 0 and raises selection events; LoadData keeps
        ' those events from replacing the saved position before it is restored below.
        LoadData = True
        Icon = My.Resources.Nom_Win7_1
        DGV_AutoReplase.RowTemplate.Height = 25
        DGV_AutoReplase.DataSource = dt_Num_Repl

        Call Tittle()
        If DGV_AutoReplase.Rows.Count > 0 Then
            DGV_AutoReplase.FirstDisplayedScrollingRowIndex = AutoReplceDGV_TopRow
            ' The saved index must be below Rows.Count here, and the column of the current cell
            ' set by binding is kept.
            DGV_AutoReplase.CurrentCell = DGV_AutoReplase.Rows(AutoReplceDGV_SelectRow).Cells(DGV_AutoReplase.CurrentCell.ColumnIndex)
            DGV_AutoReplase.CurrentRow.Selected = True
        End If
        LoadData = False
    End Sub

    Private Sub textBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        ' Initialize the flag to false.
        nonNumberEntered = False

        ' Determine whether the keystroke is a number from the top of the keyboard.
        If e.KeyCode < 48 OrElse e.KeyCode > 57 Then

            ' Determine whether the keystroke is a number from the keypad.
            If e.KeyCode < 96 OrElse e.KeyCode > 105 Then

                ' Determine whether the keystroke is a backspace.
                If e.KeyCode <> 8 Then

                    ' A key other than 0-9 or backspace was pressed.
                    ' Set the flag to true and evaluate in KeyPress event.
                    nonNumberEntered = True
                End If
            End If
        End If
        'If shift key was pressed, it's not a number.
        If Control.ModifierKeys = Keys.Shift Then
            ' Control.ModifierKeys equals Keys.Shift only when Shift is the sole modifier held, so
            ' Ctrl+Shift with a digit is not caught by this test.
            nonNumberEntered = True
        End If

    End Sub

    ''' <summary>
    ''' KeyDown fires before KeyPress for the same keystroke, so the flag here always reflects the
    ''' key just pressed.
    ''' </summary>
    Private Sub textBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress

        ' Check for the flag being set in the KeyDown event.
        If nonNumberEntered = True Then

            ' Stop the character from being entered into the control.
            e.Handled = True
        End If

    End Sub

    Private Sub Cmd_Exit_Click(sender As System.Object, e As System.EventArgs) Handles Cmd_Exit.Click
        Me.Close()
    End Sub

    Private Sub MNU_Edit_Click(sender As System.Object, e As System.EventArgs) Handles MNU_Edit.Click
        Repl_Edit = True
        Call DGV_AutoReplase_Edit()
    End Sub

    Private Sub MNU_Add_Click(sender As System.Object, e As System.EventArgs) Handles MNU_Add.Click
        Repl_Edit = False
        Call DGV_AutoReplase_Edit()
    End Sub

    Private Sub MNU_Del_Click(sender As System.Object, e As System.EventArgs) Handles MNU_Del.Click
        Call DGV_AutoReplase_Del()
    End Sub

    Private Sub MNU_CopyNom_Click(sender As System.Object, e As System.EventArgs) Handles MNU_CopyNom.Click
        If DGV_AutoReplase.Rows.Count > 0 Then
            ' The row check alone does not guarantee a selected row; SelectedRows(0) needs at
            ' least one.
            Dim row As DataGridViewRow = DGV_AutoReplase.SelectedRows(0)
            Dim Str As String = CStr(row.Cells("Nom").Value)
            Clipboard.SetText(Str)
        End If
    End Sub

    Private Sub MNU_CopyViet_Click(sender As System.Object, e As System.EventArgs) Handles MNU_CopyViet.Click
        If DGV_AutoReplase.Rows.Count > 0 Then
            Dim row As DataGridViewRow = DGV_AutoReplase.SelectedRows(0)
            ' Example: ID_Str "abc" and Detail "note" give "abc -:- note".
            Dim Str As String = CStr(row.Cells("ID_Str").Value & " -:- " & row.Cells("Detail").Value)
            Clipboard.SetText(Str)
        End If
    End Sub
End Class
