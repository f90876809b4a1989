' Startup for the lookup form. On handle creation it looks for windows titled as either lookup
' mode and flags ExitMain unless the result matches this form. On load it selects the Nom_Viet
' table, runs Main, fills the slot arrays for ten result rows, makes the form a narrow see-through
' strip, installs hooks, loads options, and applies three saved flags. The Han button switches to
' the Han_Viet table, reruns the query on the trimmed input and shows the page.
Imports TraHanNom.modul_ketnoi
Imports System.Drawing.Font
Imports Microsoft.Win32

Partial Public Class frmTraHanNom
    Inherits System.Windows.Forms.Form

    WithEvents globalHooks As New GlobalHook


    ''' <summary>
    ''' Fills slots 1 to 10 so that a loop index matches the number in each control's name.
    ''' </summary>
    Public Sub Asign_BT_TB_LB()
        Arr_Cmd_Put(1) = cmd_Put_1
        Arr_Cmd_Put(2) = cmd_Put_2
        Arr_Cmd_Put(3) = cmd_Put_3
        Arr_Cmd_Put(4) = cmd_Put_4
        Arr_Cmd_Put(5) = cmd_Put_5
        Arr_Cmd_Put(6) = cmd_Put_6
        Arr_Cmd_Put(7) = cmd_Put_7
        Arr_Cmd_Put(8) = cmd_Put_8
        Arr_Cmd_Put(9) = cmd_Put_9
        Arr_Cmd_Put(10) = cmd_Put_10

        Arr_TB_Put(1) = TB_Put_1
        Arr_TB_Put(2) = TB_Put_2
        Arr_TB_Put(3) = TB_Put_3
        Arr_TB_Put(4) = TB_Put_4
        Arr_TB_Put(5) = TB_Put_5
        Arr_TB_Put(6) = TB_Put_6
        Arr_TB_Put(7) = TB_Put_7
        Arr_TB_Put(8) = TB_Put_8
        Arr_TB_Put(9) = TB_Put_9
        Arr_TB_Put(10) = TB_Put_10

        Arr_LB_Put(1) = LB_Put_1
        Arr_LB_Put(2) = LB_Put_2
        Arr_LB_Put(3) = LB_Put_3
        Arr_LB_Put(4) = LB_Put_4
        Arr_LB_Put(5) = LB_Put_5
        Arr_LB_Put(6) = LB_Put_6
        Arr_LB_Put(7) = LB_Put_7
        Arr_LB_Put(8) = LB_Put_8
        Arr_LB_Put(9) = LB_Put_9
        Arr_LB_Put(10) = LB_Put_10

        ' Every result textbox shares one context menu and the same 22-point font.
        For n = 1 To 10
            Arr_TB_Put(n).ContextMenuStrip = ContextMenuStripChonChu
            Arr_TB_Put(n).Font = New System.Drawing.Font("chu nom khai", 22, System.Drawing.FontStyle.Regular)
        Next
    End Sub
    Private Sub TraHanNom_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub
    Private Sub TraHanNom_HandleCreated(sender As Object, e As EventArgs) Handles MyBase.HandleCreated
        Dim TraNomHandle As IntPtr = WinAPI.FindWindow(vbNullString, "TraHanNom: Nom - Viet")
        Dim TraHanHandle As IntPtr = WinAPI.FindWindow(vbNullString, "TraHanNom: Han - Viet")
        ' The sum equals this form's handle only when one title resolves to this form and the
        ' other finds no window; any other result sets ExitMain.
        ParenthWndOpened = TraHanHandle + TraNomHandle
        If ParenthWndOpened <> Me.Handle Then
            ExitMain = True
        End If
    End Sub
    Private Sub TraHanNomForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Table_Select = "Nom_Viet"
        Main() 'Check Open Database

        Asign_BT_TB_LB() 'Assign button TextBox LabelBox
        Me.Width = 71
        Me.Height = 574
        Me.BackColor = System.Drawing.Color.Aqua
        ' The Aqua background is also the transparency key, so the form's background is not drawn.
        Me.TransparencyKey = System.Drawing.Color.Aqua

        InstallHooks()
        Show_Main = True
        LoadAutoReplace()
        TB_InPut.Focus()
        ReadOptionfile()

        ' The appended text supplies defaults for missing fields, so "0|1" becomes "0|1|1|1|1",
        ' giving Full off, number conversion on and auto insert on.
        Dim FormOpt As String = Check_Option + "|1|1|1"
        Dim arrFormOpt As String()
        arrFormOpt = Split(FormOpt, "|")
        CheckBox_Full.Checked = CBool(arrFormOpt(0))
        MNU_ConvertNumber.Checked = CBool(arrFormOpt(1))
        Check_AutoIns.Checked = CBool(arrFormOpt(2))
    End Sub
    Private Sub cmd_Han_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmd_Han.Click, MNU_Han.Click
        Table_Select = "Han_Viet"
        Me.Text = "TraHanNom: Han - Viet"
        LB_Tittle.Text = "Hán - Việt"

        modul_ketnoi.OpenRecort(Trim(TB_InPut.Text), CheckBox_Full.Checked)
        ' Page is read after OpenRecort, so the label shows the value that call leaves.
        LB_Page.Text = "P:" + CStr(Page)
        TraTu()
    End Sub
End Class
