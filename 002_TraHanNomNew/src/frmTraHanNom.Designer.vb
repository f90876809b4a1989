<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTraHanNom
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmd_Previou As System.Windows.Forms.Button
    Friend WithEvents cmd_Next As System.Windows.Forms.Button
    Friend WithEvents cmd_Put_1 As System.Windows.Forms.Button
    Friend WithEvents cmd_Put_2 As System.Windows.Forms.Button
    Friend WithEvents cmd_Put_3 As System.Windows.Forms.Button
    Friend WithEvents cmd_Put_4 As System.Windows.Forms.Button
    Friend WithEvents cmd_Put_5 As System.Windows.Forms.Button
    Friend WithEvents cmd_Put_6 As System.Windows.Forms.Button
    Friend WithEvents cmd_Put_7 As System.Windows.Forms.Button
    Friend WithEvents cmd_Put_8 As System.Windows.Forms.Button
    Friend WithEvents cmd_Put_9 As System.Windows.Forms.Button
    Friend WithEvents cmd_Put_10 As System.Windows.Forms.Button
    Friend WithEvents LB_Put_1 As System.Windows.Forms.Label
    Friend WithEvents LB_Put_2 As System.Windows.Forms.Label
    Friend WithEvents LB_Put_3 As System.Windows.Forms.Label
    Friend WithEvents LB_Put_4 As System.Windows.Forms.Label
    Friend WithEvents LB_Put_5 As System.Windows.Forms.Label
    Friend WithEvents LB_Put_6 As System.Windows.Forms.Label
    Friend WithEvents LB_Put_7 As System.Windows.Forms.Label
    Friend WithEvents LB_Put_8 As System.Windows.Forms.Label
    Friend WithEvents LB_Put_9 As System.Windows.Forms.Label
    Friend WithEvents LB_Put_10 As System.Windows.Forms.Label
    Friend WithEvents LB_Page As System.Windows.Forms.Label
    Friend WithEvents cmd_Han As System.Windows.Forms.Button
    Friend WithEvents cmd_Nom As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Full As System.Windows.Forms.CheckBox
    Friend WithEvents cmd_Hi2Tray As System.Windows.Forms.Button
    Friend WithEvents Check_AutoIns As System.Windows.Forms.CheckBox
    Friend WithEvents ToggleButton_Replace As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TB_Put_1 As System.Windows.Forms.Button
    Friend WithEvents TB_Put_2 As System.Windows.Forms.Button
    Friend WithEvents TB_Put_3 As System.Windows.Forms.Button
    Friend WithEvents TB_Put_4 As System.Windows.Forms.Button
    Friend WithEvents TB_Put_5 As System.Windows.Forms.Button
    Friend WithEvents TB_Put_7 As System.Windows.Forms.Button
    Friend WithEvents TB_Put_6 As System.Windows.Forms.Button
    Friend WithEvents TB_Put_8 As System.Windows.Forms.Button
    Friend WithEvents TB_Put_9 As System.Windows.Forms.Button
    Friend WithEvents TB_Put_10 As System.Windows.Forms.Button
    Friend WithEvents ToggleButton_QLHS As System.Windows.Forms.CheckBox
    Friend WithEvents ToggleButton_Ins As System.Windows.Forms.CheckBox
    Friend WithEvents TimerOpacity As System.Windows.Forms.Timer
    Friend WithEvents Timer_Hook As System.Windows.Forms.Timer
    Friend WithEvents TimerRunFunction As System.Windows.Forms.Timer
    Friend WithEvents LB_Tittle As System.Windows.Forms.Label
    Friend WithEvents ContextMenuOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MNU_Tasbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TB_InPut As System.Windows.Forms.TextBox
    Friend WithEvents cmd_Option As System.Windows.Forms.Button
    Friend WithEvents Cmd_Exit As System.Windows.Forms.Button
    Friend WithEvents MNU_Replace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_TuDien As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MNU_ShowFull As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_ConvertNumber As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ContextMenuStripChonChu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MNU_ShowFull_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_ChonChu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_Exit_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MNU_Tasbar_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_AutoIns As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_CopyChu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MNU_Clipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMainMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuDisplayForm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MNU_Replace_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_TuDien_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_comparison As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_Autocorrect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmd_Khac As System.Windows.Forms.Button
    Friend WithEvents MNU_SetFonts As System.Windows.Forms.ToolStripMenuItem
    Protected WithEvents RT_Put_1 As System.Windows.Forms.RichTextBox
    Protected WithEvents RT_Put_2 As System.Windows.Forms.RichTextBox
    Protected WithEvents RT_Put_3 As System.Windows.Forms.RichTextBox
    Friend WithEvents RT_Put_4 As System.Windows.Forms.RichTextBox
    Friend WithEvents RT_Put_5 As System.Windows.Forms.RichTextBox
    Friend WithEvents RT_Put_6 As System.Windows.Forms.RichTextBox
    Friend WithEvents RT_Put_7 As System.Windows.Forms.RichTextBox
    Friend WithEvents RT_Put_8 As System.Windows.Forms.RichTextBox
    Friend WithEvents RT_Put_9 As System.Windows.Forms.RichTextBox
    Friend WithEvents RT_Put_10 As System.Windows.Forms.RichTextBox
    Friend WithEvents LB_SetPut As System.Windows.Forms.Label
End Class
