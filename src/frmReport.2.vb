Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Math

Partial Public Class frmREPORT
    Inherits System.Windows.Forms.Form

#Region " PRINT EOD - ORDER TOTALS "
    ''' <summary>
    ''' Handles the PrintPage event of pdEOD_ORDERTOTALS and draws the whole sales order totals
    ''' report in a single pass. It first draws the logo and a heading, which reads "End Of Day"
    ''' when the start and end pickers show the same date. It then runs three queries, each limited
    ''' to the picked range unless chkAllDates is checked: order detail lines for cost of goods and
    ''' gift card sales, order headers for per-payment-type counts and amounts, and a summed deposit
    ''' query. The results are added up in local variables, turned into currency text, and drawn row
    ''' by row down the page as ypos grows. The report is always one page.
    ''' </summary>
    Private Sub pdEOD_ORDERTOTALS_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdEOD_ORDERTOTALS.PrintPage
        Dim cptr, chkPTR, ccPTR, gcPTR, invPTR, finPTR, recPTR, mcheck_count As Integer
        Dim cash_amt, check_amt, mcheck_amt, cc_amt, reccc_amt, invoiced_amt, financing_amt, gift_cert_amt, half_cash_cc_amt As Double
        Dim don_cash_amt, don_check_amt, don_cc_amt, donation_total, church_cash_amt, church_check_amt, church_cc_amt, church_total As Double
        Dim cash_check_amt, mail_phone_amt, gc_redeemed, taxes_received, void_amt_total, total_orders, average_sale As Double
        Dim total_cash, total_check, total_cc, cost_of_goods, gift_card_amount, deposit_amount As Double
        Dim sub_total As Double = 0
        Dim tax_exempt_total As Double = 0
        Dim sales_tax_charged As Double = 0
        Dim deposit_total As Double = 0
        Dim sale_total As Double = 0
        Dim rec_count As Double = 0
        Dim total_collected As Double = 0
        Dim invoiced As Double = 0
        Dim subtotal As Double = 0
        Dim deposit As Double = 0
        Dim order_total As Double = 0
        Dim tax_amount As Double = 0
        Dim shipping_amount As Double = 0
        Dim total_tax_amount As Double = 0
        Dim freight_amount, discount_amount, grand_total_received, delivery_amount, deposits_collected As Double
        Dim total_sales, collected_total, collected_church_total, cash_check_received, card_received, total_received, total_money_received As Double
        Dim grand_total_collected, total_sum As Double
        Dim sql, sql_det As Object
        Dim br_reg, br_bold, br_18n, br_20, br_16, br_14, br_12, br_10 As Font
        ' Vertical cursor for drawing; every row advances it by a font height plus a small gap, so
        ' the rows stack in the order the code draws them.
        Dim ypos As Single = 50
        Dim xposLabel As Integer = 75
        ' Declared as Object, so the subtraction at the Count header (xposValue - 20, giving 287)
        ' is late-bound arithmetic under Option Strict Off.
        Dim xposValue As Object = 307
        Dim xposAmt As Integer = 380
        Dim xposQty As Integer = 515

        'PRINT LOGO
        Dim logo_printed As Boolean = False
        ' Any exception raised while loading or drawing the logo is swallowed, and logo_printed
        ' stays False, so the heading moves left to x=225 instead of 300.
        Try
            If g_main_nologo = False Then
                If g_main_logo <> "" Then
                    Dim old_logo As Image = PictureBox1.Image
                    Using loaded_logo As Image = Image.FromFile(g_main_logo)
                        PictureBox1.Image = New Bitmap(loaded_logo)
                    End Using
                    If old_logo IsNot Nothing Then old_logo.Dispose()
                End If
                ' When g_main_logo is empty, no file is loaded and whatever image PictureBox1
                ' already holds is printed.
                Using bm As New Bitmap(PictureBox1.Image)
                    e.Graphics.DrawImage(bm, 75, 20)
                End Using
                logo_printed = True
            Else
                PictureBox1.Visible = False
            End If
        Catch ex As Exception
        End Try
        'FONTS
        br_reg = New Font("Arial", 15, FontStyle.Regular)
        br_bold = New Font("Arial", 16, FontStyle.Bold)
        br_18n = New Font("Arial", 22, FontStyle.Bold)
        br_10 = New Font("Arial", 10, FontStyle.Bold)
        br_12 = New Font("Arial", 12, FontStyle.Regular)
        br_14 = New Font("Arial", 12, FontStyle.Bold)
        br_16 = New Font("Arial", 15, FontStyle.Bold)
        br_20 = New Font("Arial", 15, FontStyle.Bold)

        'HEADING
        If dtSELDATE.Text = dtSELDATEEND.Text Then
            If logo_printed Then
                e.Graphics.DrawString("End Of Day Sales Order Totals", br_16, Brushes.Black, 300, ypos)
                ' The heading is drawn in br_16 but spaced by br_reg's height; both are 15pt
                ' Arial, one bold and one regular.
                ypos += br_reg.Height
            Else
                e.Graphics.DrawString("End Of Day Sales Order Totals", br_16, Brushes.Black, 225, ypos)
                ypos += br_reg.Height
            End If
        Else
            If logo_printed Then
                e.Graphics.DrawString("Sales Order Totals", br_16, Brushes.Black, 300, ypos)
                ypos += br_reg.Height
            Else
                e.Graphics.DrawString("Sales Order Totals", br_16, Brushes.Black, 225, ypos)
                ypos += br_reg.Height
            End If
        End If
        e.Graphics.DrawString("", br_reg, Brushes.Black, xposLabel, ypos)
        ypos += br_reg.Height
        e.Graphics.DrawString("Pro Shop Name: " & g_main_company_name, br_16, Brushes.Black, xposLabel, ypos)
        ypos += br_reg.Height
        e.Graphics.DrawString("Pro Shop Owner: " & g_main_company_owner, br_16, Brushes.Black, xposLabel, ypos)
        ypos += br_reg.Height
        ypos += br_reg.Height
        ' With chkAllDates checked the heading says ALL, and the queries below drop their date
        ' filters to match.
        If chkAllDates.Checked = True Then
            e.Graphics.DrawString("Date Range: ALL ", br_16, Brushes.Black, xposLabel, ypos)
        Else
            e.Graphics.DrawString("Date Range: " + dtSELDATE.Text + " - " + dtSELDATEEND.Text, br_16, Brushes.Black, xposLabel, ypos)
        End If
        e.Graphics.DrawString("", br_reg, Brushes.Black, xposLabel, ypos)

        ypos += br_reg.Height + 1
        ypos += br_reg.Height + 1
        'TOTALS
        e.Graphics.DrawString("Sales Order Totals", br_16, Brushes.Black, xposLabel, ypos)
        ypos += br_reg.Height + 2
        e.Graphics.DrawString("Payment Type", br_16, Brushes.Black, xposLabel, ypos)
        e.Graphics.DrawString("Count", br_16, Brushes.Black, xposValue - 20, ypos)
        e.Graphics.DrawString("        Amount", br_16, Brushes.Black, xposAmt, ypos)

        ' The picker text is parsed here even when all dates are selected, so it must still hold a
        ' valid date or CDate fails.
        Dim strdateS As String = Format(CDate(dtSELDATE.Text), "M/dd/yyyy")
        ' The end bound is the end date plus one day and is used with "<". This half-open range
        ' takes in orders stamped at any time on the end day, e.g. an end date of the 5th gives
        ' "ORDER_DATE < the 6th".
        Dim strdateE As String = Format(DateAdd(DateInterval.Day, 1, CDate(dtSELDATEEND.Text)), "M/dd/yyyy")
        ' The yyMMdd strings are compared as text against order_no_stamp below. Fixed-width,
        ' year-first text sorts in date order, so the string range matches the date range.
        Dim ostrdateS As String = Format(CDate(dtSELDATE.Text), "yyMMdd")
        Dim ostrdateE As String = Format(DateAdd(DateInterval.Day, 1, CDate(dtSELDATEEND.Text)), "yyMMdd")

        Dim grand_total_text As String
        Dim grand_total_collected_text As String
        Dim total_sum_text As String
        Dim gift_card_amount_text As String
        Dim cash_total_text As String
        Dim check_total_text As String
        Dim cash_check_total_text As String
        Dim cost_of_goods_text As String
        Dim don_cash_text, don_check_text, don_cc_text, donation_total_text As String
        Dim church_cash_text, church_check_text, church_cc_text, church_total_text As String
        Dim mcheck_total_text As String
        Dim mail_phone_total_text As String
        Dim cc_total_text As String
        Dim reccc_total_text As String
        Dim half_cash_cc_text As String
        Dim invoiced_text As String
        Dim financing_total_text As String
        Dim tax_exempt_text As String
        Dim delivery_total_text As String
        Dim void_amt_total_text As String
        Dim total_orders_text As String
        Dim total_cash_text, total_check_text, total_cc_text As String
        Dim subtotal_text As String
        Dim freight_text As String
        Dim discount_amount_text As String
        Dim tax_collected_text As Object
        Dim gift_certs_text As String
        Dim deposit_amount_text As String
        Dim deposits_collected_text As String
        Dim total_sales_text As String
        Dim average_sale_text As String
        Dim collected_total_text As String
        Dim cash_check_received_text As String
        Dim card_received_text As String
        Dim total_received_text As String
        Dim total_money_received_text As String
        Dim collected_church_total_text As String

        grand_total_collected_text = Format(grand_total_collected, "$#,###,##0.00")
        total_sum_text = Format(total_sum, "$#,###,##0.00")

        '*********** SALES COLLECTED PART *********
        total_orders = 0
        gc_redeemed = 0
        tax_exempt_total = 0
        delivery_amount = 0
        deposit_amount = 0
        ' Joins headers to their detail lines so each line's order status is known; one row is
        ' returned per detail line.
        sql_det = "SELECT O.ORDER_NO, O.PAY_TYPE, O.ORDER_STATUS, OD.UPC_SCAN, OD.COST, OD.QTY, OD.TOTAL_PRICE " & _
        "FROM POS_ORDERS O,POS_ORDERS_DETAIL OD " & _
        "WHERE O.ORDER_NO=OD.ORDER_NO"
        If chkAllDates.Checked <> True Then
            ' The # delimiters mark date literals in the query text; the same half-open range as
            ' the header query is applied.
            sql_det = sql_det & " AND O.ORDER_DATE >= #" & strdateS & "# AND O.ORDER_DATE < #" & strdateE & "#"
        End If
        Debug.WriteLine(sql_det)
        SQL_DATATABLE(dtdet, sql_det, usedb, "")
        cost_of_goods = 0
        ' Walks the detail rows read into dtdet. Cost and gift card sales come from line items,
        ' not from header totals.
        For Each dr In dtdet.Rows
            If FN(dr("ORDER_STATUS")) <> "V" Then 'not voided
                ' Each line costs its unit COST times its QTY, skipping lines of voided orders.
                cost_of_goods = cost_of_goods + CDbl(dr("COST")) * CDbl(dr("QTY"))
                ' A line counts as a gift card sale only when its UPC_SCAN is exactly "GIFTCARD";
                ' its TOTAL_PRICE goes into the "Total Gift Cards Bought" figure.
                If dr("UPC_SCAN") = "GIFTCARD" Then
                    gift_card_amount += CDbl(dr("TOTAL_PRICE"))
                End If
            End If
        Next

        ' ORDER_NO>0 keeps only positive order numbers; the date filter is appended after it with
        ' AND.
        sql = "SELECT * FROM POS_ORDERS WHERE ORDER_NO>0 "
        If chkAllDates.Checked <> True Then
            sql = sql & " AND ORDER_DATE >= #" & strdateS & "# AND ORDER_DATE < #" & strdateE & "#"
        End If
        SQL_DATATABLE(dt, sql, usedb, "")
        For Each dr In dt.Rows
            ' Every order not marked V counts toward total_orders and all header sums, whatever
            ' its payment type. Voided orders only feed void_amt_total.
            If FN(dr("ORDER_STATUS")) <> "V" Then 'not voided
                total_orders += 1
                subtotal = subtotal + dr("SUBTOTAL")
                freight_amount = freight_amount + dr("SHIPPING")
                discount_amount = discount_amount + dr("DISCOUNT")
                taxes_received = taxes_received + dr("TAX")
                gc_redeemed = gc_redeemed + dr("GIFT_CERT_AMT")
                ' This running sum of TOTAL is overwritten after the loop, where the grand total
                ' is rebuilt from its parts.
                grand_total_received = grand_total_received + dr("TOTAL")
                If FN(dr("TAX_EXEMPT")) = "Y" Then
                    tax_exempt_total = tax_exempt_total + dr("TOTAL")
                End If
                ' Sums the same SHIPPING column as freight_amount, so "Delivery Total" and
                ' "Shipping" always print the same figure.
                delivery_amount = delivery_amount + dr("SHIPPING")

                ' Sorts each order's TOTAL into one amount bucket by exact PAY_TYPE text. A type
                ' not listed here still adds to the totals above but lands in no bucket.
                Select Case dr("PAY_TYPE")
                    Case "Cash"
                        cash_amt += dr("TOTAL")
                    Case "Check"
                        check_amt += dr("TOTAL")
                    Case "MailOrder-Check"
                        mcheck_amt += dr("TOTAL")
                    Case "Credit Card"
                        cc_amt += dr("TOTAL")
                    Case "Phone Order Credit Card"
                        reccc_amt += dr("TOTAL")
                    Case "Invoiced"
                        invoiced_amt += dr("TOTAL")
                    Case "Financing"
                        financing_amt += dr("TOTAL")
                    Case "Gift Certificate"
                        gift_cert_amt += dr("TOTAL")
                    Case "1/2 Cash - 1/2 Credit Card"
                        half_cash_cc_amt += dr("TOTAL")
                    Case "Donation-Cash"
                        don_cash_amt += dr("TOTAL")
                    Case "Donation-Check"
                        don_check_amt += dr("TOTAL")
                    Case "Donation-Credit Card"
                        don_cc_amt += dr("TOTAL")
                    Case "Church-Cash"
                        church_cash_amt += dr("TOTAL")
                    Case "Church-Check"
                        church_check_amt += dr("TOTAL")
                    Case "Church-Credit Card"
                        church_cc_amt += dr("TOTAL")
                End Select

                ' Counts orders per payment type. The half-cash, donation and church cases are
                ' empty, so those orders raise total_orders but get no per-type count.
                Select Case dr("PAY_TYPE")
                    Case "Cash"
                        cptr += 1
                    Case "Check"
                        chkPTR += 1
                    Case "MailOrder-Check"
                        mcheck_count += 1
                    Case "Credit Card"
                        ccPTR += 1
                    Case "Phone Order Credit Card"
                        recPTR += 1
                    Case "Invoiced"
                        invPTR += 1
                    Case "Financing"
                        finPTR += 1
                    Case "Gift Certificate"
                        gcPTR += 1
                    Case "1/2 Cash - 1/2 Credit Card"
                    Case "Donation-Cash"
                    Case "Donation-Check"
                    Case "Donation-Credit Card"
                    Case "Church-Cash"
                    Case "Church-Check"
                    Case "Church-Credit Card"
                End Select
            Else
                ' Only the TOTAL of a voided order is kept; its subtotal, tax and shipping stay
                ' out of every other figure.
                void_amt_total += dr("TOTAL")
            End If
        Next

        ' Combined totals by tender: donation and church amounts are folded into cash, check and
        ' card, and mail-order checks and phone-order cards join check and card.
        total_cash = cash_amt + don_cash_amt + church_cash_amt
        total_check = check_amt + don_check_amt + church_check_amt + mcheck_amt
        total_cc = cc_amt + don_cc_amt + church_cc_amt + reccc_amt
        donation_total = don_cash_amt + don_check_amt + don_cc_amt
        church_total = church_cash_amt + church_check_amt + church_cc_amt
        cash_check_amt = cash_amt + check_amt
        mail_phone_amt = mcheck_amt + reccc_amt
        cash_total_text = Format(cash_amt, "$#,###,##0.00")
        check_total_text = Format(check_amt, "$#,###,##0.00")
        cash_check_total_text = Format(cash_check_amt, "$#,###,##0.00")
        cost_of_goods_text = Format(cost_of_goods, "$#,###,##0.00")
        don_cash_text = Format(don_cash_amt, "$#,###,##0.00")
        don_check_text = Format(don_check_amt, "$#,###,##0.00")
        don_cc_text = Format(don_cc_amt, "$#,###,##0.00")
        donation_total_text = Format(donation_total, "$#,###,##0.00")
        church_cash_text = Format(church_cash_amt, "$#,###,##0.00")
        church_check_text = Format(church_check_amt, "$#,###,##0.00")
        church_cc_text = Format(church_cc_amt, "$#,###,##0.00")
        church_total_text = Format(church_total, "$#,###,##0.00")
        mcheck_total_text = Format(mcheck_amt, "$#,###,##0.00")
        mail_phone_total_text = Format(mail_phone_amt, "$#,###,##0.00")
        cc_total_text = Format(cc_amt, "$#,###,##0.00")
        reccc_total_text = Format(reccc_amt, "$#,###,##0.00")
        half_cash_cc_text = Format(half_cash_cc_amt, "$#,###,##0.00")
        invoiced_text = Format(invoiced_amt, "$#,###,##0.00")
        financing_total_text = Format(financing_amt, "$#,###,##0.00")
        tax_exempt_text = Format(tax_exempt_total, "$#,###,##0.00")
        delivery_total_text = Format(delivery_amount, "$#,###,##0.00")
        ' Format with a single-section pattern puts a minus sign in front of negative values, so a
        ' negative sum prints as, for example, -$12.00.
        void_amt_total_text = Format(void_amt_total, "$##,###,##0.00")
        total_orders_text = Format(total_orders, "##,###,##0")
        total_cash_text = Format(total_cash, "$##,###,##0.00")
        total_check_text = Format(total_check, "$##,###,##0.00")
        total_cc_text = Format(total_cc, "$##,###,##0.00")
        subtotal_text = Format(subtotal, "$#,###,##0.00")
        freight_text = Format(freight_amount, "$#,###,##0.00")
        ' The discount is negated so it prints as a deduction; a discount sum of 5 prints as
        ' -$5.00.
        discount_amount_text = Format(discount_amount * -1, "$#,###,##0.00")
        tax_collected_text = Format(taxes_received, "$##,###,##0.00")
        ' Gift certificates redeemed are negated the same way, since they reduce what the customer
        ' paid.
        gift_certs_text = Format(gc_redeemed * -1, "$#,###,##0.00")

        ' Rebuilds the order grand total from its components, replacing the loop's sum of TOTAL.
        ' For example, subtotal 100 + shipping 10 − discount 5 + tax 7.25 − gift certificates 20 =
        ' 92.25.
        grand_total_received = subtotal + freight_amount - discount_amount + taxes_received - gc_redeemed
        grand_total_text = Format(grand_total_received, "$#,###,##0.00")
        gift_card_amount_text = Format(gift_card_amount, "$#,###,##0.00")
        deposit_amount_text = Format(deposit_amount, "$#,###,##0.00")
        ' total_sales leaves out the gift certificate, half-cash/half-card and church buckets,
        ' though those orders are still counted in total_orders.
        total_sales = cash_amt + check_amt + cc_amt + donation_total + mcheck_amt + reccc_amt + invoiced_amt + financing_amt

        'DEPOSITS COLLECTED
        sql = "select SUM(b.total_price) as sum_tp from pos_orders a, pos_orders_detail b "
        ' Deposits are detail lines with UPC_SCAN 'DEPOSIT' on orders that are not voided. A null
        ' status is tested explicitly, because a comparison with NULL alone would drop those
        ' orders.
        sql &= "where a.order_no>0 and a.order_no=b.order_no AND B.UPC_SCAN='DEPOSIT' AND (a.order_status is null or a.order_status<>'V') "
        If chkAllDates.Checked <> True Then
            ' Filters on the detail line's order_no_stamp text with the yyMMdd bounds, not on the
            ' header's ORDER_DATE.
            sql &= "and (b.order_no_stamp >= '" & ostrdateS & "' AND b.order_no_stamp < '" & ostrdateE & "') "
        End If
        LOG_SQL(sql)
        Debug.WriteLine("#1:" & sql)
        SQL_DATATABLE(dt, sql, usedb, "")
        ' SUM with no matching rows returns a single row holding NULL, so that case becomes 0; the
        ' aggregate always yields exactly one row, so Rows(0) exists.
        If IsDBNull(dt.Rows(0)("sum_tp")) Then
            deposits_collected = 0
        Else
            ' Abs makes the figure positive however deposits are signed; a stored sum of -150
            ' prints as 150.
            deposits_collected = Math.Abs(dt.Rows(0)("sum_tp"))
        End If
        deposits_collected_text = FormatCurrency(deposits_collected, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

        ' collected_total and collected_church_total are built here; the drawing below prints
        ' neither.
        collected_total = cash_amt + check_amt + cc_amt + half_cash_cc_amt
        collected_church_total = collected_total + church_total
        ' Guards the division when no non-voided orders exist. Otherwise, e.g., total_sales 500
        ' over 4 orders gives an average of 125.
        If total_orders = 0 Then
            average_sale = 0
        Else
            average_sale = total_sales / total_orders
        End If
        total_sales_text = Format(total_sales, "$#,###,##0.00")
        average_sale_text = Format(average_sale, "$#,###,##0.00")
        collected_total_text = Format(collected_total, "$#,###,##0.00")
        ' Cash and check money received includes donation cash and check and mail-order checks,
        ' but not church amounts.
        cash_check_received = cash_amt + check_amt + don_cash_amt + don_check_amt + mcheck_amt
        cash_check_received_text = Format(cash_check_received, "$#,###,##0.00")
        ' The half-cash/half-card bucket is counted here in full as card money, not split between
        ' cash and card.
        card_received = cc_amt + reccc_amt + half_cash_cc_amt + don_cc_amt
        card_received_text = Format(card_received, "$#,###,##0.00")
        total_received = cash_check_received + card_received
        total_received_text = Format(total_received, "$#,###,##0.00")
        ' Money received is the tendered total plus deposits, e.g. 1,000 received + 150 deposits =
        ' 1,150.
        total_money_received = total_received + deposits_collected
        total_money_received_text = FormatCurrency(total_money_received, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        collected_church_total_text = Format(collected_church_total, "$#,###,##0.00")

        ypos += br_reg.Height + 2
        e.Graphics.DrawString("   Cash: ", br_reg, Brushes.Black, xposLabel, ypos)
        ' The Integer count is passed where a string is expected; Option Strict Off converts it
        ' implicitly.
        e.Graphics.DrawString(cptr, br_reg, Brushes.Black, xposValue, ypos)
        ' Every amount goes through RJUST_STRING with width 140 before being drawn at xposAmt, so
        ' the amount column lines up the same way on every row.
        e.Graphics.DrawString(RJUST_STRING(e, cash_total_text, br_reg, 140), br_reg, Brushes.Black, xposAmt, ypos)
        ypos += br_reg.Height + 1
        e.Graphics.DrawString("   Check: ", br_reg, Brushes.Black, xposLabel, ypos)
        e.Graphics.DrawString(chkPTR, br_reg, Brushes.Black, xposValue, ypos)
        e.Graphics.DrawString(RJUST_STRING(e, check_total_text, br_reg, 140), br_reg, Brushes.Black, xposAmt, ypos)
        ypos += br_reg.Height + 1
        e.Graphics.DrawString("   Credit Card: ", br_reg, Brushes.Black, xposLabel, ypos)
        e.Graphics.DrawString(ccPTR, br_reg, Brushes.Black, xposValue, ypos)
        e.Graphics.DrawString(RJUST_STRING(e, cc_total_text, br_reg, 140), br_reg, Brushes.Black, xposAmt, ypos)
        ypos += br_reg.Height + 1
        e.Graphics.DrawString("   Invoiced Total: ", br_reg, Brushes.Black, xposLabel, ypos)
        e.Graphics.DrawString(invPTR, br_reg, Brushes.Black, xposValue, ypos)
        e.Graphics.DrawString(RJUST_STRING(e, invoiced_text, br_reg, 140), br_reg, Brushes.Black, xposAmt, ypos)
        ypos += br_reg.Height + 1
        e.Graphics.DrawString("   Financing Total: ", br_reg, Brushes.Black, xposLabel, ypos)
        e.Graphics.DrawString(finPTR, br_reg, Brushes.Black, xposValue, ypos)
        e.Graphics.DrawString(RJUST_STRING(e, financing_total_text, br_reg, 140), br_reg, Brushes.Black, xposAmt, ypos)
        ypos += br_reg.Height + 5
        e.Graphics.DrawString("Grand Total: ", br_16, Brushes.Black, xposLabel, ypos)
        ' This "Grand Total" prints total_received, which counts cash, check and card money only.
        ' The invoiced and financing amounts listed just above are not part of it.
        e.Graphics.DrawString(RJUST_STRING(e, total_received_text, br_reg, 140), br_16, Brushes.Black, xposAmt, ypos)

        ypos += br_reg.Height + 1
        ypos += br_reg.Height + 1
        e.Graphics.DrawString("Sales Order Totals: ", br_16, Brushes.Black, xposLabel, ypos)
        ypos += br_reg.Height + 1
        e.Graphics.DrawString("    Sub-Total: ", br_reg, Brushes.Black, xposLabel, ypos)
        e.Graphics.DrawString(RJUST_STRING(e, subtotal_text, br_reg, 140), br_reg, Brushes.Black, xposAmt, ypos)
        ypos += br_reg.Height + 1
        e.Graphics.DrawString("    Shipping: ", br_reg, Brushes.Black, xposLabel, ypos)
        e.Graphics.DrawString(RJUST_STRING(e, freight_text, br_reg, 140), br_reg, Brushes.Black, xposAmt, ypos)
        ypos += br_reg.Height + 1
        e.Graphics.DrawString("    Discount: ", br_reg, Brushes.Black, xposLabel, ypos)
        e.Graphics.DrawString(RJUST_STRING(e, discount_amount_text, br_reg, 140), br_reg, Brushes.Black, xposAmt, ypos)
        ypos += br_reg.Height + 1
        e.Graphics.DrawString("    Tax Collected: ", br_reg, Brushes.Black, xposLabel, ypos)
        e.Graphics.DrawString(RJUST_STRING(e, tax_collected_text, br_reg, 140), br_reg, Brushes.Black, xposAmt, ypos)
        ypos += br_reg.Height + 1
        e.Graphics.DrawString("    Gift Cert. Used: ", br_reg, Brushes.Black, xposLabel, ypos)
        e.Graphics.DrawString(RJUST_STRING(e, gift_certs_text, br_reg, 140), br_reg, Brushes.Black, xposAmt, ypos)
        ypos += br_reg.Height + 5
        e.Graphics.DrawString("Grand Total: ", br_16, Brushes.Black, xposLabel, ypos)
        ' The second "Grand Total" is the rebuilt order total from its components, so it can
        ' differ from the first one, which counts money by tender.
        e.Graphics.DrawString(RJUST_STRING(e, grand_total_text, br_reg, 140), br_16, Brushes.Black, xposAmt, ypos)

        '******************************************************************'
        '*  SALES DEPOSITS COLLECTED ***************************************'
        '******************************************************************'
        ypos += br_reg.Height + 1
        ypos += br_reg.Height + 1
        e.Graphics.DrawString("Sales Deposits Collected: ", br_16, Brushes.Black, xposLabel, ypos)
        e.Graphics.DrawString(RJUST_STRING(e, deposits_collected_text, br_reg, 140), br_16, Brushes.Black, xposAmt, ypos)
        ypos += br_reg.Height + 1
        e.Graphics.DrawString("Total Money Received: ", br_16, Brushes.Black, xposLabel, ypos)
        e.Graphics.DrawString(RJUST_STRING(e, total_money_received_text, br_reg, 140), br_16, Brushes.Black, xposAmt, ypos)
        ' Advances by br_16's height here; the rows just above were spaced by br_reg's height.
        ypos += br_16.Height + 1
        ypos += br_reg.Height + 1

        e.Graphics.DrawString("Voided Sales Orders: ", br_16, Brushes.Black, xposLabel, ypos)
        e.Graphics.DrawString(RJUST_STRING(e, void_amt_total_text, br_reg, 140), br_16, Brushes.Black, xposAmt, ypos)
        ypos += br_reg.Height + 1
        e.Graphics.DrawString("Total Gift Cards Bought: ", br_16, Brushes.Black, xposLabel, ypos)
        e.Graphics.DrawString(RJUST_STRING(e, gift_card_amount_text, br_reg, 140), br_16, Brushes.Black, xposAmt, ypos)
        ypos += br_reg.Height + 1
        e.Graphics.DrawString("Cost of Goods: ", br_16, Brushes.Black, xposLabel, ypos)
        e.Graphics.DrawString(RJUST_STRING(e, cost_of_goods_text, br_reg, 140), br_16, Brushes.Black, xposAmt, ypos)
        ypos += br_reg.Height + 1
        e.Graphics.DrawString("Delivery Total: ", br_16, Brushes.Black, xposLabel, ypos)
        e.Graphics.DrawString(RJUST_STRING(e, delivery_total_text, br_reg, 140), br_16, Brushes.Black, xposAmt, ypos)
        ypos += br_reg.Height + 1
        e.Graphics.DrawString("Tax Exempt Sales Total:", br_16, Brushes.Black, xposLabel, ypos)
        e.Graphics.DrawString(RJUST_STRING(e, tax_exempt_text, br_reg, 140), br_16, Brushes.Black, xposAmt, ypos)

        ypos += br_reg.Height + 1
        ypos += br_reg.Height + 1
        e.Graphics.DrawString("Total # of Sale Orders: ", br_16, Brushes.Black, xposLabel, ypos)
        ' The count is drawn 100 pixels left of the amount column, then "=" and the average, so
        ' the line reads as "N = $X Average Sale".
        e.Graphics.DrawString(RJUST_STRING(e, total_orders_text, br_reg, 140), br_16, Brushes.Black, xposAmt - 100, ypos)
        e.Graphics.DrawString("=", br_16, Brushes.Black, xposAmt + 50, ypos)
        e.Graphics.DrawString(average_sale_text + " Average Sale", br_16, Brushes.Black, xposAmt + 75, ypos)

        ' No further page is requested, so anything drawn below the printable area is not
        ' continued.
        e.HasMorePages = False
        br_reg.Dispose() : br_bold.Dispose() : br_18n.Dispose() : br_10.Dispose()
        br_12.Dispose() : br_14.Dispose() : br_16.Dispose() : br_20.Dispose()
    End Sub
#End Region

End Class
