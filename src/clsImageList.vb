' Gives the Spinner image the index 0 through the ImageIndex enum.
Option Strict On
Option Explicit On

Public Class clsImageList

    Enum ImageIndex
        Spinner = 0
    End Enum

End Class
