' Shared enums: TaskType stores each task kind in a Byte as the ASCII code of one letter, while
' the module's enums name query intervals, smart UOM modes, SKU validation timing, SO and WO
' statuses, stock-count kinds and task kinds.
Option Strict On
Option Explicit On

Public Enum TaskType As Byte
    Adjustment = Asc("A")
    ''' <summary>
    ''' CheckIn, Putaway and RECEIVINGSTANDARD all equal Asc("S"), which is 83, so comparisons
    ''' cannot tell them apart and converting 83 back to a name may give any of them; the later
    ''' aliases share letters the same way.
    ''' </summary>
    CheckIn = Asc("S")
    Putaway = Asc("S")
    Picking = Asc("P")
    Despatch = Asc("D")
    Transfer = Asc("U")
    Relocation = Asc("T")
    QAOnhold = Asc("Q")
    QARelease = Asc("E")
    Relabel = Asc("L")
    Replenishment = Asc("R")
    StockTake = Asc("I")
    ' The menus test these names; each is the code of the task it opens.
    RECEIVINGSTANDARD = Asc("S")
    PICKINGSTANDARD = Asc("P")
    frmDespatchPallet = Asc("D")
    frmReplenishment = Asc("R")
    frmRelocate = Asc("T")
    frmStockCountQtyStockRecording = Asc("I")
    frmStockAdjustmentDelete = Asc("A")
End Enum

Module modGlobalEnums

    Public Enum QueryIntervalEnum As Integer
        Day
        Week
        Month
    End Enum

    Public Enum SmartUOMModeEnum As Integer
        Whole
        Loose
        Lowest
        Pickunit
    End Enum

    Public Enum SKUTrxModeEnum As Integer
        ValidateOnInput
        ValidateOnPostTrx
    End Enum


    ''' <summary>
    ''' Each value is a single bit, so statuses can be combined with Or; PickStarted Or
    ''' PickCompleted gives 24.
    ''' </summary>
    Public Enum SOStatusEnum As Integer
        DataEntry = 1
        ReleasedToWarehouse = 2
        PickTaskGenerated = 4
        PickStarted = 8
        PickCompleted = 16
        Despatched = 32
        Closed = 64
        Cancelled = 128
    End Enum

    Public Enum StockcountTypeEnum As Integer
        StockTake
        CycleCount
    End Enum

    Public Enum WOStatusEnum As Integer
        Unassigned = 1
        Assigned = 2
        Closed = 4
        Cancelled = 8
    End Enum

    Public Enum TaskTypeEnum As Integer
        Putaway = 1 'Receiving
        Picking = 2 ' Picking and Despatch
        Replenishment = 4 'Replenishment
    End Enum
End Module
