''' <summary>
''' The dictionary window. What is typed or put into TB_TRatu is looked up on the Viet column of the
''' table Table_TuDien names; a leading or trailing * is the wildcard.
''' </summary>
Public Class frmMenufindComp

    Private Sub TB_TRatu_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_TRatu.TextChanged
        OpenRecort_findComp("Select * from " & Table_TuDien & " WHERE Viet LIKE ?", Trim(TB_TRatu.Text).Replace("*", "%"))
    End Sub

    Private Sub frmMenufindComp_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmTraHanNom.MNU_TuDien.Checked = False
    End Sub
End Class
