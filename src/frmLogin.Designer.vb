<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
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

    Friend WithEvents lblUSERID As System.Windows.Forms.Label
    Friend WithEvents txtUSERID As System.Windows.Forms.TextBox
    Friend WithEvents lblPASSWORD As System.Windows.Forms.Label
    Friend WithEvents txtPASSWORD As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCANCEL As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblUSERID = New System.Windows.Forms.Label
        Me.txtUSERID = New System.Windows.Forms.TextBox
        Me.lblPASSWORD = New System.Windows.Forms.Label
        Me.txtPASSWORD = New System.Windows.Forms.TextBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCANCEL = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblUSERID
        '
        Me.lblUSERID.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUSERID.Location = New System.Drawing.Point(16, 19)
        Me.lblUSERID.Name = "lblUSERID"
        Me.lblUSERID.Size = New System.Drawing.Size(80, 20)
        Me.lblUSERID.TabIndex = 0
        Me.lblUSERID.Text = "User Id:"
        '
        'txtUSERID
        '
        Me.txtUSERID.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUSERID.Location = New System.Drawing.Point(104, 16)
        Me.txtUSERID.MaxLength = 50
        Me.txtUSERID.Name = "txtUSERID"
        Me.txtUSERID.Size = New System.Drawing.Size(160, 22)
        Me.txtUSERID.TabIndex = 1
        Me.txtUSERID.Text = ""
        '
        'lblPASSWORD
        '
        Me.lblPASSWORD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPASSWORD.Location = New System.Drawing.Point(16, 51)
        Me.lblPASSWORD.Name = "lblPASSWORD"
        Me.lblPASSWORD.Size = New System.Drawing.Size(80, 20)
        Me.lblPASSWORD.TabIndex = 2
        Me.lblPASSWORD.Text = "Password:"
        '
        'txtPASSWORD
        '
        Me.txtPASSWORD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPASSWORD.Location = New System.Drawing.Point(104, 48)
        Me.txtPASSWORD.MaxLength = 50
        Me.txtPASSWORD.Name = "txtPASSWORD"
        Me.txtPASSWORD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPASSWORD.Size = New System.Drawing.Size(160, 22)
        Me.txtPASSWORD.TabIndex = 3
        Me.txtPASSWORD.Text = ""
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(56, 88)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(88, 32)
        Me.cmdOK.TabIndex = 4
        Me.cmdOK.Text = "&OK"
        '
        'cmdCANCEL
        '
        Me.cmdCANCEL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCANCEL.Location = New System.Drawing.Point(152, 88)
        Me.cmdCANCEL.Name = "cmdCANCEL"
        Me.cmdCANCEL.Size = New System.Drawing.Size(88, 32)
        Me.cmdCANCEL.TabIndex = 5
        Me.cmdCANCEL.Text = "&Cancel"
        '
        'frmLogin
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.cmdCANCEL
        Me.ClientSize = New System.Drawing.Size(288, 136)
        Me.Controls.Add(Me.cmdCANCEL)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.txtPASSWORD)
        Me.Controls.Add(Me.lblPASSWORD)
        Me.Controls.Add(Me.txtUSERID)
        Me.Controls.Add(Me.lblUSERID)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Log In"
        Me.ResumeLayout(False)

    End Sub

End Class
