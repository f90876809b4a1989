Partial Class frmTraHanNom
    Inherits System.Windows.Forms.Form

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
End Class
