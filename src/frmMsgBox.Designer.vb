Partial Class frmMsgBox
    Inherits System.Windows.Forms.Form
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdSaveOrder As System.Windows.Forms.Button
    Friend WithEvents cmdSaveInvoice As System.Windows.Forms.Button
	Friend WithEvents cmdNoCancel As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMsgBox))
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdSaveOrder = New System.Windows.Forms.Button
        Me.cmdSaveInvoice = New System.Windows.Forms.Button
        Me.cmdNoCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(280, 40)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Changes were made! Would you like to save these changes?"
        '
        'cmdSaveOrder
        '
        Me.cmdSaveOrder.Location = New System.Drawing.Point(8, 56)
        Me.cmdSaveOrder.Name = "cmdSaveOrder"
        Me.cmdSaveOrder.Size = New System.Drawing.Size(88, 25)
        Me.cmdSaveOrder.TabIndex = 1
        Me.cmdSaveOrder.Text = "Save Order"
        '
        'cmdSaveInvoice
        '
        Me.cmdSaveInvoice.Location = New System.Drawing.Point(104, 56)
        Me.cmdSaveInvoice.Name = "cmdSaveInvoice"
        Me.cmdSaveInvoice.Size = New System.Drawing.Size(88, 25)
        Me.cmdSaveInvoice.TabIndex = 2
        Me.cmdSaveInvoice.Text = "Save Invoice"
        '
        'cmdNoCancel
        '
        Me.cmdNoCancel.Location = New System.Drawing.Point(200, 56)
        Me.cmdNoCancel.Name = "cmdNoCancel"
        Me.cmdNoCancel.Size = New System.Drawing.Size(88, 25)
        Me.cmdNoCancel.TabIndex = 3
        Me.cmdNoCancel.Text = "Don't Save"
        '
        'frmMsgBox
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(298, 95)
        Me.Controls.Add(Me.cmdNoCancel)
        Me.Controls.Add(Me.cmdSaveInvoice)
        Me.Controls.Add(Me.cmdSaveOrder)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMsgBox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Changes were made..."
        Me.ResumeLayout(False)

    End Sub
End Class
