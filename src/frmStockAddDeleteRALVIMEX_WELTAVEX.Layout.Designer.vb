Partial Public Class frmStockAddDeleteRALVIMEX_WELTAVEX
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabHeader = New System.Windows.Forms.TabPage
        Me.btnH_Client = New WMS_RF3_ControlLibrary.CSButton
        Me.txtH_Client = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label8 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label9 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_PalletCount = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_PalletDetails = New WMS_RF3_ControlLibrary.CSButton
        Me.Label3 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_CartonCount = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_CartonDetails = New WMS_RF3_ControlLibrary.CSButton
        Me.Label6 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtH_SerialCount = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnH_SerialDetails = New WMS_RF3_ControlLibrary.CSButton
        Me.PanelA = New System.Windows.Forms.Panel
        Me.PanelB = New System.Windows.Forms.Panel
        Me.btnH_StartRecording = New WMS_RF3_ControlLibrary.CSButton
        Me.tabTrx = New System.Windows.Forms.TabPage
        Me.Label24 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_Location = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label2 = New WMS_RF3_ControlLibrary.CSLabel
        Me.cboT_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.btnT_CartonDetails = New WMS_RF3_ControlLibrary.CSButton
        Me.Label21 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_CartonQty = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label22 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_CartonCount = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label23 = New WMS_RF3_ControlLibrary.CSLabel
        Me.cboT_SerialNo = New WMS_RF3_ControlLibrary.UpperCaseComboBox
        Me.Label31 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_SerialCount = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label12 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_LastCartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label13 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtT_LastSerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnT_Add = New WMS_RF3_ControlLibrary.CSButton
        Me.btnT_EndScan = New WMS_RF3_ControlLibrary.CSButton
        Me.btnT_StopRecording = New WMS_RF3_ControlLibrary.CSButton
        Me.tabAddSerials = New System.Windows.Forms.TabPage
        Me.btnA_ItemNo = New WMS_RF3_ControlLibrary.CSButton
        Me.txtA_ItemNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnA_Grade = New WMS_RF3_ControlLibrary.CSButton
        Me.txtA_Grade = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label7 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnA_CartonDetails = New WMS_RF3_ControlLibrary.CSButton
        Me.Label14 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA_CartonLimit = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label5 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA_SerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label11 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA_SerialCount = New WMS_RF3_ControlLibrary.CSTextBox
        Me.Label4 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA_UDF1 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label10 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA_UDF2 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.Label16 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtA_UDF3 = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.lblOrigPltNo = New WMS_RF3_ControlLibrary.CSLabel
        Me.btnA_Add = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA_Remove = New WMS_RF3_ControlLibrary.CSButton
        Me.btnA_CloseCarton = New WMS_RF3_ControlLibrary.CSButton
        Me.tabCartonList = New System.Windows.Forms.TabPage
        Me.lvwC_Listview = New System.Windows.Forms.ListView
        Me.btnC_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.tabSerialList = New System.Windows.Forms.TabPage
        Me.lvwS_Listview = New System.Windows.Forms.ListView
        Me.CsLabel2 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS_SerialNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel3 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS_CartonNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.CsLabel4 = New WMS_RF3_ControlLibrary.CSLabel
        Me.txtS_PalletNo = New WMS_RF3_ControlLibrary.UpperCaseTextBox
        Me.btnS_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.tabPalletList = New System.Windows.Forms.TabPage
        Me.lvwP_Listview = New System.Windows.Forms.ListView
        Me.btnP_Back = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_Clear = New WMS_RF3_ControlLibrary.CSButton
        Me.btnH_Get = New WMS_RF3_ControlLibrary.CSButton
        Me.SIP = New Microsoft.WindowsCE.Forms.InputPanel
        Me.TabControl1.SuspendLayout()
        Me.tabHeader.SuspendLayout()
        Me.tabTrx.SuspendLayout()
        Me.tabAddSerials.SuspendLayout()
        Me.tabCartonList.SuspendLayout()
        Me.tabSerialList.SuspendLayout()
        Me.tabPalletList.SuspendLayout()
        Me.PanelA.SuspendLayout()
        Me.PanelB.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.mainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.mainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Clear"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "Get"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabHeader)
        Me.TabControl1.Controls.Add(Me.tabTrx)
        Me.TabControl1.Controls.Add(Me.tabAddSerials)
        Me.TabControl1.Controls.Add(Me.tabCartonList)
        Me.TabControl1.Controls.Add(Me.tabSerialList)
        Me.TabControl1.Controls.Add(Me.tabPalletList)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 268)
        Me.TabControl1.TabIndex = 0
        '
        'tabHeader
        '
        Me.tabHeader.Controls.Add(Me.btnH_Client)
        Me.tabHeader.Controls.Add(Me.txtH_Client)
        Me.tabHeader.Controls.Add(Me.Label8)
        Me.tabHeader.Controls.Add(Me.txtH_Location)
        Me.tabHeader.Controls.Add(Me.Label9)
        Me.tabHeader.Controls.Add(Me.txtH_PalletCount)
        Me.tabHeader.Controls.Add(Me.btnH_PalletDetails)
        Me.tabHeader.Controls.Add(Me.Label3)
        Me.tabHeader.Controls.Add(Me.txtH_CartonCount)
        Me.tabHeader.Controls.Add(Me.btnH_CartonDetails)
        Me.tabHeader.Controls.Add(Me.Label6)
        Me.tabHeader.Controls.Add(Me.txtH_SerialCount)
        Me.tabHeader.Controls.Add(Me.btnH_SerialDetails)
        Me.tabHeader.Controls.Add(Me.PanelA)
        Me.tabHeader.Controls.Add(Me.PanelB)
        Me.tabHeader.Controls.Add(Me.btnH_StartRecording)
        Me.tabHeader.Location = New System.Drawing.Point(0, 0)
        Me.tabHeader.Name = "tabHeader"
        Me.tabHeader.Size = New System.Drawing.Size(232, 242)
        Me.tabHeader.Text = "Header"
        '
        'btnH_Client
        '
        Me.btnH_Client.Location = New System.Drawing.Point(3, 2)
        Me.btnH_Client.Name = "btnH_Client"
        Me.btnH_Client.Size = New System.Drawing.Size(62, 22)
        Me.btnH_Client.TabIndex = 0
        Me.btnH_Client.Text = "Client"
        '
        'txtH_Client
        '
        Me.txtH_Client.Location = New System.Drawing.Point(67, 2)
        Me.txtH_Client.Name = "txtH_Client"
        Me.txtH_Client.Size = New System.Drawing.Size(158, 22)
        Me.txtH_Client.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 22)
        Me.Label8.Text = "Location"
        '
        'txtH_Location
        '
        Me.txtH_Location.Location = New System.Drawing.Point(67, 26)
        Me.txtH_Location.Name = "txtH_Location"
        Me.txtH_Location.Size = New System.Drawing.Size(158, 22)
        Me.txtH_Location.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(3, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 22)
        Me.Label9.Text = "Pallets"
        '
        'txtH_PalletCount
        '
        Me.txtH_PalletCount.Location = New System.Drawing.Point(67, 50)
        Me.txtH_PalletCount.Name = "txtH_PalletCount"
        Me.txtH_PalletCount.Size = New System.Drawing.Size(126, 22)
        Me.txtH_PalletCount.TabIndex = 3
        Me.txtH_PalletCount.ReadOnly = True
        '
        'btnH_PalletDetails
        '
        Me.btnH_PalletDetails.Location = New System.Drawing.Point(195, 50)
        Me.btnH_PalletDetails.Name = "btnH_PalletDetails"
        Me.btnH_PalletDetails.Size = New System.Drawing.Size(30, 22)
        Me.btnH_PalletDetails.TabIndex = 4
        Me.btnH_PalletDetails.Text = "?"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 22)
        Me.Label3.Text = "Cartons"
        '
        'txtH_CartonCount
        '
        Me.txtH_CartonCount.Location = New System.Drawing.Point(67, 74)
        Me.txtH_CartonCount.Name = "txtH_CartonCount"
        Me.txtH_CartonCount.Size = New System.Drawing.Size(126, 22)
        Me.txtH_CartonCount.TabIndex = 5
        Me.txtH_CartonCount.ReadOnly = True
        '
        'btnH_CartonDetails
        '
        Me.btnH_CartonDetails.Location = New System.Drawing.Point(195, 74)
        Me.btnH_CartonDetails.Name = "btnH_CartonDetails"
        Me.btnH_CartonDetails.Size = New System.Drawing.Size(30, 22)
        Me.btnH_CartonDetails.TabIndex = 6
        Me.btnH_CartonDetails.Text = "?"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 98)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 22)
        Me.Label6.Text = "Serials"
        '
        'txtH_SerialCount
        '
        Me.txtH_SerialCount.Location = New System.Drawing.Point(67, 98)
        Me.txtH_SerialCount.Name = "txtH_SerialCount"
        Me.txtH_SerialCount.Size = New System.Drawing.Size(126, 22)
        Me.txtH_SerialCount.TabIndex = 7
        Me.txtH_SerialCount.ReadOnly = True
        '
        'btnH_SerialDetails
        '
        Me.btnH_SerialDetails.Location = New System.Drawing.Point(195, 98)
        Me.btnH_SerialDetails.Name = "btnH_SerialDetails"
        Me.btnH_SerialDetails.Size = New System.Drawing.Size(30, 22)
        Me.btnH_SerialDetails.TabIndex = 8
        Me.btnH_SerialDetails.Text = "?"
        '
        'PanelA
        '
        Me.PanelA.Controls.Add(Me.btnH_Clear)
        Me.PanelA.Location = New System.Drawing.Point(3, 122)
        Me.PanelA.Name = "PanelA"
        Me.PanelA.Size = New System.Drawing.Size(54, 22)
        Me.PanelA.TabIndex = 9
        '
        'btnH_Clear
        '
        Me.btnH_Clear.Location = New System.Drawing.Point(0, 0)
        Me.btnH_Clear.Name = "btnH_Clear"
        Me.btnH_Clear.Size = New System.Drawing.Size(54, 22)
        Me.btnH_Clear.TabIndex = 0
        Me.btnH_Clear.Text = "Clear"
        '
        'PanelB
        '
        Me.PanelB.Controls.Add(Me.btnH_Get)
        Me.PanelB.Location = New System.Drawing.Point(59, 122)
        Me.PanelB.Name = "PanelB"
        Me.PanelB.Size = New System.Drawing.Size(54, 22)
        Me.PanelB.TabIndex = 10
        '
        'btnH_Get
        '
        Me.btnH_Get.Location = New System.Drawing.Point(0, 0)
        Me.btnH_Get.Name = "btnH_Get"
        Me.btnH_Get.Size = New System.Drawing.Size(54, 22)
        Me.btnH_Get.TabIndex = 0
        Me.btnH_Get.Text = "Get"
        '
        'btnH_StartRecording
        '
        Me.btnH_StartRecording.Location = New System.Drawing.Point(115, 122)
        Me.btnH_StartRecording.Name = "btnH_StartRecording"
        Me.btnH_StartRecording.Size = New System.Drawing.Size(110, 22)
        Me.btnH_StartRecording.TabIndex = 11
        Me.btnH_StartRecording.Text = "Start"
        '
        'tabTrx
        '
        Me.tabTrx.Controls.Add(Me.Label24)
        Me.tabTrx.Controls.Add(Me.txtT_Location)
        Me.tabTrx.Controls.Add(Me.Label2)
        Me.tabTrx.Controls.Add(Me.cboT_CartonNo)
        Me.tabTrx.Controls.Add(Me.btnT_CartonDetails)
        Me.tabTrx.Controls.Add(Me.Label21)
        Me.tabTrx.Controls.Add(Me.txtT_CartonQty)
        Me.tabTrx.Controls.Add(Me.Label22)
        Me.tabTrx.Controls.Add(Me.txtT_CartonCount)
        Me.tabTrx.Controls.Add(Me.Label23)
        Me.tabTrx.Controls.Add(Me.cboT_SerialNo)
        Me.tabTrx.Controls.Add(Me.Label31)
        Me.tabTrx.Controls.Add(Me.txtT_SerialCount)
        Me.tabTrx.Controls.Add(Me.Label12)
        Me.tabTrx.Controls.Add(Me.txtT_LastCartonNo)
        Me.tabTrx.Controls.Add(Me.Label13)
        Me.tabTrx.Controls.Add(Me.txtT_LastSerialNo)
        Me.tabTrx.Controls.Add(Me.btnT_Add)
        Me.tabTrx.Controls.Add(Me.btnT_EndScan)
        Me.tabTrx.Controls.Add(Me.btnT_StopRecording)
        Me.tabTrx.Location = New System.Drawing.Point(0, 0)
        Me.tabTrx.Name = "tabTrx"
        Me.tabTrx.Size = New System.Drawing.Size(232, 242)
        Me.tabTrx.Text = "Trx"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(3, 2)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(62, 22)
        Me.Label24.Text = "Location"
        '
        'txtT_Location
        '
        Me.txtT_Location.Location = New System.Drawing.Point(67, 2)
        Me.txtT_Location.Name = "txtT_Location"
        Me.txtT_Location.Size = New System.Drawing.Size(158, 22)
        Me.txtT_Location.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 22)
        Me.Label2.Text = "Carton"
        '
        'cboT_CartonNo
        '
        Me.cboT_CartonNo.Location = New System.Drawing.Point(67, 26)
        Me.cboT_CartonNo.Name = "cboT_CartonNo"
        Me.cboT_CartonNo.Size = New System.Drawing.Size(126, 22)
        Me.cboT_CartonNo.TabIndex = 1
        '
        'btnT_CartonDetails
        '
        Me.btnT_CartonDetails.Location = New System.Drawing.Point(195, 26)
        Me.btnT_CartonDetails.Name = "btnT_CartonDetails"
        Me.btnT_CartonDetails.Size = New System.Drawing.Size(30, 22)
        Me.btnT_CartonDetails.TabIndex = 2
        Me.btnT_CartonDetails.Text = "?"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(3, 50)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(62, 22)
        Me.Label21.Text = "Ctn Qty"
        '
        'txtT_CartonQty
        '
        Me.txtT_CartonQty.Location = New System.Drawing.Point(67, 50)
        Me.txtT_CartonQty.Name = "txtT_CartonQty"
        Me.txtT_CartonQty.Size = New System.Drawing.Size(158, 22)
        Me.txtT_CartonQty.TabIndex = 3
        Me.txtT_CartonQty.ReadOnly = True
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(3, 74)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(62, 22)
        Me.Label22.Text = "Cartons"
        '
        'txtT_CartonCount
        '
        Me.txtT_CartonCount.Location = New System.Drawing.Point(67, 74)
        Me.txtT_CartonCount.Name = "txtT_CartonCount"
        Me.txtT_CartonCount.Size = New System.Drawing.Size(158, 22)
        Me.txtT_CartonCount.TabIndex = 4
        Me.txtT_CartonCount.ReadOnly = True
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(3, 98)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(62, 22)
        Me.Label23.Text = "Serial"
        '
        'cboT_SerialNo
        '
        Me.cboT_SerialNo.Location = New System.Drawing.Point(67, 98)
        Me.cboT_SerialNo.Name = "cboT_SerialNo"
        Me.cboT_SerialNo.Size = New System.Drawing.Size(158, 22)
        Me.cboT_SerialNo.TabIndex = 5
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(3, 122)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(62, 22)
        Me.Label31.Text = "Serials"
        '
        'txtT_SerialCount
        '
        Me.txtT_SerialCount.Location = New System.Drawing.Point(67, 122)
        Me.txtT_SerialCount.Name = "txtT_SerialCount"
        Me.txtT_SerialCount.Size = New System.Drawing.Size(158, 22)
        Me.txtT_SerialCount.TabIndex = 6
        Me.txtT_SerialCount.ReadOnly = True
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(3, 146)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 22)
        Me.Label12.Text = "Last Ctn"
        '
        'txtT_LastCartonNo
        '
        Me.txtT_LastCartonNo.Location = New System.Drawing.Point(67, 146)
        Me.txtT_LastCartonNo.Name = "txtT_LastCartonNo"
        Me.txtT_LastCartonNo.Size = New System.Drawing.Size(158, 22)
        Me.txtT_LastCartonNo.TabIndex = 7
        Me.txtT_LastCartonNo.ReadOnly = True
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(3, 170)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 22)
        Me.Label13.Text = "Last Serial"
        '
        'txtT_LastSerialNo
        '
        Me.txtT_LastSerialNo.Location = New System.Drawing.Point(67, 170)
        Me.txtT_LastSerialNo.Name = "txtT_LastSerialNo"
        Me.txtT_LastSerialNo.Size = New System.Drawing.Size(158, 22)
        Me.txtT_LastSerialNo.TabIndex = 8
        Me.txtT_LastSerialNo.ReadOnly = True
        '
        'btnT_Add
        '
        Me.btnT_Add.Location = New System.Drawing.Point(3, 194)
        Me.btnT_Add.Name = "btnT_Add"
        Me.btnT_Add.Size = New System.Drawing.Size(62, 22)
        Me.btnT_Add.TabIndex = 9
        Me.btnT_Add.Text = "Add"
        '
        'btnT_EndScan
        '
        Me.btnT_EndScan.Location = New System.Drawing.Point(67, 194)
        Me.btnT_EndScan.Name = "btnT_EndScan"
        Me.btnT_EndScan.Size = New System.Drawing.Size(78, 22)
        Me.btnT_EndScan.TabIndex = 10
        Me.btnT_EndScan.Text = "End Scan"
        '
        'btnT_StopRecording
        '
        Me.btnT_StopRecording.Location = New System.Drawing.Point(147, 194)
        Me.btnT_StopRecording.Name = "btnT_StopRecording"
        Me.btnT_StopRecording.Size = New System.Drawing.Size(78, 22)
        Me.btnT_StopRecording.TabIndex = 11
        Me.btnT_StopRecording.Text = "Stop"
        '
        'tabAddSerials
        '
        Me.tabAddSerials.Controls.Add(Me.btnA_ItemNo)
        Me.tabAddSerials.Controls.Add(Me.txtA_ItemNo)
        Me.tabAddSerials.Controls.Add(Me.btnA_Grade)
        Me.tabAddSerials.Controls.Add(Me.txtA_Grade)
        Me.tabAddSerials.Controls.Add(Me.Label7)
        Me.tabAddSerials.Controls.Add(Me.txtA_CartonNo)
        Me.tabAddSerials.Controls.Add(Me.btnA_CartonDetails)
        Me.tabAddSerials.Controls.Add(Me.Label14)
        Me.tabAddSerials.Controls.Add(Me.txtA_CartonLimit)
        Me.tabAddSerials.Controls.Add(Me.Label5)
        Me.tabAddSerials.Controls.Add(Me.txtA_SerialNo)
        Me.tabAddSerials.Controls.Add(Me.Label11)
        Me.tabAddSerials.Controls.Add(Me.txtA_SerialCount)
        Me.tabAddSerials.Controls.Add(Me.Label4)
        Me.tabAddSerials.Controls.Add(Me.txtA_UDF1)
        Me.tabAddSerials.Controls.Add(Me.Label10)
        Me.tabAddSerials.Controls.Add(Me.txtA_UDF2)
        Me.tabAddSerials.Controls.Add(Me.Label16)
        Me.tabAddSerials.Controls.Add(Me.txtA_UDF3)
        Me.tabAddSerials.Controls.Add(Me.lblOrigPltNo)
        Me.tabAddSerials.Controls.Add(Me.btnA_Add)
        Me.tabAddSerials.Controls.Add(Me.btnA_Remove)
        Me.tabAddSerials.Controls.Add(Me.btnA_CloseCarton)
        Me.tabAddSerials.AutoScroll = True
        Me.tabAddSerials.Location = New System.Drawing.Point(0, 0)
        Me.tabAddSerials.Name = "tabAddSerials"
        Me.tabAddSerials.Size = New System.Drawing.Size(232, 242)
        Me.tabAddSerials.Text = "Add Serials"
        '
        'btnA_ItemNo
        '
        Me.btnA_ItemNo.Location = New System.Drawing.Point(3, 2)
        Me.btnA_ItemNo.Name = "btnA_ItemNo"
        Me.btnA_ItemNo.Size = New System.Drawing.Size(62, 22)
        Me.btnA_ItemNo.TabIndex = 0
        Me.btnA_ItemNo.Text = "Item"
        '
        'txtA_ItemNo
        '
        Me.txtA_ItemNo.Location = New System.Drawing.Point(67, 2)
        Me.txtA_ItemNo.Name = "txtA_ItemNo"
        Me.txtA_ItemNo.Size = New System.Drawing.Size(140, 22)
        Me.txtA_ItemNo.TabIndex = 1
        '
        'btnA_Grade
        '
        Me.btnA_Grade.Location = New System.Drawing.Point(3, 26)
        Me.btnA_Grade.Name = "btnA_Grade"
        Me.btnA_Grade.Size = New System.Drawing.Size(62, 22)
        Me.btnA_Grade.TabIndex = 2
        Me.btnA_Grade.Text = "Grade"
        '
        'txtA_Grade
        '
        Me.txtA_Grade.Location = New System.Drawing.Point(67, 26)
        Me.txtA_Grade.Name = "txtA_Grade"
        Me.txtA_Grade.Size = New System.Drawing.Size(140, 22)
        Me.txtA_Grade.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 22)
        Me.Label7.Text = "Carton"
        '
        'txtA_CartonNo
        '
        Me.txtA_CartonNo.Location = New System.Drawing.Point(67, 50)
        Me.txtA_CartonNo.Name = "txtA_CartonNo"
        Me.txtA_CartonNo.Size = New System.Drawing.Size(108, 22)
        Me.txtA_CartonNo.TabIndex = 4
        '
        'btnA_CartonDetails
        '
        Me.btnA_CartonDetails.Location = New System.Drawing.Point(177, 50)
        Me.btnA_CartonDetails.Name = "btnA_CartonDetails"
        Me.btnA_CartonDetails.Size = New System.Drawing.Size(30, 22)
        Me.btnA_CartonDetails.TabIndex = 5
        Me.btnA_CartonDetails.Text = "?"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(3, 74)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(62, 22)
        Me.Label14.Text = "Ctn Limit"
        '
        'txtA_CartonLimit
        '
        Me.txtA_CartonLimit.Location = New System.Drawing.Point(67, 74)
        Me.txtA_CartonLimit.Name = "txtA_CartonLimit"
        Me.txtA_CartonLimit.Size = New System.Drawing.Size(140, 22)
        Me.txtA_CartonLimit.TabIndex = 6
        Me.txtA_CartonLimit.ReadOnly = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 98)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 22)
        Me.Label5.Text = "Serial"
        '
        'txtA_SerialNo
        '
        Me.txtA_SerialNo.Location = New System.Drawing.Point(67, 98)
        Me.txtA_SerialNo.Name = "txtA_SerialNo"
        Me.txtA_SerialNo.Size = New System.Drawing.Size(140, 22)
        Me.txtA_SerialNo.TabIndex = 7
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(3, 122)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 22)
        Me.Label11.Text = "Count"
        '
        'txtA_SerialCount
        '
        Me.txtA_SerialCount.Location = New System.Drawing.Point(67, 122)
        Me.txtA_SerialCount.Name = "txtA_SerialCount"
        Me.txtA_SerialCount.Size = New System.Drawing.Size(140, 22)
        Me.txtA_SerialCount.TabIndex = 8
        Me.txtA_SerialCount.ReadOnly = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 146)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 22)
        Me.Label4.Text = "UDF1"
        '
        'txtA_UDF1
        '
        Me.txtA_UDF1.Location = New System.Drawing.Point(67, 146)
        Me.txtA_UDF1.Name = "txtA_UDF1"
        Me.txtA_UDF1.Size = New System.Drawing.Size(140, 22)
        Me.txtA_UDF1.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(3, 170)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 22)
        Me.Label10.Text = "UDF2"
        '
        'txtA_UDF2
        '
        Me.txtA_UDF2.Location = New System.Drawing.Point(67, 170)
        Me.txtA_UDF2.Name = "txtA_UDF2"
        Me.txtA_UDF2.Size = New System.Drawing.Size(140, 22)
        Me.txtA_UDF2.TabIndex = 10
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(3, 194)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(62, 22)
        Me.Label16.Text = "UDF3"
        '
        'txtA_UDF3
        '
        Me.txtA_UDF3.Location = New System.Drawing.Point(67, 194)
        Me.txtA_UDF3.Name = "txtA_UDF3"
        Me.txtA_UDF3.Size = New System.Drawing.Size(140, 22)
        Me.txtA_UDF3.TabIndex = 11
        '
        'lblOrigPltNo
        '
        Me.lblOrigPltNo.Location = New System.Drawing.Point(3, 218)
        Me.lblOrigPltNo.Name = "lblOrigPltNo"
        Me.lblOrigPltNo.Size = New System.Drawing.Size(204, 22)
        Me.lblOrigPltNo.Text = ""
        '
        'btnA_Add
        '
        Me.btnA_Add.Location = New System.Drawing.Point(3, 242)
        Me.btnA_Add.Name = "btnA_Add"
        Me.btnA_Add.Size = New System.Drawing.Size(62, 22)
        Me.btnA_Add.TabIndex = 12
        Me.btnA_Add.Text = "Add"
        '
        'btnA_Remove
        '
        Me.btnA_Remove.Location = New System.Drawing.Point(67, 242)
        Me.btnA_Remove.Name = "btnA_Remove"
        Me.btnA_Remove.Size = New System.Drawing.Size(69, 22)
        Me.btnA_Remove.TabIndex = 13
        Me.btnA_Remove.Text = "Remove"
        '
        'btnA_CloseCarton
        '
        Me.btnA_CloseCarton.Location = New System.Drawing.Point(138, 242)
        Me.btnA_CloseCarton.Name = "btnA_CloseCarton"
        Me.btnA_CloseCarton.Size = New System.Drawing.Size(69, 22)
        Me.btnA_CloseCarton.TabIndex = 14
        Me.btnA_CloseCarton.Text = "Close Ctn"
        '
        'tabCartonList
        '
        Me.tabCartonList.Controls.Add(Me.lvwC_Listview)
        Me.tabCartonList.Controls.Add(Me.btnC_Back)
        Me.tabCartonList.Location = New System.Drawing.Point(0, 0)
        Me.tabCartonList.Name = "tabCartonList"
        Me.tabCartonList.Size = New System.Drawing.Size(232, 242)
        Me.tabCartonList.Text = "Cartons"
        '
        'lvwC_Listview
        '
        Me.lvwC_Listview.Location = New System.Drawing.Point(3, 2)
        Me.lvwC_Listview.Name = "lvwC_Listview"
        Me.lvwC_Listview.Size = New System.Drawing.Size(222, 200)
        Me.lvwC_Listview.TabIndex = 0
        Me.lvwC_Listview.FullRowSelect = True
        Me.lvwC_Listview.View = System.Windows.Forms.View.Details
        '
        'btnC_Back
        '
        Me.btnC_Back.Location = New System.Drawing.Point(3, 204)
        Me.btnC_Back.Name = "btnC_Back"
        Me.btnC_Back.Size = New System.Drawing.Size(30, 22)
        Me.btnC_Back.TabIndex = 1
        Me.btnC_Back.Text = "<"
        '
        'tabSerialList
        '
        Me.tabSerialList.Controls.Add(Me.lvwS_Listview)
        Me.tabSerialList.Controls.Add(Me.CsLabel2)
        Me.tabSerialList.Controls.Add(Me.txtS_SerialNo)
        Me.tabSerialList.Controls.Add(Me.CsLabel3)
        Me.tabSerialList.Controls.Add(Me.txtS_CartonNo)
        Me.tabSerialList.Controls.Add(Me.CsLabel4)
        Me.tabSerialList.Controls.Add(Me.txtS_PalletNo)
        Me.tabSerialList.Controls.Add(Me.btnS_Back)
        Me.tabSerialList.Location = New System.Drawing.Point(0, 0)
        Me.tabSerialList.Name = "tabSerialList"
        Me.tabSerialList.Size = New System.Drawing.Size(232, 242)
        Me.tabSerialList.Text = "Serials"
        '
        'lvwS_Listview
        '
        Me.lvwS_Listview.Location = New System.Drawing.Point(3, 2)
        Me.lvwS_Listview.Name = "lvwS_Listview"
        Me.lvwS_Listview.Size = New System.Drawing.Size(222, 130)
        Me.lvwS_Listview.TabIndex = 0
        Me.lvwS_Listview.FullRowSelect = True
        Me.lvwS_Listview.View = System.Windows.Forms.View.Details
        '
        'CsLabel2
        '
        Me.CsLabel2.Location = New System.Drawing.Point(3, 134)
        Me.CsLabel2.Name = "CsLabel2"
        Me.CsLabel2.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel2.Text = "Serial"
        '
        'txtS_SerialNo
        '
        Me.txtS_SerialNo.Location = New System.Drawing.Point(67, 134)
        Me.txtS_SerialNo.Name = "txtS_SerialNo"
        Me.txtS_SerialNo.Size = New System.Drawing.Size(158, 22)
        Me.txtS_SerialNo.TabIndex = 1
        Me.txtS_SerialNo.ReadOnly = True
        '
        'CsLabel3
        '
        Me.CsLabel3.Location = New System.Drawing.Point(3, 158)
        Me.CsLabel3.Name = "CsLabel3"
        Me.CsLabel3.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel3.Text = "Carton"
        '
        'txtS_CartonNo
        '
        Me.txtS_CartonNo.Location = New System.Drawing.Point(67, 158)
        Me.txtS_CartonNo.Name = "txtS_CartonNo"
        Me.txtS_CartonNo.Size = New System.Drawing.Size(158, 22)
        Me.txtS_CartonNo.TabIndex = 2
        Me.txtS_CartonNo.ReadOnly = True
        '
        'CsLabel4
        '
        Me.CsLabel4.Location = New System.Drawing.Point(3, 182)
        Me.CsLabel4.Name = "CsLabel4"
        Me.CsLabel4.Size = New System.Drawing.Size(62, 22)
        Me.CsLabel4.Text = "Pallet"
        '
        'txtS_PalletNo
        '
        Me.txtS_PalletNo.Location = New System.Drawing.Point(67, 182)
        Me.txtS_PalletNo.Name = "txtS_PalletNo"
        Me.txtS_PalletNo.Size = New System.Drawing.Size(158, 22)
        Me.txtS_PalletNo.TabIndex = 3
        Me.txtS_PalletNo.ReadOnly = True
        '
        'btnS_Back
        '
        Me.btnS_Back.Location = New System.Drawing.Point(3, 206)
        Me.btnS_Back.Name = "btnS_Back"
        Me.btnS_Back.Size = New System.Drawing.Size(30, 22)
        Me.btnS_Back.TabIndex = 4
        Me.btnS_Back.Text = "<"
        '
        'tabPalletList
        '
        Me.tabPalletList.Controls.Add(Me.lvwP_Listview)
        Me.tabPalletList.Controls.Add(Me.btnP_Back)
        Me.tabPalletList.Location = New System.Drawing.Point(0, 0)
        Me.tabPalletList.Name = "tabPalletList"
        Me.tabPalletList.Size = New System.Drawing.Size(232, 242)
        Me.tabPalletList.Text = "Pallets"
        '
        'lvwP_Listview
        '
        Me.lvwP_Listview.Location = New System.Drawing.Point(3, 2)
        Me.lvwP_Listview.Name = "lvwP_Listview"
        Me.lvwP_Listview.Size = New System.Drawing.Size(222, 200)
        Me.lvwP_Listview.TabIndex = 0
        Me.lvwP_Listview.FullRowSelect = True
        Me.lvwP_Listview.View = System.Windows.Forms.View.Details
        '
        'btnP_Back
        '
        Me.btnP_Back.Location = New System.Drawing.Point(3, 204)
        Me.btnP_Back.Name = "btnP_Back"
        Me.btnP_Back.Size = New System.Drawing.Size(30, 22)
        Me.btnP_Back.TabIndex = 1
        Me.btnP_Back.Text = "<"
        '
        'frmStockAddDeleteRALVIMEX_WELTAVEX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.TabControl1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmStockAddDeleteRALVIMEX_WELTAVEX"
        Me.Text = "Stock Add/Delete"
        Me.TabControl1.ResumeLayout(False)
        Me.tabHeader.ResumeLayout(False)
        Me.tabTrx.ResumeLayout(False)
        Me.tabAddSerials.ResumeLayout(False)
        Me.tabCartonList.ResumeLayout(False)
        Me.tabSerialList.ResumeLayout(False)
        Me.tabPalletList.ResumeLayout(False)
        Me.PanelA.ResumeLayout(False)
        Me.PanelB.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
