Partial Class frmADDLI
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

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Label1 = New System.Windows.Forms.Label
		Me.lblcapDESCRIPTION = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.txtPRICE = New System.Windows.Forms.TextBox
		Me.txtDESCRIPTION = New System.Windows.Forms.TextBox
		Me.cmdOK = New System.Windows.Forms.Button
		Me.lblUPC_SCAN = New System.Windows.Forms.Label
		Me.lblMODE = New System.Windows.Forms.Label
		Me.cmdCLOSE = New System.Windows.Forms.Button
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.txtRET_PRICE = New System.Windows.Forms.TextBox
		Me.Label5 = New System.Windows.Forms.Label
		Me.cboCATEGORY = New System.Windows.Forms.ComboBox
		Me.lblorder_no = New System.Windows.Forms.Label
		Me.txtQty = New System.Windows.Forms.ComboBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.txtCOST = New System.Windows.Forms.TextBox
		Me.optProduct = New System.Windows.Forms.RadioButton
		Me.optPart = New System.Windows.Forms.RadioButton
		Me.cboManufacturer = New System.Windows.Forms.ComboBox
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.txtDISC_RATE = New System.Windows.Forms.TextBox
		Me.Label9 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(13, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(84, 20)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "UPC Scan:"
		'
		'lblcapDESCRIPTION
		'
		Me.lblcapDESCRIPTION.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblcapDESCRIPTION.Location = New System.Drawing.Point(13, 112)
		Me.lblcapDESCRIPTION.Name = "lblcapDESCRIPTION"
		Me.lblcapDESCRIPTION.Size = New System.Drawing.Size(152, 20)
		Me.lblcapDESCRIPTION.TabIndex = 12
		Me.lblcapDESCRIPTION.Text = "Description"
		'
		'Label3
		'
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Location = New System.Drawing.Point(368, 237)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(108, 20)
		Me.Label3.TabIndex = 18
		Me.Label3.Text = "Our Price:"
		'
		'txtPRICE
		'
		Me.txtPRICE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtPRICE.Location = New System.Drawing.Point(444, 236)
		Me.txtPRICE.Name = "txtPRICE"
		Me.txtPRICE.Size = New System.Drawing.Size(90, 22)
		Me.txtPRICE.TabIndex = 19
		Me.txtPRICE.Text = ""
		'
		'txtDESCRIPTION
		'
		Me.txtDESCRIPTION.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDESCRIPTION.Location = New System.Drawing.Point(13, 128)
		Me.txtDESCRIPTION.MaxLength = 255
		Me.txtDESCRIPTION.Multiline = True
		Me.txtDESCRIPTION.Name = "txtDESCRIPTION"
		Me.txtDESCRIPTION.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtDESCRIPTION.Size = New System.Drawing.Size(526, 96)
		Me.txtDESCRIPTION.TabIndex = 13
		Me.txtDESCRIPTION.Text = ""
		'
		'cmdOK
		'
		Me.cmdOK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.Location = New System.Drawing.Point(125, 276)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.Size = New System.Drawing.Size(140, 32)
		Me.cmdOK.TabIndex = 20
		Me.cmdOK.Text = "&Ok"
		'
		'lblUPC_SCAN
		'
		Me.lblUPC_SCAN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUPC_SCAN.ForeColor = System.Drawing.Color.Blue
		Me.lblUPC_SCAN.Location = New System.Drawing.Point(97, 16)
		Me.lblUPC_SCAN.Name = "lblUPC_SCAN"
		Me.lblUPC_SCAN.Size = New System.Drawing.Size(399, 20)
		Me.lblUPC_SCAN.TabIndex = 1
		'
		'lblMODE
		'
		Me.lblMODE.Location = New System.Drawing.Point(432, 280)
		Me.lblMODE.Name = "lblMODE"
		Me.lblMODE.Size = New System.Drawing.Size(92, 16)
		Me.lblMODE.TabIndex = 22
		Me.lblMODE.Text = "OK"
		Me.lblMODE.Visible = False
		'
		'cmdCLOSE
		'
		Me.cmdCLOSE.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCLOSE.Location = New System.Drawing.Point(285, 276)
		Me.cmdCLOSE.Name = "cmdCLOSE"
		Me.cmdCLOSE.Size = New System.Drawing.Size(140, 32)
		Me.cmdCLOSE.TabIndex = 21
		Me.cmdCLOSE.Text = "&Close"
		'
		'Label2
		'
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(13, 44)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(40, 20)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Qty:"
		'
		'Label4
		'
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.Location = New System.Drawing.Point(164, 237)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(104, 20)
		Me.Label4.TabIndex = 16
		Me.Label4.Text = "Retail Price:"
		'
		'txtRET_PRICE
		'
		Me.txtRET_PRICE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtRET_PRICE.Location = New System.Drawing.Point(252, 236)
		Me.txtRET_PRICE.Name = "txtRET_PRICE"
		Me.txtRET_PRICE.Size = New System.Drawing.Size(90, 22)
		Me.txtRET_PRICE.TabIndex = 17
		Me.txtRET_PRICE.Text = ""
		'
		'Label5
		'
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.Location = New System.Drawing.Point(308, 74)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(136, 20)
		Me.Label5.TabIndex = 10
		Me.Label5.Text = "Category:"
		'
		'cboCATEGORY
		'
		Me.cboCATEGORY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboCATEGORY.Location = New System.Drawing.Point(380, 72)
		Me.cboCATEGORY.MaxLength = 50
		Me.cboCATEGORY.Name = "cboCATEGORY"
		Me.cboCATEGORY.Size = New System.Drawing.Size(161, 24)
		Me.cboCATEGORY.TabIndex = 11
		'
		'lblorder_no
		'
		Me.lblorder_no.Location = New System.Drawing.Point(416, 44)
		Me.lblorder_no.Name = "lblorder_no"
		Me.lblorder_no.Size = New System.Drawing.Size(108, 20)
		Me.lblorder_no.TabIndex = 7
		Me.lblorder_no.Text = "0"
		Me.lblorder_no.Visible = False
		'
		'txtQty
		'
		Me.txtQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtQty.Location = New System.Drawing.Point(51, 42)
		Me.txtQty.Name = "txtQty"
		Me.txtQty.Size = New System.Drawing.Size(56, 24)
		Me.txtQty.TabIndex = 3
		Me.txtQty.Text = "0"
		'
		'Label6
		'
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.Location = New System.Drawing.Point(13, 237)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(104, 20)
		Me.Label6.TabIndex = 14
		Me.Label6.Text = "Cost:"
		'
		'txtCOST
		'
		Me.txtCOST.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtCOST.Location = New System.Drawing.Point(54, 236)
		Me.txtCOST.Name = "txtCOST"
		Me.txtCOST.Size = New System.Drawing.Size(90, 22)
		Me.txtCOST.TabIndex = 15
		Me.txtCOST.Text = ""
		'
		'optProduct
		'
		Me.optProduct.Checked = True
		Me.optProduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optProduct.Location = New System.Drawing.Point(564, 168)
		Me.optProduct.Name = "optProduct"
		Me.optProduct.Size = New System.Drawing.Size(112, 20)
		Me.optProduct.TabIndex = 18
		Me.optProduct.TabStop = True
		Me.optProduct.Text = "Product"
		Me.optProduct.Visible = False
		'
		'optPart
		'
		Me.optPart.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.optPart.Location = New System.Drawing.Point(572, 204)
		Me.optPart.Name = "optPart"
		Me.optPart.Size = New System.Drawing.Size(76, 20)
		Me.optPart.TabIndex = 19
		Me.optPart.Text = "Part"
		Me.optPart.Visible = False
		'
		'cboManufacturer
		'
		Me.cboManufacturer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboManufacturer.Location = New System.Drawing.Point(108, 72)
		Me.cboManufacturer.MaxLength = 50
		Me.cboManufacturer.Name = "cboManufacturer"
		Me.cboManufacturer.Size = New System.Drawing.Size(176, 24)
		Me.cboManufacturer.TabIndex = 9
		'
		'Label7
		'
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.Location = New System.Drawing.Point(12, 76)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(136, 20)
		Me.Label7.TabIndex = 8
		Me.Label7.Text = "Manufacturer:"
		'
		'Label8
		'
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.Location = New System.Drawing.Point(124, 44)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(80, 20)
		Me.Label8.TabIndex = 4
		Me.Label8.Text = "Disc Rate:"
		'
		'txtDISC_RATE
		'
		Me.txtDISC_RATE.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txtDISC_RATE.Location = New System.Drawing.Point(203, 42)
		Me.txtDISC_RATE.Name = "txtDISC_RATE"
		Me.txtDISC_RATE.Size = New System.Drawing.Size(57, 22)
		Me.txtDISC_RATE.TabIndex = 5
		Me.txtDISC_RATE.Text = ""
		'
		'Label9
		'
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.Location = New System.Drawing.Point(264, 43)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(48, 20)
		Me.Label9.TabIndex = 6
		Me.Label9.Text = "%"
		'
		'frmADDLI
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(550, 326)
		Me.ControlBox = False
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.txtDISC_RATE)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.cboManufacturer)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.optPart)
		Me.Controls.Add(Me.optProduct)
		Me.Controls.Add(Me.txtCOST)
		Me.Controls.Add(Me.txtRET_PRICE)
		Me.Controls.Add(Me.txtDESCRIPTION)
		Me.Controls.Add(Me.txtPRICE)
		Me.Controls.Add(Me.txtQty)
		Me.Controls.Add(Me.lblorder_no)
		Me.Controls.Add(Me.cboCATEGORY)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.cmdCLOSE)
		Me.Controls.Add(Me.lblMODE)
		Me.Controls.Add(Me.lblUPC_SCAN)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.lblcapDESCRIPTION)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label6)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmADDLI"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Add/Modify Line Item"
		Me.ResumeLayout(False)

	End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblcapDESCRIPTION As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPRICE As System.Windows.Forms.TextBox
    Friend WithEvents txtDESCRIPTION As System.Windows.Forms.TextBox
    Friend WithEvents lblUPC_SCAN As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblMODE As System.Windows.Forms.Label
    Friend WithEvents cmdCLOSE As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboCATEGORY As System.Windows.Forms.ComboBox
    Friend WithEvents txtRET_PRICE As System.Windows.Forms.TextBox
    Friend WithEvents lblorder_no As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCOST As System.Windows.Forms.TextBox
    Friend WithEvents optProduct As System.Windows.Forms.RadioButton
    Friend WithEvents optPart As System.Windows.Forms.RadioButton
    Friend WithEvents cboManufacturer As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDISC_RATE As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
