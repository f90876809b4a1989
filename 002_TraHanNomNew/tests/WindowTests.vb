Imports TraHanNomNew

Public Class WindowTests
    <Fact>
    Public Sub TheDictionaryWindow_SearchesAndClosingUnticksTheMenu()
        Dim F = Strip.Main()
        UI.Run(Sub()
                   ' Under Khác, as at a start with it remembered, the dictionary comes from its file.
                   F.cmd_Khac.PerformClick()
                   modul_ketnoi.con_findComp.Close()
                   F.MNU_TuDien_1.PerformClick()
                   Dim D = Program.Forms.frmMenufindComp
                   ' A pattern ending in an asterisk lists two rows, and closing the window
                   ' unticks MNU_TuDien.
                   D.TB_TRatu.Text = "Phật*"
                   Assert.Equal(2, D.DGV_findComp.Rows.Count)
                   D.Close()
                   Assert.False(F.MNU_TuDien.Checked)
                   F.cmd_Nom.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub HideOptionsAndDrag_AndTheTrayMenuShowsAndExits()
        Dim F = Strip.Main()
        UI.Run(Sub()
                   ' cmd_Hi2Tray minimizes the window; the tray menu's mnuDisplayForm restores and
                   ' activates it.
                   F.cmd_Hi2Tray.PerformClick()
               End Sub)
        Assert.True(UI.WaitFor(Function() F.WindowState = FormWindowState.Minimized))
        UI.Run(Sub() F.mnuDisplayForm.PerformClick())
        Assert.True(UI.WaitFor(Function() F.WindowState = FormWindowState.Normal))
        UI.Run(Sub()
                   F.cmd_Option.PerformClick()
                   Assert.True(F.ContextMenuOptions.Visible)
                   F.ContextMenuOptions.Close()
                   F.Location = New Point(100, 100)
               End Sub)
        UI.WaitFor(Function() F.Location = New Point(100, 100))
        UI.Run(Sub()
                   ' Dragging the title from (5,5) to (15,25) moves the window by (10,20), from
                   ' 100,100 to 110,120. It also stores "110|120", the form that the load splits
                   ' back into a location.
                   UI.Raise(F.LB_Tittle, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                   UI.Raise(F.LB_Tittle, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 15, 25, 0))
                   UI.Raise(F.LB_Tittle, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 15, 25, 0))
               End Sub)
        Assert.True(UI.WaitFor(Function() F.Location = New Point(110, 120)))
        Assert.Equal("110|120", Main_s.RReg("QLHS_pagoda\TraHanNom", "StrLocation"))
        UI.Run(Sub()
                   F.ToggleButton_Replace.Checked = False
                   ' The first click opens the replace window while ToggleButton_Replace is off;
                   ' mnuExit then disposes the main window.
                   F.MNU_Replace_1.PerformClick()
                   Assert.True(Program.Forms.frmAutoreplace.Visible)
                   F.MNU_Replace_1.PerformClick()
                   F.mnuExit.PerformClick()
                   Assert.True(F.IsDisposed)
               End Sub)
        ' The next start reads the stored position back from the registry and places the window
        ' there.
        Dim Again = Strip.Main()
        Assert.True(UI.WaitFor(Function() Again.Location = New Point(110, 120)))
    End Sub
End Class
