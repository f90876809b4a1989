''' <summary>
''' The main strip of the program under test (imported by its test project, with its My.MyProject as
''' Program), shown on the window thread as My.Application shows it.
''' </summary>
Public Module Strip
    Public Function Main() As frmTraHanNom
        Dim Started As Boolean = False
        Dim Shown As frmTraHanNom = UI.Run(Function()
                          Dim F As frmTraHanNom = Program.Forms.frmTraHanNom
                          Started = Not F.Visible OrElse F.WindowState <> FormWindowState.Normal
                          F.Show()
                          F.WindowState = FormWindowState.Normal
                          Return F
                      End Function)
        ' The window manager takes a moment to map, restore or focus a window, and meanwhile drops a
        ' request to minimize it: wait until it reports the strip restored and active, and the
        ' strip's own timer has seen itself in front.
        UI.Run(Sub() Shown.Activate())
        UI.WaitFor(Function() Shown.WindowState = FormWindowState.Normal AndAlso Form.ActiveForm Is Shown AndAlso Active_SetFunction = "ActiveTraHannom", 5)
        Threading.Thread.Sleep(If(Started, 1000, 300))
        Return Shown
    End Function

    ''' <summary>
    ''' Closes the strip as its Exit does and starts it again, to read back what it stored.
    ''' </summary>
    Public Function Restart() As frmTraHanNom
        UI.Run(Sub() Main().MNU_Exit.PerformClick())
        Return Main()
    End Function

    ''' <summary>
    ''' Types a syllable into the input box, with the full list shown, and returns the ten slots'
    ''' characters.
    ''' </summary>
    Public Function Lookup(ByVal F As frmTraHanNom, ByVal Syllable As String) As String()
        Return UI.Run(Function()
                          F.CheckBox_Full.Checked = True
                          F.TB_InPut.Text = ""
                          F.TB_InPut.Text = Syllable
                          Return Slots(F)
                      End Function)
    End Function

    Public Function Slots(ByVal F As frmTraHanNom) As String()
        Return {F.TB_Put_1, F.TB_Put_2, F.TB_Put_3, F.TB_Put_4, F.TB_Put_5, F.TB_Put_6, F.TB_Put_7, F.TB_Put_8, F.TB_Put_9, F.TB_Put_10}.Select(Function(b) b.Text).ToArray()
    End Function

    ''' <summary>
    ''' Opens the Edit Auto box with its Nom text in focus, as the auto-replace window's Add does.
    ''' </summary>
    Public Function OpenEditAuto(ByVal F As frmTraHanNom) As frmEditAuto
        Dim E = UI.Run(Function()
                           Main_s.Repl_Edit = False
                           Dim Box = Program.Forms.frmEditAuto
                           Box.Show(F)
                           Box.Activate()
                           Box.ActiveControl = Box.TB_Nom
                           Return Box
                       End Function)
        Assert.True(UI.WaitFor(Function() Active_SetFunction = "ActiveEditAuto"))
        Return E
    End Function

    ''' <summary>
    ''' A key as the keyboard hook reports it to the strip.
    ''' </summary>
    Public Sub Press(ByVal F As frmTraHanNom, ByVal Keys As Keys)
        UI.CallPrivate(F, "globalHooks_KeyDown", Nothing, New KeyEventArgs(Keys))
    End Sub

    Public Function CtrlSpace(ByVal F As frmTraHanNom, ByVal E As frmEditAuto, ByVal Text As String, ByVal Expected As String) As Boolean
        UI.Run(Sub()
                   E.TB_Nom.Text = Text
                   E.TB_Nom.SelectionStart = Text.Length
                   Press(F, Keys.Control Or Keys.Space)
               End Sub)
        Return UI.WaitFor(Function() E.TB_Nom.Text = Expected, 5)
    End Function
End Module

''' <summary>
''' A window standing in for QLHS: it gathers the strings posted to it.
''' </summary>
Public Class QlhsWindow
    Inherits Form
    Public WithEvents BS As New BuildString
    Public Got As String = ""

    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = 1024 Then BS.Receive(m.LParam) Else MyBase.WndProc(m)
    End Sub

    Private Sub BS_StringOK(ByVal Result As String) Handles BS.StringOK
        Got = Result
    End Sub
End Class
