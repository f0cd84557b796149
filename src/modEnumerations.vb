''' <summary>
''' Enumerations shared by several screens. The list modes are values of
''' clsPalletInfo.ListProcessingMode, whose flags pick the lists a pallet lookup loads.
''' </summary>
Module modEnumerations

  ''' <summary>
  ''' NotYetLoaded loads no optional list; the pallet's lists are read when needed. PalletNo and
  ''' ClientPalletNo load all of them.
  ''' </summary>
  Public Enum ListProcessingMode As Integer
    NotYetLoaded = clsPalletInfo.ListProcessingModes.None
    PalletNo = clsPalletInfo.ListProcessingModes.All
    ClientPalletNo = clsPalletInfo.ListProcessingModes.All
  End Enum

End Module

''' <summary>
''' Clear reads the pallet header alone, without its optional lists.
''' </summary>
Public Enum EnumPalletInfoProcessingMode As Integer
  Clear = clsPalletInfo.ListProcessingModes.None
End Enum

''' <summary>
''' Each leaves out one list a mobile pallet does not need; combined with Or they leave the
''' standard item list only.
''' </summary>
Public Enum ProcessingMode As Integer
  NoSOItemList = clsPalletInfo.ListProcessingModes.StdItemList
  NoSumOfItemList = clsPalletInfo.ListProcessingModes.StdItemList
  NofSOSerialNoOnlyList = clsPalletInfo.ListProcessingModes.StdItemList
  NoPalletOnlyList = clsPalletInfo.ListProcessingModes.StdItemList
End Enum

''' <summary>
''' Relocating a pallet needs its warehouse and location only, no optional list.
''' </summary>
Public Enum RF_REPACK_LIST_PROCESSING_MODES As Integer
  WAREHOUSE = clsPalletInfo.ListProcessingModes.None
End Enum

''' <summary>
''' Index of the first entry ("Add ...") of an action-mode combo box.
''' </summary>
Public Enum ActionEnum As Integer
  Add = 0
End Enum

Public Enum ScreenOrientationEnum As Integer
  Portrait = 0
  Landscape = 1
End Enum

''' <summary>
''' The default button of YesNoMsgBox.
''' </summary>
Public Enum eMsgBoxDefaultButton As Integer
  FIRST_BUTTON = 1
  SECOND_BUTTON = 2
End Enum

''' <summary>
''' Tab pages of frmPicking2: 0 header, 3 quantity transaction, 12 task pick.
''' </summary>
Public Enum eTabControlPage As Integer
  HEADER = 0
  TRANSACTION = 3
End Enum

Public Enum eTab As Integer
  Tq_QtyPickedAll = 3
  Tsk_Pick = 12
End Enum
