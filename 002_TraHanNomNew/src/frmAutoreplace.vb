''' <summary>
''' Lists the auto-replace entries held in the shared table dt_Num_Repl in a grid, lets the user
''' copy or send an entry's text, and starts add, edit and delete actions on it. The grid's first
''' visible row and current row are kept in Main_s.AutoReplceDGV_TopRow and
''' Main_s.AutoReplceDGV_SelectRow, so the view can be restored each time the form loads. LoadData
''' stops the scroll and selection handlers from overwriting those saved values while the grid is
''' being bound or unbound. Add and edit unbind the grid, hide this form and open frmEditAuto.
''' Delete marks the table row as deleted and writes the change to the database through da_Num_Repl.
''' </summary>
Public Class frmAutoreplace
    ''' <summary>
    ''' nonNumberEntered carries the KeyDown decision over to the KeyPress event that follows,
    ''' because KeyPress sees only the character and not the key code.
    ''' </summary>
    Dim AddContext As Boolean = False, nonNumberEntered As Boolean = False
    ''' <summary>
    ''' While True, Scroll and SelectionChanged leave the saved top row and selected row alone; Load
    ''' sets it only for the binding step, and Edit leaves it set after unbinding.
    ''' </summary>
    Public LoadData As Boolean = False
    Const ConMSH_Add_MENU = "Thêm"
    Const ConMSH_Edit_MENU = "Chỉnh sửa"
    Const ConMSH_Del_MENU = "Xóa"
    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.NomText
    End Sub

    ''' <summary>
    ''' Must run after DataSource is set, because it looks up the columns ID, ID_Str, Nom and Detail
    ''' by name and shades the rows that binding created.
    ''' </summary>
    Sub Tittle()
        Dim one_column As DataGridViewColumn
        ' Tô màu hàng le
        For Curr = 0 To DGV_AutoReplase.Rows.Count - 1
            ' Rows with even indices get the shade, so with 5 rows the 1st, 3rd and 5th are
            ' coloured.
            If (Curr Mod 2 = 0) Or (Curr = 0) Then
                DGV_AutoReplase.Rows(Curr).DefaultCellStyle.BackColor = Color.AntiqueWhite
            End If
        Next Curr
        DGV_AutoReplase.Columns("ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DGV_AutoReplase.Columns("ID").DefaultCellStyle.Font = New Font("Tahoma", 9, FontStyle.Bold)
        DGV_AutoReplase.Columns("ID").HeaderText = "STT"
        DGV_AutoReplase.Columns("ID_Str").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DGV_AutoReplase.Columns("ID_Str").DefaultCellStyle.Font = New Font("Tahoma", 9, FontStyle.Regular)
        DGV_AutoReplase.Columns("ID_Str").HeaderText = "Thay thế"
        DGV_AutoReplase.Columns("Nom").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        ' The replacement text column takes its font name from Main_s.SetFont_Basic and is drawn
        ' larger, at 13 points.
        DGV_AutoReplase.Columns("Nom").DefaultCellStyle.Font = New Font(Main_s.SetFont_Basic, 13, FontStyle.Regular)
        DGV_AutoReplase.Columns("Nom").HeaderText = "Câu thay thế"
        DGV_AutoReplase.Columns("Detail").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        DGV_AutoReplase.Columns("Detail").DefaultCellStyle.Font = New Font("Tahoma", 9, FontStyle.Regular)
        DGV_AutoReplase.Columns("Detail").HeaderText = "Ghi chú"
        'Change Width of One Column.
        one_column = DGV_AutoReplase.Columns("ID")
        one_column.Width = 41
        one_column = DGV_AutoReplase.Columns("ID_Str")
        one_column.Width = 60
        one_column = DGV_AutoReplase.Columns("Nom")
        one_column.Width = 300
        one_column = DGV_AutoReplase.Columns("Detail")
        one_column.Width = 250
        ' With Programmatic sort mode a header click does not reorder the rows, so a grid row
        ' index stays equal to its index in dt_Num_Repl, which Edit and Del depend on.
        For i = 0 To DGV_AutoReplase.Columns.Count - 1
            DGV_AutoReplase.Columns(i).SortMode = DataGridViewColumnSortMode.Programmatic
        Next
    End Sub
    Private Sub DGV_AutoReplase_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV_AutoReplase.DoubleClick
        ' Only the bounds of the saved index are checked; the text itself is read from the first
        ' selected row.
        If Main_s.AutoReplceDGV_SelectRow >= 0 And Main_s.AutoReplceDGV_SelectRow < DGV_AutoReplase.Rows.Count Then
            Dim one_row As DataGridViewRow = DGV_AutoReplase.SelectedRows(0)
            Dim TextVN As String = one_row.Cells("Nom").Value
            Clipboard.SetText(TextVN)
            ' When the toggle is on, the text stays on the clipboard only; otherwise Cmd_Id is
            ' reset to 0 and the text is passed to WordInput.Send2MSWord.
            If frmTraHanNom.ToggleButton_QLHS.Checked = True Then
                Clipboard.SetText(TextVN)
            Else
                Main_s.Cmd_Id = 0
                WordInput.Send2MSWord(TextVN)
            End If
        End If
    End Sub
    Private Sub DGV_AutoReplase_Edit()
        Me.Hide()
        ' The position is saved before unbinding, because clearing DataSource empties the grid's
        ' rows. An empty grid has no current cell to save.
        Main_s.AutoReplceDGV_TopRow = DGV_AutoReplase.FirstDisplayedScrollingRowIndex
        If DGV_AutoReplase.CurrentCell IsNot Nothing Then Main_s.AutoReplceDGV_SelectRow = DGV_AutoReplase.CurrentCell.RowIndex
        ' Set before unbinding so that the selection events raised as the grid empties do not
        ' replace the position that was just saved.
        LoadData = True
        DGV_AutoReplase.DataSource = Nothing
        If Main_s.Repl_Edit = True Then
            ' Edit mode opens the editor only when the saved index points at an existing table
            ' row; add mode opens it in every case.
            If Main_s.AutoReplceDGV_SelectRow < dt_Num_Repl.Rows.Count Then
                'Chinh Sua
                frmEditAuto.Show(frmTraHanNom)
            End If
        Else
            'Them Moi
            frmEditAuto.Show(frmTraHanNom)
        End If
    End Sub
    Private Sub DGV_AutoReplase_Del()
        Dim RSP As MsgBoxResult
        Dim aRow As DataRow
        ' With an empty table no prompt is shown and nothing is deleted.
        If dt_Num_Repl.Rows.Count > 0 Then
            RSP = MsgBox("Bạn có chắc chắn muốn xóa không ?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Xóa dữ liệu")
            If RSP <> MsgBoxResult.Yes Then Exit Sub
            If Main_s.AutoReplceDGV_SelectRow < dt_Num_Repl.Rows.Count Then
                aRow = dt_Num_Repl.Rows(Main_s.AutoReplceDGV_SelectRow)
                ' Delete only marks the row as Deleted, so its current values can no longer be
                ' read; the parameter therefore reads ID from the Original version.
                aRow.BeginEdit()
                aRow.Delete()
                aRow.EndEdit()
                Dim ComDel As New OleDb.OleDbCommand("DELETE FROM AutoReplace WHERE ID = @ID", con_Num)
                Dim paramDelete As OleDb.OleDbParameter
                ' The parameter is bound to the source column "ID", so Update fills it in from
                ' each deleted row.
                paramDelete = ComDel.Parameters.Add("@ID", OleDb.OleDbType.Numeric, 0, "ID")
                paramDelete.SourceVersion = DataRowVersion.Original
                da_Num_Repl.DeleteCommand = ComDel
                ' Update issues the DELETE for each row in the Deleted state, after which the row
                ' leaves the table and Rows.Count falls by one.
                da_Num_Repl.Update(dt_Num_Repl)
                ' When the last row was deleted the index moves back one: with 5 rows and index 4,
                ' 4 rows remain and 4 > 3, so the index becomes 3. Deleting the only row leaves
                ' -1, and the check below skips the reselect.
                If Main_s.AutoReplceDGV_SelectRow > dt_Num_Repl.Rows.Count - 1 Then Main_s.AutoReplceDGV_SelectRow -= 1
                If DGV_AutoReplase.Rows.Count > 0 Then
                    ' The new current cell keeps the column that was current before the delete.
                    DGV_AutoReplase.CurrentCell = DGV_AutoReplase.Rows(Main_s.AutoReplceDGV_SelectRow).Cells(DGV_AutoReplase.CurrentCell.ColumnIndex)
                    DGV_AutoReplase.CurrentRow.Selected = True
                End If
            End If
        End If
    End Sub

    Private Sub Cmd_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Edit.Click
        Main_s.Repl_Edit = True
        DGV_AutoReplase_Edit()
    End Sub
    Private Sub Cmd_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Add.Click
        Main_s.Repl_Edit = False
        DGV_AutoReplase_Edit()
    End Sub
    Private Sub Cmd_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmd_Delete.Click
        DGV_AutoReplase_Del()
        ' AddContext stays set only when the saved index is past the end of a grid that still has
        ' rows; in every other case it is cleared.
        If (Main_s.AutoReplceDGV_SelectRow >= DGV_AutoReplase.Rows.Count) And (DGV_AutoReplase.Rows.Count <> 0) Then Exit Sub
        AddContext = False
    End Sub
    Private Sub DGV_AutoReplase_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles DGV_AutoReplase.Scroll
        ' The view position is recorded on every scroll unless the grid is being rebound.
        If LoadData = False Then Main_s.AutoReplceDGV_TopRow = DGV_AutoReplase.FirstDisplayedScrollingRowIndex
        If LoadData = False Then Main_s.AutoReplceDGV_SelectRow = DGV_AutoReplase.CurrentCell.RowIndex
    End Sub

    Private Sub DGV_AutoReplase_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV_AutoReplase.SelectionChanged
        If Not LoadData And DGV_AutoReplase.CurrentCell IsNot Nothing Then
            Main_s.AutoReplceDGV_TopRow = DGV_AutoReplase.FirstDisplayedScrollingRowIndex
            Main_s.AutoReplceDGV_SelectRow = DGV_AutoReplase.CurrentCell.RowIndex
        End If
        ' Shows the saved index in TextBox1 and sets AddContext whenever the grid has rows.
        If DGV_AutoReplase.RowCount > 0 Then
            TextBox1.Text = Main_s.AutoReplceDGV_SelectRow
            AddContext = True
        End If
    End Sub
    Private Sub frmAutoreplace_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Unchecks the main form's toggle so that it matches this form being closed.
        frmTraHanNom.ToggleButton_Replace.Checked = False
    End Sub
    Private Sub frmAutoreplace_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.NomText
        ' Binding raises SelectionChanged, and this flag keeps the saved top row and selected row
        ' from being overwritten before they are restored below.
        LoadData = True
        DGV_AutoReplase.RowTemplate.Height = 25
        DGV_AutoReplase.DataSource = (dt_Num_Repl)
        Tittle()
        If DGV_AutoReplase.Rows.Count > 0 Then
            DGV_AutoReplase.FirstDisplayedScrollingRowIndex = Main_s.AutoReplceDGV_TopRow
            ' Keeps the column of the current cell that binding set and moves only to the saved
            ' row.
            DGV_AutoReplase.CurrentCell = DGV_AutoReplase.Rows(Main_s.AutoReplceDGV_SelectRow).Cells(DGV_AutoReplase.CurrentCell.ColumnIndex)
            DGV_AutoReplase.CurrentRow.Selected = True
        End If
        LoadData = False
    End Sub
    Private Sub textBox1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox1.KeyDown
        nonNumberEntered = False
        ' Keys other than the top-row digits, the numpad digits and Backspace are flagged as
        ' non-numeric.
        If e.KeyCode < Keys.D0 OrElse e.KeyCode > Keys.D9 Then
            If e.KeyCode < Keys.NumPad0 OrElse e.KeyCode > Keys.NumPad9 Then
                If e.KeyCode <> Keys.Back Then
                    nonNumberEntered = True
                End If
            End If
        End If
        ' Shift with a digit key types a symbol, so it is flagged too; the test matches Shift only
        ' when no other modifier is held.
        If Control.ModifierKeys = Keys.Shift Then
            nonNumberEntered = True
        End If
    End Sub

    Private Sub textBox1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox1.KeyPress
        If nonNumberEntered = True Then
            ' Marking the event handled stops the flagged character from reaching the text box.
            e.Handled = True
        End If
    End Sub
    Private Sub Cmd_Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_Exit.Click
        Me.Close()
    End Sub
#Region "Menu Strip"
    Private Sub MNU_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_Edit.Click
        Main_s.Repl_Edit = True
        DGV_AutoReplase_Edit()
    End Sub
    Private Sub MNU_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_Add.Click
        Main_s.Repl_Edit = False
        DGV_AutoReplase_Edit()
    End Sub
    Private Sub MNU_Del_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_Del.Click
        ' Unlike Cmd_Delete, the menu delete leaves AddContext unchanged.
        DGV_AutoReplase_Del()
    End Sub
    Private Sub MNU_CopyNom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_CopyNom.Click
        If DGV_AutoReplase.Rows.Count > 0 Then
            Dim one_row As DataGridViewRow = DGV_AutoReplase.SelectedRows(0)
            Dim TextVN As String = one_row.Cells("Nom").Value
            Clipboard.SetText(TextVN)
        End If
    End Sub
    Private Sub MNU_CopyViet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MNU_CopyViet.Click
        If DGV_AutoReplase.Rows.Count > 0 Then
            Dim one_row As DataGridViewRow = DGV_AutoReplase.SelectedRows(0)
            ' The copied text joins the short code and the note, e.g. "abc -:- note".
            Dim TextVN As String = one_row.Cells("ID_Str").Value & " -:- " & one_row.Cells("Detail").Value
            Clipboard.SetText(TextVN)
        End If
    End Sub
#End Region
End Class
