Public Class ReplaceTests
    Private Function Window() As frmAutoreplace
        Dim F = Strip.Main()
        Return UI.Run(Function()
                          F.ToggleButton_Replace.Checked = True
                          Return Program.Forms.frmAutoreplace
                      End Function)
    End Function

    Private Sub SelectRow(ByVal A As frmAutoreplace, ByVal Row As Integer)
        A.DGV_AutoReplase.CurrentCell = A.DGV_AutoReplase.Rows(Row).Cells(0)
    End Sub

    <Fact>
    Public Sub AddEditAndDelete_AreSavedToNumberDbf()
        Dim A = Window()
        Dim Nom As String = "SELECT Nom FROM AutoReplace WHERE ID_Str = 'NMQTA'"
        UI.Run(Sub()
                   Assert.True(A.Visible)
                   Assert.Equal(4, A.DGV_AutoReplase.Rows.Count)
                   A.Cmd_Add.PerformClick()
                   Dim E = Program.Forms.frmEditAuto
                   Assert.Equal("5", E.TB_ID.Text)
                   E.TB_ThayThe.Text = "NMQTA"
                   E.TB_Nom.Text = "南無觀世音"
                   E.TB_Detail.Text = "Nam mô Quán Thế Âm"
                   E.cmd_Ok.PerformClick()
                   Assert.Equal(5, A.DGV_AutoReplase.Rows.Count)
               End Sub)
        Assert.Equal("南無觀世音", Query("Number.dbf", Nom))
        UI.Run(Sub()
                   SelectRow(A, 4)
                   A.Cmd_Edit.PerformClick()
                   Dim E = Program.Forms.frmEditAuto
                   Assert.Equal("NMQTA", E.TB_ThayThe.Text)
                   E.TB_Nom.Text = "南無觀世音菩薩"
                   E.cmd_Ok.PerformClick()
               End Sub)
        Assert.Equal("南無觀世音菩薩", Query("Number.dbf", Nom))
        UI.Run(Sub() SelectRow(A, 4))
        UI.Post(Sub() A.Cmd_Delete.PerformClick())
        Assert.Equal("Bạn có chắc chắn muốn xóa không ?", UI.AnswerMessageBox(DialogResult.Yes))
        UI.WaitFor(Function() A.DGV_AutoReplase.Rows.Count = 4)
        Assert.Null(Query("Number.dbf", Nom))
        UI.Run(Sub() A.Close())
    End Sub

    <Fact>
    Public Sub CopyNomAndCopyViet_ThenClosingUnticksTheToggle()
        Dim A = Window()
        UI.Run(Sub()
                   SelectRow(A, 0)
                   A.MNU_CopyNom.PerformClick()
                   Assert.Equal("南無阿彌陀佛", Clipboard.GetText())
                   A.MNU_CopyViet.PerformClick()
                   Assert.Equal("NMADP -:- Nam mô A Di Đà Phật", Clipboard.GetText())
                   A.Close()
                   Assert.False(Strip.Main().ToggleButton_Replace.Checked)
               End Sub)
    End Sub
End Class
