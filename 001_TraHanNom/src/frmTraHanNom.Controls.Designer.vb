Partial Class frmTraHanNom
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents ToggleButton_QLHS As System.Windows.Forms.CheckBox
    Friend WithEvents ToggleButton_Ins As System.Windows.Forms.CheckBox
    Friend WithEvents TimerOpacity As System.Windows.Forms.Timer
    Friend WithEvents Timer_Hook As System.Windows.Forms.Timer
    Friend WithEvents TimerRunFunction As System.Windows.Forms.Timer
    Friend WithEvents LB_Tittle As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStripTasbar As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MNU_Tasbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MNU_Exit As System.Windows.Forms.ToolStripMenuItem
End Class
