Option Strict Off
Option Explicit On
Partial Public Class frmSTORES
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdRen As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdDel As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSTORES))
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdRen = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdDel = New System.Windows.Forms.Button
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(-21, 280)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(700, 1)
        Me.Label1.TabIndex = 15
        '
        'cmdRen
        '
        Me.cmdRen.Location = New System.Drawing.Point(488, 250)
        Me.cmdRen.Name = "cmdRen"
        Me.cmdRen.Size = New System.Drawing.Size(39, 24)
        Me.cmdRen.TabIndex = 14
        Me.cmdRen.Text = "Edit"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(296, 291)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(104, 27)
        Me.cmdClose.TabIndex = 13
        Me.cmdClose.Text = "Close"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(176, 291)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(112, 27)
        Me.cmdSave.TabIndex = 12
        Me.cmdSave.Text = "Save Changes"
        '
        'cmdDel
        '
        Me.cmdDel.Location = New System.Drawing.Point(528, 250)
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.Size = New System.Drawing.Size(43, 24)
        Me.cmdDel.TabIndex = 11
        Me.cmdDel.Text = "Del"
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(448, 250)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(39, 24)
        Me.cmdAdd.TabIndex = 10
        Me.cmdAdd.Text = "Add"
        '
        'DataGrid1
        '
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(10, 8)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.Size = New System.Drawing.Size(566, 240)
        Me.DataGrid1.TabIndex = 9
        '
        'frmSTORES
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(586, 328)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdRen)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdDel)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.DataGrid1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSTORES"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add/Edit Store Locations"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
