Partial Class frmTraHanNom
    Inherits System.Windows.Forms.Form

    Protected WithEvents RT_Put_1 As System.Windows.Forms.RichTextBox
    Protected WithEvents RT_Put_2 As System.Windows.Forms.RichTextBox
    Protected WithEvents RT_Put_3 As System.Windows.Forms.RichTextBox
End Class
