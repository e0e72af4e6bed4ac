Partial Class frmSELORDER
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

    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdCANCEL As System.Windows.Forms.Button
    Friend WithEvents cmdGO As System.Windows.Forms.Button
    Friend WithEvents lblTOTAL As System.Windows.Forms.Label
    Friend WithEvents lblTAX As System.Windows.Forms.Label
    Friend WithEvents lblDISCOUNT As System.Windows.Forms.Label
    Friend WithEvents lblSUBTOTAL As System.Windows.Forms.Label
    Friend WithEvents cmdSELECTORDER As System.Windows.Forms.Button
    Friend WithEvents optDATERANGE As System.Windows.Forms.RadioButton
    Friend WithEvents optORDERNO As System.Windows.Forms.RadioButton
    Friend WithEvents txtORDER_NO As System.Windows.Forms.TextBox
    Friend WithEvents optCUSTOMER As System.Windows.Forms.RadioButton
    Friend WithEvents lblCUSTOMER_NAME As System.Windows.Forms.Label
    Friend WithEvents lblCUSTOMER_ID As System.Windows.Forms.Label
    Friend WithEvents cmdPRINT As System.Windows.Forms.Button
    Friend WithEvents pdORDERS As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents cmdGo2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboUSERID As System.Windows.Forms.ComboBox
    Friend WithEvents cmdGo3 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdEXPORT As System.Windows.Forms.Button
    Friend WithEvents cmdPreview As System.Windows.Forms.Button
    Friend WithEvents lblSHIPPING As System.Windows.Forms.Label
    Friend WithEvents chkAllDates As System.Windows.Forms.CheckBox
    Friend WithEvents lblstatus As System.Windows.Forms.Label
    Friend WithEvents lblEXPORT As System.Windows.Forms.Label
    Friend WithEvents lblPREVIEW As System.Windows.Forms.Label
    Friend WithEvents lblPRINT As System.Windows.Forms.Label
    Friend WithEvents lblStatus2 As System.Windows.Forms.Label
    Friend WithEvents lblcount As System.Windows.Forms.Label
    Friend WithEvents cboPayType As System.Windows.Forms.ComboBox
    Friend WithEvents lblTOTAL_DUE As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSELORDER))
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdSELECTORDER = New System.Windows.Forms.Button
        Me.cmdCANCEL = New System.Windows.Forms.Button
        Me.cmdGO = New System.Windows.Forms.Button
        Me.lblTOTAL = New System.Windows.Forms.Label
        Me.lblSHIPPING = New System.Windows.Forms.Label
        Me.lblTAX = New System.Windows.Forms.Label
        Me.lblDISCOUNT = New System.Windows.Forms.Label
        Me.lblSUBTOTAL = New System.Windows.Forms.Label
        Me.optDATERANGE = New System.Windows.Forms.RadioButton
        Me.optORDERNO = New System.Windows.Forms.RadioButton
        Me.txtORDER_NO = New System.Windows.Forms.TextBox
        Me.optCUSTOMER = New System.Windows.Forms.RadioButton
        Me.lblCUSTOMER_NAME = New System.Windows.Forms.Label
        Me.lblCUSTOMER_ID = New System.Windows.Forms.Label
        Me.cmdPRINT = New System.Windows.Forms.Button
        Me.cmdEXPORT = New System.Windows.Forms.Button
        Me.pdORDERS = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.cmdGo2 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboUSERID = New System.Windows.Forms.ComboBox
        Me.cmdGo3 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdPreview = New System.Windows.Forms.Button
        Me.lblEXPORT = New System.Windows.Forms.Label
        Me.lblPREVIEW = New System.Windows.Forms.Label
        Me.lblPRINT = New System.Windows.Forms.Label
        Me.chkAllDates = New System.Windows.Forms.CheckBox
        Me.lblstatus = New System.Windows.Forms.Label
        Me.lblStatus2 = New System.Windows.Forms.Label
        Me.lblcount = New System.Windows.Forms.Label
        Me.cboPayType = New System.Windows.Forms.ComboBox
        Me.lblTOTAL_DUE = New System.Windows.Forms.Label
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGrid1
        '
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(10, 40)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.RowHeadersVisible = False
        Me.DataGrid1.RowHeaderWidth = 20
        Me.DataGrid1.SelectionBackColor = System.Drawing.Color.Yellow
        Me.DataGrid1.Size = New System.Drawing.Size(934, 400)
        Me.DataGrid1.TabIndex = 0
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(122, 9)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(91, 21)
        Me.DateTimePicker1.TabIndex = 1
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(226, 9)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(91, 21)
        Me.DateTimePicker2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(211, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 24)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "-"
        '
        'cmdSELECTORDER
        '
        Me.cmdSELECTORDER.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSELECTORDER.Location = New System.Drawing.Point(312, 488)
        Me.cmdSELECTORDER.Name = "cmdSELECTORDER"
        Me.cmdSELECTORDER.Size = New System.Drawing.Size(152, 33)
        Me.cmdSELECTORDER.TabIndex = 8
        Me.cmdSELECTORDER.Text = "&Select Order"
        '
        'cmdCANCEL
        '
        Me.cmdCANCEL.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCANCEL.Location = New System.Drawing.Point(480, 488)
        Me.cmdCANCEL.Name = "cmdCANCEL"
        Me.cmdCANCEL.Size = New System.Drawing.Size(136, 33)
        Me.cmdCANCEL.TabIndex = 9
        Me.cmdCANCEL.Text = "Cancel"
        '
        'cmdGO
        '
        Me.cmdGO.Image = CType(resources.GetObject("cmdGO.Image"), System.Drawing.Image)
        Me.cmdGO.Location = New System.Drawing.Point(904, 3)
        Me.cmdGO.Name = "cmdGO"
        Me.cmdGO.Size = New System.Drawing.Size(31, 31)
        Me.cmdGO.TabIndex = 6
        '
        'lblTOTAL
        '
        Me.lblTOTAL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTOTAL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblTOTAL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTOTAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTOTAL.Location = New System.Drawing.Point(752, 448)
        Me.lblTOTAL.Name = "lblTOTAL"
        Me.lblTOTAL.Size = New System.Drawing.Size(96, 20)
        Me.lblTOTAL.TabIndex = 8
        Me.lblTOTAL.Text = "0.00"
        Me.lblTOTAL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSHIPPING
        '
        Me.lblSHIPPING.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSHIPPING.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblSHIPPING.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSHIPPING.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSHIPPING.Location = New System.Drawing.Point(464, 448)
        Me.lblSHIPPING.Name = "lblSHIPPING"
        Me.lblSHIPPING.Size = New System.Drawing.Size(96, 20)
        Me.lblSHIPPING.TabIndex = 9
        Me.lblSHIPPING.Text = "0.00"
        Me.lblSHIPPING.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTAX
        '
        Me.lblTAX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTAX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblTAX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTAX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTAX.Location = New System.Drawing.Point(656, 448)
        Me.lblTAX.Name = "lblTAX"
        Me.lblTAX.Size = New System.Drawing.Size(96, 20)
        Me.lblTAX.TabIndex = 10
        Me.lblTAX.Text = "0.00"
        Me.lblTAX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDISCOUNT
        '
        Me.lblDISCOUNT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDISCOUNT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblDISCOUNT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDISCOUNT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblDISCOUNT.Location = New System.Drawing.Point(560, 448)
        Me.lblDISCOUNT.Name = "lblDISCOUNT"
        Me.lblDISCOUNT.Size = New System.Drawing.Size(96, 20)
        Me.lblDISCOUNT.TabIndex = 11
        Me.lblDISCOUNT.Text = "0.00"
        Me.lblDISCOUNT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSUBTOTAL
        '
        Me.lblSUBTOTAL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSUBTOTAL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblSUBTOTAL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSUBTOTAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSUBTOTAL.Location = New System.Drawing.Point(368, 448)
        Me.lblSUBTOTAL.Name = "lblSUBTOTAL"
        Me.lblSUBTOTAL.Size = New System.Drawing.Size(96, 20)
        Me.lblSUBTOTAL.TabIndex = 12
        Me.lblSUBTOTAL.Text = "0.00"
        Me.lblSUBTOTAL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'optDATERANGE
        '
        Me.optDATERANGE.Checked = True
        Me.optDATERANGE.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDATERANGE.Location = New System.Drawing.Point(13, 9)
        Me.optDATERANGE.Name = "optDATERANGE"
        Me.optDATERANGE.Size = New System.Drawing.Size(125, 21)
        Me.optDATERANGE.TabIndex = 0
        Me.optDATERANGE.TabStop = True
        Me.optDATERANGE.Text = "by Date Range:"
        '
        'optORDERNO
        '
        Me.optORDERNO.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optORDERNO.Location = New System.Drawing.Point(416, 11)
        Me.optORDERNO.Name = "optORDERNO"
        Me.optORDERNO.Size = New System.Drawing.Size(133, 20)
        Me.optORDERNO.TabIndex = 4
        Me.optORDERNO.Text = "by Sales Order #:"
        '
        'txtORDER_NO
        '
        Me.txtORDER_NO.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtORDER_NO.Location = New System.Drawing.Point(539, 10)
        Me.txtORDER_NO.Name = "txtORDER_NO"
        Me.txtORDER_NO.Size = New System.Drawing.Size(59, 21)
        Me.txtORDER_NO.TabIndex = 5
        Me.txtORDER_NO.Text = "0"
        '
        'optCUSTOMER
        '
        Me.optCUSTOMER.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCUSTOMER.Location = New System.Drawing.Point(656, 10)
        Me.optCUSTOMER.Name = "optCUSTOMER"
        Me.optCUSTOMER.Size = New System.Drawing.Size(117, 21)
        Me.optCUSTOMER.TabIndex = 13
        Me.optCUSTOMER.Text = "by Customer:"
        '
        'lblCUSTOMER_NAME
        '
        Me.lblCUSTOMER_NAME.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCUSTOMER_NAME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCUSTOMER_NAME.Location = New System.Drawing.Point(752, 11)
        Me.lblCUSTOMER_NAME.Name = "lblCUSTOMER_NAME"
        Me.lblCUSTOMER_NAME.Size = New System.Drawing.Size(218, 19)
        Me.lblCUSTOMER_NAME.TabIndex = 14
        Me.lblCUSTOMER_NAME.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCUSTOMER_ID
        '
        Me.lblCUSTOMER_ID.Location = New System.Drawing.Point(656, 496)
        Me.lblCUSTOMER_ID.Name = "lblCUSTOMER_ID"
        Me.lblCUSTOMER_ID.Size = New System.Drawing.Size(48, 16)
        Me.lblCUSTOMER_ID.TabIndex = 15
        Me.lblCUSTOMER_ID.Text = "-1"
        Me.lblCUSTOMER_ID.Visible = False
        '
        'cmdPRINT
        '
        Me.cmdPRINT.Image = CType(resources.GetObject("cmdPRINT.Image"), System.Drawing.Image)
        Me.cmdPRINT.Location = New System.Drawing.Point(60, 477)
        Me.cmdPRINT.Name = "cmdPRINT"
        Me.cmdPRINT.Size = New System.Drawing.Size(38, 38)
        Me.cmdPRINT.TabIndex = 16
        Me.cmdPRINT.Visible = False
        '
        'cmdEXPORT
        '
        Me.cmdEXPORT.Image = CType(resources.GetObject("cmdEXPORT.Image"), System.Drawing.Image)
        Me.cmdEXPORT.Location = New System.Drawing.Point(104, 477)
        Me.cmdEXPORT.Name = "cmdEXPORT"
        Me.cmdEXPORT.Size = New System.Drawing.Size(38, 38)
        Me.cmdEXPORT.TabIndex = 17
        Me.cmdEXPORT.Visible = False
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Location = New System.Drawing.Point(253, 10)
        Me.PrintPreviewDialog1.MinimumSize = New System.Drawing.Size(375, 250)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.TransparencyKey = System.Drawing.Color.Empty
        Me.PrintPreviewDialog1.Visible = False
        '
        'cmdGo2
        '
        Me.cmdGo2.Image = CType(resources.GetObject("cmdGo2.Image"), System.Drawing.Image)
        Me.cmdGo2.Location = New System.Drawing.Point(362, 4)
        Me.cmdGo2.Name = "cmdGo2"
        Me.cmdGo2.Size = New System.Drawing.Size(31, 31)
        Me.cmdGo2.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(0, 474)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1000, 1)
        Me.Label1.TabIndex = 19
        '
        'cboUSERID
        '
        Me.cboUSERID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUSERID.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboUSERID.Location = New System.Drawing.Point(59, 445)
        Me.cboUSERID.Name = "cboUSERID"
        Me.cboUSERID.Size = New System.Drawing.Size(120, 23)
        Me.cboUSERID.TabIndex = 22
        '
        'cmdGo3
        '
        Me.cmdGo3.Image = CType(resources.GetObject("cmdGo3.Image"), System.Drawing.Image)
        Me.cmdGo3.Location = New System.Drawing.Point(603, 4)
        Me.cmdGo3.Name = "cmdGo3"
        Me.cmdGo3.Size = New System.Drawing.Size(31, 31)
        Me.cmdGo3.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 449)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 16)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Filter:"
        '
        'cmdPreview
        '
        Me.cmdPreview.Image = CType(resources.GetObject("cmdPreview.Image"), System.Drawing.Image)
        Me.cmdPreview.Location = New System.Drawing.Point(16, 477)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(38, 38)
        Me.cmdPreview.TabIndex = 24
        Me.cmdPreview.Visible = False
        '
        'lblEXPORT
        '
        Me.lblEXPORT.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEXPORT.Location = New System.Drawing.Point(104, 515)
        Me.lblEXPORT.Name = "lblEXPORT"
        Me.lblEXPORT.Size = New System.Drawing.Size(37, 19)
        Me.lblEXPORT.TabIndex = 27
        Me.lblEXPORT.Text = "Export"
        Me.lblEXPORT.Visible = False
        '
        'lblPREVIEW
        '
        Me.lblPREVIEW.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPREVIEW.Location = New System.Drawing.Point(13, 515)
        Me.lblPREVIEW.Name = "lblPREVIEW"
        Me.lblPREVIEW.Size = New System.Drawing.Size(47, 19)
        Me.lblPREVIEW.TabIndex = 26
        Me.lblPREVIEW.Text = "Preview"
        Me.lblPREVIEW.Visible = False
        '
        'lblPRINT
        '
        Me.lblPRINT.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPRINT.Location = New System.Drawing.Point(67, 515)
        Me.lblPRINT.Name = "lblPRINT"
        Me.lblPRINT.Size = New System.Drawing.Size(32, 19)
        Me.lblPRINT.TabIndex = 25
        Me.lblPRINT.Text = "Print"
        Me.lblPRINT.Visible = False
        '
        'chkAllDates
        '
        Me.chkAllDates.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllDates.Location = New System.Drawing.Point(322, 12)
        Me.chkAllDates.Name = "chkAllDates"
        Me.chkAllDates.Size = New System.Drawing.Size(48, 16)
        Me.chkAllDates.TabIndex = 34
        Me.chkAllDates.Text = "All"
        '
        'lblstatus
        '
        Me.lblstatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblstatus.Location = New System.Drawing.Point(731, 504)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(208, 16)
        Me.lblstatus.TabIndex = 35
        Me.lblstatus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblStatus2
        '
        Me.lblStatus2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStatus2.Location = New System.Drawing.Point(168, 496)
        Me.lblStatus2.Name = "lblStatus2"
        Me.lblStatus2.Size = New System.Drawing.Size(144, 16)
        Me.lblStatus2.TabIndex = 36
        '
        'lblcount
        '
        Me.lblcount.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblcount.Location = New System.Drawing.Point(731, 480)
        Me.lblcount.Name = "lblcount"
        Me.lblcount.Size = New System.Drawing.Size(208, 24)
        Me.lblcount.TabIndex = 37
        Me.lblcount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboPayType
        '
        Me.cboPayType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPayType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPayType.Location = New System.Drawing.Point(184, 445)
        Me.cboPayType.Name = "cboPayType"
        Me.cboPayType.Size = New System.Drawing.Size(120, 23)
        Me.cboPayType.TabIndex = 24
        '
        'lblTOTAL_DUE
        '
        Me.lblTOTAL_DUE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTOTAL_DUE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblTOTAL_DUE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTOTAL_DUE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTOTAL_DUE.Location = New System.Drawing.Point(848, 448)
        Me.lblTOTAL_DUE.Name = "lblTOTAL_DUE"
        Me.lblTOTAL_DUE.Size = New System.Drawing.Size(96, 20)
        Me.lblTOTAL_DUE.TabIndex = 38
        Me.lblTOTAL_DUE.Text = "0.00"
        Me.lblTOTAL_DUE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmSELORDER
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(954, 538)
        Me.Controls.Add(Me.lblTOTAL_DUE)
        Me.Controls.Add(Me.cboPayType)
        Me.Controls.Add(Me.lblcount)
        Me.Controls.Add(Me.lblStatus2)
        Me.Controls.Add(Me.cmdGO)
        Me.Controls.Add(Me.lblCUSTOMER_NAME)
        Me.Controls.Add(Me.lblstatus)
        Me.Controls.Add(Me.cmdPreview)
        Me.Controls.Add(Me.cmdGo3)
        Me.Controls.Add(Me.cboUSERID)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdGo2)
        Me.Controls.Add(Me.cmdEXPORT)
        Me.Controls.Add(Me.cmdPRINT)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.optCUSTOMER)
        Me.Controls.Add(Me.txtORDER_NO)
        Me.Controls.Add(Me.optORDERNO)
        Me.Controls.Add(Me.lblSUBTOTAL)
        Me.Controls.Add(Me.lblDISCOUNT)
        Me.Controls.Add(Me.lblTAX)
        Me.Controls.Add(Me.lblSHIPPING)
        Me.Controls.Add(Me.lblTOTAL)
        Me.Controls.Add(Me.cmdCANCEL)
        Me.Controls.Add(Me.cmdSELECTORDER)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.optDATERANGE)
        Me.Controls.Add(Me.lblCUSTOMER_ID)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblEXPORT)
        Me.Controls.Add(Me.lblPREVIEW)
        Me.Controls.Add(Me.lblPRINT)
        Me.Controls.Add(Me.chkAllDates)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSELORDER"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Sales Order"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
