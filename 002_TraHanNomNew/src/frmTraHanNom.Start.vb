''' <summary>
''' The main window's start: the single-instance check and the load.
''' </summary>
Partial Public Class frmTraHanNom
    Inherits System.Windows.Forms.Form

    Private Sub TraHanNom_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.HandleCreated
        ' The sum equals this form's handle only when one title finds this window and the others
        ' find none.
        ParenthWndOpened = WinAPI.FindWindow(vbNullString, "TraHanNom: Nom - Viet:@new") + WinAPI.FindWindow(vbNullString, "TraHanNom: Han - Viet:@new") + WinAPI.FindWindow(vbNullString, "TraHanNom")
        If ParenthWndOpened <> Me.Handle Then
            ExitMain = True
        End If
    End Sub

    Private Sub TraHanNomForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Path_Basic = Application.StartupPath
        ' The remembered library sets FileNameHamNomLib, which Main tests.
        Lib_Sel = Val(RReg("QLHS_pagoda\TraHanNom", "Lib_Sel"))
        SetButtomLib_Sel()
        Main()

        Arr_Cmd_Put = {Nothing, cmd_Put_1, cmd_Put_2, cmd_Put_3, cmd_Put_4, cmd_Put_5, cmd_Put_6, cmd_Put_7, cmd_Put_8, cmd_Put_9, cmd_Put_10}
        Arr_TB_Put = {Nothing, TB_Put_1, TB_Put_2, TB_Put_3, TB_Put_4, TB_Put_5, TB_Put_6, TB_Put_7, TB_Put_8, TB_Put_9, TB_Put_10}
        Arr_LB_Put = {Nothing, LB_Put_1, LB_Put_2, LB_Put_3, LB_Put_4, LB_Put_5, LB_Put_6, LB_Put_7, LB_Put_8, LB_Put_9, LB_Put_10}
        Arr_RT_Put = {Nothing, RT_Put_1, RT_Put_2, RT_Put_3, RT_Put_4, RT_Put_5, RT_Put_6, RT_Put_7, RT_Put_8, RT_Put_9, RT_Put_10}
        For n = 1 To 10
            Arr_TB_Put(n).ContextMenuStrip = ContextMenuStripChonChu
            Arr_RT_Put(n).ContextMenuStrip = ContextMenuStripChonChu
        Next

        ' The fonts as frmSetFontPrint's OK stores them, or its reset values.
        Dim FontSet() As String = Split(RReg("fontSet"), "|")
        If UBound(FontSet) = 2 Then
            SetFont_Basic = FontSet(0)
            SetFont_ExtA = FontSet(1)
            SetFont_ExtB = FontSet(2)
        Else
            SetFont_Basic = "HanNomTimes"
            SetFont_ExtA = "HanNomTimes"
            SetFont_ExtB = "PMingLiU-ExtB"
        End If
        SetFont_Size = Val(RReg("QLHS_pagoda\TraHanNom", "SetFont_Size"))
        If SetFont_Size = 0 Then SetFont_Size = 20
        PutFont_Word = (RReg("QLHS_pagoda\TraHanNom", "PutFont_Word") = "True")
        ColorMark = System.Drawing.Color.FromArgb(128, 255, 128)

        InstallHooks()
        LoadAutoReplace()

        ' The position that dragging the window stores as "X|Y".
        Dim StrLocation() As String = Split(RReg("QLHS_pagoda\TraHanNom", "StrLocation"), "|")
        If UBound(StrLocation) = 1 Then Me.Location = New Point(Val(StrLocation(0)), Val(StrLocation(1)))

        Tray = New NotifyIcon(components)
        Tray.Icon = My.Resources.NomTasbar
        Tray.ContextMenuStrip = ContextMainMenu
        Tray.Text = "TraHanNom"
        Tray.Visible = True

        Show_Main = True
        TB_InPut.Focus()
    End Sub

    Private Sub TraHanNom_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' The tray icon made in the load goes with the window, or a tray host keeps the program alive.
        Tray.Dispose()
    End Sub

    Private Sub mnuDisplayForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDisplayForm.Click
        Me.WindowState = FormWindowState.Normal
        Me.Activate()
    End Sub
End Class
