Imports prjPos_System.basMAIN
Imports prjPos_System.basLIBRARY
Imports prjPos_System.basPIC
Imports prjPos_System.frmSEARCH
Imports prjPos_System.frmCATLIST
Imports prjPos_System.basQBPOS
Imports prjPos_System.basDEMO


Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

#Region "'Printing'"

    ''' <summary>
    ''' Draws one printed page of the order each time the print system calls it, and sets
    ''' HasMorePages when cart rows remain. p_printcurpage, p_printmaxpage and p_printcartpos carry
    ''' over between calls. This handler only moves them forward, so each print or preview must
    ''' start with p_printcurpage at 1 and p_printcartpos at the first cart row. Every later page
    ''' redraws the full header, customer block and column headings before it continues the item
    ''' list.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        '==================================
        'PRINT SALE FORM
        Dim font As New Font("Arial", 14, FontStyle.Regular)
        Dim font_main As New Font("Arial", 13, FontStyle.Regular)
        Dim font_labels As New Font("Arial", 14, FontStyle.Bold)
        Dim font_title As New Font("Arial", 22, FontStyle.Regular)
        Dim font_descr As New Font("Arial", 10, FontStyle.Bold)
        Dim font_forms As New Font("Arial", 12, FontStyle.Regular)
        Dim font_descrb As New Font("Arial", 10, FontStyle.Bold)
        Dim font_forms_labels As New Font("Arial", 12, FontStyle.Bold)
        Dim font_totals As New Font("Arial", 14, FontStyle.Bold)
        Dim font_legalese As New Font("Arial", 8, FontStyle.Regular)

        Dim y_pos As Long

        'LOGO
        Try
            ' If g_main_logo names a file, it replaces the picture box image before printing. If
            ' it is empty, whatever image the picture box already holds is printed.
            If g_main_nologo = False Then
                If g_main_logo <> "" Then
                    PictureBox1.Image = System.Drawing.Bitmap.FromFile(g_main_logo)
                End If
                Dim b As New Bitmap(PictureBox1.Image)
                e.Graphics.DrawImage(b, 25, 20)
            Else
                PictureBox1.Visible = False
            End If
        Catch ex As Exception
            If g_main_nologo = False Then
                Dim b As New Bitmap(PictureBox1.Image)
                e.Graphics.DrawImage(b, 25, 20)
            End If
        End Try

        ' Order number and date are printed in the right column at x 620, starting at y 30. Each
        ' line steps down by the label font's height.
        y_pos = 30

        'ORDER NO
        If lblORDER_NO.Text <> "*NEW*" Then
            e.Graphics.DrawString("Sale Order #: " & lblORDER_NO.Text, font_labels, Brushes.Black, 620, y_pos)
        Else
            If g_main_wording = False Then
                e.Graphics.DrawString("** Quote **", font_labels, Brushes.Black, 620, y_pos)
            Else
                e.Graphics.DrawString("* Invoice *", font_labels, Brushes.Black, 620, y_pos)
            End If

        End If

        y_pos = y_pos + font_labels.Height

        'ORDER DATE
        e.Graphics.DrawString("Date: " & lblORDER_DATE.Text, font_labels, Brushes.Black, 620, y_pos)
        y_pos = y_pos + font_labels.Height

        '// MY COMPANY
        Dim x_pos As Long
        ' The company text is placed to the right of the logo. For example, a logo 200 pixels wide
        ' puts it at x = 20 + 200 + 25 = 245; with no logo it starts at 25.
        If g_main_nologo = False Then
            x_pos = 20 + PictureBox1.Image.Width + 25
            y_pos = 20
        Else
            x_pos = 25
            y_pos = 20
        End If

        e.Graphics.DrawString(g_main_company_name, font_descrb, Brushes.Black, x_pos, y_pos)
        y_pos = y_pos + font_descrb.Height
        e.Graphics.DrawString(lblMYCOMPANY_ADDRESS.Text, font_descrb, Brushes.Black, x_pos, y_pos)
        y_pos = y_pos + font_descrb.Height
        e.Graphics.DrawString(lblMYCOMPANY_CSZ.Text, font_descrb, Brushes.Black, x_pos, y_pos)
        y_pos = y_pos + font_descrb.Height
        e.Graphics.DrawString(lblMYCOMPANY_TELFAX.Text, font_descrb, Brushes.Black, x_pos, y_pos)


        '=================================================
        'LINE 
        With e.Graphics
            ' Two one-pixel lines at y 90 and 91 make a double rule between the letterhead and the
            ' customer block.
            .DrawLine(New Pen(Color.Blue), 20, 90, 820, 90)
            .DrawLine(New Pen(Color.Blue), 20, 91, 820, 91)
        End With

        'NAME
        x_pos = 20
        Dim x_pos2 As Long = 115
        y_pos = 100
        e.Graphics.DrawString("Name:", font_main, Brushes.Black, x_pos, y_pos)
        e.Graphics.DrawString(txtLASTNAME.Text & ", " & txtFIRSTNAME.Text, font_main, Brushes.Black, x_pos2, y_pos)
        ' Rows step by the height of the 14 pt font, although the text uses the 13 pt font, so the
        ' lines get a little extra spacing.
        y_pos = y_pos + font.Height

        'STREET ADDR
        e.Graphics.DrawString("Address:", font_main, Brushes.Black, x_pos, y_pos)
        e.Graphics.DrawString(txtADDRESS.Text, font_main, Brushes.Black, x_pos2, y_pos)
        y_pos = y_pos + font.Height

        'CITY ADDR
        e.Graphics.DrawString("City:", font_main, Brushes.Black, x_pos, y_pos)
        e.Graphics.DrawString(txtCITY.Text & ", " & txtSTATE.Text & " " & txtZIP.Text, font_main, Brushes.Black, x_pos2, y_pos)
        y_pos = y_pos + font.Height

        'PHONE
        e.Graphics.DrawString("Phone:", font_main, Brushes.Black, x_pos, y_pos)
        e.Graphics.DrawString(txtPHONE.Text, font_main, Brushes.Black, x_pos2, y_pos)
        y_pos = y_pos + font.Height

        'EMAIL
        e.Graphics.DrawString("Email:", font_main, Brushes.Black, x_pos, y_pos)
        e.Graphics.DrawString(txtEMAIL.Text, font_main, Brushes.Black, x_pos2, y_pos)

        'RIGHT SIDE
        'SOLD BY
        x_pos = 450
        x_pos2 = 595
        y_pos = 100
        ' The right column starts half a line lower than the customer block at y 100.
        y_pos = y_pos + font.Height / 2

        e.Graphics.DrawString("Taken By: " & lblusername.Text, font_main, Brushes.Black, x_pos, y_pos)
        y_pos = y_pos + font.Height

        e.Graphics.DrawString("Pay Type: " & txtPAYTYPE.Text, font_main, Brushes.Black, x_pos, y_pos)
        y_pos = y_pos + font.Height

        e.Graphics.DrawString("Card/Check #: " & txtPAY_TYPE_DETAILS.Text, font_main, Brushes.Black, x_pos, y_pos)
        y_pos = y_pos + font.Height

        e.Graphics.DrawString("Exp Date: " & txtEXP_DATE.Text, font_main, Brushes.Black, x_pos, y_pos)

        'TAX EXMEPTION
        Try
            ' The exemption line is added only when checked. It pushes the void label below down
            ' by one line.
            If chkTAX_EXEMPT.Checked = True Then
                y_pos = y_pos + font.Height
                e.Graphics.DrawString("Order is Tax Exempt #: " & txtTAX_EXEMPT_NO.Text, font_main, Brushes.DarkRed, x_pos, y_pos)
            End If
        Catch ex As Exception

        End Try

        'VOID
        e.Graphics.DrawString(lblVOIDED.Text, font_labels, Brushes.Black, 288, y_pos + 23)

        'HEADER
        Dim x_pos_qty As Long = 149
        Dim x_pos_desc As Long = 180
        Dim x_pos_price As Long = 465
        Dim x_pos_price2 As Long = 575
        Dim x_pos_total As Long = 678
        y_pos = 230
        Dim x_pos_upc As Long = 20
        e.Graphics.DrawString("UPC Scan", font_forms_labels, Brushes.Black, x_pos_upc, y_pos)
        e.Graphics.DrawString("Qty", font_forms_labels, Brushes.Black, x_pos_qty - 10, y_pos)
        e.Graphics.DrawString("Description", font_forms_labels, Brushes.Black, x_pos_desc, y_pos)
        e.Graphics.DrawString("Price", font_forms_labels, Brushes.Black, x_pos_price2 + (90 - 25), y_pos)
        e.Graphics.DrawString("Total", font_forms_labels, Brushes.Black, x_pos_total + (90 - 25), y_pos)
        Dim lp(100) As String

        Dim lt(100) As String
        Dim g As Long
        y_pos = y_pos + font_forms_labels.Height

        ' Descriptions are wrapped to 395 pixels, so they fit between the description column at
        ' 180 and the price column.
        Dim x_width As Long = 395

        y_pos = y_pos + 2
        With e.Graphics
            .DrawLine(New Pen(Color.Black), 20, y_pos, 820, y_pos)
        End With
        y_pos = y_pos + 2

        Dim p_printmaxpagey As Long = 867
        Static p_deposit As Double
        ' On the first call only, all rows are walked once to count the pages for the "Page n - m"
        ' footer. Each row takes one line per wrapped description line, and the count starts at y
        ' 253. When y passes 867, the page count goes up and p_sum is stepped back by one. That
        ' way the row that did not fit is counted again at the top of the next page.
        If p_printcurpage = 1 Then
            p_printmaxpage = 1
            y_pos = 253
            Dim p_count As Integer = Cart.Rows.Count
            If p_count > 0 Then
                For p_sum As Integer = p_printcartpos To p_count - 1
                    g = SPLIT_STRING(e, Cart.Rows(p_sum)("DESCRIPTION").ToString, font_descr, x_width, lp)
                    If g > 0 Then
                        For i As Integer = 0 To g - 1
                            y_pos = y_pos + font_descr.Height
                        Next
                    Else
                        y_pos = y_pos + font_descr.Height
                    End If
                    If y_pos > p_printmaxpagey Then
                        y_pos = 253
                        p_sum = p_sum - 1
                        p_printmaxpage = p_printmaxpage + 1
                    End If
                Next
            End If
        End If

        ' The item area always starts at y 253, right under the heading rule, on every page.
        y_pos = 253
        ' The deposit sum runs over the whole job, so the last page knows of deposits on earlier pages.
        If p_printcurpage = 1 Then p_deposit = 0
        Dim pcnt As Integer = Cart.Rows.Count
        If pcnt > 0 Then
            For pval As Integer = p_printcartpos To pcnt - 1
                'PRINT DEPOSIT UPC SEP
                If FN(Cart.Rows(pval)("UPC_SCAN")) = "DEPOSIT" Then
                    p_deposit = p_deposit + Cart.Rows(pval)("TOTAL_PRICE")
                End If
                ' SPLIT_STRING fills lp with the wrapped pieces and returns how many there are.
                ' The row's height is worked out in y_post first, so a row is never split across
                ' two pages.
                g = SPLIT_STRING(e, Cart.Rows(pval)("DESCRIPTION").ToString, font_descr, x_width, lp)
                Dim y_post As Long = y_pos
                If g > 0 Then
                    For i As Integer = 0 To g - 1
                        y_post = y_post + font_descr.Height
                    Next
                Else
                    y_post = y_post + font_descr.Height
                End If
                ' When the row would pass y 867, its index is saved in p_printcartpos and the page
                ' is closed with a rule, a continuation note and a page footer. The page counter
                ' is advanced and HasMorePages asks for another call, which begins again at this
                ' same row.
                If y_post > p_printmaxpagey Then
                    p_printcartpos = pval
                    y_pos = p_printmaxpagey + 2
                    With e.Graphics
                        .DrawLine(New Pen(Color.Black), 20, y_pos, 820, y_pos)
                    End With
                    y_pos = y_pos + 5
                    e.Graphics.DrawString("Continued on Next Page...", font_forms_labels, Brushes.Black, x_pos_desc, y_pos)
                    e.Graphics.DrawString("Page " & CStr(p_printcurpage) & " - " & CStr(p_printmaxpage), font_forms_labels, Brushes.Black, 375, 1005)
                    p_printcurpage = p_printcurpage + 1
                    e.HasMorePages = True
                    Exit Sub
                End If
                Dim line_price As String
                Dim line_retprice As String
                Dim line_total As String
                line_retprice = Format(Cart.Rows(pval)("RET_PRICE"), "Currency")
                line_price = Format(Cart.Rows(pval)("PRICE"), "Currency")
                line_total = Format(Cart.Rows(pval)("TOTAL_PRICE"), "Currency")
                Dim price_width As Object
                Dim price_width2 As Object
                Dim total_width As Object
                ' Each formatted amount is made right-aligned by taking its width from
                ' RJUST_STRING2, shifting it by a fixed amount, and then subtracting the result
                ' from the column's x position.
                price_width = RJUST_STRING2(e, line_retprice, font_descr)
                price_width = price_width - 180
                price_width2 = RJUST_STRING2(e, line_price, font_descr)
                price_width2 = price_width2 - 160
                total_width = RJUST_STRING2(e, line_total, font_descr)
                total_width = total_width - 140
                e.Graphics.DrawString(Cart.Rows(pval)("UPC_SCAN"), font_descr, Brushes.Black, x_pos_upc, y_pos)
                e.Graphics.DrawString(Cart.Rows(pval)("QTY"), font_descr, Brushes.Black, x_pos_qty, y_pos)
                e.Graphics.DrawString(line_price, font_descr, Brushes.Black, x_pos_price2 - price_width2 - 45, y_pos)
                e.Graphics.DrawString(line_total, font_descr, Brushes.Black, x_pos_total - total_width - 30, y_pos)

                Dim lt_width As SizeF = e.Graphics.MeasureString(Cart.Rows(pval)("DESCRIPTION").ToString, font_descr)
                ' The description is split again with the same font and width as the height check
                ' above. This keeps the drawn lines in step with the space already reserved for
                ' them.
                g = SPLIT_STRING(e, Cart.Rows(pval)("DESCRIPTION").ToString, font_descr, x_width, lp)
                If g > 0 Then
                    For i As Integer = 0 To g - 1
                        e.Graphics.DrawString(lp(i), font_descr, Brushes.Black, x_pos_desc, y_pos)
                        y_pos = y_pos + font_descr.Height
                    Next
                Else
                    ' A description that yields no wrapped lines still takes one line, which
                    ' matches the height check.
                    y_pos = y_pos + font_descr.Height
                End If
            Next
        End If

        'SUM TOTAL
        Dim x_subsum_label As Long
        Dim x_suball As Long

        x_subsum_label = 600
        x_suball = 680
        ' The totals section always starts at a fixed y just below 867, not right after the last
        ' item. This gives every page the same layout at the bottom.
        y_pos = p_printmaxpagey + 2
        With e.Graphics
            .DrawLine(New Pen(Color.Black), 20, y_pos, 800, y_pos)
        End With
        y_pos = y_pos + 5

        '// DISCOUNT RATE
        Dim next_desc_y_pos As Object
        Dim print_next_desc As Boolean
        print_next_desc = False
        Try
            ' The discount rate and the gift certificate notes sit just above the rule, in the
            ' last line of the item area. CDbl throws on empty or non-numeric text, and the catch
            ' then just leaves the note out.
            If CDbl(txtDISCOUNT_RATE.Text) > 0 Then
                e.Graphics.DrawString("Discount Rate: " & txtDISCOUNT_RATE.Text & "%", font_forms_labels, Brushes.Black, 30, y_pos - font_forms_labels.Height - 7)
                print_next_desc = True
            End If
        Catch ex As Exception

        End Try

        '// GIFT CERTIFICATE
        Try
            If CDbl(txtGIFT_CERT_AMT.Text) > 0 Then
                e.Graphics.DrawString("Gift Certificate: " & txtGIFT_CERT_NO.Text & " Amt: " & Format(CDbl(txtGIFT_CERT_AMT.Text), "$#,###,##0.00"), font_forms_labels, Brushes.Black, 250, y_pos - font_forms_labels.Height - 7)
                print_next_desc = True
            End If
        Catch ex As Exception

        End Try

        ' This y is saved so the totals can go back up and print in the right column, beside the
        ' legal text that fills the left side.
        next_desc_y_pos = y_pos

        '// LEGALESE
        Dim maxlp_o
        Dim print_legal_category As Boolean
        ' Legal text is printed only if some cart row's Category matches g_legalese_category,
        ' ignoring case, or if that setting is "<All>". It is wrapped to 570 pixels so it stays
        ' clear of the totals column.
        If g_legalese.Trim <> "" Then
            print_legal_category = False
            Dim i
            For Each r As Object In Cart.Rows
                If UCase(FN(r("Category"))) = UCase(g_legalese_category) Or g_legalese_category = "<All>" Then
                    print_legal_category = True
                End If
            Next
            If print_legal_category = True Then
                maxlp_o = SPLIT_STRING(e, g_legalese, font_legalese, 570, lt)
                If maxlp_o > 0 Then
                    For i = 0 To maxlp_o
                        e.Graphics.DrawString(lt(i), font_legalese, Brushes.Black, x_pos_upc, y_pos)
                        y_pos = y_pos + font_legalese.Height
                    Next
                End If
            End If
        End If

        'TOTALS
        y_pos = next_desc_y_pos
        ' Each total is right-aligned within 120 pixels by RJUST_STRING and drawn at x 665. The
        ' labels are drawn at x 585.
        e.Graphics.DrawString("Sub Total:", font_forms_labels, Brushes.Black, x_subsum_label - 15, y_pos)
        e.Graphics.DrawString(RJUST_STRING(e, Format(lblSUBTOTAL.Text, "Currency"), font_forms_labels, 120), _
            font_forms_labels, Brushes.Black, x_suball - 15, y_pos)

        y_pos = y_pos + font_totals.Height
        e.Graphics.DrawString("Delivery:", font_forms_labels, Brushes.Black, x_subsum_label - 15, y_pos)
        e.Graphics.DrawString(RJUST_STRING(e, Format(lblSHIPPING.Text, "Currency"), font_forms_labels, 120), _
            font_forms_labels, Brushes.Black, x_suball - 15, y_pos)

        y_pos = y_pos + font_totals.Height
        e.Graphics.DrawString("Discount:", font_forms_labels, Brushes.Black, x_subsum_label - 15, y_pos)
        e.Graphics.DrawString(RJUST_STRING(e, Format(lblDISCOUNT.Text, "Currency"), font_forms_labels, 120), _
            font_forms_labels, Brushes.Black, x_suball - 15, y_pos)

        y_pos = y_pos + font_totals.Height
        e.Graphics.DrawString("Tax:", font_forms_labels, Brushes.Black, x_subsum_label - 15, y_pos)
        e.Graphics.DrawString(RJUST_STRING(e, Format(lblTAX.Text, "Currency"), font_forms_labels, 120), _
            font_forms_labels, Brushes.Black, x_suball - 15, y_pos)

        y_pos = y_pos + font_totals.Height
        e.Graphics.DrawString("Gift Cert:", font_forms_labels, Brushes.Black, x_subsum_label - 15, y_pos)
        e.Graphics.DrawString(RJUST_STRING(e, Format(lblGIFTCERT.Text, "Currency"), font_forms_labels, 120), _
            font_forms_labels, Brushes.Black, x_suball - 15, y_pos)

        y_pos = y_pos + font_totals.Height
        e.Graphics.DrawString("TOTAL:", font_forms_labels, Brushes.Black, x_subsum_label - 15, y_pos)
        e.Graphics.DrawString(RJUST_STRING(e, Format(lblTOTAL.Text, "Currency"), font_forms_labels, 120), _
            font_forms_labels, Brushes.Black, x_suball - 15, y_pos)

        y_pos = y_pos + font_totals.Height
        ' The extra red line is moved 68 pixels further left to make room for its longer label.
        If p_deposit <> 0 Then
            e.Graphics.DrawString("Total After Deposit(s):", font_forms_labels, Brushes.Red, x_subsum_label - 68 - 15, y_pos)
            e.Graphics.DrawString(RJUST_STRING(e, Format(lblTOTAL_DUE.Text, "Currency"), font_forms_labels, 120), _
                font_forms_labels, Brushes.Red, x_suball - 15, y_pos)
        End If

        ' The last page's footer sits at y 1060. Continued pages put theirs at 1005.
        e.Graphics.DrawString("Page " & CStr(p_printcurpage) & " - " & CStr(p_printmaxpage), font_forms_labels, Brushes.Black, 375, 1060)
        e.HasMorePages = False
    End Sub


    ''' <summary>
    ''' Preview is blocked only for an unsaved order that also has a quote number of -1. Any saved
    ''' order or existing quote can be previewed.
    ''' </summary>
    Private Sub mnuPRINTPREV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPRINTPREV.Click
        If CDbl(lblQUOTE_NO.Text) * 1 = -1 And lblORDER_NO.Text = "*NEW*" Then
            MsgBox("Please save the sale order before previewing it.", , "POS Pro Shop")
            Exit Sub
        End If
        ' The preview dialog renders PrintDocument1, so it runs through the same PrintPage handler
        ' as a real print.
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub mnuREP_ENDOFDAY_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuREP_ENDOFDAY.Click

        Dim fs As New frmREPORT
        ' The report key is passed by setting the report form's label before the modal dialog
        ' opens.
        fs.lblREPNAME.Text = "EOD"
        fs.ShowDialog()
    End Sub

    Private Sub txtPAYTYPE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPAYTYPE.SelectedIndexChanged

        ' Any pay type whose text contains "Credit Card" shows the second pay-type box and hides
        ' the card/check number. All other types show the number field. The expiry date stays
        ' hidden in both cases.
        If InStr(txtPAYTYPE.Text, "Credit Card") > 0 Then
            txtPAYTYPE2.Visible = True
            lblcappaynotes.Visible = False
            txtPAY_TYPE_DETAILS.Visible = False
            lblcapEXP_DATE.Visible = False
            txtEXP_DATE.Visible = False
        Else
            txtPAYTYPE2.Visible = False
            lblcappaynotes.Visible = True
            txtPAY_TYPE_DETAILS.Visible = True
            lblcapEXP_DATE.Visible = False
            txtEXP_DATE.Visible = False
        End If
        ' Choosing a donation checks the tax exempt box. Its CheckedChanged handler then reloads
        ' settings and recalculates the totals.
        If InStr(txtPAYTYPE.Text, "Donation") > 0 Then chkTAX_EXEMPT.Checked = True
        If InStr(txtPAYTYPE.Text, "Invoiced") > 0 Then
            chkPaidInFull.Visible = False
        Else
            chkPaidInFull.Visible = False
        End If
        'DEPOSIT'S SEP
        If g_paytype_focus = True Then
            Dim dep_a As Object = False
            Dim r As DataRow
            For Each r In Cart.Rows
                If r("UPC_SCAN") = "DEPOSIT" Then
                    dep_a = True
                End If
            Next
            If dep_a = True And txtPAYTYPE.Text <> "Invoiced" Then
                MsgBox("You cannot change the payment type to anything other than 'Invoiced' because you already have deposits entered.", , "Message")
                txtPAYTYPE.Text = "Invoiced"
                CALC_TOTALS()
                Exit Sub
            End If
            CALC_TOTALS()
        End If
        g_changed = True
    End Sub

    Private Sub mnuSETTINGS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSETTINGS.Click
        ' g_option is cleared first, so an "OK" left over from an earlier dialog cannot trigger a
        ' reload. Settings are reloaded only when the settings form reports "OK".
        g_option = ""
        Dim fs As New frmSETTINGS
        fs.ShowDialog()
        If g_option = "OK" Then
            LOAD_POSSETTINGS()
        End If
    End Sub

    Private Sub chkTAX_EXEMPT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTAX_EXEMPT.CheckedChanged

        ' Checking the box shows the exemption number and reloads settings before recalculating.
        ' Unchecking only hides the number. g_changed then marks the order as modified either way.
        If chkTAX_EXEMPT.Checked = True Then
            txtTAX_EXEMPT_NO.Visible = True
            LOAD_POSSETTINGS()
        Else
            txtTAX_EXEMPT_NO.Visible = False
        End If
        CALC_TOTALS()
        g_changed = True
    End Sub

    Private Sub txtDISCOUNT_RATE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDISCOUNT_RATE.LostFocus
        Try
            ' Val keeps only the leading number in the text. For example, "12.5%" becomes 12.5 and
            ' "abc" becomes 0, so CALC_TOTALS always gets numeric text.
            If Trim(txtDISCOUNT_RATE.Text) = "" Then txtDISCOUNT_RATE.Text = 0
            txtDISCOUNT_RATE.Text = Val(txtDISCOUNT_RATE.Text)
        Catch ex As Exception
            txtDISCOUNT_RATE.Text = 0
        End Try
        CALC_TOTALS()
    End Sub

#End Region

End Class
