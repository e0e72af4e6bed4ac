<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSETTINGS
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCANCEL As System.Windows.Forms.Button
    Friend WithEvents txtTAXRATE As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEVENTCODE As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLegalese As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtdelivery_fee As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lstDelivery_Category As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtService_Fee As System.Windows.Forms.TextBox
    Friend WithEvents chkTaxExemptServices As System.Windows.Forms.CheckBox
    Friend WithEvents chkTaxExemptOnMisc As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSETTINGS))
        Me.txtTAXRATE = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCANCEL = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtEVENTCODE = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtLegalese = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboCategory = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtdelivery_fee = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.lstDelivery_Category = New System.Windows.Forms.CheckedListBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtService_Fee = New System.Windows.Forms.TextBox
        Me.chkTaxExemptServices = New System.Windows.Forms.CheckBox
        Me.chkTaxExemptOnMisc = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtTAXRATE
        '
        Me.txtTAXRATE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTAXRATE.Location = New System.Drawing.Point(77, 8)
        Me.txtTAXRATE.Name = "txtTAXRATE"
        Me.txtTAXRATE.Size = New System.Drawing.Size(59, 22)
        Me.txtTAXRATE.TabIndex = 1
        Me.txtTAXRATE.Text = "8.75"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tax Rate:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(138, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "%"
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(130, 402)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(131, 28)
        Me.cmdOK.TabIndex = 19
        Me.cmdOK.Text = "Ok"
        '
        'cmdCANCEL
        '
        Me.cmdCANCEL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCANCEL.Location = New System.Drawing.Point(269, 402)
        Me.cmdCANCEL.Name = "cmdCANCEL"
        Me.cmdCANCEL.Size = New System.Drawing.Size(131, 28)
        Me.cmdCANCEL.TabIndex = 20
        Me.cmdCANCEL.Text = "Cancel"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(176, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Transaction Code:"
        Me.Label3.Visible = False
        '
        'txtEVENTCODE
        '
        Me.txtEVENTCODE.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtEVENTCODE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEVENTCODE.Location = New System.Drawing.Point(298, 8)
        Me.txtEVENTCODE.MaxLength = 3
        Me.txtEVENTCODE.Name = "txtEVENTCODE"
        Me.txtEVENTCODE.Size = New System.Drawing.Size(48, 22)
        Me.txtEVENTCODE.TabIndex = 4
        Me.txtEVENTCODE.Text = ""
        Me.txtEVENTCODE.Visible = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(13, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(380, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Legal Information to go on Sales Order Printout:"
        '
        'txtLegalese
        '
        Me.txtLegalese.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLegalese.Location = New System.Drawing.Point(12, 58)
        Me.txtLegalese.MaxLength = 4000
        Me.txtLegalese.Multiline = True
        Me.txtLegalese.Name = "txtLegalese"
        Me.txtLegalese.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLegalese.Size = New System.Drawing.Size(508, 176)
        Me.txtLegalese.TabIndex = 8
        Me.txtLegalese.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 248)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(252, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Show Legalese for Specific Category:"
        '
        'cboCategory
        '
        Me.cboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCategory.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCategory.Location = New System.Drawing.Point(256, 245)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(256, 24)
        Me.cboCategory.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(0, 391)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(601, 1)
        Me.Label6.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 296)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(152, 16)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Delivery/Shipping Fee:"
        '
        'txtdelivery_fee
        '
        Me.txtdelivery_fee.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdelivery_fee.Location = New System.Drawing.Point(163, 294)
        Me.txtdelivery_fee.Name = "txtdelivery_fee"
        Me.txtdelivery_fee.Size = New System.Drawing.Size(64, 22)
        Me.txtdelivery_fee.TabIndex = 14
        Me.txtdelivery_fee.Text = "0.00"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 272)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(340, 16)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Select Categories To Apply Delivery Fee To:"
        '
        'lstDelivery_Category
        '
        Me.lstDelivery_Category.CheckOnClick = True
        Me.lstDelivery_Category.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDelivery_Category.Location = New System.Drawing.Point(296, 272)
        Me.lstDelivery_Category.Name = "lstDelivery_Category"
        Me.lstDelivery_Category.Size = New System.Drawing.Size(216, 106)
        Me.lstDelivery_Category.TabIndex = 12
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(373, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 16)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Service Fee:"
        Me.Label10.Visible = False
        '
        'txtService_Fee
        '
        Me.txtService_Fee.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtService_Fee.Location = New System.Drawing.Point(456, 8)
        Me.txtService_Fee.MaxLength = 10
        Me.txtService_Fee.Name = "txtService_Fee"
        Me.txtService_Fee.Size = New System.Drawing.Size(60, 22)
        Me.txtService_Fee.TabIndex = 6
        Me.txtService_Fee.Text = "0.00"
        Me.txtService_Fee.Visible = False
        '
        'chkTaxExemptServices
        '
        Me.chkTaxExemptServices.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTaxExemptServices.Location = New System.Drawing.Point(16, 319)
        Me.chkTaxExemptServices.Name = "chkTaxExemptServices"
        Me.chkTaxExemptServices.Size = New System.Drawing.Size(216, 23)
        Me.chkTaxExemptServices.TabIndex = 15
        Me.chkTaxExemptServices.Text = "Tax Exempt on Services"
        '
        'chkTaxExemptOnMisc
        '
        Me.chkTaxExemptOnMisc.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTaxExemptOnMisc.Location = New System.Drawing.Point(15, 365)
        Me.chkTaxExemptOnMisc.Name = "chkTaxExemptOnMisc"
        Me.chkTaxExemptOnMisc.Size = New System.Drawing.Size(224, 16)
        Me.chkTaxExemptOnMisc.TabIndex = 17
        Me.chkTaxExemptOnMisc.Text = "Tax Exempt on Misc"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(16, 341)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(312, 35)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "(Includes products under Category: SERVICE)"
        '
        'frmSETTINGS
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(530, 446)
        Me.Controls.Add(Me.chkTaxExemptOnMisc)
        Me.Controls.Add(Me.chkTaxExemptServices)
        Me.Controls.Add(Me.txtService_Fee)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lstDelivery_Category)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtdelivery_fee)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboCategory)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtLegalese)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtEVENTCODE)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdCANCEL)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTAXRATE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label9)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSETTINGS"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.ResumeLayout(False)

    End Sub

End Class
