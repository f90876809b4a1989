' Drives the lookup panel: it queries the selected character library for the typed input, shows
' the results ten at a time in numbered slots, and sends a chosen entry to whichever target window
' or editor is active. Library buttons and input changes re-run modul_ketnoi.OpenRecort and then
' TraTu, which fills the slots through Set_Arr_Put; Next_Previou pages through the same dt_HanNom
' rows using the shared Page counter. Slot clicks, F-key requests and Ctrl+Space requests all end
' in SendApp_PutCmd or TranAndSend. Timers poll shared state set elsewhere (Key_SetFunction,
' Active_SetFunction, ExitMain) and fade the form's opacity while it sits unused.
Imports System.Timers
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Data.OleDb
Imports System.IO

Partial Public Class frmTraHanNom
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starting value of the fade countdown in TimerOpacity_Tick; resetting OpacityTime to this
    ''' restores a full-opacity period.
    ''' </summary>
    Const OpacityValueTop As Int32 = 100
    ''' <summary>
    ''' Floor of the fade countdown; ticks stop decrementing once OpacityTime reaches it.
    ''' </summary>
    Const OpacityValueBottom As Int32 = -10

    ''' <summary>
    ''' Selects library 2, saves the choice in the registry, and switches to HanNomLib_ExtB.mdb,
    ''' closing con_HanNom only when the base file name actually changes. It then re-queries with
    ''' the current input and Full flag and refills the slots.
    ''' </summary>
    Private Sub cmd_Khac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Khac.Click
        cmd_Khac.BackColor = Color.FromArgb(128, 255, 128)
        cmd_Nom.BackColor = Color.FromName("Control")
        cmd_Han.BackColor = Color.FromName("Control")
        modul_ketnoi.Lib_Sel = 2
        Main_s.WReg("QLHS_pagoda\TraHanNom", "Lib_Sel", modul_ketnoi.Lib_Sel.ToString, Microsoft.Win32.RegistryValueKind.String)

        If Path.GetFileNameWithoutExtension(modul_ketnoi.FileNameHamNomLib) <> "HanNomLib_ExtB" Then
            modul_ketnoi.FileNameHamNomLib = modul_ketnoi.Path_Basic & "\data\HanNomLib_ExtB.mdb"
            modul_ketnoi.con_HanNom.Close()
        End If
        SetButtomLib_Sel()


        modul_ketnoi.OpenRecort(Trim(TB_InPut.Text), CheckBox_Full.Checked)
        LB_Page.Text = ("P:" & Main_s.Page)
        TraTu()

    End Sub

    ''' <summary>
    ''' Selects library 1. It shares HanNomLib.dbf with library 0, so switching between those two
    ''' leaves the connection open; only a change from another file closes it.
    ''' </summary>
    Private Sub cmd_Han_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Han.Click
        cmd_Han.BackColor = Color.FromArgb(128, 255, 128)
        cmd_Nom.BackColor = Color.FromName("Control")
        cmd_Khac.BackColor = Color.FromName("Control")
        modul_ketnoi.Lib_Sel = 1
        Main_s.WReg("QLHS_pagoda\TraHanNom", "Lib_Sel", modul_ketnoi.Lib_Sel.ToString, Microsoft.Win32.RegistryValueKind.String)

        If Path.GetFileNameWithoutExtension(modul_ketnoi.FileNameHamNomLib) <> "HanNomLib" Then
            modul_ketnoi.FileNameHamNomLib = modul_ketnoi.Path_Basic & "\data\HanNomLib.dbf"
            modul_ketnoi.con_HanNom.Close()
        End If
        SetButtomLib_Sel()

        modul_ketnoi.OpenRecort(Trim(TB_InPut.Text), CheckBox_Full.Checked)
        LB_Page.Text = ("P:" & Main_s.Page)
        TraTu()

    End Sub

    ''' <summary>
    ''' Selects library 0 with the same file-switch rule as library 1, then re-runs the lookup so
    ''' the slots reflect the new selection.
    ''' </summary>
    Private Sub cmd_Nom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Nom.Click
        cmd_Nom.BackColor = Color.FromArgb(128, 255, 128)
        cmd_Han.BackColor = Color.FromName("Control")
        cmd_Khac.BackColor = Color.FromName("Control")
        modul_ketnoi.Lib_Sel = 0
        Main_s.WReg("QLHS_pagoda\TraHanNom", "Lib_Sel", modul_ketnoi.Lib_Sel.ToString, Microsoft.Win32.RegistryValueKind.String)

        If Path.GetFileNameWithoutExtension(modul_ketnoi.FileNameHamNomLib) <> "HanNomLib" Then
            modul_ketnoi.FileNameHamNomLib = modul_ketnoi.Path_Basic & "\data\HanNomLib.dbf"
            modul_ketnoi.con_HanNom.Close()
        End If
        SetButtomLib_Sel()

        modul_ketnoi.OpenRecort(Trim(TB_InPut.Text), CheckBox_Full.Checked)
        LB_Page.Text = ("P:" & Main_s.Page)
        TraTu()

    End Sub

    ''' <summary>
    ''' Clears all ten slots, then fills them from page 0 of the current result set. On Error Resume
    ''' Next makes any failing step be skipped rather than abort the refresh.
    ''' </summary>
    Public Sub TraTu()
        On Error Resume Next
        Dim a As Object, i As Integer
        For a = 1 To 10
            Arr_TB_Put(a).Text = ""
            Arr_TB_Put(a).Enabled = False
            Arr_Cmd_Put(a).Enabled = False
            Arr_TB_Put(a).BackColor = Color.FromName("ButtonFace")
            Arr_LB_Put(a).Text = ""
            Main_s.Arr_RT_Put(a).Visible = False
        Next

        ' With Full checked, the Full controls are enabled only while RecordCount is nonzero;
        ' unchecked, they stay enabled.
        If CheckBox_Full.Checked Then
            MNU_ShowFull.Enabled = Convert.ToBoolean(RecordCount)
            CheckBox_Full.Enabled = MNU_ShowFull.Enabled
        Else
            MNU_ShowFull.Enabled = True
            CheckBox_Full.Enabled = MNU_ShowFull.Enabled
        End If

        ' With no rows, a positive number is converted by Number_HanNom.Number_Nom and shown in
        ' slot 1 only. For example, "12" gives Val 12 > 0, while "0", "-3" or plain text exit with
        ' every slot left blank.
        If Main_s.RecordCount = 0 Then
            Dim TraTuWord As String = Trim(TB_InPut.Text)
            If IsNumeric(TraTuWord) And Val(TraTuWord) > 0 Then
                TraTuWord = Number_HanNom.Number_Nom(Val(TraTuWord))
                TB_Put_1.Text = TraTuWord
                TB_Put_1.Enabled = True
                cmd_Put_1.Enabled = True
                LB_Put_1.Text = TraTuWord
            Else
                Exit Sub
            End If
        Else
            ' A new result set always restarts at the first page.
            Page = 0
            a = 1
            ' Page is zero-based and rows are one-based, so page 0 shows rows 1..10 and page 2
            ' shows rows 21..30.
            For i = Page * 10 + 1 To Page * 10 + 10
                Set_Arr_Put(a, i)
                a += 1
            Next i
            enableCmdNext()
        End If
    End Sub

    ''' <summary>
    ''' Next is enabled while rows remain past the current page, and Previous is enabled from page 1
    ''' on. With 25 records, page 1 enables Next (25 &gt; 20); page 2 disables it (25 &gt; 30
    ''' fails).
    ''' </summary>
    Public Sub enableCmdNext()
        If Main_s.RecordCount > (Page + 1) * 10 Then
            cmd_Next.Enabled = True
        Else
            cmd_Next.Enabled = False
        End If
        If Page * 10 > 0 Then
            cmd_Previou.Enabled = True
        Else
            cmd_Previou.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fills slot Cmd_IDSet from one-based row Stt_dt of dt_HanNom. A row number past the end
    ''' disables the slot instead, so a short last page shows empty, disabled slots.
    ''' </summary>
    Public Sub Set_Arr_Put(ByVal Cmd_IDSet As Integer, ByVal Stt_dt As Integer)
        If Stt_dt <= modul_ketnoi.dt_HanNom.Rows.Count Then
            Arr_Cmd_Put(Cmd_IDSet).Enabled = True
            Arr_TB_Put(Cmd_IDSet).Enabled = True

            With modul_ketnoi.dt_HanNom
                Arr_TB_Put(Cmd_IDSet).Text = CheckNullStr(.Rows(Stt_dt - 1)("Nom"))
                Arr_LB_Put(Cmd_IDSet).Text = CheckNullStr(.Rows(Stt_dt - 1)("UniHex"))
                ' The Check column drives the marker label, and a marked row gets ColorMark on
                ' both the text box and its overlay.
                Arr_LB_Put(Cmd_IDSet).Visible = CheckNullStr(.Rows(Stt_dt - 1)("Check"))
                If Arr_LB_Put(Cmd_IDSet).Visible Then
                    Arr_TB_Put(Cmd_IDSet).BackColor = ColorMark
                    Arr_RT_Put(Cmd_IDSet).BackColor = ColorMark
                Else
                    Arr_TB_Put(Cmd_IDSet).BackColor = Color.FromName("ButtonFace")
                    Arr_RT_Put(Cmd_IDSet).BackColor = Color.FromName("ButtonFace")
                End If
            End With
            ' The first four characters of UniHex pick the font. For EXTA and EXTB, the rich-text
            ' overlay is shown in front with the extension font, and the text box font shrinks to
            ' 2 points so the overlay is the readable copy. Any other prefix hides the overlay and
            ' uses the basic font in the text box.
            Dim UniHex_lib As String = Mid(Arr_LB_Put(Cmd_IDSet).Text, 1, 4)
            If UniHex_lib = "EXTA" Then
                Dim NomExtA As String = Arr_TB_Put(Cmd_IDSet).Text
                Arr_RT_Put(Cmd_IDSet).Font = New Font(SetFont_ExtA, SetFont_Size, FontStyle.Regular)
                SetformatRT(Arr_RT_Put(Cmd_IDSet), NomExtA, SetFont_ExtA, 0)
                Arr_RT_Put(Cmd_IDSet).Visible = True
                Arr_RT_Put(Cmd_IDSet).BringToFront()
                Arr_TB_Put(Cmd_IDSet).Font = New Font(SetFont_Basic, 2, FontStyle.Regular)
            ElseIf UniHex_lib = "EXTB" Then
                Dim NomExtB As String = Arr_TB_Put(Cmd_IDSet).Text
                Arr_RT_Put(Cmd_IDSet).Font = New Font(SetFont_ExtB, SetFont_Size, FontStyle.Regular)
                SetformatRT(Arr_RT_Put(Cmd_IDSet), NomExtB, SetFont_ExtB, 0)
                Arr_RT_Put(Cmd_IDSet).Visible = True
                Arr_RT_Put(Cmd_IDSet).BringToFront()
                Arr_TB_Put(Cmd_IDSet).Font = New Font(SetFont_Basic, 2, FontStyle.Regular)
            Else
                Dim NomNormal As String = Arr_TB_Put(Cmd_IDSet).Text
                Arr_RT_Put(Cmd_IDSet).Font = New Font(SetFont_Basic, SetFont_Size, FontStyle.Regular)
                SetformatRT(Arr_RT_Put(Cmd_IDSet), NomNormal, SetFont_Basic, 0)
                Arr_RT_Put(Cmd_IDSet).Visible = False
                Arr_TB_Put(Cmd_IDSet).Font = New Font(SetFont_Basic, SetFont_Size, FontStyle.Regular)
            End If
        Else
            ' Leaves the slot's text and label as they were, which is why callers blank every slot
            ' before filling.
            Arr_Cmd_Put(Cmd_IDSet).Enabled = False
            Arr_TB_Put(Cmd_IDSet).Enabled = False
            Arr_TB_Put(Cmd_IDSet).BackColor = Color.FromName("ButtonFace")
        End If
    End Sub

    ''' <summary>
    ''' Moves one page forward (Nexts True) or back and refills the slots. It does nothing with an
    ''' empty result, and it does not move past either end.
    ''' </summary>
    Public Sub Next_Previou(ByVal Nexts As Boolean)
        On Error Resume Next
        If Main_s.RecordCount = 0 Then Exit Sub
        Dim a As Object, i As Integer

        For a = 1 To 10
            Arr_TB_Put(a).Text = ""
            Arr_LB_Put(a).Text = ""
            Arr_RT_Put(a).Visible = False
        Next

        If Nexts Then
            ' Forward only when rows exist beyond this page. For example, with 25 records, Page 1
            ' moves to 2 (25 > 20), but Page 2 stays (25 > 30 fails).
            If RecordCount > Page * 10 + 10 Then
                Page = Page + 1
                LB_Page.Text = "P:" & Page
                a = 1
                For i = Page * 10 + 1 To (Page + 1) * 10
                    Set_Arr_Put(a, i)
                    a += 1
                Next i
            End If
        Else
            ' Backward only from page 1 or higher.
            If Page * 10 >= 10 Then
                Page = Page - 1
                LB_Page.Text = "P:" & Page
                a = 10
                ' Going back refills the slots from 10 downward. For example, Page 1 puts rows
                ' 20..11 into slots 10..1.
                For i = (Page + 1) * 10 To Page * 10 + 1 Step -1
                    Set_Arr_Put(a, i)
                    a -= 1
                Next i
            End If
        End If
        ' Updates the Next and Previous buttons even when the page did not change.
        enableCmdNext()
    End Sub

    '*****************************************************************
    Private Sub TB_InPut_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TB_InPut.TextChanged
        ' Any typing restarts the fade countdown at full opacity. The lookup runs only while
        ' Show_Main is set.
        OpacityTime = OpacityValueTop
        Me.Opacity = 1 '(100)
        If Main_s.Show_Main Then
            modul_ketnoi.OpenRecort(Trim(TB_InPut.Text), CheckBox_Full.Checked)
            LB_Page.Text = ("P:" & Main_s.Page)
            TraTu()
        End If
    End Sub

    Private Sub cmd_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Next.Click
        Next_Previou(True)
    End Sub

    Private Sub cmd_Previou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Previou.Click
        Next_Previou(False)
    End Sub

    ''' <summary>
    ''' Dispatches by the clicked item's caption: the add item marks the row under the last clicked
    ''' slot, and the remove item unmarks it.
    ''' </summary>
    Private Sub CMenuClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim selectedItem As MenuItem = CType(sender, MenuItem)
        Select Case selectedItem.Text
            Case ConCMD_Add_MENU
                CheckUncheckTranNom(True)
            Case ConCMD_Remove_MENU
                CheckUncheckTranNom(False)
        End Select
    End Sub

    ''' <summary>
    ''' The toggle shows its state by colour: DimGray when on, WhiteSmoke when off.
    ''' </summary>
    Private Sub ToggleButton_QLHS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToggleButton_QLHS.CheckedChanged
        If ToggleButton_QLHS.Checked = True Then
            ToggleButton_QLHS.BackColor = Color.DimGray
        Else
            ToggleButton_QLHS.BackColor = Color.WhiteSmoke
        End If
    End Sub

    Private Sub ToggleButton_Ins_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToggleButton_Ins.CheckedChanged
        If ToggleButton_Ins.Checked = True Then
            ToggleButton_Ins.BackColor = Color.DimGray
        Else
            ToggleButton_Ins.BackColor = Color.WhiteSmoke
        End If
    End Sub

    ''' <summary>
    ''' Used by Timer_Hook_Tick to post the closing message to the parent window.
    ''' </summary>
    Private WithEvents BS As New BuildString
    ''' <summary>
    ''' Routes a chosen entry to its target; empty text is ignored. In EditAuto mode, the text
    ''' replaces the selection in frmEditAuto. With Insert on, it goes to QLHS, or to Word once
    ''' InsertWord is set. With Insert off, it is copied to the clipboard with a trailing space and
    ''' typed into the window recorded in FormActive.
    ''' </summary>
    Public Sub SendApp_PutCmd(ByVal TextIn As String)
        If TextIn <> "" Then
            Select Case Active_SetFunction
                Case "ActiveEditAuto"
                    frmEditAuto.TB_Nom.SelectedText = Trim(TextIn)
                Case Else
                    If ToggleButton_Ins.Checked Then
                        If ToggleButton_QLHS.Checked Then
                            Send2QLHS(TextIn)
                        Else
                            Main_s.InsertWord = True
                        End If
                        ' In QLHS mode, InsertWord is not set here, so Word also receives the text
                        ' only if InsertWord was already true. Selecting all input text afterwards
                        ' lets the next typing replace it.
                        If InsertWord Then
                            Send2MSWord(TextIn & " ")
                            TB_InPut.SelectionStart = 0
                            TB_InPut.SelectionLength = Len(TB_InPut.Text)
                        End If
                    Else
                        Clipboard.SetText(TextIn & " ")
                        If FormActive.OBJTittle <> "" Then
                            ' Clicks is never assigned, so GetActiveWindowHandle receives False.
                            ' The target is raised only if it is not already in front, and the
                            ' previous foreground window is restored afterwards.
                            Dim Form_Main_MSW, Clicks As Integer
                            Form_Main_MSW = FormActive.GetActiveWindowHandle(Clicks <> 0)
                            If Form_Main_MSW <> FormActive.OBJhWnd Then WinAPI.SetForegroundWindow(FormActive.OBJhWnd)
                            ' Keys are released before and after SendKeys so that modifiers still
                            ' held from the hotkey do not combine with the typed text.
                            Releasekeys()
                            My.Computer.Keyboard.SendKeys(TextIn & " ")
                            Releasekeys()
                            If Form_Main_MSW <> FormActive.OBJhWnd Then
                                WinAPI.SetForegroundWindow(Form_Main_MSW)
                                TB_InPut.SelectAll()
                            End If
                        End If
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Takes the slot number from the button's name. For "cmd_Put_10", Mid starts at character 9
    ''' and yields "10"; the length argument only needs to reach the end of the name.
    ''' </summary>
    Private Sub cmd_Put_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Put_1.Click, cmd_Put_2.Click, cmd_Put_3.Click, cmd_Put_4.Click, cmd_Put_5.Click, cmd_Put_6.Click, cmd_Put_7.Click, cmd_Put_8.Click, cmd_Put_9.Click, cmd_Put_10.Click
        Dim STr As String = sender.name
        Cmd_Id = Int(Mid(STr, "cmd_Put_".Length + 1, STr.Length - 1))
        STr = Arr_TB_Put(Cmd_Id).Text
        SendApp_PutCmd(STr)
    End Sub

    ''' <summary>
    ''' The "TB_Put_" and "RT_Put_" prefixes are both seven characters, so one parse covers both
    ''' kinds of control; "RT_Put_3" yields slot 3.
    ''' </summary>
    Private Sub TB_Put_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_Put_1.Click, TB_Put_2.Click, TB_Put_3.Click, TB_Put_4.Click, TB_Put_5.Click, TB_Put_7.Click, TB_Put_6.Click, TB_Put_8.Click, TB_Put_9.Click, TB_Put_10.Click, RT_Put_1.Click, RT_Put_2.Click, RT_Put_3.Click
        Dim STr As String = sender.name
        Cmd_Id = Int(Mid(STr, "TB_Put_".Length + 1, STr.Length - 1))
        STr = Arr_TB_Put(Cmd_Id).Text
        SendApp_PutCmd(STr)
    End Sub

    ''' <summary>
    ''' Builds an adapter whose only command writes a new Check value to the row found by its
    ''' original UniHex and Nom. OleDb binds the ? placeholders by position, so the three
    ''' Parameters.Add calls must stay in the same order as the placeholders. The table name is
    ''' concatenated because it cannot be passed as a parameter.
    ''' </summary>
    Shared Function CheckUncheckTratu(ByVal conn As OleDbConnection, ByVal Table As String) As OleDbDataAdapter
        Dim da As New OleDbDataAdapter
        Dim cmd As New OleDbCommand()
        With cmd
            .Connection = conn
            .CommandType = CommandType.Text
            .CommandText = "Update " & Table & " set [Check]=? WHERE [UniHex] = ? and [Nom]=?"
            .Parameters.Add("@Check", OleDbType.Boolean, 0, "Check")
            .Parameters.Add("@oldUniHex", OleDbType.VarChar, 0, _
                "UniHex").SourceVersion = DataRowVersion.Original
            .Parameters.Add("@oldNom", OleDbType.VarChar, 0, _
                "Nom").SourceVersion = DataRowVersion.Original
            da.UpdateCommand = cmd
        End With
        Return da
    End Function

    Private Sub CheckUncheckTranNom(ByVal Checked As Boolean)
        ' The row index is slot + Page * 10 - 1. For example, slot 3 on page 2 is zero-based row
        ' 22, the same row Set_Arr_Put showed there. A slot with no row, such as a converted
        ' number, changes nothing.
        If Val(UniHexChecked) + Page * 10 > dt_HanNom.Rows.Count Then Exit Sub
        ' BeginEdit and EndEdit leave the row in the Modified state, which is what makes
        ' da_HanNom.Update send it through the UpdateCommand.
        With dt_HanNom.Rows(Val(UniHexChecked) + Page * 10 - 1)
            .BeginEdit()
            .Item("Check") = Checked
            .EndEdit()
        End With
        da_HanNom = CheckUncheckTratu(con_HanNom, Table_Select)
        da_HanNom.Update(dt_HanNom)
    End Sub

    ''' <summary>
    ''' Records the focused slot so that Key_F1toF10_Fun sends the right entry.
    ''' </summary>
    Private Sub TB_Put_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TB_Put_1.GotFocus, TB_Put_2.GotFocus, TB_Put_3.GotFocus, TB_Put_4.GotFocus, TB_Put_5.GotFocus, TB_Put_7.GotFocus, TB_Put_6.GotFocus, TB_Put_8.GotFocus, TB_Put_9.GotFocus, TB_Put_10.GotFocus, RT_Put_1.GotFocus, RT_Put_2.GotFocus, RT_Put_3.GotFocus
        Dim STr As String = sender.name
        Cmd_Id = Int(Mid(STr, "TB_Put_".Length + 1, STr.Length - 1))

    End Sub

    ''' <summary>
    ''' Besides the slot, this stores UniHexChecked, which CheckUncheckTranNom later maps to a row.
    ''' </summary>
    Private Sub TB_Put_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles TB_Put_1.MouseDown, TB_Put_2.MouseDown, TB_Put_3.MouseDown, TB_Put_4.MouseDown, TB_Put_5.MouseDown, TB_Put_7.MouseDown, TB_Put_6.MouseDown, TB_Put_8.MouseDown, TB_Put_9.MouseDown, TB_Put_10.MouseDown, RT_Put_1.MouseDown, RT_Put_2.MouseDown, RT_Put_3.MouseDown
        Dim STr As String = sender.name
        Cmd_Id = Int(Mid(STr, "TB_Put_".Length + 1, STr.Length - 1))
        UniHexChecked = Cmd_Id

        'Check context menu add to short
        MNU_ChonChu.Checked = Arr_LB_Put(Cmd_Id).Visible

    End Sub


    ''' <summary>
    ''' Each tick syncs the Insert and QLHS toggles with Active_SetFunction and advances the fade.
    ''' Any error jumps to KetThuc and skips the rest of the tick.
    ''' </summary>
    Private Sub TimerOpacity_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerOpacity.Tick
        On Error GoTo KetThuc
        FormActive.CheckedActive()

        Select Case Active_SetFunction
            Case "ActiveEditAuto"
            Case "ActiveQLHS"
                If ToggleButton_Ins.Checked = False Then ToggleButton_Ins.Checked = True
                If ToggleButton_QLHS.Checked = False Then ToggleButton_QLHS.Checked = True
            Case "ActiveMSWord"
                If ToggleButton_Ins.Checked = False Then ToggleButton_Ins.Checked = True
                If ToggleButton_QLHS.Checked Then ToggleButton_QLHS.Checked = False
            Case "ActiveOther"
                If ToggleButton_Ins.Checked Then ToggleButton_Ins.Checked = False
            Case "ActiveTraHannom"
        End Select

        ' The countdown runs from 100 down to -10. Opacity stays at 1 until OpacityTime reaches 50
        ' and then falls by OpacityStep per tick, ending at 1 - 60 * OpacityStep after 110 ticks.
        If OpacityTime > OpacityValueBottom Then
            OpacityTime = OpacityTime - 1
            If OpacityTime <= 50 Then
                Me.Opacity = 1 - OpacityStep * (50 - OpacityTime)
            End If
        End If
KetThuc:
    End Sub

    ''' <summary>
    ''' When ExitMain is set, this posts a closing message to the parent window and closes the form.
    ''' Otherwise it removes and reinstalls the hooks every second.
    ''' </summary>
    Private Sub Timer_Hook_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Hook.Tick
        If ExitMain Then
            BS.PostString(ParenthWndOpened.ToInt32, &H400, 0, "showmain|Minh")
            Me.Close()
        Else
            Timer_Hook.Interval = 1000
            RemoveHooks()
            InstallHooks()
        End If
    End Sub

    ''' <summary>
    ''' Polls for a pending hotkey request and runs it with the form at full opacity.
    ''' Key_SetFunction is cleared on every tick, so each request is handled at most once.
    ''' </summary>
    Private Sub TimerRunFunction_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRunFunction.Tick
        If Key_SetFunction <> "" Then
            TimerRunFunction.Enabled = False
            OpacityTime = OpacityValueTop
            Me.Opacity = 1 '(100)

            Select Case Key_SetFunction
                Case "Control_Space"
                    Key_Control_Space_Fun()
                Case "Key_F1toF10"
                    Key_F1toF10_Fun()
                ' Both Alt requests toggle between minimized and normal.
                Case "Alt_S", "Alt_Shift"
                    If Me.WindowState = FormWindowState.Minimized Then
                        Me.WindowState = FormWindowState.Normal
                    Else
                        Me.WindowState = FormWindowState.Minimized
                    End If
                Case "ArrowLeft"
                Case "ArrowRight"
            End Select
        End If
        Key_SetFunction = ""
    End Sub

    ''' <summary>
    ''' Sends the entry in the last focused or clicked slot, but only when that slot holds a result.
    ''' </summary>
    Private Sub Key_F1toF10_Fun()
        If Arr_TB_Put(Cmd_Id).Enabled = True Then
            Dim STr As String = Arr_TB_Put(Cmd_Id).Text
            SendApp_PutCmd(STr)
        End If

    End Sub

    ''' <summary>
    ''' Reads the word from the active target (the EditAuto box, the QLHS clipboard string or Word)
    ''' and passes it to TranAndSend. Other windows take their own path through checkWordOther after
    ''' keys are released.
    ''' </summary>
    Private Sub Key_Control_Space_Fun()
        Dim TraTuWord = ""
        Select Case Active_SetFunction
            Case "ActiveEditAuto"
                TraTuWord = frmEditAuto.ReadEditAuto()
                TranAndSend(TraTuWord)
            Case "ActiveQLHS"
                TraTuWord = wordClipbStr
                TranAndSend(TraTuWord)
            Case "ActiveMSWord"
                TraTuWord = ImportFromWord()
                TranAndSend(TraTuWord)
            Case "ActiveOther"
                Releasekeys()
                checkWordOther()
            Case "ActiveTraHannom"
        End Select

    End Sub


    ''' <summary>
    ''' Looks up a word and sends the result. An empty word returns at once, and both lookups run
    ''' only when Rigister is set. A findAuto result that starts or ends with "*" is shown in
    ''' frmMenufindComp instead of being sent, and the form is opened first if MNU_TuDien is off.
    ''' </summary>
    Public Sub TranAndSend(ByVal TraTuWord_ As String)
        Dim OutPutStr = ""
        If TraTuWord_ <> "" Then
            If Rigister Then
                OutPutStr = findAuto(TraTuWord_)
            End If
        Else
            Exit Sub
        End If

        If OutPutStr <> "" Then
            If Mid(OutPutStr, OutPutStr.Length, 1) = "*" Or (Mid(OutPutStr, 1, 1) = "*") Then
                If MNU_TuDien.Checked = False Then
                    TraTD_Dis_Key = True
                    MNU_TuDien.Checked = True
                    frmMenufindComp.Show(Me)
                End If
                frmMenufindComp.TB_TRatu.Text = OutPutStr
                OutPutStr = ""
            Else
                TB_InPut.Text = ""
                Cmd_Id = 0
                SendWord2App(OutPutStr)
            End If
        Else
            ' With no findAuto result, findArray is tried when Check_AutoIns is on. A match is
            ' sent with Cmd_Id 1. Otherwise the word is placed in the input box, which re-runs the
            ' lookup, the window is restored if minimized, and "nofound" is sent.
            If Check_AutoIns.Checked Then If Rigister Then OutPutStr = findArray(TraTuWord_)
            'tra on dice
            If ConvertArr = False Then TB_InPut.Text = TraTuWord_

            If OutPutStr <> "" Then
                Cmd_Id = 1
                SendWord2App(OutPutStr)
            Else
                TB_InPut.Text = TraTuWord_
                If Me.WindowState = FormWindowState.Minimized Then
                    Me.WindowState = FormWindowState.Normal
                    Show_Main = True
                End If
                SendWord2App("nofound")
            End If
        End If
    End Sub

End Class
