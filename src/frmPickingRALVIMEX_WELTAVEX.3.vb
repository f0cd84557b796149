Partial Public Class frmPickingRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

End Class
