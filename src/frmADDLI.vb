Imports System.Data.OleDb
Imports System.Data.SqlClient

Public Class frmADDLI
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set to False by Load and True on the first Activated, so the setup in Activated runs once
    ''' per showing rather than every time the form regains focus.
    ''' </summary>
    Dim beginform As Boolean
    Friend dtCategory As DataTable
    
#Region " Windows Form Designer generated code "

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call

	End Sub

#End Region

    Private Sub cmdCLOSE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The current quantity text is saved before the list is cleared and restored afterwards, so a
    ''' quantity preset by the caller survives refilling the list with 1 to 100. Larger values can
    ''' still be typed, because the combo box is editable.
    ''' </summary>
    Private Sub frmADDLI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        beginform = False
        Dim ii As Object
        Dim COMBO_TEXT As Object
        COMBO_TEXT = txtQty.Text
        txtQty.Items.Clear()
        For ii = 1 To 100 Step 1
            txtQty.Items.Add((ii))
        Next
        txtQty.Text = COMBO_TEXT
        load_catman()
    End Sub

    ''' <summary>
    ''' Fills the manufacturer and category lists with the distinct non-empty Author and Category
    ''' values of PRODUCT rows, sorted. The same DataTable object is passed to both queries.
    ''' </summary>
    Private Sub load_catman()
        Dim myDataTable As New DataTable
        Dim SQL As Object

        SQL = "SELECT DISTINCT(Author) as dman from POS_PRODUCTS WHERE ptype='PRODUCT' and Author is not null and Author <> '' order by Author"
        LOAD_COMBOBOX(myDataTable, SQL, "dman", cboManufacturer, "", False)

        SQL = "SELECT DISTINCT(Category) as dcat from POS_PRODUCTS WHERE ptype='PRODUCT' and Category is not null and Category <> '' order by category"
        LOAD_COMBOBOX(myDataTable, SQL, "dcat", cboCATEGORY, "", False)
    End Sub

    ''' <summary>
    ''' Precondition: txtPRICE, txtRET_PRICE, txtDISC_RATE, txtCOST and txtQty must hold numeric
    ''' text once the "$" signs are stripped, because CDbl and CLng below convert them unguarded.
    ''' </summary>
    Private Sub frmADDLI_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If beginform = True Then
            Exit Sub
        End If
        beginform = True
        Me.AcceptButton = cmdOK
        ' Cleared so the caller sees an empty option unless OK or Close later sets it.
        g_option = ""
        optProduct.Checked = True
        ' In "OK" mode the category is locked to the value the caller supplied; in any other mode
        ' it can be chosen or typed.
        If lblMODE.Text = "OK" Then
            optProduct.Enabled = False
            optPart.Enabled = False

            txtCOST.ReadOnly = False
            txtPRICE.ReadOnly = False
            txtRET_PRICE.ReadOnly = False
            txtDESCRIPTION.ReadOnly = False
            cboCATEGORY.Enabled = False
            txtQty.Focus()
        Else
            txtCOST.ReadOnly = False
            txtPRICE.ReadOnly = False
            txtRET_PRICE.ReadOnly = False
            txtDESCRIPTION.ReadOnly = False
            cboCATEGORY.Enabled = True
            txtQty.Focus()
        End If
        ' The "$" is stripped here so that the later CDbl calls, and the values saved by cmdOK,
        ' see plain numbers, e.g. "$12.50" becomes "12.50".
        txtCOST.Text = txtCOST.Text.Replace("$", "")
        txtRET_PRICE.Text = txtRET_PRICE.Text.Replace("$", "")
        txtPRICE.Text = txtPRICE.Text.Replace("$", "")

        If optProduct.Checked = True Then g_ptype = "PRODUCT"
        If optPart.Checked = True Then g_ptype = "PARTS"
        g_category = cboCATEGORY.Text
        g_description = txtDESCRIPTION.Text
        g_price = CDbl(txtPRICE.Text)
        g_ret_price = CDbl(txtRET_PRICE.Text)
        g_discrate = CDbl(txtDISC_RATE.Text)
        g_cost = CDbl(txtCOST.Text)
        g_qty = CLng(txtQty.Text)

    End Sub

    ''' <summary>
    ''' Validates input only in ENTER mode, writes to POS_PRODUCTS in ENTER or EDIT mode, and in
    ''' every mode copies the fields into the g_ globals, sets g_option to "OK" and closes the form.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim new_record As Boolean
        Dim addli_locked As Boolean
        Dim tmpCommand As OleDbDataAdapter
        Dim tmpCommand2 As SqlDataAdapter
        Dim SQL As Object
        Dim DR As DataRow
        Dim myDataTableA As New DataTable
        Dim myDataTableB As New DataTable

        tmpCommand = New OleDbDataAdapter("", "")
        tmpCommand2 = New SqlDataAdapter("", "")

        If lblMODE.Text = "ENTER" Then
            If optPart.Checked = False And optProduct.Checked = False Then
                MsgBox("Please select whether this new item is a Product or a Part!", MsgBoxStyle.OKOnly, "")
                Exit Sub
            End If
            If txtDESCRIPTION.Text.Trim = "" Then
                MsgBox("You must enter a description!", MsgBoxStyle.OKOnly, "")
                txtDESCRIPTION.Focus()
                Exit Sub
            End If
            ' Text that CDbl cannot convert, such as "abc", lands in the Catch and shows the
            ' general price message. A value that converts to zero, such as "0", gets the specific
            ' retail or our-price message instead.
            Try
                Dim COST As String
                Dim RET_PRICE As String
                Dim PRICE As String
                Dim k As Double

                COST = txtCOST.Text.Replace("$", "")
                RET_PRICE = txtRET_PRICE.Text.Replace("$", "")
                PRICE = txtPRICE.Text.Replace("$", "")
                k = CDbl(txtRET_PRICE.Text)
                If k = 0 Then
                    MsgBox("You must enter a valid retail price!", MsgBoxStyle.OKOnly, "")
                    txtRET_PRICE.Focus()
                    Exit Sub
                End If
                k = CDbl(txtPRICE.Text)
                If k = 0 Then
                    MsgBox("You must enter a valid our price!", MsgBoxStyle.OKOnly, "")
                    txtPRICE.Focus()
                    Exit Sub
                End If
            Catch
                MsgBox("You must enter a valid prices!", MsgBoxStyle.OKOnly, "")
                txtRET_PRICE.Focus()
                Exit Sub
            End Try
        End If

        Try
            ' In "OK" mode this block is skipped, so nothing is written to the database and only
            ' the globals are returned.
            If lblMODE.Text = "ENTER" Or lblMODE.Text = "EDIT" Then
                If optPart.Checked = False And optProduct.Checked = False Then
                    MsgBox("Please select whether this new item is a Product or a Part!", MsgBoxStyle.OKOnly, "")
                    Exit Sub
                End If
                ' The "ADDLI" lock is taken before reading the row. It is released by UNLOCK
                ' after the update, before the demo-limit exit, or when an error is caught.
                If FLOCK("ADDLI") = False Then
                    Exit Sub
                End If
                addli_locked = True
                Dim SQL2 As Object
                Dim myField As Object

                myField = "table_id, ptype, category, sku, invctl, title, author, retail, price, cost, discrate, "
                myField = myField & "in_stock, reorder_level, remaining, sold, "
                myField = myField & "isbn, shipping_add, Quantityonorder, Quantityonbackorder, Weight, Reviews, Savings, "
                myField = myField & "availability, dimensions, rating, topic, location, freeship, type, newitem, isdeleted"

                ' The scanned UPC is matched against INVCTL, with quotes doubled for the SQL
                ' literal, so O'Neil becomes 'O''Neil'. A match means the existing row is updated;
                ' no match creates a new row whose TABLE_ID comes from SQL_GET_NEWID.
                SQL = "SELECT " & myField & " FROM POS_PRODUCTS" & " WHERE INVCTL = '" & lblUPC_SCAN.Text.Replace("'", "''") & "'"
                SQL_DATATABLE(myDataTableA, SQL, usedb, "")
                If myDataTableA.Rows.Count = 0 Then
                    DR = myDataTableA.NewRow
                    DR.Item("TABLE_ID") = SQL_GET_NEWID("POS_PRODUCTS", "TABLE_ID", usedb, "")
                    new_record = True
                Else
                    DR = myDataTableA.Rows(0)
                    new_record = False
                End If
                ' Demo cap: only new items are checked. The return of the top-10 query over
                ' non-deleted rows is compared with 10, so an 11th item is refused, and the lock
                ' is released before the form closes.
                If new_record = True And demoversion = True Then
                    SQL2 = "select top 10 * from pos_products where (IsDeleted IS NULL or IsDeleted<>'Y')"
                    If SQL_DATATABLE(myDataTableB, SQL2, usedb, "") >= 10 Then
                        UNLOCK("ADDLI")
                        addli_locked = False
                        MsgBox("This demo version only allows you to save up to a maximum of 10 inventory items.", vbOKOnly, "POS Pro Shop Demo")
                        Me.Close()
                        Exit Sub
                    End If
                End If
                DR.Item("NEWITEM") = True
                ' The type is always written as PRODUCT, whatever the hidden radio buttons say.
                DR.Item("PTYPE") = "PRODUCT"
                g_ptype = "PRODUCT"
                DR.Item("CATEGORY") = cboCATEGORY.Text
                DR.Item("AUTHOR") = cboManufacturer.Text
                DR.Item("Sku") = ""
                DR.Item("INVCTL") = lblUPC_SCAN.Text
                DR.Item("TITLE") = txtDESCRIPTION.Text
                DR.Item("RETAIL") = txtRET_PRICE.Text
                DR.Item("PRICE") = txtPRICE.Text
                DR.Item("DiscRate") = txtDISC_RATE.Text
                ' Cost and the stock counters are set only for new rows, so editing an existing
                ' item keeps its stored cost and stock figures.
                If new_record = True Then
                    DR.Item("COST") = txtCOST.Text
                    DR.Item("REORDER_LEVEL") = 0
                    DR.Item("IN_STOCK") = 0
                    DR.Item("Remaining") = 0
                    DR.Item("Sold") = 0
                End If
                DR.Item("isbn") = ""
                DR.Item("shipping_add") = 0
                DR.Item("Quantityonorder") = 0
                DR.Item("Quantityonbackorder") = 0
                DR.Item("Weight") = ""
                DR.Item("Reviews") = ""
                ' Retail and Price were just assigned text, so the subtraction relies on
                ' late-bound conversion. For example, retail 19.99 and price 14.99 store 5.
                DR.Item("Savings") = Val(DR.Item("Retail") - DR.Item("Price"))
                DR.Item("Availability") = ""
                DR.Item("Dimensions") = ""
                DR.Item("Rating") = ""
                DR.Item("Topic") = ""
                DR.Item("Location") = ""
                DR.Item("FreeShip") = False
                DR.Item("Type") = ""
                DR.Item("NewItem") = False
                DR.Item("IsDeleted") = "N"

                ' Only a new row needs adding; a fetched row is already in the table and its
                ' changes are tracked in place.
                If new_record = True Then
                    myDataTableA.Rows.Add(DR)
                End If
                ' The update is given the same SELECT that filled the table, so the written
                ' columns match the ones read.
                SQL_DATAUPDATE(myDataTableA, SQL, usedb, "")
                UNLOCK("ADDLI")
                addli_locked = False
                If new_record = True Then
                    ' An order number of 0 is logged as -1 for a new item.
                    If Val(lblorder_no.Text) = 0 Then
                        lblorder_no.Text = -1
                    End If
                    LOG_INVENTORY_CHANGE("PRODUCT", lblUPC_SCAN.Text, "", 0, "NEW_ITEM", CDbl(txtCOST.Text), CLng(lblorder_no.Text), True)
                End If
            End If
            ' These globals carry the values back to the calling screen. A discount rate, cost or
            ' quantity that does not convert raises an exception, which is shown by the Catch; the
            ' form then stays open and g_option is not set to "OK".
            g_qty = CLng(txtQty.Text)
            g_category = cboCATEGORY.Text
            g_description = txtDESCRIPTION.Text
            g_ret_price = CDbl(txtRET_PRICE.Text)
            g_discrate = CDbl(txtDISC_RATE.Text)
            g_price = CDbl(txtPRICE.Text)
            g_cost = CDbl(txtCOST.Text)
            g_option = "OK"
            Me.Close()
        Catch ex As Exception
            If addli_locked Then UNLOCK("ADDLI")
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub cmdCLOSE_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCLOSE.Click
        g_option = "CLOSE"
        Me.Close()
    End Sub
    ''' <summary>
    ''' Escape behaves like the Close button: g_option becomes "CLOSE", and returning True stops the
    ''' key from being processed further. Every other key goes to the base handler.
    ''' </summary>
    Protected Overloads Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim KeyCode As Long

        KeyCode = msg.WParam.ToInt32
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Escape
                g_option = "CLOSE"
                Me.Close()
                Return True
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Manufacturer, category and description are upper-cased when focus leaves them, so the stored
    ''' values match the upper-case form.
    ''' </summary>
    Private Sub cboManufacturer_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboManufacturer.LostFocus
        cboManufacturer.Text = UCase(cboManufacturer.Text)
    End Sub

    Private Sub cboCATEGORY_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCATEGORY.LostFocus
        cboCATEGORY.Text = UCase(cboCATEGORY.Text)
    End Sub

    Private Sub txtDESCRIPTION_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDESCRIPTION.LostFocus
        txtDESCRIPTION.Text = UCase(txtDESCRIPTION.Text)
    End Sub

End Class
