Imports WMS_RF3_ClassLibrary.CommonLogic
Imports WMS_RF3_ControlLibrary
Imports WMS_RF3_ClassLibrary
Imports WMS_RF3_ClassLibrary.clsTrx_Picking

Partial Public Class frmPicking2
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.chkA4_Acknowledge.Size = New System.Drawing.Size(107, 20)
        Me.chkA4_Acknowledge.TabIndex = 137
        Me.chkA4_Acknowledge.Text = "Acknowledge"
        Me.txtA4_LineRemark.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(128, Byte))
        Me.txtA4_LineRemark.Location = New System.Drawing.Point(7, 20)
        Me.txtA4_LineRemark.Multiline = True
        Me.txtA4_LineRemark.Name = "txtA4_LineRemark"
        Me.txtA4_LineRemark.ReadOnly = True
        Me.txtA4_LineRemark.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtA4_LineRemark.Size = New System.Drawing.Size(227, 195)
        Me.txtA4_LineRemark.TabIndex = 131
        Me.btnA4_Trx.BackColor = System.Drawing.Color.Gold
        Me.btnA4_Trx.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA4_Trx.HelpCaption = Nothing
        Me.btnA4_Trx.HelpURL = Nothing
        Me.btnA4_Trx.Location = New System.Drawing.Point(66, 222)
        Me.btnA4_Trx.Name = "btnA4_Trx"
        Me.btnA4_Trx.Size = New System.Drawing.Size(15, 20)
        Me.btnA4_Trx.TabIndex = 130
        Me.btnA4_Trx.Text = "T"
        Me.btnA4_Details.BackColor = System.Drawing.Color.Gold
        Me.btnA4_Details.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA4_Details.HelpCaption = Nothing
        Me.btnA4_Details.HelpURL = Nothing
        Me.btnA4_Details.Location = New System.Drawing.Point(46, 222)
        Me.btnA4_Details.Name = "btnA4_Details"
        Me.btnA4_Details.Size = New System.Drawing.Size(15, 20)
        Me.btnA4_Details.TabIndex = 129
        Me.btnA4_Details.Text = "D"
        Me.btnA4_Header.BackColor = System.Drawing.Color.Gold
        Me.btnA4_Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA4_Header.HelpCaption = Nothing
        Me.btnA4_Header.HelpURL = Nothing
        Me.btnA4_Header.Location = New System.Drawing.Point(26, 222)
        Me.btnA4_Header.Name = "btnA4_Header"
        Me.btnA4_Header.Size = New System.Drawing.Size(15, 20)
        Me.btnA4_Header.TabIndex = 128
        Me.btnA4_Header.Text = "H"
        Me.btnA4_Back.BackColor = System.Drawing.Color.Gold
        Me.btnA4_Back.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnA4_Back.HelpCaption = Nothing
        Me.btnA4_Back.HelpURL = Nothing
        Me.btnA4_Back.Location = New System.Drawing.Point(6, 222)
        Me.btnA4_Back.Name = "btnA4_Back"
        Me.btnA4_Back.Size = New System.Drawing.Size(15, 20)
        Me.btnA4_Back.TabIndex = 127
        Me.btnA4_Back.Text = "<"
        Me.lblA4_LineRemark.HelpCaption = Nothing
        Me.lblA4_LineRemark.HelpURL = Nothing
        Me.lblA4_LineRemark.Location = New System.Drawing.Point(8, 3)
        Me.lblA4_LineRemark.Name = "lblA4_LineRemark"
        Me.lblA4_LineRemark.Size = New System.Drawing.Size(188, 21)
        Me.lblA4_LineRemark.Text = "Line Remark"
        Me.tabShipment1.Controls.Add(Me.txtS1_Supplier)
        Me.tabShipment1.Controls.Add(Me.lblS1_Supplier)
        Me.tabShipment1.Controls.Add(Me.txtS1_ContainerNo)
        Me.tabShipment1.Controls.Add(Me.lblS1_ContainerNo)
        Me.tabShipment1.Controls.Add(Me.txtS1_VesselNo)
        Me.tabShipment1.Controls.Add(Me.lblS1_VesselNo)
        Me.tabShipment1.Controls.Add(Me.txtS1_VehicleNo)
        Me.tabShipment1.Controls.Add(Me.lblS1_VehicleNo)
        Me.tabShipment1.Controls.Add(Me.txtS1_Trucker)
        Me.tabShipment1.Controls.Add(Me.lblS1_Trucker)
        Me.tabShipment1.Controls.Add(Me.txtS1_Carrier)
        Me.tabShipment1.Controls.Add(Me.lblS1_Carrier)
        Me.tabShipment1.Controls.Add(Me.txtS1_ShippingMode)
        Me.tabShipment1.Controls.Add(Me.lblS1_ShippingMode)
        Me.tabShipment1.Controls.Add(Me.txtS1_ETADate)
        Me.tabShipment1.Controls.Add(Me.lblS1_ETADate)
        Me.tabShipment1.Controls.Add(Me.txtS1_ShipmentNo)
        Me.tabShipment1.Controls.Add(Me.lblS1_ShipmentNo)
        Me.tabShipment1.Location = New System.Drawing.Point(0, 0)
        Me.tabShipment1.Name = "tabShipment1"
        Me.tabShipment1.Size = New System.Drawing.Size(232, 242)
        Me.tabShipment1.Text = "Shipment1"
        Me.txtS1_Supplier.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtS1_Supplier.EscCodeEnabled = False
        Me.txtS1_Supplier.HelpCaption = Nothing
        Me.txtS1_Supplier.HelpURL = Nothing
        Me.txtS1_Supplier.Location = New System.Drawing.Point(78, 218)
        Me.txtS1_Supplier.Name = "txtS1_Supplier"
        Me.txtS1_Supplier.Size = New System.Drawing.Size(150, 21)
        Me.txtS1_Supplier.TabIndex = 71
        Me.txtS1_Supplier.Tag_Validating = ""
        Me.lblS1_Supplier.HelpCaption = Nothing
        Me.lblS1_Supplier.HelpURL = Nothing
        Me.lblS1_Supplier.Location = New System.Drawing.Point(5, 218)
        Me.lblS1_Supplier.Name = "lblS1_Supplier"
        Me.lblS1_Supplier.Size = New System.Drawing.Size(75, 19)
        Me.lblS1_Supplier.Text = "Supplier"
        Me.txtS1_ContainerNo.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtS1_ContainerNo.EscCodeEnabled = False
        Me.txtS1_ContainerNo.HelpCaption = Nothing
        Me.txtS1_ContainerNo.HelpURL = Nothing
        Me.txtS1_ContainerNo.Location = New System.Drawing.Point(78, 191)
        Me.txtS1_ContainerNo.Name = "txtS1_ContainerNo"
        Me.txtS1_ContainerNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS1_ContainerNo.TabIndex = 70
        Me.txtS1_ContainerNo.Tag_Validating = ""
        Me.lblS1_ContainerNo.HelpCaption = Nothing
        Me.lblS1_ContainerNo.HelpURL = Nothing
        Me.lblS1_ContainerNo.Location = New System.Drawing.Point(5, 191)
        Me.lblS1_ContainerNo.Name = "lblS1_ContainerNo"
        Me.lblS1_ContainerNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS1_ContainerNo.Text = "Container #"
        Me.txtS1_VesselNo.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtS1_VesselNo.EscCodeEnabled = False
        Me.txtS1_VesselNo.HelpCaption = Nothing
        Me.txtS1_VesselNo.HelpURL = Nothing
        Me.txtS1_VesselNo.Location = New System.Drawing.Point(78, 164)
        Me.txtS1_VesselNo.Name = "txtS1_VesselNo"
        Me.txtS1_VesselNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS1_VesselNo.TabIndex = 69
        Me.txtS1_VesselNo.Tag_Validating = ""
        Me.lblS1_VesselNo.HelpCaption = Nothing
        Me.lblS1_VesselNo.HelpURL = Nothing
        Me.lblS1_VesselNo.Location = New System.Drawing.Point(5, 164)
        Me.lblS1_VesselNo.Name = "lblS1_VesselNo"
        Me.lblS1_VesselNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS1_VesselNo.Text = "Vessel #"
        Me.txtS1_VehicleNo.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtS1_VehicleNo.EscCodeEnabled = False
        Me.txtS1_VehicleNo.HelpCaption = Nothing
        Me.txtS1_VehicleNo.HelpURL = Nothing
        Me.txtS1_VehicleNo.Location = New System.Drawing.Point(78, 137)
        Me.txtS1_VehicleNo.Name = "txtS1_VehicleNo"
        Me.txtS1_VehicleNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS1_VehicleNo.TabIndex = 68
        Me.txtS1_VehicleNo.Tag_Validating = ""
        Me.lblS1_VehicleNo.HelpCaption = Nothing
        Me.lblS1_VehicleNo.HelpURL = Nothing
        Me.lblS1_VehicleNo.Location = New System.Drawing.Point(5, 137)
        Me.lblS1_VehicleNo.Name = "lblS1_VehicleNo"
        Me.lblS1_VehicleNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS1_VehicleNo.Text = "Vehicle #"
        Me.txtS1_Trucker.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtS1_Trucker.EscCodeEnabled = False
        Me.txtS1_Trucker.HelpCaption = Nothing
        Me.txtS1_Trucker.HelpURL = Nothing
        Me.txtS1_Trucker.Location = New System.Drawing.Point(78, 110)
        Me.txtS1_Trucker.Name = "txtS1_Trucker"
        Me.txtS1_Trucker.Size = New System.Drawing.Size(150, 21)
        Me.txtS1_Trucker.TabIndex = 67
        Me.txtS1_Trucker.Tag_Validating = ""
        Me.lblS1_Trucker.HelpCaption = Nothing
        Me.lblS1_Trucker.HelpURL = Nothing
        Me.lblS1_Trucker.Location = New System.Drawing.Point(5, 110)
        Me.lblS1_Trucker.Name = "lblS1_Trucker"
        Me.lblS1_Trucker.Size = New System.Drawing.Size(75, 19)
        Me.lblS1_Trucker.Text = "Trucker"
        Me.txtS1_Carrier.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtS1_Carrier.EscCodeEnabled = False
        Me.txtS1_Carrier.HelpCaption = Nothing
        Me.txtS1_Carrier.HelpURL = Nothing
        Me.txtS1_Carrier.Location = New System.Drawing.Point(78, 86)
        Me.txtS1_Carrier.Name = "txtS1_Carrier"
        Me.txtS1_Carrier.Size = New System.Drawing.Size(150, 21)
        Me.txtS1_Carrier.TabIndex = 66
        Me.txtS1_Carrier.Tag_Validating = ""
        Me.lblS1_Carrier.HelpCaption = Nothing
        Me.lblS1_Carrier.HelpURL = Nothing
        Me.lblS1_Carrier.Location = New System.Drawing.Point(5, 86)
        Me.lblS1_Carrier.Name = "lblS1_Carrier"
        Me.lblS1_Carrier.Size = New System.Drawing.Size(75, 19)
        Me.lblS1_Carrier.Text = "Carrier"
        Me.txtS1_ShippingMode.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtS1_ShippingMode.EscCodeEnabled = False
        Me.txtS1_ShippingMode.HelpCaption = Nothing
        Me.txtS1_ShippingMode.HelpURL = Nothing
        Me.txtS1_ShippingMode.Location = New System.Drawing.Point(78, 59)
        Me.txtS1_ShippingMode.Name = "txtS1_ShippingMode"
        Me.txtS1_ShippingMode.Size = New System.Drawing.Size(150, 21)
        Me.txtS1_ShippingMode.TabIndex = 65
        Me.txtS1_ShippingMode.Tag_Validating = ""
        Me.lblS1_ShippingMode.HelpCaption = Nothing
        Me.lblS1_ShippingMode.HelpURL = Nothing
        Me.lblS1_ShippingMode.Location = New System.Drawing.Point(5, 59)
        Me.lblS1_ShippingMode.Name = "lblS1_ShippingMode"
        Me.lblS1_ShippingMode.Size = New System.Drawing.Size(75, 19)
        Me.lblS1_ShippingMode.Text = "Ship Mode"
        Me.txtS1_ETADate.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtS1_ETADate.EscCodeEnabled = False
        Me.txtS1_ETADate.HelpCaption = Nothing
        Me.txtS1_ETADate.HelpURL = Nothing
        Me.txtS1_ETADate.Location = New System.Drawing.Point(78, 32)
        Me.txtS1_ETADate.Name = "txtS1_ETADate"
        Me.txtS1_ETADate.Size = New System.Drawing.Size(150, 21)
        Me.txtS1_ETADate.TabIndex = 64
        Me.txtS1_ETADate.Tag_Validating = ""
        Me.lblS1_ETADate.HelpCaption = Nothing
        Me.lblS1_ETADate.HelpURL = Nothing
        Me.lblS1_ETADate.Location = New System.Drawing.Point(5, 32)
        Me.lblS1_ETADate.Name = "lblS1_ETADate"
        Me.lblS1_ETADate.Size = New System.Drawing.Size(75, 19)
        Me.lblS1_ETADate.Text = "ETA"
        Me.txtS1_ShipmentNo.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtS1_ShipmentNo.EscCodeEnabled = False
        Me.txtS1_ShipmentNo.HelpCaption = Nothing
        Me.txtS1_ShipmentNo.HelpURL = Nothing
        Me.txtS1_ShipmentNo.Location = New System.Drawing.Point(78, 5)
        Me.txtS1_ShipmentNo.Name = "txtS1_ShipmentNo"
        Me.txtS1_ShipmentNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS1_ShipmentNo.TabIndex = 63
        Me.txtS1_ShipmentNo.Tag_Validating = ""
        Me.lblS1_ShipmentNo.HelpCaption = Nothing
        Me.lblS1_ShipmentNo.HelpURL = Nothing
        Me.lblS1_ShipmentNo.Location = New System.Drawing.Point(5, 5)
        Me.lblS1_ShipmentNo.Name = "lblS1_ShipmentNo"
        Me.lblS1_ShipmentNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS1_ShipmentNo.Text = "Shipment #"
        Me.tabShipment2.Controls.Add(Me.txtS2_SODespatchStation)
        Me.tabShipment2.Controls.Add(Me.lblS2_RcCheckinStation)
        Me.tabShipment2.Controls.Add(Me.txtS2_SOWarehouse)
        Me.tabShipment2.Controls.Add(Me.lblS2_RcWarehouse)
        Me.tabShipment2.Controls.Add(Me.txtS2_BOLNo)
        Me.tabShipment2.Controls.Add(Me.lblS2_BOLNo)
        Me.tabShipment2.Controls.Add(Me.txtS2_HAWBNo)
        Me.tabShipment2.Controls.Add(Me.lblS2_HAWBNo)
        Me.tabShipment2.Controls.Add(Me.txtS2_AWBNo)
        Me.tabShipment2.Controls.Add(Me.lblS2_AWBNo)
        Me.tabShipment2.Location = New System.Drawing.Point(0, 0)
        Me.tabShipment2.Name = "tabShipment2"
        Me.tabShipment2.Size = New System.Drawing.Size(232, 242)
        Me.tabShipment2.Text = "Shipment2"
        Me.txtS2_SODespatchStation.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtS2_SODespatchStation.EscCodeEnabled = False
        Me.txtS2_SODespatchStation.HelpCaption = Nothing
        Me.txtS2_SODespatchStation.HelpURL = Nothing
        Me.txtS2_SODespatchStation.Location = New System.Drawing.Point(79, 108)
        Me.txtS2_SODespatchStation.Name = "txtS2_SODespatchStation"
        Me.txtS2_SODespatchStation.Size = New System.Drawing.Size(150, 21)
        Me.txtS2_SODespatchStation.TabIndex = 61
        Me.txtS2_SODespatchStation.Tag_Validating = ""
        Me.lblS2_RcCheckinStation.HelpCaption = Nothing
        Me.lblS2_RcCheckinStation.HelpURL = Nothing
        Me.lblS2_RcCheckinStation.Location = New System.Drawing.Point(6, 108)
        Me.lblS2_RcCheckinStation.Name = "lblS2_RcCheckinStation"
        Me.lblS2_RcCheckinStation.Size = New System.Drawing.Size(75, 19)
        Me.lblS2_RcCheckinStation.Text = "Dsp Station"
        Me.txtS2_SOWarehouse.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtS2_SOWarehouse.EscCodeEnabled = False
        Me.txtS2_SOWarehouse.HelpCaption = Nothing
        Me.txtS2_SOWarehouse.HelpURL = Nothing
        Me.txtS2_SOWarehouse.Location = New System.Drawing.Point(79, 84)
        Me.txtS2_SOWarehouse.Name = "txtS2_SOWarehouse"
        Me.txtS2_SOWarehouse.Size = New System.Drawing.Size(150, 21)
        Me.txtS2_SOWarehouse.TabIndex = 60
        Me.txtS2_SOWarehouse.Tag_Validating = ""
        Me.lblS2_RcWarehouse.HelpCaption = Nothing
        Me.lblS2_RcWarehouse.HelpURL = Nothing
        Me.lblS2_RcWarehouse.Location = New System.Drawing.Point(6, 84)
        Me.lblS2_RcWarehouse.Name = "lblS2_RcWarehouse"
        Me.lblS2_RcWarehouse.Size = New System.Drawing.Size(75, 19)
        Me.lblS2_RcWarehouse.Text = "Dsp Whse"
        Me.txtS2_BOLNo.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtS2_BOLNo.EscCodeEnabled = False
        Me.txtS2_BOLNo.HelpCaption = Nothing
        Me.txtS2_BOLNo.HelpURL = Nothing
        Me.txtS2_BOLNo.Location = New System.Drawing.Point(79, 57)
        Me.txtS2_BOLNo.Name = "txtS2_BOLNo"
        Me.txtS2_BOLNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS2_BOLNo.TabIndex = 59
        Me.txtS2_BOLNo.Tag_Validating = ""
        Me.lblS2_BOLNo.HelpCaption = Nothing
        Me.lblS2_BOLNo.HelpURL = Nothing
        Me.lblS2_BOLNo.Location = New System.Drawing.Point(6, 57)
        Me.lblS2_BOLNo.Name = "lblS2_BOLNo"
        Me.lblS2_BOLNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS2_BOLNo.Text = "BOL #"
        Me.txtS2_HAWBNo.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtS2_HAWBNo.EscCodeEnabled = False
        Me.txtS2_HAWBNo.HelpCaption = Nothing
        Me.txtS2_HAWBNo.HelpURL = Nothing
        Me.txtS2_HAWBNo.Location = New System.Drawing.Point(79, 30)
        Me.txtS2_HAWBNo.Name = "txtS2_HAWBNo"
        Me.txtS2_HAWBNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS2_HAWBNo.TabIndex = 58
        Me.txtS2_HAWBNo.Tag_Validating = ""
        Me.lblS2_HAWBNo.HelpCaption = Nothing
        Me.lblS2_HAWBNo.HelpURL = Nothing
        Me.lblS2_HAWBNo.Location = New System.Drawing.Point(6, 30)
        Me.lblS2_HAWBNo.Name = "lblS2_HAWBNo"
        Me.lblS2_HAWBNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS2_HAWBNo.Text = "HAWB #"
        Me.txtS2_AWBNo.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtS2_AWBNo.EscCodeEnabled = False
        Me.txtS2_AWBNo.HelpCaption = Nothing
        Me.txtS2_AWBNo.HelpURL = Nothing
        Me.txtS2_AWBNo.Location = New System.Drawing.Point(79, 3)
        Me.txtS2_AWBNo.Name = "txtS2_AWBNo"
        Me.txtS2_AWBNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS2_AWBNo.TabIndex = 57
        Me.txtS2_AWBNo.Tag_Validating = ""
        Me.lblS2_AWBNo.HelpCaption = Nothing
        Me.lblS2_AWBNo.HelpURL = Nothing
        Me.lblS2_AWBNo.Location = New System.Drawing.Point(6, 3)
        Me.lblS2_AWBNo.Name = "lblS2_AWBNo"
        Me.lblS2_AWBNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS2_AWBNo.Text = "AWB #"
        Me.tabHistory.Controls.Add(Me.lblTH_UOM)
        Me.tabHistory.Controls.Add(Me.Label3)
        Me.tabHistory.Controls.Add(Me.Label4)
        Me.tabHistory.Controls.Add(Me.Label6)
        Me.tabHistory.Controls.Add(Me.txtTH_WONo)
        Me.tabHistory.Controls.Add(Me.txtTH_Qty)
        Me.tabHistory.Controls.Add(Me.txtTH_ItemNo)
        Me.tabHistory.Controls.Add(Me.txtTH_SCPNo)
        Me.tabHistory.Controls.Add(Me.lblTH_SCPType)
        Me.tabHistory.Controls.Add(Me.lvwTH_Listview)
        Me.tabHistory.Location = New System.Drawing.Point(0, 0)
        Me.tabHistory.Name = "tabHistory"
        Me.tabHistory.Size = New System.Drawing.Size(232, 242)
        Me.tabHistory.Text = "History"
        Me.lblTH_UOM.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.lblTH_UOM.HelpCaption = Nothing
        Me.lblTH_UOM.HelpURL = Nothing
        Me.lblTH_UOM.Location = New System.Drawing.Point(161, 196)
        Me.lblTH_UOM.Name = "lblTH_UOM"
        Me.lblTH_UOM.Size = New System.Drawing.Size(64, 21)
        Me.lblTH_UOM.Text = "uom"
        Me.Label3.HelpCaption = Nothing
        Me.Label3.HelpURL = Nothing
        Me.Label3.Location = New System.Drawing.Point(8, 147)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 21)
        Me.Label3.Text = "WO #"
        Me.Label4.HelpCaption = Nothing
        Me.Label4.HelpURL = Nothing
        Me.Label4.Location = New System.Drawing.Point(8, 196)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 21)
        Me.Label4.Text = "Qty"
        Me.Label6.HelpCaption = Nothing
        Me.Label6.HelpURL = Nothing
        Me.Label6.Location = New System.Drawing.Point(7, 171)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 21)
        Me.Label6.Text = "Item"
        Me.txtTH_WONo.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtTH_WONo.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(128, Byte))
        Me.txtTH_WONo.EscCodeEnabled = False
        Me.txtTH_WONo.HelpCaption = Nothing
        Me.txtTH_WONo.HelpURL = Nothing
        Me.txtTH_WONo.Location = New System.Drawing.Point(66, 147)
        Me.txtTH_WONo.Name = "txtTH_WONo"
        Me.txtTH_WONo.ReadOnly = True
        Me.txtTH_WONo.Size = New System.Drawing.Size(159, 21)
        Me.txtTH_WONo.TabIndex = 45
        Me.txtTH_WONo.Tag_Validating = ""
        Me.txtTH_Qty.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtTH_Qty.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(128, Byte))
        Me.txtTH_Qty.EscCodeEnabled = False
        Me.txtTH_Qty.HelpCaption = Nothing
        Me.txtTH_Qty.HelpURL = Nothing
        Me.txtTH_Qty.Location = New System.Drawing.Point(66, 196)
        Me.txtTH_Qty.Name = "txtTH_Qty"
        Me.txtTH_Qty.ReadOnly = True
        Me.txtTH_Qty.Size = New System.Drawing.Size(89, 21)
        Me.txtTH_Qty.TabIndex = 44
        Me.txtTH_Qty.Tag_Validating = ""
        Me.txtTH_ItemNo.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtTH_ItemNo.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(128, Byte))
        Me.txtTH_ItemNo.EscCodeEnabled = False
        Me.txtTH_ItemNo.HelpCaption = Nothing
        Me.txtTH_ItemNo.HelpURL = Nothing
        Me.txtTH_ItemNo.Location = New System.Drawing.Point(66, 171)
        Me.txtTH_ItemNo.Name = "txtTH_ItemNo"
        Me.txtTH_ItemNo.ReadOnly = True
        Me.txtTH_ItemNo.Size = New System.Drawing.Size(159, 21)
        Me.txtTH_ItemNo.TabIndex = 43
        Me.txtTH_ItemNo.Tag_Validating = ""
        Me.txtTH_SCPNo.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtTH_SCPNo.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(128, Byte))
        Me.txtTH_SCPNo.EscCodeEnabled = False
        Me.txtTH_SCPNo.HelpCaption = Nothing
        Me.txtTH_SCPNo.HelpURL = Nothing
        Me.txtTH_SCPNo.Location = New System.Drawing.Point(66, 220)
        Me.txtTH_SCPNo.Name = "txtTH_SCPNo"
        Me.txtTH_SCPNo.ReadOnly = True
        Me.txtTH_SCPNo.Size = New System.Drawing.Size(159, 21)
        Me.txtTH_SCPNo.TabIndex = 42
        Me.txtTH_SCPNo.Tag_Validating = ""
        Me.lblTH_SCPType.HelpCaption = Nothing
        Me.lblTH_SCPType.HelpURL = Nothing
        Me.lblTH_SCPType.Location = New System.Drawing.Point(7, 220)
        Me.lblTH_SCPType.Name = "lblTH_SCPType"
        Me.lblTH_SCPType.Size = New System.Drawing.Size(53, 21)
        Me.lblTH_SCPType.Text = "S/C/P #"
        Me.lvwTH_Listview.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.lvwTH_Listview.FullRowSelect = True
        Me.lvwTH_Listview.Location = New System.Drawing.Point(0, 3)
        Me.lvwTH_Listview.Name = "lvwTH_Listview"
        Me.lvwTH_Listview.Size = New System.Drawing.Size(232, 138)
        Me.lvwTH_Listview.TabIndex = 41
        Me.lvwTH_Listview.View = System.Windows.Forms.View.Details
        Me.tabTrxSKU.Controls.Add(Me.Panel_TSK)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_Attr)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_Details)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_Header)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_Back)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_Clear)
        Me.tabTrxSKU.Controls.Add(Me.Panel2)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_ViewPallet)
        Me.tabTrxSKU.Controls.Add(Me.cboTSK_PackPalletNo)
        Me.tabTrxSKU.Controls.Add(Me.btnTSK_NewPallet)
        Me.tabTrxSKU.Location = New System.Drawing.Point(0, 0)
        Me.tabTrxSKU.Name = "tabTrxSKU"
        Me.tabTrxSKU.Size = New System.Drawing.Size(232, 242)
        Me.tabTrxSKU.Text = "Trx (SKU)"
        Me.Panel_TSK.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(192, Byte))
        Me.Panel_TSK.Controls.Add(Me.txtTSK_ScanQtyTotal)
        Me.Panel_TSK.Controls.Add(Me.CsLabel36)
        Me.Panel_TSK.Controls.Add(Me.cboTSK_ActionMode)
        Me.Panel_TSK.Controls.Add(Me.lvwTSK_Listview)
        Me.Panel_TSK.Controls.Add(Me.txtTSK_SkuNo)
        Me.Panel_TSK.Controls.Add(Me.CsLabel37)
        Me.Panel_TSK.Location = New System.Drawing.Point(0, 89)
        Me.Panel_TSK.Name = "Panel_TSK"
        Me.Panel_TSK.Size = New System.Drawing.Size(240, 130)
        Me.txtTSK_ScanQtyTotal.AllowNegative = False
        Me.txtTSK_ScanQtyTotal.AllowSpace = False
        Me.txtTSK_ScanQtyTotal.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(128, Byte))
        Me.txtTSK_ScanQtyTotal.ClearIfInvalid = True
        Me.txtTSK_ScanQtyTotal.EscCodeEnabled = False
        Me.txtTSK_ScanQtyTotal.HelpCaption = Nothing
        Me.txtTSK_ScanQtyTotal.HelpURL = Nothing
        Me.txtTSK_ScanQtyTotal.Location = New System.Drawing.Point(186, 105)
        Me.txtTSK_ScanQtyTotal.Name = "txtTSK_ScanQtyTotal"
        Me.txtTSK_ScanQtyTotal.ReadOnly = True
        Me.txtTSK_ScanQtyTotal.ShowInvalidNumbersInRed = True
        Me.txtTSK_ScanQtyTotal.ShowInvalidNumericErrorMessage = True
        Me.txtTSK_ScanQtyTotal.ShowNegativeNumbersInRead = True
        Me.txtTSK_ScanQtyTotal.Size = New System.Drawing.Size(47, 21)
        Me.txtTSK_ScanQtyTotal.TabIndex = 189
        Me.txtTSK_ScanQtyTotal.Tag_Validating = ""
        Me.CsLabel36.HelpCaption = Nothing
        Me.CsLabel36.HelpURL = Nothing
        Me.CsLabel36.Location = New System.Drawing.Point(115, 105)
        Me.CsLabel36.Name = "CsLabel36"
        Me.CsLabel36.Size = New System.Drawing.Size(42, 14)
        Me.CsLabel36.Text = "Total"
        Me.cboTSK_ActionMode.BackColor = System.Drawing.Color.Red
        Me.cboTSK_ActionMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTSK_ActionMode.EscCodeEnabled = False
        Me.cboTSK_ActionMode.ForeColor = System.Drawing.Color.White
        Me.cboTSK_ActionMode.HelpCaption = Nothing
        Me.cboTSK_ActionMode.HelpURL = Nothing
        Me.cboTSK_ActionMode.Items.Add("Add Item")
        Me.cboTSK_ActionMode.Items.Add("Remove Item")
        Me.cboTSK_ActionMode.Location = New System.Drawing.Point(3, 105)
        Me.cboTSK_ActionMode.Name = "cboTSK_ActionMode"
        Me.cboTSK_ActionMode.Size = New System.Drawing.Size(100, 22)
        Me.cboTSK_ActionMode.TabIndex = 186
        Me.cboTSK_ActionMode.Tag_Validating = ""
        Me.lvwTSK_Listview.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lvwTSK_Listview.Location = New System.Drawing.Point(3, 24)
        Me.lvwTSK_Listview.Name = "lvwTSK_Listview"
        Me.lvwTSK_Listview.Size = New System.Drawing.Size(230, 79)
        Me.lvwTSK_Listview.TabIndex = 185
        Me.lvwTSK_Listview.View = System.Windows.Forms.View.Details
        Me.txtTSK_SkuNo.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.txtTSK_SkuNo.EscCodeEnabled = False
        Me.txtTSK_SkuNo.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtTSK_SkuNo.HelpCaption = Nothing
        Me.txtTSK_SkuNo.HelpURL = Nothing
        Me.txtTSK_SkuNo.Location = New System.Drawing.Point(59, 3)
        Me.txtTSK_SkuNo.Name = "txtTSK_SkuNo"
        Me.txtTSK_SkuNo.Size = New System.Drawing.Size(173, 19)
        Me.txtTSK_SkuNo.TabIndex = 182
        Me.txtTSK_SkuNo.Tag_Validating = ""
        Me.CsLabel37.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.CsLabel37.HelpCaption = Nothing
        Me.CsLabel37.HelpURL = Nothing
        Me.CsLabel37.Location = New System.Drawing.Point(6, 3)
        Me.CsLabel37.Name = "CsLabel37"
        Me.CsLabel37.Size = New System.Drawing.Size(68, 21)
        Me.CsLabel37.Text = "SKU #"
        Me.btnTSK_Attr.BackColor = System.Drawing.Color.Gold
        Me.btnTSK_Attr.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTSK_Attr.HelpCaption = Nothing
        Me.btnTSK_Attr.HelpURL = Nothing
        Me.btnTSK_Attr.Location = New System.Drawing.Point(66, 222)
        Me.btnTSK_Attr.Name = "btnTSK_Attr"
        Me.btnTSK_Attr.Size = New System.Drawing.Size(15, 20)
        Me.btnTSK_Attr.TabIndex = 153
        Me.btnTSK_Attr.Text = "A"
        Me.btnTSK_Details.BackColor = System.Drawing.Color.Gold
        Me.btnTSK_Details.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTSK_Details.HelpCaption = Nothing
        Me.btnTSK_Details.HelpURL = Nothing
        Me.btnTSK_Details.Location = New System.Drawing.Point(46, 222)
        Me.btnTSK_Details.Name = "btnTSK_Details"
        Me.btnTSK_Details.Size = New System.Drawing.Size(15, 20)
        Me.btnTSK_Details.TabIndex = 152
        Me.btnTSK_Details.Text = "D"
        Me.btnTSK_Header.BackColor = System.Drawing.Color.Gold
        Me.btnTSK_Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTSK_Header.HelpCaption = Nothing
        Me.btnTSK_Header.HelpURL = Nothing
        Me.btnTSK_Header.Location = New System.Drawing.Point(26, 222)
        Me.btnTSK_Header.Name = "btnTSK_Header"
        Me.btnTSK_Header.Size = New System.Drawing.Size(15, 20)
        Me.btnTSK_Header.TabIndex = 151
        Me.btnTSK_Header.Text = "H"
        Me.btnTSK_Back.BackColor = System.Drawing.Color.Gold
        Me.btnTSK_Back.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTSK_Back.HelpCaption = Nothing
        Me.btnTSK_Back.HelpURL = Nothing
        Me.btnTSK_Back.Location = New System.Drawing.Point(6, 222)
        Me.btnTSK_Back.Name = "btnTSK_Back"
        Me.btnTSK_Back.Size = New System.Drawing.Size(15, 20)
        Me.btnTSK_Back.TabIndex = 150
        Me.btnTSK_Back.Text = "<"
        Me.btnTSK_Clear.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.btnTSK_Clear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.btnTSK_Clear.HelpCaption = Nothing
        Me.btnTSK_Clear.HelpURL = Nothing
        Me.btnTSK_Clear.Location = New System.Drawing.Point(107, 222)
        Me.btnTSK_Clear.Name = "btnTSK_Clear"
        Me.btnTSK_Clear.Size = New System.Drawing.Size(44, 20)
        Me.btnTSK_Clear.TabIndex = 149
        Me.btnTSK_Clear.Text = "Clear"
        Me.Panel2.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(192, Byte))
        Me.Panel2.Controls.Add(Me.btnTSK_AbortScan)
        Me.Panel2.Controls.Add(Me.btnTSK_StartScan)
        Me.Panel2.Controls.Add(Me.btnTSK_PostTrx)
        Me.Panel2.Controls.Add(Me.btnTSK_PalletFrom)
        Me.Panel2.Controls.Add(Me.txtTSK_WOZoneFrom)
        Me.Panel2.Controls.Add(Me.txtTSK_PalletNo)
        Me.Panel2.Controls.Add(Me.btnTSK_Location)
        Me.Panel2.Controls.Add(Me.txtTSK_Location)
        Me.Panel2.Location = New System.Drawing.Point(0, 25)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(232, 64)
        Me.btnTSK_AbortScan.BackColor = System.Drawing.Color.Lime
    End Sub

#End Region

End Class
