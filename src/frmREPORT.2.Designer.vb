Partial Class frmREPORT
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmREPORT))
        Me.cmdPREVIEW = New System.Windows.Forms.Button
        Me.cmdPRINT = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtSELDATE = New System.Windows.Forms.DateTimePicker
        Me.cmdCLOSE = New System.Windows.Forms.Button
        Me.pdEOD_ORDERTOTALS = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtSELDATEEND = New System.Windows.Forms.DateTimePicker
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.panelBUTTONS = New System.Windows.Forms.Panel
        Me.panelINV = New System.Windows.Forms.Panel
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.optShowProducts = New System.Windows.Forms.RadioButton
        Me.optShowParts = New System.Windows.Forms.RadioButton
        Me.optPartsMisc = New System.Windows.Forms.RadioButton
        Me.optServices = New System.Windows.Forms.RadioButton
        Me.chkIncludeDeletedOneProduct = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lstSource = New System.Windows.Forms.CheckedListBox
        Me.chkFilterSource = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboReorder = New System.Windows.Forms.ComboBox
        Me.chkInstockReorder = New System.Windows.Forms.CheckBox
        Me.chkIncludeDeleted = New System.Windows.Forms.CheckBox
        Me.chkHideCostProfit = New System.Windows.Forms.CheckBox
        Me.cmdsclear = New System.Windows.Forms.Button
        Me.cmdsall = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblCustomer_Name = New System.Windows.Forms.Label
        Me.lblCustomer_Id = New System.Windows.Forms.Label
        Me.chkFilterCustomer = New System.Windows.Forms.CheckBox
        Me.cmdcclear = New System.Windows.Forms.Button
        Me.cmdcall = New System.Windows.Forms.Button
        Me.cmdmclear = New System.Windows.Forms.Button
        Me.cmdmall = New System.Windows.Forms.Button
        Me.lstCategory = New System.Windows.Forms.CheckedListBox
        Me.lstManuf = New System.Windows.Forms.CheckedListBox
        Me.chkCategory = New System.Windows.Forms.CheckBox
        Me.optTrans = New System.Windows.Forms.RadioButton
        Me.chkManuf = New System.Windows.Forms.CheckBox
        Me.lblUPCSCAN = New System.Windows.Forms.Label
        Me.chkSold = New System.Windows.Forms.CheckBox
        Me.cboUSERID = New System.Windows.Forms.ComboBox
        Me.chkUSERS = New System.Windows.Forms.CheckBox
        Me.chkReceived = New System.Windows.Forms.CheckBox
        Me.chkSpecificItem = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkUseCurrentCost = New System.Windows.Forms.CheckBox
        Me.optNewItem = New System.Windows.Forms.RadioButton
        Me.lblstatus = New System.Windows.Forms.Label
        Me.lblREPNAME = New System.Windows.Forms.Label
        Me.chkAllDates = New System.Windows.Forms.CheckBox
        Me.pdINVENTORY = New System.Drawing.Printing.PrintDocument
        Me.lblautopreview = New System.Windows.Forms.Label
        Me.cmdDisplayReport = New System.Windows.Forms.Button
        Me.panelButtons2 = New System.Windows.Forms.Panel
        Me.cmdClose2 = New System.Windows.Forms.Button
        Me.panelEOD = New System.Windows.Forms.Panel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.panelStore = New System.Windows.Forms.Panel
        Me.cboStore = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.panelBUTTONS.SuspendLayout()
        Me.panelINV.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.panelButtons2.SuspendLayout()
        Me.panelEOD.SuspendLayout()
        Me.panelStore.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdPREVIEW
        '
        Me.cmdPREVIEW.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPREVIEW.Image = CType(resources.GetObject("cmdPREVIEW.Image"), System.Drawing.Image)
        Me.cmdPREVIEW.Location = New System.Drawing.Point(8, 4)
        Me.cmdPREVIEW.Name = "cmdPREVIEW"
        Me.cmdPREVIEW.Size = New System.Drawing.Size(38, 38)
        Me.cmdPREVIEW.TabIndex = 0
        '
        'cmdPRINT
        '
        Me.cmdPRINT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPRINT.Image = CType(resources.GetObject("cmdPRINT.Image"), System.Drawing.Image)
        Me.cmdPRINT.Location = New System.Drawing.Point(52, 4)
        Me.cmdPRINT.Name = "cmdPRINT"
        Me.cmdPRINT.Size = New System.Drawing.Size(38, 38)
        Me.cmdPRINT.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select Date:"
        '
        'dtSELDATE
        '
        Me.dtSELDATE.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtSELDATE.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtSELDATE.Location = New System.Drawing.Point(93, 9)
        Me.dtSELDATE.Name = "dtSELDATE"
        Me.dtSELDATE.Size = New System.Drawing.Size(96, 21)
        Me.dtSELDATE.TabIndex = 1
        '
        'cmdCLOSE
        '
        Me.cmdCLOSE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCLOSE.Location = New System.Drawing.Point(76, 3)
        Me.cmdCLOSE.Name = "cmdCLOSE"
        Me.cmdCLOSE.Size = New System.Drawing.Size(148, 29)
        Me.cmdCLOSE.TabIndex = 0
        Me.cmdCLOSE.Text = "Close"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(400, 40)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 20)
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "End Date:"
        '
        'dtSELDATEEND
        '
        Me.dtSELDATEEND.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtSELDATEEND.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtSELDATEEND.Location = New System.Drawing.Point(93, 36)
        Me.dtSELDATEEND.Name = "dtSELDATEEND"
        Me.dtSELDATEEND.Size = New System.Drawing.Size(96, 21)
        Me.dtSELDATEEND.TabIndex = 4
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Location = New System.Drawing.Point(295, 33)
        Me.PrintPreviewDialog1.MinimumSize = New System.Drawing.Size(375, 250)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.TransparencyKey = System.Drawing.Color.Empty
        Me.PrintPreviewDialog1.Visible = False
        '
        'panelBUTTONS
        '
        Me.panelBUTTONS.Controls.Add(Me.cmdCLOSE)
        Me.panelBUTTONS.Location = New System.Drawing.Point(44, 460)
        Me.panelBUTTONS.Name = "panelBUTTONS"
        Me.panelBUTTONS.Size = New System.Drawing.Size(296, 32)
        Me.panelBUTTONS.TabIndex = 10
        '
        'panelINV
        '
        Me.panelINV.Controls.Add(Me.Label8)
        Me.panelINV.Controls.Add(Me.Panel1)
        Me.panelINV.Controls.Add(Me.chkIncludeDeletedOneProduct)
        Me.panelINV.Controls.Add(Me.Label10)
        Me.panelINV.Controls.Add(Me.lstSource)
        Me.panelINV.Controls.Add(Me.chkFilterSource)
        Me.panelINV.Controls.Add(Me.Label9)
        Me.panelINV.Controls.Add(Me.cboReorder)
        Me.panelINV.Controls.Add(Me.chkInstockReorder)
        Me.panelINV.Controls.Add(Me.chkIncludeDeleted)
        Me.panelINV.Controls.Add(Me.chkHideCostProfit)
        Me.panelINV.Controls.Add(Me.cmdsclear)
        Me.panelINV.Controls.Add(Me.cmdsall)
        Me.panelINV.Controls.Add(Me.Label3)
        Me.panelINV.Controls.Add(Me.lblCustomer_Name)
        Me.panelINV.Controls.Add(Me.lblCustomer_Id)
        Me.panelINV.Controls.Add(Me.chkFilterCustomer)
        Me.panelINV.Controls.Add(Me.cmdcclear)
        Me.panelINV.Controls.Add(Me.cmdcall)
        Me.panelINV.Controls.Add(Me.cmdmclear)
        Me.panelINV.Controls.Add(Me.cmdmall)
        Me.panelINV.Controls.Add(Me.lstCategory)
        Me.panelINV.Controls.Add(Me.lstManuf)
        Me.panelINV.Controls.Add(Me.chkCategory)
        Me.panelINV.Controls.Add(Me.optTrans)
        Me.panelINV.Controls.Add(Me.chkManuf)
        Me.panelINV.Controls.Add(Me.lblUPCSCAN)
        Me.panelINV.Controls.Add(Me.chkSold)
        Me.panelINV.Controls.Add(Me.cboUSERID)
        Me.panelINV.Controls.Add(Me.chkUSERS)
        Me.panelINV.Controls.Add(Me.chkReceived)
        Me.panelINV.Controls.Add(Me.chkSpecificItem)
        Me.panelINV.Controls.Add(Me.Label6)
        Me.panelINV.Controls.Add(Me.chkUseCurrentCost)
        Me.panelINV.Controls.Add(Me.optNewItem)
        Me.panelINV.Location = New System.Drawing.Point(-4, 64)
        Me.panelINV.Name = "panelINV"
        Me.panelINV.Size = New System.Drawing.Size(684, 392)
        Me.panelINV.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label8.Location = New System.Drawing.Point(-8, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(700, 1)
        Me.Label8.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.optShowProducts)
        Me.Panel1.Controls.Add(Me.optShowParts)
        Me.Panel1.Controls.Add(Me.optPartsMisc)
        Me.Panel1.Controls.Add(Me.optServices)
        Me.Panel1.Location = New System.Drawing.Point(16, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(516, 24)
        Me.Panel1.TabIndex = 39
        '
        'optShowProducts
        '
        Me.optShowProducts.Checked = True
        Me.optShowProducts.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optShowProducts.Location = New System.Drawing.Point(0, 0)
        Me.optShowProducts.Name = "optShowProducts"
        Me.optShowProducts.Size = New System.Drawing.Size(132, 24)
        Me.optShowProducts.TabIndex = 0
        Me.optShowProducts.TabStop = True
        Me.optShowProducts.Text = "Show Products"
        '
        'optShowParts
        '
        Me.optShowParts.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optShowParts.Location = New System.Drawing.Point(388, 0)
        Me.optShowParts.Name = "optShowParts"
        Me.optShowParts.Size = New System.Drawing.Size(100, 24)
        Me.optShowParts.TabIndex = 1
        Me.optShowParts.Text = "Show Parts"
        Me.optShowParts.Visible = False
        '
        'optPartsMisc
        '
        Me.optPartsMisc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPartsMisc.Location = New System.Drawing.Point(264, 0)
        Me.optPartsMisc.Name = "optPartsMisc"
        Me.optPartsMisc.Size = New System.Drawing.Size(112, 24)
        Me.optPartsMisc.TabIndex = 3
        Me.optPartsMisc.Text = "Show Misc"
        '
        'optServices
        '
        Me.optServices.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optServices.Location = New System.Drawing.Point(136, 0)
        Me.optServices.Name = "optServices"
        Me.optServices.Size = New System.Drawing.Size(116, 24)
        Me.optServices.TabIndex = 2
        Me.optServices.Text = "Show Services"
        '
        'chkIncludeDeletedOneProduct
        '
        Me.chkIncludeDeletedOneProduct.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncludeDeletedOneProduct.Location = New System.Drawing.Point(456, 37)
        Me.chkIncludeDeletedOneProduct.Name = "chkIncludeDeletedOneProduct"
        Me.chkIncludeDeletedOneProduct.Size = New System.Drawing.Size(109, 18)
        Me.chkIncludeDeletedOneProduct.TabIndex = 4
        Me.chkIncludeDeletedOneProduct.Text = "Include Deleted"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label10.Location = New System.Drawing.Point(-8, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(700, 1)
        Me.Label10.TabIndex = 0
        '
        'lstSource
        '
        Me.lstSource.CheckOnClick = True
        Me.lstSource.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSource.Location = New System.Drawing.Point(376, 200)
        Me.lstSource.Name = "lstSource"
        Me.lstSource.Size = New System.Drawing.Size(176, 100)
        Me.lstSource.TabIndex = 30
        '
        'chkFilterSource
        '
        Me.chkFilterSource.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFilterSource.Location = New System.Drawing.Point(379, 180)
        Me.chkFilterSource.Name = "chkFilterSource"
        Me.chkFilterSource.Size = New System.Drawing.Size(136, 24)
        Me.chkFilterSource.TabIndex = 29
        Me.chkFilterSource.Text = "Filter by Source:"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label9.Location = New System.Drawing.Point(-8, 172)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(700, 1)
        Me.Label9.TabIndex = 16
        '
        'cboReorder
        '
        Me.cboReorder.Location = New System.Drawing.Point(284, 60)
        Me.cboReorder.Name = "cboReorder"
        Me.cboReorder.Size = New System.Drawing.Size(44, 21)
        Me.cboReorder.TabIndex = 4
        Me.cboReorder.Text = "0"
        '
        'chkInstockReorder
        '
        Me.chkInstockReorder.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInstockReorder.Location = New System.Drawing.Point(32, 60)
        Me.chkInstockReorder.Name = "chkInstockReorder"
        Me.chkInstockReorder.Size = New System.Drawing.Size(464, 19)
        Me.chkInstockReorder.TabIndex = 3
        Me.chkInstockReorder.Text = "Show items whose in stock qty is within                of the reorder level."
        '
        'chkIncludeDeleted
        '
        Me.chkIncludeDeleted.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncludeDeleted.Location = New System.Drawing.Point(444, 356)
        Me.chkIncludeDeleted.Name = "chkIncludeDeleted"
        Me.chkIncludeDeleted.Size = New System.Drawing.Size(136, 20)
        Me.chkIncludeDeleted.TabIndex = 36
        Me.chkIncludeDeleted.Text = "Include Deleted"
        '
        'chkHideCostProfit
        '
        Me.chkHideCostProfit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHideCostProfit.Location = New System.Drawing.Point(16, 360)
        Me.chkHideCostProfit.Name = "chkHideCostProfit"
        Me.chkHideCostProfit.Size = New System.Drawing.Size(252, 20)
        Me.chkHideCostProfit.TabIndex = 35
        Me.chkHideCostProfit.Text = "Do Not Show Cost On Report"
        '
        'cmdsclear
        '
        Me.cmdsclear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsclear.Location = New System.Drawing.Point(468, 304)
        Me.cmdsclear.Name = "cmdsclear"
        Me.cmdsclear.Size = New System.Drawing.Size(64, 24)
        Me.cmdsclear.TabIndex = 32
        Me.cmdsclear.Text = "Clear All"
        '
        'cmdsall
        '
        Me.cmdsall.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsall.Location = New System.Drawing.Point(396, 304)
        Me.cmdsall.Name = "cmdsall"
        Me.cmdsall.Size = New System.Drawing.Size(68, 24)
        Me.cmdsall.TabIndex = 31
        Me.cmdsall.Text = "Select All"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label3.Location = New System.Drawing.Point(1, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(700, 1)
        Me.Label3.TabIndex = 8
        '
        'lblCustomer_Name
        '
        Me.lblCustomer_Name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomer_Name.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCustomer_Name.Location = New System.Drawing.Point(144, 132)
        Me.lblCustomer_Name.Name = "lblCustomer_Name"
        Me.lblCustomer_Name.Size = New System.Drawing.Size(216, 18)
        Me.lblCustomer_Name.TabIndex = 13
        Me.lblCustomer_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCustomer_Id
        '
        Me.lblCustomer_Id.Location = New System.Drawing.Point(520, 120)
        Me.lblCustomer_Id.Name = "lblCustomer_Id"
        Me.lblCustomer_Id.Size = New System.Drawing.Size(47, 20)
        Me.lblCustomer_Id.TabIndex = 11
        Me.lblCustomer_Id.Text = "-1"
        Me.lblCustomer_Id.Visible = False
        '
        'chkFilterCustomer
        '
        Me.chkFilterCustomer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFilterCustomer.Location = New System.Drawing.Point(16, 132)
        Me.chkFilterCustomer.Name = "chkFilterCustomer"
        Me.chkFilterCustomer.Size = New System.Drawing.Size(184, 20)
        Me.chkFilterCustomer.TabIndex = 12
        Me.chkFilterCustomer.Text = "Filter by Customer:"
        '
        'cmdcclear
        '
        Me.cmdcclear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcclear.Location = New System.Drawing.Point(98, 304)
        Me.cmdcclear.Name = "cmdcclear"
        Me.cmdcclear.Size = New System.Drawing.Size(74, 24)
        Me.cmdcclear.TabIndex = 20
        Me.cmdcclear.Text = "Clear All"
        '
        'cmdcall
        '
        Me.cmdcall.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcall.Location = New System.Drawing.Point(16, 304)
        Me.cmdcall.Name = "cmdcall"
        Me.cmdcall.Size = New System.Drawing.Size(76, 24)
        Me.cmdcall.TabIndex = 19
        Me.cmdcall.Text = "Select All"
        '
        'cmdmclear
        '
        Me.cmdmclear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdmclear.Location = New System.Drawing.Point(284, 304)
        Me.cmdmclear.Name = "cmdmclear"
        Me.cmdmclear.Size = New System.Drawing.Size(68, 24)
        Me.cmdmclear.TabIndex = 24
        Me.cmdmclear.Text = "Clear All"
        '
        'cmdmall
        '
        Me.cmdmall.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdmall.Location = New System.Drawing.Point(208, 304)
        Me.cmdmall.Name = "cmdmall"
        Me.cmdmall.Size = New System.Drawing.Size(72, 24)
        Me.cmdmall.TabIndex = 23
        Me.cmdmall.Text = "Select All"
        '
        'lstCategory
        '
        Me.lstCategory.CheckOnClick = True
        Me.lstCategory.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCategory.Location = New System.Drawing.Point(16, 200)
        Me.lstCategory.Name = "lstCategory"
        Me.lstCategory.Size = New System.Drawing.Size(176, 100)
        Me.lstCategory.TabIndex = 18
        '
        'lstManuf
        '
        Me.lstManuf.CheckOnClick = True
        Me.lstManuf.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstManuf.Location = New System.Drawing.Point(196, 200)
        Me.lstManuf.Name = "lstManuf"
        Me.lstManuf.Size = New System.Drawing.Size(176, 100)
        Me.lstManuf.TabIndex = 22
        '
        'chkCategory
        '
        Me.chkCategory.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCategory.Location = New System.Drawing.Point(16, 180)
        Me.chkCategory.Name = "chkCategory"
        Me.chkCategory.Size = New System.Drawing.Size(152, 20)
        Me.chkCategory.TabIndex = 17
        Me.chkCategory.Text = "Filter By Category:"
        '
        'optTrans
        '
        Me.optTrans.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTrans.Location = New System.Drawing.Point(16, 84)
        Me.optTrans.Name = "optTrans"
        Me.optTrans.Size = New System.Drawing.Size(352, 20)
        Me.optTrans.TabIndex = 5
        Me.optTrans.Text = "Show Product for Each Transactional Change in Qty"
        '
        'chkManuf
        '
        Me.chkManuf.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkManuf.Location = New System.Drawing.Point(199, 182)
        Me.chkManuf.Name = "chkManuf"
        Me.chkManuf.Size = New System.Drawing.Size(134, 18)
        Me.chkManuf.TabIndex = 21
        Me.chkManuf.Text = "Filter by Manuf.:"
        '
        'lblUPCSCAN
        '
        Me.lblUPCSCAN.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUPCSCAN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblUPCSCAN.Location = New System.Drawing.Point(168, 152)
        Me.lblUPCSCAN.Name = "lblUPCSCAN"
        Me.lblUPCSCAN.Size = New System.Drawing.Size(363, 20)
        Me.lblUPCSCAN.TabIndex = 15
        Me.lblUPCSCAN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkSold
        '
        Me.chkSold.Checked = True
        Me.chkSold.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSold.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSold.Location = New System.Drawing.Point(195, 112)
        Me.chkSold.Name = "chkSold"
        Me.chkSold.Size = New System.Drawing.Size(173, 20)
        Me.chkSold.TabIndex = 10
        Me.chkSold.Text = "Include Inventory Sold"
        '
        'cboUSERID
        '
        Me.cboUSERID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUSERID.Enabled = False
        Me.cboUSERID.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUSERID.Location = New System.Drawing.Point(192, 332)
        Me.cboUSERID.Name = "cboUSERID"
        Me.cboUSERID.Size = New System.Drawing.Size(152, 23)
        Me.cboUSERID.TabIndex = 34
        '
        'chkUSERS
        '
        Me.chkUSERS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUSERS.Location = New System.Drawing.Point(16, 334)
        Me.chkUSERS.Name = "chkUSERS"
        Me.chkUSERS.Size = New System.Drawing.Size(204, 20)
        Me.chkUSERS.TabIndex = 33
        Me.chkUSERS.Text = "Filter By User/Salesperson:"
        '
        'chkReceived
        '
        Me.chkReceived.Checked = True
        Me.chkReceived.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReceived.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkReceived.Location = New System.Drawing.Point(16, 112)
        Me.chkReceived.Name = "chkReceived"
        Me.chkReceived.Size = New System.Drawing.Size(180, 20)
        Me.chkReceived.TabIndex = 9
        Me.chkReceived.Text = "Include Inventory Recv'd"
        '
        'chkSpecificItem
        '
        Me.chkSpecificItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSpecificItem.Location = New System.Drawing.Point(16, 152)
        Me.chkSpecificItem.Name = "chkSpecificItem"
        Me.chkSpecificItem.Size = New System.Drawing.Size(164, 20)
        Me.chkSpecificItem.TabIndex = 14
        Me.chkSpecificItem.Text = "Filter Specific Product:"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label6.Location = New System.Drawing.Point(4, 380)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(700, 1)
        Me.Label6.TabIndex = 37
        '
        'chkUseCurrentCost
        '
        Me.chkUseCurrentCost.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseCurrentCost.Location = New System.Drawing.Point(336, 36)
        Me.chkUseCurrentCost.Name = "chkUseCurrentCost"
        Me.chkUseCurrentCost.Size = New System.Drawing.Size(120, 20)
        Me.chkUseCurrentCost.TabIndex = 3
        Me.chkUseCurrentCost.Text = "Use Current Cost"
        '
        'optNewItem
        '
        Me.optNewItem.Checked = True
        Me.optNewItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optNewItem.Location = New System.Drawing.Point(16, 36)
        Me.optNewItem.Name = "optNewItem"
        Me.optNewItem.Size = New System.Drawing.Size(328, 21)
        Me.optNewItem.TabIndex = 2
        Me.optNewItem.TabStop = True
        Me.optNewItem.Text = "Show One Product Per Line Total with Instock Qty"
        '
        'lblstatus
        '
        Me.lblstatus.BackColor = System.Drawing.Color.Blue
        Me.lblstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatus.ForeColor = System.Drawing.Color.White
        Me.lblstatus.Location = New System.Drawing.Point(0, 500)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(580, 40)
        Me.lblstatus.TabIndex = 12
        Me.lblstatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblREPNAME
        '
        Me.lblREPNAME.Location = New System.Drawing.Point(196, 36)
        Me.lblREPNAME.Name = "lblREPNAME"
        Me.lblREPNAME.Size = New System.Drawing.Size(128, 16)
        Me.lblREPNAME.TabIndex = 5
        Me.lblREPNAME.Visible = False
        '
        'chkAllDates
        '
        Me.chkAllDates.Checked = True
        Me.chkAllDates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAllDates.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllDates.Location = New System.Drawing.Point(196, 10)
        Me.chkAllDates.Name = "chkAllDates"
        Me.chkAllDates.Size = New System.Drawing.Size(168, 22)
        Me.chkAllDates.TabIndex = 2
        Me.chkAllDates.Text = "All Dates"
        '
        'lblautopreview
        '
        Me.lblautopreview.Location = New System.Drawing.Point(488, 44)
        Me.lblautopreview.Name = "lblautopreview"
        Me.lblautopreview.Size = New System.Drawing.Size(68, 20)
        Me.lblautopreview.TabIndex = 7
        Me.lblautopreview.Visible = False
        '
        'cmdDisplayReport
        '
        Me.cmdDisplayReport.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDisplayReport.Location = New System.Drawing.Point(4, 4)
        Me.cmdDisplayReport.Name = "cmdDisplayReport"
        Me.cmdDisplayReport.Size = New System.Drawing.Size(132, 30)
        Me.cmdDisplayReport.TabIndex = 0
        Me.cmdDisplayReport.Text = "Display Report"
        '
        'panelButtons2
        '
        Me.panelButtons2.Controls.Add(Me.cmdClose2)
        Me.panelButtons2.Controls.Add(Me.cmdDisplayReport)
        Me.panelButtons2.Location = New System.Drawing.Point(328, 460)
        Me.panelButtons2.Name = "panelButtons2"
        Me.panelButtons2.Size = New System.Drawing.Size(276, 36)
        Me.panelButtons2.TabIndex = 11
        '
        'cmdClose2
        '
        Me.cmdClose2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose2.Location = New System.Drawing.Point(144, 4)
        Me.cmdClose2.Name = "cmdClose2"
        Me.cmdClose2.Size = New System.Drawing.Size(128, 30)
        Me.cmdClose2.TabIndex = 1
        Me.cmdClose2.Text = "Close"
        '
        'panelEOD
        '
        Me.panelEOD.Controls.Add(Me.cmdPREVIEW)
        Me.panelEOD.Controls.Add(Me.cmdPRINT)
        Me.panelEOD.Controls.Add(Me.Label5)
        Me.panelEOD.Controls.Add(Me.Label4)
        Me.panelEOD.Location = New System.Drawing.Point(296, 4)
        Me.panelEOD.Name = "panelEOD"
        Me.panelEOD.Size = New System.Drawing.Size(96, 59)
        Me.panelEOD.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(60, 41)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 19)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Print"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 19)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Preview"
        '
        'panelStore
        '
        Me.panelStore.Controls.Add(Me.cboStore)
        Me.panelStore.Controls.Add(Me.Label7)
        Me.panelStore.Location = New System.Drawing.Point(400, 6)
        Me.panelStore.Name = "panelStore"
        Me.panelStore.Size = New System.Drawing.Size(272, 28)
        Me.panelStore.TabIndex = 6
        '
        'cboStore
        '
        Me.cboStore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStore.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboStore.Location = New System.Drawing.Point(83, 4)
        Me.cboStore.Name = "cboStore"
        Me.cboStore.Size = New System.Drawing.Size(185, 23)
        Me.cboStore.TabIndex = 1
        Me.cboStore.Visible = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 16)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Filter Store:"
        Me.Label7.Visible = False
        '
        'frmREPORT
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(558, 538)
        Me.Controls.Add(Me.panelStore)
        Me.Controls.Add(Me.panelEOD)
        Me.Controls.Add(Me.panelButtons2)
        Me.Controls.Add(Me.lblautopreview)
        Me.Controls.Add(Me.chkAllDates)
        Me.Controls.Add(Me.panelBUTTONS)
        Me.Controls.Add(Me.lblREPNAME)
        Me.Controls.Add(Me.panelINV)
        Me.Controls.Add(Me.dtSELDATEEND)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.dtSELDATE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblstatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmREPORT"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "End of Day Totals Report"
        Me.panelBUTTONS.ResumeLayout(False)
        Me.panelINV.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.panelButtons2.ResumeLayout(False)
        Me.panelEOD.ResumeLayout(False)
        Me.panelStore.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
