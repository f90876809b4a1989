Imports System.Data.OleDb

''' <summary>
''' The autocorrect list that findArray applies through AutocorrectStr while the switch is on. Rows
''' are added, changed and deleted with the two boxes and written to the Autocorrect table of
''' Number.dbf.
''' </summary>
Public Class frmAutocorrect

    Private Sub frmAutocorrect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.NomText
        ' The shared Number.dbf connection is opened only if it is closed, and is reused
        ' otherwise.
        If con_Num.State = ConnectionState.Closed Then ketnoi_Num(Path_Basic & "\data\Number.dbf")
        CreateTableAutocorrect(con_Num)

        da_Num_Correct = New OleDbDataAdapter("select * from Autocorrect ORDER BY ID ASC", con_Num)
        da_Num_Correct.InsertCommand = New OleDbCommand("INSERT INTO Autocorrect (ID, Source, Destination) VALUES (?, ?, ?)", con_Num)
        ' OleDb binds "?" markers by position, so parameters must be added in the same order as
        ' the markers in the SQL.
        da_Num_Correct.InsertCommand.Parameters.Add("@ID", OleDbType.Numeric, 0, "ID")
        da_Num_Correct.InsertCommand.Parameters.Add("@Source", OleDbType.VarChar, 0, "Source")
        da_Num_Correct.InsertCommand.Parameters.Add("@Destination", OleDbType.VarChar, 0, "Destination")
        ' Changed and deleted rows are found by the ID they were loaded with.
        da_Num_Correct.UpdateCommand = New OleDbCommand("Update Autocorrect set Source=?, Destination=? WHERE ID = ?", con_Num)
        da_Num_Correct.UpdateCommand.Parameters.Add("@Source", OleDbType.VarChar, 0, "Source")
        da_Num_Correct.UpdateCommand.Parameters.Add("@Destination", OleDbType.VarChar, 0, "Destination")
        ' The original ID locates the stored row even if the row's ID value was changed in memory.
        da_Num_Correct.UpdateCommand.Parameters.Add("@oldID", OleDbType.Numeric, 0, "ID").SourceVersion = DataRowVersion.Original
        da_Num_Correct.DeleteCommand = New OleDbCommand("DELETE FROM Autocorrect WHERE ID = ?", con_Num)
        da_Num_Correct.DeleteCommand.Parameters.Add("@oldID", OleDbType.Numeric, 0, "ID").SourceVersion = DataRowVersion.Original

        ' A new table replaces the shared dt_Num_Correct, which is the table AutocorrectStr scans.
        dt_Num_Correct = New DataTable
        da_Num_Correct.Fill(dt_Num_Correct)
        DGV_Autocorrect.DataSource = dt_Num_Correct
        DGV_Autocorrect.Columns("ID").Visible = False
        ' Copies the menu's state into the checkbox. The CheckedChanged handler below writes any
        ' change back.
        CB_Autocorrect.Checked = frmTraHanNom.MNU_Autocorrect.Checked
    End Sub

    Private Sub DGV_Autocorrect_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV_Autocorrect.SelectionChanged
        If DGV_Autocorrect.CurrentRow Is Nothing Then Exit Sub
        TB_Source.Text = CheckNullStr(DGV_Autocorrect.CurrentRow.Cells("Source").Value)
        TB_Destination.Text = CheckNullStr(DGV_Autocorrect.CurrentRow.Cells("Destination").Value)
    End Sub

    Private Sub Cmd_Add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_Add.Click
        Dim Row As DataRow = dt_Num_Correct.NewRow
        ' The new ID is one more than the highest ID loaded, e.g. IDs 1, 2 and 5 give 6, so gaps
        ' left by deletions are never reused.
        Row("ID") = CheckNullInt(dt_Num_Correct.Compute("Max(ID)", "")) + 1
        Row("Source") = TB_Source.Text
        Row("Destination") = TB_Destination.Text
        dt_Num_Correct.Rows.Add(Row)
        ' Update runs the insert, update or delete command for each changed row only, then marks
        ' the rows unchanged.
        da_Num_Correct.Update(dt_Num_Correct)
    End Sub

    Private Sub Cmd_Edit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_Edit.Click
        If DGV_Autocorrect.CurrentRow Is Nothing Then Exit Sub
        ' The grid is bound to the DataTable, so each row's bound item is a DataRowView.
        Dim Row As DataRow = CType(DGV_Autocorrect.CurrentRow.DataBoundItem, DataRowView).Row
        Row("Source") = TB_Source.Text
        Row("Destination") = TB_Destination.Text
        da_Num_Correct.Update(dt_Num_Correct)
    End Sub

    Private Sub Cmd_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_Delete.Click
        If DGV_Autocorrect.CurrentRow Is Nothing Then Exit Sub
        ' Delete only marks the row as Deleted, and the following Update sends DeleteCommand with
        ' the row's original ID.
        CType(DGV_Autocorrect.CurrentRow.DataBoundItem, DataRowView).Row.Delete()
        da_Num_Correct.Update(dt_Num_Correct)
    End Sub

    Private Sub CB_Autocorrect_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Autocorrect.CheckedChanged
        ' This menu check decides whether findArray passes each token through AutocorrectStr.
        frmTraHanNom.MNU_Autocorrect.Checked = CB_Autocorrect.Checked
    End Sub

    Private Sub Cmd_Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd_Exit.Click
        Me.Close()
    End Sub
End Class
