Partial Class frmDBSETUP
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDBSETUP))
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCLOSE = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtAccessPath = New System.Windows.Forms.TextBox
        Me.cmdLocate = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.txtRENVIRELProShopDb = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdLocate2 = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdRestoreDatabase = New System.Windows.Forms.Button
        Me.cmdDeactivateSoftware = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(456, 156)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(104, 28)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "Ok"
        '
        'cmdCLOSE
        '
        Me.cmdCLOSE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCLOSE.Location = New System.Drawing.Point(567, 156)
        Me.cmdCLOSE.Name = "cmdCLOSE"
        Me.cmdCLOSE.Size = New System.Drawing.Size(104, 28)
        Me.cmdCLOSE.TabIndex = 8
        Me.cmdCLOSE.Text = "Close"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(1, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(703, 1)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Label5"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(16, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(204, 20)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Pos Pro Shop Database Path:"
        '
        'txtAccessPath
        '
        Me.txtAccessPath.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccessPath.Location = New System.Drawing.Point(16, 30)
        Me.txtAccessPath.Name = "txtAccessPath"
        Me.txtAccessPath.Size = New System.Drawing.Size(604, 22)
        Me.txtAccessPath.TabIndex = 1
        Me.txtAccessPath.Text = ""
        '
        'cmdLocate
        '
        Me.cmdLocate.Location = New System.Drawing.Point(624, 28)
        Me.cmdLocate.Name = "cmdLocate"
        Me.cmdLocate.Size = New System.Drawing.Size(32, 28)
        Me.cmdLocate.TabIndex = 2
        Me.cmdLocate.Text = "..."
        '
        'txtRENVIRELProShopDb
        '
        Me.txtRENVIRELProShopDb.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRENVIRELProShopDb.Location = New System.Drawing.Point(16, 84)
        Me.txtRENVIRELProShopDb.Name = "txtRENVIRELProShopDb"
        Me.txtRENVIRELProShopDb.Size = New System.Drawing.Size(600, 22)
        Me.txtRENVIRELProShopDb.TabIndex = 4
        Me.txtRENVIRELProShopDb.Text = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(204, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "RENVIREL Pro Shop Database Path:"
        '
        'cmdLocate2
        '
        Me.cmdLocate2.Location = New System.Drawing.Point(624, 80)
        Me.cmdLocate2.Name = "cmdLocate2"
        Me.cmdLocate2.Size = New System.Drawing.Size(32, 28)
        Me.cmdLocate2.TabIndex = 5
        Me.cmdLocate2.Text = "..."
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(36, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(600, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "(Any new customer/bowler added will need to be added to RENVIREL Pro Shop first)"
        '
        'cmdRestoreDatabase
        '
        Me.cmdRestoreDatabase.Location = New System.Drawing.Point(20, 152)
        Me.cmdRestoreDatabase.Name = "cmdRestoreDatabase"
        Me.cmdRestoreDatabase.Size = New System.Drawing.Size(120, 32)
        Me.cmdRestoreDatabase.TabIndex = 12
        Me.cmdRestoreDatabase.Text = "Restore Database"
        '
        'cmdDeactivateSoftware
        '
        Me.cmdDeactivateSoftware.Location = New System.Drawing.Point(152, 152)
        Me.cmdDeactivateSoftware.Name = "cmdDeactivateSoftware"
        Me.cmdDeactivateSoftware.Size = New System.Drawing.Size(120, 32)
        Me.cmdDeactivateSoftware.TabIndex = 13
        Me.cmdDeactivateSoftware.Text = "Deactivate Software"
        Me.cmdDeactivateSoftware.Visible = False
        '
        'frmDBSETUP
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(682, 190)
        Me.Controls.Add(Me.cmdDeactivateSoftware)
        Me.Controls.Add(Me.cmdRestoreDatabase)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdLocate2)
        Me.Controls.Add(Me.txtRENVIRELProShopDb)
        Me.Controls.Add(Me.txtAccessPath)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdLocate)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdCLOSE)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDBSETUP"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Setup Database Connection"
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents cmdOK As System.Windows.Forms.Button
	Friend WithEvents cmdCLOSE As System.Windows.Forms.Button
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents txtAccessPath As System.Windows.Forms.TextBox
	Friend WithEvents cmdLocate As System.Windows.Forms.Button
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRENVIRELProShopDb As System.Windows.Forms.TextBox
    Friend WithEvents cmdLocate2 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmdRestoreDatabase As System.Windows.Forms.Button
    Friend WithEvents cmdDeactivateSoftware As System.Windows.Forms.Button
#End Region

End Class
