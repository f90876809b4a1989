Imports TraHanNom

''' <summary>
''' The jobs that reach other programs, run in this program's own windows and on the stand-ins.
''' </summary>
Public Class HotkeyTests
    <Fact>
    Public Sub CtrlSpace_InTheEditAutoBox_ConvertsTheWordAtTheCaret()
        Dim F = Strip.Main()
        Dim E = Strip.OpenEditAuto(F)
        ' Each call sets the edit box text, presses Ctrl+Space on the main form and reports
        ' whether the box ends as the second string. The expected 庚午 for 1990 agrees with the stem
        ' and branch tables checked in LookupTests: 1990 Mod 10 is 0, six stems on from 甲 at index
        ' 4, and 1990 Mod 12 is 10, two branches on from 辰 at index 8.
        Assert.True(Strip.CtrlSpace(F, E, "tháng 3T", "tháng 三月"))
        Assert.True(Strip.CtrlSpace(F, E, "15N", "十五日"))
        Assert.True(Strip.CtrlSpace(F, E, "N1990", "庚午年"))
        Assert.True(Strip.CtrlSpace(F, E, "T3", "弟三旬"))
        Assert.True(Strip.CtrlSpace(F, E, "nmadp", "南無阿彌陀佛"))
        ' The word finder stops at "+", so the age form is converted from a selection.
        UI.Run(Sub()
                   E.TB_Nom.Text = "năm 25+"
                   ' Select(4, 3) covers "25+" after "năm ", so only the number with its plus sign
                   ' is converted and the leading word is kept.
                   E.TB_Nom.Select(4, 3)
                   Strip.Press(F, Keys.Control Or Keys.Space)
               End Sub)
        Assert.True(UI.WaitFor(Function() E.TB_Nom.Text = "năm 二十五歲"))
        UI.Run(Sub()
                   E.TB_Nom.Text = ""
                   ' An empty box reads back as an empty string.
                   Assert.Equal("", E.ReadEditAuto())
                   E.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub CtrlSpace_OnSeveralWords_ConvertsWordByWord_AndAStarOpensTheDictionary()
        Dim F = Strip.Main()
        Dim E = Strip.OpenEditAuto(F)
        UI.Run(Sub()
                   ' With Check_AutoIns on, a selection of several words is converted one word at
                   ' a time, and the results are joined without a space, so "người trời" becomes
                   ' two characters.
                   F.Check_AutoIns.Checked = True
                   E.TB_Nom.Text = "người trời"
                   E.TB_Nom.SelectAll()
                   Strip.Press(F, Keys.Control Or Keys.Space)
               End Sub)
        Assert.True(UI.WaitFor(Function() E.TB_Nom.Text = "𠊛𡗶"))
        ' A term ending in a star is left as typed, which is why the result is not asserted. It
        ' opens the dictionary window with the search already run, so the wait checks the menu
        ' tick and the two rows also seen in DictionaryTests.
        Strip.CtrlSpace(F, E, "Phật*", "Phật*")
        Assert.True(UI.WaitFor(Function() F.MNU_TuDien.Checked AndAlso Program.Forms.frmMenufindComp.DGV_findComp.Rows.Count = 2))
        UI.Run(Sub()
                   Program.Forms.frmMenufindComp.Close()
                   E.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub FKeysSendTheirSlot_AndAltSHidesAndRestores()
        Dim F = Strip.Main()
        UI.Run(Sub()
                   Strip.Lookup(F, "nam")
                   ' With Ins off, an F-key puts its slot on the clipboard instead of typing it.
                   ' F3 takes the third character of the "nam" page, followed by a space.
                   F.ToggleButton_Ins.Checked = False
                   Strip.Press(F, Keys.F3)
               End Sub)
        Assert.True(UI.WaitFor(Function() Clipboard.GetText() = "婻 "))
        ' Alt+S toggles the window. The first press minimizes the main form and the second press
        ' restores it.
        UI.Run(Sub() Strip.Press(F, Keys.Alt Or Keys.S))
        Assert.True(UI.WaitFor(Function() F.WindowState = FormWindowState.Minimized))
        UI.Run(Sub() Strip.Press(F, Keys.Alt Or Keys.S))
        Assert.True(UI.WaitFor(Function() F.WindowState = FormWindowState.Normal))
    End Sub

    <Fact>
    Public Sub WithInsOnAndQlhsOff_ASlotIsTypedIntoWord_AndWordsAreReadBack()
        Dim F = Strip.Main()
        Dim Doc = WordApplication.Running.ActiveDocument
        UI.Run(Sub()
                   ' The document is reset to a lone paragraph mark, so the inserted slot lands
                   ' before it.
                   Doc.Text = vbCr
                   Strip.Lookup(F, "nam")
                   F.ToggleButton_Ins.Checked = True
                   F.ToggleButton_QLHS.Checked = False
                   ' With Ins on and QLHS off, clicking a slot button types its character plus a
                   ' space into the active Word document.
                   F.cmd_Put_1.PerformClick()
                   Assert.Equal("南 " & vbCr, Doc.Text)

                   Doc.Text = "xin chào bạn" & vbCr
                   Dim Sel = WordApplication.Running.Selection
                   ' Offset 6 falls inside "chào", so a bare caret reads the whole word around it,
                   ' while a selection from 0 to 3 reads exactly the selected text.
                   Sel.Start = 6
                   Sel.End = 6
                   Assert.Equal("chào", Word.ImportFromWord())
                   Sel.Start = 0
                   Sel.End = 3
                   Assert.Equal("xin", Word.ImportFromWord())
               End Sub)
    End Sub

    <Fact>
    Public Sub AnotherWindowsSelectionOrWord_IsReadThroughTheCopyKey()
        Strip.Main()
        Dim Box As TextBox = Nothing
        Dim Other = UI.Run(Function()
                               Dim W As New Form
                               Box = New TextBox With {.Text = "ab cd ef", .Width = 200}
                               W.Controls.Add(Box)
                               W.Show()
                               W.Activate()
                               Return W
                           End Function)
        Assert.True(UI.WaitFor(Function() Form.ActiveForm Is Other AndAlso Box.Focused))
        UI.Run(Sub()
                   Box.Select(3, 2)
                   ' checkWordOther puts the other window's selection on the clipboard and leaves
                   ' the selection as it was, still two characters long.
                   Word.checkWordOther()
                   Assert.Equal("cd", Clipboard.GetText())
                   Assert.Equal(2, Box.SelectionLength)
                   Box.Select(3, 0)
                   Clipboard.Clear()
                   ' With only a caret at the start of "cd" and a cleared clipboard,
                   ' checkWordFromOther still returns the word at the caret. The result is trimmed
                   ' before it is compared.
                   Assert.Equal("cd", Word.checkWordFromOther().Trim())
                   Other.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClickInTheReplaceWindow_SendsThePhraseToWord()
        Dim F = Strip.Main()
        Dim Doc = WordApplication.Running.ActiveDocument
        UI.Run(Sub()
                   Doc.Text = vbCr
                   WordApplication.Running.Selection.Start = 0
                   WordApplication.Running.Selection.End = 0
                   F.ToggleButton_Replace.Checked = True
                   F.ToggleButton_QLHS.Checked = False
                   Dim A = Program.Forms.frmAutoreplace
                   A.DGV_AutoReplase.CurrentCell = A.DGV_AutoReplase.Rows(1).Cells(0)
                   ' With Replace on and QLHS off, double-clicking the current row of the replace
                   ' grid writes that row's phrase into Word at the caret.
                   UI.Raise(A.DGV_AutoReplase, "OnDoubleClick", EventArgs.Empty)
                   Assert.Equal("觀世音" & vbCr, Doc.Text)
                   A.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub MessagesFromQlhs_HideShowConvertAndExit()
        Dim F = Strip.Main()
        Dim Sender As New BuildString
        Dim Qlhs = UI.Run(Function()
                              Dim R As New QlhsWindow
                              R.CreateControl()
                              Return R
                          End Function)
        ' Each command is posted to the main form's handle as a string with message number 1024,
        ' and the text of the string picks the action.
        UI.Run(Sub() Sender.PostString(F.Handle.ToInt32, 1024, 0, "hide2tray"))
        Assert.True(UI.WaitFor(Function() F.WindowState = FormWindowState.Minimized))
        UI.Run(Sub() Sender.PostString(F.Handle.ToInt32, 1024, 0, "showmain"))
        Assert.True(UI.WaitFor(Function() F.WindowState = FormWindowState.Normal))
        ' The second field of tratu_finish is the handle of the window that receives the result.
        ' Here "25+" comes back to that window as the age form, and the raw text is kept in
        ' Word.wordClipbStr.
        UI.Run(Sub() Sender.PostString(F.Handle.ToInt32, 1024, 0, "tratu_finish|" & Qlhs.Handle.ToInt32 & "|x|25+"))
        Assert.True(UI.WaitFor(Function() Qlhs.Got = "二十五歲"))
        UI.Run(Sub() Assert.Equal("25+", Word.wordClipbStr))
        UI.Run(Sub() Sender.PostString(F.Handle.ToInt32, 1024, 0, "exit"))
        Assert.True(UI.WaitFor(Function() F.IsDisposed))
    End Sub

    <Fact>
    Public Sub TheActiveWindow_SetsTheInsAndQlhsToggles()
        Dim F = Strip.Main()
        Dim E = Strip.OpenEditAuto(F)
        UI.Run(Sub()
                   E.Close()
                   F.Activate()
               End Sub)
        ' Activating the main form sets Active_SetFunction to ActiveTraHannom.
        Assert.True(UI.WaitFor(Function() Word.Active_SetFunction = "ActiveTraHannom"))
        UI.Run(Sub() F.ToggleButton_Ins.Checked = True)
        UI.Run(Sub() F.WindowState = FormWindowState.Minimized)
        ' After the form is minimized, the value becomes ActiveOther and the Ins toggle is cleared
        ' even though it was just set.
        Assert.True(UI.WaitFor(Function() Word.Active_SetFunction = "ActiveOther" AndAlso Not F.ToggleButton_Ins.Checked))
        Strip.Main()
    End Sub
End Class
