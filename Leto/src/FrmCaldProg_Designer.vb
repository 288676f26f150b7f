Partial Class FrmCaldProg
    Inherits System.Windows.Forms.Form

End Class
