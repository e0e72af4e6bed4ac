Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Text

Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Marks the loaded quote as deleted, but only after the user confirms and only when the quote
    ''' was never converted to an order.
    ''' </summary>
    Private Sub mnuDELETEQUOTE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDELETEQUOTE.Click
        Dim wkorderstr, wkretval As Object
        Dim wkquotestr As String
        ' Val returns 0 for blank or non-numeric text, so a screen with no saved quote number
        ' stops here.
        If Val(lblQUOTE_NO.Text) <= 0 Then
            MsgBox("Cannot delete a new invoice/quote")
            Exit Sub
        Else
            wkretval = MsgBox("Are you sure that you want to delete this invoice/quote?", MsgBoxStyle.YesNo, "POS Pro Shop")
            ' Only a return value of 6 from the Yes/No prompt continues; any other answer exits
            ' without changes.
            If wkretval <> 6 Then
                Exit Sub
            Else
                wkorderstr = WAS_QUOTE_CONVERTED(lblQUOTE_NO.Text)
                ' WAS_QUOTE_CONVERTED gives the order number the quote became; any positive value
                ' blocks deletion and is quoted in the message.
                If wkorderstr > 0 Then
                    wkretval = "Cannot Delete: You have already converted this quote to order #" & wkorderstr & vbCrLf & "You must void the converted order first before deleting this!"
                    ' g_main_wording switches the message to invoice/sale terms instead of
                    ' quote/order terms.
                    If g_main_wording = True Then wkretval = "Cannot Delete: You have already converted this invoice to sale #" & wkorderstr & "!" & vbCrLf & "You must void the converted sale first before deleting this!"

                    MsgBox(wkretval)
                Else
                    ' The row stays in POS_QUOTE with QUOTE_STATUS set to 'D' rather than being
                    ' removed.
                    wkquotestr = "UPDATE POS_QUOTE SET QUOTE_STATUS='D' WHERE QUOTE_NO=" & Val(lblQUOTE_NO.Text)
                    DO_QUERY(wkquotestr, "")
                    ' Both change flags are cleared before NEW_ORDER(-1) resets the screen, so the
                    ' deleted quote no longer counts as edited.
                    g_changed_quote = False
                    g_changed = False
                    NEW_ORDER(-1)
                    MsgBox("Successfully Deleted!", , "POS Pro Shop")
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the inventory report, and afterwards loads any order the report put in g_get_order.
    ''' </summary>
    Private Sub mnuREP_INVENTORY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuREP_INVENTORY.Click
        Dim f As New frmREPORT
        ' Reset to -1 before the dialog, so a positive value afterwards can only come from the
        ' report itself.
        g_get_order = -1
        g_get_invoice = -1
        f.lblREPNAME.Text = "INVENTORY"
        f.ShowDialog()
        If g_get_order > 0 Then
            ' A failure while loading the chosen order is swallowed, and the form keeps its
            ' current content.
            Try
                NEW_ORDER(g_get_order)
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub mnuNewOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewOrder.Click
        NEW_ORDER(-1)
    End Sub

    Private Sub cmdSaveInv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Runs the add-item button when the combo selection changes, unless the change came from an
    ''' arrow key.
    ''' </summary>
    Private Sub txtUPC_SCAN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUPC_SCAN.SelectedIndexChanged
        If g_updown = True Then
            g_updown = False
            ' An arrow-driven selection change clears the box and consumes the flag, so no item is
            ' added.
            txtUPC_SCAN.SelectedIndex = -1 : txtUPC_SCAN.Text = "" : Exit Sub
        End If
        If txtUPC_SCAN.Text.Trim <> "" Then
            cmdALI_Click(sender, e)
        End If
        g_updown = False
    End Sub

    ''' <summary>
    ''' Routes scan-box keys to cart actions. Enter adds the typed text with quantity 1, and Delete,
    ''' key codes 187 and 189, and F1 each clear the box and stop.
    ''' </summary>
    Private Sub txtUPC_SCAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtUPC_SCAN.KeyDown
        If e.KeyCode() = Keys.Enter Then CART_ADDROW(txtUPC_SCAN.Text, 1) : txtUPC_SCAN.Text = ""

        If e.KeyCode() = Keys.Delete Then CART_DELETE() : txtUPC_SCAN.Text = "" : Exit Sub

        If e.KeyCode = 187 Then CART_PLUSITEM() : Application.DoEvents() : txtUPC_SCAN.Text = "" : Exit Sub
        If e.KeyCode = 189 Then CART_MINUSITEM() : Application.DoEvents() : txtUPC_SCAN.Text = "" : Exit Sub
        If e.KeyCode = Keys.F1 Then Application.DoEvents() : txtUPC_SCAN.Text = "" : Exit Sub
        ' Escape moves to the last-name box; no cart action runs.
        If e.KeyCode() = Keys.Escape Then txtLASTNAME.Focus()

        If e.KeyCode = Keys.Up Then
            g_updown = True
            ' The grid row moves up only while it is above row 0, so it never goes negative.
            If DataGrid1.CurrentRowIndex > 0 Then DataGrid1.CurrentRowIndex = DataGrid1.CurrentRowIndex - 1
            Application.DoEvents()
        End If

        If e.KeyCode = Keys.Right Then CART_POPUPLI() : Exit Sub
        If e.KeyCode = Keys.Down Then
            g_updown = True

            Try
                ' The grid row stops at the last visible cart line. Any exception here, for
                ' example when Cart has not been created, is ignored.
                If DataGrid1.CurrentRowIndex < Cart.DefaultView.Count - 1 Then DataGrid1.CurrentRowIndex = DataGrid1.CurrentRowIndex + 1
            Catch ex As Exception
            End Try
            Application.DoEvents()
        End If

    End Sub

    Private Sub txtUPC_SCAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUPC_SCAN.GotFocus
        lblSTATUS.Text = "Enter UPC scan or type '?(Letter)' to search by description"
        ' While the scan box has focus, Enter triggers cmdALI.
        Me.AcceptButton = cmdALI
    End Sub



    Private Sub txtUPC_SCAN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUPC_SCAN.Click
        g_updown = False
    End Sub

    ''' <summary>
    ''' Opens the customer editor for the current ID, then reloads the customer so edits show on
    ''' this screen.
    ''' </summary>
    Private Sub mnuEditCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCustomer.Click
        Dim edit_frm As New frmEditCust
        edit_frm.lblCustomer_Id.Text = lblCUSTOMER_ID.Text
        edit_frm.ShowDialog()
        ' CDbl throws on non-numeric label text; an ID of 0 or less skips the reload.
        If CDbl(lblCUSTOMER_ID.Text) * 1 > 0 Then
            GET_CUST(CInt(lblCUSTOMER_ID.Text), "POS")
        End If
    End Sub

    ''' <summary>
    ''' This handler and lblusername_TextChanged both rebuild the combined "id / name" label, so
    ''' whichever label changes last sets it; the sentinel "&lt;Not Logged On&gt;" overrides both.
    ''' </summary>
    Private Sub lbluserid_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbluserid.TextChanged
        If lbluserid.Text = "<Not Logged On>" Then lbluserid_name.Text = "<Not Logged On>" : Exit Sub
        lbluserid_name.Text = lbluserid.Text & " / " & lblusername.Text
    End Sub

    Private Sub lblusername_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblusername.TextChanged
        If lbluserid.Text = "<Not Logged On>" Then lbluserid_name.Text = "<Not Logged On>" : Exit Sub
        lbluserid_name.Text = lbluserid.Text & " / " & lblusername.Text
    End Sub

    ''' <summary>
    ''' Works like the inventory report handler, but opens the booked-sales report and loads any
    ''' order it selects.
    ''' </summary>
    Private Sub mnuBookedSales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBookedSales.Click
        Dim f As New frmREPORT_SALES
        g_get_order = -1
        g_get_invoice = -1
        f.lblREPNAME.Text = "BOOKED_SALES"
        f.ShowDialog()
        If g_get_order > 0 Then
            Try
                NEW_ORDER(g_get_order)
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub chkPaidInFull_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If beginform = False Then Exit Sub
        CALC_TOTALS()
    End Sub

    ''' <summary>
    ''' Normalises the shipping fee to a number before totals are recalculated. Val keeps the
    ''' leading number, so "12.50abc" becomes 12.5 and "abc" becomes 0.
    ''' </summary>
    Private Sub txtSHIPPING_FEE_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSHIPPING_FEE.LostFocus
        If beginform = False Then Exit Sub
        Try
            If Trim(txtSHIPPING_FEE.Text) = "" Then txtSHIPPING_FEE.Text = 0
            txtSHIPPING_FEE.Text = Val(txtSHIPPING_FEE.Text)

        Catch ex As Exception
            txtSHIPPING_FEE.Text = 0
        End Try
        CALC_TOTALS()


    End Sub

    ''' <summary>
    ''' Enter in the certificate number box triggers cmdALIGC.
    ''' </summary>
    Private Sub txtGIFT_CERT_NO_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGIFT_CERT_NO.GotFocus
        Me.AcceptButton = cmdALIGC
    End Sub

    ''' <summary>
    ''' Looks up the card balance and proposes an amount to apply. The proposal is the card balance
    ''' when that is smaller than the total; otherwise it is the total plus the certificate amount
    ''' already shown.
    ''' </summary>
    Private Sub txtGIFT_CERT_NO_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGIFT_CERT_NO.LostFocus
        Dim str_oldcert, str_oldtotal As String
        ' The "$" and "," are removed so Val can read the labels; "$1,250.00" becomes "1250.00"
        ' here.
        str_oldtotal = Replace(lblTOTAL.Text, "$", "")
        str_oldtotal = Replace(str_oldtotal, ",", "")
        str_oldcert = Replace(lblGIFTCERT.Text, "$", "")
        str_oldcert = Replace(str_oldcert, ",", "")
        lblGIFTCARDBAL.Text = FCURR(GIFTCARD_GETBAL(txtGIFT_CERT_NO.Text))
        If Val(str_oldtotal) > Val(lblGIFTCARDBAL.Text) Then
            txtGIFT_CERT_AMT.Text = lblGIFTCARDBAL.Text
        Else
            ' Example: total 40, certificate shown 10, balance 100. Since 40 is not more than 100,
            ' the amount becomes 50.
            txtGIFT_CERT_AMT.Text = Val(str_oldtotal) + Val(str_oldcert)
        End If
        txtGIFT_CERT_AMT.Text = FCURR(CDbl(txtGIFT_CERT_AMT.Text))
        ' Enter stops triggering cmdALIGC once the number box loses focus.
        Me.AcceptButton = Nothing
    End Sub

    Private Sub cmdALIGC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdALIGC.Click
        ' Moving focus raises the number box's LostFocus handler, which fills in the amount before
        ' CALC_TOTALS runs.
        txtGIFT_CERT_AMT.Focus()
        CALC_TOTALS()
    End Sub

    ''' <summary>
    ''' Opens the gift-card history for the typed number or, if none is typed, for the card found in
    ''' the cart, and then loads any order the user selects there.
    ''' </summary>
    Private Sub cmdGCHIST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGCHIST.Click
        Dim f As New frmGIFTCARD, wkrow As DataRow, wkbarcode As String
        f.txttype.Text = "V"

        If txtGIFT_CERT_NO.Text.Trim = "" Then
            ' If several cart lines are gift cards, the last one wins; if none is, the barcode is
            ' left empty.
            For Each wkrow In Cart.Rows
                If wkrow("UPC_SCAN") = "GIFTCARD" Then
                    wkbarcode = Trim(wkrow("DESCRIPTION"))
                End If
            Next
        Else
            wkbarcode = txtGIFT_CERT_NO.Text.Trim
        End If
        f.txtBARCODE.Text = wkbarcode
        f.ShowDialog()
        ' Only a "SELECT" result with a positive g_order_no loads an order.
        If g_option = "SELECT" Then If g_order_no > 0 Then NEW_ORDER(g_order_no)
    End Sub

    Private Sub cmdAddSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddSource.Click
        Dim nf As New frmSOURCES
        nf.ShowDialog()
        ' Reloads the sources after the editor closes, passing the current ID so that source can
        ' stay selected.
        LOAD_SOURCES(txtSource_Name, dtSources, lblSource_Id.Text)
    End Sub

    Private Sub cmdAddStore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddStore.Click
        Dim nf As New frmSTORES
        nf.ShowDialog()
        ' Reloads the stores the same way, keeping the current store ID.
        LOAD_STORES(txtSTORE_NAME, dtStores, lblSTORE_ID.Text)
    End Sub
    ''' <summary>
    ''' Reloads dtUsers and returns "UserId / Username" for p_userid. If several rows match, the
    ''' last one wins; if none does or the query returns nothing, the result is Nothing.
    ''' </summary>
    Function LOAD_USERS(ByVal p_userid As String)
        Dim wkstr As String
        Dim wkrow As DataRow
        Dim str_sql As String = "SELECT * FROM POS_USERS ORDER BY UserId"
        If SQL_DATATABLE(dtUsers, str_sql, usedb, "") > 0 Then

            For Each wkrow In dtUsers.Rows

                If wkrow("UserId") = p_userid Then
                    wkstr = wkrow("UserId") & " / " & wkrow("Username")
                End If
            Next
        End If
        Return wkstr
    End Function
    ''' <summary>
    ''' Item 0 maps to source ID -1. Any other index N reads row N - 1, so index 3 gives dtSources
    ''' row 2.
    ''' </summary>
    Private Sub txtSource_Name_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSource_Name.SelectedIndexChanged
        If txtSource_Name.SelectedIndex <= 0 Then
            lblSource_Id.Text = -1
        Else
            lblSource_Id.Text = dtSources.Rows(txtSource_Name.SelectedIndex - 1)("source_id")
        End If
    End Sub

    ''' <summary>
    ''' Saves the selected source on the open record. An unsaved order updates its quote, and only
    ''' when the quote number is positive; a saved order updates pos_orders.
    ''' </summary>
    Private Sub mnuUpdateSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim modifyValue As Integer
        Dim wkstr As String
        If txtSource_Name.SelectedIndex = 0 Then MsgBox("Please select a source") : Exit Sub
        ' Example: an order label of "*NEW*" with quote "15" updates quote 15, and an order label
        ' of "1024" updates order 1024.
        If lblORDER_NO.Text = "*NEW*" Then
            If Val(lblQUOTE_NO.Text) * 1 > 0 Then
                modifyValue = Val(lblQUOTE_NO.Text) * 1
                wkstr = "update pos_quote set source_id=" & Val(lblSource_Id.Text) & " where quote_no=" & modifyValue
                DO_QUERY(wkstr, "")
                MsgBox("Source Updated for Invoice #" & modifyValue)
            End If
        Else
            modifyValue = Val(lblORDER_NO.Text) * 1

            wkstr = "update pos_orders set source_id=" & Val(lblSource_Id.Text) & " where order_no=" & modifyValue
            DO_QUERY(wkstr, "")
            MsgBox("Source Updated for Sale #" & modifyValue)
        End If

    End Sub


    ''' <summary>
    ''' Toggles a calendar at a fixed position. When it opens, it starts on the current order date;
    ''' CDate throws if that label does not hold a date.
    ''' </summary>
    Private Sub cmdSelDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelDate.Click
        MonthCalendar1.Left = 800
        MonthCalendar1.Top = 56
        If MonthCalendar1.Visible = False Then
            MonthCalendar1.SetDate(CDate(lblORDER_DATE.Text))
            MonthCalendar1.Show()
        Else
            MonthCalendar1.Visible = False
        End If
    End Sub

    Private Sub MonthCalendar1_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        MonthCalendar1.Visible = False
        ' Both dates are compared as short-date strings, so time parts are ignored. The save-date
        ' flag is raised only when the day actually changes and is never cleared here.
        If Format(MonthCalendar1.SelectionStart, "d") <> Format(CDate(lblORDER_DATE.Text), "d") Then g_savedate_flag = True
        lblORDER_DATE.Text = Format(MonthCalendar1.SelectionStart, "d")
    End Sub

    ''' <summary>
    ''' The same inventory editor serves products and parts; lblptype tells it which list to edit.
    ''' </summary>
    Private Sub mnuEditProductInventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditProductInventory.Click
        Dim windframe As New frmEditInv
        windframe.lblptype.Text = "PRODUCT"
        windframe.ShowDialog()
    End Sub

    Private Sub mnuEditPartsInventory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim windframe As New frmEditInv
        windframe.lblptype.Text = "PARTS"
        windframe.ShowDialog()
    End Sub

    ''' <summary>
    ''' Each customer text box follows this pattern. On focus it is highlighted, shows a prompt and
    ''' makes Enter run cmdSELCUST; on leaving it goes back to the window colour.
    ''' </summary>
    Private Sub txtLASTNAME_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLASTNAME.GotFocus
        txtLASTNAME.BackColor = Color.FromKnownColor(KnownColor.LightGoldenrodYellow)
        lblSTATUS.Text = "Enter Customer's Last Name"
        Me.AcceptButton = cmdSELCUST
    End Sub

    Private Sub txtLASTNAME_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLASTNAME.LostFocus
        txtLASTNAME.BackColor = Color.FromKnownColor(KnownColor.Window)
        ' Name and address fields, including zip, are stored in upper case when the box loses
        ' focus.
        txtLASTNAME.Text = UCase(txtLASTNAME.Text)
    End Sub

    Private Sub txtFIRSTNAME_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFIRSTNAME.GotFocus
        txtFIRSTNAME.BackColor = Color.FromKnownColor(KnownColor.LightGoldenrodYellow)
        lblSTATUS.Text = "Enter Customer's First Name"
        Me.AcceptButton = cmdSELCUST
    End Sub

    Private Sub txtFIRSTNAME_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFIRSTNAME.LostFocus
        txtFIRSTNAME.BackColor = Color.FromKnownColor(KnownColor.Window)
        txtFIRSTNAME.Text = UCase(txtFIRSTNAME.Text)
    End Sub

    Private Sub txtADDRESS_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtADDRESS.GotFocus
        txtADDRESS.BackColor = Color.FromKnownColor(KnownColor.LightGoldenrodYellow)
        lblSTATUS.Text = "Enter Customer's Address"
        Me.AcceptButton = cmdSELCUST
    End Sub

    Private Sub txtADDRESS_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtADDRESS.LostFocus
        txtADDRESS.BackColor = Color.FromKnownColor(KnownColor.Window)
        txtADDRESS.Text = UCase(txtADDRESS.Text)
    End Sub

    Private Sub txtCITY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCITY.GotFocus
        txtCITY.BackColor = Color.FromKnownColor(KnownColor.LightGoldenrodYellow)
        lblSTATUS.Text = "Enter Customer's City"
        Me.AcceptButton = cmdSELCUST
    End Sub

    Private Sub txtCITY_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCITY.LostFocus
        txtCITY.BackColor = Color.FromKnownColor(KnownColor.Window)
        txtCITY.Text = UCase(txtCITY.Text)
    End Sub

    Private Sub txtSTATE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSTATE.GotFocus
        txtSTATE.BackColor = Color.FromKnownColor(KnownColor.LightGoldenrodYellow)
        lblSTATUS.Text = "Enter Customer's State"
        Me.AcceptButton = cmdSELCUST
    End Sub
    Private Sub txtSTATE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSTATE.LostFocus
        txtSTATE.BackColor = Color.FromKnownColor(KnownColor.Window)
        txtSTATE.Text = UCase(txtSTATE.Text)
    End Sub
    Private Sub txtZIP_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZIP.GotFocus
        txtZIP.BackColor = Color.FromKnownColor(KnownColor.LightGoldenrodYellow)
        lblSTATUS.Text = "Enter Customer's Zip Code"
        Me.AcceptButton = cmdSELCUST
    End Sub

    Private Sub txtZIP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZIP.LostFocus
        txtZIP.BackColor = Color.FromKnownColor(KnownColor.Window)
        txtZIP.Text = UCase(txtZIP.Text)
    End Sub

    Private Sub txtPHONE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPHONE.GotFocus
        txtPHONE.BackColor = Color.FromKnownColor(KnownColor.LightGoldenrodYellow)
        lblSTATUS.Text = "Enter Customer's Phone #"
        Me.AcceptButton = cmdSELCUST
    End Sub

    Private Sub txtPHONE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPHONE.LostFocus
        txtPHONE.BackColor = Color.FromKnownColor(KnownColor.Window)
        ' The phone number is reformatted by format_phone instead of being upper-cased.
        txtPHONE.Text = format_phone(txtPHONE.Text)
    End Sub


    Private Sub txtEMAIL_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEMAIL.GotFocus
        txtEMAIL.BackColor = Color.FromKnownColor(KnownColor.LightGoldenrodYellow)
        lblSTATUS.Text = "Enter Customer's Email Address"
        Me.AcceptButton = cmdSELCUST
    End Sub
    ''' <summary>
    ''' Email only gets its colour back; its text is not upper-cased.
    ''' </summary>
    Private Sub txtEMAIL_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEMAIL.LostFocus
        txtEMAIL.BackColor = Color.FromKnownColor(KnownColor.Window)
    End Sub

    ''' <summary>
    ''' Copies the database to a folder the user picks, starting from the last folder used.
    ''' </summary>
    Private Sub mnuBackupDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBackupDatabase.Click
        If demoversion Then MsgBox("Backup database feature not available in demo version!", , "POS Pro Shop") : Exit Sub
        Dim file_path As String
        Dim wkstr As String = INIRead(g_inifile, "ACCESS", "BACKUPPATH")
        If Trim(wkstr) <> "" Then FolderBrowserDialog1.SelectedPath = wkstr
        FolderBrowserDialog1.Description = "Select Database Backup Location..."
        If FolderBrowserDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        file_path = FolderBrowserDialog1.SelectedPath.ToString.Trim

        ' An empty path ends the backup before anything is saved or copied.
        If file_path = "" Then Exit Sub
        ' The folder is saved to the INI file before the backup runs, so it is reused next time
        ' even if the backup fails.
        INIWrite(g_inifile, "ACCESS", "BACKUPPATH", file_path)
        ' back_it_up returns success as a Boolean; only failure shows a message.
        If back_it_up(file_path) Then
        Else
            MsgBox("Backup Failed!")
        End If
    End Sub

    ''' <summary>
    ''' Any change to the discount box rebuilds the grid through SETUP_DATAGRID.
    ''' </summary>
    Private Sub chkCUST_DISCOUNT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCUST_DISCOUNT.CheckedChanged
        SETUP_DATAGRID()
    End Sub

    Private Sub chkCUST_DISCOUNT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCUST_DISCOUNT.GotFocus
        g_cust_discount = True
    End Sub

    Private Sub chkCUST_DISCOUNT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCUST_DISCOUNT.LostFocus
        g_cust_discount = False
    End Sub

    ''' <summary>
    ''' The global g_paytype_focus is True only while the payment-type box has focus.
    ''' </summary>
    Private Sub txtPAYTYPE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAYTYPE.GotFocus
        g_paytype_focus = True
    End Sub

    Private Sub txtPAYTYPE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAYTYPE.LostFocus
        g_paytype_focus = False
    End Sub

    Private Sub txtTAXRATE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTAXRATE.Click

    End Sub

End Class
