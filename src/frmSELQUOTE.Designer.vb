<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSELQUOTE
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
    Friend WithEvents optCUSTOMER As System.Windows.Forms.RadioButton
    Friend WithEvents lblCUSTOMER_NAME As System.Windows.Forms.Label
    Friend WithEvents lblCUSTOMER_ID As System.Windows.Forms.Label
    Friend WithEvents cmdPRINT As System.Windows.Forms.Button
    Friend WithEvents pdORDERS As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents optOpenInvoces As System.Windows.Forms.RadioButton
    Friend WithEvents optOpenConv As System.Windows.Forms.RadioButton
    Friend WithEvents optConvOnly As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdSelDate As System.Windows.Forms.Button
    Friend WithEvents cmdPreview As System.Windows.Forms.Button
    Friend WithEvents cmdEXPORT As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblSHIPPING As System.Windows.Forms.Label
    Friend WithEvents chkAllDates As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSELQUOTE))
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
        Me.optCUSTOMER = New System.Windows.Forms.RadioButton
        Me.lblCUSTOMER_NAME = New System.Windows.Forms.Label
        Me.lblCUSTOMER_ID = New System.Windows.Forms.Label
        Me.cmdPRINT = New System.Windows.Forms.Button
        Me.pdORDERS = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.optOpenInvoces = New System.Windows.Forms.RadioButton
        Me.optOpenConv = New System.Windows.Forms.RadioButton
        Me.optConvOnly = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdSelDate = New System.Windows.Forms.Button
        Me.cmdPreview = New System.Windows.Forms.Button
        Me.cmdEXPORT = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkAllDates = New System.Windows.Forms.CheckBox
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGrid1
        '
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(10, 57)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.RowHeaderWidth = 20
        Me.DataGrid1.Size = New System.Drawing.Size(918, 416)
        Me.DataGrid1.TabIndex = 7
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(121, 6)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(95, 21)
        Me.DateTimePicker1.TabIndex = 1
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker2.Location = New System.Drawing.Point(224, 6)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(93, 21)
        Me.DateTimePicker2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(213, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 24)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "-"
        '
        'cmdSELECTORDER
        '
        Me.cmdSELECTORDER.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSELECTORDER.Location = New System.Drawing.Point(320, 512)
        Me.cmdSELECTORDER.Name = "cmdSELECTORDER"
        Me.cmdSELECTORDER.Size = New System.Drawing.Size(152, 32)
        Me.cmdSELECTORDER.TabIndex = 8
        Me.cmdSELECTORDER.Text = "&Select Invoice"
        '
        'cmdCANCEL
        '
        Me.cmdCANCEL.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCANCEL.Location = New System.Drawing.Point(488, 512)
        Me.cmdCANCEL.Name = "cmdCANCEL"
        Me.cmdCANCEL.Size = New System.Drawing.Size(136, 32)
        Me.cmdCANCEL.TabIndex = 9
        Me.cmdCANCEL.Text = "Cancel"
        '
        'cmdGO
        '
        Me.cmdGO.Image = CType(resources.GetObject("cmdGO.Image"), System.Drawing.Image)
        Me.cmdGO.Location = New System.Drawing.Point(708, 1)
        Me.cmdGO.Name = "cmdGO"
        Me.cmdGO.Size = New System.Drawing.Size(31, 32)
        Me.cmdGO.TabIndex = 6
        '
        'lblTOTAL
        '
        Me.lblTOTAL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTOTAL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblTOTAL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTOTAL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTOTAL.Location = New System.Drawing.Point(818, 474)
        Me.lblTOTAL.Name = "lblTOTAL"
        Me.lblTOTAL.Size = New System.Drawing.Size(104, 20)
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
        Me.lblSHIPPING.Location = New System.Drawing.Point(506, 474)
        Me.lblSHIPPING.Name = "lblSHIPPING"
        Me.lblSHIPPING.Size = New System.Drawing.Size(104, 20)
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
        Me.lblTAX.Location = New System.Drawing.Point(714, 474)
        Me.lblTAX.Name = "lblTAX"
        Me.lblTAX.Size = New System.Drawing.Size(104, 20)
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
        Me.lblDISCOUNT.Location = New System.Drawing.Point(610, 474)
        Me.lblDISCOUNT.Name = "lblDISCOUNT"
        Me.lblDISCOUNT.Size = New System.Drawing.Size(104, 20)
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
        Me.lblSUBTOTAL.Location = New System.Drawing.Point(402, 474)
        Me.lblSUBTOTAL.Name = "lblSUBTOTAL"
        Me.lblSUBTOTAL.Size = New System.Drawing.Size(104, 20)
        Me.lblSUBTOTAL.TabIndex = 12
        Me.lblSUBTOTAL.Text = "0.00"
        Me.lblSUBTOTAL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'optDATERANGE
        '
        Me.optDATERANGE.Checked = True
        Me.optDATERANGE.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDATERANGE.Location = New System.Drawing.Point(16, 4)
        Me.optDATERANGE.Name = "optDATERANGE"
        Me.optDATERANGE.Size = New System.Drawing.Size(120, 24)
        Me.optDATERANGE.TabIndex = 0
        Me.optDATERANGE.TabStop = True
        Me.optDATERANGE.Text = "by Date Range:"
        '
        'optCUSTOMER
        '
        Me.optCUSTOMER.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCUSTOMER.Location = New System.Drawing.Point(408, 6)
        Me.optCUSTOMER.Name = "optCUSTOMER"
        Me.optCUSTOMER.Size = New System.Drawing.Size(120, 22)
        Me.optCUSTOMER.TabIndex = 13
        Me.optCUSTOMER.Text = "by Customer:"
        '
        'lblCUSTOMER_NAME
        '
        Me.lblCUSTOMER_NAME.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCUSTOMER_NAME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblCUSTOMER_NAME.Location = New System.Drawing.Point(511, 8)
        Me.lblCUSTOMER_NAME.Name = "lblCUSTOMER_NAME"
        Me.lblCUSTOMER_NAME.Size = New System.Drawing.Size(193, 16)
        Me.lblCUSTOMER_NAME.TabIndex = 14
        Me.lblCUSTOMER_NAME.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCUSTOMER_ID
        '
        Me.lblCUSTOMER_ID.Location = New System.Drawing.Point(184, 520)
        Me.lblCUSTOMER_ID.Name = "lblCUSTOMER_ID"
        Me.lblCUSTOMER_ID.Size = New System.Drawing.Size(64, 16)
        Me.lblCUSTOMER_ID.TabIndex = 15
        Me.lblCUSTOMER_ID.Text = "-1"
        Me.lblCUSTOMER_ID.Visible = False
        '
        'cmdPRINT
        '
        Me.cmdPRINT.Image = CType(resources.GetObject("cmdPRINT.Image"), System.Drawing.Image)
        Me.cmdPRINT.Location = New System.Drawing.Point(51, 504)
        Me.cmdPRINT.Name = "cmdPRINT"
        Me.cmdPRINT.Size = New System.Drawing.Size(38, 38)
        Me.cmdPRINT.TabIndex = 16
        Me.cmdPRINT.Visible = False
        '
        'pdORDERS
        '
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
        'optOpenInvoces
        '
        Me.optOpenInvoces.Checked = True
        Me.optOpenInvoces.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpenInvoces.Location = New System.Drawing.Point(8, 0)
        Me.optOpenInvoces.Name = "optOpenInvoces"
        Me.optOpenInvoces.Size = New System.Drawing.Size(200, 24)
        Me.optOpenInvoces.TabIndex = 18
        Me.optOpenInvoces.TabStop = True
        Me.optOpenInvoces.Text = "Show Open Invoices Only"
        '
        'optOpenConv
        '
        Me.optOpenConv.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpenConv.Location = New System.Drawing.Point(400, 0)
        Me.optOpenConv.Name = "optOpenConv"
        Me.optOpenConv.Size = New System.Drawing.Size(232, 24)
        Me.optOpenConv.TabIndex = 19
        Me.optOpenConv.Text = "Both Open and Converted"
        '
        'optConvOnly
        '
        Me.optConvOnly.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optConvOnly.Location = New System.Drawing.Point(192, 0)
        Me.optConvOnly.Name = "optConvOnly"
        Me.optConvOnly.Size = New System.Drawing.Size(240, 24)
        Me.optConvOnly.TabIndex = 20
        Me.optConvOnly.Text = "Show Converted Invoices Only"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.optOpenConv)
        Me.Panel1.Controls.Add(Me.optConvOnly)
        Me.Panel1.Controls.Add(Me.optOpenInvoces)
        Me.Panel1.Location = New System.Drawing.Point(8, 30)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(648, 21)
        Me.Panel1.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(-13, 500)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1000, 1)
        Me.Label1.TabIndex = 22
        '
        'cmdSelDate
        '
        Me.cmdSelDate.Image = CType(resources.GetObject("cmdSelDate.Image"), System.Drawing.Image)
        Me.cmdSelDate.Location = New System.Drawing.Point(361, 0)
        Me.cmdSelDate.Name = "cmdSelDate"
        Me.cmdSelDate.Size = New System.Drawing.Size(31, 32)
        Me.cmdSelDate.TabIndex = 23
        '
        'cmdPreview
        '
        Me.cmdPreview.Image = CType(resources.GetObject("cmdPreview.Image"), System.Drawing.Image)
        Me.cmdPreview.Location = New System.Drawing.Point(8, 504)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(38, 38)
        Me.cmdPreview.TabIndex = 29
        Me.cmdPreview.Visible = False
        '
        'cmdEXPORT
        '
        Me.cmdEXPORT.Image = CType(resources.GetObject("cmdEXPORT.Image"), System.Drawing.Image)
        Me.cmdEXPORT.Location = New System.Drawing.Point(94, 504)
        Me.cmdEXPORT.Name = "cmdEXPORT"
        Me.cmdEXPORT.Size = New System.Drawing.Size(38, 38)
        Me.cmdEXPORT.TabIndex = 28
        Me.cmdEXPORT.Visible = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(98, 542)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 19)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Export"
        Me.Label4.Visible = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 542)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 19)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Preview"
        Me.Label5.Visible = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(56, 542)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 19)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Print"
        Me.Label6.Visible = False
        '
        'chkAllDates
        '
        Me.chkAllDates.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllDates.Location = New System.Drawing.Point(323, 9)
        Me.chkAllDates.Name = "chkAllDates"
        Me.chkAllDates.Size = New System.Drawing.Size(48, 16)
        Me.chkAllDates.TabIndex = 33
        Me.chkAllDates.Text = "All"
        '
        'frmSELQUOTE
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(938, 559)
        Me.Controls.Add(Me.lblCUSTOMER_NAME)
        Me.Controls.Add(Me.cmdPreview)
        Me.Controls.Add(Me.cmdEXPORT)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdSelDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdGO)
        Me.Controls.Add(Me.cmdPRINT)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.optCUSTOMER)
        Me.Controls.Add(Me.lblSUBTOTAL)
        Me.Controls.Add(Me.lblDISCOUNT)
        Me.Controls.Add(Me.lblTAX)
        Me.Controls.Add(Me.lblSHIPPING)
        Me.Controls.Add(Me.lblTOTAL)
        Me.Controls.Add(Me.cmdCANCEL)
        Me.Controls.Add(Me.cmdSELECTORDER)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.optDATERANGE)
        Me.Controls.Add(Me.lblCUSTOMER_ID)
        Me.Controls.Add(Me.chkAllDates)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSELQUOTE"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Invoice"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
