Partial Class frmLoading
    Inherits System.Windows.Forms.Form
    Friend WithEvents lblLoading As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblLoading = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblLoading
        '
        Me.lblLoading.Location = New System.Drawing.Point(12, 20)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(300, 24)
        Me.lblLoading.TabIndex = 0
        Me.lblLoading.Text = "Checking your registration, please wait..."
        Me.lblLoading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmLoading
        '
        Me.ClientSize = New System.Drawing.Size(324, 64)
        Me.Controls.Add(Me.lblLoading)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.ControlBox = False
        Me.Name = "frmLoading"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "POS Pro Shop"
        Me.ResumeLayout(False)
    End Sub
End Class
