Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

#Region " Methods "
    '----------------------------------------------------------------------------------
    Public Function SAVE_QUOTE(ByVal p_hidemsg As Boolean) As Boolean

    End Function
    '----------------------------------------------------------------------------------
    Private Function CALC_TOTALS()
        Dim Ctrl As Long = 0
        Dim cr As DataRow
        Dim v_category As String
        Dim v_delivery_category As String
        Dim distotal As Double = 0.0
        Dim disttotal As Double
        Dim retdistotal As Double
        Dim ltotal As Double
        Dim ltotaldue As Double
        Dim lsubtotal As Double = 0.0
        Dim ltotalservice As Double = 0.0
        Dim ltotalmisc As Double = 0.0
        Dim ltax As Double = 0.0
        Dim discrate As Double
        Dim discamount As Double = 0.0
        Dim discval As Double = 0.0
        Dim giftcertamt As Double
        Dim requireshipping As Boolean = False
        Dim shiptotal As Double

        ' The label holds comma-terminated categories. A row matches when its category plus a
        ' comma occurs in the list, so "BIKES" matches "TOYS,BIKES,". Rows with an empty category
        ' never match.
        v_delivery_category = UCase(lblDELIVERY_CATEGORY.Text)
        requireshipping = False
        shiptotal = 0.0
        Dim lPaid As Double

        For Each cr In Cart.Rows
            If Not cr.RowState = DataRowState.Deleted Then
                v_category = Trim(UCase(FN(cr("Category"))))
                If InStr(v_delivery_category, (v_category & ",")) > 0 And Not v_category = "" Then
                    requireshipping = True
                End If
            End If
        Next
        ' The fee is added once per order, however many rows fall in delivery categories.
        If requireshipping Then
            Try
                shiptotal = CDbl(txtSHIPPING_FEE.Text)
            Catch
                shiptotal = 0.0
            End Try
        End If

        giftcertamt = 0.0
        disttotal = 0.0
        retdistotal = 0.0
        lPaid = 0.0
        ' Each row is summed inside its own Try. An exception partway through a row keeps whatever
        ' that row had already added and skips the rest of it.
        If CART_GETCOUNT() > 0 Then
            For Ctrl = 0 To Cart.Rows.Count - 1
                If Not Cart.Rows(Ctrl).RowState = DataRowState.Deleted Then
                    Try
                        If Cart.Rows(Ctrl).Item("UPC_SCAN") = "GIFTCARD" Then
                            ' Gift-card amounts are also added to disttotal below, so distotal
                            ' lets the tax formula take them back out of the taxable base.
                            distotal += Math.Abs(Cart.Rows(Ctrl).Item("TOTAL_PRICE"))
                        End If
                        If lblTAX_EXEMPT_SERVICE.Text = "Y" Then
                            ' A row counts as a service when either its UPC_SCAN or its category
                            ' is SERVICE.
                            If Cart.Rows(Ctrl).Item("UPC_SCAN") = "SERVICE" Or UCase(FN(Cart.Rows(Ctrl).Item("CATEGORY"))) = "SERVICE" Then
                                ltotalservice += Cart.Rows(Ctrl).Item("TOTAL_PRICE")
                            End If
                        End If
                        If lblTAX_EXEMPT_MISC.Text = "Y" Then
                            If Cart.Rows(Ctrl).Item("UPC_SCAN") = "MISC" Then
                                ltotalmisc += Cart.Rows(Ctrl).Item("TOTAL_PRICE")
                            End If
                        End If
                        ' Deposits are kept out of the subtotal and collected as a positive amount
                        ' already paid.
                        If Cart.Rows(Ctrl).Item("UPC_SCAN") = "DEPOSIT" Then
                            lPaid += Math.Abs(Cart.Rows(Ctrl).Item("TOTAL_PRICE"))
                        Else
                            disttotal += Cart.Rows(Ctrl).Item("TOTAL_PRICE")
                        End If
                        ' The retail total includes every row, deposits included.
                        retdistotal += Cart.Rows(Ctrl).Item("RET_TOTAL_PRICE")
                    Catch ex As Exception
                    End Try
                End If
            Next
        End If

        ' txtDISCOUNT_RATE is a percentage; blank or non-numeric text falls to the Catch and gives
        ' no discount.
        Try
            discamount = CDbl(txtDISCOUNT_RATE.Text) / 100 * disttotal
        Catch ex As Exception
            discamount = 0.0
        End Try
        Try
            ' This is the share of the order discount that falls on gift cards, which are not
            ' taxed.
            discval = CDbl(txtDISCOUNT_RATE.Text) / 100 * distotal
        Catch ex As Exception
            discval = 0.0
        End Try
        Try
            giftcertamt = CDbl(txtGIFT_CERT_AMT.Text)
        Catch
            giftcertamt = 0.0
        End Try

        ' Example with disttotal 100 (including a 20 gift card), service 10, shipping 5 and a 10%
        ' discount: discamount 10, discval 2, so the base is 100-10-0+5-8-20 = 67, and an 8% rate
        ' gives 5.36.
        ltax = (disttotal - ltotalservice - ltotalmisc + shiptotal - (discamount - discval) - distotal) * (ltaxrate / 100)
        ' The exemption check overrides the computed tax after the fact.
        If chkTAX_EXEMPT.Checked Then
            ltax = 0.0
        End If
        lsubtotal = disttotal
        ' Continuing the example with no gift certificate: 100 + 5.36 + 5 - 10 = 100.36.
        ltotal = disttotal + ltax + shiptotal - discamount - giftcertamt
        ltotaldue = retdistotal + ltax - discamount - giftcertamt

        lblSUBTOTAL.Text = Format(lsubtotal, "Currency")
        lblSHIPPING.Text = Format(shiptotal, "Currency")
        lblDISCOUNT.Text = Format(discamount, "Currency")
        lblTAX.Text = Format(ltax, "Currency")
        lblGIFTCERT.Text = Format(giftcertamt, "Currency")
        lblTOTAL.Text = Format(ltotal, "Currency")
        ' For any pay type but Invoiced, the total counts as paid in full, so the amount due shows
        ' zero. For Invoiced, only deposits reduce it, e.g. 100.36 - 30 = 70.36.
        If Not txtPAYTYPE.Text = "Invoiced" Then
            lPaid = ltotal
        End If
        lblTOTAL_DUE.Text = Format((ltotal - lPaid), "Currency")

        ' Both buttons are re-evaluated on every recalculation, so they stay disabled until a user
        ' is logged on.
        cmdSAVE_ORDER.Enabled = g_loggedon
        cmdPrint.Enabled = g_loggedon
    End Function
    '-----------------------------------------------------------------------------------------------------------------------
    Public Sub LOAD_PAYTYPES()
        ' Clearing first lets this be called again without duplicating entries. "Invoiced" must
        ' keep this exact text because CALC_TOTALS compares against it.
        txtPAYTYPE.Items.Clear()
        txtPAYTYPE.Items.Add("Cash")
        txtPAYTYPE.Items.Add("Check")
        txtPAYTYPE.Items.Add("Credit Card")
        txtPAYTYPE.Items.Add("Invoiced")
        txtPAYTYPE.Items.Add("Gift Certificate")
        txtPAYTYPE.Items.Add("Financing")
        txtPAYTYPE2.Items.Clear()
        txtPAYTYPE2.Items.Add("Master Card")
        txtPAYTYPE2.Items.Add("Visa")
        txtPAYTYPE2.Items.Add("Discover")
        txtPAYTYPE2.Items.Add("American Express")
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------
    Private Function CART_CALCITEMTOTAL()
        ' Recomputes each live row's extended prices in place; CALC_TOTALS reads these, so this
        ' must run first.
        Dim iRow As Long
        Dim grossitemamount As Double
        Dim retgrossitemamount As Double
        If Cart.Rows.Count() > 0 Then
            For iRow = 0 To Cart.Rows.Count - 1
                If Not Cart.Rows(iRow).RowState = DataRowState.Deleted Then
                    Try
                        ' Missing quantity becomes 1 and missing prices and discount rate become 0
                        ' before multiplying.
                        If IsDBNull(Cart.Rows(iRow).Item("QTY")) Then Cart.Rows(iRow).Item("QTY") = 1
                        If IsDBNull(Cart.Rows(iRow).Item("DISC_RATE")) Then Cart.Rows(iRow).Item("DISC_RATE") = 0.0
                        If IsDBNull(Cart.Rows(iRow).Item("RET_PRICE")) Then Cart.Rows(iRow).Item("RET_PRICE") = 0.0
                        If IsDBNull(Cart.Rows(iRow).Item("PRICE")) Then Cart.Rows(iRow).Item("PRICE") = 0.0
                        grossitemamount = Cart.Rows(iRow).Item("PRICE") * Cart.Rows(iRow).Item("QTY")
                        ' Example: price 25, quantity 2 and DISC_RATE 10 give 50 * 0.9 = 45.
                        Cart.Rows(iRow).Item("TOTAL_PRICE") = (grossitemamount * ((100 - Cart.Rows(iRow).Item("DISC_RATE")) / 100))
                        retgrossitemamount = Cart.Rows(iRow).Item("RET_PRICE") * Cart.Rows(iRow).Item("QTY")
                        Cart.Rows(iRow).Item("RET_TOTAL_PRICE") = (retgrossitemamount * ((100 - Cart.Rows(iRow).Item("DISC_RATE")) / 100))
                    Catch

                    End Try
                End If
            Next
        End If
    End Function
    '-----------------------------------------------------------------------------------------------------------------------
    Private Function CART_GETCOUNT() As Long
        ' Counts only rows not marked Deleted, unlike Rows.Count.
        Dim iRow As Long
        Dim iTotalRows As Long = 0
        If Cart.Rows.Count() > 0 Then
            For iRow = 0 To Cart.Rows.Count - 1
                If Not Cart.Rows(iRow).RowState = DataRowState.Deleted Then
                    iTotalRows = iTotalRows + 1
                End If
            Next
        End If
        Return iTotalRows
    End Function
#End Region

#Region " Control Handlers "

    Private Sub cmdNEW_ORDER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNEW_ORDER.Click
        ' Passing -1 starts an empty order, while an order number loads a saved one.
        NEW_ORDER(-1)
    End Sub

    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub frmMAIN_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If beginform Then
            Exit Sub
        End If
        ' The flag is set before the dialog opens, so the activation after the login dialog closes
        ' exits early.
        beginform = True
        Dim Frm As New frmLogin
        Frm.ShowDialog()
        ' Runs after the login dialog closes; the login outcome is then read from g_loggedon.
        LOG_IN_OUT_USER()
        LOAD_USERS(g_userid)
        If g_loggedon = True Then
            NEW_ORDER(-1)
        End If
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub mnuGETORDER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGETORDER.Click
        Dim Frm As New frmSELORDER
        ' Resetting the option keeps a stale "OK" from an earlier dialog from being taken as this
        ' dialog's answer.
        g_option = ""
        Frm.ShowDialog()
        ' An order loads only when the dialog set OK and chose a real order number.
        If Not g_order_no = -1 And g_option = "OK" Then
            lblQUOTE_NO.Text = -1
            Try
                NEW_ORDER(g_order_no)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        Console.WriteLine("CCC")
        ' The grid position is kept in globals for other code, and focus returns to the scan box
        ' so the next scan lands there.
        g_currentrowindex = DataGrid1.CurrentRowIndex
        g_currentcolindex = DataGrid1.CurrentCell.ColumnNumber
        txtUPC_SCAN.Focus()
    End Sub
    '-----------------------------------------------------------------------------------------------------------------------
    Private Function CART_ADDGIFTCARD(ByVal p_upcscan As String)
        Dim tmpT As New DataTable
        Dim sSQL
        Dim cr As DataRow
        Dim frmG As frmGIFTCARD
        ' At least one undeleted product flagged as a gift card must exist before a card can be
        ' sold.
        sSQL = "select * from pos_products where (isdeleted is null or isdeleted <> 'Y') and invctl='GIFTCARD' and gift_card='Y'"
        If Not SQL_DATATABLE(tmpT, sSQL, usedb, "") > 0 Then
            MsgBox("You must enter an inventory item and flag it as a gift card to use this item #")
            Exit Function
        End If
        frmG = New frmGIFTCARD
        frmG.txttype.Text = ""
        frmG.txtBARCODE.Text = ""
        frmG.txtCARDAMOUNT.Text = "0.00"
        frmG.ShowDialog()
        ' The gift-card dialog can instead pick an existing order, which is then loaded in place
        ' of adding a row.
        If g_option = "SELECT" AndAlso Not g_order_no <= 0 Then
            NEW_ORDER(g_order_no)
        End If
        If g_option = "OK" Then
            ' The new row's description, prices and discount come from globals the dialog filled
            ' in.
            cr = Cart.NewRow
            cr("PTYPE") = "Giftcard"
            cr("UPC_SCAN") = UCase(p_upcscan)
            cr("SKU") = ""
            cr("ISBN") = ""
            cr("CATEGORY") = "GIFTCARD"
            cr("DESCRIPTION") = g_description
            cr("COST") = 0
            cr("DISC_RATE") = g_discrate
            cr("RET_PRICE") = g_ret_price
            cr("PRICE") = g_price
            cr("QTY") = 1
            ' Same formula as CART_CALCITEMTOTAL, e.g. 1 * 50 * (90 / 100) = 45 for a 10%
            ' discount.
            cr("TOTAL_PRICE") = cr("QTY") * cr("PRICE") * ((100 - cr("DISC_RATE")) / 100)
            cr("RET_TOTAL_PRICE") = cr("QTY") * cr("RET_PRICE") * ((100 - cr("DISC_RATE")) / 100)
            Cart.Rows.Add(cr)
            CART_FOCUS(p_upcscan)
            ' Item totals are recomputed for every row before the order totals, because
            ' CALC_TOTALS reads TOTAL_PRICE.
            CART_CALCITEMTOTAL()
            CALC_TOTALS()
        End If
    End Function
#End Region

End Class
