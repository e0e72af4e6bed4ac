Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing

Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

    Public Sub NEW_ORDER(ByVal p_order_no As Long)
        Dim rsCOUNT As Long
        Dim rsCUST As DataTable
        Dim row As DataRow
        Dim v As Object
        Dim e As Object
        Dim sSQL As String
        Dim z As Long
        Dim newflag As Boolean
        Dim x
        Dim u As Boolean
        If demoversion_key <> "QWERTY" Then
            demoversion = True
        End If
        ' The save prompt appears only if there are changes and saving is possible; No is the
        ' default button, and answering No drops the changes.
        If g_changed Then
            If cmdSAVE_ORDER.Enabled Then
                If MsgBox("Changes were made, would you like to save these changes to this sales order?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "POS Pro Shop") = MsgBoxResult.Yes Then
                    ' A failed save stops the load, so the current order stays on screen
                    ' unchanged.
                    If Not SAVE_ORDER() Then
                        Exit Sub
                    End If
                End If
            End If
        End If
        ADJUST_SCREEN_HEADER()
        ' A quote number of -1 means the screen is not tied to a quote.
        lblQUOTE_NO.Text = -1
        txtSTORE_NAME.SelectedIndex = 0
        g_changed = False
        g_changed_quote = False
        g_savedate_flag = False
        rsCUST = New DataTable()
        LOAD_POSSETTINGS()
        newflag = False
        ' Any order number of zero or below starts a blank order.
        If p_order_no <= 0 Then
            newflag = True
        End If
        u = True
        ' Customer fields are locked when a linked pro shop database is set and sync is "ONEWAY";
        ' both load paths below disable them again later anyway.
        If Not g_akmproshop_db.Trim() = "" And g_renvirel_sync = "ONEWAY" Then
            u = False
        End If
        ENABLE_CUST_FIELDS(u)
        cmdAddSource.Enabled = True
        cmdAddStore.Enabled = True
        txtSource_Name.Enabled = True
        txtSTORE_NAME.Enabled = True
        ' Because And does not short-circuit, this query also runs for a new order, and its result
        ' is ignored there; an existing number with no single matching row falls through to the
        ' new-order path.
        If Not newflag And SQL_DATATABLE(rsCUST, "SELECT * FROM POS_ORDERS WHERE ORDER_NO=" & p_order_no, usedb, "") = 1 Then
            row = rsCUST.Rows(0)
            lblORDER_NO.Text = row("ORDER_NO")
            lblORDER_DATE.Text = Format(row("ORDER_DATE"), "d")
            cmdSelDate.Enabled = True
            g_savedate_flag = False
            lblSource_Id.Text = row("SOURCE_ID")
            ' A SOURCE_ID of -1 selects the first list entry; otherwise the loop sets the name
            ' whose source_id matches, for example 3, and leaves the text unchanged if none
            ' matches.
            If CDbl(lblSource_Id.Text) * 1 = -1 Then
                txtSource_Name.SelectedIndex = 0
            Else
                For Each rowsource As DataRow In dtSources.Rows
                    If rowsource("source_id") = (lblSource_Id.Text * 1) Then
                        txtSource_Name.Text = rowsource("source_name")
                    End If
                Next

            End If

            lblQUOTE_STATUS.Text = ""
            lblVOIDED.Text = ""
            ' Only status "V" marks the order as void on screen.
            If FN(row("ORDER_STATUS")) = "V" Then
                lblVOIDED.Text = "** VOID **"
            End If


            lblCUSTOMER_ID.Text = row("CUSTOMER_ID")
            txtFIRSTNAME.Text = ""
            txtLASTNAME.Text = ""
            txtADDRESS.Text = ""
            txtCITY.Text = ""
            txtSTATE.Text = ""
            txtZIP.Text = ""
            txtPHONE.Text = format_phone("")
            txtEMAIL.Text = ""
            chkCUST_DISCOUNT.Checked = False
            ' -1 means no linked pro shop customer until the customer row supplies an
            ' AKMPROSHOP_ID.
            txtAKMPROSHOP_ID.Text = -1
            lbluserid.Text = FN(row("AFFILIATE_ID"))
            lblusername.Text = FN(row("AFFILIATE_NAME"))
            LOAD_USERS(lbluserid.Text)
            txtPAYTYPE.Text = FN(row("PAY_TYPE"))
            txtPAYTYPE2.Text = FN(row("PAY_TYPE2"))
            txtPAY_TYPE_DETAILS.Text = FN(row("PAY_TYPE_DETAILS"))
            Me.txtEXP_DATE.Text = row("EXP_DATE")
            txtGIFT_CERT_NO.Text = row("GIFT_CERT_NO")
            ' Only a TAX_EXEMPT value of "Y" checks the box; any other value leaves it clear.
            chkTAX_EXEMPT.Checked = IIf(FN(row("TAX_EXEMPT")) = "Y", True, False)
            txtTAX_EXEMPT_NO.Text = FN(row("TAX_EXEMPT_NO"))
            Me.lblTAX_EXEMPT_SERVICE.Text = FN(row("TAX_EXEMPT_SERVICE"))
            Me.lblTAX_EXEMPT_MISC.Text = FN(row("TAX_EXEMPT_MISC"))
            Me.lblDELIVERY_CATEGORY.Text = FN(row("DELIVERY_CATEGORY"))
            txtSTORE_NAME.Text = FN(row("STORE_CODE"))
            txtDISCOUNT_RATE.Text = "0.00"
            ' A failure here is skipped silently; lblDISCOUNT is overwritten with the formatted
            ' DISCOUNT a few lines below in any case.
            Try
                lblDISCOUNT.Text = row("DISCOUNT")
                txtDISCOUNT_RATE.Text = row("DISCOUNT_RATE")
            Catch
            End Try
            Try
                ltaxrate = row("TAX_RATE")
            Catch
            End Try
            ' SHIPPING_FEE goes to the editable fee box, while SHIPPING is the charged amount
            ' shown as currency.
            txtSHIPPING_FEE.Text = CDbl(row("SHIPPING_FEE"))
            lblSUBTOTAL.Text = FormatCurrency(CDbl(row("SUBTOTAL")), 2)
            lblSHIPPING.Text = FormatCurrency(CDbl(row("SHIPPING")), 2)
            lblDISCOUNT.Text = FormatCurrency(CDbl(row("DISCOUNT")), 2)
            lblTAX.Text = FormatCurrency(CDbl(row("TAX")), 2)
            txtGIFT_CERT_AMT.Text = FCURR(row("GIFT_CERT_AMT"))
            lblTOTAL.Text = FormatCurrency(CDbl(row("TOTAL")), 2)
            ' Paid-in-full always starts unchecked when an order loads, whatever was stored.
            chkPaidInFull.Checked = False
            ' rsCUST is reused for the customer lookup, so row now refers to the customer rather
            ' than the order.
            If SQL_DATATABLE(rsCUST, "SELECT * FROM POS_CUSTOMERS WHERE CUSTOMER_ID=" & CLng(lblCUSTOMER_ID.Text), usedb, "") = 1 Then
                row = rsCUST.Rows(0)
                txtFIRSTNAME.Text = row("CUST_FIRSTNAME")
                txtLASTNAME.Text = row("CUST_LASTNAME")
                txtADDRESS.Text = row("CUST_ADDRESS")
                txtCITY.Text = row("CUST_CITY")
                txtSTATE.Text = row("CUST_STATE")
                txtZIP.Text = row("CUST_ZIP")
                txtPHONE.Text = row("CUST_PHONE")
                txtEMAIL.Text = row("CUST_EMAIL")
                chkCUST_DISCOUNT.Checked = False
                If FN(row("CUST_DISCOUNT")) = "Y" Then chkCUST_DISCOUNT.Checked = True
                If Not IsDBNull(row("AKMPROSHOP_ID")) Then txtAKMPROSHOP_ID.Text = row("AKMPROSHOP_ID")
                ' With a linked database set and a positive linked ID, the record in the "AKM"
                ' source replaces every name, address and contact field from POS_CUSTOMERS, and
                ' the customer discount is cleared.
                If Not Trim(g_akmproshop_db) = "" And txtAKMPROSHOP_ID.Text * 1 > 0 Then
                    If SQL_DATATABLE(rsCUST, "SELECT * FROM BPBOWLER WHERE BP_PIDNUM=" & CLng(txtAKMPROSHOP_ID.Text), "RENVIREL", "") = 1 Then
                        row = rsCUST.Rows(0)
                        txtFIRSTNAME.Text = Trim(FN(row("BP_PFNAME")))
                        txtLASTNAME.Text = Trim(FN(row("BP_PLNAME")))
                        txtADDRESS.Text = Trim(FN(row("BP_PADDR1")))
                        txtCITY.Text = Trim(FN(row("BP_PCITY")))
                        txtSTATE.Text = Trim(FN(row("BP_PSTATE")))
                        txtZIP.Text = Trim(FN(row("BP_PZCODE")))
                        txtPHONE.Text = Trim(FN(row("BP_PTNUM1")))
                        txtEMAIL.Text = Trim(FN(row("BP_PEMAILNO")))
                        chkCUST_DISCOUNT.Checked = False
                    End If
                End If
            End If
            ' Fields stay disabled once an order is loaded, whatever u allowed.
            ENABLE_CUST_FIELDS(False)

            ' Ordering by TABLE_ID keeps the lines in the order they were stored.
            SQL_DATATABLE(Cart, "SELECT * FROM POS_ORDERS_DETAIL WHERE ORDER_NO=" & p_order_no & " ORDER BY TABLE_ID", usedb, "")

            For Each row In Cart.Rows
                ' Product types are rewritten through PROPER in the bound table, so the grid shows
                ' the converted text.
                row("PTYPE") = PROPER(row("PTYPE"))
            Next

            g_currentrowindex = DataGrid1.CurrentRowIndex
            DataGrid1.Refresh()
        Else
            newflag = True
        End If
        If newflag Then
            lblSTATUS.Text = "Enter UPC scan or type '?(Letter)' to search by description"
            lblVOIDED.Text = ""
            lblORDER_NO.Text = "*NEW*"
            lblQUOTE_STATUS.Text = ""
            lblQUOTE_NO.Text = -1
            lblCUSTOMER_ID.Text = -1
            txtFIRSTNAME.Text = ""
            txtLASTNAME.Text = ""
            txtADDRESS.Text = ""
            txtCITY.Text = ""
            txtSTATE.Text = ""
            txtZIP.Text = ""
            txtEMAIL.Text = ""
            chkCUST_DISCOUNT.Checked = False
            txtPHONE.Text = format_phone("")
            txtAKMPROSHOP_ID.Text = -1
            ENABLE_CUST_FIELDS(False)
            LOAD_USERS(g_userid)
            lblusername.Text = g_username
            lbluserid.Text = g_userid
            lblSource_Id.Text = -1
            ' The default source is "Store"; if no entry has that name, the id stays -1, and an
            ' exception selects the first entry.
            Try
                txtSource_Name.Text = "Store"
                For Each rowsource As DataRow In dtSources.Rows
                    If rowsource("source_name") = txtSource_Name.Text Then
                        lblSource_Id.Text = rowsource("source_id")
                    End If
                Next
            Catch ex As Exception
                txtSource_Name.SelectedIndex = 0
            End Try

            txtPAYTYPE.SelectedIndex = 0
            txtPAYTYPE2.SelectedIndex = -1
            txtPAY_TYPE_DETAILS.Text = ""
            Me.txtEXP_DATE.Text = ""
            txtGIFT_CERT_AMT.Text = 0
            txtGIFT_CERT_NO.Text = ""
            ' A new order is dated today; cmdSelDate stays enabled so the date can be changed.
            lblORDER_DATE.Text = Format(Now(), "d")
            cmdSelDate.Enabled = True
            g_savedate_flag = False
            chkTAX_EXEMPT.Checked = False
            txtTAX_EXEMPT_NO.Text = ""
            txtDISCOUNT_RATE.Text = "0.00"
            ' The fee box gets the configured delivery fee, while the charged shipping starts at
            ' 0.00.
            txtSHIPPING_FEE.Text = g_delivery_fee
            lblSHIPPING.Text = "0.00"
            ' Tax-exempt service and misc flags are copied from the settings as "Y" or "N".
            lblTAX_EXEMPT_SERVICE.Text = IIf(g_tax_exempt_services, "Y", "N")
            lblTAX_EXEMPT_MISC.Text = IIf(g_tax_exempt_misc, "Y", "N")
            ' The category is trimmed and cut to its first 255 characters, so a 300-character
            ' value keeps 255.
            lblDELIVERY_CATEGORY.Text = Mid(Trim(g_delivery_category), 1, 255)

            ' The query below gives Cart the detail table's columns for an empty cart; any rows
            ' stored under ORDER_NO -5 would show as cart lines, and a failure is ignored, leaving
            ' a table with no columns.
            Cart = New DataTable()
            Cart.Clear()

            Try
                sSQL = "SELECT * FROM POS_ORDERS_DETAIL WHERE ORDER_NO=-5"
                SQL_DATATABLE(Cart, sSQL, usedb, "")

            Catch ex As Exception
            End Try

        End If
        ' Totals are recalculated from the loaded or empty cart before it is bound to the grid.
        CALC_TOTALS()

        ' With AllowNew off, Mono's read-only grid does not start an edit on a cart with no lines.
        Cart.DefaultView.AllowNew = False
        DataGrid1.DataSource = Cart
        SETUP_DATAGRID()

        If newflag Then
            If txtLASTNAME.Enabled Then
                txtLASTNAME.Focus()
            Else
                cmdSELCUST.Focus()
            End If

            ' Enter triggers customer selection on a new order, and the add-line button (cmdALI)
            ' on an existing one.
            AcceptButton = cmdSELCUST
        Else
            txtUPC_SCAN.Focus()
            AcceptButton = cmdALI
        End If
        txtTAXRATE.Text = "(Tax Rate: " & ltaxrate & "%)"
        ' The pay-type handler is run with both arguments Nothing so that its controls match the
        ' loaded pay type.
        txtPAYTYPE_SelectedIndexChanged(v, e)

        ' Cleared last so that anything set while the controls were filled above is discarded.
        g_changed = False
    End Sub
    ''' <summary>
    ''' Returns the order number when the quote has status "C" and its order is not void, -1 for an
    ''' id of zero or below, a non-"C" status or an unreadable ORDER_NO, and 0 otherwise; for
    ''' example, quote 12 with status "C" and ORDER_NO 480 returns 480, or 0 if order 480 is void.
    ''' </summary>
    Public Function WAS_QUOTE_CONVERTED(ByVal p_quote_id As Integer) As Integer
        Dim sSQL As Object
        Dim rs As DataTable
        Dim row As DataRow
        rs = New DataTable()
        Dim l_order_no As Object = -1
        If p_quote_id <= 0 Then Return -1
        sSQL = "SELECT * FROM POS_QUOTE WHERE QUOTE_NO=" & p_quote_id
        If SQL_DATATABLE(rs, sSQL, usedb, "") = 1 Then
            row = rs.Rows(0)
            If FN(row("QUOTE_STATUS")) <> "C" Then Return -1
            Try
                l_order_no = row("ORDER_NO")
            Catch ex As Exception
                l_order_no = -1
                Return -1
            End Try
        End If

        ' If no single quote row was found, l_order_no is still -1 and the order lookup uses that
        ' value.
        sSQL = "SELECT * FROM POS_ORDERS WHERE ORDER_NO=" & l_order_no
        If SQL_DATATABLE(rs, sSQL, usedb, "") = 1 Then
            row = rs.Rows(0)
            If FN(row("ORDER_STATUS")) <> "V" Then
                Return l_order_no
            End If
        End If
        ' Reached when the order is void or no single order row matches.
        Return 0
    End Function

End Class
