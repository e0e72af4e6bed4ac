<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCOMPINFO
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCOMPANYNAME As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCOMPANYOWNER As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtADDRESS1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtADDRESS2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCITY As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSTATE As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtZIP As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPHONE As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtFAX As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCOMPANYLOGO As System.Windows.Forms.TextBox
    Friend WithEvents cmdBROWSE As System.Windows.Forms.Button
    Friend WithEvents chkNOLOGO As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSAVE As System.Windows.Forms.Button
    Friend WithEvents cmdCANCEL As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblCOMPANYNAME = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblCOMPANYOWNER = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtADDRESS1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtADDRESS2 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCITY = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtSTATE = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtZIP = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtPHONE = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtFAX = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCOMPANYLOGO = New System.Windows.Forms.TextBox
        Me.cmdBROWSE = New System.Windows.Forms.Button
        Me.chkNOLOGO = New System.Windows.Forms.CheckBox
        Me.cmdSAVE = New System.Windows.Forms.Button
        Me.cmdCANCEL = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Company:"
        '
        'lblCOMPANYNAME
        '
        Me.lblCOMPANYNAME.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOMPANYNAME.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblCOMPANYNAME.Location = New System.Drawing.Point(128, 19)
        Me.lblCOMPANYNAME.Name = "lblCOMPANYNAME"
        Me.lblCOMPANYNAME.Size = New System.Drawing.Size(300, 20)
        Me.lblCOMPANYNAME.TabIndex = 1
        Me.lblCOMPANYNAME.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Owner:"
        '
        'lblCOMPANYOWNER
        '
        Me.lblCOMPANYOWNER.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCOMPANYOWNER.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblCOMPANYOWNER.Location = New System.Drawing.Point(128, 45)
        Me.lblCOMPANYOWNER.Name = "lblCOMPANYOWNER"
        Me.lblCOMPANYOWNER.Size = New System.Drawing.Size(300, 20)
        Me.lblCOMPANYOWNER.TabIndex = 3
        Me.lblCOMPANYOWNER.Text = ""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Address 1:"
        '
        'txtADDRESS1
        '
        Me.txtADDRESS1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtADDRESS1.Location = New System.Drawing.Point(128, 76)
        Me.txtADDRESS1.MaxLength = 50
        Me.txtADDRESS1.Name = "txtADDRESS1"
        Me.txtADDRESS1.Size = New System.Drawing.Size(300, 22)
        Me.txtADDRESS1.TabIndex = 5
        Me.txtADDRESS1.Text = ""
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Address 2:"
        '
        'txtADDRESS2
        '
        Me.txtADDRESS2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtADDRESS2.Location = New System.Drawing.Point(128, 106)
        Me.txtADDRESS2.MaxLength = 50
        Me.txtADDRESS2.Name = "txtADDRESS2"
        Me.txtADDRESS2.Size = New System.Drawing.Size(300, 22)
        Me.txtADDRESS2.TabIndex = 7
        Me.txtADDRESS2.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 139)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 20)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "City:"
        '
        'txtCITY
        '
        Me.txtCITY.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCITY.Location = New System.Drawing.Point(128, 136)
        Me.txtCITY.MaxLength = 50
        Me.txtCITY.Name = "txtCITY"
        Me.txtCITY.Size = New System.Drawing.Size(200, 22)
        Me.txtCITY.TabIndex = 9
        Me.txtCITY.Text = ""
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(16, 169)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 20)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "State:"
        '
        'txtSTATE
        '
        Me.txtSTATE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSTATE.Location = New System.Drawing.Point(128, 166)
        Me.txtSTATE.MaxLength = 2
        Me.txtSTATE.Name = "txtSTATE"
        Me.txtSTATE.Size = New System.Drawing.Size(40, 22)
        Me.txtSTATE.TabIndex = 11
        Me.txtSTATE.Text = ""
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 199)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 20)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Zip:"
        '
        'txtZIP
        '
        Me.txtZIP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZIP.Location = New System.Drawing.Point(128, 196)
        Me.txtZIP.MaxLength = 10
        Me.txtZIP.Name = "txtZIP"
        Me.txtZIP.Size = New System.Drawing.Size(100, 22)
        Me.txtZIP.TabIndex = 13
        Me.txtZIP.Text = ""
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 229)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 20)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Phone:"
        '
        'txtPHONE
        '
        Me.txtPHONE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPHONE.Location = New System.Drawing.Point(128, 226)
        Me.txtPHONE.MaxLength = 50
        Me.txtPHONE.Name = "txtPHONE"
        Me.txtPHONE.Size = New System.Drawing.Size(160, 22)
        Me.txtPHONE.TabIndex = 15
        Me.txtPHONE.Text = ""
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(16, 259)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 20)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Fax:"
        '
        'txtFAX
        '
        Me.txtFAX.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFAX.Location = New System.Drawing.Point(128, 256)
        Me.txtFAX.MaxLength = 50
        Me.txtFAX.Name = "txtFAX"
        Me.txtFAX.Size = New System.Drawing.Size(160, 22)
        Me.txtFAX.TabIndex = 17
        Me.txtFAX.Text = ""
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(16, 289)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 20)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Logo File:"
        '
        'txtCOMPANYLOGO
        '
        Me.txtCOMPANYLOGO.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCOMPANYLOGO.Location = New System.Drawing.Point(128, 286)
        Me.txtCOMPANYLOGO.MaxLength = 255
        Me.txtCOMPANYLOGO.Name = "txtCOMPANYLOGO"
        Me.txtCOMPANYLOGO.Size = New System.Drawing.Size(260, 22)
        Me.txtCOMPANYLOGO.TabIndex = 19
        Me.txtCOMPANYLOGO.Text = ""
        '
        'cmdBROWSE
        '
        Me.cmdBROWSE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBROWSE.Location = New System.Drawing.Point(392, 285)
        Me.cmdBROWSE.Name = "cmdBROWSE"
        Me.cmdBROWSE.Size = New System.Drawing.Size(40, 24)
        Me.cmdBROWSE.TabIndex = 20
        Me.cmdBROWSE.Text = "..."
        '
        'chkNOLOGO
        '
        Me.chkNOLOGO.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNOLOGO.Location = New System.Drawing.Point(128, 316)
        Me.chkNOLOGO.Name = "chkNOLOGO"
        Me.chkNOLOGO.Size = New System.Drawing.Size(200, 24)
        Me.chkNOLOGO.TabIndex = 21
        Me.chkNOLOGO.Text = "No Logo"
        '
        'cmdSAVE
        '
        Me.cmdSAVE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSAVE.Location = New System.Drawing.Point(120, 356)
        Me.cmdSAVE.Name = "cmdSAVE"
        Me.cmdSAVE.Size = New System.Drawing.Size(88, 32)
        Me.cmdSAVE.TabIndex = 22
        Me.cmdSAVE.Text = "&Save"
        '
        'cmdCANCEL
        '
        Me.cmdCANCEL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCANCEL.Location = New System.Drawing.Point(224, 356)
        Me.cmdCANCEL.Name = "cmdCANCEL"
        Me.cmdCANCEL.Size = New System.Drawing.Size(88, 32)
        Me.cmdCANCEL.TabIndex = 23
        Me.cmdCANCEL.Text = "&Cancel"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "Image Files (*.bmp;*.jpg;*.jpeg;*.gif;*.png)|*.bmp;*.jpg;*.jpeg;*.gif;*.png"
        Me.OpenFileDialog1.Title = "Company Logo"
        '
        'frmCOMPINFO
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCANCEL
        Me.ClientSize = New System.Drawing.Size(448, 404)
        Me.Controls.Add(Me.cmdCANCEL)
        Me.Controls.Add(Me.cmdSAVE)
        Me.Controls.Add(Me.chkNOLOGO)
        Me.Controls.Add(Me.cmdBROWSE)
        Me.Controls.Add(Me.txtCOMPANYLOGO)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtFAX)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtPHONE)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtZIP)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtSTATE)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtCITY)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtADDRESS2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtADDRESS1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblCOMPANYOWNER)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblCOMPANYNAME)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCOMPINFO"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Company Information"
        Me.ResumeLayout(False)

    End Sub

End Class
