Imports TraHanNom

''' <summary>
''' The jobs that reach other programs, run in this program's own windows and on the stand-ins.
''' </summary>
Public Class HotkeyTests
    Private Function OpenEditAuto(ByVal F As frmTraHanNom) As frmEditAuto
        Dim E = UI.Run(Function()
                           Main_s.Repl_Edit = False
                           Dim Box = Global.TraHanNom.My.MyProject.Forms.frmEditAuto
                           Box.Show(F)
                           Box.Activate()
                           Box.ActiveControl = Box.TB_Nom
                           Return Box
                       End Function)
        Assert.True(UI.WaitFor(Function() Word.Active_SetFunction = "ActiveEditAuto"))
        Return E
    End Function

    Private Sub Press(ByVal F As frmTraHanNom, ByVal Keys As Keys)
        UI.CallPrivate(F, "globalHooks_KeyDown", Nothing, New KeyEventArgs(Keys))
    End Sub

    Private Function CtrlSpace(ByVal F As frmTraHanNom, ByVal E As frmEditAuto, ByVal Text As String, ByVal Expected As String) As Boolean
        UI.Run(Sub()
                   E.TB_Nom.Text = Text
                   E.TB_Nom.SelectionStart = Text.Length
                   Press(F, Keys.Control Or Keys.Space)
               End Sub)
        Return UI.WaitFor(Function() E.TB_Nom.Text = Expected, 5)
    End Function

    <Fact>
    Public Sub CtrlSpace_InTheEditAutoBox_ConvertsTheWordAtTheCaret()
        Dim F = Strip.Main()
        Dim E = OpenEditAuto(F)
        Assert.True(CtrlSpace(F, E, "tháng 3T", "tháng 三月"))
        Assert.True(CtrlSpace(F, E, "15N", "十五日"))
        Assert.True(CtrlSpace(F, E, "N1990", "庚午年"))
        Assert.True(CtrlSpace(F, E, "T3", "弟三旬"))
        Assert.True(CtrlSpace(F, E, "nmadp", "南無阿彌陀佛"))
        ' The word finder stops at "+", so the age form is converted from a selection.
        UI.Run(Sub()
                   E.TB_Nom.Text = "năm 25+"
                   E.TB_Nom.Select(4, 3)
                   Press(F, Keys.Control Or Keys.Space)
               End Sub)
        Assert.True(UI.WaitFor(Function() E.TB_Nom.Text = "năm 二十五歲"))
        UI.Run(Sub() E.Close())
    End Sub

    <Fact>
    Public Sub CtrlSpace_OnSeveralWords_ConvertsWordByWord_AndAStarOpensTheDictionary()
        Dim F = Strip.Main()
        Dim E = OpenEditAuto(F)
        UI.Run(Sub()
                   F.Check_AutoIns.Checked = True
                   E.TB_Nom.Text = "người trời"
                   E.TB_Nom.SelectAll()
                   Press(F, Keys.Control Or Keys.Space)
               End Sub)
        Assert.True(UI.WaitFor(Function() E.TB_Nom.Text = "𠊛𡗶"))
        CtrlSpace(F, E, "Phật*", "Phật*")
        Assert.True(UI.WaitFor(Function() F.MNU_TuDien.Checked AndAlso Global.TraHanNom.My.MyProject.Forms.frmMenufindComp.DGV_findComp.Rows.Count = 2))
        UI.Run(Sub()
                   Global.TraHanNom.My.MyProject.Forms.frmMenufindComp.Close()
                   E.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub FKeysSendTheirSlot_AndAltSHidesAndRestores()
        Dim F = Strip.Main()
        UI.Run(Sub() F.Activate())
        UI.WaitFor(Function() Word.Active_SetFunction = "ActiveTraHannom")
        UI.Run(Sub()
                   Strip.Lookup(F, "nam")
                   F.ToggleButton_Ins.Checked = False
                   Press(F, Keys.F3)
               End Sub)
        Assert.True(UI.WaitFor(Function() Clipboard.GetText() = "婻 "))
        UI.Run(Sub() Press(F, Keys.Alt Or Keys.S))
        Assert.True(UI.WaitFor(Function() F.WindowState = FormWindowState.Minimized))
        UI.Run(Sub() Press(F, Keys.Alt Or Keys.S))
        Assert.True(UI.WaitFor(Function() F.WindowState = FormWindowState.Normal))
    End Sub

    <Fact>
    Public Sub WithInsOnAndQlhsOff_ASlotIsTypedIntoWord_AndWordsAreReadBack()
        Dim F = Strip.Main()
        Dim Doc = WordApplication.Running.ActiveDocument
        UI.Run(Sub() F.Activate())
        UI.WaitFor(Function() Word.Active_SetFunction = "ActiveTraHannom")
        UI.Run(Sub()
                   Doc.Text = vbCr
                   Strip.Lookup(F, "nam")
                   F.ToggleButton_Ins.Checked = True
                   F.ToggleButton_QLHS.Checked = False
                   F.cmd_Put_1.PerformClick()
                   Assert.Equal("南 " & vbCr, Doc.Text)

                   Doc.Text = "xin chào bạn" & vbCr
                   Dim Sel = WordApplication.Running.Selection
                   Sel.Start = 6
                   Sel.End = 6
                   Assert.Equal("chào", Word.ImportFromWord())
                   Sel.Start = 0
                   Sel.End = 3
                   Assert.Equal("xin", Word.ImportFromWord())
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
                   Dim A = Global.TraHanNom.My.MyProject.Forms.frmAutoreplace
                   A.DGV_AutoReplase.CurrentCell = A.DGV_AutoReplase.Rows(1).Cells(0)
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
        UI.Run(Sub() Sender.PostString(F.Handle.ToInt32, 1024, 0, "hide2tray"))
        Assert.True(UI.WaitFor(Function() F.WindowState = FormWindowState.Minimized))
        UI.Run(Sub() Sender.PostString(F.Handle.ToInt32, 1024, 0, "showmain"))
        Assert.True(UI.WaitFor(Function() F.WindowState = FormWindowState.Normal))
        UI.Run(Sub() Sender.PostString(F.Handle.ToInt32, 1024, 0, "tratu_finish|" & Qlhs.Handle.ToInt32 & "|x|25+"))
        Assert.True(UI.WaitFor(Function() Qlhs.Got = "二十五歲"))
        UI.Run(Sub() Assert.Equal("25+", Word.wordClipbStr))
        UI.Run(Sub() Sender.PostString(F.Handle.ToInt32, 1024, 0, "exit"))
        Assert.True(UI.WaitFor(Function() F.IsDisposed))
    End Sub

    <Fact>
    Public Sub TheActiveWindow_SetsTheInsAndQlhsToggles()
        Dim F = Strip.Main()
        Dim E = OpenEditAuto(F)
        UI.Run(Sub()
                   E.Close()
                   F.Activate()
               End Sub)
        Assert.True(UI.WaitFor(Function() Word.Active_SetFunction = "ActiveTraHannom"))
        UI.Run(Sub() F.ToggleButton_Ins.Checked = True)
        UI.Run(Sub() F.WindowState = FormWindowState.Minimized)
        Assert.True(UI.WaitFor(Function() Word.Active_SetFunction = "ActiveOther" AndAlso Not F.ToggleButton_Ins.Checked))
        Strip.Main()
    End Sub
End Class
