''' <summary>Date picker of the WMS RF3 job screens.</summary>
Public Class CSDateTimePicker
  Inherits System.Windows.Forms.DateTimePicker

End Class
