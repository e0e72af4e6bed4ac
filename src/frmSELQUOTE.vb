''' <summary>
''' Lets the user find a saved quote or invoice and hand its number back through the shared
''' g_quote_no and g_option values. load_orders builds one query from the date range or customer
''' choice and the open/converted radio buttons, fills dt, sums the money columns into the footer
''' labels and binds dt's default view to the grid. Selection by Enter, double-click, a cell click
''' or the button reads QUOTE_NO from the grid's current row, sets g_option to "OK" and closes.
''' Printing runs BeginPrint once, then PrintPage once per page, with cnt carrying the next row to
''' print between pages.
''' </summary>
Public Class frmSELQUOTE
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Holds the rows of the last load; the grid shows its DefaultView, and the report walks its
    ''' Rows in query order.
    ''' </summary>
    Dim dt As New DataTable
    Dim dtcust As New DataTable
    ''' <summary>
    ''' A single row variable reused by sel_customer, the totals loop and the report, so none of
    ''' them may rely on it keeping a value between calls.
    ''' </summary>
    Dim dr As DataRow
    ''' <summary>
    ''' Index of the next row for the report to print; PrintPage advances it at each page break so
    ''' the next call resumes there.
    ''' </summary>
    Dim cnt As Long
    Dim cntmax As Long
    Dim p_pagenum As Long
    Dim p_printcartpos As Long
    Dim p_printcurpage As Long
    Dim p_printmaxpage As Long
    ''' <summary>
    ''' Stays False until the first Activated load, so the status radio buttons' CheckedChanged
    ''' handlers don't query while the form is still opening.
    ''' </summary>
    Dim beginform As Boolean
    ''' <summary>
    ''' Set on every mouse-down in the grid; True when that press hit a column header, so sorting
    ''' clicks are not taken as picking a row.
    ''' </summary>
    Dim colheadclick As Boolean

#End Region

    ''' <summary>
    ''' Defaults the range to the last 20 days through today and presets the result to cancel, so
    ''' closing the form any other way reports no quote chosen.
    ''' </summary>
    Private Sub frmSELQUOTE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DateTimePicker1.Text = DateAdd(DateInterval.Day, -20, Now)
        DateTimePicker2.Text = DateAdd(DateInterval.Day, 0, Now)
        g_quote_no = -1
        g_option = "CANCEL"
        beginform = False
    End Sub
    ''' <summary>
    ''' Activated fires again whenever focus returns, such as after the customer dialog closes; the
    ''' flag limits the automatic load to the first activation.
    ''' </summary>
    Private Sub frmSELQUOTE_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If beginform = True Then Exit Sub
        beginform = True
        load_orders()
    End Sub
    ''' <summary>
    ''' Opens the customer picker modally and reads its choice from the shared g_customer_id; only a
    ''' positive id is kept, stored in the hidden lblCUSTOMER_ID that load_orders reads for the
    ''' customer filter.
    ''' </summary>
    Private Sub sel_customer()
        Dim frm2 As New frmSELCUST
        frm2.lbldown.Text = CStr(10)
        frm2.ShowDialog()
        Dim s As String
        If g_customer_id > 0 Then
            lblCUSTOMER_ID.Text = CStr(g_customer_id)
            s = "SELECT * FROM POS_CUSTOMERS WHERE CUSTOMER_ID=" & lblCUSTOMER_ID.Text
            ' A result of 1 is the only case in which the name label is filled; with any other
            ' result the label keeps the text cmdGO cleared it to.
            If SQL_DATATABLE(dtcust, s, usedb, "") = 1 Then
                Dim FirstName As String
                Dim LastName As String
                dr = dtcust.Rows(0)
                FirstName = FN(dr("CUST_FIRSTNAME"))
                LastName = FN(dr("CUST_LASTNAME"))
                lblCUSTOMER_NAME.Text = LastName & ", " & FirstName
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid and footer totals from a fresh query; it is run on first activation, by
    ''' the date and customer buttons, and whenever a status radio button becomes checked.
    ''' </summary>
    Private Sub load_orders()
        Dim sdate As Date
        Dim edate As Date
        Dim sql As String
        Dim subt As Double
        Dim ship As Double
        Dim disc As Double
        Dim tax As Double
        Dim gift As Double
        Dim total As Double
        subt = 0
        ship = 0
        tax = 0
        disc = 0
        gift = 0
        total = 0
        ' Lets pending paint and input messages run before the query blocks the UI thread.
        System.Windows.Forms.Application.DoEvents()
        sdate = DateAdd(DateInterval.Day, 0, DateTimePicker1.Value)
        ' The end bound is one day past the second picker and compared with <, so quotes from any
        ' time on the last day are included: a range ending on day D keeps every ORDER_DATE before
        ' the start of D+1.
        edate = DateAdd(DateInterval.Day, 1, DateTimePicker2.Value)
        If demoversion Then
            sql = "SELECT TOP 10 A.QUOTE_NO, A.ORDER_DATE, A.CUSTOMER_ID, A.CUST_LASTNAME, A.CUST_FIRSTNAME, "
        Else
            sql = "SELECT A.QUOTE_NO, A.ORDER_DATE, A.CUSTOMER_ID, A.CUST_LASTNAME, A.CUST_FIRSTNAME, "
        End If
        sql = sql & "A.PAY_TYPE, A.AFFILIATE_NAME, A.SUBTOTAL, A.SHIPPING, A.DISCOUNT, A.TAX, A.GIFT_CERT_AMT,A.TOTAL "
        sql = sql & "FROM POS_QUOTE A WHERE A.QUOTE_NO>0  "
        If optDATERANGE.Checked = True Then
            If chkAllDates.Checked = False Then
                ' Dates go in as literals between # delimiters, written month/day/year, the order
                ' the database reads them in under any regional date format.
                sql = sql & " AND A.ORDER_DATE >=#" & Format(sdate, "MM\/dd\/yyyy") & "#"
                sql = sql & " AND A.ORDER_DATE <#" & Format(edate, "MM\/dd\/yyyy") & "#"
            End If
        End If
        If optCUSTOMER.Checked = True Then
            ' With no customer chosen the hidden label still holds its initial "-1", so this
            ' filter matches no CUSTOMER_ID of -1 unless such rows exist.
            sql = sql & " AND A.CUSTOMER_ID =" & CStr(CLng(lblCUSTOMER_ID.Text)) & " "
        End If
        ' Open means QUOTE_STATUS is NULL or anything but 'C'; the NULL test is needed because a
        ' NULL status fails the <> comparison. "Both" adds no status clause.
        If optOpenInvoces.Checked Then
            sql = sql & " AND (A.QUOTE_STATUS IS NULL OR A.QUOTE_STATUS<>'C') "

        End If
        If optConvOnly.Checked Then
            sql = sql & " AND (A.QUOTE_STATUS='C') "
        End If
        ' Rows with status 'D' are left out under every option.
        sql = sql & " AND (A.QUOTE_STATUS IS NULL OR A.QUOTE_STATUS<>'D') ORDER BY QUOTE_NO"
        Debug.WriteLine(sql)

        ' On a -1 result the method returns before the totals, grid style or labels are touched,
        ' so they keep the previous load's values.
        If SQL_DATATABLE(dt, sql, usedb, "") = -1 Then Exit Sub
        For Each dr In dt.Rows
            ' Each sum has its own Try so a value that can't be added, such as DBNull, is skipped
            ' for that field alone: a row with SUBTOTAL 10 and an empty TAX still adds 10 to subt.
            Try
                subt = subt + dr("SUBTOTAL")
            Catch ex As Exception
            End Try
            Try
                ship = ship + dr("SHIPPING")
            Catch ex As Exception
            End Try
            Try
                disc = disc + dr("DISCOUNT")
            Catch ex As Exception
            End Try
            Try
                tax = tax + dr("TAX")
            Catch ex As Exception
            End Try
            Try
                gift = gift + dr("GIFT_CERT_AMT")
            Catch ex As Exception
            End Try
            Try
                total = total + dr("TOTAL")
            Catch ex As Exception
            End Try

        Next
        Dim TabStyle As New DataGridTableStyle
        Dim ts1 As New DataGridTextBoxColumn
        Dim ts2 As New DataGridTextBoxColumn
        Dim ts3 As New DataGridTextBoxColumn
        Dim ts4 As New DataGridTextBoxColumn
        Dim ts5 As New DataGridTextBoxColumn
        Dim ts6 As New DataGridTextBoxColumn
        Dim ts7 As New DataGridTextBoxColumn
        Dim ts8 As New DataGridTextBoxColumn
        Dim ts9 As New DataGridTextBoxColumn
        Dim ts10 As New DataGridTextBoxColumn
        Dim ts11 As New DataGridTextBoxColumn
        Dim ts12 As New DataGridTextBoxColumn
        Dim tbox As DataGridTextBox


        ' Each column style maps a grid column to a dt column by name; columns not listed here are
        ' not shown, so CUSTOMER_ID is loaded but hidden.
        TabStyle.MappingName = ""
        TabStyle.RowHeadersVisible = True
        TabStyle.RowHeaderWidth = 20


        ts1.MappingName = "QUOTE_NO"
        ts1.HeaderText = "Inv #"
        ts1.Width = 55
        tbox = ts1.TextBox
        ' A click into a cell's edit box selects that quote immediately, the same as a
        ' double-click; every column's box gets this handler.
        AddHandler tbox.Click, AddressOf datagrid_mydoubleclick
        TabStyle.GridColumnStyles.Add(ts1)


        ts2.MappingName = "ORDER_DATE"
        ts2.HeaderText = "Date Quoted"
        ts2.Width = 100
        tbox = ts2.TextBox
        AddHandler tbox.Click, AddressOf datagrid_mydoubleclick
        TabStyle.GridColumnStyles.Add(ts2)


        ts3.MappingName = "CUST_LASTNAME"
        ts3.HeaderText = "Last Name"
        ts3.Width = 80
        tbox = ts3.TextBox
        AddHandler tbox.Click, AddressOf datagrid_mydoubleclick
        TabStyle.GridColumnStyles.Add(ts3)


        ts4.MappingName = "CUST_FIRSTNAME"
        ts4.HeaderText = "First Name"
        ts4.Width = 80
        tbox = ts4.TextBox
        AddHandler tbox.Click, AddressOf datagrid_mydoubleclick
        TabStyle.GridColumnStyles.Add(ts4)

        ts5.MappingName = "PAY_TYPE"
        ts5.HeaderText = "Pay Type"
        ts5.Width = 75
        tbox = ts5.TextBox
        AddHandler tbox.Click, AddressOf datagrid_mydoubleclick
        TabStyle.GridColumnStyles.Add(ts5)

        ts6.MappingName = "AFFILIATE_NAME"
        ts6.HeaderText = "Salesperson/User"
        ts6.Width = 100
        tbox = ts6.TextBox
        AddHandler tbox.Click, AddressOf datagrid_mydoubleclick
        TabStyle.GridColumnStyles.Add(ts6)

        ts7.MappingName = "SUBTOTAL"
        ts7.HeaderText = "Sub Total."
        ts7.Width = 60
        ts7.Alignment = HorizontalAlignment.Right
        ts7.Format = "$###,###,##0.00"
        tbox = ts7.TextBox
        AddHandler tbox.Click, AddressOf datagrid_mydoubleclick
        TabStyle.GridColumnStyles.Add(ts7)

        ts8.MappingName = "SHIPPING"
        ts8.HeaderText = "Shipping."
        ts8.Width = 60
        ts8.Alignment = HorizontalAlignment.Right
        ts8.Format = "$###,###,##0.00"
        tbox = ts8.TextBox
        AddHandler tbox.Click, AddressOf datagrid_mydoubleclick
        TabStyle.GridColumnStyles.Add(ts8)

        ts9.MappingName = "DISCOUNT"
        ts9.HeaderText = "Discount."
        ts9.Width = 60
        ts9.Alignment = HorizontalAlignment.Right
        ts9.Format = "$###,###,##0.00"
        tbox = ts9.TextBox
        AddHandler tbox.Click, AddressOf datagrid_mydoubleclick
        TabStyle.GridColumnStyles.Add(ts9)

        ts10.MappingName = "TAX"
        ts10.HeaderText = "Tax."
        ts10.Width = 60
        ts10.Alignment = HorizontalAlignment.Right
        ts10.Format = "$###,###,##0.00"
        tbox = ts10.TextBox
        AddHandler tbox.Click, AddressOf datagrid_mydoubleclick
        TabStyle.GridColumnStyles.Add(ts10)

        ts11.MappingName = "GIFT_CERT_AMT"
        ts11.HeaderText = "Gift Amt."
        ts11.Width = 60
        ts11.Alignment = HorizontalAlignment.Right
        ts11.Format = "$###,###,##0.00"
        tbox = ts11.TextBox
        AddHandler tbox.Click, AddressOf datagrid_mydoubleclick
        TabStyle.GridColumnStyles.Add(ts11)

        ts12.MappingName = "TOTAL"
        ts12.HeaderText = "Total."
        ts12.Width = 85
        ts12.Alignment = HorizontalAlignment.Right
        ts12.Format = "$###,###,##0.00"
        tbox = ts12.TextBox
        AddHandler tbox.Click, AddressOf datagrid_mydoubleclick
        TabStyle.GridColumnStyles.Add(ts12)

        ' Without the append row, CurrentRowIndex always points at a real quote when a selection
        ' is read.
        dt.DefaultView.AllowNew = False

        ' Clearing first makes each reload replace the style instead of adding another to the
        ' collection.
        DataGrid1.TableStyles.Clear()
        DataGrid1.TableStyles.Add(TabStyle)

        ' Binding the DefaultView means header-click sorting reorders the view, and select_quote
        ' indexes that same view, so the chosen row matches what is on screen.
        DataGrid1.DataSource = dt.DefaultView
        lblSUBTOTAL.Text = Format(subt, "$###,###,##0.00")
        lblSHIPPING.Text = Format(ship, "$###,###,##0.00")
        lblDISCOUNT.Text = Format(disc, "$###,###,##0.00")
        lblTAX.Text = Format(tax, "$###,###,##0.00")
        lblTOTAL.Text = Format(total, "$###,###,##0.00")


    End Sub
    ''' <summary>
    ''' colheadclick comes from the latest mouse-down, so a click that began on a column header
    ''' never selects.
    ''' </summary>
    Private Sub datagrid_mydoubleclick(ByVal sender As Object, ByVal e As System.EventArgs)
        If colheadclick = True Then Exit Sub
        select_quote()
    End Sub
    ''' <summary>
    ''' Handles keys before the focused control sees them; returning True keeps Escape and Enter
    ''' from reaching the grid, which would otherwise move the current row on Enter.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim key As Long
        Try
            ' WParam carries the key code of the message; it is compared against the Keys values
            ' directly, with no modifier bits.
            key = msg.WParam.ToInt32
            If key = Keys.Escape Then
                g_option = "CANCEL"
                Me.Close()
                Return True '<eat it
            End If
            If key = Keys.Enter Then
                select_quote()
                Return True '<eat it
            End If
        Catch ex As Exception
        End Try
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub cmdCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCANCEL.Click
        g_option = "CANCEL"
        Me.Close()
    End Sub

    ''' <summary>
    ''' Switches to customer mode and reloads only when the picker leaves a positive g_customer_id.
    ''' </summary>
    Private Sub cmdGO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGO.Click
        optCUSTOMER.Checked = True
        lblCUSTOMER_NAME.Text = ""
        sel_customer()
        If g_customer_id <= 0 Then Exit Sub
        load_orders()
    End Sub
    ''' <summary>
    ''' Reads QUOTE_NO from the view row at the grid's current index; on an empty grid the lookup
    ''' throws, the Catch swallows it and the form stays open with the cancel result still set.
    ''' </summary>
    Private Sub select_quote()

        Dim mytable As DataView

        mytable = DataGrid1.DataSource
        Try
            g_quote_no = mytable.Item(DataGrid1.CurrentRowIndex).Item("QUOTE_NO")
            g_option = "OK"
            Me.Close()
        Catch ex As Exception
        End Try

    End Sub
    Private Sub cmdSELECTORDER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSELECTORDER.Click
        select_quote()
    End Sub

    ''' <summary>
    ''' The printer picked in the dialog is copied onto pdORDERS, whose Print call raises BeginPrint
    ''' once and then PrintPage until HasMorePages is left False.
    ''' </summary>
    Private Sub cmdPRINT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPRINT.Click
        Dim pname As String
        pname = ""
        PrintDialog1.Document = pdORDERS
        Dim result As DialogResult = PrintDialog1.ShowDialog()
        If result = DialogResult.OK Then
            pname = PrintDialog1.PrinterSettings.PrinterName
            pdORDERS.PrinterSettings.PrinterName = pname
            pdORDERS.Print()
        End If
    End Sub

    ''' <summary>
    ''' Draws one report page: title, filter line, column headings, rows from cnt onward until the
    ''' page fills, then either a page break or, on the last page, the totals line.
    ''' </summary>
    Private Sub pdORDERS_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdORDERS.PrintPage
        Dim rpfont As New System.Drawing.Font("Arial Narrow", 14, FontStyle.Regular)
        Dim rpbold As New System.Drawing.Font("Arial Narrow", 14, FontStyle.Bold)
        Dim rpbig As New System.Drawing.Font("Arial", 22, FontStyle.Underline)
        Dim rpsm As New System.Drawing.Font("Arial Narrow", 10, FontStyle.Bold)
        Dim rpschar As New System.Drawing.Font("Arial Narrow", 12, FontStyle.Regular)
        Dim rpschar2 As New System.Drawing.Font("Arial Narrow", 12, FontStyle.Underline)
        Dim rpschar3 As New System.Drawing.Font("Arial Narrow", 14, FontStyle.Bold)

        Dim ypos As Long
        Dim xpos As Long
        Dim xord As Long
        Dim xdate As Long
        Dim xname As Long
        Dim xpay As Long
        Dim xsub As Long
        Dim xdisc As Long
        Dim xtax As Long
        Dim xgift As Long
        Dim xtotal As Long
        Dim spay, ssubtot, sdisc, stax, sgift, stot As String
        Dim custname As String

        ' Positions are in the page's default units of hundredths of an inch, starting 0.3 inch
        ' from the top-left corner.
        ypos = 30
        xpos = 30


        e.Graphics.DrawString("Sales/Orders Report", rpbig, Brushes.Black, xpos, ypos) '<--print
        ypos = ypos + rpbig.Height
        If optDATERANGE.Checked = True Then
            e.Graphics.DrawString("Date Range: " & DateTimePicker1.Text & " - " & DateTimePicker2.Text, rpfont, Brushes.Black, xpos, ypos) '<--print
            ypos = ypos + rpbold.Height
        End If
        If optCUSTOMER.Checked = True Then
            e.Graphics.DrawString("Customer Name: " & lblCUSTOMER_NAME.Text, rpfont, Brushes.Black, xpos, ypos) '<--print
            ypos = ypos + rpbold.Height
        End If
        ypos = ypos + rpbold.Height
        ' Column x values chain from 30: date 90, name 160, pay 275; the subtotal is placed from
        ' the name column, 160 + 305 = 465, then discount 545, tax 615, gift 695 and total 800.
        xord = 30
        xdate = xord + 60
        xname = xdate + 70
        xpay = xname + 115
        xsub = xname + 305
        xdisc = xsub + 80
        xtax = xdisc + 70
        xgift = xtax + 80
        xtotal = xgift + 105

        e.Graphics.DrawString("Order #", rpschar2, Brushes.Black, xord, ypos) '<--print
        e.Graphics.DrawString("Date", rpschar2, Brushes.Black, xdate, ypos) '<--print
        e.Graphics.DrawString("Name", rpschar2, Brushes.Black, xname, ypos) '<--print
        e.Graphics.DrawString("PayType", rpschar2, Brushes.Black, xpay, ypos) '<--print
        ' For the amount columns the x passed to DrawString is RJ's result for that text and font,
        ' not the column value itself.
        e.Graphics.DrawString("SubTotal", rpschar2, Brushes.Black, RJ(e, "SubTotal", rpschar2, xsub), ypos) '<--print
        e.Graphics.DrawString("Discount", rpschar2, Brushes.Black, RJ(e, "Discount", rpschar2, xdisc), ypos) '<--print
        e.Graphics.DrawString("Tax", rpschar2, Brushes.Black, RJ(e, "Tax", rpschar2, xtax), ypos) '<--print
        e.Graphics.DrawString("GiftCert", rpschar2, Brushes.Black, RJ(e, "GiftCert", rpschar2, xgift), ypos) '<--print
        e.Graphics.DrawString("Total", rpschar2, Brushes.Black, RJ(e, "Total", rpschar2, xtotal), ypos) '<--print
        ypos = ypos + rpschar2.Height
        ' If the previous page broke on the last row, cnt equals cntmax, so this page prints only
        ' the headings and the totals line.
        If cnt <= cntmax - 1 Then
            For i As Long = cnt To cntmax - 1


                ' Rows come from dt in query order, not in any order the grid has been sorted
                ' into.
                dr = dt.Rows(i)

                e.Graphics.DrawString(dr("QUOTE_NO"), rpschar, Brushes.Black, xord, ypos) '<--print
                e.Graphics.DrawString(Format(dr("ORDER_DATE"), "MM/dd/yy"), rpschar, Brushes.Black, xdate, ypos) '<--print
                custname = FN(dr("CUST_LASTNAME")) & ", " & FN(dr("CUST_FIRSTNAME"))
                e.Graphics.DrawString(VSL(e, rpschar, custname, 150), rpschar, Brushes.Black, xname, ypos) '<--print
                spay = FN(dr("PAY_TYPE"))
                e.Graphics.DrawString(VSL(e, rpschar, spay, 145), rpschar, Brushes.Black, xpay, ypos) '<--print
                ssubtot = Format(VN2(dr("SUBTOTAL")), "$###,###,##0.00")
                sdisc = Format(VN2(dr("DISCOUNT")), "$###,###,##0.00")
                stax = Format(VN2(dr("TAX")), "$###,###,##0.00")
                sgift = Format(VN2(dr("GIFT_CERT_AMT")), "$###,###,##0.00")
                stot = Format(VN2(dr("TOTAL")), "$###,###,##0.00")
                e.Graphics.DrawString(ssubtot, rpschar, Brushes.Black, RJ(e, ssubtot, rpschar, xsub), ypos) '<--print
                e.Graphics.DrawString(sdisc, rpschar, Brushes.Black, RJ(e, sdisc, rpschar, xdisc), ypos) '<--print
                e.Graphics.DrawString(stax, rpschar, Brushes.Black, RJ(e, stax, rpschar, xtax), ypos) '<--print
                e.Graphics.DrawString(sgift, rpschar, Brushes.Black, RJ(e, sgift, rpschar, xgift), ypos) '<--print
                e.Graphics.DrawString(stot, rpschar, Brushes.Black, RJ(e, stot, rpschar, xtotal), ypos) '<--print


                ypos = ypos + rpschar.Height

                ' The check follows each row, so a page holds rows until one ends below 9.5
                ' inches; cnt then records where the next PrintPage call starts and the page
                ' number is drawn near the bottom.
                If ypos > 950 Then
                    e.HasMorePages = True
                    cnt = i + 1
                    e.Graphics.DrawString("Page " & CStr(p_printcurpage), rpschar, Brushes.Black, 375, 1010)
                    p_printcurpage = p_printcurpage + 1
                    rpfont.Dispose() : rpbold.Dispose() : rpbig.Dispose() : rpsm.Dispose() : rpschar.Dispose() : rpschar2.Dispose() : rpschar3.Dispose()
                    Exit Sub
                End If

            Next
        End If
        ypos = ypos + rpschar.Height

        e.Graphics.DrawString("TOTALS --------------------------------------------->", rpschar3, Brushes.Black, xord, ypos)
        ' The totals line is rebuilt from the footer labels' formatted text, so it shows the
        ' figures of the last load_orders run.
        ssubtot = Format(VN2(lblSUBTOTAL.Text), "$###,###,##0.00")
        sdisc = Format(VN2(lblDISCOUNT.Text), "$###,###,##0.00")
        stax = Format(VN2(lblTAX.Text), "$###,###,##0.00")
        stot = Format(VN2(lblTOTAL.Text), "$###,###,##0.00")
        e.Graphics.DrawString(ssubtot, rpschar3, Brushes.Black, RJ(e, ssubtot, rpschar3, xsub), ypos) '<--print
        e.Graphics.DrawString(sdisc, rpschar3, Brushes.Black, RJ(e, sdisc, rpschar3, xdisc), ypos) '<--print
        e.Graphics.DrawString(stax, rpschar3, Brushes.Black, RJ(e, stax, rpschar3, xtax), ypos) '<--print
        e.Graphics.DrawString(stot, rpschar3, Brushes.Black, RJ(e, stot, rpschar3, xtotal), ypos) '<--print
        e.Graphics.DrawString("Page " & CStr(p_printcurpage), rpschar, Brushes.Black, 375, 1010)


        e.HasMorePages = False
        rpfont.Dispose() : rpbold.Dispose() : rpbig.Dispose() : rpsm.Dispose() : rpschar.Dispose() : rpschar2.Dispose() : rpschar3.Dispose()

    End Sub

    ''' <summary>
    ''' Resets the page cursor before each print job so a second print starts again at row 0 and
    ''' page 1; cntmax is fixed here, using the row count at that moment.
    ''' </summary>
    Private Sub pdORDERS_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles pdORDERS.BeginPrint
        cnt = 0
        cntmax = dt.Rows.Count
        p_printcurpage = 1
        p_printmaxpage = 1
        p_printcartpos = 0
    End Sub

    ''' <summary>
    ''' Same selection as select_quote, with the column-header check applied, so a double-click on a
    ''' header sorts without closing.
    ''' </summary>
    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick
        Dim mytable As DataView
        Try
            If colheadclick = True Then Exit Sub
            mytable = DataGrid1.DataSource
            g_quote_no = mytable.Item(DataGrid1.CurrentRowIndex).Item("QUOTE_NO")
            g_option = "OK"
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each status handler acts only for the button becoming checked; the button being unchecked
    ''' also raises CheckedChanged, and reloading on both would query twice.
    ''' </summary>
    Private Sub optOpenInvoces_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOpenInvoces.CheckedChanged
        If beginform = False Then Exit Sub
        If optOpenInvoces.Checked = False Then Exit Sub
        load_orders()
    End Sub

    Private Sub optConvOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optConvOnly.CheckedChanged
        If beginform = False Then Exit Sub
        If optConvOnly.Checked = False Then Exit Sub
        load_orders()
    End Sub

    Private Sub optOpenConv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOpenConv.CheckedChanged
        If beginform = False Then Exit Sub
        If optOpenConv.Checked = False Then Exit Sub
        load_orders()
    End Sub

    ''' <summary>
    ''' Forces date mode and reloads; the "All" box and the pickers take effect only through this or
    ''' another reload.
    ''' </summary>
    Private Sub cmdSelDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelDate.Click
        optDATERANGE.Checked = True
        load_orders()
    End Sub

    ''' <summary>
    ''' Only enables or disables the pickers; load_orders itself ignores their values while the box
    ''' is checked.
    ''' </summary>
    Private Sub chkAllDates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllDates.CheckedChanged
        If chkAllDates.Checked = True Then
            DateTimePicker1.Enabled = False
            DateTimePicker2.Enabled = False
        Else
            DateTimePicker1.Enabled = True
            DateTimePicker2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Hit-testing on mouse-down runs before the Click and DoubleClick handlers of the same press,
    ''' so they see this flag already updated.
    ''' </summary>
    Private Sub DataGrid1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseDown
        Dim hti As DataGrid.HitTestInfo = DataGrid1.HitTest(e.X, e.Y)
        colheadclick = False
        If hti.Type = DataGrid.HitTestType.ColumnHeader Then colheadclick = True
    End Sub

End Class
