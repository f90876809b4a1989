Imports TraHanNomNew

Public Class ToolsTests
    <Fact>
    Public Sub SetFonts_OkStoresTheFonts_AndTheNextStartReadsThem()
        Dim F = Strip.Main()
        UI.Post(Sub() F.MNU_SetFonts.PerformClick())
        Dim D As frmSetFontPrint = Nothing
        Assert.True(UI.WaitFor(Function()
                                   D = Application.OpenForms.OfType(Of frmSetFontPrint).FirstOrDefault()
                                   Return D IsNot Nothing AndAlso D.Visible
                               End Function))
        UI.Run(Sub()
                   D.RB_fontsExtB.Checked = True
                   D.TB_FontName.Text = "HanaMinB"
                   D.NumericFontSize.Value = 22
                   D.CB_PutFonts.Checked = True
                   ' Apply is expected to store the ExtB font, the size 22 and the CB_PutFonts
                   ' choice, which the restart below reads back.
                   D.Cmd_Apply.PerformClick()
               End Sub)
        F = Strip.Restart()
        UI.Run(Sub()
                   Assert.Equal("HanaMinB", Main_s.SetFont_ExtB)
                   Assert.Equal(22, Main_s.SetFont_Size)
                   Assert.True(Main_s.PutFont_Word)
                   ' PutFont_Word is shared state, so it is set back to False for the tests that
                   ' follow.
                   Main_s.PutFont_Word = False
               End Sub)
    End Sub

    <Fact>
    Public Sub ConvertTheClipboard()
        Dim F = Strip.Main()
        UI.Run(Sub()
                   F.cmd_Nom.PerformClick()
                   ' The clipboard is converted in place and success is reported in a message box.
                   ' "25+" and then "người trời" are both expected to convert.
                   Clipboard.SetText("25+")
               End Sub)
        UI.Post(Sub() F.MNU_Clipboard.PerformClick())
        Assert.Equal("Chuyển thành công !", UI.AnswerMessageBox(DialogResult.OK))
        Assert.Equal("二十五歲", UI.Run(Function() Clipboard.GetText()))
        UI.Run(Sub() Clipboard.SetText("người trời"))
        UI.Post(Sub() F.MNU_Clipboard.PerformClick())
        Assert.Equal("Chuyển thành công !", UI.AnswerMessageBox(DialogResult.OK))
        Assert.Equal("𠊛 𡗶", UI.Run(Function() Clipboard.GetText()))
        ' With no hit for "xyz", an error box is shown and the clipboard keeps its text.
        UI.Run(Sub() Clipboard.SetText("xyz"))
        UI.Post(Sub() F.MNU_Clipboard.PerformClick())
        Assert.Equal("Lỗi !", UI.AnswerMessageBox(DialogResult.OK))
        Assert.Equal("xyz", UI.Run(Function() Clipboard.GetText()))
    End Sub

    <Fact>
    Public Sub Autocorrect_RowsAddedChangeWordByWordConversion_WhileItsSwitchIsOn()
        Dim F = Strip.Main()
        UI.Run(Sub()
                   F.cmd_Nom.PerformClick()
                   ' Without an autocorrect rule, "nguoi" has no hit.
                   Assert.Equal("", F.findArray("nguoi"))
                   F.MNU_Autocorrect.PerformClick()
                   Dim A = Program.Forms.frmAutocorrect
                   A.TB_Source.Text = "nguoi"
                   A.TB_Destination.Text = "ngươi"
                   A.Cmd_Add.PerformClick()
                   ' Row 0 is made current so that Cmd_Edit replaces its destination with "người",
                   ' as the query below confirms.
                   A.DGV_Autocorrect.CurrentCell = A.DGV_Autocorrect.Rows(0).Cells("Source")
                   A.TB_Destination.Text = "người"
                   A.Cmd_Edit.PerformClick()
                   ' Ticking CB_Autocorrect also ticks MNU_Autocorrect, and findArray then
                   ' rewrites "nguoi" to "người" before looking it up.
                   A.CB_Autocorrect.Checked = True
                   Assert.True(F.MNU_Autocorrect.Checked)
                   Assert.Equal("𠊛", F.findArray("nguoi"))
                   ' The switch is turned off before leaving so that later lookups run without the
                   ' rule; the row itself is already saved in Number.dbf.
                   A.CB_Autocorrect.Checked = False
               End Sub)
        Assert.Equal("người", Query("Number.dbf", "SELECT Destination FROM Autocorrect WHERE Source = 'nguoi'"))
        UI.Run(Sub()
                   Dim A = Program.Forms.frmAutocorrect
                   ' The same row is still current, so Delete removes it from the table.
                   A.Cmd_Delete.PerformClick()
                   A.Close()
               End Sub)
        Assert.Null(Query("Number.dbf", "SELECT Destination FROM Autocorrect WHERE Source = 'nguoi'"))
    End Sub

    <Fact>
    Public Sub Comparison_CopiesTheChosenMarksOfAnotherLibraryFile()
        Dim F = Strip.Main()
        Dim Other As String = IO.Path.Combine(Application.StartupPath, "data", "Other.dbf")
        IO.File.Copy(IO.Path.Combine(Application.StartupPath, "data", "HanNomLib.dbf"), Other, True)
        ' The copy is given marks: one entry in Nom_Viet and two in Han_Viet.
        Query("Other.dbf", "UPDATE Nom_Viet SET [Check] = -1 WHERE UniHex = '6960'")
        Query("Other.dbf", "UPDATE Han_Viet SET [Check] = -1 WHERE UniHex IN ('56E0', '685F')")
        Dim Connection As Type = GetType(frmTraHanNom).Assembly.GetType("System.Data.OleDb.OleDbConnection")
        UI.Run(Sub()
                   F.cmd_Nom.PerformClick()
                   Dim Con As Object = Activator.CreateInstance(Connection)
                   Con.ConnectionString = "Provider=Microsoft.jet.OLEDB.4.0;data source=" & Other
                   Con.Open()
                   ' comparison is called once for each table, using the open connection to the
                   ' copy.
                   UI.CallPrivate(F, "comparison", "Nom_Viet", Con)
                   UI.CallPrivate(F, "comparison", "Han_Viet", Con)
                   Con.Close()
               End Sub)
        Assert.Equal(True, Query("HanNomLib.dbf", "SELECT [Check] FROM Nom_Viet WHERE UniHex = '6960'"))
        Assert.Equal(False, Query("HanNomLib.dbf", "SELECT [Check] FROM Nom_Viet WHERE UniHex = '5A7B'"))
        ' 685F is marked only in the copy's Han_Viet, so Nom_Viet keeps it unmarked; each table is
        ' compared only with its own counterpart.
        Assert.Equal(False, Query("HanNomLib.dbf", "SELECT [Check] FROM Nom_Viet WHERE UniHex = '685F'"))
        Assert.Equal(2L, Query("HanNomLib.dbf", "SELECT COUNT(*) FROM Han_Viet WHERE [Check] = -1 AND UniHex IN ('56E0', '685F')"))
        ' The marks are cleared again so that later tests see the library unmarked.
        Query("HanNomLib.dbf", "UPDATE Nom_Viet SET [Check] = 0 WHERE UniHex = '6960'")
        Query("HanNomLib.dbf", "UPDATE Han_Viet SET [Check] = 0 WHERE UniHex IN ('56E0', '685F')")
    End Sub
End Class
