''' <summary>
''' Exercises the auto-replace window through its buttons and menus, then reads the AutoReplace
''' table of Number.dbf back with Query to confirm what was stored. Window shows the main strip and
''' ticks its Replace toggle, then returns the default frmAutoreplace instance. Steps that raise a
''' modal message box are started with UI.Post, so that this thread stays free to answer the box
''' with UI.AnswerMessageBox. All other steps use UI.Run, which waits for the work and rethrows its
''' errors here. The first and third tests expect the table to start with four rows.
''' </summary>
Public Class ReplaceTests
    Private Function Window() As frmAutoreplace
        Dim F = Strip.Main()
        Return UI.Run(Function()
                          F.ToggleButton_Replace.Checked = True
                          Return Program.Forms.frmAutoreplace
                      End Function)
    End Function

    Private Sub SelectRow(ByVal A As frmAutoreplace, ByVal Row As Integer)
        ' Rows is zero-based, so row 4 is the fifth row, the one Add appends in the first test.
        A.DGV_AutoReplase.CurrentCell = A.DGV_AutoReplase.Rows(Row).Cells(0)
    End Sub

    <Fact>
    Public Sub AddEditAndDelete_AreSavedToNumberDbf()
        Dim A = Window()
        ' The same query checks the add, the edit and the delete. It reads the row by its ID_Str
        ' rather than by its position.
        Dim Nom As String = "SELECT Nom FROM AutoReplace WHERE ID_Str = 'NMQTA'"
        UI.Run(Sub()
                   Assert.True(A.Visible)
                   Assert.Equal(4, A.DGV_AutoReplase.Rows.Count)
                   A.Cmd_Add.PerformClick()
                   Dim E = Program.Forms.frmEditAuto
                   ' With four rows present, the edit box proposes ID 5 for the new entry.
                   Assert.Equal("5", E.TB_ID.Text)
                   E.TB_ThayThe.Text = "NMQTA"
                   E.TB_Nom.Text = "南無觀世音"
                   E.TB_Detail.Text = "Nam mô Quán Thế Âm"
                   E.cmd_Ok.PerformClick()
                   Assert.Equal(5, A.DGV_AutoReplase.Rows.Count)
               End Sub)
        ' Query runs after UI.Run has returned, so the row must already have been written by the
        ' time the OK click finished.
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
        ' UI.Run would block until the confirmation box closed, and this thread could then never
        ' answer it. Post returns at once instead.
        UI.Post(Sub() A.Cmd_Delete.PerformClick())
        Assert.Equal("Bạn có chắc chắn muốn xóa không ?", UI.AnswerMessageBox(DialogResult.Yes))
        ' The grid loses its row only after the box is answered, so the test polls for the change.
        UI.WaitFor(Function() A.DGV_AutoReplase.Rows.Count = 4)
        ' ExecuteScalar returns Nothing when no row matches.
        Assert.Null(Query("Number.dbf", Nom))
        UI.Run(Sub() A.Close())
    End Sub

    <Fact>
    Public Sub WithEveryRowDeleted_TheFirstEntryIsAddedThroughTheDialog()
        Dim F = Strip.Main()
        ' Both statements run in one call. The current rows are copied into Saved, and only rows
        ' with ID 1 or lower remain.
        Query("Number.dbf", "CREATE TABLE Saved AS SELECT * FROM AutoReplace; DELETE FROM AutoReplace WHERE ID > 1")
        Try
            UI.Run(Sub()
                       F.LoadAutoReplace()
                       Main_s.AutoReplceDGV_SelectRow = 0
                       Main_s.AutoReplceDGV_TopRow = 0
                   End Sub)
            Dim A = Window()
            Dim Failure As Exception = Nothing
            ' An exception thrown in posted work never reaches this thread, so it is captured and
            ' asserted at the end.
            UI.Post(Sub()
                        Try
                            A.Cmd_Delete.PerformClick()
                        Catch ex As Exception
                            Failure = ex
                        End Try
                    End Sub)
            UI.AnswerMessageBox(DialogResult.Yes)
            Dim Emptied As Boolean = UI.WaitFor(Function() A.DGV_AutoReplase.Rows.Count = 0)
            Assert.Null(Failure)
            Assert.True(Emptied)
            Dim E = UI.Run(Function()
                               ' UI.Run rethrows any error from double-clicking the empty grid,
                               ' which fails the test.
                               UI.Raise(A.DGV_AutoReplase, "OnDoubleClick", EventArgs.Empty)
                               A.Cmd_Add.PerformClick()
                               Return Program.Forms.frmEditAuto
                           End Function)
            ' OK with blank fields raises a message box, so the click is posted. The edit box must
            ' stay open afterwards, proposing ID 1 for the empty table.
            UI.Post(Sub() E.cmd_Ok.PerformClick())
            Assert.Equal("Phải nhập đầy đủ thông tin!", UI.AnswerMessageBox(DialogResult.OK))
            UI.Run(Sub()
                       Assert.True(E.Visible)
                       Assert.Equal("1", E.TB_ID.Text)
                       E.TB_ThayThe.Text = "NMADP"
                       E.TB_Nom.Text = "南無阿彌陀佛"
                       E.cmd_Ok.PerformClick()
                       Assert.Equal(1, A.DGV_AutoReplase.Rows.Count)
                   End Sub)
            UI.Run(Sub() A.Close())
            ' The table is read only once the window has been disposed.
            Assert.True(UI.WaitFor(Function() A.IsDisposed))
            Assert.Equal("南無阿彌陀佛", Query("Number.dbf", "SELECT Nom FROM AutoReplace WHERE ID_Str = 'NMADP'"))
        Finally
            ' The Finally block restores the saved rows even if an assertion failed.
            Query("Number.dbf", "DELETE FROM AutoReplace; INSERT INTO AutoReplace SELECT * FROM Saved; DROP TABLE Saved")
            UI.Run(Sub() F.LoadAutoReplace())
        End Try
    End Sub

    <Fact>
    Public Sub CopyNomAndCopyViet_ThenClosingUnticksTheToggle()
        Dim A = Window()
        UI.Run(Sub()
                   SelectRow(A, 0)
                   A.MNU_CopyNom.PerformClick()
                   Assert.Equal("南無阿彌陀佛", Clipboard.GetText())
                   A.MNU_CopyViet.PerformClick()
                   ' The Viet copy joins the ID_Str and the detail with " -:- ".
                   Assert.Equal("NMADP -:- Nam mô A Di Đà Phật", Clipboard.GetText())
                   A.Close()
                   Assert.False(Strip.Main().ToggleButton_Replace.Checked)
               End Sub)
    End Sub
End Class
