<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPass
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPass))
		Me.Label1 = New System.Windows.Forms.Label
		Me.lstUserName = New System.Windows.Forms.ListBox
		Me.cmdSAVE = New System.Windows.Forms.Button
		Me.cmdNEW = New System.Windows.Forms.Button
		Me.cmdDELETE = New System.Windows.Forms.Button
		Me.cmdCLOSE = New System.Windows.Forms.Button
		Me.lblUSERID = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.txtUSERID = New System.Windows.Forms.TextBox
		Me.txtUSERNAME = New System.Windows.Forms.TextBox
		Me.chkReports = New System.Windows.Forms.CheckBox
		Me.lblPASSWORD = New System.Windows.Forms.Label
		Me.txtPASSWORD = New System.Windows.Forms.TextBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.txtRETYPE = New System.Windows.Forms.TextBox
		Me.chkPASSWORDSETUP = New System.Windows.Forms.CheckBox
		Me.chkEditInventoryProduct = New System.Windows.Forms.CheckBox
		Me.chkAllowChangeDate = New System.Windows.Forms.CheckBox
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(8, 13)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(136, 16)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Users"
		'
		'lstUserName
		'
		Me.lstUserName.ItemHeight = 16
		Me.lstUserName.Location = New System.Drawing.Point(8, 29)
		Me.lstUserName.Name = "lstUserName"
		Me.lstUserName.Size = New System.Drawing.Size(128, 260)
		Me.lstUserName.TabIndex = 1
		'
		'cmdSAVE
		'
		Me.cmdSAVE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdSAVE.Location = New System.Drawing.Point(40, 304)
		Me.cmdSAVE.Name = "cmdSAVE"
		Me.cmdSAVE.Size = New System.Drawing.Size(88, 32)
		Me.cmdSAVE.TabIndex = 18
		Me.cmdSAVE.Text = "&Save"
		'
		'cmdNEW
		'
		Me.cmdNEW.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdNEW.Location = New System.Drawing.Point(144, 304)
		Me.cmdNEW.Name = "cmdNEW"
		Me.cmdNEW.Size = New System.Drawing.Size(88, 32)
		Me.cmdNEW.TabIndex = 19
		Me.cmdNEW.Text = "&New"
		'
		'cmdDELETE
		'
		Me.cmdDELETE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdDELETE.Location = New System.Drawing.Point(248, 304)
		Me.cmdDELETE.Name = "cmdDELETE"
		Me.cmdDELETE.Size = New System.Drawing.Size(88, 32)
		Me.cmdDELETE.TabIndex = 20
		Me.cmdDELETE.Text = "&Delete"
		'
		'cmdCLOSE
		'
		Me.cmdCLOSE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCLOSE.Location = New System.Drawing.Point(352, 304)
		Me.cmdCLOSE.Name = "cmdCLOSE"
		Me.cmdCLOSE.Size = New System.Drawing.Size(88, 32)
		Me.cmdCLOSE.TabIndex = 21
		Me.cmdCLOSE.Text = "&Close"
		'
		'lblUSERID
		'
		Me.lblUSERID.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblUSERID.Location = New System.Drawing.Point(151, 27)
		Me.lblUSERID.Name = "lblUSERID"
		Me.lblUSERID.Size = New System.Drawing.Size(152, 16)
		Me.lblUSERID.TabIndex = 2
		Me.lblUSERID.Text = "Login User Name:"
		'
		'Label2
		'
		Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(151, 106)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(104, 16)
		Me.Label2.TabIndex = 8
		Me.Label2.Text = "Full Name:"
		'
		'txtUSERID
		'
		Me.txtUSERID.Location = New System.Drawing.Point(274, 26)
		Me.txtUSERID.Name = "txtUSERID"
		Me.txtUSERID.Size = New System.Drawing.Size(104, 22)
		Me.txtUSERID.TabIndex = 3
		Me.txtUSERID.Text = ""
		'
		'txtUSERNAME
		'
		Me.txtUSERNAME.Location = New System.Drawing.Point(232, 104)
		Me.txtUSERNAME.Name = "txtUSERNAME"
		Me.txtUSERNAME.Size = New System.Drawing.Size(224, 22)
		Me.txtUSERNAME.TabIndex = 9
		Me.txtUSERNAME.Text = ""
		'
		'chkReports
		'
		Me.chkReports.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkReports.Location = New System.Drawing.Point(152, 136)
		Me.chkReports.Name = "chkReports"
		Me.chkReports.Size = New System.Drawing.Size(290, 24)
		Me.chkReports.TabIndex = 10
		Me.chkReports.Text = "Allow Access Reports"
		'
		'lblPASSWORD
		'
		Me.lblPASSWORD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPASSWORD.Location = New System.Drawing.Point(151, 53)
		Me.lblPASSWORD.Name = "lblPASSWORD"
		Me.lblPASSWORD.Size = New System.Drawing.Size(136, 16)
		Me.lblPASSWORD.TabIndex = 4
		Me.lblPASSWORD.Text = "Login Password:"
		'
		'txtPASSWORD
		'
		Me.txtPASSWORD.Location = New System.Drawing.Point(274, 52)
		Me.txtPASSWORD.Name = "txtPASSWORD"
		Me.txtPASSWORD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtPASSWORD.Size = New System.Drawing.Size(104, 22)
		Me.txtPASSWORD.TabIndex = 5
		Me.txtPASSWORD.Text = "TextBox1"
		'
		'Label3
		'
		Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Location = New System.Drawing.Point(151, 78)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(152, 16)
		Me.Label3.TabIndex = 6
		Me.Label3.Text = "Retype Password:"
		'
		'txtRETYPE
		'
		Me.txtRETYPE.Location = New System.Drawing.Point(274, 76)
		Me.txtRETYPE.Name = "txtRETYPE"
		Me.txtRETYPE.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtRETYPE.Size = New System.Drawing.Size(104, 22)
		Me.txtRETYPE.TabIndex = 7
		Me.txtRETYPE.Text = "TextBox1"
		'
		'chkPASSWORDSETUP
		'
		Me.chkPASSWORDSETUP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkPASSWORDSETUP.Location = New System.Drawing.Point(152, 208)
		Me.chkPASSWORDSETUP.Name = "chkPASSWORDSETUP"
		Me.chkPASSWORDSETUP.Size = New System.Drawing.Size(216, 24)
		Me.chkPASSWORDSETUP.TabIndex = 17
		Me.chkPASSWORDSETUP.Text = "Allow Password Setup"
		'
		'chkEditInventoryProduct
		'
		Me.chkEditInventoryProduct.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkEditInventoryProduct.Location = New System.Drawing.Point(152, 184)
		Me.chkEditInventoryProduct.Name = "chkEditInventoryProduct"
		Me.chkEditInventoryProduct.Size = New System.Drawing.Size(272, 24)
		Me.chkEditInventoryProduct.TabIndex = 13
		Me.chkEditInventoryProduct.Text = "Edit/Modify Inventory"
		'
		'chkAllowChangeDate
		'
		Me.chkAllowChangeDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.chkAllowChangeDate.Location = New System.Drawing.Point(152, 160)
		Me.chkAllowChangeDate.Name = "chkAllowChangeDate"
		Me.chkAllowChangeDate.Size = New System.Drawing.Size(232, 24)
		Me.chkAllowChangeDate.TabIndex = 11
		Me.chkAllowChangeDate.Text = "Allow Change Sale Order Date"
		'
		'frmPass
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
		Me.ClientSize = New System.Drawing.Size(482, 350)
		Me.Controls.Add(Me.chkAllowChangeDate)
		Me.Controls.Add(Me.chkEditInventoryProduct)
		Me.Controls.Add(Me.chkPASSWORDSETUP)
		Me.Controls.Add(Me.txtRETYPE)
		Me.Controls.Add(Me.txtPASSWORD)
		Me.Controls.Add(Me.txtUSERNAME)
		Me.Controls.Add(Me.txtUSERID)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.lblPASSWORD)
		Me.Controls.Add(Me.chkReports)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.lblUSERID)
		Me.Controls.Add(Me.cmdCLOSE)
		Me.Controls.Add(Me.cmdDELETE)
		Me.Controls.Add(Me.cmdNEW)
		Me.Controls.Add(Me.cmdSAVE)
		Me.Controls.Add(Me.lstUserName)
		Me.Controls.Add(Me.Label1)
		Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmPass"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "User/Password Setup"
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdSAVE As System.Windows.Forms.Button
    Friend WithEvents cmdNEW As System.Windows.Forms.Button
    Friend WithEvents cmdDELETE As System.Windows.Forms.Button
    Friend WithEvents cmdCLOSE As System.Windows.Forms.Button
    Friend WithEvents lblUSERID As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtUSERID As System.Windows.Forms.TextBox
    Friend WithEvents txtUSERNAME As System.Windows.Forms.TextBox
    Friend WithEvents lblPASSWORD As System.Windows.Forms.Label
    Friend WithEvents txtPASSWORD As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRETYPE As System.Windows.Forms.TextBox
    Friend WithEvents chkPASSWORDSETUP As System.Windows.Forms.CheckBox
    Friend WithEvents lstUserName As System.Windows.Forms.ListBox
    Friend WithEvents chkReports As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllowChangeDate As System.Windows.Forms.CheckBox
	Friend WithEvents chkEditInventoryProduct As System.Windows.Forms.CheckBox
#End Region 
End Class
