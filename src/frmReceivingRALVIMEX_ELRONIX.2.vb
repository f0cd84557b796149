Partial Public Class frmReceivingRALVIMEX_ELRONIX
    Inherits System.Windows.Forms.Form

End Class
