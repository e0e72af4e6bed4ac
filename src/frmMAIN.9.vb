' Keeps the order's line items in the Cart DataTable, which is bound to DataGrid1, and edits them
' by scanned code, by grid position or through the frmADDLI dialog. A scan goes through
' CART_ADDROW, which either raises the quantity of a matching line or looks the code up in
' POS_PRODUCTS and appends a row. If the lookup finds nothing, the dialog collects the details
' instead. Delete, view, plus and minus turn the grid's current row index into a Cart row by
' counting only rows not marked Deleted, since Cart.Rows still holds those. The dialog hands its
' results back through shared globals such as g_option, g_qty and g_price. Each edit ends with
' CALC_TOTALS.
Imports System.Data.OleDb


Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region




    ''' <summary>
    ''' Adds p_qty of the scanned code to the cart: the first line with the same UPC_SCAN gets the
    ''' quantity added, otherwise one new row is built. For example, scanning the same code twice
    ''' with the default quantity leaves one line with QTY 2, not two lines. The return value is
    ''' never assigned.
    ''' </summary>
    Private Function CART_ADDROW(ByVal p_upcscan As String, Optional ByVal p_qty As Long = 1) As Object

        Dim DB As New OleDbDataAdapter("", "")
        Dim BADSQL As String
        Dim SQL As Object
        Dim i As Long
        Dim Dr As DataRow
        Dim dt As New DataTable
        Dim tmpItem As Object
        Dim tmpQty As Object
        Dim tmpSales As Object
        Dim upc_scan As String
        Dim OK_TO_INCREASE_QTY As Boolean
        ' Step marker for the error message, so a failure reports which stage of the method it
        ' reached.
        Dim g_sqlcnt As Double

        Try

            upc_scan = p_upcscan
            tmpItem = ""
            tmpQty = 0
            tmpSales = 1

            ' Quote characters are stripped, and so is surrounding space, before the code is used
            ' as the cart key and put inside the SQL literal. An input made only of quotes or
            ' spaces ends the call with nothing changed.
            upc_scan = upc_scan.Replace("'", "")
            upc_scan = upc_scan.Replace("""", "")
            upc_scan = upc_scan.Trim
            If upc_scan = "" Then
                Exit Function
            End If

            g_sqlcnt = 1

            OK_TO_INCREASE_QTY = True

            ' Rows marked Deleted are skipped because their field values can no longer be read.
            ' Only the first matching line is updated.
            For i = 0 To Cart.Rows.Count - 1
                If Cart.Rows(i).RowState <> DataRowState.Deleted Then
                    If Cart.Rows(i)("UPC_SCAN") = upc_scan Then
                        Cart.Rows(i)("QTY") += p_qty
                        OK_TO_INCREASE_QTY = False
                        Exit For
                    End If
                End If
            Next

            g_sqlcnt = 2

            ' With no matching line, control jumps to dont_exist. Otherwise it falls into the
            ' found block, which refreshes the grid and totals and then jumps past the insert code
            ' to end_here.
            If OK_TO_INCREASE_QTY = True Then GoTo dont_exist

found:
            DataGrid1.DataSource = Cart
            DataGrid1.Refresh()
            CART_FOCUS(upc_scan)
            CART_CALCITEMTOTAL()
            CALC_TOTALS()
            g_changed = True
            GoTo end_here

dont_exist:

            g_sqlcnt = 4

            ' Matches the code against INVCTL and leaves out products flagged IsDeleted = 'Y'. A
            ' NULL flag counts as not deleted.
            SQL = "SELECT * FROM POS_PRODUCTS WHERE (IsDeleted IS NULL or IsDeleted<>'Y') AND INVCTL = '" & upc_scan & "'"

            ' The new line is built from the first returned row only. Null COST, RETAIL and PRICE
            ' become 0.
            If SQL_DATATABLE(dt, SQL, usedb, "") > 0 Then

                Dr = Cart.NewRow
                Dr("PTYPE") = PROPER(FN(dt.Rows(0).Item("PTYPE")))
                Dr("UPC_SCAN") = upc_scan
                Dr("CATEGORY") = FN(dt.Rows(0).Item("CATEGORY"))
                Dr("SKU") = FN(dt.Rows(0).Item("SKU"))
                Dr("ISBN") = FN(dt.Rows(0).Item("ISBN"))
                Dr("DESCRIPTION") = FN(dt.Rows(0).Item("TITLE"))

                g_sqlcnt = 5

                If IsDBNull(dt.Rows(0).Item("COST")) = False Then
                    Dr("COST") = dt.Rows(0).Item("COST")
                Else
                    Dr("COST") = 0
                End If

                ' The product's discount rate is applied only while chkCUST_DISCOUNT is checked;
                ' otherwise the line gets 0.
                If chkCUST_DISCOUNT.Checked = True Then
                    If IsDBNull(dt.Rows(0).Item("DiscRate")) = False Then
                        Dr("DISC_RATE") = dt.Rows(0).Item("DiscRate")
                    Else
                        Dr("DISC_RATE") = 0
                    End If
                Else
                    Dr("DISC_RATE") = 0
                End If

                If IsDBNull(dt.Rows(0).Item("RETAIL")) = False Then
                    Dr("RET_PRICE") = dt.Rows(0).Item("RETAIL")
                Else
                    Dr("RET_PRICE") = 0
                End If

                If IsDBNull(dt.Rows(0).Item("PRICE")) = False Then
                    Dr("PRICE") = dt.Rows(0).Item("PRICE")
                Else
                    Dr("PRICE") = 0
                End If

                Dr("QTY") = p_qty
                ' Line total = quantity × unit price × (100 − discount) / 100. For example, QTY 2,
                ' RET_PRICE 10 and DISC_RATE 15 give 2 × 10 × 0.85 = 17.
                Dr("RET_TOTAL_PRICE") = Dr("QTY") * Dr("RET_PRICE") * ((100 - Dr("DISC_RATE")) / 100)
                Dr("TOTAL_PRICE") = Dr("QTY") * Dr("PRICE") * ((100 - Dr("DISC_RATE")) / 100)

                Cart.Rows.Add(Dr)

            Else

                g_sqlcnt = 6

                ' For an unknown code, the dialog opens in ENTER mode with the code shown and zero
                ' prices. It reports its outcome through g_option and the other globals read
                ' below.
                Dim frm As New frmADDLI

                frm.Text = "New Item Scanned - Enter Required Info"
                frm.dtCategory = dtCategory
                frm.lblorder_no.Text = lblORDER_NO.Text
                frm.lblMODE.Text = "ENTER"
                frm.lblUPC_SCAN.Text = upc_scan
                frm.txtDESCRIPTION.Text = ""
                frm.txtCOST.Text = 0
                frm.txtDISC_RATE.Text = 0
                frm.txtRET_PRICE.Text = 0
                frm.txtPRICE.Text = 0

                frm.ShowDialog()
                frm.Dispose()


                ' A row is added only when the dialog set g_option to "OK". Such rows get empty
                ' SKU and ISBN.
                If g_option = "OK" Then

                    Dr = Cart.NewRow
                    Dr("PTYPE") = PROPER(g_ptype)
                    Dr("UPC_SCAN") = upc_scan
                    Dr("SKU") = ""
                    Dr("ISBN") = ""
                    Dr("CATEGORY") = g_category
                    Dr("DESCRIPTION") = g_description
                    Dr("RET_PRICE") = g_ret_price
                    Dr("DISC_RATE") = g_discrate
                    Dr("PRICE") = g_price
                    Dr("COST") = g_cost
                    Dr("QTY") = p_qty
                    Dr("TOTAL_PRICE") = Dr("QTY") * Dr("PRICE") * ((100 - Dr("DISC_RATE")) / 100)
                    Dr("RET_TOTAL_PRICE") = Dr("QTY") * Dr("RET_PRICE") * ((100 - Dr("DISC_RATE")) / 100)

                    Cart.Rows.Add(Dr)

                End If
            End If

            ' Reached after both insert branches, including when the dialog added no row. The grid
            ' is rebound, the current row is moved to the scanned code, and totals are recomputed.
            g_sqlcnt = 7

            DataGrid1.DataSource = Cart
            DataGrid1.Refresh()

            g_sqlcnt = 8

            CART_FOCUS(upc_scan)
            CART_CALCITEMTOTAL()
            CALC_TOTALS()

            g_sqlcnt = 9

            g_changed = True

end_here:

        Catch ex As Exception
            ' Any exception is shown with the last step marker instead of being rethrown.
            MsgBox(ex.Message & " Lineno: " & g_sqlcnt, MsgBoxStyle.OkOnly, "CART_ADDROW")
        End Try
    End Function

    ''' <summary>
    ''' Finds the grid position of the line with this code by counting only rows not marked Deleted,
    ''' because the grid shows only those. For example, with rows A, B (deleted) and C, focusing C
    ''' gives x = 2 and current row 1. With no match, x ends at the number of visible rows, so the
    ''' last row is selected. With no visible rows, the current row is left alone.
    ''' </summary>
    Private Function CART_FOCUS(ByVal p_upcscan As String) As Object
        Dim i As Long
        Dim x As Long = 0

        For i = 0 To Cart.Rows.Count - 1
            If Cart.Rows(i).RowState <> DataRowState.Deleted Then
                x += 1
                If Cart.Rows(i)("UPC_SCAN") = p_upcscan Then
                    Exit For
                End If
            End If
        Next

        If x > 0 Then DataGrid1.CurrentRowIndex = x - 1


    End Function

    ' Mono's grid loses its current row for good when a first line is added to an empty cart
    ' bound to it, or a line is deleted, so the grid lets go of the cart meanwhile.
    Private Sub Cart_RowChanging(ByVal sender As Object, ByVal e As DataRowChangeEventArgs) Handles Cart.RowChanging, Cart.RowDeleting
        ' Unbinds the grid on every delete, and on an add while CART_GETCOUNT reports zero. Other
        ' changes keep the binding.
        If e.Action = DataRowAction.Delete OrElse (e.Action = DataRowAction.Add AndAlso CART_GETCOUNT() = 0) Then DataGrid1.DataSource = Nothing
    End Sub

    Private Sub Cart_RowChanged(ByVal sender As Object, ByVal e As DataRowChangeEventArgs) Handles Cart.RowChanged, Cart.RowDeleted
        ' Rebinds after the change has completed, but only if the handler above unbound the grid.
        If DataGrid1.DataSource Is Nothing Then DataGrid1.DataSource = Cart
    End Sub

    ''' <summary>
    ''' Removes the line under the grid's current row. The grid index x is matched to the x-th row
    ''' not marked Deleted in Cart, and that row is deleted.
    ''' </summary>
    Private Function CART_DELETE() As Object
        Dim i As Long
        Dim x As Object = DataGrid1.CurrentRowIndex
        Dim z As Long
        Dim upcscan As String

        ' The index is -1 when the cart has no lines; on a new, empty cart Mono's grid gives 0.
        If x < 0 Or CART_GETCOUNT() = 0 Then Exit Function

        upcscan = DataGrid1.Item(x, 0)
        z = 0

        For i = 0 To Cart.Rows.Count - 1
            If Cart.Rows(i).RowState <> DataRowState.Deleted Then
                If z = x Then
                    Cart.Rows(i).Delete()
                    Exit For
                End If
                z += 1
            End If
        Next

        CALC_TOTALS()
        g_changed = True


    End Function

    ''' <summary>
    ''' Opens the dialog on the current line and writes the values it returns back into that row.
    ''' Gift card lines are refused.
    ''' </summary>
    Private Function CART_POPUPLI() As Object
        Dim DB As New OleDbDataAdapter("", "")
        Dim DB_SQLSVR As New SqlClient.SqlDataAdapter("", "")
        Dim BADSQL As String
        Dim iRECORD As Object
        Dim i As Long
        Dim x As Object = DataGrid1.CurrentRowIndex
        Dim Dr As DataRow
        Dim dt As New DataTable
        Dim upc_scan As String, old_qty As Integer

        If x < 0 Or CART_GETCOUNT() = 0 Then Exit Function

        upc_scan = DataGrid1.Item(x, 0)
        If upc_scan = "GIFTCARD" Then
            MsgBox("You cannot modify the information of this gift card.  You will need to delete it and rescan it!")
            Exit Function
        End If

        iRECORD = 0
        For i = 0 To Cart.Rows.Count - 1
            If Cart.Rows(i).RowState <> DataRowState.Deleted Then
                If iRECORD = x Then

                    ' Single quotes in the code are doubled so the value stays one SQL string
                    ' literal.
                    Dim SQL As Object = "SELECT * FROM POS_PRODUCTS WHERE (IsDeleted IS NULL or IsDeleted<>'Y') AND INVCTL = '" & Replace(upc_scan, "'", "''") & "'"
                    SQL_DATATABLE(dt, SQL, usedb, "")

                    Dim frm As New frmADDLI
                    frm.lblMODE.Text = "OK"
                    ' The dialog opens in EDIT mode only for a product whose NEWITEM field is
                    ' true. Otherwise, and when no product row is found, it opens in OK mode.
                    If dt.Rows.Count > 0 Then
                        If IsDBNull(dt.Rows(0).Item("NEWITEM")) = False Then
                            If dt.Rows(0).Item("NEWITEM") = True Then
                                frm.lblMODE.Text = "EDIT"
                            End If
                        End If
                    End If

                    old_qty = Cart.Rows(i).Item("QTY")

                    ' Seeds g_ptype in upper case before the dialog opens. The value the dialog
                    ' leaves is stored back through PROPER.
                    g_ptype = UCase(Cart.Rows(i).Item("PTYPE"))

                    frm.Text = "View Line Item"
                    frm.dtCategory = dtCategory

                    frm.optProduct.Checked = True
                    frm.txtQty.Text = Cart.Rows(i).Item("QTY")
                    frm.lblUPC_SCAN.Text = Cart.Rows(i).Item("UPC_SCAN")
                    frm.txtDESCRIPTION.Text = Cart.Rows(i).Item("DESCRIPTION")
                    frm.cboCATEGORY.Text = Cart.Rows(i).Item("CATEGORY")
                    frm.txtDISC_RATE.Text = Cart.Rows(i).Item("DISC_RATE")
                    frm.txtCOST.Text = Format(Cart.Rows(i).Item("COST"), "Currency")
                    frm.txtRET_PRICE.Text = Format(Cart.Rows(i).Item("RET_PRICE"), "Currency")
                    frm.txtPRICE.Text = Format(Cart.Rows(i).Item("PRICE"), "Currency")
                    frm.ShowDialog()
                    frm.Dispose()

                    ' The row is overwritten from the globals after the dialog closes, so those
                    ' globals must hold this line's values at that point.
                    Cart.Rows(i).Item("PTYPE") = PROPER(g_ptype)
                    Cart.Rows(i).Item("QTY") = g_qty
                    Cart.Rows(i).Item("CATEGORY") = g_category
                    Cart.Rows(i).Item("DESCRIPTION") = g_description
                    Cart.Rows(i).Item("RET_PRICE") = g_ret_price
                    Cart.Rows(i).Item("DISC_RATE") = g_discrate
                    Cart.Rows(i).Item("COST") = g_cost
                    Cart.Rows(i).Item("PRICE") = g_price
                    ' Both totals are recomputed with the same quantity × price × (100 − discount)
                    ' / 100 formula used when the row was added.
                    Cart.Rows(i).Item("RET_TOTAL_PRICE") = Cart.Rows(i).Item("RET_PRICE") * Cart.Rows(i).Item("QTY") * ((100 - Cart.Rows(i).Item("DISC_RATE")) / 100)
                    Cart.Rows(i).Item("TOTAL_PRICE") = Cart.Rows(i).Item("PRICE") * Cart.Rows(i).Item("QTY") * ((100 - Cart.Rows(i).Item("DISC_RATE")) / 100)

                    DataGrid1.Refresh()
                    CALC_TOTALS()
                    Exit For
                End If
                iRECORD += 1
            End If
        Next

    End Function

    ''' <summary>
    ''' Adds one to the current line's quantity and recomputes its totals. For example, QTY 1 at
    ''' PRICE 20 with DISC_RATE 10 becomes QTY 2 and TOTAL_PRICE 36. Gift card lines are refused.
    ''' </summary>
    Private Function CART_PLUSITEM() As Object

        Dim i As Long
        Dim x As Object = DataGrid1.CurrentRowIndex
        Dim z As Object
        Dim upcscan As String

        If x < 0 Or CART_GETCOUNT() = 0 Then Exit Function

        upcscan = DataGrid1.Item(x, 0)
        If upcscan = "GIFTCARD" Then
            MsgBox("You cannot increase the quantity of a gift card with the same bar code, you must enter a new card!")
            Exit Function
        End If

        z = 0

        For i = 0 To Cart.Rows.Count - 1
            If Cart.Rows(i).RowState <> DataRowState.Deleted Then
                If z = x Then
                    Cart.Rows(i)("QTY") = Cart.Rows(i)("QTY") + 1
                    Cart.Rows(i)("RET_TOTAL_PRICE") = Cart.Rows(i)("RET_PRICE") * Cart.Rows(i)("QTY") * ((100 - Cart.Rows(i)("DISC_RATE")) / 100)
                    Cart.Rows(i)("TOTAL_PRICE") = Cart.Rows(i)("PRICE") * Cart.Rows(i)("QTY") * ((100 - Cart.Rows(i)("DISC_RATE")) / 100)
                    Exit For
                End If
                z += 1
            End If
        Next

        DataGrid1.Refresh()
        CALC_TOTALS()
        g_changed = True
    End Function

    Private Function CART_MINUSITEM() As Object
        Dim i As Long
        Dim x As Object = DataGrid1.CurrentRowIndex
        Dim z As Object
        Dim upcscan As String

        If x < 0 Or CART_GETCOUNT() = 0 Then Exit Function

        upcscan = DataGrid1.Item(x, 0)

        If upcscan = "GIFTCARD" Then
            MsgBox("You cannot decrease the quantity of a gift card with the same bar code, you delete the entire card!")
            Exit Function
        End If
        z = 0

        For i = 0 To Cart.Rows.Count - 1
            If Cart.Rows(i).RowState <> DataRowState.Deleted Then
                If z = x Then
                    ' Quantity never drops below 1: a line at 1 is left unchanged and has to be
                    ' deleted instead. The grid refresh, totals and g_changed below still run.
                    If Cart.Rows(i)("QTY") > 1 Then
                        Cart.Rows(i)("QTY") = Cart.Rows(i)("QTY") - 1
                        Cart.Rows(i)("RET_TOTAL_PRICE") = Cart.Rows(i)("RET_PRICE") * Cart.Rows(i)("QTY") * ((100 - Cart.Rows(i)("DISC_RATE")) / 100)
                        Cart.Rows(i)("TOTAL_PRICE") = Cart.Rows(i)("PRICE") * Cart.Rows(i)("QTY") * ((100 - Cart.Rows(i)("DISC_RATE")) / 100)
                    End If
                    Exit For
                End If
                z += 1
            End If
        Next

        DataGrid1.Refresh()
        CALC_TOTALS()
        g_changed = True
    End Function


    Private Sub DataGrid1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.Enter
        ' Once the focus has moved: Mono's grid raises Enter before it puts the focus in the cell it edits, on every move of its current row.
        BeginInvoke(New MethodInvoker(AddressOf txtUPC_SCAN.Focus))
    End Sub

    Private Sub mnuSAVE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSAVE.Click
        SAVE_ORDER()
    End Sub

    ''' <summary>
    ''' With demoversion set, the database setup dialog is never opened.
    ''' </summary>
    Private Sub mnuSETUPDB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSETUPDB.Click

        If demoversion = True Then
            MsgBox("This demo comes with a pre-defined database, nothing to setup!", MsgBoxStyle.OkOnly, "POS Pro Shop")
            Exit Sub
        End If

        Dim frm As New frmDBSETUP
        frm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Writes a trace line to the console and hands focus back to txtUPC_SCAN.
    ''' </summary>
    Private Sub DataGrid1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.Leave
        Console.WriteLine("LEAVE")
        txtUPC_SCAN.Focus()
    End Sub

    ''' <summary>
    ''' A click on the grid sends focus back to txtUPC_SCAN, as Enter and Leave also do.
    ''' </summary>
    Private Sub DataGrid1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.Click
        txtUPC_SCAN.Focus()
    End Sub
End Class
