<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSELCUST
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents cmdSELCUST As System.Windows.Forms.Button
    Friend WithEvents cmdCLOSE As System.Windows.Forms.Button
    Friend WithEvents lblLIKELAST As System.Windows.Forms.Label
    Friend WithEvents lblLIKEFIRST As System.Windows.Forms.Label
    Friend WithEvents cmdEXPORT As System.Windows.Forms.Button
    Friend WithEvents lbldown As System.Windows.Forms.Label
    Friend WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents lblcapExcel As System.Windows.Forms.Label
    Friend WithEvents lblsql1 As System.Windows.Forms.Label
    Friend WithEvents lblsql2 As System.Windows.Forms.Label
    Friend WithEvents lblsql3 As System.Windows.Forms.Label
    Friend WithEvents lblcustomer_count As System.Windows.Forms.Label
    Friend WithEvents lblLookAtAKM As System.Windows.Forms.Label
    Friend WithEvents lblIncludesAKM As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtlastname As System.Windows.Forms.TextBox
    Friend WithEvents lblstatus As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSELCUST))
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.cmdSELCUST = New System.Windows.Forms.Button
        Me.cmdCLOSE = New System.Windows.Forms.Button
        Me.lblLIKELAST = New System.Windows.Forms.Label
        Me.lblLIKEFIRST = New System.Windows.Forms.Label
        Me.cmdEXPORT = New System.Windows.Forms.Button
        Me.lblcapExcel = New System.Windows.Forms.Label
        Me.lbldown = New System.Windows.Forms.Label
        Me.cmdNew = New System.Windows.Forms.Button
        Me.lblsql1 = New System.Windows.Forms.Label
        Me.lblsql2 = New System.Windows.Forms.Label
        Me.lblsql3 = New System.Windows.Forms.Label
        Me.lblcustomer_count = New System.Windows.Forms.Label
        Me.lblLookAtAKM = New System.Windows.Forms.Label
        Me.lblIncludesAKM = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtlastname = New System.Windows.Forms.TextBox
        Me.lblstatus = New System.Windows.Forms.Label
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGrid1
        '
        Me.DataGrid1.AllowSorting = False
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(8, 8)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.RowHeaderWidth = 20
        Me.DataGrid1.Size = New System.Drawing.Size(888, 456)
        Me.DataGrid1.TabIndex = 0
        '
        'cmdSELCUST
        '
        Me.cmdSELCUST.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSELCUST.Location = New System.Drawing.Point(315, 480)
        Me.cmdSELCUST.Name = "cmdSELCUST"
        Me.cmdSELCUST.Size = New System.Drawing.Size(132, 32)
        Me.cmdSELCUST.TabIndex = 1
        Me.cmdSELCUST.Text = "Select Customer"
        '
        'cmdCLOSE
        '
        Me.cmdCLOSE.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCLOSE.Location = New System.Drawing.Point(459, 480)
        Me.cmdCLOSE.Name = "cmdCLOSE"
        Me.cmdCLOSE.Size = New System.Drawing.Size(128, 32)
        Me.cmdCLOSE.TabIndex = 3
        Me.cmdCLOSE.Text = "&Close"
        '
        'lblLIKELAST
        '
        Me.lblLIKELAST.Location = New System.Drawing.Point(292, 540)
        Me.lblLIKELAST.Name = "lblLIKELAST"
        Me.lblLIKELAST.Size = New System.Drawing.Size(92, 20)
        Me.lblLIKELAST.TabIndex = 12
        Me.lblLIKELAST.Visible = False
        '
        'lblLIKEFIRST
        '
        Me.lblLIKEFIRST.Location = New System.Drawing.Point(396, 536)
        Me.lblLIKEFIRST.Name = "lblLIKEFIRST"
        Me.lblLIKEFIRST.Size = New System.Drawing.Size(104, 20)
        Me.lblLIKEFIRST.TabIndex = 11
        Me.lblLIKEFIRST.Visible = False
        '
        'cmdEXPORT
        '
        Me.cmdEXPORT.Image = CType(resources.GetObject("cmdEXPORT.Image"), System.Drawing.Image)
        Me.cmdEXPORT.Location = New System.Drawing.Point(8, 468)
        Me.cmdEXPORT.Name = "cmdEXPORT"
        Me.cmdEXPORT.Size = New System.Drawing.Size(38, 38)
        Me.cmdEXPORT.TabIndex = 6
        Me.cmdEXPORT.Visible = False
        '
        'lblcapExcel
        '
        Me.lblcapExcel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcapExcel.Location = New System.Drawing.Point(10, 506)
        Me.lblcapExcel.Name = "lblcapExcel"
        Me.lblcapExcel.Size = New System.Drawing.Size(37, 19)
        Me.lblcapExcel.TabIndex = 10
        Me.lblcapExcel.Text = "Export"
        Me.lblcapExcel.Visible = False
        '
        'lbldown
        '
        Me.lbldown.Location = New System.Drawing.Point(516, 536)
        Me.lbldown.Name = "lbldown"
        Me.lbldown.Size = New System.Drawing.Size(44, 24)
        Me.lbldown.TabIndex = 7
        Me.lbldown.Text = "0"
        Me.lbldown.Visible = False
        '
        'cmdNew
        '
        Me.cmdNew.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNew.Location = New System.Drawing.Point(387, 480)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(128, 32)
        Me.cmdNew.TabIndex = 2
        Me.cmdNew.Text = "New Customer"
        Me.cmdNew.Visible = False
        '
        'lblsql1
        '
        Me.lblsql1.Location = New System.Drawing.Point(8, 564)
        Me.lblsql1.Name = "lblsql1"
        Me.lblsql1.Size = New System.Drawing.Size(840, 20)
        Me.lblsql1.TabIndex = 13
        Me.lblsql1.Text = "1=0"
        Me.lblsql1.Visible = False
        '
        'lblsql2
        '
        Me.lblsql2.Location = New System.Drawing.Point(8, 584)
        Me.lblsql2.Name = "lblsql2"
        Me.lblsql2.Size = New System.Drawing.Size(840, 20)
        Me.lblsql2.TabIndex = 14
        Me.lblsql2.Text = "1=0"
        Me.lblsql2.Visible = False
        '
        'lblsql3
        '
        Me.lblsql3.Location = New System.Drawing.Point(8, 604)
        Me.lblsql3.Name = "lblsql3"
        Me.lblsql3.Size = New System.Drawing.Size(840, 20)
        Me.lblsql3.TabIndex = 15
        Me.lblsql3.Text = "1=0"
        Me.lblsql3.Visible = False
        '
        'lblcustomer_count
        '
        Me.lblcustomer_count.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcustomer_count.ForeColor = System.Drawing.Color.Blue
        Me.lblcustomer_count.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblcustomer_count.Location = New System.Drawing.Point(672, 476)
        Me.lblcustomer_count.Name = "lblcustomer_count"
        Me.lblcustomer_count.Size = New System.Drawing.Size(216, 24)
        Me.lblcustomer_count.TabIndex = 16
        Me.lblcustomer_count.Text = "Customer Count: 0"
        Me.lblcustomer_count.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLookAtAKM
        '
        Me.lblLookAtAKM.Location = New System.Drawing.Point(596, 472)
        Me.lblLookAtAKM.Name = "lblLookAtAKM"
        Me.lblLookAtAKM.Size = New System.Drawing.Size(92, 20)
        Me.lblLookAtAKM.TabIndex = 17
        Me.lblLookAtAKM.Visible = False
        '
        'lblIncludesAKM
        '
        Me.lblIncludesAKM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIncludesAKM.ForeColor = System.Drawing.Color.Blue
        Me.lblIncludesAKM.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblIncludesAKM.Location = New System.Drawing.Point(664, 496)
        Me.lblIncludesAKM.Name = "lblIncludesAKM"
        Me.lblIncludesAKM.Size = New System.Drawing.Size(224, 24)
        Me.lblIncludesAKM.TabIndex = 18
        Me.lblIncludesAKM.Text = "(Includes AKM Customers)"
        Me.lblIncludesAKM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblIncludesAKM.Visible = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(65, 484)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 16)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Name:"
        '
        'txtlastname
        '
        Me.txtlastname.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlastname.Location = New System.Drawing.Point(109, 481)
        Me.txtlastname.Name = "txtlastname"
        Me.txtlastname.Size = New System.Drawing.Size(127, 21)
        Me.txtlastname.TabIndex = 20
        Me.txtlastname.Text = ""
        '
        'lblstatus
        '
        Me.lblstatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblstatus.Location = New System.Drawing.Point(64, 508)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(208, 20)
        Me.lblstatus.TabIndex = 21
        Me.lblstatus.Text = "Enter: last name, first name"
        '
        'frmSELCUST
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(902, 530)
        Me.Controls.Add(Me.txtlastname)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblLookAtAKM)
        Me.Controls.Add(Me.lblsql3)
        Me.Controls.Add(Me.lblsql2)
        Me.Controls.Add(Me.lblsql1)
        Me.Controls.Add(Me.lbldown)
        Me.Controls.Add(Me.cmdEXPORT)
        Me.Controls.Add(Me.lblcapExcel)
        Me.Controls.Add(Me.lblLIKEFIRST)
        Me.Controls.Add(Me.cmdCLOSE)
        Me.Controls.Add(Me.cmdSELCUST)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.cmdNew)
        Me.Controls.Add(Me.lblLIKELAST)
        Me.Controls.Add(Me.lblIncludesAKM)
        Me.Controls.Add(Me.lblcustomer_count)
        Me.Controls.Add(Me.lblstatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSELCUST"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Customer"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
