Imports System.Data
Imports System.Data.SqlClient
Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ' - start retail printing of all transactions
    ''' <summary>
    ''' A double-click anywhere on the grid goes straight to CART_POPUPLI; nothing from the click is
    ''' passed along.
    ''' </summary>
    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick
        CART_POPUPLI()
    End Sub

    ''' <summary>
    ''' Only the first-name box handles Escape; it returns focus to the scan box so the next item
    ''' can be scanned.
    ''' </summary>
    Private Sub txtNAME_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtFIRSTNAME.KeyDown
        If e.KeyCode = Keys.Escape Then txtUPC_SCAN.Focus()
    End Sub

    ' - apply gift card amount
    Private Sub txtGIFT_CERT_AMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGIFT_CERT_AMT.LostFocus

        ' The total label is turned into a plain number for Val, so "($1,234.50)" becomes
        ' "-1234.50" and Val gives -1234.5; the gift certificate label only has "$" and commas
        ' stripped.
        Dim l_total As String
        Dim l_cert As String

        l_total = lblTOTAL.Text
        l_total = Replace(l_total, "(", "-")
        l_total = Replace(l_total, ")", "")
        l_total = Replace(l_total, "$", "")
        l_total = Replace(l_total, ",", "")

        l_cert = Replace(lblGIFTCERT.Text, "$", "")
        l_cert = Replace(l_cert, ",", "")

        ' First check: the amount may not exceed the card balance; for example, a balance of 25
        ' with 30 entered shows the message, resets the box to 0.00 and ends the handler.
        If Val(txtGIFT_CERT_AMT.Text) > Val(lblGIFTCARDBAL.Text) Then
            MsgBox("The balance on this card is " & lblGIFTCARDBAL.Text & ".")
            txtGIFT_CERT_AMT.Text = "0.00"
            txtGIFT_CERT_AMT.Focus()
            Exit Sub
        End If

        ' When the total is above the card balance, the check above already keeps the amount at or
        ' below the balance, and therefore below the total, so the sale limit is only tested in
        ' the Else branch.
        If Val(l_total) > Val(lblGIFTCARDBAL.Text) Then

        Else

            ' The limit is the total plus the gift certificate label; for example, a total of 40
            ' and a label of $10.00 allow up to 50, so 55 is rejected.
            If Val(txtGIFT_CERT_AMT.Text) > (Val(l_total) + Val(l_cert)) Then
                MsgBox("Cannot enter an amount that is greater than the sale")
                txtGIFT_CERT_AMT.Text = "0.00"
                txtGIFT_CERT_AMT.Focus()
                Exit Sub
            End If

        End If

        ' CDbl throws on text that is not a number, and the Catch then sets 0.00; parentheses in
        ' the formatted text become a leading minus, the same way the total is parsed above.
        Try
            txtGIFT_CERT_AMT.Text = FCURR(CDbl(txtGIFT_CERT_AMT.Text))

            txtGIFT_CERT_AMT.Text = Replace(txtGIFT_CERT_AMT.Text, "(", "-")
            txtGIFT_CERT_AMT.Text = Replace(txtGIFT_CERT_AMT.Text, ")", "")

        Catch ex As Exception

            txtGIFT_CERT_AMT.Text = "0.00"

        End Try

        ' Totals are recalculated only on this path; the two early Exit Sub branches reset the box
        ' to 0.00 without recalculating.
        CALC_TOTALS()

    End Sub

    Private Sub mnuABOUT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuABOUT.Click
        Dim newform As New frmABOUT
        newform.ShowDialog()

    End Sub

    Private Sub mnuPRINT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPRINT.Click

        ' Printing is blocked only when the quote number is -1 and the order number is still
        ' "*NEW*", which means neither a quote nor an order has been saved yet.
        If lblQUOTE_NO.Text * 1 = -1 And lblORDER_NO.Text = "*NEW*" Then
            MsgBox("Please save the sale order before printing it.", , "POS Pro Shop")
            Exit Sub
        End If

        Dim p_printer_name As String
        p_printer_name = ""

        Dim y As DialogResult
        ' Binding the dialog to PrintDocument1 lets the chosen printer apply to it; on Cancel
        ' nothing is printed, and Print raises BeginPrint, which resets the page counters.
        PrintDialog1.Document = PrintDocument1
        y = PrintDialog1.ShowDialog()

        If y = DialogResult.OK Then
            p_printer_name = PrintDialog1.PrinterSettings.PrinterName
            ' - default printer first
            PrintDocument1.PrinterSettings.PrinterName = p_printer_name

            ' - POS Receipt Slips
            ' Under Mono a preview leaves its own controller on the document; print through the stand-in.
            PrintDocument1.PrintController = New PostScriptPrintController
            PrintDocument1.Print()
        End If

    End Sub

    Private Sub cmdSELCUST_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSELCUST.Click

        ' The globals are reset before the dialog opens so values left from an earlier lookup
        ' cannot load a customer; the results below depend on frmSELCUST setting them again.
        Dim newForm As New frmSELCUST
        newForm.lblLookAtAKM.Text = "AKM"
        g_option = ""
        g_customer_id = -1
        g_customer_source = ""
        newForm.lblLIKEFIRST.Text = txtFIRSTNAME.Text
        newForm.lblLIKELAST.Text = txtLASTNAME.Text

        newForm.ShowDialog()

        ' - closes on double click
        If g_customer_source <> "" And g_customer_id > 0 And g_option = "OK" Then
            GET_CUST(g_customer_id, g_customer_source)
        End If

        ' NEW clears every customer field and sets both ids to -1; the fields stay locked when
        ' g_akmproshop_db is set, so they can only be typed into when that setting is blank.
        If g_option = "NEW" Then

            lblCUSTOMER_ID.Text = -1
            txtFIRSTNAME.Text = ""
            txtLASTNAME.Text = ""
            txtADDRESS.Text = ""
            txtCITY.Text = ""
            txtSTATE.Text = ""
            txtZIP.Text = ""
            txtEMAIL.Text = ""
            txtPHONE.Text = format_phone("")
            chkCUST_DISCOUNT.Checked = False
            txtAKMPROSHOP_ID.Text = -1

            If g_akmproshop_db.Trim <> "" Then
                ENABLE_CUST_FIELDS(False)
            Else
                ENABLE_CUST_FIELDS(True)
            End If

            txtLASTNAME.Focus()

        End If

    End Sub

    ' - retrieves a customer
    Private Sub GET_CUST(ByVal p_customer_id As Integer, Optional ByVal p_customer_source As String = "POS")
        Dim tempDT As New DataTable
        Dim xSQL As String
        Dim dr As DataRow
        Dim cRESULT As Integer

        ' Only the sources "POS" and "AKM" are handled; any other value leaves the form unchanged.
        If p_customer_source = "POS" Then

            ' - get customer from POS
            xSQL = "SELECT * FROM POS_CUSTOMERS WHERE CUSTOMER_ID=" & p_customer_id
            ' Only a result of 1 fills the form, and row 0 is used; any other result leaves the
            ' current fields as they are.
            cRESULT = SQL_DATATABLE(tempDT, xSQL, usedb, "")

            If cRESULT = 1 Then

                dr = tempDT.Rows(0)
                lblCUSTOMER_ID.Text = dr.Item("CUSTOMER_ID")
                txtFIRSTNAME.Text = Trim(FN(dr.Item("CUST_FIRSTNAME")))
                txtLASTNAME.Text = Trim(FN(dr.Item("CUST_LASTNAME")))
                txtADDRESS.Text = Trim(FN(dr.Item("CUST_ADDRESS")))
                txtCITY.Text = Trim(FN(dr.Item("CUST_CITY")))
                txtSTATE.Text = Trim(FN(dr.Item("CUST_STATE")))
                txtZIP.Text = Trim(FN(dr.Item("CUST_ZIP")))
                txtPHONE.Text = Trim(FN(dr.Item("CUST_PHONE")))
                txtEMAIL.Text = Trim(FN(dr.Item("CUST_EMAIL")))
                chkCUST_DISCOUNT.Checked = False
                ' The discount box is ticked only when the trimmed CUST_DISCOUNT value is exactly
                ' "Y"; anything else leaves it cleared.
                If Trim(FN(dr.Item("CUST_DISCOUNT"))) = "Y" Then chkCUST_DISCOUNT.Checked = True

                txtAKMPROSHOP_ID.Text = -1
                ' A null AKMPROSHOP_ID keeps the -1 set on the line above.
                If Not IsDBNull(dr.Item("AKMPROSHOP_ID")) Then txtAKMPROSHOP_ID.Text = dr.Item("AKMPROSHOP_ID")

                ENABLE_CUST_FIELDS(False)
                txtUPC_SCAN.Focus()

            End If

        End If

        ' - get customer from BPBOWELR
        If p_customer_source = "AKM" Then

            xSQL = "SELECT * FROM BPBOWLER WHERE BP_PIDNUM=" & p_customer_id
            cRESULT = SQL_DATATABLE(tempDT, xSQL, "RENVIREL", "")

            If cRESULT = 1 Then

                dr = tempDT.Rows(0)

                ' - get from bpbowler, then look for it in pos_customers based on AKMPROSHOP_ID
                lblCUSTOMER_ID.Text = -1

                txtFIRSTNAME.Text = Trim(FN(dr.Item("BP_PFNAME")))
                txtLASTNAME.Text = Trim(FN(dr.Item("BP_PLNAME")))
                txtADDRESS.Text = Trim(FN(dr.Item("BP_PADDR1")))
                txtCITY.Text = Trim(FN(dr.Item("BP_PCITY")))
                txtSTATE.Text = Trim(FN(dr.Item("BP_PSTATE")))
                txtZIP.Text = Trim(FN(dr.Item("BP_PZCODE")))
                txtPHONE.Text = Trim(FN(dr.Item("BP_PTNUM1")))
                txtEMAIL.Text = Trim(FN(dr.Item("BP_PEMAILNO")))
                ' Bowlers loaded from BPBOWLER always start with the discount box cleared; the
                ' discount flag is not read here.
                chkCUST_DISCOUNT.Checked = False
                txtAKMPROSHOP_ID.Text = dr.Item("BP_PIDNUM")

                ' The query uses the id just stored in the text box, so it must be filled before
                ' this line.
                xSQL = "SELECT * FROM POS_CUSTOMERS WHERE AKMPROSHOP_ID=" & txtAKMPROSHOP_ID.Text

                If SQL_DATATABLE(tempDT, xSQL, usedb, "") = 1 Then
                    dr = tempDT.Rows(0)
                    lblCUSTOMER_ID.Text = dr.Item("CUSTOMER_ID")
                End If

                ' Locking happens after every field is filled, because ENABLE_CUST_FIELDS copies
                ' the text boxes into the labels at the moment it is called.
                ENABLE_CUST_FIELDS(False)
                txtUPC_SCAN.Focus()

            End If

        End If

    End Sub

    ''' <summary>
    ''' True makes the boxes editable and hides the labels; False disables the boxes and shows the
    ''' labels holding a snapshot of the current box text.
    ''' </summary>
    Private Sub ENABLE_CUST_FIELDS(ByVal p_x As Boolean)

        txtFIRSTNAME.Enabled = p_x
        txtLASTNAME.Enabled = p_x
        txtADDRESS.Enabled = p_x
        txtCITY.Enabled = p_x
        txtSTATE.Enabled = p_x
        txtZIP.Enabled = p_x
        txtEMAIL.Enabled = p_x
        txtPHONE.Enabled = p_x
        txtAKMPROSHOP_ID.Enabled = p_x

        lblfirstname.Visible = Not p_x
        lblLastName.Visible = Not p_x
        lbladdress.Visible = Not p_x
        lblcity.Visible = Not p_x
        lblstate.Visible = Not p_x
        lblzip.Visible = Not p_x
        lblphone.Visible = Not p_x
        lblemail.Visible = Not p_x

        lblLastName.Text = txtLASTNAME.Text
        lblfirstname.Text = txtFIRSTNAME.Text
        lbladdress.Text = txtADDRESS.Text
        lblcity.Text = txtCITY.Text
        lblstate.Text = txtSTATE.Text
        lblzip.Text = txtZIP.Text
        lblphone.Text = txtPHONE.Text
        lblemail.Text = txtEMAIL.Text

    End Sub

    ''' <summary>
    ''' BeginPrint runs once per print job, so settings are reloaded each time, and the page and
    ''' cart counters shared with the page-printing code restart at page 1 of 1 with cart position
    ''' 0.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

        ' - load settings to variables
        LOAD_POSSETTINGS()
        p_printcurpage = 1
        p_printmaxpage = 1
        p_printcartpos = 0

    End Sub

End Class
