Partial Class frmTraHanNom
    Inherits System.Windows.Forms.Form

End Class
