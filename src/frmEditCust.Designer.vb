<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditCust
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblCustomer_Id As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFIRSTNAME As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLASTNAME As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtADDRESS As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCITY As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSTATE As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtZIP As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPHONE As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtEMAIL As System.Windows.Forms.TextBox
    Friend WithEvents chkCUST_DISCOUNT As System.Windows.Forms.CheckBox
    Friend WithEvents chkTAX_EXEMPT As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtTAX_EXEMPT_NO As System.Windows.Forms.TextBox
    Friend WithEvents cmdSAVE As System.Windows.Forms.Button
    Friend WithEvents cmdCANCEL As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblCustomer_Id = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFIRSTNAME = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtLASTNAME = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtADDRESS = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtCITY = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtSTATE = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtZIP = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtPHONE = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtEMAIL = New System.Windows.Forms.TextBox
        Me.chkCUST_DISCOUNT = New System.Windows.Forms.CheckBox
        Me.chkTAX_EXEMPT = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtTAX_EXEMPT_NO = New System.Windows.Forms.TextBox
        Me.cmdSAVE = New System.Windows.Forms.Button
        Me.cmdCANCEL = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "First Name:"
        '
        'txtFIRSTNAME
        '
        Me.txtFIRSTNAME.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFIRSTNAME.Location = New System.Drawing.Point(120, 16)
        Me.txtFIRSTNAME.MaxLength = 15
        Me.txtFIRSTNAME.Name = "txtFIRSTNAME"
        Me.txtFIRSTNAME.Size = New System.Drawing.Size(240, 22)
        Me.txtFIRSTNAME.TabIndex = 1
        Me.txtFIRSTNAME.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Last Name:"
        '
        'txtLASTNAME
        '
        Me.txtLASTNAME.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLASTNAME.Location = New System.Drawing.Point(120, 46)
        Me.txtLASTNAME.MaxLength = 20
        Me.txtLASTNAME.Name = "txtLASTNAME"
        Me.txtLASTNAME.Size = New System.Drawing.Size(240, 22)
        Me.txtLASTNAME.TabIndex = 3
        Me.txtLASTNAME.Text = ""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Address:"
        '
        'txtADDRESS
        '
        Me.txtADDRESS.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtADDRESS.Location = New System.Drawing.Point(120, 76)
        Me.txtADDRESS.MaxLength = 30
        Me.txtADDRESS.Name = "txtADDRESS"
        Me.txtADDRESS.Size = New System.Drawing.Size(240, 22)
        Me.txtADDRESS.TabIndex = 5
        Me.txtADDRESS.Text = ""
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "City:"
        '
        'txtCITY
        '
        Me.txtCITY.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCITY.Location = New System.Drawing.Point(120, 106)
        Me.txtCITY.MaxLength = 25
        Me.txtCITY.Name = "txtCITY"
        Me.txtCITY.Size = New System.Drawing.Size(240, 22)
        Me.txtCITY.TabIndex = 7
        Me.txtCITY.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 139)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 20)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "State:"
        '
        'txtSTATE
        '
        Me.txtSTATE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSTATE.Location = New System.Drawing.Point(120, 136)
        Me.txtSTATE.MaxLength = 2
        Me.txtSTATE.Name = "txtSTATE"
        Me.txtSTATE.Size = New System.Drawing.Size(40, 22)
        Me.txtSTATE.TabIndex = 9
        Me.txtSTATE.Text = ""
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 169)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 20)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Zip:"
        '
        'txtZIP
        '
        Me.txtZIP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZIP.Location = New System.Drawing.Point(120, 166)
        Me.txtZIP.MaxLength = 10
        Me.txtZIP.Name = "txtZIP"
        Me.txtZIP.Size = New System.Drawing.Size(100, 22)
        Me.txtZIP.TabIndex = 11
        Me.txtZIP.Text = ""
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 199)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 20)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Phone:"
        '
        'txtPHONE
        '
        Me.txtPHONE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPHONE.Location = New System.Drawing.Point(120, 196)
        Me.txtPHONE.MaxLength = 14
        Me.txtPHONE.Name = "txtPHONE"
        Me.txtPHONE.Size = New System.Drawing.Size(140, 22)
        Me.txtPHONE.TabIndex = 13
        Me.txtPHONE.Text = ""
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 229)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 20)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Email:"
        '
        'txtEMAIL
        '
        Me.txtEMAIL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEMAIL.Location = New System.Drawing.Point(120, 226)
        Me.txtEMAIL.MaxLength = 40
        Me.txtEMAIL.Name = "txtEMAIL"
        Me.txtEMAIL.Size = New System.Drawing.Size(240, 22)
        Me.txtEMAIL.TabIndex = 15
        Me.txtEMAIL.Text = ""
        '
        'chkCUST_DISCOUNT
        '
        Me.chkCUST_DISCOUNT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCUST_DISCOUNT.Location = New System.Drawing.Point(120, 256)
        Me.chkCUST_DISCOUNT.Name = "chkCUST_DISCOUNT"
        Me.chkCUST_DISCOUNT.Size = New System.Drawing.Size(200, 24)
        Me.chkCUST_DISCOUNT.TabIndex = 16
        Me.chkCUST_DISCOUNT.Text = "Customer Discount"
        '
        'chkTAX_EXEMPT
        '
        Me.chkTAX_EXEMPT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTAX_EXEMPT.Location = New System.Drawing.Point(120, 286)
        Me.chkTAX_EXEMPT.Name = "chkTAX_EXEMPT"
        Me.chkTAX_EXEMPT.Size = New System.Drawing.Size(200, 24)
        Me.chkTAX_EXEMPT.TabIndex = 17
        Me.chkTAX_EXEMPT.Text = "Tax Exempt"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(16, 319)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 20)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Tax Exempt #:"
        '
        'txtTAX_EXEMPT_NO
        '
        Me.txtTAX_EXEMPT_NO.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTAX_EXEMPT_NO.Location = New System.Drawing.Point(120, 316)
        Me.txtTAX_EXEMPT_NO.MaxLength = 50
        Me.txtTAX_EXEMPT_NO.Name = "txtTAX_EXEMPT_NO"
        Me.txtTAX_EXEMPT_NO.Size = New System.Drawing.Size(160, 22)
        Me.txtTAX_EXEMPT_NO.TabIndex = 19
        Me.txtTAX_EXEMPT_NO.Text = ""
        '
        'cmdSAVE
        '
        Me.cmdSAVE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSAVE.Location = New System.Drawing.Point(88, 356)
        Me.cmdSAVE.Name = "cmdSAVE"
        Me.cmdSAVE.Size = New System.Drawing.Size(88, 32)
        Me.cmdSAVE.TabIndex = 20
        Me.cmdSAVE.Text = "&Save"
        '
        'cmdCANCEL
        '
        Me.cmdCANCEL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCANCEL.Location = New System.Drawing.Point(184, 356)
        Me.cmdCANCEL.Name = "cmdCANCEL"
        Me.cmdCANCEL.Size = New System.Drawing.Size(88, 32)
        Me.cmdCANCEL.TabIndex = 21
        Me.cmdCANCEL.Text = "&Cancel"
        '
        'lblCustomer_Id
        '
        Me.lblCustomer_Id.Location = New System.Drawing.Point(300, 364)
        Me.lblCustomer_Id.Name = "lblCustomer_Id"
        Me.lblCustomer_Id.Size = New System.Drawing.Size(60, 16)
        Me.lblCustomer_Id.TabIndex = 22
        Me.lblCustomer_Id.Text = "-1"
        Me.lblCustomer_Id.Visible = False
        '
        'frmEditCust
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCANCEL
        Me.ClientSize = New System.Drawing.Size(376, 404)
        Me.Controls.Add(Me.cmdCANCEL)
        Me.Controls.Add(Me.cmdSAVE)
        Me.Controls.Add(Me.txtTAX_EXEMPT_NO)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.chkTAX_EXEMPT)
        Me.Controls.Add(Me.chkCUST_DISCOUNT)
        Me.Controls.Add(Me.txtEMAIL)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtPHONE)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtZIP)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtSTATE)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtCITY)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtADDRESS)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtLASTNAME)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtFIRSTNAME)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCustomer_Id)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditCust"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Customer"
        Me.ResumeLayout(False)

    End Sub

End Class
