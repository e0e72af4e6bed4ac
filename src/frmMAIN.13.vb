Option Strict Off
Option Explicit On
Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form
#Region "Form Event Handlers"
    Private Sub txtPAYTYPE2_SelectedIndexChanged( _
ByVal sender As System.Object, _
ByVal e As System.EventArgs) _
Handles txtPAYTYPE2.SelectedIndexChanged
        ' Marks the sale as edited, so that closing the form will offer to save it.
        g_changed = True
    End Sub

    Private Sub txtPAY_TYPE_DETAILS_TextChanged( _
ByVal sender As System.Object, _
ByVal e As System.EventArgs) _
Handles txtPAY_TYPE_DETAILS.TextChanged
        ' Sets the same edited flag that the Closing handler checks before it asks to save.
        g_changed = True
    End Sub
    Private Sub txtEXP_DATE_TextChanged( _
ByVal sender As System.Object, _
ByVal e As System.EventArgs) _
Handles txtEXP_DATE.TextChanged

        ' Any edit to the expiry date counts as an unsaved change.
        g_changed = True

    End Sub
    Private Sub txtTAX_EXEMPT_NO_TextChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles txtTAX_EXEMPT_NO.TextChanged

        ' Any edit to the tax exempt number counts as an unsaved change.
        g_changed = True

    End Sub
    Private Sub frmMAIN_Closing( _
    ByVal sender As Object, _
    ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles Me.Closing


        ' The form asks about saving only when something was edited and saving is allowed, because
        ' cmdSAVE_ORDER is disabled while no user is logged in. No is the default button, so
        ' pressing Enter answers No.
        If g_changed Then
            If cmdSAVE_ORDER.Enabled Then
                Dim retval As Microsoft.VisualBasic.MsgBoxResult
                retval = MsgBox("Changes were made, would you like to save these changes to this sale order?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Save Changes")
                If retval = MsgBoxResult.Yes Then
                    ' If the save fails, the close is cancelled and the method returns early, so
                    ' ARCHIVE_DATA does not run and the form stays open with its data.
                    If Not SAVE_ORDER() Then
                        e.Cancel = True
                        Exit Sub

                    End If
                End If
            End If
        End If

        ' Runs on every close that is not cancelled, whether the user answered Yes or No or was
        ' never asked.
        ARCHIVE_DATA("")

    End Sub
    Private Sub mnuGETQUOTE_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles mnuGETQUOTE.Click
        ' GET QUOTE

    End Sub
    Private Sub mnuSAVEQUOTE_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles mnuSAVEQUOTE.Click
        'SAVE QUOTE


    End Sub
    Private Sub mnuVOID_Click( _
ByVal sender As System.Object, _
ByVal e As System.EventArgs) _
Handles mnuVOID.Click

        ' The "*NEW*" marker means the order has no stored number yet, so there are no rows to
        ' void.
        If lblORDER_NO.Text = "*NEW*" Then
            MsgBox("Cannot void a new sale/order", , "")
        Else

            'can't void any orders from before today
            If CDate(lblORDER_DATE.Text) < CDate(Format(Now, "M/d/yyyy")) Then
                ' Today's date is formatted without a time and then converted, which gives
                ' midnight today. An order taken at any time today passes the check, and any
                ' earlier date is refused.
                MsgBox("Cannot void a sale/order taken before today", , "")
            Else
                Dim dr As DataRow
                Dim dt As New DataTable
                Dim dt2 As New DataTable
                Dim [cbool] As Boolean
                Dim cuc As String
                Dim dvalue As Object
                Dim sqlstring As String
                Dim dcombundled As Object
                [cbool] = False

                ' Gift cards sold on this order are detail rows whose UPC_SCAN is 'GIFTCARD'.
                ' Their DESCRIPTION column holds the card's barcode.
                sqlstring = "SELECT * FROM POS_ORDERS_DETAIL WHERE ORDER_NO = " & lblORDER_NO.Text & " AND UPC_SCAN='GIFTCARD'"
                If SQL_DATATABLE(dt, sqlstring, usedb, "") > 0 Then
                    For Each dr In dt.Rows

                        dvalue = dr("DESCRIPTION")
                        ' Looks for the same barcode on a different order that has not been
                        ' deleted. Single quotes are doubled so that the barcode stays inside the
                        ' SQL string literal.
                        dcombundled = "SELECT * FROM POS_GIFTCARDS WHERE BARCODE='" & Replace(dvalue & "", "'", "''") & "' AND ORDER_NO <> " & lblORDER_NO.Text
                        dcombundled = dcombundled & " AND ISDELETED<>'Y' "
                        ' A positive result from SQL_DATATABLE is taken to mean that the card was
                        ' used elsewhere. One such card is enough to block the void, so the loop
                        ' stops at the first match.
                        If SQL_DATATABLE(dt2, dcombundled, usedb, "") > 0 Then [cbool] = True : Exit For

                    Next
                End If
                If [cbool] Then
                    MsgBox("Cannot void a sale/order that contains a purchased gift card that was used in another order.", , "")
                    Exit Sub
                End If


                ' Anything other than Yes leaves the order untouched.
                If MsgBox("Are you sure that you want to void this sale/order?", MsgBoxStyle.YesNo, "Sale Order #" & lblORDER_NO.Text) <> MsgBoxResult.Yes Then Exit Sub
                ' Voiding marks the order header 'V', marks its detail lines 'VOID', and
                ' soft-deletes the gift cards it sold, so those cards no longer count as used in
                ' the check above.
                sqlstring = "UPDATE POS_ORDERS SET ORDER_STATUS='V' WHERE ORDER_NO=" & lblORDER_NO.Text
                DO_QUERY(sqlstring, "")
                sqlstring = "UPDATE POS_ORDERS_DETAIL SET UPLOAD_STATUS='VOID' WHERE ORDER_NO=" & lblORDER_NO.Text
                DO_QUERY(sqlstring, "")
                sqlstring = "UPDATE POS_GIFTCARDS SET ISDELETED='Y' WHERE ORDER_NO=" & lblORDER_NO.Text
                DO_QUERY(sqlstring, "")

                MsgBox("Successfully Voided Sale Order " & lblORDER_NO.Text, , "Void Complete")
                ' Passes the voided order's number on to NEW_ORDER once all three updates have
                ' been sent.
                NEW_ORDER(lblORDER_NO.Text)
            End If

        End If
    End Sub
    Private Sub lblQUOTE_NO_TextChanged( _
ByVal sender As System.Object, _
ByVal e As System.EventArgs) _
Handles lblQUOTE_NO.TextChanged

        Try
            ' A positive quote number means a quote or invoice is loaded. Zero or a negative
            ' number means a normal order. Text that CLng cannot convert falls through to the
            ' Catch block.
            If CLng(lblQUOTE_NO.Text) > 0 Then
                'ESTIMATE OR QUOTE
                If Not g_main_wording Then
                    ' When g_main_wording is False the quote/order wording is used. When it is
                    ' True the invoice/sale wording is used.
                    lblVOIDED.Text = "** Quote **"
                    cmdSAVE_ORDER.Text = "Convert-> Order"
                    cmdPrint.Text = "Print"

                Else
                    ' INVOICE
                    lblVOIDED.Text = "*** Invoice #" & lblQUOTE_NO.Text & " ***"
                    cmdSAVE_ORDER.Text = "Convert -> Sale"
                    cmdPrint.Text = "Print"

                End If

                ' Set only for quotes and invoices. The order branch below leaves g_changed_quote
                ' as it is.
                g_changed_quote = True
            Else
                ' GOT AN ORDER
                If Not g_main_wording Then
                    lblVOIDED.Text = ""
                    cmdSAVE_ORDER.Text = "Save Order"
                    cmdPrint.Text = "Print"
                Else
                    lblVOIDED.Text = ""
                    cmdSAVE_ORDER.Text = "Save Sale"
                    cmdPrint.Text = "Print"
                End If

            End If
        Catch ex As Exception
            ' In this path the print button is labelled "Print Order" or "Print Sale", which the
            ' numeric paths never do.
            lblVOIDED.Text = ""        ' THIS CLEARS THE VOIDED LABEL
            If Not g_main_wording Then
                cmdSAVE_ORDER.Text = "Save Order"
                cmdPrint.Text = "Print Order"
            Else
                cmdSAVE_ORDER.Text = "Save Sale"
                cmdPrint.Text = "Print Sale"
            End If
        End Try

    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        ' Up and Down in the scan box only move the cart's line. The box's own list must not move:
        ' under Mono it moves, and opens its dialog, before the box's KeyDown runs.
        If (keyData = Keys.Up Or keyData = Keys.Down) And txtUPC_SCAN.Focused Then
            txtUPC_SCAN_KeyDown(txtUPC_SCAN, New KeyEventArgs(keyData)) : g_updown = False : txtUPC_SCAN.Text = "" : Return True
        End If
        ' Hands every other key to the base form (the menu shortcuts); on a cart with no lines the
        ' rest are dropped, as Mono's grid throws on the keys that move its cell.
        Return MyBase.ProcessCmdKey(msg, keyData) OrElse (DataGrid1.ContainsFocus AndAlso CART_GETCOUNT() = 0)

    End Function
    Private Sub cmdPrint_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles cmdPrint.Click
        ' The button and the Print menu item share one code path.
        mnuPRINT_Click(sender, e)

    End Sub

    Private Sub mnuEXPORTQUOTE_Click( _
ByVal sender As System.Object, _
ByVal e As System.EventArgs)

        Dim dr As DataRow
        Dim header, fname As String
        ' The adapter is created with empty command and connection strings. The real connection
        ' string and query are assigned before Fill runs.
        Dim da As New SqlClient.SqlDataAdapter("", "")
        Dim wobj, sobj As Object
        Dim cmd As String
        Dim Product As New DataTable()
        Dim invrow As DataRow

        Product.Clear()
        da.SelectCommand.Connection.ConnectionString = sqlconn
        da.SelectCommand.CommandText = "SELECT InvCtl,Author,Category FROM POS_PRODUCTS"
        ' Loads every product once, so that each cart line can be matched to its category and
        ' author below.
        da.Fill(Product)

        Try

            ' A quote number of -1 means a sale or order. Any other value is exported as an
            ' invoice or quote. For example, order 512 gives "SALEORDER512.csv", and an unnumbered
            ' order gives "SALEORDER.CSV".
            If CDbl(lblQUOTE_NO.Text) = -1 Then
                'SALE/ORDER
                header = "Sale/Order " & lblORDER_NO.Text & ",,,,Date: " & lblORDER_DATE.Text & vbCrLf
                If Val(lblORDER_NO.Text) > 0 Then
                    fname = "SALEORDER" & lblORDER_NO.Text & ".csv"
                Else
                    fname = "SALEORDER.CSV"
                End If
            Else
                'INVOICE/QUOTE
                header = "Invoice/Quote " & lblQUOTE_NO.Text & vbCrLf
                fname = "INVQUOTE.CSV"
            End If
            header = header & "Name: " & txtLASTNAME.Text & " " & txtFIRSTNAME.Text & vbCrLf
            header = header & "Address: " & txtADDRESS.Text & vbCrLf
            header = header & "City: " & txtCITY.Text & " " & txtSTATE.Text & " " & txtZIP.Text & vbCrLf
            header = header & "Phone: " & txtPHONE.Text & "   Email: " & txtEMAIL.Text & vbCrLf
            header = header & "UserName:  " & lblusername.Text & vbCrLf
            header = header & "UserId: " & lbluserid.Text & vbCrLf
            header = header & "PayType:  " & txtPAYTYPE.Text & vbCrLf
            header = header & "Card/Check#:  " & txtPAYTYPE2.Text & vbCrLf
            header = header & "Pay Note:  " & txtPAY_TYPE_DETAILS.Text & vbCrLf
            header = header & vbCrLf
            ' The eight column titles match the eight fields written for each cart line below.
            header = header & "UPC Scan,Qty,Category,Author,Description,Retail,Price,Total" & vbCrLf
            For Each dr In Cart.Rows
                cmd = "----"
                sobj = "----"
                For Each invrow In Product.Rows
                    ' Does a linear search of the products for the line's UPC_SCAN. Lines with no
                    ' match keep "----" for Category and Author.
                    If FN(dr("UPC_SCAN")) = invrow("InvCtl") Then
                        cmd = Replace(FN(invrow("Category")), ",", "")
                        sobj = Replace(FN(invrow("Author")), ",", "")
                        Exit For
                    End If
                Next
                ' Fields are not quoted, so commas are removed from the text fields to keep each
                ' line at eight columns. Each line starts with an apostrophe before the UPC.
                header = header & "'" & FN(dr("UPC_SCAN")) & "," & dr("QTY") & "," & cmd & "," & sobj & "," & Replace(FN(dr("DESCRIPTION")), ",", "") & "," & dr("RET_PRICE") & "," & dr("PRICE") & "," & dr("TOTAL_PRICE") & vbCrLf
            Next

            header = header & vbCrLf
            header = header & vbCrLf

            ' The six leading blank fields put each label in the Price column and its amount in
            ' the Total column. Commas are stripped from the amounts, so "1,250.00" is written as
            ' "1250.00".
            header = header & " , , , , , ,Sub Total:," & Replace(lblSUBTOTAL.Text, ",", "") & vbCrLf
            header = header & " , , , , , ,Discount:," & Replace(lblDISCOUNT.Text, ",", "") & vbCrLf
            header = header & " , , , , , ,Tax:," & Replace(lblTAX.Text, ",", "") & vbCrLf
            header = header & " , , , , , ,Gift Cert:," & Replace(lblGIFTCERT.Text, ",", "") & vbCrLf
            header = header & " , , , , , ,TOTAL:," & Replace(lblTOTAL.Text, ",", "") & vbCrLf
            ' The "YOU SAVED" row takes its value from lblTOTAL_DUE.
            header = header & " , , , , , ,YOU SAVED:," & Replace(lblTOTAL_DUE.Text, ",", "") & vbCrLf


            SaveFileDialog1.FileName = fname
            If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            fname = SaveFileDialog1.FileName
            ' A blank file name ends the export without writing anything.
            If fname.Trim = "" Then Exit Sub

            ' Passing False overwrites any existing file instead of appending to it. WriteLine
            ' then adds one more line break after the text.
            wobj = New System.IO.StreamWriter(fname, False)
            wobj.WriteLine(header)
            wobj.Close()

            MsgBox(fname & " has been Saved!", , "")
        Catch Ex As Exception
            MsgBox(Ex.Message)
        End Try

    End Sub
    Private Sub mnuCompanyInfo_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles mnuCompanyInfo.Click
        Dim myfrm As New frmCOMPINFO
        myfrm.ShowDialog()
        ' Re-applies the header after the company info dialog, so that edits to the name, address
        ' or logo show at once.
        ADJUST_SCREEN_HEADER()

    End Sub

    ''' <summary>
    ''' Puts the menus and buttons back to the sale wording and redraws the company header from the
    ''' g_main_* settings. It returns no value.
    ''' </summary>
    Public Function ADJUST_SCREEN_HEADER()
        mnuGETORDER.Text = "Select Sale Order"
        mnuNewOrder.Text = "New Sale Order"
        mnuPRINT.Text = "Print Sale Order"
        mnuPRINTPREV.Text = "Preview Sale Order"
        mnuSAVE.Text = "Save Sale Order"
        mnuSAVEQUOTE.Text = "Save Invoice"
        mnuGETQUOTE.Text = "Select Invoice"
        mnuDELETEQUOTE.Text = "Delete Invoice"
        mnuVOID.Text = "Void Sale"
        lblcapAFFILIATE.Text = "Taken By:"
        lblcapORDER_NO.Text = "Sales Order #"

        cmdSAVE_ORDER.Text = "Save Sale"
        cmdNEW_ORDER.Text = "New"
        cmdPrint.Text = "Print"
        ' END OF FORM ADJUSTMENTS

        ' BEGIN LOGO/COMPANY ADDRESS INFO
        If g_main_nologo = False Then
            Try


                If g_main_logo <> "" Then
                    ' A load error here is swallowed, and the picture box keeps whatever image it
                    ' already had.
                    Dim oldimg As System.Drawing.Image = PictureBox1.Image
                    Using loaded As System.Drawing.Image = System.Drawing.Image.FromFile(g_main_logo)
                        PictureBox1.Image = New System.Drawing.Bitmap(loaded)
                    End Using
                    If oldimg IsNot Nothing AndAlso oldimg IsNot PictureBox2.Image Then oldimg.Dispose()
                Else
                    ' When no logo path is set, the image from PictureBox2 is used instead.
                    PictureBox1.Image = PictureBox2.Image

                End If

            Catch ex As Exception
            End Try
            PictureBox1.Visible = True
            ' The company labels start 18 pixels to the right of the logo. A 120-pixel-wide logo
            ' puts them at 138.
            lblMYCOMPANY_NAME.Left = 18 + PictureBox1.Image.Width
            lblMYCOMPANY_ADDRESS.Left = 18 + PictureBox1.Image.Width
            lblMYCOMPANY_CSZ.Left = 18 + PictureBox1.Image.Width
            lblMYCOMPANY_TELFAX.Left = 18 + PictureBox1.Image.Width
        Else
            PictureBox1.Visible = False
            lblMYCOMPANY_NAME.Left = 8
            lblMYCOMPANY_ADDRESS.Left = 8
            lblMYCOMPANY_CSZ.Left = 8
            lblMYCOMPANY_TELFAX.Left = 8
        End If
        ' Each "&" is doubled so that the label shows a literal ampersand instead of treating it
        ' as a mnemonic marker.
        lblMYCOMPANY_NAME.Text = Replace(g_main_company_name, "&", "&&")
        lblMYCOMPANY_ADDRESS.Text = g_main_address1 & IIf(Trim(g_main_address2) <> "", ", " & g_main_address2, "")
        ' The city line is blanked only when city, state and zip are all empty. For example,
        ' "Austin", "TX" and "78701" show as "Austin, TX 78701".
        If g_main_city = "" And g_main_state = "" And g_main_zip = "" Then
            lblMYCOMPANY_CSZ.Text = ""
        Else
            lblMYCOMPANY_CSZ.Text = g_main_city & ", " & g_main_state & " " & g_main_zip
        End If
        If g_main_phone = "" And g_main_fax = "" Then
            lblMYCOMPANY_TELFAX.Text = ""
        Else
            ' The fax part is added only when the fax is not blank.
            lblMYCOMPANY_TELFAX.Text = "Tel: " & g_main_phone & IIf(Trim(g_main_fax) <> "", "  Fax: " & g_main_fax, "")
        End If
    End Function
    Private Sub mnuPassword_Click( _
ByVal sender As System.Object, _
ByVal e As System.EventArgs) _
Handles mnuPassword.Click
        Dim frm As New frmPass
        frm.ShowDialog()
    End Sub
    Private Sub mnuLogIn_Click( _
ByVal sender As System.Object, _
ByVal e As System.EventArgs) _
Handles mnuLogIn.Click
        Dim pfrm As New frmLogin
        pfrm.ShowDialog()
        ' Re-applies menu rights after the dialog, whichever way the login went.
        LOG_IN_OUT_USER()
        NEW_ORDER(-1)
    End Sub
    ''' <summary>
    ''' First turns every guarded control on or off by login state alone. Then, for a logged-in
    ''' user, it narrows them by the privilege letters in g_accesspriv.
    ''' </summary>
    Private Sub LOG_IN_OUT_USER()
        Dim usrlogon As Object
        usrlogon = False

        If g_loggedon Then usrlogon = True
        mnuMAINOPTIONS.Enabled = usrlogon
        mnuMAINREPORTS.Enabled = usrlogon
        mnuMAINSETUP.Enabled = usrlogon
        mnuMAINREPORTS.Visible = usrlogon ' THIS ONE WILL BE INVISIBLE 
        mnuMAINSETUP.Visible = usrlogon
        mnuCompanyInfo.Enabled = usrlogon
        cmdALI.Enabled = usrlogon ' BUT WITHOUT PASSWORD, NO SAVING
        cmdSAVE_ORDER.Enabled = usrlogon
        cmdSELCUST.Enabled = usrlogon
        cmdPrint.Enabled = usrlogon
        cmdNEW_ORDER.Enabled = usrlogon
        ' GIVE THE BOSS HIS TOYS
        mnuEditProductInventory.Enabled = usrlogon
        mnuPassword.Enabled = usrlogon
        mnuSETTINGS.Enabled = usrlogon
        mnuCompanyInfo.Enabled = usrlogon
        mnuSETUPDB.Enabled = usrlogon
        mnubarSetup.Visible = usrlogon ' THIS ONE WILL BE INVISIBLE
        mnuEditProductInventory.Visible = usrlogon
        mnuPassword.Visible = usrlogon
        mnuSETTINGS.Visible = usrlogon
        mnuCompanyInfo.Visible = usrlogon
        mnuSETUPDB.Visible = usrlogon

        If g_loggedon Then
            ' ALL THIS IS DEFINED IN THE LOGIN PROCEDURE 
            cmdSelDate.Visible = True
            If InStr(g_accesspriv, "I") = 0 Then
                mnuEditProductInventory.Enabled = False
                mnuEditProductInventory.Visible = False
            End If
            If InStr(g_accesspriv, "A") = 0 Then

            End If
            If InStr(g_accesspriv, "R") = 0 Then
                mnuMAINREPORTS.Enabled = False
                mnuMAINREPORTS.Visible = False
            End If
            If InStr(g_accesspriv, "P") = 0 Then
                'LOCK HIM OUT FROM OWNER OPTIONS
                mnuPassword.Enabled = False
                mnuSETTINGS.Enabled = False
                mnuCompanyInfo.Enabled = False
                mnuSETUPDB.Enabled = False
                mnubarSetup.Visible = False ' INVISIBLE
                mnuPassword.Visible = False ' INVISIBLE
                mnuSETTINGS.Visible = False ' INVISIBLE
                mnuCompanyInfo.Visible = False ' INVISIBLE
                mnuSETUPDB.Visible = False ' INVISIBLE
            End If
            ' The setup menu stays visible only if at least one of I, A or P is present.
            If InStr(g_accesspriv, "I") = 0 And InStr(g_accesspriv, "A") = 0 And InStr(g_accesspriv, "P") = 0 Then mnuMAINSETUP.Visible = False
            If InStr(g_accesspriv, "D") = 0 Then cmdSelDate.Visible = False
        Else
            ' This branch runs only when no user is logged on, and it shows g_username and
            ' g_userid in the user labels.
            lblusername.Text = g_username
            lbluserid.Text = g_userid

        End If
        If usrlogon Then Exit Sub
        ' Reached only when no user is logged on, so a logged-out session starts with no pending
        ' changes.
        g_changed = False
    End Sub
    Private Sub mnuLogOut_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles mnuLogOut.Click
        ' Clears the current order before logging out. DoEvents lets the cleared screen paint
        ' before the login dialog opens.
        NEW_ORDER(-1)
        System.Windows.Forms.Application.DoEvents()
        ' The controls are locked before the login dialog is shown, so nothing behind it is
        ' usable. They are set again from the new login once the dialog closes.
        g_loggedon = False
        LOG_IN_OUT_USER()
        Dim myfrm As New frmLogin
        myfrm.ShowDialog()
        LOG_IN_OUT_USER()
        ' Starts a fresh order for whoever logged in, or for the logged-out state.
        NEW_ORDER(-1)
    End Sub

#End Region

End Class
