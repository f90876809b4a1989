' Provides a dialog that adds or edits one row of the shared AutoReplace table held in dt_Num_Repl
' and writes the change back through con_Num. On load, Repl_Edit decides whether the fields are
' filled from the row at AutoReplceDGV_SelectRow or a new ID is proposed. On OK, the row is
' changed or appended, an adapter built by CreateUpdateAdapter saves it, and frmAutoreplace is
' rebound and scrolled back to the affected row. Key handlers on the ID box restrict typing to
' digits.
Imports System.Windows.Forms.DataGridView
Imports System.Data.OleDb

Public Class frmEditAuto

    Private nonNumberEntered As Boolean = False

    'Get name from textbox or get text from click NOM
    Public Function ReadEditAuto()
        ' Returns an empty string when TB_Nom is not the active control.
        Dim selection As String = ""

        If TB_Nom.Name = Me.ActiveControl.Name Then 'read KB in CTTH
            selection = Trim(TB_Nom.SelectedText)
            If selection = "" Then
                ' With nothing selected, checkWordFromAuto picks a word at the caret position
                ' instead.
                selection = checkWordFromAuto(TB_Nom, (TB_Nom.SelectionStart))
            End If
        End If

        Return selection.Trim

    End Function

    Private Sub frmEditAuto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Repl_Edit Then
            Dim dr As DataRow = dt_Num_Repl.Rows(AutoReplceDGV_SelectRow)
            TB_ID.Text = dr("ID")
            TB_ThayThe.Text = dr("ID_Str")
            TB_Nom.Text = dr("NOM")
            TB_Detail.Text = dr("Detail")
        Else
            ' Proposes one past the current row count, e.g. 5 rows give ID 6.
            TB_ID.Text = dt_Num_Repl.Rows.Count + 1
        End If

    End Sub

    ''' <summary>
    ''' KeyDown only sets the flag; KeyPress, which runs after it, cancels the character.
    ''' </summary>
    Private Sub TB_ID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TB_ID.KeyDown
        nonNumberEntered = False

        If e.KeyCode < Keys.D0 OrElse e.KeyCode > Keys.D9 Then
            If e.KeyCode < Keys.NumPad0 OrElse e.KeyCode > Keys.NumPad9 Then
                If e.KeyCode <> Keys.Back Then
                    nonNumberEntered = True
                End If
            End If
        End If

        ' Shift+1 is in the D0–D9 range but types a symbol, so any Shift press is blocked too.
        If Control.ModifierKeys = Keys.Shift Then
            nonNumberEntered = True
        End If
    End Sub

    Private Sub TB_ID_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TB_ID.KeyPress
        If nonNumberEntered = True Then
            e.Handled = True
        End If
    End Sub

    Private Sub cmd_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Ok.Click
        ' Only ID and replacement text are required; NOM and Detail may stay empty.
        If TB_ID.Text.Trim = "" Or TB_ThayThe.Text.Trim = "" Then
            MsgBox("Phải nhập đầy đủ thông tin!", MsgBoxStyle.Information)
            Exit Sub
        Else
            ' Set before the grid is rebound below and cleared again once that is done.
            frmAutoreplace.LoadData = True
            If Repl_Edit Then
                Dim dr As DataRow = dt_Num_Repl.Rows(AutoReplceDGV_SelectRow)
                dr.BeginEdit()
                ' Int() truncates and fails on non-numeric text such as a pasted letter.
                dr("ID") = Int(TB_ID.Text)
                dr("ID_Str") = TB_ThayThe.Text
                dr("NOM") = TB_Nom.Text
                dr("Detail") = TB_Detail.Text
                dr.EndEdit()

                ' The integer 1 converts to True, so the adapter gets the UPDATE command.
                da_Num_Repl = CreateUpdateAdapter(1, con_Num)
                da_Num_Repl.Update(dt_Num_Repl)

            Else
                Dim dr As DataRow = dt_Num_Repl.NewRow
                dr("ID") = Int(TB_ID.Text)
                dr("ID_Str") = TB_ThayThe.Text
                dr("NOM") = TB_Nom.Text
                dr("Detail") = TB_Detail.Text
                dt_Num_Repl.Rows.Add(dr)

                ' 0 converts to False, giving the INSERT command.
                da_Num_Repl = CreateUpdateAdapter(0, con_Num)
                da_Num_Repl.Update(dt_Num_Repl)

                ' Rows.Add appended the row last, so with 6 rows it sits at index 5.
                AutoReplceDGV_SelectRow = dt_Num_Repl.Rows.Count - 1
                AutoReplceDGV_TopRow = AutoReplceDGV_SelectRow 'Set toprow = selectRow
            End If
        End If

        Me.Dispose()
        Me.Close()

        With frmAutoreplace
            .DGV_AutoReplase.DataSource = dt_Num_Repl
            .Tittle()
            .DGV_AutoReplase.FirstDisplayedScrollingRowIndex = AutoReplceDGV_TopRow
            ' Keeps the column that was current while moving to the saved row.
            .DGV_AutoReplase.CurrentCell = .DGV_AutoReplase.Rows(AutoReplceDGV_SelectRow).Cells(.DGV_AutoReplase.CurrentCell.ColumnIndex)
            .DGV_AutoReplase.CurrentRow.Selected = True
            .LoadData = False 'One time LoadData
            .Show(frmTraHanNom)
        End With
    End Sub

    Private Sub cmd_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Cancel.Click
        Repl_Edit = True
        Me.Close()
        frmAutoreplace.Show(frmTraHanNom)
    End Sub

    'If Update, set a new 'ID' value and then update each row.
    Private Shared Function CreateUpdateAdapter(ByVal Update As Boolean, ByVal conn As OleDbConnection) As OleDbDataAdapter
        'create and set up the data adapter
        Dim da As New OleDbDataAdapter

        'set up the update command
        Dim updateCmd As New OleDbCommand
        updateCmd.Connection = conn
        updateCmd.CommandType = System.Data.CommandType.Text
        If Update = True Then
            ' OleDb binds parameters by position, so the Add calls must follow the placeholder
            ' order.
            updateCmd.CommandText = "Update AutoReplace set ID=@ID, ID_Str=@ID_Str, NOM=@NOM, Detail=@Detail WHERE ID = @oldID"
            updateCmd.Parameters.Add("@ID", OleDbType.Numeric, 0, "ID")
            updateCmd.Parameters.Add("@ID_Str", OleDbType.VarChar, 0, "ID_Str")
            updateCmd.Parameters.Add("@NOM", OleDbType.VarChar, 0, "NOM")
            updateCmd.Parameters.Add("@Detail", OleDbType.VarChar, 0, "Detail")
            Dim parameter As OleDbParameter = updateCmd.Parameters.Add("@oldID", OleDbType.Numeric, 0, "ID")
            ' Uses the row's original ID, so a row whose ID was changed is still found by its
            ' stored key.
            parameter.SourceVersion = DataRowVersion.Original

            da.UpdateCommand = updateCmd
        Else
            updateCmd.CommandText = "INSERT INTO AutoReplace (ID, ID_Str, NOM, Detail) VALUES (@ID, @ID_Str, @NOM, @Detail)"
            updateCmd.Parameters.Add("@ID", OleDbType.Numeric, 0, "ID")
            updateCmd.Parameters.Add("@ID_Str", OleDbType.VarChar, 0, "ID_Str")
            updateCmd.Parameters.Add("@NOM", OleDbType.VarChar, 0, "NOM")
            updateCmd.Parameters.Add("@Detail", OleDbType.VarChar, 0, "Detail")

            da.InsertCommand = updateCmd

        End If

        Return da

    End Function


End Class
