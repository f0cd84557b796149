' Builds one shared table of function-key menus and uses it twice: once to caption the menu forms,
' and once to decide which form a key press opens. AssignMenus must run first. It clears g_Menus
' and refills it from g_UserProfile, using the client list, task permissions, access level and
' user ID. CaptionForm and ActivateForm only read the table. Row 0 is the main menu, and rows 1-9
' are the submenus reached from main-menu keys 1-9. A non-empty caption in key 0 of a submenu row
' makes that main-menu key open the stored form directly, skipping the submenu.
Imports System.Data.SqlClient
Imports WMS_RF3_ClassLibrary
Imports WMS_RF3.MiscFunctions


''' <summary>
''' Everything here is module-level, so every menu form reads and writes the same g_Menus table
''' through these routines.
''' </summary>
Module modUI_Menu

    ''' <summary>
    ''' Indexed as (menu row, key, field). Row 0 is the main menu, and rows 1-9 are the submenus
    ''' opened by main keys 1-9. Keys 0-9 match the function keys, and key 0 of a submenu row holds
    ''' the optional shortcut entry. Field 1 is the caption and field 2 the form name passed to
    ''' OpenForm; field 0 is only ever cleared. VB bounds are inclusive, so New String(9, 9, 2)
    ''' gives 10 x 10 x 3 cells, all Nothing until AssignMenus fills them.
    ''' </summary>
    Public g_Menus(,,) As String = New String(9, 9, 2) {}

    ''' <summary>
    ''' CARTON shares the RALVIMEX_EU layout; TRIDENT and any unlisted name get STANDARD. Each
    ''' variant clears the whole table first, so calling this again rebuilds the menus from the
    ''' current profile.
    ''' </summary>
    Sub AssignMenus(Optional ByVal InTemplateName As String = "STANDARD")

        ' Matching is an exact string comparison, so an unmatched spelling such as a lower-case
        ' name falls to Case Else and gets the STANDARD layout.
        Select Case InTemplateName
            Case "STANDARD"
                AssignMenus_STANDARD()
            Case "CARTON"
                AssignMenus_RALVIMEX_EU()
            Case "TRIDENT"
                AssignMenus_STANDARD()
            Case "RALVIMEX_EU"
                AssignMenus_RALVIMEX_EU()
            Case Else
                AssignMenus_STANDARD()
        End Select

    End Sub

    ''' <summary>
    ''' Builds the menus for the RALVIMEX_EU and CARTON templates. Entries depend on the user's
    ''' clients (Solvimex / "TOSHI-" or not), task permissions and access level.
    ''' </summary>
    Private Sub AssignMenus_RALVIMEX_EU()

        ' The loop below sets every cell to "" before any entry is written. The branches that
        ' follow set only the cells a user qualifies for, and "" is what CaptionForm shows as a
        ' blank label and what ActivateForm treats as no entry.
        Dim i, j, k As Integer

        'Initialise g_Menus
        'This global variable is used to populate the Function Key menus.
        'Menus are defined in levels and each item in the menu references its child menu, or action.
        For i = 0 To 9 'top menu,top menu itm,child menu
            For j = 0 To 9
                For k = 0 To 2
                    g_Menus(i, j, k) = ""
                Next k
            Next j
        Next i

        ' Decides the site-specific receiving, relocation, stock adjustment and misc entries.
        ' Putaway, picking and despatch use ToshCount below instead.
        Dim SolvimexSiteAllowed As Boolean = False
        ' This flag covers only these three client IDs. ToshCount below counts any client starting
        ' "TOSHI-", so a user can get the Solvimex putaway/picking routing without the Solvimex
        ' receiving, relocation, stock and misc entries.
        If (g_UserProfile.ClientAllowed("TOSHI-NEU") Or g_UserProfile.ClientAllowed("TOSHI-DXB") Or g_UserProfile.ClientAllowed("TOSHI-TES")) Then
            SolvimexSiteAllowed = True
        Else
            SolvimexSiteAllowed = False
        End If

        'Define g_Menus
        'Define Menu Top level
        g_Menus(0, 1, 1) = "Receiving" : g_Menus(0, 1, 2) = "frmReceivingMenu"
        ' This field 2 is replaced below for users with only one kind of client. ActivateForm
        ' checks the row 2 slot 0 shortcut first, so the replacement only decides the target when
        ' slot 0 is empty.
        g_Menus(0, 2, 1) = "Putaway" : g_Menus(0, 2, 2) = "frmPutawayMenu"
        g_Menus(0, 3, 1) = "Picking" : g_Menus(0, 3, 2) = "frmPickingMenu"
        g_Menus(0, 4, 1) = "Despatch" : g_Menus(0, 4, 2) = "frmDespatchMenu"
        g_Menus(0, 5, 1) = "Replenish" : g_Menus(0, 5, 2) = "frmReplenishMenu"
        g_Menus(0, 6, 1) = "Relocate" : g_Menus(0, 6, 2) = "frmRelocateMenu"
        g_Menus(0, 7, 1) = "Stock Count" : g_Menus(0, 7, 2) = "frmStockCountMenu"
        g_Menus(0, 8, 1) = "Query" : g_Menus(0, 8, 2) = "frmQueryMenu"
        g_Menus(0, 9, 1) = "Misc" : g_Menus(0, 9, 2) = "frmMiscMenu"
        'Define Receiving Menu
        g_Menus(1, 0, 1) = "" : g_Menus(1, 0, 2) = "" 'Get another go at the previous menu
        ' Solvimex receiving uses keys 7-9 so that keys 1-2 below stay the same for all users.
        If SolvimexSiteAllowed Then
            g_Menus(1, 7, 1) = "Standard||(Solvimex)" : g_Menus(1, 7, 2) = "frmReceivingRALVIMEX_WELTAVEX"
            g_Menus(1, 8, 1) = "Returns||(Solvimex)" : g_Menus(1, 8, 2) = "frmReceivingReturnsRALVIMEX_WELTAVEX"
            g_Menus(1, 9, 1) = "Repacking||(Solvimex)" : g_Menus(1, 9, 2) = "frmReceivingRALVIMEX_ELRONIX"
        End If
        ' Keys 1-2 are written for every user after the optional 7-9 block. The order does not
        ' matter because the two blocks use different keys.
        g_Menus(1, 1, 1) = "Receiving" : g_Menus(1, 1, 2) = "frmReceiving"
        g_Menus(1, 2, 1) = "Pallet||Confirmation" : g_Menus(1, 2, 2) = "frmReceivingPallet"
        'Define Putaway Menu
        Dim ToshCount As Integer = 0
        Dim NonToshCount As Integer = 0
        ' Counts are only used as "> 0" flags, and the loop stops as soon as both kinds have been
        ' seen. An empty client list leaves both at zero and falls into the non-Solvimex branches.
        For Each ClientID As String In g_UserProfile.ClientAllowedList
            ' Mid is 1-based and returns the whole string when it is shorter than six characters,
            ' so only IDs beginning exactly with TOSHI- count. For example, "TOSHI-NEU" adds to
            ' ToshCount, while "TOSH" or "ACME-01" add to NonToshCount.
            If Mid(ClientID, 1, 6) = "TOSHI-" Then
                ToshCount += 1
            Else
                NonToshCount += 1
            End If
            If ToshCount > 0 And NonToshCount > 0 Then Exit For
        Next
        ' Mixed clients get a real Putaway menu (slot 0 empty) offering both forms. Solvimex-only
        ' and other-only users get a slot 0 shortcut, so key 2 goes straight to their single
        ' putaway form.
        If ToshCount > 0 And NonToshCount > 0 Then
            ' In the mixed case slot 0 stays empty, so main key 2 opens frmPutawayMenu and the
            ' user chooses key 1 or key 7 there.
            g_Menus(2, 0, 1) = "" : g_Menus(2, 0, 2) = "" 'Get another go at the previous menu
            g_Menus(2, 1, 1) = "Putaway" : g_Menus(2, 1, 2) = "frmPutaway"
            g_Menus(2, 7, 1) = "Putaway||(Solvimex)" : g_Menus(2, 7, 2) = "frmPutawayRALVIMEX_WELTAVEX"
        ElseIf ToshCount > 0 Then
            ' Worked example: a user whose only client is TOSHI-NEU gets ToshCount 1 and
            ' NonToshCount 0. Main key 2 finds the row 2 slot 0 caption non-empty and opens
            ' frmPutawayRALVIMEX_WELTAVEX without showing a menu.
            g_Menus(0, 2, 2) = "frmPutawayRALVIMEX_WELTAVEX"
            g_Menus(2, 0, 1) = "Putaway||(Solvimex)" : g_Menus(2, 0, 2) = "frmPutawayRALVIMEX_WELTAVEX"
        Else 'Just non-solvimex
            g_Menus(0, 2, 2) = "frmPutaway"
            g_Menus(2, 0, 1) = "Putaway" : g_Menus(2, 0, 2) = "frmPutaway"
        End If
        'Define PICKING
        If ToshCount > 0 And NonToshCount > 0 Then
            ' Mixed users get the full Picking menu: standard picking and adhoc on keys 1-2, and
            ' the RALVIMEX_WELTAVEX picking form on key 7.
            g_Menus(3, 0, 1) = "" : g_Menus(3, 0, 2) = "" 'Get another go at the previous menu
            g_Menus(3, 1, 1) = "Picking" : g_Menus(3, 1, 2) = "frmPicking"
            g_Menus(3, 2, 1) = "Adhoc" : g_Menus(3, 2, 2) = "frmPickingAdhoc"
            g_Menus(3, 7, 1) = "Picking||(Solvimex)" : g_Menus(3, 7, 2) = "frmPickingRALVIMEX_WELTAVEX"
        ElseIf ToshCount > 0 Then
            ' Unlike putaway, no slot 0 entry is set here. With row 3 slot 0 empty, ActivateForm
            ' falls back to g_Menus(0, 3, 2), so main key 3 still opens this picking form directly
            ' instead of frmPickingMenu.
            g_Menus(0, 3, 2) = "frmPickingRALVIMEX_WELTAVEX"
        Else
            ' Users without TOSHI- clients keep frmPickingMenu from the top row and see keys 1-2
            ' on it.
            g_Menus(3, 1, 1) = "Picking" : g_Menus(3, 1, 2) = "frmPicking"
            g_Menus(3, 2, 1) = "Adhoc" : g_Menus(3, 2, 2) = "frmPickingAdhoc"
            ' The check drops the last character of UserID and compares the rest with TESTUSER. So
            ' TESTUSER1 or TESTUSERX match, while TESTUSER itself compares as TESTUSE and does
            ' not. Any ID starting with QX also matches. Matching users get an extra key 9 whose
            ' caption ends in *.
            If g_UserProfile.UserID.Substring(0, g_UserProfile.UserID.Length - 1) = "TESTUSER" Or g_UserProfile.UserID.StartsWith("QX") Then
                g_Menus(3, 9, 1) = "Picking2*" : g_Menus(3, 9, 2) = "frmPicking2"
            End If
        End If
        'Define DESPATCH Menu
        If g_UserProfile.TaskAllowed(TaskType.frmDespatchPallet) Then
            ' This is gated on ToshCount (any "TOSHI-" client), not on SolvimexSiteAllowed.
            If ToshCount > 0 Then
                g_Menus(4, 7, 1) = "Dsp Carton||Serials (TOS)" : g_Menus(4, 7, 2) = "frmDespatchCartonRecordSerialRALVIMEX_WELTAVEX"
            End If
            ' Truck loading and repack need only the despatch permission. Row 4 slot 0 is never
            ' set in this layout, so main key 4 leads to frmDespatchMenu rather than a shortcut.
            ' Without the permission the whole row stays empty, and CaptionForm also blanks main
            ' key 4.
            g_Menus(4, 5, 1) = "Truck Loading" : g_Menus(4, 5, 2) = "frmDespatchTruckLoading"
            g_Menus(4, 8, 1) = "Despatch||Repack (HB)" : g_Menus(4, 8, 2) = "frmDespatchRepack"
        End If
        'Define Replenishment Menu
        If g_UserProfile.TaskAllowed(TaskType.frmReplenishment) Then
            ' Setting slot 0 makes main key 5 open frmReplenishment directly, and key 1 repeats
            ' the entry for the menu form's captions. Without the task both stay empty, and
            ' MainMenuKeyAllowed refuses main key 5 anyway.
            g_Menus(5, 0, 1) = "Replenish" : g_Menus(5, 0, 2) = "frmReplenishment"
            g_Menus(5, 1, 1) = "Replenish" : g_Menus(5, 1, 2) = "frmReplenishment"
        End If
        'Define Relocation Menu
        g_Menus(6, 0, 1) = "" : g_Menus(6, 0, 2) = "" 'Get another go at the previous menu
        ' Solvimex relocation entries use keys 5-9. Keys 1-4 are then set for every user
        ' after this block.
        If SolvimexSiteAllowed Then
            g_Menus(6, 7, 1) = "Pallet||(Solvimex)" : g_Menus(6, 7, 2) = "frmRelocatePalletRALVIMEX_WELTAVEX"
            g_Menus(6, 8, 1) = "Carton||(Solvimex)" : g_Menus(6, 8, 2) = "frmRelocateCartonRALVIMEX_WELTAVEX"
            g_Menus(6, 9, 1) = "Serial||(Solvimex)" : g_Menus(6, 9, 2) = "frmRelocateSerialRALVIMEX_WELTAVEX"
            g_Menus(6, 6, 1) = "Repack||(Solvimex)" : g_Menus(6, 6, 2) = "frmRelocateRepackCartonRALVIMEX_WELTAVEX"
            g_Menus(6, 5, 1) = "Relocate Qty||(Solvimex)" : g_Menus(6, 5, 2) = "frmRelocateQtyRALVIMEX_WELTAVEX"
        End If
        ' These four relocation entries are set for every user on keys the optional block does not
        ' touch. Main key 6 itself is gated on the frmRelocate task elsewhere.
        g_Menus(6, 1, 1) = "Relocate1" : g_Menus(6, 1, 2) = "frmRelocate1"
        g_Menus(6, 2, 1) = "Relocate||Pallet" : g_Menus(6, 2, 2) = "frmRelocatePallet"
        g_Menus(6, 3, 1) = "Relocate||Qty" : g_Menus(6, 3, 2) = "frmRelocateQty"
        g_Menus(6, 4, 1) = "Relocate2" : g_Menus(6, 4, 2) = "frmRelocate2"
        If g_UserProfile.UserID.Substring(0, g_UserProfile.UserID.Length - 1) = "TESTUSER" Or g_UserProfile.UserID.StartsWith("QX") Then
        End If
        'Define Stock Count Menu
        g_Menus(7, 0, 1) = "" : g_Menus(7, 0, 2) = "" 'Get another go at the previous menu
        ' For Solvimex sites, stock adjustment keys 7-9 open the Solvimex forms. Elsewhere those
        ' keys are filled only for the TESTUSER/QX IDs, with captions ending in "*".
        If SolvimexSiteAllowed Then
            ' The recording and count entries are identical in both branches; only keys 7-9 differ
            ' between them.
            If g_UserProfile.TaskAllowed(TaskType.frmStockCountQtyStockRecording) Then
                g_Menus(7, 1, 1) = "Stock||Recording" : g_Menus(7, 1, 2) = "frmStockCountQtyRecording"
                g_Menus(7, 2, 1) = "Stock||Count" : g_Menus(7, 2, 2) = "frmStockCount"
            End If
            If g_UserProfile.TaskAllowed(TaskType.frmStockAdjustmentDelete) Then
                ' Keys 7-9 open the RALVIMEX_WELTAVEX adjustment, delete and add/delete forms, all
                ' behind the single frmStockAdjustmentDelete task.
                g_Menus(7, 7, 1) = "Stock||Adjustment" : g_Menus(7, 7, 2) = "frmStockAdjustmentRALVIMEX_WELTAVEX"
                g_Menus(7, 8, 1) = "Stock||Delete" : g_Menus(7, 8, 2) = "frmStockDeleteRALVIMEX_WELTAVEX"
                g_Menus(7, 9, 1) = "Stock||Add/Delete" : g_Menus(7, 9, 2) = "frmStockAddDeleteRALVIMEX_WELTAVEX"
            End If
        Else
            If g_UserProfile.TaskAllowed(TaskType.frmStockCountQtyStockRecording) Then
                g_Menus(7, 1, 1) = "Stock||Recording" : g_Menus(7, 1, 2) = "frmStockCountQtyRecording"
                g_Menus(7, 2, 1) = "Stock||Count" : g_Menus(7, 2, 2) = "frmStockCount"
            End If
            If g_UserProfile.TaskAllowed(TaskType.frmStockAdjustmentDelete) Then
                ' This uses the same user-ID rule as the picking key 9 entry, so a matching user
                ' who also has the adjustment task sees the three starred entries.
                If g_UserProfile.UserID.Substring(0, g_UserProfile.UserID.Length - 1) = "TESTUSER" Or g_UserProfile.UserID.StartsWith("QX") Then
                    g_Menus(7, 7, 1) = "Stock||Adjustment*" : g_Menus(7, 7, 2) = "frmStockAdjustment"
                    g_Menus(7, 8, 1) = "Stock||Delete*" : g_Menus(7, 8, 2) = "frmStockDelete"
                    g_Menus(7, 9, 1) = "Stock||Add/Delete*" : g_Menus(7, 9, 2) = "frmStockAddDelete"
                End If
            End If
        End If
        'Define Query Menu
        g_Menus(8, 0, 1) = "" : g_Menus(8, 0, 2) = "" 'Get another go at the previous menu
        g_Menus(8, 0, 1) = "" : g_Menus(8, 0, 2) = "" 'Get another go at the previous menu
        ' Query keys 1-7 are fixed for all users. Keys 8-9 are written as empty, so they show
        ' blank on frmQueryMenu and ActivateForm ignores them.
        g_Menus(8, 1, 1) = "Pallet" : g_Menus(8, 1, 2) = "frmQueryPallet"
        g_Menus(8, 2, 1) = "Carton" : g_Menus(8, 2, 2) = "frmQueryCarton"
        g_Menus(8, 3, 1) = "Serial" : g_Menus(8, 3, 2) = "frmQuerySerial"
        g_Menus(8, 4, 1) = "Location" : g_Menus(8, 4, 2) = "frmQueryLocation"
        g_Menus(8, 5, 1) = "Product" : g_Menus(8, 5, 2) = "frmQueryProduct"
        g_Menus(8, 6, 1) = "SKU" : g_Menus(8, 6, 2) = "frmQuerySKU"
        g_Menus(8, 7, 1) = "Whole/Loose" : g_Menus(8, 7, 2) = "frmQueryWholeLoose"
        g_Menus(8, 8, 1) = "" : g_Menus(8, 8, 2) = ""
        g_Menus(8, 9, 1) = "" : g_Menus(8, 9, 2) = ""
        'Define Misc Menu
        g_Menus(9, 0, 1) = "" : g_Menus(9, 0, 2) = "" 'Get another go at the previous menu
        g_Menus(9, 1, 1) = "User Defaults" : g_Menus(9, 1, 2) = "frmUserDefaults"
        ' Reverse transactions need UserAccessLevel of at least 40. For example, level 39 leaves
        ' key 4 empty and blank, while level 40 fills it. Keys 2 and 3 are not used in this
        ' layout's Misc row.
        If g_UserProfile.UserAccessLevel >= 40 Then
            g_Menus(9, 4, 1) = "Reverse Trx" : g_Menus(9, 4, 2) = "frmReverseTrx"
        End If
        g_Menus(9, 5, 1) = "Labels" : g_Menus(9, 5, 2) = "frmLabel"
        g_Menus(9, 6, 1) = "Map SKU" : g_Menus(9, 6, 2) = "frmMapProductBarcode"
        ' Solvimex sites get the serial and despatch pallet recording entries on keys 7-8. Other
        ' sites get the check digit and GS1-128 utilities on the same keys.
        If SolvimexSiteAllowed Then
            ' Keys 7 and 8 are gated separately: key 7 on RECEIVINGSTANDARD and key 8 on
            ' frmDespatchPallet. A user with only one of these tasks sees just that key.
            If g_UserProfile.TaskAllowed(TaskType.RECEIVINGSTANDARD) Then
                g_Menus(9, 7, 1) = "Serial Nos||(Solvimex)" : g_Menus(9, 7, 2) = "frmMiscRecordSerialCartonRALVIMEX_WELTAVEX"
            End If
            If g_UserProfile.TaskAllowed(TaskType.frmDespatchPallet) Then
                g_Menus(9, 8, 1) = "Dsp Pallets||(Solvimex)" : g_Menus(9, 8, 2) = "frmMiscRecordDespatchPalletRALVIMEX_WELTAVEX"
            End If
        Else
            g_Menus(9, 7, 1) = "Checkdigit||Util" : g_Menus(9, 7, 2) = "frmCheckdigit"
            g_Menus(9, 8, 1) = "GS1-128||Util" : g_Menus(9, 8, 2) = "frmGS1Scanner"
            ' This is the same TESTUSER/QX rule as above and only applies to users outside the
            ' three site clients.
            If g_UserProfile.UserID.Substring(0, g_UserProfile.UserID.Length - 1) = "TESTUSER" Or g_UserProfile.UserID.StartsWith("QX") Then
                g_Menus(9, 9, 1) = "Test*" : g_Menus(9, 9, 2) = "frmTest"
                g_Menus(9, 9, 1) = "Signature*" : g_Menus(9, 9, 2) = "frmSignature"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds the layout used for STANDARD, TRIDENT and unknown template names, with no
    ''' client-dependent entries. Main key 2 is a direct shortcut to frmPutaway. Main key 7 goes
    ''' straight to frmStockCount when the recording task is allowed. Despatch offers serial, SO
    ''' pallet and truck loading forms without its own permission check, although the main menu
    ''' still gates key 4.
    ''' </summary>
    Private Sub AssignMenus_STANDARD()

        ' The same full clear as the other layout follows, so switching templates leaves no
        ' entries from the previous one.
        Dim i, j, k As Integer

        'Initialise g_Menus
        'This global variable is used to populate the Function Key menus.
        'Menus are defined in levels and each item in the menu references its child menu, or action.
        For i = 0 To 9 'top menu,top menu itm,child menu
            For j = 0 To 9
                For k = 0 To 2
                    g_Menus(i, j, k) = ""
                Next k
            Next j
        Next i

        'Define g_Menus
        'Define Menu Top level
        g_Menus(0, 1, 1) = "Receiving" : g_Menus(0, 1, 2) = "frmReceivingMenu"
        ' Here the target is a form rather than a menu. Because row 2 slot 0 is also set below,
        ' main key 2 reaches it through the slot 0 shortcut.
        g_Menus(0, 2, 1) = "Putaway" : g_Menus(0, 2, 2) = "frmPutaway"
        g_Menus(0, 3, 1) = "Picking" : g_Menus(0, 3, 2) = "frmPickingMenu"
        g_Menus(0, 4, 1) = "Despatch" : g_Menus(0, 4, 2) = "frmDespatchMenu"
        g_Menus(0, 5, 1) = "Replenish" : g_Menus(0, 5, 2) = "frmReplenishMenu"
        g_Menus(0, 6, 1) = "Relocate" : g_Menus(0, 6, 2) = "frmRelocateMenu"
        ' Row 7 slot 0 stays empty, so ActivateForm opens this top-row form, frmStockCount,
        ' directly instead of frmStockCountMenu. Without the task the caption stays empty and main
        ' key 7 opens nothing.
        If g_UserProfile.TaskAllowed(TaskType.frmStockCountQtyStockRecording) Then
            g_Menus(0, 7, 1) = "Stock Count" : g_Menus(0, 7, 2) = "frmStockCount"
        End If
        g_Menus(0, 8, 1) = "Query" : g_Menus(0, 8, 2) = "frmQueryMenu"
        g_Menus(0, 9, 1) = "Misc" : g_Menus(0, 9, 2) = "frmMiscMenu"


        'Define Receiving Menu
        g_Menus(1, 0, 1) = "" : g_Menus(1, 0, 2) = "" 'Get another go at the previous menu
        ' The captions differ from the other layout (key 1 reads Standard), but the two keys open
        ' the same forms.
        g_Menus(1, 1, 1) = "Standard" : g_Menus(1, 1, 2) = "frmReceiving"
        g_Menus(1, 2, 1) = "Pallet||Confirmation" : g_Menus(1, 2, 2) = "frmReceivingPallet"


        'Define Putaway Menu
        g_Menus(2, 0, 1) = "Standard" : g_Menus(2, 0, 2) = "frmPutaway"
        g_Menus(2, 1, 1) = "Standard" : g_Menus(2, 1, 2) = "frmPutaway"


        'Define PICKING
        g_Menus(3, 0, 1) = "" : g_Menus(3, 0, 2) = "" 'Get another go at the previous menu
        g_Menus(3, 1, 1) = "Picking" : g_Menus(3, 1, 2) = "frmPicking"
        g_Menus(3, 2, 1) = "Adhoc" : g_Menus(3, 2, 2) = "frmPickingAdhoc"
        ' This is the same TESTUSER/QX rule as in the other layout: TESTUSER plus one character,
        ' or any ID starting with QX, adds the starred key 9.
        If g_UserProfile.UserID.Substring(0, g_UserProfile.UserID.Length - 1) = "TESTUSER" Or g_UserProfile.UserID.StartsWith("QX") Then
            g_Menus(3, 9, 1) = "Picking2*" : g_Menus(3, 9, 2) = "frmPicking2"
        End If

        'Define DESPATCH Menu
        g_Menus(4, 0, 1) = "" : g_Menus(4, 0, 2) = "" 'Get another go at the previous menu
        g_Menus(4, 1, 1) = "" : g_Menus(4, 1, 2) = ""
        g_Menus(4, 2, 1) = "Serial" : g_Menus(4, 2, 2) = "frmDespatchSerial" 'Replaces Picking
        g_Menus(4, 4, 1) = "SO Pallet" : g_Menus(4, 4, 2) = "frmDespatchSOPallet"
        g_Menus(4, 5, 1) = "Truck Loading" : g_Menus(4, 5, 2) = "frmDespatchTruckLoading"

        'Define Replenishment Menu
        If g_UserProfile.TaskAllowed(TaskType.frmReplenishment) Then
            ' This works as in the other layout: slot 0 makes main key 5 a shortcut, and without
            ' the task both cells stay empty.
            g_Menus(5, 0, 1) = "Replenish" : g_Menus(5, 0, 2) = "frmReplenishment"
            g_Menus(5, 1, 1) = "Replenish" : g_Menus(5, 1, 2) = "frmReplenishment"
        End If


        'Define Relocation Menu
        g_Menus(6, 0, 1) = "" : g_Menus(6, 0, 2) = "" 'Get another go at the previous menu
        ' Every user of this layout gets the same four relocation forms; there are no
        ' site-specific keys 5-9.
        g_Menus(6, 1, 1) = "Relocate1" : g_Menus(6, 1, 2) = "frmRelocate1"
        g_Menus(6, 2, 1) = "Relocate||Pallet" : g_Menus(6, 2, 2) = "frmRelocatePallet"
        g_Menus(6, 3, 1) = "Relocate||Qty" : g_Menus(6, 3, 2) = "frmRelocateQty"
        g_Menus(6, 4, 1) = "Relocate2" : g_Menus(6, 4, 2) = "frmRelocate2"

        'Define Stock Count Menu
        If g_UserProfile.TaskAllowed(TaskType.frmStockCountQtyStockRecording) Then
            ' Row 7 supplies frmStockCountMenu's captions and keys. Main key 7 in this layout
            ' points at frmStockCount itself.
            g_Menus(7, 1, 1) = "Stock||Recording" : g_Menus(7, 1, 2) = "frmStockCountQtyRecording"
            g_Menus(7, 2, 1) = "Stock||Count" : g_Menus(7, 2, 2) = "frmStockCount"
        End If

        'Define Query Menu
        g_Menus(8, 0, 1) = "" : g_Menus(8, 0, 2) = "" 'Get another go at the previous menu
        ' The query entries are the same as in the other layout: keys 1-7 fixed, and keys 8-9
        ' empty.
        g_Menus(8, 1, 1) = "Pallet" : g_Menus(8, 1, 2) = "frmQueryPallet"
        g_Menus(8, 2, 1) = "Carton" : g_Menus(8, 2, 2) = "frmQueryCarton"
        g_Menus(8, 3, 1) = "Serial" : g_Menus(8, 3, 2) = "frmQuerySerial"
        g_Menus(8, 4, 1) = "Location" : g_Menus(8, 4, 2) = "frmQueryLocation"
        g_Menus(8, 5, 1) = "Product" : g_Menus(8, 5, 2) = "frmQueryProduct"
        g_Menus(8, 6, 1) = "SKU" : g_Menus(8, 6, 2) = "frmQuerySKU"
        g_Menus(8, 7, 1) = "Whole/Loose" : g_Menus(8, 7, 2) = "frmQueryWholeLoose"
        g_Menus(8, 8, 1) = "" : g_Menus(8, 8, 2) = ""
        g_Menus(8, 9, 1) = "" : g_Menus(8, 9, 2) = ""

        'Define Misc Menu
        g_Menus(9, 0, 1) = "" : g_Menus(9, 0, 2) = "" 'Get another go at the previous menu
        g_Menus(9, 1, 1) = "User Defaults" : g_Menus(9, 1, 2) = "frmUserDefaults"
        ' Key 3 is tied to the picking permission. The Else writes the same empty string the clear
        ' loop left, so the key is blank and inactive either way.
        If g_UserProfile.TaskAllowed(TaskType.PICKINGSTANDARD) Then
            g_Menus(9, 3, 1) = "Swap R Serial" : g_Menus(9, 3, 2) = "frmSwapRecordingSerial"
        Else
            g_Menus(9, 3, 1) = "" : g_Menus(9, 3, 2) = ""
        End If
        g_Menus(9, 5, 1) = "Labels" : g_Menus(9, 5, 2) = "frmLabel"
        g_Menus(9, 6, 1) = "Map SKU" : g_Menus(9, 6, 2) = "frmMapProductBarcode"

        ' Only the GS1-128 utility sits on key 8. Key 7 stays empty, unlike the other layout's
        ' non-site branch, which adds the check digit utility there.
        g_Menus(9, 8, 1) = "GS1-128||Util" : g_Menus(9, 8, 2) = "frmGS1Scanner"


        ' Test users (TESTUSER plus one character, or QX prefix) get the starred key 9 test form.
        If g_UserProfile.UserID.Substring(0, g_UserProfile.UserID.Length - 1) = "TESTUSER" Or g_UserProfile.UserID.StartsWith("QX") Then
            g_Menus(9, 9, 1) = "Test*" : g_Menus(9, 9, 2) = "frmTest"
        End If

    End Sub

    ''' <summary>
    ''' Writes captions onto one of the ten menu forms, chosen by the form's Name. It sets the
    ''' window title, Label0 as Exit or Back, Label1-Label9 from field 1 of the matching g_Menus
    ''' row, and LabelA/LabelB plus two menu items. Only the main menu fills the A/B labels and
    ''' items, with Setup and About; submenus blank them. A form whose Name matches no case is left
    ''' unchanged. The table is read as it stands, so AssignMenus has to run before the first form
    ''' is captioned.
    ''' </summary>
    Sub CaptionForm(ByRef InForm As Form)

        Dim Lab0, Lab1, Lab2, Lab3, Lab4, Lab5, Lab6, Lab7, Lab8, Lab9, LabA, LabB As Label

        ' Each line reads a label off the typed form, passes it to MakeLabelCaption and assigns it
        ' back. The Name and the class must agree, because DirectCast throws InvalidCastException
        ' if a form carries one of these names but is another type.
        Select Case InForm.Name
            Case "frmMainMenu"
                InForm.Text = "WMS RF"
                ' Label0 reads Exit here because ActivateForm's key 0 closes the calling form,
                ' which ends the main menu rather than stepping back.
                Lab0 = DirectCast(InForm, frmMainMenu).Label0 : MakeLabelCaption(Lab0, "Exit") : DirectCast(InForm, frmMainMenu).Label0 = Lab0
                ' Blanking a caption here hides the text. ActivateForm applies the same TaskAllowed
                ' checks before opening a main-menu entry.
                If g_UserProfile.TaskAllowed(TaskType.RECEIVINGSTANDARD) Then
                    Lab1 = DirectCast(InForm, frmMainMenu).Label1 : MakeLabelCaption(Lab1, g_Menus(0, 1, 1)) : DirectCast(InForm, frmMainMenu).Label1 = Lab1
                Else
                    Lab1 = DirectCast(InForm, frmMainMenu).Label1 : MakeLabelCaption(Lab1, "") : DirectCast(InForm, frmMainMenu).Label1 = Lab1
                End If
                ' Key 2, Putaway, is gated on the same receiving task as key 1. MainMenuKeyAllowed
                ' groups keys 1 and 2 the same way, so caption and behaviour stay consistent.
                If g_UserProfile.TaskAllowed(TaskType.RECEIVINGSTANDARD) Then
                    Lab2 = DirectCast(InForm, frmMainMenu).Label2 : MakeLabelCaption(Lab2, g_Menus(0, 2, 1)) : DirectCast(InForm, frmMainMenu).Label2 = Lab2
                Else
                    Lab2 = DirectCast(InForm, frmMainMenu).Label2 : MakeLabelCaption(Lab2, "") : DirectCast(InForm, frmMainMenu).Label2 = Lab2
                End If
                If g_UserProfile.TaskAllowed(TaskType.PICKINGSTANDARD) Then
                    Lab3 = DirectCast(InForm, frmMainMenu).Label3 : MakeLabelCaption(Lab3, g_Menus(0, 3, 1)) : DirectCast(InForm, frmMainMenu).Label3 = Lab3
                Else
                    Lab3 = DirectCast(InForm, frmMainMenu).Label3 : MakeLabelCaption(Lab3, "") : DirectCast(InForm, frmMainMenu).Label3 = Lab3
                End If
                If g_UserProfile.TaskAllowed(TaskType.frmDespatchPallet) Then
                    Lab4 = DirectCast(InForm, frmMainMenu).Label4 : MakeLabelCaption(Lab4, g_Menus(0, 4, 1)) : DirectCast(InForm, frmMainMenu).Label4 = Lab4
                Else
                    Lab4 = DirectCast(InForm, frmMainMenu).Label4 : MakeLabelCaption(Lab4, "") : DirectCast(InForm, frmMainMenu).Label4 = Lab4
                End If
                If g_UserProfile.TaskAllowed(TaskType.frmReplenishment) Then
                    Lab5 = DirectCast(InForm, frmMainMenu).Label5 : MakeLabelCaption(Lab5, g_Menus(0, 5, 1)) : DirectCast(InForm, frmMainMenu).Label5 = Lab5
                Else
                    Lab5 = DirectCast(InForm, frmMainMenu).Label5 : MakeLabelCaption(Lab5, "") : DirectCast(InForm, frmMainMenu).Label5 = Lab5
                End If
                If g_UserProfile.TaskAllowed(TaskType.frmRelocate) Then
                    Lab6 = DirectCast(InForm, frmMainMenu).Label6 : MakeLabelCaption(Lab6, g_Menus(0, 6, 1)) : DirectCast(InForm, frmMainMenu).Label6 = Lab6
                Else
                    Lab6 = DirectCast(InForm, frmMainMenu).Label6 : MakeLabelCaption(Lab6, "") : DirectCast(InForm, frmMainMenu).Label6 = Lab6
                End If
                If g_UserProfile.TaskAllowed(TaskType.frmStockCountQtyStockRecording) Then
                    Lab7 = DirectCast(InForm, frmMainMenu).Label7 : MakeLabelCaption(Lab7, g_Menus(0, 7, 1)) : DirectCast(InForm, frmMainMenu).Label7 = Lab7
                Else
                    Lab7 = DirectCast(InForm, frmMainMenu).Label7 : MakeLabelCaption(Lab7, "") : DirectCast(InForm, frmMainMenu).Label7 = Lab7
                End If
                ' Query and Misc, keys 8 and 9, are shown for every user; MainMenuKeyAllowed also
                ' lets them through.
                Lab8 = DirectCast(InForm, frmMainMenu).Label8 : MakeLabelCaption(Lab8, g_Menus(0, 8, 1)) : DirectCast(InForm, frmMainMenu).Label8 = Lab8
                Lab9 = DirectCast(InForm, frmMainMenu).Label9 : MakeLabelCaption(Lab9, g_Menus(0, 9, 1)) : DirectCast(InForm, frmMainMenu).Label9 = Lab9
                ' The A/B labels and menu items appear only on the main menu, and ActivateForm
                ' acts on keys A and B only when the caller is the main menu.
                LabA = DirectCast(InForm, frmMainMenu).LabelA : MakeLabelCaption(LabA, "Setup") : DirectCast(InForm, frmMainMenu).LabelA = LabA
                LabB = DirectCast(InForm, frmMainMenu).LabelB : MakeLabelCaption(LabB, "About") : DirectCast(InForm, frmMainMenu).LabelB = LabB
                DirectCast(InForm, frmMainMenu).MenuItem1.Text = "Setup"
                DirectCast(InForm, frmMainMenu).MenuItem2.Text = "About"


            Case "frmReceivingMenu"
                InForm.Text = "Receiving"
                ' Row 1 captions come straight from the table. An empty cell gives a blank label,
                ' and ActivateForm ignores that key, so keys 3-6 stay inert.
                Lab0 = DirectCast(InForm, frmReceivingMenu).Label0 : MakeLabelCaption(Lab0, "Back") : DirectCast(InForm, frmReceivingMenu).Label0 = Lab0
                Lab1 = DirectCast(InForm, frmReceivingMenu).Label1 : MakeLabelCaption(Lab1, g_Menus(1, 1, 1)) : DirectCast(InForm, frmReceivingMenu).Label1 = Lab1
                Lab2 = DirectCast(InForm, frmReceivingMenu).Label2 : MakeLabelCaption(Lab2, g_Menus(1, 2, 1)) : DirectCast(InForm, frmReceivingMenu).Label2 = Lab2
                Lab3 = DirectCast(InForm, frmReceivingMenu).Label3 : MakeLabelCaption(Lab3, g_Menus(1, 3, 1)) : DirectCast(InForm, frmReceivingMenu).Label3 = Lab3
                Lab4 = DirectCast(InForm, frmReceivingMenu).Label4 : MakeLabelCaption(Lab4, g_Menus(1, 4, 1)) : DirectCast(InForm, frmReceivingMenu).Label4 = Lab4
                Lab5 = DirectCast(InForm, frmReceivingMenu).Label5 : MakeLabelCaption(Lab5, g_Menus(1, 5, 1)) : DirectCast(InForm, frmReceivingMenu).Label5 = Lab5
                Lab6 = DirectCast(InForm, frmReceivingMenu).Label6 : MakeLabelCaption(Lab6, g_Menus(1, 6, 1)) : DirectCast(InForm, frmReceivingMenu).Label6 = Lab6
                Lab7 = DirectCast(InForm, frmReceivingMenu).Label7 : MakeLabelCaption(Lab7, g_Menus(1, 7, 1)) : DirectCast(InForm, frmReceivingMenu).Label7 = Lab7
                Lab8 = DirectCast(InForm, frmReceivingMenu).Label8 : MakeLabelCaption(Lab8, g_Menus(1, 8, 1)) : DirectCast(InForm, frmReceivingMenu).Label8 = Lab8
                Lab9 = DirectCast(InForm, frmReceivingMenu).Label9 : MakeLabelCaption(Lab9, g_Menus(1, 9, 1)) : DirectCast(InForm, frmReceivingMenu).Label9 = Lab9
                LabA = DirectCast(InForm, frmReceivingMenu).LabelA : MakeLabelCaption(LabA, "") : DirectCast(InForm, frmReceivingMenu).LabelA = LabA
                LabB = DirectCast(InForm, frmReceivingMenu).LabelB : MakeLabelCaption(LabB, "") : DirectCast(InForm, frmReceivingMenu).LabelB = LabB
                DirectCast(InForm, frmReceivingMenu).MenuItem1.Text = ""
                DirectCast(InForm, frmReceivingMenu).MenuItem2.Text = ""


            ' In the mixed-client layout this shows keys 1 and 7. When row 2 slot 0 holds a
            ' shortcut, main key 2 opens the putaway form directly and this menu is skipped.
            Case "frmPutawayMenu"
                InForm.Text = "Putaway"
                Lab0 = DirectCast(InForm, frmPutawayMenu).Label0 : MakeLabelCaption(Lab0, "Back") : DirectCast(InForm, frmPutawayMenu).Label0 = Lab0
                Lab1 = DirectCast(InForm, frmPutawayMenu).Label1 : MakeLabelCaption(Lab1, g_Menus(2, 1, 1)) : DirectCast(InForm, frmPutawayMenu).Label1 = Lab1
                Lab2 = DirectCast(InForm, frmPutawayMenu).Label2 : MakeLabelCaption(Lab2, g_Menus(2, 2, 1)) : DirectCast(InForm, frmPutawayMenu).Label2 = Lab2
                Lab3 = DirectCast(InForm, frmPutawayMenu).Label3 : MakeLabelCaption(Lab3, g_Menus(2, 3, 1)) : DirectCast(InForm, frmPutawayMenu).Label3 = Lab3
                Lab4 = DirectCast(InForm, frmPutawayMenu).Label4 : MakeLabelCaption(Lab4, g_Menus(2, 4, 1)) : DirectCast(InForm, frmPutawayMenu).Label4 = Lab4
                Lab5 = DirectCast(InForm, frmPutawayMenu).Label5 : MakeLabelCaption(Lab5, g_Menus(2, 5, 1)) : DirectCast(InForm, frmPutawayMenu).Label5 = Lab5
                Lab6 = DirectCast(InForm, frmPutawayMenu).Label6 : MakeLabelCaption(Lab6, g_Menus(2, 6, 1)) : DirectCast(InForm, frmPutawayMenu).Label6 = Lab6
                Lab7 = DirectCast(InForm, frmPutawayMenu).Label7 : MakeLabelCaption(Lab7, g_Menus(2, 7, 1)) : DirectCast(InForm, frmPutawayMenu).Label7 = Lab7
                Lab8 = DirectCast(InForm, frmPutawayMenu).Label8 : MakeLabelCaption(Lab8, g_Menus(2, 8, 1)) : DirectCast(InForm, frmPutawayMenu).Label8 = Lab8
                Lab9 = DirectCast(InForm, frmPutawayMenu).Label9 : MakeLabelCaption(Lab9, g_Menus(2, 9, 1)) : DirectCast(InForm, frmPutawayMenu).Label9 = Lab9
                LabA = DirectCast(InForm, frmPutawayMenu).LabelA : MakeLabelCaption(LabA, "") : DirectCast(InForm, frmPutawayMenu).LabelA = LabA
                LabB = DirectCast(InForm, frmPutawayMenu).LabelB : MakeLabelCaption(LabB, "") : DirectCast(InForm, frmPutawayMenu).LabelB = LabB
                DirectCast(InForm, frmPutawayMenu).MenuItem1.Text = ""
                DirectCast(InForm, frmPutawayMenu).MenuItem2.Text = ""


            ' Row 3 shows picking, adhoc and any key 7 or starred key 9 entries. Users with only
            ' TOSHI- clients are sent past this form by the top-row entry.
            Case "frmPickingMenu"
                InForm.Text = "Picking"
                Lab0 = DirectCast(InForm, frmPickingMenu).Label0 : MakeLabelCaption(Lab0, "Back") : DirectCast(InForm, frmPickingMenu).Label0 = Lab0
                Lab1 = DirectCast(InForm, frmPickingMenu).Label1 : MakeLabelCaption(Lab1, g_Menus(3, 1, 1)) : DirectCast(InForm, frmPickingMenu).Label1 = Lab1
                Lab2 = DirectCast(InForm, frmPickingMenu).Label2 : MakeLabelCaption(Lab2, g_Menus(3, 2, 1)) : DirectCast(InForm, frmPickingMenu).Label2 = Lab2
                Lab3 = DirectCast(InForm, frmPickingMenu).Label3 : MakeLabelCaption(Lab3, g_Menus(3, 3, 1)) : DirectCast(InForm, frmPickingMenu).Label3 = Lab3
                Lab4 = DirectCast(InForm, frmPickingMenu).Label4 : MakeLabelCaption(Lab4, g_Menus(3, 4, 1)) : DirectCast(InForm, frmPickingMenu).Label4 = Lab4
                Lab5 = DirectCast(InForm, frmPickingMenu).Label5 : MakeLabelCaption(Lab5, g_Menus(3, 5, 1)) : DirectCast(InForm, frmPickingMenu).Label5 = Lab5
                Lab6 = DirectCast(InForm, frmPickingMenu).Label6 : MakeLabelCaption(Lab6, g_Menus(3, 6, 1)) : DirectCast(InForm, frmPickingMenu).Label6 = Lab6
                Lab7 = DirectCast(InForm, frmPickingMenu).Label7 : MakeLabelCaption(Lab7, g_Menus(3, 7, 1)) : DirectCast(InForm, frmPickingMenu).Label7 = Lab7
                Lab8 = DirectCast(InForm, frmPickingMenu).Label8 : MakeLabelCaption(Lab8, g_Menus(3, 8, 1)) : DirectCast(InForm, frmPickingMenu).Label8 = Lab8
                Lab9 = DirectCast(InForm, frmPickingMenu).Label9 : MakeLabelCaption(Lab9, g_Menus(3, 9, 1)) : DirectCast(InForm, frmPickingMenu).Label9 = Lab9
                LabA = DirectCast(InForm, frmPickingMenu).LabelA : MakeLabelCaption(LabA, "") : DirectCast(InForm, frmPickingMenu).LabelA = LabA
                LabB = DirectCast(InForm, frmPickingMenu).LabelB : MakeLabelCaption(LabB, "") : DirectCast(InForm, frmPickingMenu).LabelB = LabB
                DirectCast(InForm, frmPickingMenu).MenuItem1.Text = ""
                DirectCast(InForm, frmPickingMenu).MenuItem2.Text = ""


            ' Row 4 contents depend on the layout: serial, SO pallet and truck loading in
            ' STANDARD, or the permission-gated truck loading and repack entries in the other
            ' layout.
            Case "frmDespatchMenu"
                InForm.Text = "Despatch"
                Lab0 = DirectCast(InForm, frmDespatchMenu).Label0 : MakeLabelCaption(Lab0, "Back") : DirectCast(InForm, frmDespatchMenu).Label0 = Lab0
                Lab1 = DirectCast(InForm, frmDespatchMenu).Label1 : MakeLabelCaption(Lab1, g_Menus(4, 1, 1)) : DirectCast(InForm, frmDespatchMenu).Label1 = Lab1
                Lab2 = DirectCast(InForm, frmDespatchMenu).Label2 : MakeLabelCaption(Lab2, g_Menus(4, 2, 1)) : DirectCast(InForm, frmDespatchMenu).Label2 = Lab2
                Lab3 = DirectCast(InForm, frmDespatchMenu).Label3 : MakeLabelCaption(Lab3, g_Menus(4, 3, 1)) : DirectCast(InForm, frmDespatchMenu).Label3 = Lab3
                Lab4 = DirectCast(InForm, frmDespatchMenu).Label4 : MakeLabelCaption(Lab4, g_Menus(4, 4, 1)) : DirectCast(InForm, frmDespatchMenu).Label4 = Lab4
                Lab5 = DirectCast(InForm, frmDespatchMenu).Label5 : MakeLabelCaption(Lab5, g_Menus(4, 5, 1)) : DirectCast(InForm, frmDespatchMenu).Label5 = Lab5
                Lab6 = DirectCast(InForm, frmDespatchMenu).Label6 : MakeLabelCaption(Lab6, g_Menus(4, 6, 1)) : DirectCast(InForm, frmDespatchMenu).Label6 = Lab6
                Lab7 = DirectCast(InForm, frmDespatchMenu).Label7 : MakeLabelCaption(Lab7, g_Menus(4, 7, 1)) : DirectCast(InForm, frmDespatchMenu).Label7 = Lab7
                Lab8 = DirectCast(InForm, frmDespatchMenu).Label8 : MakeLabelCaption(Lab8, g_Menus(4, 8, 1)) : DirectCast(InForm, frmDespatchMenu).Label8 = Lab8
                Lab9 = DirectCast(InForm, frmDespatchMenu).Label9 : MakeLabelCaption(Lab9, g_Menus(4, 9, 1)) : DirectCast(InForm, frmDespatchMenu).Label9 = Lab9
                LabA = DirectCast(InForm, frmDespatchMenu).LabelA : MakeLabelCaption(LabA, "") : DirectCast(InForm, frmDespatchMenu).LabelA = LabA
                LabB = DirectCast(InForm, frmDespatchMenu).LabelB : MakeLabelCaption(LabB, "") : DirectCast(InForm, frmDespatchMenu).LabelB = LabB
                DirectCast(InForm, frmDespatchMenu).MenuItem1.Text = ""
                DirectCast(InForm, frmDespatchMenu).MenuItem2.Text = ""


            ' Replenish has a slot 0 shortcut whenever its task is allowed, so this menu is
            ' normally skipped from the main menu.
            Case "frmReplenishMenu"
                InForm.Text = "Replenish"
                Lab0 = DirectCast(InForm, frmReplenishMenu).Label0 : MakeLabelCaption(Lab0, "Back") : DirectCast(InForm, frmReplenishMenu).Label0 = Lab0
                Lab1 = DirectCast(InForm, frmReplenishMenu).Label1 : MakeLabelCaption(Lab1, g_Menus(5, 1, 1)) : DirectCast(InForm, frmReplenishMenu).Label1 = Lab1
                Lab2 = DirectCast(InForm, frmReplenishMenu).Label2 : MakeLabelCaption(Lab2, g_Menus(5, 2, 1)) : DirectCast(InForm, frmReplenishMenu).Label2 = Lab2
                Lab3 = DirectCast(InForm, frmReplenishMenu).Label3 : MakeLabelCaption(Lab3, g_Menus(5, 3, 1)) : DirectCast(InForm, frmReplenishMenu).Label3 = Lab3
                Lab4 = DirectCast(InForm, frmReplenishMenu).Label4 : MakeLabelCaption(Lab4, g_Menus(5, 4, 1)) : DirectCast(InForm, frmReplenishMenu).Label4 = Lab4
                Lab5 = DirectCast(InForm, frmReplenishMenu).Label5 : MakeLabelCaption(Lab5, g_Menus(5, 5, 1)) : DirectCast(InForm, frmReplenishMenu).Label5 = Lab5
                Lab6 = DirectCast(InForm, frmReplenishMenu).Label6 : MakeLabelCaption(Lab6, g_Menus(5, 6, 1)) : DirectCast(InForm, frmReplenishMenu).Label6 = Lab6
                Lab7 = DirectCast(InForm, frmReplenishMenu).Label7 : MakeLabelCaption(Lab7, g_Menus(5, 7, 1)) : DirectCast(InForm, frmReplenishMenu).Label7 = Lab7
                Lab8 = DirectCast(InForm, frmReplenishMenu).Label8 : MakeLabelCaption(Lab8, g_Menus(5, 8, 1)) : DirectCast(InForm, frmReplenishMenu).Label8 = Lab8
                Lab9 = DirectCast(InForm, frmReplenishMenu).Label9 : MakeLabelCaption(Lab9, g_Menus(5, 9, 1)) : DirectCast(InForm, frmReplenishMenu).Label9 = Lab9
                LabA = DirectCast(InForm, frmReplenishMenu).LabelA : MakeLabelCaption(LabA, "") : DirectCast(InForm, frmReplenishMenu).LabelA = LabA
                LabB = DirectCast(InForm, frmReplenishMenu).LabelB : MakeLabelCaption(LabB, "") : DirectCast(InForm, frmReplenishMenu).LabelB = LabB
                DirectCast(InForm, frmReplenishMenu).MenuItem1.Text = ""
                DirectCast(InForm, frmReplenishMenu).MenuItem2.Text = ""


            ' Row 6 always fills keys 1-4, and in the site layout keys 5-9 as well.
            Case "frmRelocateMenu"
                InForm.Text = "Relocate"
                Lab0 = DirectCast(InForm, frmRelocateMenu).Label0 : MakeLabelCaption(Lab0, "Back") : DirectCast(InForm, frmRelocateMenu).Label0 = Lab0
                Lab1 = DirectCast(InForm, frmRelocateMenu).Label1 : MakeLabelCaption(Lab1, g_Menus(6, 1, 1)) : DirectCast(InForm, frmRelocateMenu).Label1 = Lab1
                Lab2 = DirectCast(InForm, frmRelocateMenu).Label2 : MakeLabelCaption(Lab2, g_Menus(6, 2, 1)) : DirectCast(InForm, frmRelocateMenu).Label2 = Lab2
                Lab3 = DirectCast(InForm, frmRelocateMenu).Label3 : MakeLabelCaption(Lab3, g_Menus(6, 3, 1)) : DirectCast(InForm, frmRelocateMenu).Label3 = Lab3
                Lab4 = DirectCast(InForm, frmRelocateMenu).Label4 : MakeLabelCaption(Lab4, g_Menus(6, 4, 1)) : DirectCast(InForm, frmRelocateMenu).Label4 = Lab4
                Lab5 = DirectCast(InForm, frmRelocateMenu).Label5 : MakeLabelCaption(Lab5, g_Menus(6, 5, 1)) : DirectCast(InForm, frmRelocateMenu).Label5 = Lab5
                Lab6 = DirectCast(InForm, frmRelocateMenu).Label6 : MakeLabelCaption(Lab6, g_Menus(6, 6, 1)) : DirectCast(InForm, frmRelocateMenu).Label6 = Lab6
                Lab7 = DirectCast(InForm, frmRelocateMenu).Label7 : MakeLabelCaption(Lab7, g_Menus(6, 7, 1)) : DirectCast(InForm, frmRelocateMenu).Label7 = Lab7
                Lab8 = DirectCast(InForm, frmRelocateMenu).Label8 : MakeLabelCaption(Lab8, g_Menus(6, 8, 1)) : DirectCast(InForm, frmRelocateMenu).Label8 = Lab8
                Lab9 = DirectCast(InForm, frmRelocateMenu).Label9 : MakeLabelCaption(Lab9, g_Menus(6, 9, 1)) : DirectCast(InForm, frmRelocateMenu).Label9 = Lab9
                LabA = DirectCast(InForm, frmRelocateMenu).LabelA : MakeLabelCaption(LabA, "") : DirectCast(InForm, frmRelocateMenu).LabelA = LabA
                LabB = DirectCast(InForm, frmRelocateMenu).LabelB : MakeLabelCaption(LabB, "") : DirectCast(InForm, frmRelocateMenu).LabelB = LabB
                DirectCast(InForm, frmRelocateMenu).MenuItem1.Text = ""
                DirectCast(InForm, frmRelocateMenu).MenuItem2.Text = ""


            ' In the STANDARD layout main key 7 opens frmStockCount directly, so this caption set
            ' applies when frmStockCountMenu is shown from the other layout's top row.
            Case "frmStockCountMenu"
                InForm.Text = "Stock Count"
                Lab0 = DirectCast(InForm, frmStockCountMenu).Label0 : MakeLabelCaption(Lab0, "Back") : DirectCast(InForm, frmStockCountMenu).Label0 = Lab0
                Lab1 = DirectCast(InForm, frmStockCountMenu).Label1 : MakeLabelCaption(Lab1, g_Menus(7, 1, 1)) : DirectCast(InForm, frmStockCountMenu).Label1 = Lab1
                Lab2 = DirectCast(InForm, frmStockCountMenu).Label2 : MakeLabelCaption(Lab2, g_Menus(7, 2, 1)) : DirectCast(InForm, frmStockCountMenu).Label2 = Lab2
                Lab3 = DirectCast(InForm, frmStockCountMenu).Label3 : MakeLabelCaption(Lab3, g_Menus(7, 3, 1)) : DirectCast(InForm, frmStockCountMenu).Label3 = Lab3
                Lab4 = DirectCast(InForm, frmStockCountMenu).Label4 : MakeLabelCaption(Lab4, g_Menus(7, 4, 1)) : DirectCast(InForm, frmStockCountMenu).Label4 = Lab4
                Lab5 = DirectCast(InForm, frmStockCountMenu).Label5 : MakeLabelCaption(Lab5, g_Menus(7, 5, 1)) : DirectCast(InForm, frmStockCountMenu).Label5 = Lab5
                Lab6 = DirectCast(InForm, frmStockCountMenu).Label6 : MakeLabelCaption(Lab6, g_Menus(7, 6, 1)) : DirectCast(InForm, frmStockCountMenu).Label6 = Lab6
                Lab7 = DirectCast(InForm, frmStockCountMenu).Label7 : MakeLabelCaption(Lab7, g_Menus(7, 7, 1)) : DirectCast(InForm, frmStockCountMenu).Label7 = Lab7
                Lab8 = DirectCast(InForm, frmStockCountMenu).Label8 : MakeLabelCaption(Lab8, g_Menus(7, 8, 1)) : DirectCast(InForm, frmStockCountMenu).Label8 = Lab8
                Lab9 = DirectCast(InForm, frmStockCountMenu).Label9 : MakeLabelCaption(Lab9, g_Menus(7, 9, 1)) : DirectCast(InForm, frmStockCountMenu).Label9 = Lab9
                LabA = DirectCast(InForm, frmStockCountMenu).LabelA : MakeLabelCaption(LabA, "") : DirectCast(InForm, frmStockCountMenu).LabelA = LabA
                LabB = DirectCast(InForm, frmStockCountMenu).LabelB : MakeLabelCaption(LabB, "") : DirectCast(InForm, frmStockCountMenu).LabelB = LabB
                DirectCast(InForm, frmStockCountMenu).MenuItem1.Text = ""
                DirectCast(InForm, frmStockCountMenu).MenuItem2.Text = ""


            ' Row 8 has fixed captions on keys 1-7, and keys 8-9 are blank.
            Case "frmQueryMenu"
                InForm.Text = "Query"
                Lab0 = DirectCast(InForm, frmQueryMenu).Label0 : MakeLabelCaption(Lab0, "Back") : DirectCast(InForm, frmQueryMenu).Label0 = Lab0
                Lab1 = DirectCast(InForm, frmQueryMenu).Label1 : MakeLabelCaption(Lab1, g_Menus(8, 1, 1)) : DirectCast(InForm, frmQueryMenu).Label1 = Lab1
                Lab2 = DirectCast(InForm, frmQueryMenu).Label2 : MakeLabelCaption(Lab2, g_Menus(8, 2, 1)) : DirectCast(InForm, frmQueryMenu).Label2 = Lab2
                Lab3 = DirectCast(InForm, frmQueryMenu).Label3 : MakeLabelCaption(Lab3, g_Menus(8, 3, 1)) : DirectCast(InForm, frmQueryMenu).Label3 = Lab3
                Lab4 = DirectCast(InForm, frmQueryMenu).Label4 : MakeLabelCaption(Lab4, g_Menus(8, 4, 1)) : DirectCast(InForm, frmQueryMenu).Label4 = Lab4
                Lab5 = DirectCast(InForm, frmQueryMenu).Label5 : MakeLabelCaption(Lab5, g_Menus(8, 5, 1)) : DirectCast(InForm, frmQueryMenu).Label5 = Lab5
                Lab6 = DirectCast(InForm, frmQueryMenu).Label6 : MakeLabelCaption(Lab6, g_Menus(8, 6, 1)) : DirectCast(InForm, frmQueryMenu).Label6 = Lab6
                Lab7 = DirectCast(InForm, frmQueryMenu).Label7 : MakeLabelCaption(Lab7, g_Menus(8, 7, 1)) : DirectCast(InForm, frmQueryMenu).Label7 = Lab7
                Lab8 = DirectCast(InForm, frmQueryMenu).Label8 : MakeLabelCaption(Lab8, g_Menus(8, 8, 1)) : DirectCast(InForm, frmQueryMenu).Label8 = Lab8
                Lab9 = DirectCast(InForm, frmQueryMenu).Label9 : MakeLabelCaption(Lab9, g_Menus(8, 9, 1)) : DirectCast(InForm, frmQueryMenu).Label9 = Lab9
                LabA = DirectCast(InForm, frmQueryMenu).LabelA : MakeLabelCaption(LabA, "") : DirectCast(InForm, frmQueryMenu).LabelA = LabA
                LabB = DirectCast(InForm, frmQueryMenu).LabelB : MakeLabelCaption(LabB, "") : DirectCast(InForm, frmQueryMenu).LabelB = LabB
                DirectCast(InForm, frmQueryMenu).MenuItem1.Text = ""
                DirectCast(InForm, frmQueryMenu).MenuItem2.Text = ""


            ' Row 9 entries depend on the layout, the site clients, the access level and the
            ' test-user rule, so blank gaps between keys are expected.
            Case "frmMiscMenu"
                InForm.Text = "Misc"
                Lab0 = DirectCast(InForm, frmMiscMenu).Label0 : MakeLabelCaption(Lab0, "Back") : DirectCast(InForm, frmMiscMenu).Label0 = Lab0
                Lab1 = DirectCast(InForm, frmMiscMenu).Label1 : MakeLabelCaption(Lab1, g_Menus(9, 1, 1)) : DirectCast(InForm, frmMiscMenu).Label1 = Lab1
                Lab2 = DirectCast(InForm, frmMiscMenu).Label2 : MakeLabelCaption(Lab2, g_Menus(9, 2, 1)) : DirectCast(InForm, frmMiscMenu).Label2 = Lab2
                Lab3 = DirectCast(InForm, frmMiscMenu).Label3 : MakeLabelCaption(Lab3, g_Menus(9, 3, 1)) : DirectCast(InForm, frmMiscMenu).Label3 = Lab3
                Lab4 = DirectCast(InForm, frmMiscMenu).Label4 : MakeLabelCaption(Lab4, g_Menus(9, 4, 1)) : DirectCast(InForm, frmMiscMenu).Label4 = Lab4
                Lab5 = DirectCast(InForm, frmMiscMenu).Label5 : MakeLabelCaption(Lab5, g_Menus(9, 5, 1)) : DirectCast(InForm, frmMiscMenu).Label5 = Lab5
                Lab6 = DirectCast(InForm, frmMiscMenu).Label6 : MakeLabelCaption(Lab6, g_Menus(9, 6, 1)) : DirectCast(InForm, frmMiscMenu).Label6 = Lab6
                Lab7 = DirectCast(InForm, frmMiscMenu).Label7 : MakeLabelCaption(Lab7, g_Menus(9, 7, 1)) : DirectCast(InForm, frmMiscMenu).Label7 = Lab7
                Lab8 = DirectCast(InForm, frmMiscMenu).Label8 : MakeLabelCaption(Lab8, g_Menus(9, 8, 1)) : DirectCast(InForm, frmMiscMenu).Label8 = Lab8
                Lab9 = DirectCast(InForm, frmMiscMenu).Label9 : MakeLabelCaption(Lab9, g_Menus(9, 9, 1)) : DirectCast(InForm, frmMiscMenu).Label9 = Lab9
                LabA = DirectCast(InForm, frmMiscMenu).LabelA : MakeLabelCaption(LabA, "") : DirectCast(InForm, frmMiscMenu).LabelA = LabA
                LabB = DirectCast(InForm, frmMiscMenu).LabelB : MakeLabelCaption(LabB, "") : DirectCast(InForm, frmMiscMenu).LabelB = LabB
                DirectCast(InForm, frmMiscMenu).MenuItem1.Text = ""
                DirectCast(InForm, frmMiscMenu).MenuItem2.Text = ""


        End Select

    End Sub

    ''' <summary>
    ''' Handles a key press on a menu form. FormIndex is the key as a one-character string: "0"-"9",
    ''' "A" or "B". The calling form's Name is mapped to its g_Menus row. Key 0 closes the form, A
    ''' and B open Setup and About from the main menu, and keys 1-9 open the stored form. Any other
    ''' string plays the error sound.
    ''' </summary>
    Sub ActivateForm(ByRef InCallingForm As System.Windows.Forms.Form, ByVal FormIndex As String)

        Dim FormTypeIndex, FunctionKeyLimit, CallingFormIndex As Integer

        ' An unlisted form name leaves FormTypeIndex at its default of 0, so that form's keys are
        ' handled as main-menu keys.
        Select Case InCallingForm.Name
            Case "frmMainMenu"
                FormTypeIndex = 0
            Case "frmReceivingMenu"
                FormTypeIndex = 1
            Case "frmPutawayMenu"
                FormTypeIndex = 2
            Case "frmPickingMenu"
                FormTypeIndex = 3
            Case "frmDespatchMenu"
                FormTypeIndex = 4
            Case "frmReplenishMenu"
                FormTypeIndex = 5
            Case "frmRelocateMenu"
                FormTypeIndex = 6
            Case "frmStockCountMenu"
                FormTypeIndex = 7
            Case "frmQueryMenu"
                FormTypeIndex = 8
            Case "frmMiscMenu"
                FormTypeIndex = 9
        End Select


        Select Case FormIndex

            Case "0"

                ' Key 0 means Back on submenus and Exit on the main menu; closing the calling form
                ' is all it does here.
                InCallingForm.Close()

            Case "A"

                ' On submenus, A and B do nothing, which matches their blank labels there.
                If FormTypeIndex = 0 Then OpenForm("frmSetup", False)

            Case "B"

                If FormTypeIndex = 0 Then OpenForm("frmAbout", False)

            Case "1", "2", "3", "4", "5", "6", "7", "8", "9"

                ' The Case already limits FormIndex to a single digit 1-9, so CInt yields an
                ' integer from 1 to 9.
                CallingFormIndex = CInt(FormIndex)

                ' FunctionKeyLimit picks the row whose slot 0 shortcut is checked. From the main
                ' menu it is the pressed key's submenu row; from a submenu it is that submenu's
                ' own row.
                If FormTypeIndex = 0 Then
                    FunctionKeyLimit = CallingFormIndex
                Else
                    FunctionKeyLimit = FormTypeIndex 'Otherwise this Menu has already been traversed once in the Navigation process.
                End If

                ' The permission check runs only for main-menu keys. Submenu keys rely on their
                ' cells having been left empty when the user is not permitted.
                If FormTypeIndex = 0 AndAlso Not MainMenuKeyAllowed(CallingFormIndex) Then Return
                ' Examples in STANDARD: main key 2 gives FormTypeIndex 0, CallingFormIndex 2 and
                ' FunctionKeyLimit 2; g_Menus(2, 0, 1) is "Standard", so frmPutaway opens. For
                ' main key 8, g_Menus(8, 0, 1) is empty, so g_Menus(0, 8, 2), frmQueryMenu, opens.
                ' For frmReceivingMenu key 2, row 1 slot 0 is empty, so g_Menus(1, 2, 2) opens.
                If g_Menus(FunctionKeyLimit, 0, 1) <> "" Then
                    OpenForm(g_Menus(FunctionKeyLimit, 0, 2), False)
                ElseIf g_Menus(FormTypeIndex, CallingFormIndex, 1) <> "" Then
                    OpenForm(g_Menus(FormTypeIndex, CallingFormIndex, 2), False)
                End If
                Return

            Case Else

                ' Only keys outside 0-9, A and B reach this sound; pressing an empty key 1-9 stays
                ' silent.
                Sound_Error()

        End Select

    End Sub

    ''' <summary>
    ''' Mirrors the TaskAllowed checks that CaptionForm applies to main-menu keys 1-9.
    ''' </summary>
    Private Function MainMenuKeyAllowed(ByVal InKey As Integer) As Boolean
        ' Keys 1 and 2 share the receiving task. Keys 8 and 9, and any other value, return True,
        ' so Query and Misc are never refused here. For example, InKey 6 returns
        ' TaskAllowed(frmRelocate).
        Select Case InKey
            Case 1, 2
                Return g_UserProfile.TaskAllowed(TaskType.RECEIVINGSTANDARD)
            Case 3
                Return g_UserProfile.TaskAllowed(TaskType.PICKINGSTANDARD)
            Case 4
                Return g_UserProfile.TaskAllowed(TaskType.frmDespatchPallet)
            Case 5
                Return g_UserProfile.TaskAllowed(TaskType.frmReplenishment)
            Case 6
                Return g_UserProfile.TaskAllowed(TaskType.frmRelocate)
            Case 7
                Return g_UserProfile.TaskAllowed(TaskType.frmStockCountQtyStockRecording)
            Case Else
                Return True
        End Select
    End Function

End Module
