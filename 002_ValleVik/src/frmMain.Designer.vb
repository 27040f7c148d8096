Partial Class frmMain
    Inherits System.Windows.Forms.Form


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPONum = New System.Windows.Forms.TextBox()
        Me.txtAccountNum = New System.Windows.Forms.TextBox()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.txtDoor1Name = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtProjectNum = New System.Windows.Forms.TextBox()
        Me.txtDoor1Hinge = New System.Windows.Forms.TextBox()
        Me.txtDrawer1Guide = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lstDataList = New System.Windows.Forms.DataGridView()
        Me.lstItemNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstSpecCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstManufCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstHinge = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstFE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstRoom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.isBox = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstDrawerGuide = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstDoorHinge = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstDoorName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lstDoorFinish = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.curSubTotal = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtMaterialSpec = New System.Windows.Forms.TextBox()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtAccountName = New System.Windows.Forms.TextBox()
        Me.txtSalesPerson = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtShipTo = New System.Windows.Forms.TextBox()
        Me.txtBuilder = New System.Windows.Forms.TextBox()
        Me.txtProject = New System.Windows.Forms.TextBox()
        Me.txtLot = New System.Windows.Forms.TextBox()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.chkBaseDoorSpec = New System.Windows.Forms.CheckBox()
        Me.chkExpress = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtDrawer2Guide = New System.Windows.Forms.TextBox()
        Me.txtDoor2Hinge = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtDoor2Name = New System.Windows.Forms.TextBox()
        Me.curDiscount = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtFactor = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtOtherAdj = New System.Windows.Forms.TextBox()
        Me.txtTax = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.curTax = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.curFreight = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.curAdj = New System.Windows.Forms.TextBox()
        Me.curTotal = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.DsItemList1 = New ValleVik.dsItemList()
        Me.txtWeight = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtCube = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtLineal = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtPC = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtSIT = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtFSF = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtDoorCount = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtDrawerCount = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtRollouts = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtKnobs = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtHinge = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtDelivery = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        CType(Me.lstDataList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DsItemList1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Purchase Order # :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Account # :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(23, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Account Name :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(23, 160)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 15)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Ship To :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(23, 183)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 15)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Builder/Customer :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(474, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 15)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Project # :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(474, 137)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(95, 15)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Email Address  :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(474, 183)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 15)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Project  :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(757, 183)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(30, 15)
        Me.Label10.TabIndex = 9
        Me.Label10.Text = "Lot :"
        '
        'txtPONum
        '
        Me.txtPONum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPONum.Location = New System.Drawing.Point(147, 88)
        Me.txtPONum.Name = "txtPONum"
        Me.txtPONum.Size = New System.Drawing.Size(319, 21)
        Me.txtPONum.TabIndex = 1
        '
        'txtAccountNum
        '
        Me.txtAccountNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccountNum.Location = New System.Drawing.Point(147, 111)
        Me.txtAccountNum.Name = "txtAccountNum"
        Me.txtAccountNum.Size = New System.Drawing.Size(319, 21)
        Me.txtAccountNum.TabIndex = 2
        '
        'txtFileName
        '
        Me.txtFileName.BackColor = System.Drawing.SystemColors.Control
        Me.txtFileName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName.Location = New System.Drawing.Point(15, 672)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(799, 13)
        Me.txtFileName.TabIndex = 13
        '
        'cmdClose
        '
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.Location = New System.Drawing.Point(905, 176)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(87, 25)
        Me.cmdClose.TabIndex = 14
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'txtDoor1Name
        '
        Me.txtDoor1Name.Enabled = False
        Me.txtDoor1Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDoor1Name.Location = New System.Drawing.Point(147, 260)
        Me.txtDoor1Name.Name = "txtDoor1Name"
        Me.txtDoor1Name.Size = New System.Drawing.Size(234, 21)
        Me.txtDoor1Name.TabIndex = 16
        Me.txtDoor1Name.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(23, 263)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(122, 15)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "(IXRORIO-A) Door/Finish :"
        '
        'txtProjectNum
        '
        Me.txtProjectNum.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProjectNum.Location = New System.Drawing.Point(575, 88)
        Me.txtProjectNum.Name = "txtProjectNum"
        Me.txtProjectNum.Size = New System.Drawing.Size(319, 21)
        Me.txtProjectNum.TabIndex = 6
        '
        'txtDoor1Hinge
        '
        Me.txtDoor1Hinge.Enabled = False
        Me.txtDoor1Hinge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDoor1Hinge.Location = New System.Drawing.Point(463, 260)
        Me.txtDoor1Hinge.Name = "txtDoor1Hinge"
        Me.txtDoor1Hinge.Size = New System.Drawing.Size(209, 21)
        Me.txtDoor1Hinge.TabIndex = 21
        Me.txtDoor1Hinge.TabStop = False
        '
        'txtDrawer1Guide
        '
        Me.txtDrawer1Guide.Enabled = False
        Me.txtDrawer1Guide.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDrawer1Guide.Location = New System.Drawing.Point(786, 260)
        Me.txtDrawer1Guide.Name = "txtDrawer1Guide"
        Me.txtDrawer1Guide.Size = New System.Drawing.Size(206, 21)
        Me.txtDrawer1Guide.TabIndex = 22
        Me.txtDrawer1Guide.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(387, 263)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(76, 15)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Door Hinge :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(675, 263)
        Me.Label14.Margin = New System.Windows.Forms.Padding(0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(108, 15)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Drawer Box/Slide :"
        '
        'lstDataList
        '
        Me.lstDataList.AllowUserToAddRows = False
        Me.lstDataList.AllowUserToDeleteRows = False
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.lstDataList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.lstDataList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.lstDataList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.lstItemNum, Me.lstQty, Me.lstSpecCode, Me.lstManufCode, Me.lstDesc, Me.lstHinge, Me.lstFE, Me.lstPrice, Me.lstNote, Me.lstRoom, Me.isBox, Me.lstDrawerGuide, Me.lstDoorHinge, Me.lstDoorName, Me.lstDoorFinish})
        Me.lstDataList.Location = New System.Drawing.Point(8, 310)
        Me.lstDataList.Name = "lstDataList"
        Me.lstDataList.ReadOnly = True
        Me.lstDataList.RowHeadersVisible = False
        Me.lstDataList.RowTemplate.Height = 18
        Me.lstDataList.RowTemplate.ReadOnly = True
        Me.lstDataList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lstDataList.Size = New System.Drawing.Size(994, 222)
        Me.lstDataList.TabIndex = 25
        '
        'lstItemNum
        '
        Me.lstItemNum.Frozen = True
        Me.lstItemNum.HeaderText = "#"
        Me.lstItemNum.MinimumWidth = 30
        Me.lstItemNum.Name = "lstItemNum"
        Me.lstItemNum.ReadOnly = True
        Me.lstItemNum.Width = 30
        '
        'lstQty
        '
        Me.lstQty.Frozen = True
        Me.lstQty.HeaderText = "Qty"
        Me.lstQty.MinimumWidth = 30
        Me.lstQty.Name = "lstQty"
        Me.lstQty.ReadOnly = True
        Me.lstQty.Width = 30
        '
        'lstSpecCode
        '
        Me.lstSpecCode.Frozen = True
        Me.lstSpecCode.HeaderText = "Spec Code"
        Me.lstSpecCode.Name = "lstSpecCode"
        Me.lstSpecCode.ReadOnly = True
        '
        'lstManufCode
        '
        Me.lstManufCode.Frozen = True
        Me.lstManufCode.HeaderText = "2020 Code"
        Me.lstManufCode.Name = "lstManufCode"
        Me.lstManufCode.ReadOnly = True
        '
        'lstDesc
        '
        Me.lstDesc.Frozen = True
        Me.lstDesc.HeaderText = "Description"
        Me.lstDesc.MinimumWidth = 260
        Me.lstDesc.Name = "lstDesc"
        Me.lstDesc.ReadOnly = True
        Me.lstDesc.Width = 260
        '
        'lstHinge
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.lstHinge.DefaultCellStyle = DataGridViewCellStyle29
        Me.lstHinge.Frozen = True
        Me.lstHinge.HeaderText = "Hinge"
        Me.lstHinge.MinimumWidth = 50
        Me.lstHinge.Name = "lstHinge"
        Me.lstHinge.ReadOnly = True
        Me.lstHinge.Width = 50
        '
        'lstFE
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFE.DefaultCellStyle = DataGridViewCellStyle30
        Me.lstFE.Frozen = True
        Me.lstFE.HeaderText = "Fin End"
        Me.lstFE.MinimumWidth = 50
        Me.lstFE.Name = "lstFE"
        Me.lstFE.ReadOnly = True
        Me.lstFE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstFE.Width = 50
        '
        'lstPrice
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "C2"
        DataGridViewCellStyle31.NullValue = "-"
        Me.lstPrice.DefaultCellStyle = DataGridViewCellStyle31
        Me.lstPrice.Frozen = True
        Me.lstPrice.HeaderText = "Total Price"
        Me.lstPrice.MinimumWidth = 85
        Me.lstPrice.Name = "lstPrice"
        Me.lstPrice.ReadOnly = True
        Me.lstPrice.Width = 85
        '
        'lstNote
        '
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lstNote.DefaultCellStyle = DataGridViewCellStyle32
        Me.lstNote.Frozen = True
        Me.lstNote.HeaderText = "Note"
        Me.lstNote.Name = "lstNote"
        Me.lstNote.ReadOnly = True
        Me.lstNote.Width = 275
        '
        'lstRoom
        '
        Me.lstRoom.HeaderText = "Room"
        Me.lstRoom.Name = "lstRoom"
        Me.lstRoom.ReadOnly = True
        Me.lstRoom.Visible = False
        '
        'isBox
        '
        Me.isBox.Frozen = True
        Me.isBox.HeaderText = "isBox"
        Me.isBox.Name = "isBox"
        Me.isBox.ReadOnly = True
        Me.isBox.Visible = False
        '
        'lstDrawerGuide
        '
        Me.lstDrawerGuide.HeaderText = "DrwGuide"
        Me.lstDrawerGuide.Name = "lstDrawerGuide"
        Me.lstDrawerGuide.ReadOnly = True
        Me.lstDrawerGuide.Visible = False
        '
        'lstDoorHinge
        '
        Me.lstDoorHinge.HeaderText = "DrHinge"
        Me.lstDoorHinge.Name = "lstDoorHinge"
        Me.lstDoorHinge.ReadOnly = True
        Me.lstDoorHinge.Visible = False
        '
        'lstDoorName
        '
        Me.lstDoorName.HeaderText = "DrName"
        Me.lstDoorName.Name = "lstDoorName"
        Me.lstDoorName.ReadOnly = True
        Me.lstDoorName.Visible = False
        '
        'lstDoorFinish
        '
        Me.lstDoorFinish.HeaderText = "drFinish"
        Me.lstDoorFinish.Name = "lstDoorFinish"
        Me.lstDoorFinish.ReadOnly = True
        Me.lstDoorFinish.Visible = False
        '
        'curSubTotal
        '
        Me.curSubTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.curSubTotal.Location = New System.Drawing.Point(892, 539)
        Me.curSubTotal.Name = "curSubTotal"
        Me.curSubTotal.ReadOnly = True
        Me.curSubTotal.Size = New System.Drawing.Size(100, 21)
        Me.curSubTotal.TabIndex = 27
        Me.curSubTotal.TabStop = False
        Me.curSubTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(814, 542)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(75, 15)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "Sub Total : $"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(23, 230)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 15)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "Material Spec :"
        '
        'txtMaterialSpec
        '
        Me.txtMaterialSpec.Enabled = False
        Me.txtMaterialSpec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaterialSpec.Location = New System.Drawing.Point(147, 227)
        Me.txtMaterialSpec.Name = "txtMaterialSpec"
        Me.txtMaterialSpec.Size = New System.Drawing.Size(234, 21)
        Me.txtMaterialSpec.TabIndex = 28
        Me.txtMaterialSpec.TabStop = False
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(905, 88)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(87, 25)
        Me.btnPrint.TabIndex = 11
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(13, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(346, 69)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 31
        Me.PictureBox1.TabStop = False
        '
        'txtAccountName
        '
        Me.txtAccountName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccountName.Location = New System.Drawing.Point(147, 134)
        Me.txtAccountName.Name = "txtAccountName"
        Me.txtAccountName.Size = New System.Drawing.Size(319, 21)
        Me.txtAccountName.TabIndex = 3
        '
        'txtSalesPerson
        '
        Me.txtSalesPerson.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSalesPerson.Location = New System.Drawing.Point(575, 111)
        Me.txtSalesPerson.Name = "txtSalesPerson"
        Me.txtSalesPerson.Size = New System.Drawing.Size(319, 21)
        Me.txtSalesPerson.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(474, 114)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 15)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Sales Person  :"
        '
        'txtEmail
        '
        Me.txtEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(575, 134)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(319, 21)
        Me.txtEmail.TabIndex = 8
        '
        'txtShipTo
        '
        Me.txtShipTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtShipTo.Location = New System.Drawing.Point(147, 157)
        Me.txtShipTo.Name = "txtShipTo"
        Me.txtShipTo.Size = New System.Drawing.Size(747, 21)
        Me.txtShipTo.TabIndex = 4
        '
        'txtBuilder
        '
        Me.txtBuilder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBuilder.Location = New System.Drawing.Point(147, 180)
        Me.txtBuilder.Name = "txtBuilder"
        Me.txtBuilder.Size = New System.Drawing.Size(319, 21)
        Me.txtBuilder.TabIndex = 5
        '
        'txtProject
        '
        Me.txtProject.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProject.Location = New System.Drawing.Point(575, 180)
        Me.txtProject.Name = "txtProject"
        Me.txtProject.Size = New System.Drawing.Size(176, 21)
        Me.txtProject.TabIndex = 9
        '
        'txtLot
        '
        Me.txtLot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLot.Location = New System.Drawing.Point(793, 180)
        Me.txtLot.Name = "txtLot"
        Me.txtLot.Size = New System.Drawing.Size(101, 21)
        Me.txtLot.TabIndex = 10
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1014, 696)
        Me.ShapeContainer1.TabIndex = 40
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape1
        '
        Me.RectangleShape1.Location = New System.Drawing.Point(8, 81)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(993, 136)
        '
        'chkBaseDoorSpec
        '
        Me.chkBaseDoorSpec.AutoSize = True
        Me.chkBaseDoorSpec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBaseDoorSpec.Location = New System.Drawing.Point(678, 226)
        Me.chkBaseDoorSpec.Name = "chkBaseDoorSpec"
        Me.chkBaseDoorSpec.Size = New System.Drawing.Size(118, 19)
        Me.chkBaseDoorSpec.TabIndex = 15
        Me.chkBaseDoorSpec.Text = "Base Door Spec."
        Me.chkBaseDoorSpec.UseVisualStyleBackColor = True
        '
        'chkExpress
        '
        Me.chkExpress.AutoSize = True
        Me.chkExpress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExpress.Location = New System.Drawing.Point(809, 226)
        Me.chkExpress.Name = "chkExpress"
        Me.chkExpress.Size = New System.Drawing.Size(183, 19)
        Me.chkExpress.TabIndex = 16
        Me.chkExpress.Text = "Express Response Required"
        Me.chkExpress.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(675, 286)
        Me.Label12.Margin = New System.Windows.Forms.Padding(0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(108, 15)
        Me.Label12.TabIndex = 50
        Me.Label12.Text = "Drawer Box/Slide :"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(387, 286)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(76, 15)
        Me.Label17.TabIndex = 49
        Me.Label17.Text = "Door Hinge :"
        '
        'txtDrawer2Guide
        '
        Me.txtDrawer2Guide.Enabled = False
        Me.txtDrawer2Guide.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDrawer2Guide.Location = New System.Drawing.Point(786, 283)
        Me.txtDrawer2Guide.Name = "txtDrawer2Guide"
        Me.txtDrawer2Guide.Size = New System.Drawing.Size(206, 21)
        Me.txtDrawer2Guide.TabIndex = 48
        Me.txtDrawer2Guide.TabStop = False
        '
        'txtDoor2Hinge
        '
        Me.txtDoor2Hinge.Enabled = False
        Me.txtDoor2Hinge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDoor2Hinge.Location = New System.Drawing.Point(463, 283)
        Me.txtDoor2Hinge.Name = "txtDoor2Hinge"
        Me.txtDoor2Hinge.Size = New System.Drawing.Size(209, 21)
        Me.txtDoor2Hinge.TabIndex = 47
        Me.txtDoor2Hinge.TabStop = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(23, 286)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(123, 15)
        Me.Label18.TabIndex = 46
        Me.Label18.Text = "(IXRORIO-B) Door/Finish :"
        '
        'txtDoor2Name
        '
        Me.txtDoor2Name.Enabled = False
        Me.txtDoor2Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDoor2Name.Location = New System.Drawing.Point(147, 283)
        Me.txtDoor2Name.Name = "txtDoor2Name"
        Me.txtDoor2Name.Size = New System.Drawing.Size(234, 21)
        Me.txtDoor2Name.TabIndex = 45
        Me.txtDoor2Name.TabStop = False
        '
        'curDiscount
        '
        Me.curDiscount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.curDiscount.Location = New System.Drawing.Point(892, 562)
        Me.curDiscount.Name = "curDiscount"
        Me.curDiscount.ReadOnly = True
        Me.curDiscount.Size = New System.Drawing.Size(100, 21)
        Me.curDiscount.TabIndex = 52
        Me.curDiscount.TabStop = False
        Me.curDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(818, 565)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(71, 15)
        Me.Label19.TabIndex = 51
        Me.Label19.Text = "Discount : $"
        '
        'txtFactor
        '
        Me.txtFactor.AcceptsReturn = True
        Me.txtFactor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFactor.Location = New System.Drawing.Point(760, 562)
        Me.txtFactor.Name = "txtFactor"
        Me.txtFactor.Size = New System.Drawing.Size(49, 21)
        Me.txtFactor.TabIndex = 54
        Me.txtFactor.Text = "1"
        Me.txtFactor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(675, 565)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(79, 15)
        Me.Label20.TabIndex = 53
        Me.Label20.Text = "Enter Factor :"
        '
        'txtOtherAdj
        '
        Me.txtOtherAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOtherAdj.Location = New System.Drawing.Point(678, 585)
        Me.txtOtherAdj.Name = "txtOtherAdj"
        Me.txtOtherAdj.Size = New System.Drawing.Size(195, 21)
        Me.txtOtherAdj.TabIndex = 55
        Me.txtOtherAdj.Text = "<enter other adjustments here>"
        '
        'txtTax
        '
        Me.txtTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTax.Location = New System.Drawing.Point(760, 608)
        Me.txtTax.Name = "txtTax"
        Me.txtTax.Size = New System.Drawing.Size(49, 21)
        Me.txtTax.TabIndex = 57
        Me.txtTax.Text = "0"
        Me.txtTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(675, 611)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(84, 15)
        Me.Label21.TabIndex = 56
        Me.Label21.Text = "Tax Rate (%) :"
        '
        'curTax
        '
        Me.curTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.curTax.Location = New System.Drawing.Point(892, 608)
        Me.curTax.Name = "curTax"
        Me.curTax.ReadOnly = True
        Me.curTax.Size = New System.Drawing.Size(100, 21)
        Me.curTax.TabIndex = 59
        Me.curTax.TabStop = False
        Me.curTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(816, 611)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(73, 15)
        Me.Label22.TabIndex = 58
        Me.Label22.Text = "Tax Total : $"
        '
        'curFreight
        '
        Me.curFreight.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.curFreight.Location = New System.Drawing.Point(892, 631)
        Me.curFreight.Name = "curFreight"
        Me.curFreight.Size = New System.Drawing.Size(100, 21)
        Me.curFreight.TabIndex = 58
        Me.curFreight.Text = "0.00"
        Me.curFreight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(828, 634)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(61, 15)
        Me.Label23.TabIndex = 60
        Me.Label23.Text = "Freight : $"
        '
        'curAdj
        '
        Me.curAdj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.curAdj.Location = New System.Drawing.Point(892, 585)
        Me.curAdj.Name = "curAdj"
        Me.curAdj.Size = New System.Drawing.Size(100, 21)
        Me.curAdj.TabIndex = 56
        Me.curAdj.Text = "0.00"
        Me.curAdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'curTotal
        '
        Me.curTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.curTotal.Location = New System.Drawing.Point(892, 658)
        Me.curTotal.Name = "curTotal"
        Me.curTotal.ReadOnly = True
        Me.curTotal.Size = New System.Drawing.Size(100, 21)
        Me.curTotal.TabIndex = 64
        Me.curTotal.TabStop = False
        Me.curTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(830, 661)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(59, 15)
        Me.Label24.TabIndex = 63
        Me.Label24.Text = "Total : $"
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(905, 117)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(87, 25)
        Me.btnSend.TabIndex = 12
        Me.btnSend.Text = "Send to IXRORIO"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'btnExport
        '
        Me.btnExport.Enabled = False
        Me.btnExport.Location = New System.Drawing.Point(905, 148)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(87, 25)
        Me.btnExport.TabIndex = 13
        Me.btnExport.Text = "Export"
        Me.btnExport.UseVisualStyleBackColor = True
        '
        'DsItemList1
        '
        Me.DsItemList1.DataSetName = "dsItemList"
        Me.DsItemList1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'txtWeight
        '
        Me.txtWeight.Cursor = System.Windows.Forms.Cursors.No
        Me.txtWeight.Enabled = False
        Me.txtWeight.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeight.Location = New System.Drawing.Point(282, 536)
        Me.txtWeight.Name = "txtWeight"
        Me.txtWeight.Size = New System.Drawing.Size(48, 21)
        Me.txtWeight.TabIndex = 170
        Me.txtWeight.TabStop = False
        Me.txtWeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(191, 539)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(51, 15)
        Me.Label31.TabIndex = 171
        Me.Label31.Text = "Weight :"
        '
        'txtCube
        '
        Me.txtCube.Cursor = System.Windows.Forms.Cursors.No
        Me.txtCube.Enabled = False
        Me.txtCube.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCube.Location = New System.Drawing.Point(282, 557)
        Me.txtCube.Name = "txtCube"
        Me.txtCube.Size = New System.Drawing.Size(48, 21)
        Me.txtCube.TabIndex = 168
        Me.txtCube.TabStop = False
        Me.txtCube.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(191, 560)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(72, 15)
        Me.Label32.TabIndex = 169
        Me.Label32.Text = "Cube Total :"
        '
        'txtLineal
        '
        Me.txtLineal.Cursor = System.Windows.Forms.Cursors.No
        Me.txtLineal.Enabled = False
        Me.txtLineal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLineal.Location = New System.Drawing.Point(282, 578)
        Me.txtLineal.Name = "txtLineal"
        Me.txtLineal.Size = New System.Drawing.Size(48, 21)
        Me.txtLineal.TabIndex = 166
        Me.txtLineal.TabStop = False
        Me.txtLineal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(191, 581)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(74, 15)
        Me.Label33.TabIndex = 167
        Me.Label33.Text = "Lineal Feet :"
        '
        'txtPC
        '
        Me.txtPC.Cursor = System.Windows.Forms.Cursors.No
        Me.txtPC.Enabled = False
        Me.txtPC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPC.Location = New System.Drawing.Point(282, 599)
        Me.txtPC.Name = "txtPC"
        Me.txtPC.Size = New System.Drawing.Size(48, 21)
        Me.txtPC.TabIndex = 164
        Me.txtPC.TabStop = False
        Me.txtPC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(191, 602)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(59, 15)
        Me.Label34.TabIndex = 165
        Me.Label34.Text = "PC Total :"
        '
        'txtSIT
        '
        Me.txtSIT.Cursor = System.Windows.Forms.Cursors.No
        Me.txtSIT.Enabled = False
        Me.txtSIT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSIT.Location = New System.Drawing.Point(282, 620)
        Me.txtSIT.Name = "txtSIT"
        Me.txtSIT.Size = New System.Drawing.Size(48, 21)
        Me.txtSIT.TabIndex = 162
        Me.txtSIT.TabStop = False
        Me.txtSIT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(191, 623)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(61, 15)
        Me.Label35.TabIndex = 163
        Me.Label35.Text = "SIT Total :"
        '
        'txtFSF
        '
        Me.txtFSF.Cursor = System.Windows.Forms.Cursors.No
        Me.txtFSF.Enabled = False
        Me.txtFSF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFSF.Location = New System.Drawing.Point(282, 641)
        Me.txtFSF.Name = "txtFSF"
        Me.txtFSF.Size = New System.Drawing.Size(48, 21)
        Me.txtFSF.TabIndex = 160
        Me.txtFSF.TabStop = False
        Me.txtFSF.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(191, 644)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(65, 15)
        Me.Label36.TabIndex = 161
        Me.Label36.Text = "FSF Total :"
        '
        'txtDoorCount
        '
        Me.txtDoorCount.Cursor = System.Windows.Forms.Cursors.No
        Me.txtDoorCount.Enabled = False
        Me.txtDoorCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDoorCount.Location = New System.Drawing.Point(115, 536)
        Me.txtDoorCount.Name = "txtDoorCount"
        Me.txtDoorCount.Size = New System.Drawing.Size(48, 21)
        Me.txtDoorCount.TabIndex = 158
        Me.txtDoorCount.TabStop = False
        Me.txtDoorCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(19, 539)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(75, 15)
        Me.Label30.TabIndex = 159
        Me.Label30.Text = "Door Count :"
        '
        'txtDrawerCount
        '
        Me.txtDrawerCount.Cursor = System.Windows.Forms.Cursors.No
        Me.txtDrawerCount.Enabled = False
        Me.txtDrawerCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDrawerCount.Location = New System.Drawing.Point(115, 557)
        Me.txtDrawerCount.Name = "txtDrawerCount"
        Me.txtDrawerCount.Size = New System.Drawing.Size(48, 21)
        Me.txtDrawerCount.TabIndex = 156
        Me.txtDrawerCount.TabStop = False
        Me.txtDrawerCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(19, 560)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(88, 15)
        Me.Label29.TabIndex = 157
        Me.Label29.Text = "Drawer Count :"
        '
        'txtRollouts
        '
        Me.txtRollouts.Cursor = System.Windows.Forms.Cursors.No
        Me.txtRollouts.Enabled = False
        Me.txtRollouts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRollouts.Location = New System.Drawing.Point(115, 578)
        Me.txtRollouts.Name = "txtRollouts"
        Me.txtRollouts.Size = New System.Drawing.Size(48, 21)
        Me.txtRollouts.TabIndex = 154
        Me.txtRollouts.TabStop = False
        Me.txtRollouts.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(19, 581)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(87, 15)
        Me.Label28.TabIndex = 155
        Me.Label28.Text = "Rollout Count :"
        '
        'txtKnobs
        '
        Me.txtKnobs.Cursor = System.Windows.Forms.Cursors.No
        Me.txtKnobs.Enabled = False
        Me.txtKnobs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtKnobs.Location = New System.Drawing.Point(115, 599)
        Me.txtKnobs.Name = "txtKnobs"
        Me.txtKnobs.Size = New System.Drawing.Size(48, 21)
        Me.txtKnobs.TabIndex = 152
        Me.txtKnobs.TabStop = False
        Me.txtKnobs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(19, 602)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(77, 15)
        Me.Label27.TabIndex = 153
        Me.Label27.Text = "Knob Count :"
        '
        'txtHinge
        '
        Me.txtHinge.Cursor = System.Windows.Forms.Cursors.No
        Me.txtHinge.Enabled = False
        Me.txtHinge.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHinge.Location = New System.Drawing.Point(115, 620)
        Me.txtHinge.Name = "txtHinge"
        Me.txtHinge.Size = New System.Drawing.Size(48, 21)
        Me.txtHinge.TabIndex = 150
        Me.txtHinge.TabStop = False
        Me.txtHinge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(19, 623)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(81, 15)
        Me.Label26.TabIndex = 151
        Me.Label26.Text = "Hinge Count :"
        '
        'txtDelivery
        '
        Me.txtDelivery.Cursor = System.Windows.Forms.Cursors.No
        Me.txtDelivery.Enabled = False
        Me.txtDelivery.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDelivery.Location = New System.Drawing.Point(115, 641)
        Me.txtDelivery.Name = "txtDelivery"
        Me.txtDelivery.Size = New System.Drawing.Size(48, 21)
        Me.txtDelivery.TabIndex = 148
        Me.txtDelivery.TabStop = False
        Me.txtDelivery.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(19, 644)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(97, 15)
        Me.Label25.TabIndex = 149
        Me.Label25.Text = "Delivery Credits :"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(1014, 696)
        Me.Controls.Add(Me.txtWeight)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.txtCube)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.txtLineal)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.txtPC)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.txtSIT)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.txtFSF)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.txtDoorCount)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.txtDrawerCount)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.txtRollouts)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.txtKnobs)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.txtHinge)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.txtDelivery)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.curTotal)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.curAdj)
        Me.Controls.Add(Me.curFreight)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.curTax)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.txtTax)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtOtherAdj)
        Me.Controls.Add(Me.txtFactor)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.curDiscount)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtDrawer2Guide)
        Me.Controls.Add(Me.txtDoor2Hinge)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtDoor2Name)
        Me.Controls.Add(Me.chkExpress)
        Me.Controls.Add(Me.chkBaseDoorSpec)
        Me.Controls.Add(Me.txtLot)
        Me.Controls.Add(Me.txtProject)
        Me.Controls.Add(Me.txtBuilder)
        Me.Controls.Add(Me.txtShipTo)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtSalesPerson)
        Me.Controls.Add(Me.txtAccountName)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtMaterialSpec)
        Me.Controls.Add(Me.curSubTotal)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.lstDataList)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtDrawer1Guide)
        Me.Controls.Add(Me.txtDoor1Hinge)
        Me.Controls.Add(Me.txtProjectNum)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtDoor1Name)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.txtAccountNum)
        Me.Controls.Add(Me.txtPONum)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IXRORIO/2020 Order Form (v17.2)"
        CType(Me.lstDataList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DsItemList1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
