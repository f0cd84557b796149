''' <summary>Tab control of the WMS RF3 job screens.</summary>
Public Class CSTabControl
  Inherits System.Windows.Forms.TabControl

End Class
