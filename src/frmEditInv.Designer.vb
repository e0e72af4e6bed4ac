Partial Class frmEditInv
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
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
    Friend WithEvents cmdSelItem As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents txtRetail As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents txtinstock As System.Windows.Forms.TextBox
    Friend WithEvents txtinstock_old As System.Windows.Forms.Label
    Friend WithEvents cmdNewItem As System.Windows.Forms.Button
    Friend WithEvents lbltable_id As System.Windows.Forms.Label
    Friend WithEvents txtdescription As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtinvctl As System.Windows.Forms.TextBox
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtReorder_Level As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lblqtysold As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtcost As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtQTY_RECEIVED As System.Windows.Forms.TextBox
    Friend WithEvents txtmanuf As System.Windows.Forms.ComboBox
    Friend WithEvents txtcategory As System.Windows.Forms.ComboBox
    Friend WithEvents cmdali As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkGiftCard As System.Windows.Forms.CheckBox
    Friend WithEvents lblinvctl As System.Windows.Forms.Label
    Friend WithEvents lblptype As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDiscRate As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblDiscountPrice As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmEditInv))
        Me.cmdSelItem = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.txtdescription = New System.Windows.Forms.TextBox
        Me.txtRetail = New System.Windows.Forms.TextBox
        Me.txtPrice = New System.Windows.Forms.TextBox
        Me.txtinstock = New System.Windows.Forms.TextBox
        Me.txtinstock_old = New System.Windows.Forms.Label
        Me.cmdNewItem = New System.Windows.Forms.Button
        Me.lbltable_id = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtinvctl = New System.Windows.Forms.TextBox
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtReorder_Level = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblqtysold = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtcost = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtQTY_RECEIVED = New System.Windows.Forms.TextBox
        Me.txtmanuf = New System.Windows.Forms.ComboBox
        Me.txtcategory = New System.Windows.Forms.ComboBox
        Me.cmdali = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkGiftCard = New System.Windows.Forms.CheckBox
        Me.lblinvctl = New System.Windows.Forms.Label
        Me.lblptype = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDiscRate = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblDiscountPrice = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdSelItem
        '
        Me.cmdSelItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelItem.Image = CType(resources.GetObject("cmdSelItem.Image"), System.Drawing.Image)
        Me.cmdSelItem.Location = New System.Drawing.Point(378, 6)
        Me.cmdSelItem.Name = "cmdSelItem"
        Me.cmdSelItem.Size = New System.Drawing.Size(32, 32)
        Me.cmdSelItem.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(298, 115)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Category:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Description:"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Manufacturer:"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 147)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 16)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Retail Price:  $"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(188, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(92, 16)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Our Price:  $"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(174, 208)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 18)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Qty In Stock:"
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Location = New System.Drawing.Point(56, 250)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(104, 32)
        Me.cmdSave.TabIndex = 33
        Me.cmdSave.Text = "Save"
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(408, 250)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(104, 32)
        Me.cmdClose.TabIndex = 36
        Me.cmdClose.Text = "Close"
        '
        'txtdescription
        '
        Me.txtdescription.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescription.Location = New System.Drawing.Point(96, 48)
        Me.txtdescription.MaxLength = 255
        Me.txtdescription.Multiline = True
        Me.txtdescription.Name = "txtdescription"
        Me.txtdescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtdescription.Size = New System.Drawing.Size(454, 56)
        Me.txtdescription.TabIndex = 6
        Me.txtdescription.Text = ""
        '
        'txtRetail
        '
        Me.txtRetail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRetail.Location = New System.Drawing.Point(108, 144)
        Me.txtRetail.MaxLength = 20
        Me.txtRetail.Name = "txtRetail"
        Me.txtRetail.Size = New System.Drawing.Size(60, 21)
        Me.txtRetail.TabIndex = 13
        Me.txtRetail.Text = "0.00"
        '
        'txtPrice
        '
        Me.txtPrice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrice.Location = New System.Drawing.Point(268, 144)
        Me.txtPrice.MaxLength = 20
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(56, 21)
        Me.txtPrice.TabIndex = 15
        Me.txtPrice.Text = "0.00"
        '
        'txtinstock
        '
        Me.txtinstock.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtinstock.Location = New System.Drawing.Point(255, 205)
        Me.txtinstock.MaxLength = 20
        Me.txtinstock.Name = "txtinstock"
        Me.txtinstock.Size = New System.Drawing.Size(51, 21)
        Me.txtinstock.TabIndex = 28
        Me.txtinstock.Text = "0"
        '
        'txtinstock_old
        '
        Me.txtinstock_old.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtinstock_old.Location = New System.Drawing.Point(437, 176)
        Me.txtinstock_old.Name = "txtinstock_old"
        Me.txtinstock_old.Size = New System.Drawing.Size(112, 16)
        Me.txtinstock_old.TabIndex = 24
        Me.txtinstock_old.Text = "0"
        Me.txtinstock_old.Visible = False
        '
        'cmdNewItem
        '
        Me.cmdNewItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNewItem.Location = New System.Drawing.Point(176, 250)
        Me.cmdNewItem.Name = "cmdNewItem"
        Me.cmdNewItem.Size = New System.Drawing.Size(104, 32)
        Me.cmdNewItem.TabIndex = 34
        Me.cmdNewItem.Text = "New Item"
        '
        'lbltable_id
        '
        Me.lbltable_id.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbltable_id.Location = New System.Drawing.Point(520, 144)
        Me.lbltable_id.Name = "lbltable_id"
        Me.lbltable_id.Size = New System.Drawing.Size(56, 16)
        Me.lbltable_id.TabIndex = 18
        Me.lbltable_id.Text = "-1"
        Me.lbltable_id.Visible = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(200, 16)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "UPC Scan/Inventory Control #:"
        '
        'txtinvctl
        '
        Me.txtinvctl.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtinvctl.Location = New System.Drawing.Point(196, 12)
        Me.txtinvctl.Name = "txtinvctl"
        Me.txtinvctl.Size = New System.Drawing.Size(179, 21)
        Me.txtinvctl.TabIndex = 1
        Me.txtinvctl.Text = ""
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.Location = New System.Drawing.Point(296, 250)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(100, 32)
        Me.cmdDelete.TabIndex = 35
        Me.cmdDelete.Text = "Delete Item"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(310, 208)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 18)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Reorder Level:"
        '
        'txtReorder_Level
        '
        Me.txtReorder_Level.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReorder_Level.Location = New System.Drawing.Point(402, 205)
        Me.txtReorder_Level.Name = "txtReorder_Level"
        Me.txtReorder_Level.Size = New System.Drawing.Size(48, 21)
        Me.txtReorder_Level.TabIndex = 30
        Me.txtReorder_Level.Text = "0"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(454, 208)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 18)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Qty Sold:"
        '
        'lblqtysold
        '
        Me.lblqtysold.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblqtysold.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblqtysold.Location = New System.Drawing.Point(510, 208)
        Me.lblqtysold.Name = "lblqtysold"
        Me.lblqtysold.Size = New System.Drawing.Size(96, 16)
        Me.lblqtysold.TabIndex = 32
        Me.lblqtysold.Text = "0"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(327, 147)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 16)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "Cost: $"
        '
        'txtcost
        '
        Me.txtcost.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcost.Location = New System.Drawing.Point(386, 144)
        Me.txtcost.Name = "txtcost"
        Me.txtcost.Size = New System.Drawing.Size(64, 21)
        Me.txtcost.TabIndex = 17
        Me.txtcost.Text = "0.00"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(16, 209)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 18)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Qty Received:"
        '
        'txtQTY_RECEIVED
        '
        Me.txtQTY_RECEIVED.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtQTY_RECEIVED.Location = New System.Drawing.Point(108, 205)
        Me.txtQTY_RECEIVED.Name = "txtQTY_RECEIVED"
        Me.txtQTY_RECEIVED.Size = New System.Drawing.Size(52, 21)
        Me.txtQTY_RECEIVED.TabIndex = 26
        Me.txtQTY_RECEIVED.Text = "0"
        '
        'txtmanuf
        '
        Me.txtmanuf.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmanuf.Location = New System.Drawing.Point(104, 112)
        Me.txtmanuf.Name = "txtmanuf"
        Me.txtmanuf.Size = New System.Drawing.Size(184, 23)
        Me.txtmanuf.TabIndex = 9
        '
        'txtcategory
        '
        Me.txtcategory.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcategory.Location = New System.Drawing.Point(360, 112)
        Me.txtcategory.Name = "txtcategory"
        Me.txtcategory.Size = New System.Drawing.Size(192, 23)
        Me.txtcategory.TabIndex = 11
        '
        'cmdali
        '
        Me.cmdali.Location = New System.Drawing.Point(584, 8)
        Me.cmdali.Name = "cmdali"
        Me.cmdali.Size = New System.Drawing.Size(40, 24)
        Me.cmdali.TabIndex = 33
        Me.cmdali.TabStop = False
        Me.cmdali.Text = "ALI"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Gray
        Me.Label13.Location = New System.Drawing.Point(-165, 240)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(900, 1)
        Me.Label13.TabIndex = 34
        '
        'chkGiftCard
        '
        Me.chkGiftCard.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGiftCard.Location = New System.Drawing.Point(423, 16)
        Me.chkGiftCard.Name = "chkGiftCard"
        Me.chkGiftCard.Size = New System.Drawing.Size(77, 16)
        Me.chkGiftCard.TabIndex = 3
        Me.chkGiftCard.Text = "Gift Card"
        '
        'lblinvctl
        '
        Me.lblinvctl.Location = New System.Drawing.Point(508, 16)
        Me.lblinvctl.Name = "lblinvctl"
        Me.lblinvctl.Size = New System.Drawing.Size(112, 24)
        Me.lblinvctl.TabIndex = 4
        Me.lblinvctl.Visible = False
        '
        'lblptype
        '
        Me.lblptype.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblptype.Location = New System.Drawing.Point(16, 72)
        Me.lblptype.Name = "lblptype"
        Me.lblptype.Size = New System.Drawing.Size(80, 16)
        Me.lblptype.TabIndex = 7
        Me.lblptype.Visible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 176)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 16)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Discount Rate:"
        '
        'txtDiscRate
        '
        Me.txtDiscRate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDiscRate.Location = New System.Drawing.Point(108, 174)
        Me.txtDiscRate.MaxLength = 20
        Me.txtDiscRate.Name = "txtDiscRate"
        Me.txtDiscRate.Size = New System.Drawing.Size(60, 21)
        Me.txtDiscRate.TabIndex = 20
        Me.txtDiscRate.Text = "0"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(167, 179)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(40, 16)
        Me.Label14.TabIndex = 21
        Me.Label14.Text = "%"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(188, 177)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 16)
        Me.Label15.TabIndex = 22
        Me.Label15.Text = "Discount Price: $"
        '
        'lblDiscountPrice
        '
        Me.lblDiscountPrice.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDiscountPrice.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDiscountPrice.Location = New System.Drawing.Point(300, 176)
        Me.lblDiscountPrice.Name = "lblDiscountPrice"
        Me.lblDiscountPrice.Size = New System.Drawing.Size(96, 16)
        Me.lblDiscountPrice.TabIndex = 23
        Me.lblDiscountPrice.Text = "0"
        '
        'frmEditInv
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(570, 295)
        Me.Controls.Add(Me.lblDiscountPrice)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtDiscRate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblptype)
        Me.Controls.Add(Me.lblinvctl)
        Me.Controls.Add(Me.chkGiftCard)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cmdali)
        Me.Controls.Add(Me.txtcategory)
        Me.Controls.Add(Me.txtmanuf)
        Me.Controls.Add(Me.txtQTY_RECEIVED)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtcost)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblqtysold)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtReorder_Level)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.txtinvctl)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lbltable_id)
        Me.Controls.Add(Me.cmdNewItem)
        Me.Controls.Add(Me.txtinstock_old)
        Me.Controls.Add(Me.txtinstock)
        Me.Controls.Add(Me.txtPrice)
        Me.Controls.Add(Me.txtRetail)
        Me.Controls.Add(Me.txtdescription)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdSelItem)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditInv"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Inventory"
        Me.ResumeLayout(False)

    End Sub

End Class
