Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMAIN))
        Me.cmdSAVE_ORDER = New System.Windows.Forms.Button
        Me.cmdNEW_ORDER = New System.Windows.Forms.Button
        Me.txtFIRSTNAME = New System.Windows.Forms.TextBox
        Me.txtLASTNAME = New System.Windows.Forms.TextBox
        Me.txtADDRESS = New System.Windows.Forms.TextBox
        Me.txtCITY = New System.Windows.Forms.TextBox
        Me.txtSTATE = New System.Windows.Forms.TextBox
        Me.txtZIP = New System.Windows.Forms.TextBox
        Me.txtPHONE = New System.Windows.Forms.TextBox
        Me.txtEMAIL = New System.Windows.Forms.TextBox
        Me.lblcapGIFT_CERT_AMOUNT = New System.Windows.Forms.Label
        Me.txtGIFT_CERT_NO = New System.Windows.Forms.TextBox
        Me.lblcapGIFT_CERT_NO = New System.Windows.Forms.Label
        Me.lblTOTAL = New System.Windows.Forms.Label
        Me.lblDISCOUNT = New System.Windows.Forms.Label
        Me.lblTAX = New System.Windows.Forms.Label
        Me.lblSUBTOTAL = New System.Windows.Forms.Label
        Me.lblcapDISCOUNT = New System.Windows.Forms.Label
        Me.lblcapTOTAL = New System.Windows.Forms.Label
        Me.lblcapTAX = New System.Windows.Forms.Label
        Me.lblcapSUBTOTAL = New System.Windows.Forms.Label
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.tblCART = New System.Windows.Forms.DataGridTableStyle
        Me.colUPC_SCAN = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colQTY = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colDESCRIPTION = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colUNIT_PRICE = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colTOTAL = New System.Windows.Forms.DataGridTextBoxColumn
        Me.colREMOVE = New System.Windows.Forms.DataGridTextBoxColumn
        Me.txtPAYTYPE = New System.Windows.Forms.ComboBox
        Me.lblORDER_NO = New System.Windows.Forms.Label
        Me.lblORDER_DATE = New System.Windows.Forms.Label
        Me.lblcapPAYTYPE = New System.Windows.Forms.Label
        Me.lblcapORDER_NO = New System.Windows.Forms.Label
        Me.lblcap_ORDER_DATE = New System.Windows.Forms.Label
        Me.lblcapAFFILIATE = New System.Windows.Forms.Label
        Me.lblMYCOMPANY_TELFAX = New System.Windows.Forms.Label
        Me.lblMYCOMPANY_CSZ = New System.Windows.Forms.Label
        Me.lblMYCOMPANY_ADDRESS = New System.Windows.Forms.Label
        Me.lblMYCOMPANY_NAME = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuLogIn = New System.Windows.Forms.MenuItem
        Me.mnuLogOut = New System.Windows.Forms.MenuItem
        Me.mnuBackupDatabase = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.mnuQUIT = New System.Windows.Forms.MenuItem
        Me.mnuMAINOPTIONS = New System.Windows.Forms.MenuItem
        Me.mnuGETORDER = New System.Windows.Forms.MenuItem
        Me.mnuNewOrder = New System.Windows.Forms.MenuItem
        Me.mnuSAVE = New System.Windows.Forms.MenuItem
        Me.mnuPRINTPREV = New System.Windows.Forms.MenuItem
        Me.mnuPRINT = New System.Windows.Forms.MenuItem
        Me.mnuEditCustomer = New System.Windows.Forms.MenuItem
        Me.mnuVOID = New System.Windows.Forms.MenuItem
        Me.mnuSAVEQUOTE = New System.Windows.Forms.MenuItem
        Me.mnuGETQUOTE = New System.Windows.Forms.MenuItem
        Me.mnuDELETEQUOTE = New System.Windows.Forms.MenuItem
        Me.mnuMAINREPORTS = New System.Windows.Forms.MenuItem
        Me.mnuREP_INVENTORY = New System.Windows.Forms.MenuItem
        Me.mnuBookedSales = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuREP_ENDOFDAY = New System.Windows.Forms.MenuItem
        Me.mnuMAINSETUP = New System.Windows.Forms.MenuItem
        Me.mnuEditProductInventory = New System.Windows.Forms.MenuItem
        Me.mnuPassword = New System.Windows.Forms.MenuItem
        Me.mnuSETTINGS = New System.Windows.Forms.MenuItem
        Me.mnubarSetup = New System.Windows.Forms.MenuItem
        Me.mnuCompanyInfo = New System.Windows.Forms.MenuItem
        Me.mnuSETUPDB = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuABOUT = New System.Windows.Forms.MenuItem
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblSTATUS = New System.Windows.Forms.Label
        Me.txtGIFT_CERT_AMT = New System.Windows.Forms.TextBox
        Me.lblcappaynotes = New System.Windows.Forms.Label
        Me.txtPAY_TYPE_DETAILS = New System.Windows.Forms.TextBox
        Me.lblcapEXP_DATE = New System.Windows.Forms.Label
        Me.txtEXP_DATE = New System.Windows.Forms.TextBox
        Me.cmdALI = New System.Windows.Forms.Button
        Me.lblcapUPC_SCAN = New System.Windows.Forms.Label
        Me.lblCUSTOMER_ID = New System.Windows.Forms.Label
        Me.cmdSELCUST = New System.Windows.Forms.Button
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.lblline = New System.Windows.Forms.Label
        Me.txtPAYTYPE2 = New System.Windows.Forms.ComboBox
        Me.chkTAX_EXEMPT = New System.Windows.Forms.CheckBox
        Me.txtTAX_EXEMPT_NO = New System.Windows.Forms.TextBox
        Me.txtTAXRATE = New System.Windows.Forms.Label
        Me.lblcapGIFTCERT = New System.Windows.Forms.Label
        Me.lblGIFTCERT = New System.Windows.Forms.Label
        Me.txtDISCOUNT_RATE = New System.Windows.Forms.TextBox
        Me.lblcapDISCOUNT_RATE = New System.Windows.Forms.Label
        Me.lblQUOTE_NO = New System.Windows.Forms.Label
        Me.lblVOIDED = New System.Windows.Forms.Label
        Me.lblcapTOTAL_DUE = New System.Windows.Forms.Label
        Me.lblTOTAL_DUE = New System.Windows.Forms.Label
        Me.lblRET_SUBTOTAL = New System.Windows.Forms.Label
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.lblusername = New System.Windows.Forms.Label
        Me.lbluserid = New System.Windows.Forms.Label
        Me.txtUPC_SCAN = New System.Windows.Forms.ComboBox
        Me.lblQUOTE_STATUS = New System.Windows.Forms.Label
        Me.lblcopyright = New System.Windows.Forms.Label
        Me.lbluserid_name = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblSHIPPING = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtSHIPPING_FEE = New System.Windows.Forms.TextBox
        Me.cmdALIGC = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblGIFTCARDBAL = New System.Windows.Forms.Label
        Me.cmdGCHIST = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtSource_Name = New System.Windows.Forms.ComboBox
        Me.cmdAddSource = New System.Windows.Forms.Button
        Me.lblSource_Id = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSTORE_NAME = New System.Windows.Forms.ComboBox
        Me.cmdAddStore = New System.Windows.Forms.Button
        Me.lblSTORE_ID = New System.Windows.Forms.Label
        Me.cmdSelDate = New System.Windows.Forms.Button
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar
        Me.imgBlueLine = New System.Windows.Forms.Label
        Me.txtAKMPROSHOP_ID = New System.Windows.Forms.TextBox
        Me.lblLastName = New System.Windows.Forms.Label
        Me.lblfirstname = New System.Windows.Forms.Label
        Me.lbladdress = New System.Windows.Forms.Label
        Me.lblcity = New System.Windows.Forms.Label
        Me.lblstate = New System.Windows.Forms.Label
        Me.lblzip = New System.Windows.Forms.Label
        Me.lblphone = New System.Windows.Forms.Label
        Me.lblemail = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.chkCUST_DISCOUNT = New System.Windows.Forms.CheckBox
        Me.chkPaidInFull = New System.Windows.Forms.CheckBox
        Me.lblTAX_EXEMPT_SERVICE = New System.Windows.Forms.Label
        Me.lblTAX_EXEMPT_MISC = New System.Windows.Forms.Label
        Me.lblDELIVERY_CATEGORY = New System.Windows.Forms.Label
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'cmdSAVE_ORDER
        Me.cmdSAVE_ORDER.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSAVE_ORDER.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSAVE_ORDER.Location = New System.Drawing.Point(16, 576)
        Me.cmdSAVE_ORDER.Name = "cmdSAVE_ORDER"
        Me.cmdSAVE_ORDER.Size = New System.Drawing.Size(120, 32)
        Me.cmdSAVE_ORDER.TabIndex = 75
        Me.cmdSAVE_ORDER.Text = "Save Order"
        'cmdNEW_ORDER
        Me.cmdNEW_ORDER.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNEW_ORDER.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNEW_ORDER.Location = New System.Drawing.Point(272, 576)
        Me.cmdNEW_ORDER.Name = "cmdNEW_ORDER"
        Me.cmdNEW_ORDER.Size = New System.Drawing.Size(120, 32)
        Me.cmdNEW_ORDER.TabIndex = 78
        Me.cmdNEW_ORDER.Text = "New Order"
        'txtFIRSTNAME
        Me.txtFIRSTNAME.BackColor = System.Drawing.Color.White
        Me.txtFIRSTNAME.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFIRSTNAME.Location = New System.Drawing.Point(312, 88)
        Me.txtFIRSTNAME.MaxLength = 15
        Me.txtFIRSTNAME.Name = "txtFIRSTNAME"
        Me.txtFIRSTNAME.Size = New System.Drawing.Size(147, 22)
        Me.txtFIRSTNAME.TabIndex = 18
        Me.txtFIRSTNAME.Text = ""
        'txtLASTNAME
        Me.txtLASTNAME.BackColor = System.Drawing.Color.White
        Me.txtLASTNAME.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLASTNAME.Location = New System.Drawing.Point(99, 88)
        Me.txtLASTNAME.MaxLength = 20
        Me.txtLASTNAME.Name = "txtLASTNAME"
        Me.txtLASTNAME.Size = New System.Drawing.Size(211, 22)
        Me.txtLASTNAME.TabIndex = 17
        Me.txtLASTNAME.Text = ""
        'txtADDRESS
        Me.txtADDRESS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtADDRESS.Location = New System.Drawing.Point(99, 112)
        Me.txtADDRESS.MaxLength = 30
        Me.txtADDRESS.Name = "txtADDRESS"
        Me.txtADDRESS.Size = New System.Drawing.Size(293, 22)
        Me.txtADDRESS.TabIndex = 21
        Me.txtADDRESS.Text = ""
        'txtCITY
        Me.txtCITY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCITY.Location = New System.Drawing.Point(99, 136)
        Me.txtCITY.MaxLength = 25
        Me.txtCITY.Name = "txtCITY"
        Me.txtCITY.Size = New System.Drawing.Size(160, 22)
        Me.txtCITY.TabIndex = 25
        Me.txtCITY.Text = ""
        'txtSTATE
        Me.txtSTATE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSTATE.Location = New System.Drawing.Point(259, 136)
        Me.txtSTATE.MaxLength = 2
        Me.txtSTATE.Name = "txtSTATE"
        Me.txtSTATE.Size = New System.Drawing.Size(45, 22)
        Me.txtSTATE.TabIndex = 26
        Me.txtSTATE.Text = ""
        'txtZIP
        Me.txtZIP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZIP.Location = New System.Drawing.Point(305, 136)
        Me.txtZIP.MaxLength = 10
        Me.txtZIP.Name = "txtZIP"
        Me.txtZIP.Size = New System.Drawing.Size(87, 22)
        Me.txtZIP.TabIndex = 27
        Me.txtZIP.Text = ""
        'txtPHONE
        Me.txtPHONE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPHONE.Location = New System.Drawing.Point(99, 160)
        Me.txtPHONE.MaxLength = 14
        Me.txtPHONE.Name = "txtPHONE"
        Me.txtPHONE.Size = New System.Drawing.Size(205, 22)
        Me.txtPHONE.TabIndex = 28
        Me.txtPHONE.Text = ""
        'txtEMAIL
        Me.txtEMAIL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEMAIL.Location = New System.Drawing.Point(99, 184)
        Me.txtEMAIL.MaxLength = 40
        Me.txtEMAIL.Name = "txtEMAIL"
        Me.txtEMAIL.Size = New System.Drawing.Size(245, 22)
        Me.txtEMAIL.TabIndex = 29
        Me.txtEMAIL.Text = ""
        'lblcapGIFT_CERT_AMOUNT
        Me.lblcapGIFT_CERT_AMOUNT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcapGIFT_CERT_AMOUNT.Location = New System.Drawing.Point(414, 569)
        Me.lblcapGIFT_CERT_AMOUNT.Name = "lblcapGIFT_CERT_AMOUNT"
        Me.lblcapGIFT_CERT_AMOUNT.Size = New System.Drawing.Size(161, 16)
        Me.lblcapGIFT_CERT_AMOUNT.TabIndex = 62
        Me.lblcapGIFT_CERT_AMOUNT.Text = "Gift Card Amt. Used:"
        'txtGIFT_CERT_NO
        Me.txtGIFT_CERT_NO.BackColor = System.Drawing.SystemColors.Window
        Me.txtGIFT_CERT_NO.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGIFT_CERT_NO.Location = New System.Drawing.Point(539, 539)
        Me.txtGIFT_CERT_NO.Name = "txtGIFT_CERT_NO"
        Me.txtGIFT_CERT_NO.Size = New System.Drawing.Size(168, 22)
        Me.txtGIFT_CERT_NO.TabIndex = 60
        Me.txtGIFT_CERT_NO.Text = ""
        'lblcapGIFT_CERT_NO
        Me.lblcapGIFT_CERT_NO.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcapGIFT_CERT_NO.Location = New System.Drawing.Point(414, 542)
        Me.lblcapGIFT_CERT_NO.Name = "lblcapGIFT_CERT_NO"
        Me.lblcapGIFT_CERT_NO.Size = New System.Drawing.Size(187, 16)
        Me.lblcapGIFT_CERT_NO.TabIndex = 59
        Me.lblcapGIFT_CERT_NO.Text = "Gift Card Barcode:"
        'lblTOTAL
        Me.lblTOTAL.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTOTAL.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblTOTAL.Location = New System.Drawing.Point(872, 641)
        Me.lblTOTAL.Name = "lblTOTAL"
        Me.lblTOTAL.Size = New System.Drawing.Size(120, 16)
        Me.lblTOTAL.TabIndex = 92
        Me.lblTOTAL.Text = "0.00"
        Me.lblTOTAL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblDISCOUNT
        Me.lblDISCOUNT.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDISCOUNT.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblDISCOUNT.Location = New System.Drawing.Point(864, 581)
        Me.lblDISCOUNT.Name = "lblDISCOUNT"
        Me.lblDISCOUNT.Size = New System.Drawing.Size(128, 16)
        Me.lblDISCOUNT.TabIndex = 86
        Me.lblDISCOUNT.Text = "0.00"
        Me.lblDISCOUNT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblTAX
        Me.lblTAX.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTAX.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblTAX.Location = New System.Drawing.Point(856, 601)
        Me.lblTAX.Name = "lblTAX"
        Me.lblTAX.Size = New System.Drawing.Size(136, 16)
        Me.lblTAX.TabIndex = 89
        Me.lblTAX.Text = "0.00"
        Me.lblTAX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblSUBTOTAL
        Me.lblSUBTOTAL.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSUBTOTAL.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblSUBTOTAL.Location = New System.Drawing.Point(864, 543)
        Me.lblSUBTOTAL.Name = "lblSUBTOTAL"
        Me.lblSUBTOTAL.Size = New System.Drawing.Size(128, 16)
        Me.lblSUBTOTAL.TabIndex = 82
        Me.lblSUBTOTAL.Text = "0.00"
        Me.lblSUBTOTAL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblcapDISCOUNT
        Me.lblcapDISCOUNT.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcapDISCOUNT.Location = New System.Drawing.Point(802, 581)
        Me.lblcapDISCOUNT.Name = "lblcapDISCOUNT"
        Me.lblcapDISCOUNT.Size = New System.Drawing.Size(93, 16)
        Me.lblcapDISCOUNT.TabIndex = 85
        Me.lblcapDISCOUNT.Text = "Discount:"
        Me.lblcapDISCOUNT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblcapTOTAL
        Me.lblcapTOTAL.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcapTOTAL.Location = New System.Drawing.Point(726, 641)
        Me.lblcapTOTAL.Name = "lblcapTOTAL"
        Me.lblcapTOTAL.Size = New System.Drawing.Size(168, 16)
        Me.lblcapTOTAL.TabIndex = 72
        Me.lblcapTOTAL.Text = "SALE TOTAL:"
        Me.lblcapTOTAL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblcapTAX
        Me.lblcapTAX.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcapTAX.Location = New System.Drawing.Point(809, 601)
        Me.lblcapTAX.Name = "lblcapTAX"
        Me.lblcapTAX.Size = New System.Drawing.Size(86, 16)
        Me.lblcapTAX.TabIndex = 88
        Me.lblcapTAX.Text = "Tax:"
        Me.lblcapTAX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblcapSUBTOTAL
        Me.lblcapSUBTOTAL.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcapSUBTOTAL.Location = New System.Drawing.Point(801, 541)
        Me.lblcapSUBTOTAL.Name = "lblcapSUBTOTAL"
        Me.lblcapSUBTOTAL.Size = New System.Drawing.Size(94, 16)
        Me.lblcapSUBTOTAL.TabIndex = 81
        Me.lblcapSUBTOTAL.Text = "Sub Total:"
        Me.lblcapSUBTOTAL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'DataGrid1
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGrid1.HeaderBackColor = System.Drawing.Color.CornflowerBlue
        Me.DataGrid1.HeaderFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(13, 216)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.PreferredColumnWidth = 30
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.RowHeadersVisible = False
        Me.DataGrid1.RowHeaderWidth = 20
        Me.DataGrid1.Size = New System.Drawing.Size(987, 312)
        Me.DataGrid1.TabIndex = 57
        Me.DataGrid1.TableStyles.AddRange(New System.Windows.Forms.DataGridTableStyle() {Me.tblCART})
        Me.DataGrid1.TabStop = False
        'tblCART
        Me.tblCART.AllowSorting = False
        Me.tblCART.DataGrid = Me.DataGrid1
        Me.tblCART.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Me.colUPC_SCAN, Me.colQTY, Me.colDESCRIPTION, Me.colUNIT_PRICE, Me.colTOTAL, Me.colREMOVE})
        Me.tblCART.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.tblCART.MappingName = ""
        'colUPC_SCAN
        Me.colUPC_SCAN.Format = ""
        Me.colUPC_SCAN.FormatInfo = Nothing
        Me.colUPC_SCAN.HeaderText = "UPC Scan"
        Me.colUPC_SCAN.MappingName = "UPC_SCAN"
        Me.colUPC_SCAN.NullText = ""
        Me.colUPC_SCAN.Width = 115
        'colQTY
        Me.colQTY.Format = ""
        Me.colQTY.FormatInfo = Nothing
        Me.colQTY.HeaderText = "Qty"
        Me.colQTY.MappingName = "QTY"
        Me.colQTY.NullText = "1"
        Me.colQTY.Width = 30
        'colDESCRIPTION
        Me.colDESCRIPTION.Format = ""
        Me.colDESCRIPTION.FormatInfo = Nothing
        Me.colDESCRIPTION.HeaderText = "Description"
        Me.colDESCRIPTION.MappingName = "DESCRIPTION"
        Me.colDESCRIPTION.NullText = ""
        Me.colDESCRIPTION.Width = 600
        'colUNIT_PRICE
        Me.colUNIT_PRICE.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.colUNIT_PRICE.Format = "#####.00"
        Me.colUNIT_PRICE.FormatInfo = Nothing
        Me.colUNIT_PRICE.HeaderText = "Unit Price_"
        Me.colUNIT_PRICE.MappingName = "PRICE"
        Me.colUNIT_PRICE.NullText = "0.00"
        Me.colUNIT_PRICE.Width = 90
        'colTOTAL
        Me.colTOTAL.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.colTOTAL.Format = "#####.00"
        Me.colTOTAL.FormatInfo = Nothing
        Me.colTOTAL.HeaderText = "TOTAL"
        Me.colTOTAL.MappingName = "TOTAL_PRICE"
        Me.colTOTAL.NullText = "0.00"
        Me.colTOTAL.ReadOnly = True
        Me.colTOTAL.Width = 75
        'colREMOVE
        Me.colREMOVE.Format = ""
        Me.colREMOVE.FormatInfo = Nothing
        Me.colREMOVE.MappingName = ""
        Me.colREMOVE.Width = 75
        'txtPAYTYPE
        Me.txtPAYTYPE.BackColor = System.Drawing.SystemColors.Window
        Me.txtPAYTYPE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtPAYTYPE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAYTYPE.Location = New System.Drawing.Point(674, 112)
        Me.txtPAYTYPE.Name = "txtPAYTYPE"
        Me.txtPAYTYPE.Size = New System.Drawing.Size(192, 24)
        Me.txtPAYTYPE.TabIndex = 48
        'lblORDER_NO
        Me.lblORDER_NO.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblORDER_NO.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblORDER_NO.Location = New System.Drawing.Point(916, 7)
        Me.lblORDER_NO.Name = "lblORDER_NO"
        Me.lblORDER_NO.Size = New System.Drawing.Size(86, 19)
        Me.lblORDER_NO.TabIndex = 12
        Me.lblORDER_NO.Text = "0"
        'lblORDER_DATE
        Me.lblORDER_DATE.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblORDER_DATE.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblORDER_DATE.Location = New System.Drawing.Point(865, 30)
        Me.lblORDER_DATE.Name = "lblORDER_DATE"
        Me.lblORDER_DATE.Size = New System.Drawing.Size(125, 24)
        Me.lblORDER_DATE.TabIndex = 13
        Me.lblORDER_DATE.Text = "01/01/2004"
        'lblcapPAYTYPE
        Me.lblcapPAYTYPE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcapPAYTYPE.Location = New System.Drawing.Point(561, 114)
        Me.lblcapPAYTYPE.Name = "lblcapPAYTYPE"
        Me.lblcapPAYTYPE.Size = New System.Drawing.Size(112, 21)
        Me.lblcapPAYTYPE.TabIndex = 47
        Me.lblcapPAYTYPE.Text = "Payment Type:"
        'lblcapORDER_NO
        Me.lblcapORDER_NO.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcapORDER_NO.Location = New System.Drawing.Point(772, 7)
        Me.lblcapORDER_NO.Name = "lblcapORDER_NO"
        Me.lblcapORDER_NO.Size = New System.Drawing.Size(136, 21)
        Me.lblcapORDER_NO.TabIndex = 10
        Me.lblcapORDER_NO.Text = "Order #:"
        Me.lblcapORDER_NO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblcap_ORDER_DATE
        Me.lblcap_ORDER_DATE.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcap_ORDER_DATE.Location = New System.Drawing.Point(767, 32)
        Me.lblcap_ORDER_DATE.Name = "lblcap_ORDER_DATE"
        Me.lblcap_ORDER_DATE.Size = New System.Drawing.Size(96, 18)
        Me.lblcap_ORDER_DATE.TabIndex = 11
        Me.lblcap_ORDER_DATE.Text = "Date:"
        Me.lblcap_ORDER_DATE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblcapAFFILIATE
        Me.lblcapAFFILIATE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcapAFFILIATE.Location = New System.Drawing.Point(561, 57)
        Me.lblcapAFFILIATE.Name = "lblcapAFFILIATE"
        Me.lblcapAFFILIATE.Size = New System.Drawing.Size(138, 23)
        Me.lblcapAFFILIATE.TabIndex = 14
        Me.lblcapAFFILIATE.Text = "Taken By:"
        'lblMYCOMPANY_TELFAX
        Me.lblMYCOMPANY_TELFAX.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMYCOMPANY_TELFAX.Location = New System.Drawing.Point(201, 57)
        Me.lblMYCOMPANY_TELFAX.Name = "lblMYCOMPANY_TELFAX"
        Me.lblMYCOMPANY_TELFAX.Size = New System.Drawing.Size(282, 16)
        Me.lblMYCOMPANY_TELFAX.TabIndex = 4
        Me.lblMYCOMPANY_TELFAX.Text = "Tel: 1-800-555-1212" & ChrW(160) & ChrW(160) & ChrW(160) & "Fax: 555-555-0123"
        'lblMYCOMPANY_CSZ
        Me.lblMYCOMPANY_CSZ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMYCOMPANY_CSZ.Location = New System.Drawing.Point(201, 41)
        Me.lblMYCOMPANY_CSZ.Name = "lblMYCOMPANY_CSZ"
        Me.lblMYCOMPANY_CSZ.Size = New System.Drawing.Size(282, 16)
        Me.lblMYCOMPANY_CSZ.TabIndex = 3
        Me.lblMYCOMPANY_CSZ.Text = "Sample Town, NY 11703"
        'lblMYCOMPANY_ADDRESS
        Me.lblMYCOMPANY_ADDRESS.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMYCOMPANY_ADDRESS.Location = New System.Drawing.Point(202, 25)
        Me.lblMYCOMPANY_ADDRESS.Name = "lblMYCOMPANY_ADDRESS"
        Me.lblMYCOMPANY_ADDRESS.Size = New System.Drawing.Size(282, 16)
        Me.lblMYCOMPANY_ADDRESS.TabIndex = 2
        Me.lblMYCOMPANY_ADDRESS.Text = "5 Sample Road"
        'lblMYCOMPANY_NAME
        Me.lblMYCOMPANY_NAME.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMYCOMPANY_NAME.Location = New System.Drawing.Point(201, 8)
        Me.lblMYCOMPANY_NAME.Name = "lblMYCOMPANY_NAME"
        Me.lblMYCOMPANY_NAME.Size = New System.Drawing.Size(282, 17)
        Me.lblMYCOMPANY_NAME.TabIndex = 1
        Me.lblMYCOMPANY_NAME.Text = "My Sample Company"
        'PictureBox1
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 9)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(188, 64)
        Me.PictureBox1.TabIndex = 30
        Me.PictureBox1.TabStop = False
        'MainMenu1
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.mnuMAINOPTIONS, Me.mnuMAINREPORTS, Me.mnuMAINSETUP, Me.MenuItem2})
        'MenuItem3
        Me.MenuItem3.Index = 0
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuLogIn, Me.mnuLogOut, Me.mnuBackupDatabase, Me.MenuItem7, Me.mnuQUIT})
        Me.MenuItem3.Text = "Log In/Log Out                  "
        'mnuLogIn
        Me.mnuLogIn.Index = 0
        Me.mnuLogIn.Shortcut = System.Windows.Forms.Shortcut.CtrlL
        Me.mnuLogIn.Text = "Log In POS Pro Shop"
        'mnuLogOut
        Me.mnuLogOut.Index = 1
        Me.mnuLogOut.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.mnuLogOut.Text = "Log Out POS Pro Shop"
        'mnuBackupDatabase
        Me.mnuBackupDatabase.Index = 2
        Me.mnuBackupDatabase.Text = "Backup Database"
        'MenuItem7
        Me.MenuItem7.Index = 3
        Me.MenuItem7.Text = "-"
        'mnuQUIT
        Me.mnuQUIT.Index = 4
        Me.mnuQUIT.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftX
        Me.mnuQUIT.Text = "Quit POS Pro Shop"
        'mnuMAINOPTIONS
        Me.mnuMAINOPTIONS.Index = 1
        Me.mnuMAINOPTIONS.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuGETORDER, Me.mnuNewOrder, Me.mnuSAVE, Me.mnuPRINTPREV, Me.mnuPRINT, Me.mnuEditCustomer, Me.mnuVOID, Me.mnuSAVEQUOTE, Me.mnuGETQUOTE, Me.mnuDELETEQUOTE})
        Me.mnuMAINOPTIONS.Text = "Options                       "
        'mnuGETORDER
        Me.mnuGETORDER.Index = 0
        Me.mnuGETORDER.Shortcut = System.Windows.Forms.Shortcut.CtrlG
        Me.mnuGETORDER.Text = "Select Order"
        'mnuNewOrder
        Me.mnuNewOrder.Index = 1
        Me.mnuNewOrder.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.mnuNewOrder.Text = "New Order"
        'mnuSAVE
        Me.mnuSAVE.Index = 2
        Me.mnuSAVE.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.mnuSAVE.Text = "Save Order"
        'mnuPRINTPREV
        Me.mnuPRINTPREV.Index = 3
        Me.mnuPRINTPREV.Shortcut = System.Windows.Forms.Shortcut.CtrlR
        Me.mnuPRINTPREV.Text = "Preview Print"
        'mnuPRINT
        Me.mnuPRINT.Index = 4
        Me.mnuPRINT.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.mnuPRINT.Text = "Print Order"
        'mnuEditCustomer
        Me.mnuEditCustomer.Index = 5
        Me.mnuEditCustomer.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftC
        Me.mnuEditCustomer.Text = "Edit Customer"
        'mnuVOID
        Me.mnuVOID.Index = 6
        Me.mnuVOID.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftV
        Me.mnuVOID.Text = "Void Order"
        'mnuSAVEQUOTE
        Me.mnuSAVEQUOTE.Index = 7
        Me.mnuSAVEQUOTE.Shortcut = System.Windows.Forms.Shortcut.CtrlQ
        Me.mnuSAVEQUOTE.Text = "Save Quote"
        Me.mnuSAVEQUOTE.Visible = False
        'mnuGETQUOTE
        Me.mnuGETQUOTE.Index = 8
        Me.mnuGETQUOTE.Shortcut = System.Windows.Forms.Shortcut.CtrlU
        Me.mnuGETQUOTE.Text = "Select Quote"
        Me.mnuGETQUOTE.Visible = False
        'mnuDELETEQUOTE
        Me.mnuDELETEQUOTE.Index = 9
        Me.mnuDELETEQUOTE.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        Me.mnuDELETEQUOTE.Text = "Delete Quote"
        Me.mnuDELETEQUOTE.Visible = False
        'mnuMAINREPORTS
        Me.mnuMAINREPORTS.Index = 2
        Me.mnuMAINREPORTS.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuREP_INVENTORY, Me.mnuBookedSales, Me.MenuItem1, Me.mnuREP_ENDOFDAY})
        Me.mnuMAINREPORTS.Text = "Reports                        "
        'mnuREP_INVENTORY
        Me.mnuREP_INVENTORY.Index = 0
        Me.mnuREP_INVENTORY.Shortcut = System.Windows.Forms.Shortcut.CtrlI
        Me.mnuREP_INVENTORY.Text = "Inventory Reports"
        'mnuBookedSales
        Me.mnuBookedSales.Index = 1
        Me.mnuBookedSales.Shortcut = System.Windows.Forms.Shortcut.CtrlB
        Me.mnuBookedSales.Text = "Sales Order Reports"
        'MenuItem1
        Me.MenuItem1.Index = 2
        Me.MenuItem1.Text = "-"
        'mnuREP_ENDOFDAY
        Me.mnuREP_ENDOFDAY.Index = 3
        Me.mnuREP_ENDOFDAY.Shortcut = System.Windows.Forms.Shortcut.CtrlT
        Me.mnuREP_ENDOFDAY.Text = "End of Day Totals"
        'mnuMAINSETUP
        Me.mnuMAINSETUP.Index = 3
        Me.mnuMAINSETUP.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEditProductInventory, Me.mnuPassword, Me.mnuSETTINGS, Me.mnubarSetup, Me.mnuCompanyInfo, Me.mnuSETUPDB})
        Me.mnuMAINSETUP.Text = "Setup                             "
        'mnuEditProductInventory
        Me.mnuEditProductInventory.Index = 0
        Me.mnuEditProductInventory.Text = "Add/Edit Inventory"
        'mnuPassword
        Me.mnuPassword.Index = 1
        Me.mnuPassword.Text = "Add/Edit User Passwords"
        'mnuSETTINGS
        Me.mnuSETTINGS.Index = 2
        Me.mnuSETTINGS.Text = "Additional Settings"
        'mnubarSetup
        Me.mnubarSetup.Index = 3
        Me.mnubarSetup.Text = "-"
        'mnuCompanyInfo
        Me.mnuCompanyInfo.Index = 4
        Me.mnuCompanyInfo.Text = "Setup Company Information"
        'mnuSETUPDB
        Me.mnuSETUPDB.Index = 5
        Me.mnuSETUPDB.Text = "Setup Database Connections"
        'MenuItem2
        Me.MenuItem2.Index = 4
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuABOUT})
        Me.MenuItem2.Text = "Help                             "
        'mnuABOUT
        Me.mnuABOUT.Index = 0
        Me.mnuABOUT.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.mnuABOUT.Text = "About POS Pro Shop"
        'Label20
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(14, 91)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(98, 15)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "Last/First:"
        'Label21
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(14, 115)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(98, 15)
        Me.Label21.TabIndex = 20
        Me.Label21.Text = "Address:"
        'Label22
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(14, 139)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(90, 23)
        Me.Label22.TabIndex = 24
        Me.Label22.Text = "City, St, Zip:"
        'Label23
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(14, 164)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(82, 17)
        Me.Label23.TabIndex = 32
        Me.Label23.Text = "Phone:"
        'Label24
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(14, 188)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(81, 19)
        Me.Label24.TabIndex = 36
        Me.Label24.Text = "Email:"
        'lblSTATUS
        Me.lblSTATUS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSTATUS.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblSTATUS.Location = New System.Drawing.Point(16, 621)
        Me.lblSTATUS.Name = "lblSTATUS"
        Me.lblSTATUS.Size = New System.Drawing.Size(376, 40)
        Me.lblSTATUS.TabIndex = 79
        'txtGIFT_CERT_AMT
        Me.txtGIFT_CERT_AMT.BackColor = System.Drawing.SystemColors.Window
        Me.txtGIFT_CERT_AMT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGIFT_CERT_AMT.Location = New System.Drawing.Point(551, 566)
        Me.txtGIFT_CERT_AMT.Name = "txtGIFT_CERT_AMT"
        Me.txtGIFT_CERT_AMT.Size = New System.Drawing.Size(80, 22)
        Me.txtGIFT_CERT_AMT.TabIndex = 63
        Me.txtGIFT_CERT_AMT.Text = ""
        'lblcappaynotes
        Me.lblcappaynotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcappaynotes.Location = New System.Drawing.Point(561, 140)
        Me.lblcappaynotes.Name = "lblcappaynotes"
        Me.lblcappaynotes.Size = New System.Drawing.Size(119, 19)
        Me.lblcappaynotes.TabIndex = 50
        Me.lblcappaynotes.Text = "Check/Ref #:"
        'txtPAY_TYPE_DETAILS
        Me.txtPAY_TYPE_DETAILS.BackColor = System.Drawing.SystemColors.Window
        Me.txtPAY_TYPE_DETAILS.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAY_TYPE_DETAILS.Location = New System.Drawing.Point(674, 138)
        Me.txtPAY_TYPE_DETAILS.Name = "txtPAY_TYPE_DETAILS"
        Me.txtPAY_TYPE_DETAILS.Size = New System.Drawing.Size(162, 22)
        Me.txtPAY_TYPE_DETAILS.TabIndex = 51
        Me.txtPAY_TYPE_DETAILS.Text = ""
        'lblcapEXP_DATE
        Me.lblcapEXP_DATE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcapEXP_DATE.Location = New System.Drawing.Point(842, 141)
        Me.lblcapEXP_DATE.Name = "lblcapEXP_DATE"
        Me.lblcapEXP_DATE.Size = New System.Drawing.Size(112, 16)
        Me.lblcapEXP_DATE.TabIndex = 52
        Me.lblcapEXP_DATE.Text = "Exp Date:"
        'txtEXP_DATE
        Me.txtEXP_DATE.BackColor = System.Drawing.SystemColors.Window
        Me.txtEXP_DATE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEXP_DATE.Location = New System.Drawing.Point(914, 138)
        Me.txtEXP_DATE.Name = "txtEXP_DATE"
        Me.txtEXP_DATE.Size = New System.Drawing.Size(80, 22)
        Me.txtEXP_DATE.TabIndex = 53
        Me.txtEXP_DATE.Text = ""
        'cmdALI
        Me.cmdALI.Location = New System.Drawing.Point(491, 8)
        Me.cmdALI.Name = "cmdALI"
        Me.cmdALI.Size = New System.Drawing.Size(40, 32)
        Me.cmdALI.TabIndex = 5
        Me.cmdALI.TabStop = False
        Me.cmdALI.Text = "ALI"
        'lblcapUPC_SCAN
        Me.lblcapUPC_SCAN.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcapUPC_SCAN.Location = New System.Drawing.Point(15, 540)
        Me.lblcapUPC_SCAN.Name = "lblcapUPC_SCAN"
        Me.lblcapUPC_SCAN.Size = New System.Drawing.Size(128, 16)
        Me.lblcapUPC_SCAN.TabIndex = 57
        Me.lblcapUPC_SCAN.Text = "Scan/Search Item:"
        'lblCUSTOMER_ID
        Me.lblCUSTOMER_ID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCUSTOMER_ID.Location = New System.Drawing.Point(408, 118)
        Me.lblCUSTOMER_ID.Name = "lblCUSTOMER_ID"
        Me.lblCUSTOMER_ID.Size = New System.Drawing.Size(65, 16)
        Me.lblCUSTOMER_ID.TabIndex = 29
        Me.lblCUSTOMER_ID.Text = "-1"
        Me.lblCUSTOMER_ID.Visible = False
        'cmdSELCUST
        Me.cmdSELCUST.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSELCUST.Image = CType(resources.GetObject("cmdSELCUST.Image"), System.Drawing.Image)
        Me.cmdSELCUST.Location = New System.Drawing.Point(461, 86)
        Me.cmdSELCUST.Name = "cmdSELCUST"
        Me.cmdSELCUST.Size = New System.Drawing.Size(31, 32)
        Me.cmdSELCUST.TabIndex = 19
        Me.cmdSELCUST.TabStop = False
        'PrintPreviewDialog1
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Location = New System.Drawing.Point(253, 14)
        Me.PrintPreviewDialog1.MinimumSize = New System.Drawing.Size(375, 250)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.TransparencyKey = System.Drawing.Color.Empty
        Me.PrintPreviewDialog1.Visible = False
        'lblline
        Me.lblline.BackColor = System.Drawing.Color.Black
        Me.lblline.Location = New System.Drawing.Point(0, 0)
        Me.lblline.Name = "lblline"
        Me.lblline.Size = New System.Drawing.Size(1024, 1)
        Me.lblline.TabIndex = 0
        'txtPAYTYPE2
        Me.txtPAYTYPE2.BackColor = System.Drawing.SystemColors.Window
        Me.txtPAYTYPE2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPAYTYPE2.Location = New System.Drawing.Point(870, 112)
        Me.txtPAYTYPE2.Name = "txtPAYTYPE2"
        Me.txtPAYTYPE2.Size = New System.Drawing.Size(124, 24)
        Me.txtPAYTYPE2.TabIndex = 49
        Me.txtPAYTYPE2.Visible = False
        'chkTAX_EXEMPT
        Me.chkTAX_EXEMPT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTAX_EXEMPT.Location = New System.Drawing.Point(563, 163)
        Me.chkTAX_EXEMPT.Name = "chkTAX_EXEMPT"
        Me.chkTAX_EXEMPT.Size = New System.Drawing.Size(125, 24)
        Me.chkTAX_EXEMPT.TabIndex = 54
        Me.chkTAX_EXEMPT.Text = "Tax Exempt:"
        'txtTAX_EXEMPT_NO
        Me.txtTAX_EXEMPT_NO.BackColor = System.Drawing.SystemColors.Window
        Me.txtTAX_EXEMPT_NO.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTAX_EXEMPT_NO.Location = New System.Drawing.Point(674, 163)
        Me.txtTAX_EXEMPT_NO.Name = "txtTAX_EXEMPT_NO"
        Me.txtTAX_EXEMPT_NO.Size = New System.Drawing.Size(95, 22)
        Me.txtTAX_EXEMPT_NO.TabIndex = 55
        Me.txtTAX_EXEMPT_NO.Text = ""
        Me.txtTAX_EXEMPT_NO.Visible = False
        'txtTAXRATE
        Me.txtTAXRATE.ForeColor = System.Drawing.Color.Red
        Me.txtTAXRATE.Location = New System.Drawing.Point(416, 663)
        Me.txtTAXRATE.Name = "txtTAXRATE"
        Me.txtTAXRATE.Size = New System.Drawing.Size(264, 16)
        Me.txtTAXRATE.TabIndex = 70
        'lblcapGIFTCERT
        Me.lblcapGIFTCERT.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcapGIFTCERT.Location = New System.Drawing.Point(810, 621)
        Me.lblcapGIFTCERT.Name = "lblcapGIFTCERT"
        Me.lblcapGIFTCERT.Size = New System.Drawing.Size(85, 16)
        Me.lblcapGIFTCERT.TabIndex = 90
        Me.lblcapGIFTCERT.Text = "Gift Cert:"
        Me.lblcapGIFTCERT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblGIFTCERT
        Me.lblGIFTCERT.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGIFTCERT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblGIFTCERT.Location = New System.Drawing.Point(888, 620)
        Me.lblGIFTCERT.Name = "lblGIFTCERT"
        Me.lblGIFTCERT.Size = New System.Drawing.Size(104, 16)
        Me.lblGIFTCERT.TabIndex = 91
        Me.lblGIFTCERT.Text = "0.00"
        Me.lblGIFTCERT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtDISCOUNT_RATE
        Me.txtDISCOUNT_RATE.BackColor = System.Drawing.SystemColors.Window
        Me.txtDISCOUNT_RATE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDISCOUNT_RATE.Location = New System.Drawing.Point(611, 614)
        Me.txtDISCOUNT_RATE.Name = "txtDISCOUNT_RATE"
        Me.txtDISCOUNT_RATE.Size = New System.Drawing.Size(48, 22)
        Me.txtDISCOUNT_RATE.TabIndex = 67
        Me.txtDISCOUNT_RATE.Text = "0.00"
        'lblcapDISCOUNT_RATE
        Me.lblcapDISCOUNT_RATE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcapDISCOUNT_RATE.Location = New System.Drawing.Point(414, 616)
        Me.lblcapDISCOUNT_RATE.Name = "lblcapDISCOUNT_RATE"
        Me.lblcapDISCOUNT_RATE.Size = New System.Drawing.Size(242, 18)
        Me.lblcapDISCOUNT_RATE.TabIndex = 66
        Me.lblcapDISCOUNT_RATE.Text = "Discount Rate on Entire Order:"
        'lblQUOTE_NO
        Me.lblQUOTE_NO.Location = New System.Drawing.Point(480, 144)
        Me.lblQUOTE_NO.Name = "lblQUOTE_NO"
        Me.lblQUOTE_NO.Size = New System.Drawing.Size(62, 24)
        Me.lblQUOTE_NO.TabIndex = 31
        Me.lblQUOTE_NO.Text = "-1"
        Me.lblQUOTE_NO.Visible = False
        'lblVOIDED
        Me.lblVOIDED.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVOIDED.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblVOIDED.Location = New System.Drawing.Point(352, 184)
        Me.lblVOIDED.Name = "lblVOIDED"
        Me.lblVOIDED.Size = New System.Drawing.Size(207, 24)
        Me.lblVOIDED.TabIndex = 35
        'lblcapTOTAL_DUE
        Me.lblcapTOTAL_DUE.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcapTOTAL_DUE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblcapTOTAL_DUE.Location = New System.Drawing.Point(709, 661)
        Me.lblcapTOTAL_DUE.Name = "lblcapTOTAL_DUE"
        Me.lblcapTOTAL_DUE.Size = New System.Drawing.Size(184, 19)
        Me.lblcapTOTAL_DUE.TabIndex = 73
        Me.lblcapTOTAL_DUE.Text = "Balance Due:"
        Me.lblcapTOTAL_DUE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblTOTAL_DUE
        Me.lblTOTAL_DUE.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTOTAL_DUE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblTOTAL_DUE.Location = New System.Drawing.Point(864, 662)
        Me.lblTOTAL_DUE.Name = "lblTOTAL_DUE"
        Me.lblTOTAL_DUE.Size = New System.Drawing.Size(128, 16)
        Me.lblTOTAL_DUE.TabIndex = 0
        Me.lblTOTAL_DUE.Text = "0.00"
        Me.lblTOTAL_DUE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblRET_SUBTOTAL
        Me.lblRET_SUBTOTAL.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRET_SUBTOTAL.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblRET_SUBTOTAL.Location = New System.Drawing.Point(712, 600)
        Me.lblRET_SUBTOTAL.Name = "lblRET_SUBTOTAL"
        Me.lblRET_SUBTOTAL.Size = New System.Drawing.Size(81, 13)
        Me.lblRET_SUBTOTAL.TabIndex = 71
        Me.lblRET_SUBTOTAL.Text = "0.00"
        Me.lblRET_SUBTOTAL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblRET_SUBTOTAL.Visible = False
        'cmdPrint
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.Location = New System.Drawing.Point(144, 576)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(120, 32)
        Me.cmdPrint.TabIndex = 77
        Me.cmdPrint.Text = "Print Order"
        'Timer1
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 60000
        'PictureBox2
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(-216, 136)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(216, 64)
        Me.PictureBox2.TabIndex = 97
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        'lblusername
        Me.lblusername.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblusername.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblusername.Location = New System.Drawing.Point(592, 27)
        Me.lblusername.Name = "lblusername"
        Me.lblusername.Size = New System.Drawing.Size(136, 18)
        Me.lblusername.TabIndex = 8
        Me.lblusername.Text = "<Not Logged On>"
        Me.lblusername.Visible = False
        'lbluserid
        Me.lbluserid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbluserid.Location = New System.Drawing.Point(592, 8)
        Me.lbluserid.Name = "lbluserid"
        Me.lbluserid.Size = New System.Drawing.Size(107, 18)
        Me.lbluserid.TabIndex = 9
        Me.lbluserid.Text = "<Not Logged On>"
        Me.lbluserid.Visible = False
        'txtUPC_SCAN
        Me.txtUPC_SCAN.BackColor = System.Drawing.SystemColors.Window
        Me.txtUPC_SCAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUPC_SCAN.Location = New System.Drawing.Point(142, 538)
        Me.txtUPC_SCAN.Name = "txtUPC_SCAN"
        Me.txtUPC_SCAN.Size = New System.Drawing.Size(252, 23)
        Me.txtUPC_SCAN.TabIndex = 58
        'lblQUOTE_STATUS
        Me.lblQUOTE_STATUS.Location = New System.Drawing.Point(408, 152)
        Me.lblQUOTE_STATUS.Name = "lblQUOTE_STATUS"
        Me.lblQUOTE_STATUS.Size = New System.Drawing.Size(56, 16)
        Me.lblQUOTE_STATUS.TabIndex = 30
        Me.lblQUOTE_STATUS.Visible = False
        'lblcopyright
        Me.lblcopyright.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcopyright.Location = New System.Drawing.Point(16, 662)
        Me.lblcopyright.Name = "lblcopyright"
        Me.lblcopyright.Size = New System.Drawing.Size(240, 16)
        Me.lblcopyright.TabIndex = 80
        Me.lblcopyright.Text = "POS Pro Shop (c) 2007 Example Software Co."
        'lbluserid_name
        Me.lbluserid_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbluserid_name.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbluserid_name.Location = New System.Drawing.Point(636, 58)
        Me.lbluserid_name.Name = "lbluserid_name"
        Me.lbluserid_name.Size = New System.Drawing.Size(232, 16)
        Me.lbluserid_name.TabIndex = 15
        Me.lbluserid_name.Text = "<Not Logged On>"
        'Label7
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(774, 561)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 16)
        Me.Label7.TabIndex = 83
        Me.Label7.Text = "Delivery:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblSHIPPING
        Me.lblSHIPPING.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSHIPPING.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblSHIPPING.Location = New System.Drawing.Point(864, 561)
        Me.lblSHIPPING.Name = "lblSHIPPING"
        Me.lblSHIPPING.Size = New System.Drawing.Size(128, 16)
        Me.lblSHIPPING.TabIndex = 84
        Me.lblSHIPPING.Text = "0.00"
        Me.lblSHIPPING.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label8
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(414, 640)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(214, 18)
        Me.Label8.TabIndex = 68
        Me.Label8.Text = "Delivery Fee For Category:"
        'txtSHIPPING_FEE
        Me.txtSHIPPING_FEE.BackColor = System.Drawing.SystemColors.Window
        Me.txtSHIPPING_FEE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSHIPPING_FEE.Location = New System.Drawing.Point(587, 638)
        Me.txtSHIPPING_FEE.Name = "txtSHIPPING_FEE"
        Me.txtSHIPPING_FEE.Size = New System.Drawing.Size(68, 22)
        Me.txtSHIPPING_FEE.TabIndex = 69
        Me.txtSHIPPING_FEE.Text = "0.00"
        'cmdALIGC
        Me.cmdALIGC.Location = New System.Drawing.Point(536, 8)
        Me.cmdALIGC.Name = "cmdALIGC"
        Me.cmdALIGC.Size = New System.Drawing.Size(40, 32)
        Me.cmdALIGC.TabIndex = 6
        Me.cmdALIGC.TabStop = False
        Me.cmdALIGC.Text = "ALI GC"
        'Label9
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(414, 593)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(145, 16)
        Me.Label9.TabIndex = 64
        Me.Label9.Text = "Gift Card Max Avail:"
        'lblGIFTCARDBAL
        Me.lblGIFTCARDBAL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGIFTCARDBAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblGIFTCARDBAL.Location = New System.Drawing.Point(557, 593)
        Me.lblGIFTCARDBAL.Name = "lblGIFTCARDBAL"
        Me.lblGIFTCARDBAL.Size = New System.Drawing.Size(80, 18)
        Me.lblGIFTCARDBAL.TabIndex = 65
        Me.lblGIFTCARDBAL.Text = "0.00"
        'cmdGCHIST
        Me.cmdGCHIST.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGCHIST.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGCHIST.Location = New System.Drawing.Point(710, 540)
        Me.cmdGCHIST.Name = "cmdGCHIST"
        Me.cmdGCHIST.Size = New System.Drawing.Size(25, 24)
        Me.cmdGCHIST.TabIndex = 61
        Me.cmdGCHIST.Text = "..."
        'Label10
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(561, 85)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(151, 23)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "Referral Source:"
        'txtSource_Name
        Me.txtSource_Name.BackColor = System.Drawing.SystemColors.Window
        Me.txtSource_Name.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSource_Name.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSource_Name.Location = New System.Drawing.Point(674, 84)
        Me.txtSource_Name.Name = "txtSource_Name"
        Me.txtSource_Name.Size = New System.Drawing.Size(192, 24)
        Me.txtSource_Name.TabIndex = 43
        'cmdAddSource
        Me.cmdAddSource.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddSource.Location = New System.Drawing.Point(871, 83)
        Me.cmdAddSource.Name = "cmdAddSource"
        Me.cmdAddSource.Size = New System.Drawing.Size(24, 26)
        Me.cmdAddSource.TabIndex = 44
        Me.cmdAddSource.Text = "+"
        'lblSource_Id
        Me.lblSource_Id.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSource_Id.Location = New System.Drawing.Point(906, 88)
        Me.lblSource_Id.Name = "lblSource_Id"
        Me.lblSource_Id.Size = New System.Drawing.Size(32, 16)
        Me.lblSource_Id.TabIndex = 45
        Me.lblSource_Id.Text = "-1"
        Me.lblSource_Id.Visible = False
        'Label2
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1040, 336)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 20)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Select Store:"
        Me.Label2.Visible = False
        'txtSTORE_NAME
        Me.txtSTORE_NAME.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtSTORE_NAME.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSTORE_NAME.Location = New System.Drawing.Point(1032, 296)
        Me.txtSTORE_NAME.Name = "txtSTORE_NAME"
        Me.txtSTORE_NAME.Size = New System.Drawing.Size(128, 24)
        Me.txtSTORE_NAME.TabIndex = 40
        Me.txtSTORE_NAME.Visible = False
        'cmdAddStore
        Me.cmdAddStore.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddStore.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAddStore.Location = New System.Drawing.Point(1032, 264)
        Me.cmdAddStore.Name = "cmdAddStore"
        Me.cmdAddStore.Size = New System.Drawing.Size(24, 24)
        Me.cmdAddStore.TabIndex = 41
        Me.cmdAddStore.Text = "+"
        Me.cmdAddStore.Visible = False
        'lblSTORE_ID
        Me.lblSTORE_ID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSTORE_ID.Location = New System.Drawing.Point(1080, 272)
        Me.lblSTORE_ID.Name = "lblSTORE_ID"
        Me.lblSTORE_ID.Size = New System.Drawing.Size(32, 16)
        Me.lblSTORE_ID.TabIndex = 46
        Me.lblSTORE_ID.Text = "-1"
        Me.lblSTORE_ID.Visible = False
        'cmdSelDate
        Me.cmdSelDate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelDate.Enabled = False
        Me.cmdSelDate.Image = CType(resources.GetObject("cmdSelDate.Image"), System.Drawing.Image)
        Me.cmdSelDate.Location = New System.Drawing.Point(969, 25)
        Me.cmdSelDate.Name = "cmdSelDate"
        Me.cmdSelDate.Size = New System.Drawing.Size(31, 32)
        Me.cmdSelDate.TabIndex = 98
        'MonthCalendar1
        Me.MonthCalendar1.BackColor = System.Drawing.Color.White
        Me.MonthCalendar1.Location = New System.Drawing.Point(1048, 56)
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 99
        Me.MonthCalendar1.Visible = False
        'imgBlueLine
        Me.imgBlueLine.BackColor = System.Drawing.Color.Navy
        Me.imgBlueLine.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.imgBlueLine.Location = New System.Drawing.Point(0, 79)
        Me.imgBlueLine.Name = "imgBlueLine"
        Me.imgBlueLine.Size = New System.Drawing.Size(1050, 2)
        Me.imgBlueLine.TabIndex = 103
        'txtAKMPROSHOP_ID
        Me.txtAKMPROSHOP_ID.BackColor = System.Drawing.SystemColors.Window
        Me.txtAKMPROSHOP_ID.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAKMPROSHOP_ID.Location = New System.Drawing.Point(309, 159)
        Me.txtAKMPROSHOP_ID.Name = "txtAKMPROSHOP_ID"
        Me.txtAKMPROSHOP_ID.Size = New System.Drawing.Size(81, 22)
        Me.txtAKMPROSHOP_ID.TabIndex = 104
        Me.txtAKMPROSHOP_ID.Text = ""
        Me.txtAKMPROSHOP_ID.Visible = False
        'lblLastName
        Me.lblLastName.BackColor = System.Drawing.Color.White
        Me.lblLastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastName.ForeColor = System.Drawing.Color.Navy
        Me.lblLastName.Location = New System.Drawing.Point(101, 91)
        Me.lblLastName.Name = "lblLastName"
        Me.lblLastName.Size = New System.Drawing.Size(200, 16)
        Me.lblLastName.TabIndex = 105
        Me.lblLastName.Visible = False
        'lblfirstname
        Me.lblfirstname.BackColor = System.Drawing.Color.White
        Me.lblfirstname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfirstname.ForeColor = System.Drawing.Color.Navy
        Me.lblfirstname.Location = New System.Drawing.Point(314, 91)
        Me.lblfirstname.Name = "lblfirstname"
        Me.lblfirstname.Size = New System.Drawing.Size(142, 16)
        Me.lblfirstname.TabIndex = 106
        Me.lblfirstname.Visible = False
        'lbladdress
        Me.lbladdress.BackColor = System.Drawing.Color.White
        Me.lbladdress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbladdress.ForeColor = System.Drawing.Color.Navy
        Me.lbladdress.Location = New System.Drawing.Point(101, 115)
        Me.lbladdress.Name = "lbladdress"
        Me.lbladdress.Size = New System.Drawing.Size(291, 16)
        Me.lbladdress.TabIndex = 107
        Me.lbladdress.Visible = False
        'lblcity
        Me.lblcity.BackColor = System.Drawing.Color.White
        Me.lblcity.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcity.ForeColor = System.Drawing.Color.Navy
        Me.lblcity.Location = New System.Drawing.Point(101, 139)
        Me.lblcity.Name = "lblcity"
        Me.lblcity.Size = New System.Drawing.Size(155, 16)
        Me.lblcity.TabIndex = 108
        Me.lblcity.Visible = False
        'lblstate
        Me.lblstate.BackColor = System.Drawing.Color.White
        Me.lblstate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstate.ForeColor = System.Drawing.Color.Navy
        Me.lblstate.Location = New System.Drawing.Point(262, 139)
        Me.lblstate.Name = "lblstate"
        Me.lblstate.Size = New System.Drawing.Size(40, 16)
        Me.lblstate.TabIndex = 109
        Me.lblstate.Visible = False
        'lblzip
        Me.lblzip.BackColor = System.Drawing.Color.White
        Me.lblzip.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblzip.ForeColor = System.Drawing.Color.Navy
        Me.lblzip.Location = New System.Drawing.Point(307, 139)
        Me.lblzip.Name = "lblzip"
        Me.lblzip.Size = New System.Drawing.Size(80, 16)
        Me.lblzip.TabIndex = 110
        Me.lblzip.Visible = False
        'lblphone
        Me.lblphone.BackColor = System.Drawing.Color.White
        Me.lblphone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblphone.ForeColor = System.Drawing.Color.Navy
        Me.lblphone.Location = New System.Drawing.Point(102, 163)
        Me.lblphone.Name = "lblphone"
        Me.lblphone.Size = New System.Drawing.Size(202, 16)
        Me.lblphone.TabIndex = 111
        Me.lblphone.Visible = False
        'lblemail
        Me.lblemail.BackColor = System.Drawing.Color.White
        Me.lblemail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblemail.ForeColor = System.Drawing.Color.Navy
        Me.lblemail.Location = New System.Drawing.Point(102, 187)
        Me.lblemail.Name = "lblemail"
        Me.lblemail.Size = New System.Drawing.Size(240, 16)
        Me.lblemail.TabIndex = 112
        Me.lblemail.Visible = False
        'chkCUST_DISCOUNT
        Me.chkCUST_DISCOUNT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCUST_DISCOUNT.Location = New System.Drawing.Point(563, 187)
        Me.chkCUST_DISCOUNT.Name = "chkCUST_DISCOUNT"
        Me.chkCUST_DISCOUNT.Size = New System.Drawing.Size(261, 24)
        Me.chkCUST_DISCOUNT.TabIndex = 56
        Me.chkCUST_DISCOUNT.Text = "Apply Customer Line Item Discount"
        'chkPaidInFull
        Me.chkPaidInFull.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPaidInFull.Location = New System.Drawing.Point(839, 186)
        Me.chkPaidInFull.Name = "chkPaidInFull"
        Me.chkPaidInFull.Size = New System.Drawing.Size(125, 24)
        Me.chkPaidInFull.TabIndex = 57
        Me.chkPaidInFull.Text = "Paid In Full"
        Me.chkPaidInFull.Visible = False
        'lblTAX_EXEMPT_SERVICE
        Me.lblTAX_EXEMPT_SERVICE.Location = New System.Drawing.Point(232, 664)
        Me.lblTAX_EXEMPT_SERVICE.Name = "lblTAX_EXEMPT_SERVICE"
        Me.lblTAX_EXEMPT_SERVICE.Size = New System.Drawing.Size(32, 16)
        Me.lblTAX_EXEMPT_SERVICE.TabIndex = 113
        Me.lblTAX_EXEMPT_SERVICE.Text = "N"
        Me.lblTAX_EXEMPT_SERVICE.Visible = False
        'lblTAX_EXEMPT_MISC
        Me.lblTAX_EXEMPT_MISC.Location = New System.Drawing.Point(256, 664)
        Me.lblTAX_EXEMPT_MISC.Name = "lblTAX_EXEMPT_MISC"
        Me.lblTAX_EXEMPT_MISC.Size = New System.Drawing.Size(32, 16)
        Me.lblTAX_EXEMPT_MISC.TabIndex = 114
        Me.lblTAX_EXEMPT_MISC.Text = "N"
        Me.lblTAX_EXEMPT_MISC.Visible = False
        'lblDELIVERY_CATEGORY
        Me.lblDELIVERY_CATEGORY.Location = New System.Drawing.Point(280, 664)
        Me.lblDELIVERY_CATEGORY.Name = "lblDELIVERY_CATEGORY"
        Me.lblDELIVERY_CATEGORY.Size = New System.Drawing.Size(136, 16)
        Me.lblDELIVERY_CATEGORY.TabIndex = 115
        Me.lblDELIVERY_CATEGORY.Visible = False
        'frmMAIN
        Me.AcceptButton = Me.cmdSELCUST
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1010, 691)
        Me.Controls.Add(Me.lblDELIVERY_CATEGORY)
        Me.Controls.Add(Me.lblTAX_EXEMPT_MISC)
        Me.Controls.Add(Me.lblTAX_EXEMPT_SERVICE)
        Me.Controls.Add(Me.chkPaidInFull)
        Me.Controls.Add(Me.chkCUST_DISCOUNT)
        Me.Controls.Add(Me.lblemail)
        Me.Controls.Add(Me.lblphone)
        Me.Controls.Add(Me.lblzip)
        Me.Controls.Add(Me.lblstate)
        Me.Controls.Add(Me.lblcity)
        Me.Controls.Add(Me.lbladdress)
        Me.Controls.Add(Me.lblfirstname)
        Me.Controls.Add(Me.lblLastName)
        Me.Controls.Add(Me.txtAKMPROSHOP_ID)
        Me.Controls.Add(Me.txtEMAIL)
        Me.Controls.Add(Me.txtPHONE)
        Me.Controls.Add(Me.txtZIP)
        Me.Controls.Add(Me.txtSTATE)
        Me.Controls.Add(Me.txtCITY)
        Me.Controls.Add(Me.txtADDRESS)
        Me.Controls.Add(Me.txtFIRSTNAME)
        Me.Controls.Add(Me.txtLASTNAME)
        Me.Controls.Add(Me.imgBlueLine)
        Me.Controls.Add(Me.MonthCalendar1)
        Me.Controls.Add(Me.cmdSelDate)
        Me.Controls.Add(Me.lblSTORE_ID)
        Me.Controls.Add(Me.cmdAddStore)
        Me.Controls.Add(Me.txtSTORE_NAME)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblSource_Id)
        Me.Controls.Add(Me.cmdAddSource)
        Me.Controls.Add(Me.txtSource_Name)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cmdGCHIST)
        Me.Controls.Add(Me.lblGIFTCARDBAL)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmdALIGC)
        Me.Controls.Add(Me.txtSHIPPING_FEE)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblcapGIFTCERT)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblcopyright)
        Me.Controls.Add(Me.lblcapSUBTOTAL)
        Me.Controls.Add(Me.lblcapTOTAL)
        Me.Controls.Add(Me.lblcapTOTAL_DUE)
        Me.Controls.Add(Me.lblQUOTE_STATUS)
        Me.Controls.Add(Me.lblcap_ORDER_DATE)
        Me.Controls.Add(Me.txtUPC_SCAN)
        Me.Controls.Add(Me.lbluserid)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.lblSTATUS)
        Me.Controls.Add(Me.lblVOIDED)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.lblRET_SUBTOTAL)
        Me.Controls.Add(Me.lblTOTAL_DUE)
        Me.Controls.Add(Me.lblQUOTE_NO)
        Me.Controls.Add(Me.txtDISCOUNT_RATE)
        Me.Controls.Add(Me.lblcapDISCOUNT_RATE)
        Me.Controls.Add(Me.lblGIFTCERT)
        Me.Controls.Add(Me.txtTAXRATE)
        Me.Controls.Add(Me.txtTAX_EXEMPT_NO)
        Me.Controls.Add(Me.chkTAX_EXEMPT)
        Me.Controls.Add(Me.txtPAYTYPE2)
        Me.Controls.Add(Me.lblline)
        Me.Controls.Add(Me.cmdSELCUST)
        Me.Controls.Add(Me.lblCUSTOMER_ID)
        Me.Controls.Add(Me.lblcapDISCOUNT)
        Me.Controls.Add(Me.cmdALI)
        Me.Controls.Add(Me.txtEXP_DATE)
        Me.Controls.Add(Me.lblcapEXP_DATE)
        Me.Controls.Add(Me.txtPAY_TYPE_DETAILS)
        Me.Controls.Add(Me.lblcappaynotes)
        Me.Controls.Add(Me.txtGIFT_CERT_AMT)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.cmdSAVE_ORDER)
        Me.Controls.Add(Me.cmdNEW_ORDER)
        Me.Controls.Add(Me.lblcapGIFT_CERT_AMOUNT)
        Me.Controls.Add(Me.txtGIFT_CERT_NO)
        Me.Controls.Add(Me.lblcapGIFT_CERT_NO)
        Me.Controls.Add(Me.lblTOTAL)
        Me.Controls.Add(Me.lblDISCOUNT)
        Me.Controls.Add(Me.lblSUBTOTAL)
        Me.Controls.Add(Me.lblcapTAX)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.txtPAYTYPE)
        Me.Controls.Add(Me.lblORDER_NO)
        Me.Controls.Add(Me.lblORDER_DATE)
        Me.Controls.Add(Me.lblcapPAYTYPE)
        Me.Controls.Add(Me.lblcapORDER_NO)
        Me.Controls.Add(Me.lblMYCOMPANY_TELFAX)
        Me.Controls.Add(Me.lblMYCOMPANY_CSZ)
        Me.Controls.Add(Me.lblMYCOMPANY_ADDRESS)
        Me.Controls.Add(Me.lblMYCOMPANY_NAME)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblcapUPC_SCAN)
        Me.Controls.Add(Me.lblTAX)
        Me.Controls.Add(Me.lblusername)
        Me.Controls.Add(Me.lblSHIPPING)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.lbluserid_name)
        Me.Controls.Add(Me.lblcapAFFILIATE)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMAIN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "POS Pro Shop for Windows"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
