<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDELITEM
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents cmdSELITEM As System.Windows.Forms.Button
    Friend WithEvents cmdCLOSE As System.Windows.Forms.Button
    Friend WithEvents lblLIKE As System.Windows.Forms.Label
    Friend WithEvents cmdDeleteTagged As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDELITEM))
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.cmdSELITEM = New System.Windows.Forms.Button
        Me.cmdCLOSE = New System.Windows.Forms.Button
        Me.lblLIKE = New System.Windows.Forms.Label
        Me.cmdDeleteTagged = New System.Windows.Forms.Button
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
        Me.DataGrid1.Size = New System.Drawing.Size(856, 428)
        Me.DataGrid1.TabIndex = 0
        '
        'cmdSELITEM
        '
        Me.cmdSELITEM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSELITEM.Location = New System.Drawing.Point(236, 438)
        Me.cmdSELITEM.Name = "cmdSELITEM"
        Me.cmdSELITEM.Size = New System.Drawing.Size(128, 32)
        Me.cmdSELITEM.TabIndex = 1
        Me.cmdSELITEM.Text = "&Tag Item"
        '
        'cmdCLOSE
        '
        Me.cmdCLOSE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCLOSE.Location = New System.Drawing.Point(520, 438)
        Me.cmdCLOSE.Name = "cmdCLOSE"
        Me.cmdCLOSE.Size = New System.Drawing.Size(128, 32)
        Me.cmdCLOSE.TabIndex = 3
        Me.cmdCLOSE.Text = "&Close"
        '
        'lblLIKE
        '
        Me.lblLIKE.Location = New System.Drawing.Point(24, 444)
        Me.lblLIKE.Name = "lblLIKE"
        Me.lblLIKE.Size = New System.Drawing.Size(124, 16)
        Me.lblLIKE.TabIndex = 4
        Me.lblLIKE.Visible = False
        '
        'cmdDeleteTagged
        '
        Me.cmdDeleteTagged.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeleteTagged.Location = New System.Drawing.Point(372, 438)
        Me.cmdDeleteTagged.Name = "cmdDeleteTagged"
        Me.cmdDeleteTagged.Size = New System.Drawing.Size(140, 32)
        Me.cmdDeleteTagged.TabIndex = 2
        Me.cmdDeleteTagged.Text = "Delete Tagged Items"
        '
        'frmDELITEM
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(870, 475)
        Me.Controls.Add(Me.cmdDeleteTagged)
        Me.Controls.Add(Me.lblLIKE)
        Me.Controls.Add(Me.cmdCLOSE)
        Me.Controls.Add(Me.cmdSELITEM)
        Me.Controls.Add(Me.DataGrid1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDELITEM"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Delete Item from POS Database (Entered Items Only)"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
