''' <summary>Base form of the WMS RF3 job screens.</summary>
Public Class CSForm
  Inherits System.Windows.Forms.Form

End Class
