Public Class frmEditInv

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Never read in the code shown here.
    ''' </summary>
    Private da As New OleDb.OleDbDataAdapter("", "")
    ''' <summary>
    ''' dtinv holds the rows of the most recent product lookup. get_item, txtinvctl_LostFocus and
    ''' cmdSave all refill it, so cmdSave loads its own copy before it edits or adds a row.
    ''' </summary>
    Private dtinv As New DataTable, dttmp As New DataTable
    ''' <summary>
    ''' Current product row. get_item points it at the loaded row, and cmdSave points it at the row
    ''' being written.
    ''' </summary>
    Private dr As DataRow
    ''' <summary>
    ''' True while the code box has focus. cmdali_Click uses it so that Enter only loads an item
    ''' when typed in that box.
    ''' </summary>
    Private g_onupc As Boolean

    ''' <summary>
    ''' Opens the item picker for this screen's ptype, then loads the chosen code.
    ''' </summary>
    Private Sub cmdSelItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelItem.Click
        g_ptype = lblptype.Text
        ' Both globals are cleared before the dialog opens, so values left over from an earlier
        ' pick cannot load an item.
        g_upcscan = ""
        g_option = ""

        Dim f As New frmSELITEM
        f.txtqty.Enabled = False
        f.lblptype.Text = lblptype.Text
        f.LBLSHOW.Text = "INVENTORY"
        f.lblLIKE.Text = ""
        f.ShowDialog()

        ' An item is loaded only when g_option is "OK" and the returned code is not blank.
        If g_option = "OK" And g_upcscan.Trim <> "" Then
            get_item(g_upcscan.Trim)
        End If
    End Sub

    ''' <summary>
    ''' Fills the manufacturer and category drop-downs with the distinct non-blank values already
    ''' used by items of this ptype, sorted alphabetically.
    ''' </summary>
    Private Sub load_catman()
        Dim dt As New DataTable, strsql As String

        strsql = "SELECT DISTINCT(Author) as dman from POS_PRODUCTS WHERE ptype='" & lblptype.Text & "' and Author is not null and Author <> '' order by Author"
        LOAD_COMBOBOX(dt, strsql, "dman", txtmanuf, "", False)
        strsql = "SELECT DISTINCT(Category) as dcat from POS_PRODUCTS WHERE ptype='" & lblptype.Text & "' and Category is not null and Category <> '' order by category"
        LOAD_COMBOBOX(dt, strsql, "dcat", txtcategory, "", False)
    End Sub
    ''' <summary>
    ''' Looks up a non-deleted item by code within this screen's ptype and copies it into the
    ''' controls. It returns True when a row was found and False otherwise, leaving the form
    ''' untouched.
    ''' </summary>
    Private Function get_item(ByVal p_invctl As String) As Boolean
        Dim strsrch As String

        If lblptype.Text = "PRODUCT" Then
            ' The product screen also finds rows whose ptype is GIFTCARD, because cmdSave stores
            ' gift cards under that ptype.
            strsrch = "select * from pos_products where (ptype='PRODUCT' or ptype='GIFTCARD') and invctl='" & SQLSafe(p_invctl) & "' "
        End If
        If lblptype.Text = "PARTS" Then
            strsrch = "select * from pos_products where ptype='PARTS' and invctl='" & SQLSafe(p_invctl) & "' "
        End If
        strsrch += "and (IsDeleted IS NULL or IsDeleted<>'Y')"

        If SQL_DATATABLE(dtinv, strsrch, usedb, "") > 0 Then
            dr = dtinv.Rows(0)

            load_catman()

            ' lbltable_id now holds a real id instead of -1, which makes cmdSave update this row
            ' and lets cmdDelete act on it.
            lbltable_id.Text = dr.Item("Table_Id")
            txtcategory.Text = FN(dr.Item("Category"))
            txtinvctl.Text = FN(dr.Item("InvCtl"))
            ' lblinvctl keeps the code as loaded, so cmdSave can tell whether the user renamed it.
            lblinvctl.Text = txtinvctl.Text
            txtdescription.Text = FN(dr.Item("Title"))
            txtmanuf.Text = FN(dr.Item("Author"))
            txtRetail.Text = FCURR(dr.Item("Retail"))

            Try
                ' A value that cannot be assigned, such as a null discount, falls back to 0.
                txtDiscRate.Text = dr.Item("DiscRate")
            Catch ex As Exception
                txtDiscRate.Text = 0
            End Try

            txtPrice.Text = FCURR(dr.Item("Price"))

            ' Price less the percentage discount. For example, a price of 20.00 at 25 gives 20 *
            ' (75/100) = 15.00.
            lblDiscountPrice.Text = FCURR(Val(txtPrice.Text) * ((100 - Val(txtDiscRate.Text)) / 100))

            Try
                txtcost.Text = FCURR(dr.Item("Cost"))
            Catch ex As Exception
                txtcost.Text = "0.00"
            End Try

            txtinstock.Text = VN(dr.Item("In_Stock"), False)
            txtReorder_Level.Text = VN(dr.Item("Reorder_Level"), False)
            txtinstock_old.Text = VN(dr.Item("In_Stock"), False)

            Dim ans = FN(dr.Item("gift_card"))

            ' The code of a gift-card item cannot be edited.
            If ans = "Y" Then
                txtinvctl.Enabled = False
            Else
                txtinvctl.Enabled = True
            End If

            txtQTY_RECEIVED.Text = 0

            ' Replaces the stock figures just read from the row with the value computed from the
            ' logs.
            calc_in_stock(txtinvctl.Text)

            Return True
        End If

        Return False
    End Function
    ''' <summary>
    ''' Computes stock as the sum of logged adjustments minus the quantity sold on orders that are
    ''' not voided. For example, 50 logged minus 12 sold shows 38 in both stock fields.
    ''' </summary>
    Private Sub calc_in_stock(ByVal p_invctl As String)
        Dim dt As New DataTable
        Dim dtl As New DataTable
        Dim strsql As String
        Dim in_stock As Integer
        Dim qty_sold As Integer
        Dim ans As Integer

        strsql = "select sum(od.qty) as sum_qty from pos_orders o, pos_orders_detail od where "
        ' Orders with status 'V' are left out. Order lines match the item by their upc_scan
        ' column.
        strsql += "o.order_no=od.order_no and " & _
                  "(o.order_status is null or o.order_status<>'V') and " & _
                  "od.upc_scan='" & SQLSafe(p_invctl) & "'"
        ans = SQL_DATATABLE(dtl, strsql, usedb, "")

        Try
            ' A SUM over no rows comes back null; the failed conversion is caught and counted as
            ' 0.
            qty_sold = dtl.Rows(0).Item("sum_qty")
        Catch ex As Exception
            qty_sold = 0
        End Try
        lblqtysold.Text = qty_sold

        strsql = "select sum(adjust_qty) as sum_qty from pos_inventory_log where invctl='" & SQLSafe(p_invctl) & "'"
        ans = SQL_DATATABLE(dtl, strsql, usedb, "")
        Try
            in_stock = dtl.Rows(0).Item("sum_qty")
        Catch ex As Exception
            in_stock = 0
        End Try
        ' txtinstock_old is the baseline that the received-quantity handlers and cmdSave compare
        ' against.
        txtinstock_old.Text = in_stock - qty_sold
        txtinstock.Text = in_stock - qty_sold
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets the form for a new entry. A table id of -1 is the marker that cmdSave and cmdDelete
    ''' read as "no stored item".
    ''' </summary>
    Private Sub cmdNewItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewItem.Click
        lbltable_id.Text = -1

        load_catman()

        chkGiftCard.Checked = False
        txtcategory.Text = ""
        txtinvctl.Text = ""
        lblinvctl.Text = ""
        txtdescription.Text = ""
        txtmanuf.Text = ""
        txtRetail.Text = "0.00"
        txtPrice.Text = "0.00"
        txtcost.Text = "0.00"
        txtDiscRate.Text = "0"
        lblDiscountPrice.Text = "0.00"
        txtinstock.Text = 0
        txtReorder_Level.Text = 0
        txtinstock_old.Text = 0
        lblqtysold.Text = 0

        txtQTY_RECEIVED.Text = 0

        txtinvctl.Enabled = True

        txtinvctl.Focus()
    End Sub

    ''' <summary>
    ''' Validates the form, writes the product row, carries a renamed code over to related tables,
    ''' logs the stock change and reloads the item.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim dt As New DataTable, strsql, strfields, strmsg
        Dim is_new_item
        Dim qty_diff, fout

        If txtinvctl.Text.Trim = "" Then
            MsgBox("Please enter a UPC Scan/Inventory Control #!")
            Exit Sub
        End If
        ' The word PRODUCT is refused as a code.
        If txtinvctl.Text.Trim.ToUpper = "PRODUCT" Then
            MsgBox("Cannot use keyword PRODUCT. Please enter a valid UPC Scan/Inventory Control #!")
            Exit Sub
        End If

        strsql = "select * from pos_products where invctl='" & SQLSafe(txtinvctl.Text) & "' and (IsDeleted IS NULL or IsDeleted<>'Y')"
        ' The duplicate check runs only for new items and covers every ptype, ignoring deleted
        ' rows.
        If CDbl(lbltable_id.Text) = -1 And SQL_DATATABLE(dt, strsql, usedb, "") > 0 Then
            MsgBox("A UPC Scan/Inventory Control # already exists for another product, please enter a unique upc scan!")
            Exit Sub
        End If

        If txtdescription.Text.Trim = "" Then
            MsgBox("Please enter a Description!")
            Exit Sub
        End If

        ' If FLOCK returns False, nothing is saved. Both paths that leave after it succeeds call
        ' UNLOCK with the same name.
        If FLOCK("EDIT_INV") = False Then
            Exit Sub
        End If

        strfields = "table_id, ptype, category, sku, invctl, title, author, retail, price, cost, discrate, "
        strfields += "in_stock, reorder_level, remaining, sold, "
        strfields += "isbn, shipping_add, Quantityonorder, Quantityonbackorder, Weight, Reviews, Savings, "
        strfields += "availability, dimensions, rating, topic, location, freeship, type, newitem, gift_card, isdeleted"
        strsql = "select " & strfields & " from pos_products where table_id=" & lbltable_id.Text
        ' The item counts as new when no row has this table id, which is always the case for -1.
        If SQL_DATATABLE(dtinv, strsql, usedb, "") > 0 Then
            is_new_item = False
        Else
            is_new_item = True
        End If

        'if demoversion go get a record count of inventory items to be sure the user does not exceed the maximum number allowed by the 
        'datarabase
        If is_new_item = True And demoversion = True Then
            ' At most ten rows are fetched, so a result of ten or more means the demo limit has
            ' been reached.
            strsql = "select top 10 * from pos_products where (IsDeleted IS NULL or IsDeleted<>'Y')"
            Dim irecords As Integer = SQL_DATATABLE(dt, strsql, usedb, "")
            If irecords >= 10 Then
                UNLOCK("EDIT_INV")
                MsgBox("This demo version only allows you to save up to a maximum of 10 inventory items.", MsgBoxStyle.OkOnly, "POS Pro Shop Demo")
                Exit Sub
            End If
        End If

        If is_new_item = False Then
            dr = dtinv.Rows(0)
        Else
            dr = dtinv.NewRow
            dr.Item("TABLE_ID") = SQL_GET_NEWID("POS_PRODUCTS", "TABLE_ID", usedb, "")
        End If

        ' The code GIFTCARD, which the gift-card checkbox sets, stores the row under ptype
        ' GIFTCARD instead of the screen's ptype.
        If txtinvctl.Text = "GIFTCARD" Then
            dr.Item("PType") = "GIFTCARD"
        Else
            dr.Item("PType") = lblptype.Text
        End If

        dr.Item("Category") = txtcategory.Text
        dr.Item("InvCtl") = txtinvctl.Text
        dr.Item("title") = txtdescription.Text
        dr.Item("author") = txtmanuf.Text

        dr.Item("retail") = Val(txtRetail.Text)
        dr.Item("discrate") = Val(txtDiscRate.Text)
        dr.Item("price") = Val(txtPrice.Text)
        dr.Item("cost") = Val(txtcost.Text)
        dr.Item("in_stock") = Val(txtinstock.Text)
        dr.Item("reorder_level") = Val(txtReorder_Level.Text)
        dr.Item("Remaining") = 0
        dr.Item("Sold") = 0
        dr.Item("isbn") = ""
        dr.Item("shipping_add") = 0
        dr.Item("Quantityonorder") = 0
        dr.Item("Quantityonbackorder") = 0
        dr.Item("Weight") = ""
        dr.Item("Reviews") = ""
        ' Savings is retail minus price. For example, 24.99 - 19.99 gives 5.00.
        dr.Item("Savings") = Val(dr.Item("Retail") - dr.Item("Price"))
        dr.Item("Availability") = ""
        dr.Item("Dimensions") = ""
        dr.Item("Rating") = ""
        dr.Item("Topic") = ""
        dr.Item("Location") = ""
        dr.Item("FreeShip") = False
        dr.Item("Type") = ""
        dr.Item("NewItem") = False
        ' Only a checked box writes this column; an unchecked box leaves the row's existing value.
        If chkGiftCard.Checked = True Then
            dr.Item("gift_card") = "Y"
        End If
        dr.Item("IsDeleted") = "N"

        If Not is_new_item Then
        Else
            dtinv.Rows.Add(dr)
        End If
        strsql = "select " & strfields & " from pos_products where table_id=-1"
        SQL_DATAUPDATE(dtinv, strsql, usedb, "")

        UNLOCK("EDIT_INV")

        ' Change in stock since the item was loaded. For example, old 38 and new 45 gives 7.
        qty_diff = Val(txtinstock.Text) - Val(txtinstock_old.Text)
        ' When an existing item's code changed, the log, order and quote lines are moved to the
        ' new code so that calc_in_stock still finds them.
        If is_new_item = False And txtinvctl.Text.Trim <> lblinvctl.Text.Trim Then
            strsql = "UPDATE POS_INVENTORY_LOG SET INVCTL='" & SQLSafe(txtinvctl.Text) & "' WHERE INVCTL='" & SQLSafe(lblinvctl.Text) & "'"
            DO_QUERY(strsql, usedb)
            strsql = "UPDATE POS_ORDERS_DETAIL SET UPC_SCAN='" & SQLSafe(txtinvctl.Text) & "' WHERE UPC_SCAN='" & SQLSafe(lblinvctl.Text) & "'"
            DO_QUERY(strsql, usedb)
            strsql = "UPDATE POS_QUOTE_DETAIL SET UPC_SCAN='" & SQLSafe(txtinvctl.Text) & "' WHERE UPC_SCAN='" & SQLSafe(lblinvctl.Text) & "'"
            DO_QUERY(strsql, usedb)
        End If

        strsql = "SELECT TABLE_ID FROM POS_INVENTORY_LOG WHERE ADJUST_TYPE='NEW_ITEM' AND INVCTL='" & SQLSafe(txtinvctl.Text) & "'"
        Dim ans
        ' An existing item with no NEW_ITEM log entry gets one before the EDIT_ITEM entry below.
        ' Only the EDIT_ITEM entry carries qty_diff.
        If is_new_item = False Then 'editing existing item
            ans = SQL_DATATABLE(dt, strsql, usedb, "")
            If ans = 0 Then
                LOG_INVENTORY_CHANGE(lblptype.Text, txtinvctl.Text, "", 0, "NEW_ITEM", Val(txtcost.Text), 0, True)
            End If
        End If

        strmsg = "EDIT_ITEM"
        If is_new_item = True Then
            strmsg = "NEW_ITEM"
        End If
        LOG_INVENTORY_CHANGE(lblptype.Text, txtinvctl.Text, "", qty_diff, strmsg, Val(txtcost.Text), 0, is_new_item)

        If lblptype.Text = "PRODUCT" Then
            ' lbltable_id is still -1 for an item just added, because only get_item updates it.
            ' That choice picks the message.
            If CDbl(lbltable_id.Text) <> -1 Then 'editing existing item
                get_item(txtinvctl.Text)
                MsgBox("Item Updated!", MsgBoxStyle.OkOnly, txtinvctl.Text)
            Else 'adding new item
                get_item(txtinvctl.Text)
                MsgBox("New Item Saved!", MsgBoxStyle.OkOnly, "Product UPC Scan: " & txtinvctl.Text)
            End If
        End If

        If lblptype.Text = "PARTS" Then
            If CDbl(lbltable_id.Text) <> -1 Then 'editing existing item
                get_item(txtinvctl.Text)
                MsgBox("Part Updated!", MsgBoxStyle.OkOnly, txtinvctl.Text)
            Else 'adding new item
                get_item(txtinvctl.Text)
                MsgBox("New Part Saved!", MsgBoxStyle.OkOnly, "Part UPC Scan: " & txtinvctl.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Soft-deletes the current item by setting IsDeleted to 'Y'. All lookups on this form skip
    ''' such rows.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim ans, anstext, ansdeleted, strmsg, sdt

        If lblptype.Text = "PRODUCT" Then
            anstext = "You must select an product before deleting it"
            ansdeleted = "Are you sure you want to delete this prouct?"
            sdt = "Product Deleted!"
        End If

        If lblptype.Text = "PARTS" Then
            anstext = "You must select an part before deleting it"
            ansdeleted = "Are you sure you want to delete this part?"
            sdt = "Part Deleted!"
        End If

        ' With -1 no item is loaded, so the user is only told to select one first.
        If CDbl(lbltable_id.Text) = -1 Then
            MsgBox(anstext, MsgBoxStyle.OkOnly, "")
        Else
            ans = MsgBox(ansdeleted, MsgBoxStyle.YesNo, "")
            If ans = MsgBoxResult.Yes Then
                strmsg = "update pos_products set IsDeleted='Y' where table_id=" & lbltable_id.Text
                If DO_QUERY(strmsg, "") Then
                    MsgBox(sdt, MsgBoxStyle.OkOnly, "")
                    'clear screen
                    cmdNewItem_Click(sender, e)
                End If
            End If
        End If

    End Sub

    Private Sub txtinstock_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtinstock.LostFocus
        ' Keeps Qty Received equal to the new stock minus the baseline. For example, 45 typed over
        ' 38 shows 7.
        txtQTY_RECEIVED.Text = Val(txtinstock.Text) - Val(txtinstock_old.Text)
    End Sub

    Private Sub txtQTY_RECEIVED_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQTY_RECEIVED.LostFocus
        ' The reverse of the handler above. For example, receiving 5 on a baseline of 38 sets
        ' stock to 43.
        txtinstock.Text = Val(txtinstock_old.Text) + Val(txtQTY_RECEIVED.Text)
    End Sub

    Private Sub frmEditInv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If lblptype.Text = "PRODUCT" Then
            Me.Text = "Add/Edit Inventory"
        End If

        If lblptype.Text = "PARTS" Then
            Me.Text = "Add/Edit Parts Inventory"
            chkGiftCard.Visible = False 'no gift cards for parts
            chkGiftCard.Checked = False
        End If

        ' demoversion is set whenever the key differs from this literal. This form never sets it
        ' back to False.
        If demoversion_key <> "QWERTY" Then
            demoversion = True
        End If

        cmdNewItem_Click(sender, e)

        ' Enter presses the hidden cmdali button.
        AcceptButton = cmdali
    End Sub

    Private Sub txtinvctl_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtinvctl.GotFocus
        g_onupc = True
    End Sub
    Private Sub txtinvctl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtinvctl.LostFocus
        g_onupc = False

        ' Codes are stored in upper case, so lookups on this form compare upper-case text.
        txtinvctl.Text = UCase(txtinvctl.Text)

        ' If no item of this ptype has the code, it is checked across all ptypes. A hit means the
        ' other ptype already uses it, and the box is cleared.
        If get_item(txtinvctl.Text) = False Then
            Dim strsrch As String
            strsrch = "select * from pos_products where invctl='" & SQLSafe(txtinvctl.Text) & "' "
            strsrch += "and (IsDeleted IS NULL or IsDeleted<>'Y')"
            If SQL_DATATABLE(dtinv, strsrch, usedb, "") > 0 Then
                'alert user if upc already exists in table pos_products
                Dim strtmp As String
                If lblptype.Text = "PRODUCT" Then
                    strtmp = "part"
                End If
                If lblptype.Text = "PARTS" Then
                    strtmp = "product"
                End If
                MsgBox("Cannot used this inventory control #, it is already used for a " & strtmp, MsgBoxStyle.OkOnly, "")
                'blank out the upc scan
                txtinvctl.Text = ""
                txtinvctl.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reloads the item for the typed code when Enter is pressed inside the code box, then selects
    ''' the text for the next scan.
    ''' </summary>
    Private Sub cmdali_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdali.Click
        If g_onupc = True Then
            get_item(txtinvctl.Text)
            txtinvctl.Focus()
            txtinvctl.SelectAll()
        End If
    End Sub

    Private Sub chkGiftCard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGiftCard.CheckedChanged
        ' Unchecking does not restore the code box; it stays disabled with GIFTCARD.
        If chkGiftCard.Checked = True Then
            txtinvctl.Enabled = False
            txtinvctl.Text = "GIFTCARD"
        End If
    End Sub

    Private Sub txtdescription_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdescription.LostFocus
        txtdescription.Text = Trim(txtdescription.Text)
    End Sub

    Private Sub txtmanuf_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmanuf.LostFocus
        txtmanuf.Text = Trim(txtmanuf.Text)
    End Sub

    Private Sub txtcategory_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcategory.LostFocus
        txtcategory.Text = Trim(txtcategory.Text)
    End Sub

    Private Sub txtDiscRate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscRate.LostFocus
        ' Recomputed here only; editing the price alone does not refresh the label.
        lblDiscountPrice.Text = FCURR(Val(txtPrice.Text) * ((100 - Val(txtDiscRate.Text)) / 100))
    End Sub

    ''' <summary>
    ''' Doubles single quotes for use inside a quoted SQL literal. For example, AB'C becomes AB''C.
    ''' </summary>
    Private Function SQLSafe(ByVal p_value As String) As String
        Return Replace(p_value, "'", "''")
    End Function

End Class
