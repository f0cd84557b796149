Partial Public Class frmPicking
    Inherits WMS_RF3_ControlLibrary.CSForm

#Region " DESIGNER "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'txtSD_UDF8
        '
        Me.txtSD_UDF8.Location = New System.Drawing.Point(55, 173)
        Me.txtSD_UDF8.Name = "txtSD_UDF8"
        Me.txtSD_UDF8.ReadOnly = True
        Me.txtSD_UDF8.Size = New System.Drawing.Size(170, 21)
        Me.txtSD_UDF8.TabIndex = 146
        Me.txtSD_UDF8.Tag_Validating = ""
        '
        'txtSD_UDF7
        '
        Me.txtSD_UDF7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSD_UDF7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSD_UDF7.EscCodeEnabled = False
        Me.txtSD_UDF7.HelpCaption = Nothing
        Me.txtSD_UDF7.HelpURL = Nothing
        Me.txtSD_UDF7.Location = New System.Drawing.Point(55, 149)
        Me.txtSD_UDF7.Name = "txtSD_UDF7"
        Me.txtSD_UDF7.ReadOnly = True
        Me.txtSD_UDF7.Size = New System.Drawing.Size(170, 21)
        Me.txtSD_UDF7.TabIndex = 145
        Me.txtSD_UDF7.Tag_Validating = ""
        '
        'txtSD_UDF6
        '
        Me.txtSD_UDF6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSD_UDF6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSD_UDF6.EscCodeEnabled = False
        Me.txtSD_UDF6.HelpCaption = Nothing
        Me.txtSD_UDF6.HelpURL = Nothing
        Me.txtSD_UDF6.Location = New System.Drawing.Point(55, 125)
        Me.txtSD_UDF6.Name = "txtSD_UDF6"
        Me.txtSD_UDF6.ReadOnly = True
        Me.txtSD_UDF6.Size = New System.Drawing.Size(170, 21)
        Me.txtSD_UDF6.TabIndex = 144
        Me.txtSD_UDF6.Tag_Validating = ""
        '
        'txtSD_UDF5
        '
        Me.txtSD_UDF5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSD_UDF5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSD_UDF5.EscCodeEnabled = False
        Me.txtSD_UDF5.HelpCaption = Nothing
        Me.txtSD_UDF5.HelpURL = Nothing
        Me.txtSD_UDF5.Location = New System.Drawing.Point(55, 101)
        Me.txtSD_UDF5.Name = "txtSD_UDF5"
        Me.txtSD_UDF5.ReadOnly = True
        Me.txtSD_UDF5.Size = New System.Drawing.Size(170, 21)
        Me.txtSD_UDF5.TabIndex = 143
        Me.txtSD_UDF5.Tag_Validating = ""
        '
        'txtSD_UDF4
        '
        Me.txtSD_UDF4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSD_UDF4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSD_UDF4.EscCodeEnabled = False
        Me.txtSD_UDF4.HelpCaption = Nothing
        Me.txtSD_UDF4.HelpURL = Nothing
        Me.txtSD_UDF4.Location = New System.Drawing.Point(55, 77)
        Me.txtSD_UDF4.Name = "txtSD_UDF4"
        Me.txtSD_UDF4.ReadOnly = True
        Me.txtSD_UDF4.Size = New System.Drawing.Size(170, 21)
        Me.txtSD_UDF4.TabIndex = 142
        Me.txtSD_UDF4.Tag_Validating = ""
        '
        'txtSD_UDF3
        '
        Me.txtSD_UDF3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSD_UDF3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSD_UDF3.EscCodeEnabled = False
        Me.txtSD_UDF3.HelpCaption = Nothing
        Me.txtSD_UDF3.HelpURL = Nothing
        Me.txtSD_UDF3.Location = New System.Drawing.Point(55, 53)
        Me.txtSD_UDF3.Name = "txtSD_UDF3"
        Me.txtSD_UDF3.ReadOnly = True
        Me.txtSD_UDF3.Size = New System.Drawing.Size(170, 21)
        Me.txtSD_UDF3.TabIndex = 141
        Me.txtSD_UDF3.Tag_Validating = ""
        '
        'txtSD_UDF2
        '
        Me.txtSD_UDF2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSD_UDF2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSD_UDF2.EscCodeEnabled = False
        Me.txtSD_UDF2.HelpCaption = Nothing
        Me.txtSD_UDF2.HelpURL = Nothing
        Me.txtSD_UDF2.Location = New System.Drawing.Point(55, 29)
        Me.txtSD_UDF2.Name = "txtSD_UDF2"
        Me.txtSD_UDF2.ReadOnly = True
        Me.txtSD_UDF2.Size = New System.Drawing.Size(170, 21)
        Me.txtSD_UDF2.TabIndex = 140
        Me.txtSD_UDF2.Tag_Validating = ""
        '
        'txtSD_UDF1
        '
        Me.txtSD_UDF1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSD_UDF1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSD_UDF1.EscCodeEnabled = False
        Me.txtSD_UDF1.HelpCaption = Nothing
        Me.txtSD_UDF1.HelpURL = Nothing
        Me.txtSD_UDF1.Location = New System.Drawing.Point(55, 5)
        Me.txtSD_UDF1.Name = "txtSD_UDF1"
        Me.txtSD_UDF1.ReadOnly = True
        Me.txtSD_UDF1.Size = New System.Drawing.Size(170, 21)
        Me.txtSD_UDF1.TabIndex = 139
        Me.txtSD_UDF1.Tag_Validating = ""
        '
        'CsLabel51
        '
        Me.CsLabel51.HelpCaption = Nothing
        Me.CsLabel51.HelpURL = Nothing
        Me.CsLabel51.Location = New System.Drawing.Point(3, 220)
        Me.CsLabel51.Name = "CsLabel51"
        Me.CsLabel51.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel51.Text = "UDF 10"
        '
        'CsLabel52
        '
        Me.CsLabel52.HelpCaption = Nothing
        Me.CsLabel52.HelpURL = Nothing
        Me.CsLabel52.Location = New System.Drawing.Point(3, 196)
        Me.CsLabel52.Name = "CsLabel52"
        Me.CsLabel52.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel52.Text = "UDF 9"
        '
        'CsLabel53
        '
        Me.CsLabel53.HelpCaption = Nothing
        Me.CsLabel53.HelpURL = Nothing
        Me.CsLabel53.Location = New System.Drawing.Point(3, 172)
        Me.CsLabel53.Name = "CsLabel53"
        Me.CsLabel53.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel53.Text = "UDF 8"
        '
        'CsLabel54
        '
        Me.CsLabel54.HelpCaption = Nothing
        Me.CsLabel54.HelpURL = Nothing
        Me.CsLabel54.Location = New System.Drawing.Point(3, 148)
        Me.CsLabel54.Name = "CsLabel54"
        Me.CsLabel54.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel54.Text = "UDF 7"
        '
        'CsLabel55
        '
        Me.CsLabel55.HelpCaption = Nothing
        Me.CsLabel55.HelpURL = Nothing
        Me.CsLabel55.Location = New System.Drawing.Point(3, 124)
        Me.CsLabel55.Name = "CsLabel55"
        Me.CsLabel55.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel55.Text = "UDF 6"
        '
        'CsLabel56
        '
        Me.CsLabel56.HelpCaption = Nothing
        Me.CsLabel56.HelpURL = Nothing
        Me.CsLabel56.Location = New System.Drawing.Point(3, 100)
        Me.CsLabel56.Name = "CsLabel56"
        Me.CsLabel56.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel56.Text = "UDF 5"
        '
        'CsLabel57
        '
        Me.CsLabel57.HelpCaption = Nothing
        Me.CsLabel57.HelpURL = Nothing
        Me.CsLabel57.Location = New System.Drawing.Point(3, 76)
        Me.CsLabel57.Name = "CsLabel57"
        Me.CsLabel57.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel57.Text = "UDF 4"
        '
        'CsLabel58
        '
        Me.CsLabel58.HelpCaption = Nothing
        Me.CsLabel58.HelpURL = Nothing
        Me.CsLabel58.Location = New System.Drawing.Point(3, 52)
        Me.CsLabel58.Name = "CsLabel58"
        Me.CsLabel58.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel58.Text = "UDF 3"
        '
        'CsLabel59
        '
        Me.CsLabel59.HelpCaption = Nothing
        Me.CsLabel59.HelpURL = Nothing
        Me.CsLabel59.Location = New System.Drawing.Point(3, 28)
        Me.CsLabel59.Name = "CsLabel59"
        Me.CsLabel59.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel59.Text = "UDF 2"
        '
        'CsLabel60
        '
        Me.CsLabel60.HelpCaption = Nothing
        Me.CsLabel60.HelpURL = Nothing
        Me.CsLabel60.Location = New System.Drawing.Point(3, 4)
        Me.CsLabel60.Name = "CsLabel60"
        Me.CsLabel60.Size = New System.Drawing.Size(59, 21)
        Me.CsLabel60.Text = "UDF 1"
        '
        'tabShipment1
        '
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
        '
        'txtS1_Supplier
        '
        Me.txtS1_Supplier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS1_Supplier.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtS1_Supplier.EscCodeEnabled = False
        Me.txtS1_Supplier.HelpCaption = Nothing
        Me.txtS1_Supplier.HelpURL = Nothing
        Me.txtS1_Supplier.Location = New System.Drawing.Point(78, 218)
        Me.txtS1_Supplier.Name = "txtS1_Supplier"
        Me.txtS1_Supplier.ReadOnly = True
        Me.txtS1_Supplier.Size = New System.Drawing.Size(150, 21)
        Me.txtS1_Supplier.TabIndex = 71
        Me.txtS1_Supplier.Tag_Validating = ""
        '
        'lblS1_Supplier
        '
        Me.lblS1_Supplier.HelpCaption = Nothing
        Me.lblS1_Supplier.HelpURL = Nothing
        Me.lblS1_Supplier.Location = New System.Drawing.Point(5, 218)
        Me.lblS1_Supplier.Name = "lblS1_Supplier"
        Me.lblS1_Supplier.Size = New System.Drawing.Size(75, 19)
        Me.lblS1_Supplier.Text = "Supplier"
        '
        'txtS1_ContainerNo
        '
        Me.txtS1_ContainerNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS1_ContainerNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtS1_ContainerNo.EscCodeEnabled = False
        Me.txtS1_ContainerNo.HelpCaption = Nothing
        Me.txtS1_ContainerNo.HelpURL = Nothing
        Me.txtS1_ContainerNo.Location = New System.Drawing.Point(78, 191)
        Me.txtS1_ContainerNo.Name = "txtS1_ContainerNo"
        Me.txtS1_ContainerNo.ReadOnly = True
        Me.txtS1_ContainerNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS1_ContainerNo.TabIndex = 70
        Me.txtS1_ContainerNo.Tag_Validating = ""
        '
        'lblS1_ContainerNo
        '
        Me.lblS1_ContainerNo.HelpCaption = Nothing
        Me.lblS1_ContainerNo.HelpURL = Nothing
        Me.lblS1_ContainerNo.Location = New System.Drawing.Point(5, 191)
        Me.lblS1_ContainerNo.Name = "lblS1_ContainerNo"
        Me.lblS1_ContainerNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS1_ContainerNo.Text = "Container #"
        '
        'txtS1_VesselNo
        '
        Me.txtS1_VesselNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS1_VesselNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtS1_VesselNo.EscCodeEnabled = False
        Me.txtS1_VesselNo.HelpCaption = Nothing
        Me.txtS1_VesselNo.HelpURL = Nothing
        Me.txtS1_VesselNo.Location = New System.Drawing.Point(78, 164)
        Me.txtS1_VesselNo.Name = "txtS1_VesselNo"
        Me.txtS1_VesselNo.ReadOnly = True
        Me.txtS1_VesselNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS1_VesselNo.TabIndex = 69
        Me.txtS1_VesselNo.Tag_Validating = ""
        '
        'lblS1_VesselNo
        '
        Me.lblS1_VesselNo.HelpCaption = Nothing
        Me.lblS1_VesselNo.HelpURL = Nothing
        Me.lblS1_VesselNo.Location = New System.Drawing.Point(5, 164)
        Me.lblS1_VesselNo.Name = "lblS1_VesselNo"
        Me.lblS1_VesselNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS1_VesselNo.Text = "Vessel #"
        '
        'txtS1_VehicleNo
        '
        Me.txtS1_VehicleNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS1_VehicleNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtS1_VehicleNo.EscCodeEnabled = False
        Me.txtS1_VehicleNo.HelpCaption = Nothing
        Me.txtS1_VehicleNo.HelpURL = Nothing
        Me.txtS1_VehicleNo.Location = New System.Drawing.Point(78, 137)
        Me.txtS1_VehicleNo.Name = "txtS1_VehicleNo"
        Me.txtS1_VehicleNo.ReadOnly = True
        Me.txtS1_VehicleNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS1_VehicleNo.TabIndex = 68
        Me.txtS1_VehicleNo.Tag_Validating = ""
        '
        'lblS1_VehicleNo
        '
        Me.lblS1_VehicleNo.HelpCaption = Nothing
        Me.lblS1_VehicleNo.HelpURL = Nothing
        Me.lblS1_VehicleNo.Location = New System.Drawing.Point(5, 137)
        Me.lblS1_VehicleNo.Name = "lblS1_VehicleNo"
        Me.lblS1_VehicleNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS1_VehicleNo.Text = "Vehicle #"
        '
        'txtS1_Trucker
        '
        Me.txtS1_Trucker.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS1_Trucker.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtS1_Trucker.EscCodeEnabled = False
        Me.txtS1_Trucker.HelpCaption = Nothing
        Me.txtS1_Trucker.HelpURL = Nothing
        Me.txtS1_Trucker.Location = New System.Drawing.Point(78, 110)
        Me.txtS1_Trucker.Name = "txtS1_Trucker"
        Me.txtS1_Trucker.ReadOnly = True
        Me.txtS1_Trucker.Size = New System.Drawing.Size(150, 21)
        Me.txtS1_Trucker.TabIndex = 67
        Me.txtS1_Trucker.Tag_Validating = ""
        '
        'lblS1_Trucker
        '
        Me.lblS1_Trucker.HelpCaption = Nothing
        Me.lblS1_Trucker.HelpURL = Nothing
        Me.lblS1_Trucker.Location = New System.Drawing.Point(5, 110)
        Me.lblS1_Trucker.Name = "lblS1_Trucker"
        Me.lblS1_Trucker.Size = New System.Drawing.Size(75, 19)
        Me.lblS1_Trucker.Text = "Trucker"
        '
        'txtS1_Carrier
        '
        Me.txtS1_Carrier.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS1_Carrier.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtS1_Carrier.EscCodeEnabled = False
        Me.txtS1_Carrier.HelpCaption = Nothing
        Me.txtS1_Carrier.HelpURL = Nothing
        Me.txtS1_Carrier.Location = New System.Drawing.Point(78, 86)
        Me.txtS1_Carrier.Name = "txtS1_Carrier"
        Me.txtS1_Carrier.ReadOnly = True
        Me.txtS1_Carrier.Size = New System.Drawing.Size(150, 21)
        Me.txtS1_Carrier.TabIndex = 66
        Me.txtS1_Carrier.Tag_Validating = ""
        '
        'lblS1_Carrier
        '
        Me.lblS1_Carrier.HelpCaption = Nothing
        Me.lblS1_Carrier.HelpURL = Nothing
        Me.lblS1_Carrier.Location = New System.Drawing.Point(5, 86)
        Me.lblS1_Carrier.Name = "lblS1_Carrier"
        Me.lblS1_Carrier.Size = New System.Drawing.Size(75, 19)
        Me.lblS1_Carrier.Text = "Carrier"
        '
        'txtS1_ShippingMode
        '
        Me.txtS1_ShippingMode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS1_ShippingMode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtS1_ShippingMode.EscCodeEnabled = False
        Me.txtS1_ShippingMode.HelpCaption = Nothing
        Me.txtS1_ShippingMode.HelpURL = Nothing
        Me.txtS1_ShippingMode.Location = New System.Drawing.Point(78, 59)
        Me.txtS1_ShippingMode.Name = "txtS1_ShippingMode"
        Me.txtS1_ShippingMode.ReadOnly = True
        Me.txtS1_ShippingMode.Size = New System.Drawing.Size(150, 21)
        Me.txtS1_ShippingMode.TabIndex = 65
        Me.txtS1_ShippingMode.Tag_Validating = ""
        '
        'lblS1_ShippingMode
        '
        Me.lblS1_ShippingMode.HelpCaption = Nothing
        Me.lblS1_ShippingMode.HelpURL = Nothing
        Me.lblS1_ShippingMode.Location = New System.Drawing.Point(5, 59)
        Me.lblS1_ShippingMode.Name = "lblS1_ShippingMode"
        Me.lblS1_ShippingMode.Size = New System.Drawing.Size(75, 19)
        Me.lblS1_ShippingMode.Text = "Ship Mode"
        '
        'txtS1_ETADate
        '
        Me.txtS1_ETADate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS1_ETADate.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtS1_ETADate.EscCodeEnabled = False
        Me.txtS1_ETADate.HelpCaption = Nothing
        Me.txtS1_ETADate.HelpURL = Nothing
        Me.txtS1_ETADate.Location = New System.Drawing.Point(78, 32)
        Me.txtS1_ETADate.Name = "txtS1_ETADate"
        Me.txtS1_ETADate.ReadOnly = True
        Me.txtS1_ETADate.Size = New System.Drawing.Size(150, 21)
        Me.txtS1_ETADate.TabIndex = 64
        Me.txtS1_ETADate.Tag_Validating = ""
        '
        'lblS1_ETADate
        '
        Me.lblS1_ETADate.HelpCaption = Nothing
        Me.lblS1_ETADate.HelpURL = Nothing
        Me.lblS1_ETADate.Location = New System.Drawing.Point(5, 32)
        Me.lblS1_ETADate.Name = "lblS1_ETADate"
        Me.lblS1_ETADate.Size = New System.Drawing.Size(75, 19)
        Me.lblS1_ETADate.Text = "ETA"
        '
        'txtS1_ShipmentNo
        '
        Me.txtS1_ShipmentNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS1_ShipmentNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtS1_ShipmentNo.EscCodeEnabled = False
        Me.txtS1_ShipmentNo.HelpCaption = Nothing
        Me.txtS1_ShipmentNo.HelpURL = Nothing
        Me.txtS1_ShipmentNo.Location = New System.Drawing.Point(78, 5)
        Me.txtS1_ShipmentNo.Name = "txtS1_ShipmentNo"
        Me.txtS1_ShipmentNo.ReadOnly = True
        Me.txtS1_ShipmentNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS1_ShipmentNo.TabIndex = 63
        Me.txtS1_ShipmentNo.Tag_Validating = ""
        '
        'lblS1_ShipmentNo
        '
        Me.lblS1_ShipmentNo.HelpCaption = Nothing
        Me.lblS1_ShipmentNo.HelpURL = Nothing
        Me.lblS1_ShipmentNo.Location = New System.Drawing.Point(5, 5)
        Me.lblS1_ShipmentNo.Name = "lblS1_ShipmentNo"
        Me.lblS1_ShipmentNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS1_ShipmentNo.Text = "Shipment #"
        '
        'tabShipment2
        '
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
        '
        'txtS2_SODespatchStation
        '
        Me.txtS2_SODespatchStation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS2_SODespatchStation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtS2_SODespatchStation.EscCodeEnabled = False
        Me.txtS2_SODespatchStation.HelpCaption = Nothing
        Me.txtS2_SODespatchStation.HelpURL = Nothing
        Me.txtS2_SODespatchStation.Location = New System.Drawing.Point(79, 108)
        Me.txtS2_SODespatchStation.Name = "txtS2_SODespatchStation"
        Me.txtS2_SODespatchStation.ReadOnly = True
        Me.txtS2_SODespatchStation.Size = New System.Drawing.Size(150, 21)
        Me.txtS2_SODespatchStation.TabIndex = 61
        Me.txtS2_SODespatchStation.Tag_Validating = ""
        '
        'lblS2_RcCheckinStation
        '
        Me.lblS2_RcCheckinStation.HelpCaption = Nothing
        Me.lblS2_RcCheckinStation.HelpURL = Nothing
        Me.lblS2_RcCheckinStation.Location = New System.Drawing.Point(6, 108)
        Me.lblS2_RcCheckinStation.Name = "lblS2_RcCheckinStation"
        Me.lblS2_RcCheckinStation.Size = New System.Drawing.Size(75, 19)
        Me.lblS2_RcCheckinStation.Text = "Dsp Station"
        '
        'txtS2_SOWarehouse
        '
        Me.txtS2_SOWarehouse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS2_SOWarehouse.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtS2_SOWarehouse.EscCodeEnabled = False
        Me.txtS2_SOWarehouse.HelpCaption = Nothing
        Me.txtS2_SOWarehouse.HelpURL = Nothing
        Me.txtS2_SOWarehouse.Location = New System.Drawing.Point(79, 84)
        Me.txtS2_SOWarehouse.Name = "txtS2_SOWarehouse"
        Me.txtS2_SOWarehouse.ReadOnly = True
        Me.txtS2_SOWarehouse.Size = New System.Drawing.Size(150, 21)
        Me.txtS2_SOWarehouse.TabIndex = 60
        Me.txtS2_SOWarehouse.Tag_Validating = ""
        '
        'lblS2_RcWarehouse
        '
        Me.lblS2_RcWarehouse.HelpCaption = Nothing
        Me.lblS2_RcWarehouse.HelpURL = Nothing
        Me.lblS2_RcWarehouse.Location = New System.Drawing.Point(6, 84)
        Me.lblS2_RcWarehouse.Name = "lblS2_RcWarehouse"
        Me.lblS2_RcWarehouse.Size = New System.Drawing.Size(75, 19)
        Me.lblS2_RcWarehouse.Text = "Dsp Whse"
        '
        'txtS2_BOLNo
        '
        Me.txtS2_BOLNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS2_BOLNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtS2_BOLNo.EscCodeEnabled = False
        Me.txtS2_BOLNo.HelpCaption = Nothing
        Me.txtS2_BOLNo.HelpURL = Nothing
        Me.txtS2_BOLNo.Location = New System.Drawing.Point(79, 57)
        Me.txtS2_BOLNo.Name = "txtS2_BOLNo"
        Me.txtS2_BOLNo.ReadOnly = True
        Me.txtS2_BOLNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS2_BOLNo.TabIndex = 59
        Me.txtS2_BOLNo.Tag_Validating = ""
        '
        'lblS2_BOLNo
        '
        Me.lblS2_BOLNo.HelpCaption = Nothing
        Me.lblS2_BOLNo.HelpURL = Nothing
        Me.lblS2_BOLNo.Location = New System.Drawing.Point(6, 57)
        Me.lblS2_BOLNo.Name = "lblS2_BOLNo"
        Me.lblS2_BOLNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS2_BOLNo.Text = "BOL #"
        '
        'txtS2_HAWBNo
        '
        Me.txtS2_HAWBNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS2_HAWBNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtS2_HAWBNo.EscCodeEnabled = False
        Me.txtS2_HAWBNo.HelpCaption = Nothing
        Me.txtS2_HAWBNo.HelpURL = Nothing
        Me.txtS2_HAWBNo.Location = New System.Drawing.Point(79, 30)
        Me.txtS2_HAWBNo.Name = "txtS2_HAWBNo"
        Me.txtS2_HAWBNo.ReadOnly = True
        Me.txtS2_HAWBNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS2_HAWBNo.TabIndex = 58
        Me.txtS2_HAWBNo.Tag_Validating = ""
        '
        'lblS2_HAWBNo
        '
        Me.lblS2_HAWBNo.HelpCaption = Nothing
        Me.lblS2_HAWBNo.HelpURL = Nothing
        Me.lblS2_HAWBNo.Location = New System.Drawing.Point(6, 30)
        Me.lblS2_HAWBNo.Name = "lblS2_HAWBNo"
        Me.lblS2_HAWBNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS2_HAWBNo.Text = "HAWB #"
        '
        'txtS2_AWBNo
        '
        Me.txtS2_AWBNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtS2_AWBNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtS2_AWBNo.EscCodeEnabled = False
        Me.txtS2_AWBNo.HelpCaption = Nothing
        Me.txtS2_AWBNo.HelpURL = Nothing
        Me.txtS2_AWBNo.Location = New System.Drawing.Point(79, 3)
        Me.txtS2_AWBNo.Name = "txtS2_AWBNo"
        Me.txtS2_AWBNo.ReadOnly = True
        Me.txtS2_AWBNo.Size = New System.Drawing.Size(150, 21)
        Me.txtS2_AWBNo.TabIndex = 57
        Me.txtS2_AWBNo.Tag_Validating = ""
        '
        'lblS2_AWBNo
        '
        Me.lblS2_AWBNo.HelpCaption = Nothing
        Me.lblS2_AWBNo.HelpURL = Nothing
        Me.lblS2_AWBNo.Location = New System.Drawing.Point(6, 3)
        Me.lblS2_AWBNo.Name = "lblS2_AWBNo"
        Me.lblS2_AWBNo.Size = New System.Drawing.Size(75, 19)
        Me.lblS2_AWBNo.Text = "AWB #"
        '
        'tabInstructions
        '
        Me.tabInstructions.Controls.Add(Me.txtI_Instructions)
        Me.tabInstructions.Controls.Add(Me.rbI_DeliveryInstructions)
        Me.tabInstructions.Controls.Add(Me.rbI_PackingInstructions)
        Me.tabInstructions.Controls.Add(Me.rbI_PickingInstructions)
        Me.tabInstructions.Location = New System.Drawing.Point(0, 0)
        Me.tabInstructions.Name = "tabInstructions"
        Me.tabInstructions.Size = New System.Drawing.Size(232, 242)
        Me.tabInstructions.Text = "Instructions"
        '
        'txtI_Instructions
        '
        Me.txtI_Instructions.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtI_Instructions.EscCodeEnabled = False
        Me.txtI_Instructions.HelpCaption = Nothing
        Me.txtI_Instructions.HelpURL = Nothing
        Me.txtI_Instructions.Location = New System.Drawing.Point(7, 37)
        Me.txtI_Instructions.Multiline = True
        Me.txtI_Instructions.Name = "txtI_Instructions"
        Me.txtI_Instructions.ReadOnly = True
        Me.txtI_Instructions.Size = New System.Drawing.Size(225, 196)
        Me.txtI_Instructions.TabIndex = 3
        Me.txtI_Instructions.Tag_Validating = ""
        '
        'rbI_DeliveryInstructions
        '
        Me.rbI_DeliveryInstructions.Location = New System.Drawing.Point(159, 7)
        Me.rbI_DeliveryInstructions.Name = "rbI_DeliveryInstructions"
        Me.rbI_DeliveryInstructions.Size = New System.Drawing.Size(74, 20)
        Me.rbI_DeliveryInstructions.TabIndex = 2
        Me.rbI_DeliveryInstructions.TabStop = False
        Me.rbI_DeliveryInstructions.Text = "Delivery"
        '
        'rbI_PackingInstructions
        '
        Me.rbI_PackingInstructions.Location = New System.Drawing.Point(83, 7)
        Me.rbI_PackingInstructions.Name = "rbI_PackingInstructions"
        Me.rbI_PackingInstructions.Size = New System.Drawing.Size(66, 20)
        Me.rbI_PackingInstructions.TabIndex = 1
        Me.rbI_PackingInstructions.TabStop = False
        Me.rbI_PackingInstructions.Text = "Packing"
        '
        'rbI_PickingInstructions
        '
        Me.rbI_PickingInstructions.Checked = True
        Me.rbI_PickingInstructions.Location = New System.Drawing.Point(7, 7)
        Me.rbI_PickingInstructions.Name = "rbI_PickingInstructions"
        Me.rbI_PickingInstructions.Size = New System.Drawing.Size(66, 20)
        Me.rbI_PickingInstructions.TabIndex = 0
        Me.rbI_PickingInstructions.Text = "Picking"
        '
        'tabHistory
        '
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
        '
        'lblTH_UOM
        '
        Me.lblTH_UOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTH_UOM.HelpCaption = Nothing
        Me.lblTH_UOM.HelpURL = Nothing
        Me.lblTH_UOM.Location = New System.Drawing.Point(161, 196)
        Me.lblTH_UOM.Name = "lblTH_UOM"
        Me.lblTH_UOM.Size = New System.Drawing.Size(64, 21)
        Me.lblTH_UOM.Text = "uom"
        '
        'Label3
        '
        Me.Label3.HelpCaption = Nothing
        Me.Label3.HelpURL = Nothing
        Me.Label3.Location = New System.Drawing.Point(8, 147)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 21)
        Me.Label3.Text = "WO #"
        '
        'Label4
        '
        Me.Label4.HelpCaption = Nothing
        Me.Label4.HelpURL = Nothing
        Me.Label4.Location = New System.Drawing.Point(8, 196)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 21)
        Me.Label4.Text = "Qty"
        '
        'Label6
        '
        Me.Label6.HelpCaption = Nothing
        Me.Label6.HelpURL = Nothing
        Me.Label6.Location = New System.Drawing.Point(7, 171)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 21)
        Me.Label6.Text = "Item"
        '
        'txtTH_WONo
        '
        Me.txtTH_WONo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTH_WONo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTH_WONo.EscCodeEnabled = False
        Me.txtTH_WONo.HelpCaption = Nothing
        Me.txtTH_WONo.HelpURL = Nothing
        Me.txtTH_WONo.Location = New System.Drawing.Point(66, 147)
        Me.txtTH_WONo.Name = "txtTH_WONo"
        Me.txtTH_WONo.ReadOnly = True
        Me.txtTH_WONo.Size = New System.Drawing.Size(159, 21)
        Me.txtTH_WONo.TabIndex = 45
        Me.txtTH_WONo.Tag_Validating = ""
        '
        'txtTH_Qty
        '
        Me.txtTH_Qty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTH_Qty.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTH_Qty.EscCodeEnabled = False
        Me.txtTH_Qty.HelpCaption = Nothing
        Me.txtTH_Qty.HelpURL = Nothing
        Me.txtTH_Qty.Location = New System.Drawing.Point(66, 196)
        Me.txtTH_Qty.Name = "txtTH_Qty"
        Me.txtTH_Qty.ReadOnly = True
        Me.txtTH_Qty.Size = New System.Drawing.Size(89, 21)
        Me.txtTH_Qty.TabIndex = 44
        Me.txtTH_Qty.Tag_Validating = ""
        '
        'txtTH_ItemNo
        '
        Me.txtTH_ItemNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTH_ItemNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTH_ItemNo.EscCodeEnabled = False
        Me.txtTH_ItemNo.HelpCaption = Nothing
        Me.txtTH_ItemNo.HelpURL = Nothing
        Me.txtTH_ItemNo.Location = New System.Drawing.Point(66, 171)
        Me.txtTH_ItemNo.Name = "txtTH_ItemNo"
        Me.txtTH_ItemNo.ReadOnly = True
        Me.txtTH_ItemNo.Size = New System.Drawing.Size(159, 21)
        Me.txtTH_ItemNo.TabIndex = 43
        Me.txtTH_ItemNo.Tag_Validating = ""
        '
        'txtTH_SCPNo
        '
        Me.txtTH_SCPNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTH_SCPNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTH_SCPNo.EscCodeEnabled = False
        Me.txtTH_SCPNo.HelpCaption = Nothing
        Me.txtTH_SCPNo.HelpURL = Nothing
        Me.txtTH_SCPNo.Location = New System.Drawing.Point(66, 220)
        Me.txtTH_SCPNo.Name = "txtTH_SCPNo"
        Me.txtTH_SCPNo.ReadOnly = True
        Me.txtTH_SCPNo.Size = New System.Drawing.Size(159, 21)
        Me.txtTH_SCPNo.TabIndex = 42
        Me.txtTH_SCPNo.Tag_Validating = ""
        '
        'lblTH_SCPType
        '
        Me.lblTH_SCPType.HelpCaption = Nothing
        Me.lblTH_SCPType.HelpURL = Nothing
        Me.lblTH_SCPType.Location = New System.Drawing.Point(7, 220)
        Me.lblTH_SCPType.Name = "lblTH_SCPType"
        Me.lblTH_SCPType.Size = New System.Drawing.Size(53, 21)
        Me.lblTH_SCPType.Text = "S/C/P #"
        '
        'lvwTH_Listview
        '
        Me.lvwTH_Listview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwTH_Listview.FullRowSelect = True
        Me.lvwTH_Listview.Location = New System.Drawing.Point(0, 3)
        Me.lvwTH_Listview.Name = "lvwTH_Listview"
    End Sub

#End Region
End Class
