<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmREPORT_SALES
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents panelBUTTONS As System.Windows.Forms.Panel
    Friend WithEvents cmdCLOSE As System.Windows.Forms.Button
    Friend WithEvents panelINV As System.Windows.Forms.Panel
    Friend WithEvents lblCustomer_Name As System.Windows.Forms.Label
    Friend WithEvents lblCustomer_Id As System.Windows.Forms.Label
    Friend WithEvents chkFilterCustomer As System.Windows.Forms.CheckBox
    Friend WithEvents cmdcclear As System.Windows.Forms.Button
    Friend WithEvents cmdcall As System.Windows.Forms.Button
    Friend WithEvents cmdmclear As System.Windows.Forms.Button
    Friend WithEvents cmdmall As System.Windows.Forms.Button
    Friend WithEvents lstCategory As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstManuf As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkCategory As System.Windows.Forms.CheckBox
    Friend WithEvents chkManuf As System.Windows.Forms.CheckBox
    Friend WithEvents lblUPCSCAN As System.Windows.Forms.Label
    Friend WithEvents cboUSERID As System.Windows.Forms.ComboBox
    Friend WithEvents chkUSERS As System.Windows.Forms.CheckBox
    Friend WithEvents chkSpecificItem As System.Windows.Forms.CheckBox
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtSELDATEEND As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtSELDATE As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblREPNAME As System.Windows.Forms.Label
    Friend WithEvents chkAllDates As System.Windows.Forms.CheckBox
    Friend WithEvents lblautopreview As System.Windows.Forms.Label
    Friend WithEvents optByCategory As System.Windows.Forms.RadioButton
    Friend WithEvents optByLineItem As System.Windows.Forms.RadioButton
    Friend WithEvents txtDisplayReport As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdsclear As System.Windows.Forms.Button
    Friend WithEvents cmdsall As System.Windows.Forms.Button
    Friend WithEvents lstSource As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkFilterSource As System.Windows.Forms.CheckBox
    Friend WithEvents chkHideCostProfit As System.Windows.Forms.CheckBox
    Friend WithEvents cmdstclear As System.Windows.Forms.Button
    Friend WithEvents cmdstall As System.Windows.Forms.Button
    Friend WithEvents lstStore As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkFilterStore As System.Windows.Forms.CheckBox
    Friend WithEvents chkIncludeDeleted As System.Windows.Forms.CheckBox
    Friend WithEvents optServices As System.Windows.Forms.RadioButton
    Friend WithEvents optProducts As System.Windows.Forms.RadioButton
    Friend WithEvents line1 As System.Windows.Forms.Label
    Friend WithEvents line2 As System.Windows.Forms.Label
    Friend WithEvents panelParts As System.Windows.Forms.Panel
    Friend WithEvents optMisc As System.Windows.Forms.RadioButton
    Friend WithEvents optGiftCards As System.Windows.Forms.RadioButton
    Friend WithEvents optAll As System.Windows.Forms.RadioButton
    Friend WithEvents optDeposits As System.Windows.Forms.RadioButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmREPORT_SALES))
        Me.panelBUTTONS = New System.Windows.Forms.Panel
        Me.txtDisplayReport = New System.Windows.Forms.Button
        Me.cmdCLOSE = New System.Windows.Forms.Button
        Me.panelINV = New System.Windows.Forms.Panel
        Me.panelParts = New System.Windows.Forms.Panel
        Me.optGiftCards = New System.Windows.Forms.RadioButton
        Me.optMisc = New System.Windows.Forms.RadioButton
        Me.optServices = New System.Windows.Forms.RadioButton
        Me.optProducts = New System.Windows.Forms.RadioButton
        Me.optAll = New System.Windows.Forms.RadioButton
        Me.line2 = New System.Windows.Forms.Label
        Me.line1 = New System.Windows.Forms.Label
        Me.chkIncludeDeleted = New System.Windows.Forms.CheckBox
        Me.chkHideCostProfit = New System.Windows.Forms.CheckBox
        Me.cmdsclear = New System.Windows.Forms.Button
        Me.cmdsall = New System.Windows.Forms.Button
        Me.lstSource = New System.Windows.Forms.CheckedListBox
        Me.chkFilterSource = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.optByCategory = New System.Windows.Forms.RadioButton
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
        Me.optByLineItem = New System.Windows.Forms.RadioButton
        Me.chkManuf = New System.Windows.Forms.CheckBox
        Me.lblUPCSCAN = New System.Windows.Forms.Label
        Me.cboUSERID = New System.Windows.Forms.ComboBox
        Me.chkUSERS = New System.Windows.Forms.CheckBox
        Me.chkSpecificItem = New System.Windows.Forms.CheckBox
        Me.cmdstclear = New System.Windows.Forms.Button
        Me.cmdstall = New System.Windows.Forms.Button
        Me.lstStore = New System.Windows.Forms.CheckedListBox
        Me.chkFilterStore = New System.Windows.Forms.CheckBox
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtSELDATEEND = New System.Windows.Forms.DateTimePicker
        Me.dtSELDATE = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblREPNAME = New System.Windows.Forms.Label
        Me.chkAllDates = New System.Windows.Forms.CheckBox
        Me.lblautopreview = New System.Windows.Forms.Label
        Me.optDeposits = New System.Windows.Forms.RadioButton
        Me.panelBUTTONS.SuspendLayout()
        Me.panelINV.SuspendLayout()
        Me.panelParts.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelBUTTONS
        '
        Me.panelBUTTONS.Controls.Add(Me.txtDisplayReport)
        Me.panelBUTTONS.Controls.Add(Me.cmdCLOSE)
        Me.panelBUTTONS.Location = New System.Drawing.Point(72, 416)
        Me.panelBUTTONS.Name = "panelBUTTONS"
        Me.panelBUTTONS.Size = New System.Drawing.Size(416, 48)
        Me.panelBUTTONS.TabIndex = 8
        '
        'txtDisplayReport
        '
        Me.txtDisplayReport.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplayReport.Location = New System.Drawing.Point(72, 4)
        Me.txtDisplayReport.Name = "txtDisplayReport"
        Me.txtDisplayReport.Size = New System.Drawing.Size(136, 30)
        Me.txtDisplayReport.TabIndex = 0
        Me.txtDisplayReport.Text = "Display Report"
        '
        'cmdCLOSE
        '
        Me.cmdCLOSE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCLOSE.Location = New System.Drawing.Point(226, 4)
        Me.cmdCLOSE.Name = "cmdCLOSE"
        Me.cmdCLOSE.Size = New System.Drawing.Size(136, 30)
        Me.cmdCLOSE.TabIndex = 1
        Me.cmdCLOSE.Text = "Close"
        '
        'panelINV
        '
        Me.panelINV.Controls.Add(Me.panelParts)
        Me.panelINV.Controls.Add(Me.line2)
        Me.panelINV.Controls.Add(Me.line1)
        Me.panelINV.Controls.Add(Me.chkIncludeDeleted)
        Me.panelINV.Controls.Add(Me.chkHideCostProfit)
        Me.panelINV.Controls.Add(Me.cmdsclear)
        Me.panelINV.Controls.Add(Me.cmdsall)
        Me.panelINV.Controls.Add(Me.lstSource)
        Me.panelINV.Controls.Add(Me.chkFilterSource)
        Me.panelINV.Controls.Add(Me.Label4)
        Me.panelINV.Controls.Add(Me.Label3)
        Me.panelINV.Controls.Add(Me.optByCategory)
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
        Me.panelINV.Controls.Add(Me.optByLineItem)
        Me.panelINV.Controls.Add(Me.chkManuf)
        Me.panelINV.Controls.Add(Me.lblUPCSCAN)
        Me.panelINV.Controls.Add(Me.cboUSERID)
        Me.panelINV.Controls.Add(Me.chkUSERS)
        Me.panelINV.Controls.Add(Me.chkSpecificItem)
        Me.panelINV.Controls.Add(Me.cmdstclear)
        Me.panelINV.Controls.Add(Me.cmdstall)
        Me.panelINV.Controls.Add(Me.lstStore)
        Me.panelINV.Controls.Add(Me.chkFilterStore)
        Me.panelINV.Location = New System.Drawing.Point(-8, 61)
        Me.panelINV.Name = "panelINV"
        Me.panelINV.Size = New System.Drawing.Size(608, 344)
        Me.panelINV.TabIndex = 7
        '
        'panelParts
        '
        Me.panelParts.Controls.Add(Me.optDeposits)
        Me.panelParts.Controls.Add(Me.optGiftCards)
        Me.panelParts.Controls.Add(Me.optMisc)
        Me.panelParts.Controls.Add(Me.optServices)
        Me.panelParts.Controls.Add(Me.optProducts)
        Me.panelParts.Controls.Add(Me.optAll)
        Me.panelParts.Location = New System.Drawing.Point(112, 32)
        Me.panelParts.Name = "panelParts"
        Me.panelParts.Size = New System.Drawing.Size(480, 30)
        Me.panelParts.TabIndex = 36
        '
        'optGiftCards
        '
        Me.optGiftCards.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optGiftCards.Location = New System.Drawing.Point(288, 4)
        Me.optGiftCards.Name = "optGiftCards"
        Me.optGiftCards.Size = New System.Drawing.Size(104, 21)
        Me.optGiftCards.TabIndex = 4
        Me.optGiftCards.Text = "GiftCards"
        '
        'optMisc
        '
        Me.optMisc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMisc.Location = New System.Drawing.Point(224, 4)
        Me.optMisc.Name = "optMisc"
        Me.optMisc.Size = New System.Drawing.Size(104, 21)
        Me.optMisc.TabIndex = 3
        Me.optMisc.Text = "Misc."
        '
        'optServices
        '
        Me.optServices.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optServices.Location = New System.Drawing.Point(139, 4)
        Me.optServices.Name = "optServices"
        Me.optServices.Size = New System.Drawing.Size(96, 21)
        Me.optServices.TabIndex = 2
        Me.optServices.Text = "Services"
        '
        'optProducts
        '
        Me.optProducts.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optProducts.Location = New System.Drawing.Point(56, 4)
        Me.optProducts.Name = "optProducts"
        Me.optProducts.Size = New System.Drawing.Size(96, 21)
        Me.optProducts.TabIndex = 0
        Me.optProducts.Text = "Products"
        '
        'optAll
        '
        Me.optAll.Checked = True
        Me.optAll.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAll.Location = New System.Drawing.Point(8, 4)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(96, 21)
        Me.optAll.TabIndex = 5
        Me.optAll.TabStop = True
        Me.optAll.Text = "All"
        '
        'line2
        '
        Me.line2.BackColor = System.Drawing.Color.Navy
        Me.line2.Location = New System.Drawing.Point(49, 44)
        Me.line2.Name = "line2"
        Me.line2.Size = New System.Drawing.Size(63, 3)
        Me.line2.TabIndex = 4
        '
        'line1
        '
        Me.line1.BackColor = System.Drawing.Color.Navy
        Me.line1.Location = New System.Drawing.Point(49, 28)
        Me.line1.Name = "line1"
        Me.line1.Size = New System.Drawing.Size(2, 18)
        Me.line1.TabIndex = 3
        '
        'chkIncludeDeleted
        '
        Me.chkIncludeDeleted.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncludeDeleted.Location = New System.Drawing.Point(373, 291)
        Me.chkIncludeDeleted.Name = "chkIncludeDeleted"
        Me.chkIncludeDeleted.Size = New System.Drawing.Size(176, 16)
        Me.chkIncludeDeleted.TabIndex = 33
        Me.chkIncludeDeleted.Text = "Include Deleted"
        '
        'chkHideCostProfit
        '
        Me.chkHideCostProfit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHideCostProfit.Location = New System.Drawing.Point(16, 307)
        Me.chkHideCostProfit.Name = "chkHideCostProfit"
        Me.chkHideCostProfit.Size = New System.Drawing.Size(240, 24)
        Me.chkHideCostProfit.TabIndex = 34
        Me.chkHideCostProfit.Text = "Do Not Show Cost On Report"
        '
        'cmdsclear
        '
        Me.cmdsclear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsclear.Location = New System.Drawing.Point(488, 256)
        Me.cmdsclear.Name = "cmdsclear"
        Me.cmdsclear.Size = New System.Drawing.Size(72, 24)
        Me.cmdsclear.TabIndex = 30
        Me.cmdsclear.Text = "Clear All"
        '
        'cmdsall
        '
        Me.cmdsall.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsall.Location = New System.Drawing.Point(408, 256)
        Me.cmdsall.Name = "cmdsall"
        Me.cmdsall.Size = New System.Drawing.Size(72, 24)
        Me.cmdsall.TabIndex = 29
        Me.cmdsall.Text = "Select All"
        '
        'lstSource
        '
        Me.lstSource.CheckOnClick = True
        Me.lstSource.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSource.Location = New System.Drawing.Point(384, 168)
        Me.lstSource.Name = "lstSource"
        Me.lstSource.Size = New System.Drawing.Size(184, 84)
        Me.lstSource.TabIndex = 28
        '
        'chkFilterSource
        '
        Me.chkFilterSource.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFilterSource.Location = New System.Drawing.Point(384, 148)
        Me.chkFilterSource.Name = "chkFilterSource"
        Me.chkFilterSource.Size = New System.Drawing.Size(152, 18)
        Me.chkFilterSource.TabIndex = 27
        Me.chkFilterSource.Text = "Filter by Source:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label4.Location = New System.Drawing.Point(-23, 336)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(700, 1)
        Me.Label4.TabIndex = 35
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label3.Location = New System.Drawing.Point(0, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(700, 1)
        Me.Label3.TabIndex = 5
        '
        'optByCategory
        '
        Me.optByCategory.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optByCategory.Location = New System.Drawing.Point(160, 4)
        Me.optByCategory.Name = "optByCategory"
        Me.optByCategory.Size = New System.Drawing.Size(144, 23)
        Me.optByCategory.TabIndex = 1
        Me.optByCategory.Text = "Display By Category"
        '
        'lblCustomer_Name
        '
        Me.lblCustomer_Name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomer_Name.ForeColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte))
        Me.lblCustomer_Name.Location = New System.Drawing.Point(153, 86)
        Me.lblCustomer_Name.Name = "lblCustomer_Name"
        Me.lblCustomer_Name.Size = New System.Drawing.Size(200, 18)
        Me.lblCustomer_Name.TabIndex = 11
        Me.lblCustomer_Name.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCustomer_Id
        '
        Me.lblCustomer_Id.Location = New System.Drawing.Point(360, 80)
        Me.lblCustomer_Id.Name = "lblCustomer_Id"
        Me.lblCustomer_Id.Size = New System.Drawing.Size(47, 24)
        Me.lblCustomer_Id.TabIndex = 14
        Me.lblCustomer_Id.Text = "-1"
        Me.lblCustomer_Id.Visible = False
        '
        'chkFilterCustomer
        '
        Me.chkFilterCustomer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFilterCustomer.Location = New System.Drawing.Point(17, 84)
        Me.chkFilterCustomer.Name = "chkFilterCustomer"
        Me.chkFilterCustomer.Size = New System.Drawing.Size(160, 20)
        Me.chkFilterCustomer.TabIndex = 10
        Me.chkFilterCustomer.Text = "Filter by Customer:"
        '
        'cmdcclear
        '
        Me.cmdcclear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcclear.Location = New System.Drawing.Point(104, 256)
        Me.cmdcclear.Name = "cmdcclear"
        Me.cmdcclear.Size = New System.Drawing.Size(72, 24)
        Me.cmdcclear.TabIndex = 18
        Me.cmdcclear.Text = "Clear All"
        '
        'cmdcall
        '
        Me.cmdcall.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcall.Location = New System.Drawing.Point(24, 256)
        Me.cmdcall.Name = "cmdcall"
        Me.cmdcall.Size = New System.Drawing.Size(72, 24)
        Me.cmdcall.TabIndex = 17
        Me.cmdcall.Text = "Select All"
        '
        'cmdmclear
        '
        Me.cmdmclear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdmclear.Location = New System.Drawing.Point(296, 256)
        Me.cmdmclear.Name = "cmdmclear"
        Me.cmdmclear.Size = New System.Drawing.Size(72, 24)
        Me.cmdmclear.TabIndex = 22
        Me.cmdmclear.Text = "Clear All"
        '
        'cmdmall
        '
        Me.cmdmall.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdmall.Location = New System.Drawing.Point(216, 256)
        Me.cmdmall.Name = "cmdmall"
        Me.cmdmall.Size = New System.Drawing.Size(72, 24)
        Me.cmdmall.TabIndex = 21
        Me.cmdmall.Text = "Select All"
        '
        'lstCategory
        '
        Me.lstCategory.CheckOnClick = True
        Me.lstCategory.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCategory.Location = New System.Drawing.Point(16, 168)
        Me.lstCategory.Name = "lstCategory"
        Me.lstCategory.Size = New System.Drawing.Size(176, 84)
        Me.lstCategory.TabIndex = 16
        '
        'lstManuf
        '
        Me.lstManuf.CheckOnClick = True
        Me.lstManuf.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstManuf.Location = New System.Drawing.Point(200, 168)
        Me.lstManuf.Name = "lstManuf"
        Me.lstManuf.Size = New System.Drawing.Size(176, 84)
        Me.lstManuf.TabIndex = 20
        '
        'chkCategory
        '
        Me.chkCategory.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCategory.Location = New System.Drawing.Point(17, 148)
        Me.chkCategory.Name = "chkCategory"
        Me.chkCategory.Size = New System.Drawing.Size(140, 18)
        Me.chkCategory.TabIndex = 15
        Me.chkCategory.Text = "Filter By Category:"
        '
        'optByLineItem
        '
        Me.optByLineItem.Checked = True
        Me.optByLineItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optByLineItem.Location = New System.Drawing.Point(16, 3)
        Me.optByLineItem.Name = "optByLineItem"
        Me.optByLineItem.Size = New System.Drawing.Size(152, 24)
        Me.optByLineItem.TabIndex = 0
        Me.optByLineItem.TabStop = True
        Me.optByLineItem.Text = "Display By Line Item"
        '
        'chkManuf
        '
        Me.chkManuf.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkManuf.Location = New System.Drawing.Point(200, 148)
        Me.chkManuf.Name = "chkManuf"
        Me.chkManuf.Size = New System.Drawing.Size(184, 18)
        Me.chkManuf.TabIndex = 19
        Me.chkManuf.Text = "Filter by Manufacturer:"
        '
        'lblUPCSCAN
        '
        Me.lblUPCSCAN.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUPCSCAN.ForeColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(0, Byte), CType(0, Byte))
        Me.lblUPCSCAN.Location = New System.Drawing.Point(145, 117)
        Me.lblUPCSCAN.Name = "lblUPCSCAN"
        Me.lblUPCSCAN.Size = New System.Drawing.Size(216, 20)
        Me.lblUPCSCAN.TabIndex = 13
        Me.lblUPCSCAN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboUSERID
        '
        Me.cboUSERID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUSERID.Enabled = False
        Me.cboUSERID.Location = New System.Drawing.Point(200, 288)
        Me.cboUSERID.Name = "cboUSERID"
        Me.cboUSERID.Size = New System.Drawing.Size(167, 21)
        Me.cboUSERID.TabIndex = 32
        '
        'chkUSERS
        '
        Me.chkUSERS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUSERS.Location = New System.Drawing.Point(16, 288)
        Me.chkUSERS.Name = "chkUSERS"
        Me.chkUSERS.Size = New System.Drawing.Size(232, 20)
        Me.chkUSERS.TabIndex = 31
        Me.chkUSERS.Text = "Filter By User/Salesperson:"
        '
        'chkSpecificItem
        '
        Me.chkSpecificItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSpecificItem.Location = New System.Drawing.Point(17, 117)
        Me.chkSpecificItem.Name = "chkSpecificItem"
        Me.chkSpecificItem.Size = New System.Drawing.Size(164, 20)
        Me.chkSpecificItem.TabIndex = 12
        Me.chkSpecificItem.Text = "Filter Specific Item:"
        '
        'cmdstclear
        '
        Me.cmdstclear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdstclear.Location = New System.Drawing.Point(760, 256)
        Me.cmdstclear.Name = "cmdstclear"
        Me.cmdstclear.Size = New System.Drawing.Size(64, 24)
        Me.cmdstclear.TabIndex = 26
        Me.cmdstclear.Text = "Clear All"
        Me.cmdstclear.Visible = False
        '
        'cmdstall
        '
        Me.cmdstall.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdstall.Location = New System.Drawing.Point(688, 256)
        Me.cmdstall.Name = "cmdstall"
        Me.cmdstall.Size = New System.Drawing.Size(64, 24)
        Me.cmdstall.TabIndex = 25
        Me.cmdstall.Text = "Select All"
        Me.cmdstall.Visible = False
        '
        'lstStore
        '
        Me.lstStore.CheckOnClick = True
        Me.lstStore.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstStore.Location = New System.Drawing.Point(680, 160)
        Me.lstStore.Name = "lstStore"
        Me.lstStore.Size = New System.Drawing.Size(145, 84)
        Me.lstStore.TabIndex = 24
        Me.lstStore.Visible = False
        '
        'chkFilterStore
        '
        Me.chkFilterStore.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFilterStore.Location = New System.Drawing.Point(680, 142)
        Me.chkFilterStore.Name = "chkFilterStore"
        Me.chkFilterStore.Size = New System.Drawing.Size(124, 16)
        Me.chkFilterStore.TabIndex = 23
        Me.chkFilterStore.Text = "Filter by Store"
        Me.chkFilterStore.Visible = False
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Location = New System.Drawing.Point(118, 82)
        Me.PrintPreviewDialog1.MinimumSize = New System.Drawing.Size(375, 250)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.TransparencyKey = System.Drawing.Color.Empty
        Me.PrintPreviewDialog1.Visible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "End Date:"
        '
        'dtSELDATEEND
        '
        Me.dtSELDATEEND.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtSELDATEEND.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtSELDATEEND.Location = New System.Drawing.Point(88, 31)
        Me.dtSELDATEEND.Name = "dtSELDATEEND"
        Me.dtSELDATEEND.Size = New System.Drawing.Size(104, 21)
        Me.dtSELDATEEND.TabIndex = 5
        '
        'dtSELDATE
        '
        Me.dtSELDATE.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtSELDATE.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtSELDATE.Location = New System.Drawing.Point(88, 5)
        Me.dtSELDATE.Name = "dtSELDATE"
        Me.dtSELDATE.Size = New System.Drawing.Size(104, 21)
        Me.dtSELDATE.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select Date:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(340, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 36)
        Me.PictureBox1.TabIndex = 18
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'lblREPNAME
        '
        Me.lblREPNAME.Location = New System.Drawing.Point(408, 16)
        Me.lblREPNAME.Name = "lblREPNAME"
        Me.lblREPNAME.Size = New System.Drawing.Size(68, 28)
        Me.lblREPNAME.TabIndex = 3
        Me.lblREPNAME.Visible = False
        '
        'chkAllDates
        '
        Me.chkAllDates.Checked = True
        Me.chkAllDates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAllDates.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllDates.Location = New System.Drawing.Point(200, 5)
        Me.chkAllDates.Name = "chkAllDates"
        Me.chkAllDates.Size = New System.Drawing.Size(88, 21)
        Me.chkAllDates.TabIndex = 2
        Me.chkAllDates.Text = "All Dates"
        '
        'lblautopreview
        '
        Me.lblautopreview.Location = New System.Drawing.Point(232, 32)
        Me.lblautopreview.Name = "lblautopreview"
        Me.lblautopreview.Size = New System.Drawing.Size(76, 20)
        Me.lblautopreview.TabIndex = 6
        Me.lblautopreview.Visible = False
        '
        'optDeposits
        '
        Me.optDeposits.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDeposits.Location = New System.Drawing.Point(373, 4)
        Me.optDeposits.Name = "optDeposits"
        Me.optDeposits.Size = New System.Drawing.Size(104, 21)
        Me.optDeposits.TabIndex = 6
        Me.optDeposits.Text = "Deposits"
        '
        'frmREPORT_SALES
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(570, 470)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtSELDATEEND)
        Me.Controls.Add(Me.dtSELDATE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblREPNAME)
        Me.Controls.Add(Me.chkAllDates)
        Me.Controls.Add(Me.lblautopreview)
        Me.Controls.Add(Me.panelBUTTONS)
        Me.Controls.Add(Me.panelINV)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmREPORT_SALES"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sales Order Report"
        Me.panelBUTTONS.ResumeLayout(False)
        Me.panelINV.ResumeLayout(False)
        Me.panelParts.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
