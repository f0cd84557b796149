''' <summary>
''' Display modes of the item description column: 1 shows the description with its attributes.
''' </summary>
Module modMain

  Public Enum EnumMode As Integer
    DESCRIPTION_1 = 1
  End Enum

End Module
