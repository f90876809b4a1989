' Looks up the text typed into TB_InPut, shows the matches ten at a time in ten numbered slots,
' and sends a chosen slot's text to another window. Typing or the Nom command calls OpenRecort and
' then TraTu, which fills the slots from dt_HanNom; Next_Previou moves one page at a time. Slot
' handlers store the slot number in the shared Cmd_Id, and MouseDown stores UniHexChecked, which
' the context menu then uses to set the row's Check flag and write it back through an OleDb update
' adapter. Timers follow the active window, fade the form, reinstall hooks and run queued hotkey
' actions.
Imports System.Data.OleDb.OleDbDataAdapter
Imports System.Data.OleDb.OleDbConnection
Imports System.Data.OleDb.OleDbCommand
Imports System.Data.OleDb.OleDbDataReader
Imports System.Data.OleDb
Imports System.Threading
Imports Microsoft.VisualBasic


Partial Public Class frmTraHanNom
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used here only by Timer_Hook_Tick, to post a string to ParenthWndOpened just before the form
    ''' disposes itself.
    ''' </summary>
    Private WithEvents BS As New BuildString

    ''' <summary>
    ''' Both the button and the menu item run this. Table_Select chosen here is later put into the
    ''' UPDATE statement in CheckUncheckTratu, so Check changes go to the table last selected.
    ''' </summary>
    Private Sub cmd_Nom_Click(sender As Object, e As EventArgs) Handles cmd_Nom.Click, MNU_Nom.Click
        Table_Select = "Nom_Viet"
        Me.Text = "TraHanNom: Nom - Viet"
        LB_Tittle.Text = "Nôm - Việt"
        OpenRecort(Trim(TB_InPut.Text), CheckBox_Full.Checked)
        LB_Page.Text = "P:" & Page
        Call TraTu()
    End Sub

    ''' <summary>
    ''' Clears all ten slots and then fills the first page. With no records, it instead shows a
    ''' converted number in slot 1. On Error Resume Next makes any failing step, such as a missing
    ''' column, be skipped while the rest still runs.
    ''' </summary>
    Public Sub TraTu()
        On Error Resume Next
        Dim iCmd As Object
        Dim Text2Find As String

        ' The Arr_TB_Put, Arr_Cmd_Put and Arr_LB_Put arrays are used at indexes 1 to 10, one entry
        ' per slot.
        For iCmd = 1 To 10
            Arr_TB_Put(iCmd).Text = ""
            Arr_TB_Put(iCmd).Enabled = False
            Arr_Cmd_Put(iCmd).Enabled = False
            Arr_LB_Put(iCmd).Text = ""
        Next
        ' In full mode the show-full controls are enabled only when there are records, because
        ' CBool(0) is False. Outside full mode they are always enabled.
        If CheckBox_Full.Checked Then
            MNU_ShowFull.Enabled = CBool(RecordCount)
            CheckBox_Full.Enabled = MNU_ShowFull.Enabled
        Else
            MNU_ShowFull.Enabled = True
            CheckBox_Full.Enabled = MNU_ShowFull.Enabled
        End If
        If RecordCount = 0 Then
            Text2Find = Trim(TB_InPut.Text)
            ' For example, input "12" passes both tests, so Number_Nom(12) fills slot 1's box and
            ' label. Input "0" or "abc" exits with every slot blank and disabled.
            If IsNumeric(Text2Find) And Val(Text2Find) > 0 Then
                Text2Find = Number_HanNom.Number_Nom(Val(Text2Find))
                TB_Put_1.Text = Text2Find
                TB_Put_1.Enabled = True
                cmd_Put_1.Enabled = True
                LB_Put_1.Text = Text2Find
            Else
                ' Leaving here also skips enableCmdNext, so Next and Previous keep their earlier
                ' state.
                Exit Sub
            End If
        Else
            ' Every new lookup starts from the first page, whatever page was shown before.
            Page = 0
            iCmd = 1
            ' Page is zero-based and shows rows Page*10+1 to Page*10+10, read at index
            ' Puts-1. Page 2, for example, shows rows 21 to 30.
            For Puts As Integer = (Page * 10) + 1 To (Page * 10) + 10
                ' Slots past the last row stay disabled. Their text was already blanked by the
                ' clearing loop.
                If Puts <= dt_HanNom.Rows.Count Then
                    Arr_Cmd_Put(iCmd).Enabled = True
                    Arr_TB_Put(iCmd).Enabled = True
                    With dt_HanNom
                        Arr_TB_Put(iCmd).Text = CheckNullStr(.Rows(Puts - 1)("Nom"))
                        Arr_LB_Put(iCmd).Text = CheckNullStr(.Rows(Puts - 1)("UniHex"))
                        ' The Check value, passed through CheckNullStr, is turned into a Boolean
                        ' by VB's implicit conversion. The label is shown only for checked rows,
                        ' and its text is the UniHex value that MouseDown later reads.
                        Arr_LB_Put(iCmd).Visible = CheckNullStr(.Rows(Puts - 1)("Check"))
                    End With
                Else
                    Arr_Cmd_Put(iCmd).Enabled = False
                    Arr_TB_Put(iCmd).Enabled = False
                End If
                iCmd = iCmd + 1
            Next
            Call enableCmdNext()
        End If
    End Sub

    ''' <summary>
    ''' Next is enabled while rows remain past the current page: with RecordCount 25, Page 1 gives
    ''' 25 &gt; 20 (enabled) and Page 2 gives 25 &gt; 30 (disabled). Previous is enabled whenever
    ''' Page is above 0.
    ''' </summary>
    Sub enableCmdNext()
        If RecordCount > ((Page + 1) * 10) Then
            cmd_Next.Enabled = True
        Else
            cmd_Next.Enabled = False
        End If
        If (Page * 10) > 0 Then
            cmd_Previou.Enabled = True
        Else
            cmd_Previou.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Moves one page forward or back and refills the slots. Bounds come from RecordCount, while
    ''' the rows are read from dt_HanNom.Rows.
    ''' </summary>
    Sub Next_Previou(Nexts As Boolean)
        On Error Resume Next
        Dim iCmd As Object, i As Integer
        If RecordCount = 0 Then Exit Sub
        If Nexts Then
            If RecordCount > ((Page * 10) + 10) Then
                Page = Page + 1
                LB_Page.Text = "P:" & Page
                ' Only the text is cleared here. Each slot's enabled state is set again in the
                ' fill loop below.
                For iCmd = 1 To 10
                    Arr_TB_Put(iCmd).Text = ""
                    Arr_LB_Put(iCmd).Text = ""
                Next
                iCmd = 1
                ' For example, when Page becomes 2, i runs from 21 to 30 and slot 1 shows the row
                ' at index 20.
                For i = (Page * 10) + 1 To (Page + 1) * 10
                    If i <= dt_HanNom.Rows.Count Then
                        Arr_Cmd_Put(iCmd).Enabled = True
                        Arr_TB_Put(iCmd).Enabled = True
                        With dt_HanNom
                            Arr_TB_Put(iCmd).Text = CheckNullStr(.Rows(i - 1)("Nom"))
                            Arr_LB_Put(iCmd).Text = CheckNullStr(.Rows(i - 1)("UniHex"))
                            Arr_LB_Put(iCmd).Visible = CheckNullStr(.Rows(i - 1)("Check"))
                        End With
                    Else
                        Arr_Cmd_Put(iCmd).Enabled = False
                        Arr_TB_Put(iCmd).Enabled = False
                    End If
                    iCmd = iCmd + 1
                Next
            End If
        Else
            ' Going back needs Page to be at least 1, so Page never goes below 0.
            If (Page * 10) >= 10 Then
                Page = Page - 1
                LB_Page.Text = "P:" & Page
                For iCmd = 1 To 10
                    Arr_TB_Put(iCmd).Text = ""
                    Arr_LB_Put(iCmd).Text = ""
                Next
                ' Going backward fills slots 10 down to 1 while i walks down, giving the same
                ' layout as a forward fill. With Page 1, slot 10 gets index 19 and slot 1 gets
                ' index 10.
                iCmd = 10
                For i = (Page + 1) * 10 To (Page * 10) + 1 Step -1
                    If i <= dt_HanNom.Rows.Count Then
                        Arr_Cmd_Put(iCmd).Enabled = True
                        Arr_TB_Put(iCmd).Enabled = True
                        With dt_HanNom
                            Arr_TB_Put(iCmd).Text = CheckNullStr(.Rows(i - 1)("Nom"))
                            Arr_LB_Put(iCmd).Text = CheckNullStr(.Rows(i - 1)("UniHex"))
                            Arr_LB_Put(iCmd).Visible = CheckNullStr(.Rows(i - 1)("Check"))
                        End With
                    Else
                        Arr_Cmd_Put(iCmd).Enabled = False
                        Arr_TB_Put(iCmd).Enabled = False
                    End If
                    iCmd = iCmd - 1
                Next
            End If
        End If
        ' Runs even when the page did not change, so the button states are always refreshed.
        Call enableCmdNext()
    End Sub

    ''' <summary>
    ''' Every change resets the fade counter and makes the form fully opaque. The lookup runs only
    ''' while Show_Main is True. Key_Control_Space_Fun also reaches this handler when it sets
    ''' TB_InPut.Text.
    ''' </summary>
    Private Sub TB_InPut_TextChanged(sender As Object, e As EventArgs) Handles TB_InPut.TextChanged
        OpacityTime = OpacityValueTop
        Me.Opacity = 1
        If Show_Main Then
            OpenRecort(Trim(TB_InPut.Text), CheckBox_Full.Checked)
            LB_Page.Text = "P:" & Page
            Call TraTu()
        End If
    End Sub

    Private Sub cmd_Next_Click(sender As Object, e As EventArgs) Handles cmd_Next.Click
        Call Next_Previou(True)
    End Sub

    Private Sub cmd_Previou_Click(sender As Object, e As EventArgs) Handles cmd_Previou.Click
        Call Next_Previou(False)
    End Sub

    ''' <summary>
    ''' Shows the control's ContextMenu at the cursor when the released button equals
    ''' MouseButtonsClick. It has no Handles clause in this class.
    ''' </summary>
    Private Sub HandleMouseUp(ByVal Control As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        'See if the expected mouse button was released.
        If e.Button = MouseButtonsClick Then

            'Get the Control's ContextMenu property.
            Dim Control_menu As Object = Control.ContextMenu

            'Display the ContextMenu.
            Control_menu.Show(Control, New System.Drawing.Point(e.X, e.Y))
        End If
    End Sub

    Private Sub HandlePopup(sender As Object, e As System.EventArgs) Handles ContextMenu1.Popup
        Call ContextHandler(sender, e)
    End Sub

    ''' <summary>
    ''' The menu is cleared at each popup so items do not pile up. Over cmd_Hi2Tray or any control
    ''' other than a slot it stays empty. Over a slot it gets a single item: add in full mode,
    ''' remove otherwise.
    ''' </summary>
    Protected Sub ContextHandler(sender As Object, e As System.EventArgs)
        ContextMenu1.MenuItems.Clear()
        If ContextMenu1.SourceControl Is cmd_Hi2Tray Then
            Exit Sub
        ElseIf ContextMenu1.SourceControl Is TB_Put_1 Or
               ContextMenu1.SourceControl Is TB_Put_2 Or
               ContextMenu1.SourceControl Is TB_Put_3 Or
               ContextMenu1.SourceControl Is TB_Put_4 Or
               ContextMenu1.SourceControl Is TB_Put_5 Or
               ContextMenu1.SourceControl Is TB_Put_6 Or
               ContextMenu1.SourceControl Is TB_Put_7 Or
               ContextMenu1.SourceControl Is TB_Put_8 Or
               ContextMenu1.SourceControl Is TB_Put_9 Or
               ContextMenu1.SourceControl Is TB_Put_10 Then
            If CheckBox_Full.Checked = True Then
                AddContextMenu(ConCMD_Add_MENU)
            Else
                AddContextMenu(ConCMD_Remove_MENU)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each call makes a new MenuItem with its own Click handler. The callers shown use the default
    ''' IsEnabled of True.
    ''' </summary>
    Private Sub AddContextMenu(ByVal Caption As String, Optional ByVal IsEnabled As Boolean = True)
        Dim mnu As New MenuItem()

        'Set the caption and enabled state.
        mnu.Text = Caption
        mnu.Enabled = IsEnabled

        'add the MenuItem
        ContextMenu1.MenuItems.Add(mnu)

        'create a new delegate
        AddHandler mnu.Click, AddressOf CMenuClick
    End Sub

    ''' <summary>
    ''' Items are told apart only by their caption, so ConCMD_Add_MENU and ConCMD_Remove_MENU must
    ''' differ. Add sets Check to True and Remove sets it to False.
    ''' </summary>
    Private Sub CMenuClick(ByVal sender As Object, ByVal e As EventArgs)

        'cast the Sender to MenuItem
        Dim selectedItem As MenuItem = DirectCast(sender, MenuItem)

        'Determine the selected MenuItem
        ' by reading its text
        Select Case selectedItem.Text
            Case ConCMD_Add_MENU
                CheckUncheckTranNom(True)
            Case ConCMD_Remove_MENU
                CheckUncheckTranNom(False)
            Case Else
                ' do nothing
        End Select
    End Sub

    ''' <summary>
    ''' The colour reflects the toggle state. TimerOpacity_Tick also flips this toggle, which raises
    ''' this handler as well.
    ''' </summary>
    Private Sub ToggleButton_QLHS_CheckedChanged(sender As Object, e As EventArgs) Handles ToggleButton_QLHS.CheckedChanged
        If ToggleButton_QLHS.Checked Then
            ToggleButton_QLHS.BackColor = System.Drawing.Color.DimGray
        Else
            ToggleButton_QLHS.BackColor = System.Drawing.Color.WhiteSmoke
        End If
    End Sub

    Private Sub ToggleButton_Ins_CheckedChanged(sender As Object, e As EventArgs) Handles ToggleButton_Ins.CheckedChanged
        If ToggleButton_Ins.Checked Then
            ToggleButton_Ins.BackColor = System.Drawing.Color.DimGray
        Else
            ToggleButton_Ins.BackColor = System.Drawing.Color.WhiteSmoke
        End If
    End Sub

    ''' <summary>
    ''' Empty text sends nothing. With Ins on, text goes to QLHS when that toggle is on, and to Word
    ''' with a trailing space when InsertWord is True. Turning QLHS off forces InsertWord True; with
    ''' QLHS on, the Word send depends on InsertWord's existing value. After a Word send the whole
    ''' input is selected so the next typing replaces it.
    ''' </summary>
    Sub SendApp_PutCmd(TextIn As String)
        Dim Act As Integer, ActiveWindowHandle As Integer
        If TextIn <> "" Then
            If ToggleButton_Ins.Checked Then

                If ToggleButton_QLHS.Checked Then
                    Word.Send2QLHS(TextIn)
                Else
                    InsertWord = True
                End If
                If InsertWord Then
                    Word.Send2MSWord(TextIn & " ")
                    TB_InPut.SelectionStart = 0
                    TB_InPut.SelectionLength = Len(TB_InPut.Text)
                End If

            Else
                ' The clipboard is set even when no target title is stored, so the text can still
                ' be pasted by hand. When a title is stored, the target window is brought to the
                ' front before SendKeys types into it.
                Clipboard.SetText(TextIn & " ")
                If FormActive.OBJTittle <> "" Then

                    ActiveWindowHandle = FormActive.GetActiveWindowHandle(Act)
                    If ActiveWindowHandle <> FormActive.OBJhWnd Then WinAPI.SetForegroundWindow(FormActive.OBJhWnd)
                    SendKeys.Send(TextIn & " ")

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The slot number is whatever follows the 8-character "cmd_Put_" prefix, so "cmd_Put_7" gives
    ''' 7. Renaming a button breaks this. The number is kept in Cmd_Id for later F1–F10 use.
    ''' </summary>
    Private Sub cmd_Put_Click(sender As Object, e As EventArgs) Handles cmd_Put_1.Click, cmd_Put_2.Click, cmd_Put_3.Click, cmd_Put_4.Click, cmd_Put_5.Click, cmd_Put_6.Click,
        cmd_Put_7.Click, cmd_Put_8.Click, cmd_Put_9.Click, cmd_Put_10.Click

        Dim STr As String
        STr = sender.name
        Cmd_Id = Int(STr.Substring(8, STr.Length - 8))
        STr = Arr_TB_Put(Cmd_Id).Text
        Call SendApp_PutCmd(STr)

    End Sub

    ''' <summary>
    ''' Here the prefix is the 7-character "TB_Put_", so "TB_Put_10" gives 10.
    ''' </summary>
    Private Sub TB_Put_Click(sender As Object, e As EventArgs) Handles TB_Put_1.Click, TB_Put_2.Click, TB_Put_3.Click, TB_Put_4.Click,
           TB_Put_5.Click, TB_Put_7.Click, TB_Put_6.Click, TB_Put_8.Click, TB_Put_9.Click, TB_Put_10.Click

        Dim STr As String
        STr = sender.name
        Cmd_Id = Int(STr.Substring(7, STr.Length - 7))
        STr = Arr_TB_Put(Cmd_Id).Text
        Call SendApp_PutCmd(STr)
    End Sub

    ''' <summary>
    ''' Builds an adapter whose only command is an UPDATE. The ? placeholders are filled in order:
    ''' Check from the row's current value, then UniHex and Nom from the original row version, so
    ''' the WHERE clause finds the row as it was stored. The table name comes from Table_Select.
    ''' </summary>
    Private Shared Function CheckUncheckTratu(conn As OleDbConnection) As OleDbDataAdapter
        Dim da As New OleDbDataAdapter

        Dim cmd As New OleDbCommand
        cmd.Connection = conn
        cmd.CommandType = CommandType.Text
        cmd.CommandText = "Update " & Table_Select & " set [Check]=? WHERE [UniHex] = ? and [Nom]=?"

        cmd.Parameters.Add("@Check", OleDbType.Boolean, 0, "Check")
        cmd.Parameters.Add("@oldUniHex", OleDbType.VarChar, 0, "UniHex").SourceVersion = DataRowVersion.Original
        cmd.Parameters.Add("@oldNom", OleDbType.VarChar, 0, "Nom").SourceVersion = DataRowVersion.Original

        da.UpdateCommand = cmd
        Return da
    End Function

    ''' <summary>
    ''' Relies on UniHexChecked having been set by TB_Put_MouseDown for the slot the menu was opened
    ''' on.
    ''' </summary>
    Private Sub CheckUncheckTranNom(Checked As Boolean)
        Dim row As DataRow
        Dim rows() As DataRow
        ' Single quotes are doubled so a quote inside UniHex cannot end the filter literal. If no
        ' row matches, such as a converted number, nothing changes; if several match, only the
        ' first is changed.
        rows = dt_HanNom.Select("UniHex='" & Replace(UniHexChecked, "'", "''") & "'")
        If rows.Length = 0 Then Exit Sub
        row = rows(0)
        row.BeginEdit()
        row("Check") = Checked
        ' EndEdit leaves the row marked Modified, so Update sends it through the UpdateCommand. A
        ' new adapter replaces da_HanNom at each call.
        row.EndEdit()
        da_HanNom = CheckUncheckTratu(con_HanNom)
        da_HanNom.Update(dt_HanNom)
    End Sub

    ''' <summary>
    ''' Focus alone updates Cmd_Id, so an F1–F10 action targets the slot that has the keyboard
    ''' focus.
    ''' </summary>
    Private Sub TB_Put_GotFocus(sender As Object, e As EventArgs) Handles TB_Put_1.GotFocus, TB_Put_2.GotFocus, TB_Put_3.GotFocus, TB_Put_4.GotFocus, TB_Put_5.GotFocus, TB_Put_7.GotFocus, TB_Put_6.GotFocus, TB_Put_8.GotFocus, TB_Put_9.GotFocus, TB_Put_10.GotFocus
        Dim STr As String

        STr = sender.name
        Cmd_Id = Int(STr.Substring(7, STr.Length - 7))

    End Sub

    ''' <summary>
    ''' Mouse-down happens before the context menu pops up, so the menu acts on the slot that was
    ''' clicked. MNU_ChonChu mirrors whether that slot's row is checked.
    ''' </summary>
    Private Sub TB_Put_MouseDown(sender As Object, e As MouseEventArgs) Handles TB_Put_1.MouseDown, TB_Put_2.MouseDown, TB_Put_3.MouseDown, TB_Put_4.MouseDown, TB_Put_5.MouseDown, TB_Put_7.MouseDown, TB_Put_6.MouseDown, TB_Put_8.MouseDown, TB_Put_9.MouseDown, TB_Put_10.MouseDown
        Dim STr As String

        STr = sender.name
        Cmd_Id = Int(STr.Substring(7, STr.Length - 7))
        UniHexChecked = Arr_LB_Put(Cmd_Id).Text
        MNU_ChonChu.Checked = Arr_LB_Put(Cmd_Id).Visible
    End Sub

    ''' <summary>
    ''' After CheckedActive, Active_SetFunction sets the toggles: QLHS turns both on, MSWord turns
    ''' Ins on and QLHS off, Other turns Ins off, and EditAuto and TraHannom leave them as they are.
    ''' Any error ends the tick at L0.
    ''' </summary>
    Private Sub TimerOpacity_Tick(sender As Object, e As EventArgs) Handles TimerOpacity.Tick
        On Error GoTo L0
        Call CheckedActive()
        Select Case Active_SetFunction
            Case "ActiveEditAuto"
            Case "ActiveQLHS"
                If Not ToggleButton_Ins.Checked Then ToggleButton_Ins.Checked = True
                If Not ToggleButton_QLHS.Checked Then ToggleButton_QLHS.Checked = True
            Case "ActiveMSWord"
                If Not ToggleButton_Ins.Checked Then ToggleButton_Ins.Checked = True
                If ToggleButton_QLHS.Checked Then ToggleButton_QLHS.Checked = False
            Case "ActiveOther"
                If ToggleButton_Ins.Checked Then ToggleButton_Ins.Checked = False
            Case "ActiveTraHannom"
        End Select

        ' Opacity stays at 1 until the counter drops to 50, then falls by OpacityStep each tick.
        ' For example, at OpacityTime 40 it is 1 - OpacityStep*10. The counter stops at
        ' OpacityValueBottom.
        If OpacityTime > OpacityValueBottom Then
            OpacityTime -= 1
            If OpacityTime <= 50 Then Me.Opacity = 1 - (OpacityStep * (50 - OpacityTime))
        End If
L0:
    End Sub

    ''' <summary>
    ''' When exiting, it posts message 1024 with a string to ParenthWndOpened and disposes the form.
    ''' Otherwise it runs every 1000 ms and removes the hooks before installing them again, so they
    ''' never stack.
    ''' </summary>
    Private Sub Timer_Hook_Tick(sender As Object, e As EventArgs) Handles Timer_Hook.Tick
        If ExitMain Then
            BS.PostString(ParenthWndOpened.ToInt32, 1024, 0, "showmain|Nguyễn")
            Me.Dispose()
        Else
            Timer_Hook.Interval = 1000
            RemoveHooks()
            InstallHooks()
        End If
    End Sub
    ''' <summary>
    ''' Acts as a one-shot: it runs the queued Key_SetFunction once, then disables itself and clears
    ''' the key, even for keys with empty cases. Alt_S and Alt_Shift toggle the form between
    ''' minimized and normal.
    ''' </summary>
    Private Sub TimerRunFunction_Tick(sender As Object, e As EventArgs) Handles TimerRunFunction.Tick

        If Key_SetFunction <> "" Then
            OpacityTime = OpacityValueTop
            Me.Opacity = 1
            Select Case Key_SetFunction
                Case "Control_Space"
                    Call Key_Control_Space_Fun()
                Case "Control_Shift"
                Case "Control_Alt"
                Case "Key_F1toF10"
                    Call Key_F1toF10_Fun()
                Case "Alt_S", "Alt_Shift"
                    If Me.WindowState = FormWindowState.Minimized Then
                        Me.WindowState = FormWindowState.Normal
                    Else
                        Me.WindowState = FormWindowState.Minimized
                    End If

                Case "ArrowLeft"
                Case "ArrowRight"
                Case Else

            End Select

        End If
        TimerRunFunction.Enabled = False
        Key_SetFunction = ""
    End Sub

    ''' <summary>
    ''' Uses Cmd_Id as last set by the slot handlers, and sends only if that slot is enabled.
    ''' </summary>
    Private Sub Key_F1toF10_Fun()
        If Arr_TB_Put(Cmd_Id).Enabled Then
            Dim STr As String
            STr = Arr_TB_Put(Cmd_Id).Text
            Call SendApp_PutCmd(STr)

        End If
    End Sub

    ''' <summary>
    ''' Reads text from the active source and runs findAuto on it. A result starting or ending with
    ''' "*" goes into frmMenufindComp's search box, opening that form first if MNU_TuDien is off;
    ''' any other result clears the input and is sent. With no result, findArray is tried when
    ''' auto-insert is checked, and otherwise the text is placed in TB_InPut for a lookup.
    ''' </summary>
    Private Sub Key_Control_Space_Fun()

        Dim ClipbStr As String = ""
        Dim OutPutStr As String = ""

        Select Case Active_SetFunction
            Case "ActiveEditAuto"
                ClipbStr = frmEditAuto.ReadEditAuto()
            Case "ActiveQLHS"
                ClipbStr = wordClipbStr

            Case "ActiveMSWord"
                ClipbStr = Word.ImportFromWord()

            Case "ActiveOther"
                Word.checkWordOther()
                ClipbStr = Clipboard.GetText()
                ' A clipboard holding only a single line break counts as empty, so nothing is
                ' looked up.
                If ClipbStr = vbLf Or ClipbStr = vbCr Then
                    ClipbStr = ""
                End If
            Case "ActiveTraHannom"

        End Select
        If ClipbStr <> "" Then
            OutPutStr = findAuto(ClipbStr)

        Else
            Exit Sub
        End If

        If OutPutStr <> "" Then
            ' OutPutStr is known to be non-empty here, so both Substring calls are in range. For
            ' example, "abc*" takes the dictionary path.
            If OutPutStr.Substring(OutPutStr.Length - 1, 1) = "*" Or OutPutStr.Substring(0, 1) = "*" Then
                If Not MNU_TuDien.Checked Then
                    TraTD_Dis_Key = True
                    MNU_TuDien.Checked = True
                    frmMenufindComp.Show(Me)
                End If
                frmMenufindComp.TB_TRatu.Text = OutPutStr
                OutPutStr = ""
            Else
                TB_InPut.Text = ""
                Call SendWord2App(OutPutStr)
            End If
        Else
            If Check_AutoIns.Checked Then
                OutPutStr = findArray(ClipbStr)
            End If
            If Not ConvertArr Then TB_InPut.Text = ClipbStr
            If OutPutStr <> "" Then
                Call SendWord2App(OutPutStr)
            Else
                ' Setting the text raises TB_InPut_TextChanged. The form is shown afterwards if
                ' Main_s.Show_Main is False.
                TB_InPut.Text = ClipbStr
                If Not Main_s.Show_Main Then
                    Me.Show()
                    Main_s.Show_Main = True
                End If
            End If
        End If

    End Sub
End Class
