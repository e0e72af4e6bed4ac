<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSELITEM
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
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents cmdSELITEM As System.Windows.Forms.Button
    Friend WithEvents cmdCLOSE As System.Windows.Forms.Button
    Friend WithEvents lblLIKE As System.Windows.Forms.Label
    Friend WithEvents LBLSHOW As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboManuf As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblline As System.Windows.Forms.Label
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents cmdPreview As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents lblptype As System.Windows.Forms.Label
    Friend WithEvents txtqty As System.Windows.Forms.ComboBox
    Friend WithEvents lblcapqty As System.Windows.Forms.Label
    Friend WithEvents lblexport As System.Windows.Forms.Label
    Friend WithEvents lblprint As System.Windows.Forms.Label
    Friend WithEvents lblpreview As System.Windows.Forms.Label
    Friend WithEvents lblPOPUPSERVICE As System.Windows.Forms.Label
    Friend WithEvents cmdMANUAL As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSELITEM))
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.cmdSELITEM = New System.Windows.Forms.Button
        Me.cmdCLOSE = New System.Windows.Forms.Button
        Me.lblLIKE = New System.Windows.Forms.Label
        Me.LBLSHOW = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboManuf = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboCategory = New System.Windows.Forms.ComboBox
        Me.lblline = New System.Windows.Forms.Label
        Me.cmdExport = New System.Windows.Forms.Button
        Me.cmdPreview = New System.Windows.Forms.Button
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.lblexport = New System.Windows.Forms.Label
        Me.lblprint = New System.Windows.Forms.Label
        Me.lblpreview = New System.Windows.Forms.Label
        Me.lblptype = New System.Windows.Forms.Label
        Me.txtqty = New System.Windows.Forms.ComboBox
        Me.lblcapqty = New System.Windows.Forms.Label
        Me.lblPOPUPSERVICE = New System.Windows.Forms.Label
        Me.cmdMANUAL = New System.Windows.Forms.Button
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGrid1
        '
        Me.DataGrid1.AllowSorting = False
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(8, 4)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.RowHeaderWidth = 20
        Me.DataGrid1.Size = New System.Drawing.Size(876, 408)
        Me.DataGrid1.TabIndex = 0
        '
        'cmdSELITEM
        '
        Me.cmdSELITEM.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSELITEM.Location = New System.Drawing.Point(272, 455)
        Me.cmdSELITEM.Name = "cmdSELITEM"
        Me.cmdSELITEM.Size = New System.Drawing.Size(157, 34)
        Me.cmdSELITEM.TabIndex = 15
        Me.cmdSELITEM.Text = "&Select Item"
        '
        'cmdCLOSE
        '
        Me.cmdCLOSE.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCLOSE.Location = New System.Drawing.Point(440, 455)
        Me.cmdCLOSE.Name = "cmdCLOSE"
        Me.cmdCLOSE.Size = New System.Drawing.Size(161, 34)
        Me.cmdCLOSE.TabIndex = 16
        Me.cmdCLOSE.Text = "&Close"
        '
        'lblLIKE
        '
        Me.lblLIKE.Location = New System.Drawing.Point(612, 452)
        Me.lblLIKE.Name = "lblLIKE"
        Me.lblLIKE.Size = New System.Drawing.Size(124, 16)
        Me.lblLIKE.TabIndex = 17
        Me.lblLIKE.Visible = False
        '
        'LBLSHOW
        '
        Me.LBLSHOW.Location = New System.Drawing.Point(740, 452)
        Me.LBLSHOW.Name = "LBLSHOW"
        Me.LBLSHOW.Size = New System.Drawing.Size(52, 16)
        Me.LBLSHOW.TabIndex = 0
        Me.LBLSHOW.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(144, 418)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Search By Manufacturer:"
        '
        'cboManuf
        '
        Me.cboManuf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboManuf.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboManuf.Location = New System.Drawing.Point(292, 414)
        Me.cboManuf.Name = "cboManuf"
        Me.cboManuf.Size = New System.Drawing.Size(188, 23)
        Me.cboManuf.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(512, 419)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Search by Category:"
        '
        'cboCategory
        '
        Me.cboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategory.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCategory.Location = New System.Drawing.Point(632, 415)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(172, 23)
        Me.cboCategory.TabIndex = 6
        '
        'lblline
        '
        Me.lblline.BackColor = System.Drawing.Color.Gray
        Me.lblline.Location = New System.Drawing.Point(0, 441)
        Me.lblline.Name = "lblline"
        Me.lblline.Size = New System.Drawing.Size(900, 1)
        Me.lblline.TabIndex = 7
        '
        'cmdExport
        '
        Me.cmdExport.Image = CType(resources.GetObject("cmdExport.Image"), System.Drawing.Image)
        Me.cmdExport.Location = New System.Drawing.Point(94, 446)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(38, 38)
        Me.cmdExport.TabIndex = 11
        Me.cmdExport.Visible = False
        '
        'cmdPreview
        '
        Me.cmdPreview.Image = CType(resources.GetObject("cmdPreview.Image"), System.Drawing.Image)
        Me.cmdPreview.Location = New System.Drawing.Point(8, 446)
        Me.cmdPreview.Name = "cmdPreview"
        Me.cmdPreview.Size = New System.Drawing.Size(38, 38)
        Me.cmdPreview.TabIndex = 9
        Me.cmdPreview.Visible = False
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.Location = New System.Drawing.Point(51, 446)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(38, 38)
        Me.cmdPrint.TabIndex = 10
        Me.cmdPrint.Visible = False
        '
        'lblexport
        '
        Me.lblexport.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblexport.Location = New System.Drawing.Point(95, 482)
        Me.lblexport.Name = "lblexport"
        Me.lblexport.Size = New System.Drawing.Size(37, 19)
        Me.lblexport.TabIndex = 14
        Me.lblexport.Text = "Export"
        Me.lblexport.Visible = False
        '
        'lblprint
        '
        Me.lblprint.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprint.Location = New System.Drawing.Point(58, 482)
        Me.lblprint.Name = "lblprint"
        Me.lblprint.Size = New System.Drawing.Size(32, 19)
        Me.lblprint.TabIndex = 13
        Me.lblprint.Text = "Print"
        Me.lblprint.Visible = False
        '
        'lblpreview
        '
        Me.lblpreview.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpreview.Location = New System.Drawing.Point(8, 482)
        Me.lblpreview.Name = "lblpreview"
        Me.lblpreview.Size = New System.Drawing.Size(56, 19)
        Me.lblpreview.TabIndex = 12
        Me.lblpreview.Text = "Preview"
        Me.lblpreview.Visible = False
        '
        'lblptype
        '
        Me.lblptype.Location = New System.Drawing.Point(636, 476)
        Me.lblptype.Name = "lblptype"
        Me.lblptype.Size = New System.Drawing.Size(180, 16)
        Me.lblptype.TabIndex = 18
        Me.lblptype.Visible = False
        '
        'txtqty
        '
        Me.txtqty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtqty.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtqty.Location = New System.Drawing.Point(44, 413)
        Me.txtqty.Name = "txtqty"
        Me.txtqty.Size = New System.Drawing.Size(72, 24)
        Me.txtqty.TabIndex = 2
        '
        'lblcapqty
        '
        Me.lblcapqty.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcapqty.Location = New System.Drawing.Point(12, 417)
        Me.lblcapqty.Name = "lblcapqty"
        Me.lblcapqty.Size = New System.Drawing.Size(72, 16)
        Me.lblcapqty.TabIndex = 1
        Me.lblcapqty.Text = "Qty:"
        '
        'lblPOPUPSERVICE
        '
        Me.lblPOPUPSERVICE.Location = New System.Drawing.Point(156, 456)
        Me.lblPOPUPSERVICE.Name = "lblPOPUPSERVICE"
        Me.lblPOPUPSERVICE.Size = New System.Drawing.Size(104, 16)
        Me.lblPOPUPSERVICE.TabIndex = 19
        Me.lblPOPUPSERVICE.Visible = False
        '
        'cmdMANUAL
        '
        Me.cmdMANUAL.Location = New System.Drawing.Point(814, 416)
        Me.cmdMANUAL.Name = "cmdMANUAL"
        Me.cmdMANUAL.Size = New System.Drawing.Size(68, 20)
        Me.cmdMANUAL.TabIndex = 20
        Me.cmdMANUAL.Text = "Manual"
        Me.cmdMANUAL.Visible = False
        '
        'frmSELITEM
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(894, 504)
        Me.Controls.Add(Me.cmdMANUAL)
        Me.Controls.Add(Me.lblPOPUPSERVICE)
        Me.Controls.Add(Me.txtqty)
        Me.Controls.Add(Me.lblcapqty)
        Me.Controls.Add(Me.lblptype)
        Me.Controls.Add(Me.cmdExport)
        Me.Controls.Add(Me.cmdPreview)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.lblexport)
        Me.Controls.Add(Me.lblprint)
        Me.Controls.Add(Me.lblpreview)
        Me.Controls.Add(Me.lblline)
        Me.Controls.Add(Me.cboCategory)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboManuf)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LBLSHOW)
        Me.Controls.Add(Me.lblLIKE)
        Me.Controls.Add(Me.cmdCLOSE)
        Me.Controls.Add(Me.cmdSELITEM)
        Me.Controls.Add(Me.DataGrid1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSELITEM"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Item"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
