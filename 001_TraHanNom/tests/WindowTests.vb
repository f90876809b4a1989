Imports TraHanNom

''' <summary>
''' Drives the main strip's hide, options, drag and fade behaviour, and its saving of options on
''' exit.
''' </summary>
Public Class WindowTests
    <Fact>
    Public Sub HideOptionsDragAndFade()
        Dim F = Strip.Main()
        UI.Run(Sub()
                   F.cmd_Hi2Tray.PerformClick()
               End Sub)
        ' The window manager applies minimizing later, so the test polls for the state.
        Assert.True(UI.WaitFor(Function() F.WindowState = FormWindowState.Minimized))
        UI.Run(Sub()
                   F.WindowState = FormWindowState.Normal
                   F.cmd_Option.PerformClick()
                   Assert.True(F.ContextMenuStripTasbar.Visible)
                   F.ContextMenuStripTasbar.Close()
                   F.Location = New Point(100, 100)
               End Sub)
        UI.WaitFor(Function() F.Location = New Point(100, 100))
        UI.Run(Sub()
                   ' The press is at (5,5) and the move at (15,25). MouseMove therefore shifts the
                   ' form by (10,20), from (100,100) to (110,120), and sets Opacity back to 1.
                   UI.Raise(F.LB_Tittle, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                   UI.Raise(F.LB_Tittle, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 15, 25, 0))
                   UI.Raise(F.LB_Tittle, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 15, 25, 0))
                   Assert.Equal(1.0, F.Opacity)
               End Sub)
        Assert.True(UI.WaitFor(Function() F.Location = New Point(110, 120)))
        ' With no further mouse movement, Opacity has to drop below 1 within 15 seconds.
        Assert.True(UI.WaitFor(Function() F.Opacity < 1.0, 15))
    End Sub

    <Fact>
    Public Sub Exit_WritesOptionIni_AndTheNextStartReadsItBack()
        Dim F = Strip.Main()
        UI.Run(Sub()
                   F.CheckBox_Full.Checked = False
                   F.Location = New Point(40, 60)
               End Sub)
        UI.WaitFor(Function() F.Location = New Point(40, 60))
        UI.Run(Sub()
                   F.MNU_Exit.PerformClick()
                   Assert.True(F.IsDisposed)
               End Sub)
        Dim Lines = IO.File.ReadAllLines(IO.Path.Combine(Application.StartupPath, "data", "Option.ini"))
        ' The first field holds CheckBox_Full, which was just unticked.
        Assert.Equal("False|True|True", Lines(0))
        Assert.Equal("40|60", Lines(1))
        ' The disposed form is replaced by a new default instance, which must read the saved state
        ' back.
        Dim Again = Strip.Main()
        UI.Run(Sub()
                   Assert.NotSame(F, Again)
                   Assert.False(Again.CheckBox_Full.Checked)
                   Assert.Equal(New Point(40, 60), Again.Location)
                   ' Full is ticked again and saved, so that later tests start from the full list.
                   Again.CheckBox_Full.Checked = True
                   Again.SaveOptionfile()
               End Sub)
    End Sub
End Class
