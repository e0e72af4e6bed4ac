<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportGrid
#Region "Windows Form Designer generated code "
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmReportGrid))
        Me.cmdClose = New System.Windows.Forms.Button
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.txtSQLTEXT = New System.Windows.Forms.TextBox
        Me.txtTOTAL1 = New System.Windows.Forms.Label
        Me.txtTOTAL2 = New System.Windows.Forms.Label
        Me.txtTOTAL3 = New System.Windows.Forms.Label
        Me.lblINVOPT = New System.Windows.Forms.Label
        Me.txtTOTAL4 = New System.Windows.Forms.Label
        Me.txtTOTAL5 = New System.Windows.Forms.Label
        Me.cmdvieworder = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblREPNAME = New System.Windows.Forms.Label
        Me.txtSQLTEXT2 = New System.Windows.Forms.TextBox
        Me.txtSQLTEXT3 = New System.Windows.Forms.TextBox
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdPreview = New System.Windows.Forms.Button
        Me.cmdExport = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.pdDOCUMENT = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.lblREPDISPTITLE = New System.Windows.Forms.Label
        Me.lblHideCost = New System.Windows.Forms.Label
        Me.txtTOTAL6 = New System.Windows.Forms.Label
        Me.lblReorderLevel = New System.Windows.Forms.Label
        Me.lblStatus2 = New System.Windows.Forms.Label
        Me.lblCatList = New System.Windows.Forms.Label
        Me.lblManufList = New System.Windows.Forms.Label
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(504, 532)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(152, 32)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.Text = "&Close"
        '
        'DataGrid1
        '
        Me.DataGrid1.CaptionBackColor = System.Drawing.Color.Yellow
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(8, 8)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.RowHeaderWidth = 15
        Me.DataGrid1.SelectionBackColor = System.Drawing.Color.Yellow
        Me.DataGrid1.Size = New System.Drawing.Size(973, 480)
        Me.DataGrid1.TabIndex = 1
        '
        'txtSQLTEXT
        '
        Me.txtSQLTEXT.Location = New System.Drawing.Point(96, 584)
        Me.txtSQLTEXT.Multiline = True
        Me.txtSQLTEXT.Name = "txtSQLTEXT"
        Me.txtSQLTEXT.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSQLTEXT.Size = New System.Drawing.Size(240, 64)
        Me.txtSQLTEXT.TabIndex = 2
        Me.txtSQLTEXT.TabStop = False
        Me.txtSQLTEXT.Text = ""
        '
        'txtTOTAL1
        '
        Me.txtTOTAL1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTOTAL1.ForeColor = System.Drawing.Color.Navy
        Me.txtTOTAL1.Location = New System.Drawing.Point(16, 496)
        Me.txtTOTAL1.Name = "txtTOTAL1"
        Me.txtTOTAL1.Size = New System.Drawing.Size(136, 16)
        Me.txtTOTAL1.TabIndex = 4
        Me.txtTOTAL1.Text = "0"
        Me.txtTOTAL1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTOTAL2
        '
        Me.txtTOTAL2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTOTAL2.ForeColor = System.Drawing.Color.Navy
        Me.txtTOTAL2.Location = New System.Drawing.Point(152, 496)
        Me.txtTOTAL2.Name = "txtTOTAL2"
        Me.txtTOTAL2.Size = New System.Drawing.Size(144, 16)
        Me.txtTOTAL2.TabIndex = 6
        Me.txtTOTAL2.Text = "0"
        Me.txtTOTAL2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTOTAL3
        '
        Me.txtTOTAL3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTOTAL3.ForeColor = System.Drawing.Color.Navy
        Me.txtTOTAL3.Location = New System.Drawing.Point(296, 496)
        Me.txtTOTAL3.Name = "txtTOTAL3"
        Me.txtTOTAL3.Size = New System.Drawing.Size(152, 16)
        Me.txtTOTAL3.TabIndex = 8
        Me.txtTOTAL3.Text = "0"
        Me.txtTOTAL3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblINVOPT
        '
        Me.lblINVOPT.Location = New System.Drawing.Point(672, 544)
        Me.lblINVOPT.Name = "lblINVOPT"
        Me.lblINVOPT.Size = New System.Drawing.Size(176, 24)
        Me.lblINVOPT.TabIndex = 9
        Me.lblINVOPT.Visible = False
        '
        'txtTOTAL4
        '
        Me.txtTOTAL4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTOTAL4.ForeColor = System.Drawing.Color.Navy
        Me.txtTOTAL4.Location = New System.Drawing.Point(448, 496)
        Me.txtTOTAL4.Name = "txtTOTAL4"
        Me.txtTOTAL4.Size = New System.Drawing.Size(176, 16)
        Me.txtTOTAL4.TabIndex = 11
        Me.txtTOTAL4.Text = "0.00"
        Me.txtTOTAL4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTOTAL5
        '
        Me.txtTOTAL5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTOTAL5.ForeColor = System.Drawing.Color.Navy
        Me.txtTOTAL5.Location = New System.Drawing.Point(624, 496)
        Me.txtTOTAL5.Name = "txtTOTAL5"
        Me.txtTOTAL5.Size = New System.Drawing.Size(184, 16)
        Me.txtTOTAL5.TabIndex = 13
        Me.txtTOTAL5.Text = "0.00"
        Me.txtTOTAL5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdvieworder
        '
        Me.cmdvieworder.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdvieworder.Location = New System.Drawing.Point(336, 532)
        Me.cmdvieworder.Name = "cmdvieworder"
        Me.cmdvieworder.Size = New System.Drawing.Size(152, 32)
        Me.cmdvieworder.TabIndex = 14
        Me.cmdvieworder.Text = "View Sale Order"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label3.Location = New System.Drawing.Point(-2, 518)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(2000, 1)
        Me.Label3.TabIndex = 15
        '
        'lblREPNAME
        '
        Me.lblREPNAME.Location = New System.Drawing.Point(680, 520)
        Me.lblREPNAME.Name = "lblREPNAME"
        Me.lblREPNAME.Size = New System.Drawing.Size(168, 24)
        Me.lblREPNAME.TabIndex = 16
        Me.lblREPNAME.Visible = False
        '
        'txtSQLTEXT2
        '
        Me.txtSQLTEXT2.Location = New System.Drawing.Point(344, 584)
        Me.txtSQLTEXT2.Multiline = True
        Me.txtSQLTEXT2.Name = "txtSQLTEXT2"
        Me.txtSQLTEXT2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSQLTEXT2.Size = New System.Drawing.Size(224, 64)
        Me.txtSQLTEXT2.TabIndex = 17
        Me.txtSQLTEXT2.TabStop = False
        Me.txtSQLTEXT2.Text = ""
        '
        'txtSQLTEXT3
        '
        Me.txtSQLTEXT3.Location = New System.Drawing.Point(576, 584)
        Me.txtSQLTEXT3.Multiline = True
        Me.txtSQLTEXT3.Name = "txtSQLTEXT3"
        Me.txtSQLTEXT3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSQLTEXT3.Size = New System.Drawing.Size(208, 64)
        Me.txtSQLTEXT3.TabIndex = 18
        Me.txtSQLTEXT3.TabStop = False
        Me.txtSQLTEXT3.Text = ""
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.Location = New System.Drawing.Point(51, 521)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(38, 38)
        Me.cmdPrint.TabIndex = 19
        '
        'cmdPreview
        '
        Me.cmdPreview.Image = CType(resources.GetObject("cmdPreview.Image"), System.Drawing.Image)
        Me.cmdPreview.Location = New System.Drawing.Point(8, 521)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(38, 38)
        Me.cmdPreview.TabIndex = 20
        '
        'cmdExport
        '
        Me.cmdExport.Image = CType(resources.GetObject("cmdExport.Image"), System.Drawing.Image)
        Me.cmdExport.Location = New System.Drawing.Point(94, 521)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(38, 38)
        Me.cmdExport.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(58, 559)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 19)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Print"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 559)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 19)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Preview"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(98, 559)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 19)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Export"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Location = New System.Drawing.Point(135, 17)
        Me.PrintPreviewDialog1.MinimumSize = New System.Drawing.Size(375, 250)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.TransparencyKey = System.Drawing.Color.Empty
        Me.PrintPreviewDialog1.Visible = False
        '
        'lblREPDISPTITLE
        '
        Me.lblREPDISPTITLE.Location = New System.Drawing.Point(800, 584)
        Me.lblREPDISPTITLE.Name = "lblREPDISPTITLE"
        Me.lblREPDISPTITLE.Size = New System.Drawing.Size(192, 16)
        Me.lblREPDISPTITLE.TabIndex = 25
        Me.lblREPDISPTITLE.Visible = False
        '
        'lblHideCost
        '
        Me.lblHideCost.Location = New System.Drawing.Point(872, 520)
        Me.lblHideCost.Name = "lblHideCost"
        Me.lblHideCost.Size = New System.Drawing.Size(120, 16)
        Me.lblHideCost.TabIndex = 26
        Me.lblHideCost.Visible = False
        '
        'txtTOTAL6
        '
        Me.txtTOTAL6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTOTAL6.ForeColor = System.Drawing.Color.Navy
        Me.txtTOTAL6.Location = New System.Drawing.Point(816, 496)
        Me.txtTOTAL6.Name = "txtTOTAL6"
        Me.txtTOTAL6.Size = New System.Drawing.Size(176, 16)
        Me.txtTOTAL6.TabIndex = 27
        Me.txtTOTAL6.Text = "0.00"
        Me.txtTOTAL6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblReorderLevel
        '
        Me.lblReorderLevel.Location = New System.Drawing.Point(864, 552)
        Me.lblReorderLevel.Name = "lblReorderLevel"
        Me.lblReorderLevel.Size = New System.Drawing.Size(136, 16)
        Me.lblReorderLevel.TabIndex = 28
        Me.lblReorderLevel.Text = "-1"
        Me.lblReorderLevel.Visible = False
        '
        'lblStatus2
        '
        Me.lblStatus2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStatus2.Location = New System.Drawing.Point(152, 536)
        Me.lblStatus2.Name = "lblStatus2"
        Me.lblStatus2.Size = New System.Drawing.Size(176, 24)
        Me.lblStatus2.TabIndex = 29
        '
        'lblCatList
        '
        Me.lblCatList.Location = New System.Drawing.Point(1000, 64)
        Me.lblCatList.Name = "lblCatList"
        Me.lblCatList.Size = New System.Drawing.Size(128, 136)
        Me.lblCatList.TabIndex = 30
        Me.lblCatList.Visible = False
        '
        'lblManufList
        '
        Me.lblManufList.Location = New System.Drawing.Point(1000, 224)
        Me.lblManufList.Name = "lblManufList"
        Me.lblManufList.Size = New System.Drawing.Size(128, 136)
        Me.lblManufList.TabIndex = 31
        Me.lblManufList.Visible = False
        '
        'frmReportGrid
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(994, 574)
        Me.Controls.Add(Me.lblManufList)
        Me.Controls.Add(Me.lblCatList)
        Me.Controls.Add(Me.lblStatus2)
        Me.Controls.Add(Me.lblReorderLevel)
        Me.Controls.Add(Me.txtTOTAL6)
        Me.Controls.Add(Me.lblHideCost)
        Me.Controls.Add(Me.lblREPDISPTITLE)
        Me.Controls.Add(Me.cmdExport)
        Me.Controls.Add(Me.cmdPreview)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.txtSQLTEXT3)
        Me.Controls.Add(Me.txtSQLTEXT2)
        Me.Controls.Add(Me.txtSQLTEXT)
        Me.Controls.Add(Me.lblREPNAME)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdvieworder)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.txtTOTAL4)
        Me.Controls.Add(Me.txtTOTAL3)
        Me.Controls.Add(Me.txtTOTAL2)
        Me.Controls.Add(Me.txtTOTAL1)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.lblINVOPT)
        Me.Controls.Add(Me.txtTOTAL5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReportGrid"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Report Output"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents cmdClose As System.Windows.Forms.Button
	Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
	Friend WithEvents txtSQLTEXT As System.Windows.Forms.TextBox
	Friend WithEvents txtTOTAL1 As System.Windows.Forms.Label
	Friend WithEvents txtTOTAL2 As System.Windows.Forms.Label
	Friend WithEvents txtTOTAL3 As System.Windows.Forms.Label
	Friend WithEvents lblINVOPT As System.Windows.Forms.Label
	Friend WithEvents txtTOTAL4 As System.Windows.Forms.Label
	Friend WithEvents txtTOTAL5 As System.Windows.Forms.Label
	Friend WithEvents cmdvieworder As System.Windows.Forms.Button
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents lblREPNAME As System.Windows.Forms.Label
	Friend WithEvents txtSQLTEXT2 As System.Windows.Forms.TextBox
	Friend WithEvents txtSQLTEXT3 As System.Windows.Forms.TextBox
	Friend WithEvents cmdPrint As System.Windows.Forms.Button
	Friend WithEvents cmdPreview As System.Windows.Forms.Button
	Friend WithEvents cmdExport As System.Windows.Forms.Button
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents pdDOCUMENT As System.Drawing.Printing.PrintDocument
	Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
	Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
	Friend WithEvents lblREPDISPTITLE As System.Windows.Forms.Label
	Friend WithEvents lblHideCost As System.Windows.Forms.Label
	Friend WithEvents txtTOTAL6 As System.Windows.Forms.Label
	Friend WithEvents lblReorderLevel As System.Windows.Forms.Label
	Friend WithEvents lblStatus2 As System.Windows.Forms.Label
	Friend WithEvents lblCatList As System.Windows.Forms.Label
	Friend WithEvents lblManufList As System.Windows.Forms.Label
#End Region
End Class
