Imports System.IO

Public Class frmSELORDER

    ''' <summary>
    ''' Stays empty; load_orders binds the grid to it while dt is refilled, so the grid never shows
    ''' a half-loaded table.
    ''' </summary>
    Dim dtblank As New DataTable
    ''' <summary>
    ''' Shared result table reused by every query here: the user list at load, the customer lookup
    ''' and the order list. After load_orders it holds the orders that the grid, pdORDERS_PrintPage
    ''' and cmdEXPORT_Click all read.
    ''' </summary>
    Dim dt As New DataTable
    Dim dtdet As New DataTable
    ''' <summary>
    ''' Row cursor shared by load_orders and pdORDERS_PrintPage; neither relies on its value between
    ''' calls.
    ''' </summary>
    Dim dr As DataRow
    ''' <summary>
    ''' Print paging state: cnt is the next dt row to print and cntmax the row count.
    ''' pdORDERS_BeginPrint resets both, and each PrintPage call advances cnt.
    ''' </summary>
    Dim cnt, cntmax As Long
    Dim p_pagenum As Long
    Dim p_printcartpos As Long
    ''' <summary>
    ''' Page number printed at the foot of each page. It starts at 1 in pdORDERS_BeginPrint and goes
    ''' up by one for each page break.
    ''' </summary>
    Dim p_printcurpage As Long
    Dim p_printmaxpage As Long
    ''' <summary>
    ''' Stays False through frmSELORDER_Load so the change handlers ignore the control values set
    ''' there. The first Activated event sets it to True.
    ''' </summary>
    Dim beginform As Boolean
    ''' <summary>
    ''' Set by DataGrid1_MouseDown when the press lands on a column header, so a click that sorts a
    ''' column does not also select an order and close the form.
    ''' </summary>
    Dim colheadclick As Boolean
    ''' <summary>
    ''' Order number to highlight after a load, copied from g_order_no when the form opens.
    ''' </summary>
    Dim loc_order_no As Long

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sub frmSELORDER_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        beginform = False
        ' The export, preview and print controls start hidden. They are shown only when the letter
        ' R appears anywhere in g_accesspriv.
        If InStr(g_accesspriv, "R") > 0 Then
            lblEXPORT.Visible = True
            lblPREVIEW.Visible = True
            lblPRINT.Visible = True
            cmdEXPORT.Visible = True
            cmdPreview.Visible = True
            cmdPRINT.Visible = True
        End If

        ' Fills cboUSERID with active users. This also overwrites dt, which load_orders replaces
        ' with the order list later on.
        Call LOAD_COMBOBOX(dt, "SELECT * FROM POS_USERS WHERE (IsDeleted IS NULL OR IsDeleted<>'Y') ORDER BY USERID", "UserId", cboUSERID, "<All Users>", False)
        cboUSERID.SelectedIndex = 0

        cboPayType.Items.Clear()
        cboPayType.Items.Add("<All Pay Types>")
        cboPayType.Items.Add("Cash")
        cboPayType.Items.Add("Check")
        cboPayType.Items.Add("Credit Card")
        cboPayType.Items.Add("Invoiced")
        cboPayType.Items.Add("Gift Certificate")
        cboPayType.Items.Add("Financing")
        cboPayType.SelectedIndex = 0

        ' Restores the selection from the last time the form was open, using the g_sel_* globals.
        ' Each restore has its own Try, so a value the control rejects, such as an unparsable
        ' date, is skipped without stopping the rest. beginform is still False here, so these
        ' assignments trigger no reloads.
        If g_sel_option <> "" Then
            Try
                If g_sel_option = "DATERANGE" Then optDATERANGE.Checked = True
                If g_sel_option = "ORDERNO" Then optORDERNO.Checked = True
                If g_sel_option = "CUSTOMER" Then optCUSTOMER.Checked = True
            Catch Ex As Exception

            End Try
        End If
        Try
            ' A saved order number of "0" is not restored, so the box keeps its "0" default and
            ' txtORDER_NO_TextChanged does not treat it as a typed number.
            If g_sel_orderno <> "" And Trim(g_sel_orderno) <> "0" Then txtORDER_NO.Text = g_sel_orderno
        Catch Ex As Exception

        End Try
        Try
            If g_sel_startdate <> "" Then DateTimePicker1.Text = g_sel_startdate
        Catch Ex As Exception

        End Try
        Try
            If g_sel_enddate <> "" Then DateTimePicker2.Text = g_sel_enddate
        Catch Ex As Exception

        End Try
        Try
            Me.chkAllDates.Checked = g_sel_alldate
        Catch Ex As Exception

        End Try
        ' The pickers are enabled to match the restored checkbox here, because
        ' chkAllDates_CheckedChanged returns early while beginform is False.
        If chkAllDates.Checked = True Then
            DateTimePicker1.Enabled = False
            DateTimePicker2.Enabled = False
        Else
            DateTimePicker1.Enabled = True
            DateTimePicker2.Enabled = True
        End If
        Try
            If g_sel_user <> "" Then cboUSERID.Text = g_sel_user
        Catch Ex As Exception

        End Try
        Try
            If g_sel_paytype <> "" Then cboPayType.Text = g_sel_paytype
        Catch Ex As Exception

        End Try
        Try
            If g_sel_customerid <> "" Then lblCUSTOMER_ID.Text = g_sel_customerid
        Catch Ex As Exception

        End Try
        Try
            If g_sel_customername <> "" Then lblCUSTOMER_NAME.Text = g_sel_customername
        Catch Ex As Exception

        End Try
        loc_order_no = g_order_no
        ' Loads the list once here. frmSELORDER_Activated loads it again on the first activation,
        ' after beginform turns True.
        Call load_orders(False)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Builds the order query from the chosen mode (date range, order number or customer) and the
    ''' clerk and pay-type filters. It binds the result to DataGrid1, sums the non-void orders into
    ''' the total labels, and reselects loc_order_no. With p_flag True it first opens the customer
    ''' picker.
    ''' </summary>
    Private Sub load_orders(ByVal p_flag As Boolean)
        Dim fromdate, todate As Date
        Dim total_cnt As Long
        Dim subtot, ship, disc, tax, giftc, total, total_due As Double
        Dim sql As String
        subtot = 0
        ship = 0
        disc = 0
        tax = 0
        giftc = 0
        total = 0
        total_due = 0
        total_cnt = 0

        ' Once demoversion is set, nothing in this form clears it. It caps the query at the first
        ' ten rows and blocks print, preview and export.
        If demoversion_key <> "QWERTY" Then demoversion = True

        ' Customer picking happens only when p_flag is True, which only cmdGO_Click passes.
        ' g_customer_id decides the result: above 0 loads that customer's name and saves it to the
        ' globals, -1 clears the selection, and any other value leaves the current customer in
        ' place.
        If p_flag = True Then
            If optCUSTOMER.Checked Then
                Dim frm As New frmSELCUST
                frm.lbldown.Text = 10
                frm.ShowDialog()
                If g_customer_id > 0 Then
                    lblCUSTOMER_ID.Text = CStr(g_customer_id)
                    sql = "SELECT * FROM POS_CUSTOMERS WHERE CUSTOMER_ID=" & lblCUSTOMER_ID.Text
                    Dim cust_firstname, cust_lastname As String
                    If SQL_DATATABLE(dt, sql, usedb, "") = 1 Then
                        dr = dt.Rows(0)
                        cust_firstname = FN(dr("CUST_FIRSTNAME"))
                        cust_lastname = FN(dr("CUST_LASTNAME"))
                        Me.lblCUSTOMER_NAME.Text = cust_lastname & ", " & cust_firstname
                        g_sel_customerid = lblCUSTOMER_ID.Text
                        g_sel_customername = lblCUSTOMER_NAME.Text
                    End If
                Else
                    If g_customer_id = -1 Then lblCUSTOMER_ID.Text = -1 : lblCUSTOMER_NAME.Text = ""
                End If
            End If
        End If

        fromdate = DateTimePicker1.Text
        ' The end date is moved one day forward and compared with "<", so the whole last day is
        ' included. For example, an end of 3/5 becomes < 3/6, which still matches an order at 3/5
        ' 14:30.
        todate = DateAdd(DateInterval.Day, 1, CDate(DateTimePicker2.Text))
        If demoversion = True Then
            sql = "SELECT TOP 10 A.ORDER_NO, A.ORDER_DATE, A.ORDER_STATUS," & _
            "B.CUSTOMER_ID, B.CUST_LASTNAME, B.CUST_FIRSTNAME, "
        Else
            sql = "SELECT A.ORDER_NO, A.ORDER_DATE, A.ORDER_STATUS, " & _
            "B.CUSTOMER_ID, B.CUST_LASTNAME, B.CUST_FIRSTNAME, "
        End If
        sql = sql & "A.PAY_TYPE, A.AFFILIATE_ID, A.AFFILIATE_NAME, A.SUBTOTAL, A.SHIPPING, A.DISCOUNT, " & _
            "A.TAX, A.GIFT_CERT_AMT, A.TOTAL, A.PAID_IN_FULL, A.TOTAL_DUE " & _
             "FROM POS_ORDERS A, POS_CUSTOMERS B WHERE " & _
             "A.CUSTOMER_ID=B.CUSTOMER_ID AND A.ORDER_NO > 0 "
        If optDATERANGE.Checked Then
            ' With All checked, date-range mode adds no date condition and lists every order.
            If chkAllDates.Checked = False Then
                sql = sql & " AND A.ORDER_DATE >=#" & Format(fromdate, "MM\/dd\/yyyy") & "#"
                sql = sql & " AND A.ORDER_DATE <#" & Format(todate, "MM\/dd\/yyyy") & "#"
            End If
        End If
        If optORDERNO.Checked Then
            ' The order-number and customer filters turn the control text into a Long before
            ' adding it to the SQL, so only a number can reach the query text.
            sql = sql & " AND A.ORDER_NO =" & CLng(Val(Me.txtORDER_NO.Text)) & " "
        End If
        If optCUSTOMER.Checked Then
            sql = sql & " AND A.CUSTOMER_ID =" & CLng(Me.lblCUSTOMER_ID.Text) & " "
        End If

        ' Index 0 is the "<All Users>" entry passed to LOAD_COMBOBOX and adds no filter. Any other
        ' user is matched on AFFILIATE_ID, with embedded single quotes doubled.
        If cboUSERID.SelectedIndex > 0 Then sql = sql & " AND A.AFFILIATE_ID='" & Replace(cboUSERID.Text, "'", "''") & "'"
        ' Index 0 is "<All Pay Types>" and adds no filter. Any other entry is matched on PAY_TYPE
        ' exactly as the list shows it.
        If cboPayType.SelectedIndex > 0 Then
            Select Case cboPayType.Text
                Case "Invoiced - Open"
                    sql = sql & " AND (A.PAY_TYPE='Invoiced' AND A.PAID_IN_FULL='N')"
                Case Else
                    sql = sql & " AND A.PAY_TYPE='" & Replace(cboPayType.Text, "'", "''") & "'"
            End Select
        End If
        sql = sql & " ORDER BY ORDER_NO"
        LOG_SQL(sql)

        ' The grid is pointed at the empty, read-only dtblank while the query runs, so it is not
        ' bound to dt while SQL_DATATABLE refills it.
        dtblank.DefaultView.AllowNew = False
        dtblank.DefaultView.AllowDelete = False
        dtblank.DefaultView.AllowEdit = False
        DataGrid1.DataSource = dtblank.DefaultView

        total_cnt = 0
        Dim loc_row_incr As Long = 0
        Dim loc_row_chk = -1
        If SQL_DATATABLE(dt, sql, usedb, "") > 0 Then
            For Each dr In dt.Rows
                ' Rows with ORDER_STATUS "V" are left out of the count and the totals. Their
                ' PAY_TYPE is overwritten in dt so the grid marks them as void, but they still
                ' appear in the list.
                If FN(dr("ORDER_STATUS")) <> "V" Then
                    total_cnt = total_cnt + 1
                    ' Each sum has its own Try, so a null or non-numeric field skips only that
                    ' column for that row and the other totals still add up.
                    Try : subtot = subtot + dr("SUBTOTAL") : Catch Ex As Exception : End Try
                    Try : ship = ship + dr("SHIPPING") : Catch Ex As Exception : End Try
                    Try : disc = disc + dr("DISCOUNT") : Catch Ex As Exception : End Try
                    Try : tax = tax + dr("TAX") : Catch Ex As Exception : End Try
                    Try : giftc = giftc + dr("GIFT_CERT_AMT") : Catch Ex As Exception : End Try
                    Try : total = total + dr("TOTAL") : Catch Ex As Exception : End Try
                    Try : total_due = total_due + dr("TOTAL_DUE") : Catch Ex As Exception : End Try
                Else
                    dr("PAY_TYPE") = "** VOID **"
                End If
                ' loc_row_incr counts every row, void rows included, so it matches the row's
                ' position in the grid, which uses the query's ORDER BY order.
                If loc_order_no = dr("ORDER_NO") Then loc_row_chk = loc_row_incr
                loc_row_incr = loc_row_incr + 1
            Next
        End If

        Dim ts As New DataGridTableStyle
        ts.MappingName = ""
        ts.RowHeadersVisible = True
        ts.RowHeaderWidth = 20

        Dim datagridcol0 As New DataGridTextBoxColumn
        Dim textbox0 As DataGridTextBox
        datagridcol0.MappingName = "ORDER_NO"
        datagridcol0.HeaderText = "Order #"
        datagridcol0.Width = 45
        textbox0 = datagridcol0.TextBox
        ' Every column hooks a single Click on its cell edit box to datagrid_mydoubleclick. One
        ' click inside a cell therefore selects that order and closes the form.
        AddHandler textbox0.Click, AddressOf datagrid_mydoubleclick
        ts.GridColumnStyles.Add(datagridcol0)

        Dim datagridcol1 As New DataGridTextBoxColumn
        Dim textbox1 As DataGridTextBox
        datagridcol1.MappingName = "ORDER_DATE"
        datagridcol1.HeaderText = "Date"
        datagridcol1.Width = 70
        datagridcol1.Format = "d"
        textbox1 = datagridcol1.TextBox
        AddHandler textbox1.Click, AddressOf datagrid_mydoubleclick
        ts.GridColumnStyles.Add(datagridcol1)
        Dim datagridcol2 As New DataGridTextBoxColumn
        Dim textbox2 As DataGridTextBox
        datagridcol2.MappingName = "CUST_LASTNAME"
        datagridcol2.HeaderText = "Last Name"
        datagridcol2.Width = 90
        textbox2 = datagridcol2.TextBox
        AddHandler textbox2.Click, AddressOf datagrid_mydoubleclick
        ts.GridColumnStyles.Add(datagridcol2)
        Dim datagridcol3 As New DataGridTextBoxColumn
        Dim textbox3 As DataGridTextBox
        datagridcol3.MappingName = "CUST_FIRSTNAME"
        datagridcol3.HeaderText = "First Name"
        datagridcol3.Width = 90
        textbox3 = datagridcol3.TextBox
        AddHandler textbox3.Click, AddressOf datagrid_mydoubleclick
        ts.GridColumnStyles.Add(datagridcol3)
        Dim datagridcol4 As New DataGridTextBoxColumn
        Dim textbox4 As DataGridTextBox
        datagridcol4.MappingName = "PAY_TYPE"
        datagridcol4.HeaderText = "Pay Type"
        datagridcol4.Width = 75
        textbox4 = datagridcol4.TextBox
        AddHandler textbox4.Click, AddressOf datagrid_mydoubleclick
        ts.GridColumnStyles.Add(datagridcol4)

        Dim datagridcol5 As New DataGridTextBoxColumn
        Dim textbox5 As DataGridTextBox
        datagridcol5.MappingName = "SUBTOTAL"
        datagridcol5.HeaderText = "Sub Total."
        datagridcol5.Width = 85
        datagridcol5.Alignment = HorizontalAlignment.Right
        ' This currency format puts in thousands separators and two decimals, so 1234.5 shows as
        ' $1,234.50.
        datagridcol5.Format = "$###,###,##0.00"
        textbox5 = datagridcol5.TextBox
        AddHandler textbox5.Click, AddressOf datagrid_mydoubleclick
        ts.GridColumnStyles.Add(datagridcol5)

        Dim datagridcol19 As New DataGridTextBoxColumn
        Dim textbox19 As DataGridTextBox
        datagridcol19.MappingName = "SHIPPING"
        datagridcol19.HeaderText = "Shipping."
        datagridcol19.Width = 85
        datagridcol19.Alignment = HorizontalAlignment.Right
        datagridcol19.Format = "$###,###,##0.00"
        textbox19 = datagridcol19.TextBox
        AddHandler textbox19.Click, AddressOf datagrid_mydoubleclick
        ts.GridColumnStyles.Add(datagridcol19)

        Dim datagridcol20 As New DataGridTextBoxColumn
        Dim textbox20 As DataGridTextBox
        datagridcol20.MappingName = "DISCOUNT"
        datagridcol20.HeaderText = "Discount."
        datagridcol20.Width = 85
        datagridcol20.Alignment = HorizontalAlignment.Right
        datagridcol20.Format = "$###,###,##0.00"
        textbox20 = datagridcol20.TextBox
        AddHandler textbox20.Click, AddressOf datagrid_mydoubleclick
        ts.GridColumnStyles.Add(datagridcol20)

        Dim datagridcol6 As New DataGridTextBoxColumn
        Dim textbox6 As DataGridTextBox
        datagridcol6.MappingName = "TAX"
        datagridcol6.HeaderText = "Tax."
        datagridcol6.Width = 85
        datagridcol6.Alignment = HorizontalAlignment.Right
        datagridcol6.Format = "$###,###,##0.00"
        textbox6 = datagridcol6.TextBox
        AddHandler textbox6.Click, AddressOf datagrid_mydoubleclick
        ts.GridColumnStyles.Add(datagridcol6)

        Dim datagridcol7 As New DataGridTextBoxColumn
        Dim textbox7 As DataGridTextBox
        datagridcol7.MappingName = "TOTAL"
        datagridcol7.HeaderText = "Sale Total ."
        datagridcol7.Width = 85
        datagridcol7.Alignment = HorizontalAlignment.Right
        datagridcol7.Format = "$###,###,##0.00"
        textbox7 = datagridcol7.TextBox
        AddHandler textbox7.Click, AddressOf datagrid_mydoubleclick
        ts.GridColumnStyles.Add(datagridcol7)

        Dim datagridcol8 As New DataGridTextBoxColumn
        Dim textbox8 As DataGridTextBox
        datagridcol8.MappingName = "TOTAL_DUE"
        datagridcol8.HeaderText = "Balance ."
        datagridcol8.Width = 85
        datagridcol8.Alignment = HorizontalAlignment.Right
        datagridcol8.Format = "$###,###,##0.00"
        ' A null TOTAL_DUE shows as $0.00 rather than blank. Only the balance column sets this.
        datagridcol8.NullText = "$0.00"
        textbox8 = datagridcol8.TextBox
        AddHandler textbox8.Click, AddressOf datagrid_mydoubleclick
        ts.GridColumnStyles.Add(datagridcol8)

        ' With AllowNew off, the grid has no blank new-row line at the bottom, so CurrentRowIndex
        ' always points at a real order.
        dt.DefaultView.AllowNew = False
        DataGrid1.TableStyles.Clear()
        DataGrid1.TableStyles.Add(ts)
        DataGrid1.DataSource = dt.DefaultView

        ' These labels hold the totals as text. pdORDERS_PrintPage reads them back through VN2 for
        ' its totals line, so what these labels say is what the report prints.
        lblSUBTOTAL.Text = Format(subtot, "$###,###,##0.00")
        lblSHIPPING.Text = Format(ship, "$###,###,##0.00")
        lblDISCOUNT.Text = Format(disc, "$###,###,##0.00")
        lblTAX.Text = Format(tax, "$###,###,##0.00")
        lblTOTAL.Text = Format(total, "$###,###,##0.00")
        lblTOTAL_DUE.Text = Format(total_due, "$###,###,##0.00")
        lblcount.Text = "Count: " & total_cnt
        Try
            ' Any error while selecting the row is ignored, so a failed selection leaves the list
            ' loaded with nothing highlighted.
            If loc_row_chk >= 0 Then
                DataGrid1.Select(loc_row_chk)
                DataGrid1.CurrentRowIndex = loc_row_chk
            End If
        Catch Ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Hands the current row's order number back through g_order_no and sets g_option to "OK"
    ''' before closing. CurrentRowIndex is an index into the bound DataView, so it follows any
    ''' column sort the user applied. If there are no rows, the exception is swallowed and the form
    ''' stays open.
    ''' </summary>
    Private Sub select_order()
        Try
            Dim dv As DataView = DataGrid1.DataSource
            g_order_no = dv.Item(DataGrid1.CurrentRowIndex)("ORDER_NO")
            g_option = "OK"
            Me.Close()
        Catch Ex As Exception

        End Try
    End Sub

    Private Sub datagrid_mydoubleclick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A click that DataGrid1_MouseDown marked as a header click does nothing, so sorting a
        ' column does not select an order.
        If colheadclick = True Then
        Else
            Call select_order()
        End If
    End Sub

    ''' <summary>
    ''' Catches Escape (27) and Enter (13) before any control sees them: Escape cancels and closes,
    ''' Enter selects the current row. Returning True marks the key as handled. While the grid has
    ''' the focus and no rows, every other key is dropped; otherwise they go to the base class.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim m As Long
        Try
            m = msg.WParam.ToInt32()
            If m = 27 Then
                g_option = "CANCEL"
                Me.Close()
                Return True
            End If
            If m = 13 Then
                Call select_order()
                Return True
            End If
            ' On no rows Mono's grid throws on the keys that move its cell, Left or End among them.
            If DataGrid1.ContainsFocus AndAlso CType(DataGrid1.DataSource, DataView).Count = 0 Then Return True
        Catch Ex As Exception

        End Try

        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function

    Private Sub cmdCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCANCEL.Click
        g_option = "CANCEL"
        Me.Close()
    End Sub

    Private Sub cmdGO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGO.Click
        ' Checking optCUSTOMER fires optCUSTOMER_CheckedChanged, which may reload with the current
        ' customer first. The call with True then opens the customer picker.
        optCUSTOMER.Checked = True
        Application.DoEvents()
        Call load_orders(True)
    End Sub

    Private Sub cmdSELECTORDER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSELECTORDER.Click
        Call select_order()
        Exit Sub
    End Sub

    Private Sub txtORDER_NO_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtORDER_NO.TextChanged
        ' Once the form is running, the first change to anything other than "0" switches to
        ' order-number mode. That triggers a reload with the text typed so far; later keystrokes
        ' trigger nothing, because the option is already checked.
        If beginform = False Then Exit Sub
        If txtORDER_NO.Text <> "0" Then
            optORDERNO.Checked = True
        End If
    End Sub

    Private Sub cmdPRINT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPRINT.Click

        If demoversion = True Then MsgBox("Feature not available in this demo version!", , "POS Pro Shop") : Exit Sub
        Dim printer_name As String = ""
        ' The printer chosen in the dialog is copied onto pdORDERS. Print then raises BeginPrint
        ' once and PrintPage once per page.
        PrintDialog1.Document = pdORDERS
        If PrintDialog1.ShowDialog = DialogResult.OK Then
            printer_name = PrintDialog1.PrinterSettings.PrinterName
            pdORDERS.PrinterSettings.PrinterName = printer_name
            ' Under Mono a preview leaves its own controller on the document; print through the stand-in.
            pdORDERS.PrintController = New PostScriptPrintController
            pdORDERS.Print()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Draws one page per call, in hundredths of an inch. The title, the selection line and the
    ''' column headings are redrawn on every page. Rows run from cnt through dt in query order, void
    ''' rows included. When a row ends below y 950, the page is closed and cnt is saved so the next
    ''' call resumes there. The totals line is drawn only on the page where the rows run out.
    ''' </summary>
    Private Sub pdORDERS_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdORDERS.PrintPage

        Dim n_font As New Font("Arial Narrow", 14, FontStyle.Regular)
        Dim b_font As New Font("Arial Narrow", 14, FontStyle.Bold)
        Dim t_font As New Font("Arial", 22, FontStyle.Underline)
        Dim rowheader_font, n2_font, u_font As Font
        Dim n_font8 As New Font("Arial Narrow", 10, FontStyle.Bold)
        n2_font = New Font("Arial Narrow", 12, FontStyle.Regular)
        u_font = New Font("Arial Narrow", 12, FontStyle.Underline)
        rowheader_font = New Font("Arial Narrow", 14, FontStyle.Bold)
        Dim sch3 As String
        Dim sch4 As String
        Dim infochange As Object
        Dim sch2 As Object
        Dim sch7 As String
        Dim sch6 As String
        Dim sch5 As String
        Dim h, i, k, l, m, n, o, p, q, r, s, t As Long
        Dim z As Long
        h = 30
        i = 30
        e.Graphics.DrawString("Sales/Orders Report", t_font, Brushes.Black, i, h)
        h = h + t_font.Height
        If optDATERANGE.Checked Then
            If chkAllDates.Checked = False Then
                e.Graphics.DrawString("Date Range: " & DateTimePicker1.Text & " - " & DateTimePicker2.Text, n_font, Brushes.Black, i, h)
            Else
                e.Graphics.DrawString("All Dates", n_font, Brushes.Black, i, h)
            End If
            h = h + b_font.Height
        End If
        If optORDERNO.Checked Then
            e.Graphics.DrawString("Order #: " & txtORDER_NO.Text, n_font, Brushes.Black, i, h)
            h = h + b_font.Height
        End If
        If optCUSTOMER.Checked Then
            e.Graphics.DrawString("Customer Name: " & lblCUSTOMER_NAME.Text, n_font, Brushes.Black, i, h)
            h = h + b_font.Height
        End If
        h = h + b_font.Height
        i = 30
        ' Fixed x positions for each report column. Money columns are placed through RJ using
        ' these positions with small offsets.
        l = 80
        m = 150
        n = 190
        o = 265
        p = 430
        q = 503
        r = 576
        s = 649
        t = 722
        k = 800
        e.Graphics.DrawString("#", u_font, Brushes.Black, i, h)
        e.Graphics.DrawString("Date", u_font, Brushes.Black, l, h)
        e.Graphics.DrawString("Name", u_font, Brushes.Black, m, h)
        e.Graphics.DrawString("PayType", u_font, Brushes.Black, o, h)
        e.Graphics.DrawString("SubTotal", u_font, Brushes.Black, RJ(e, "SubTotal", u_font, p), h)
        e.Graphics.DrawString("Disc.", u_font, Brushes.Black, RJ(e, "Discount", u_font, q + 15), h)
        e.Graphics.DrawString("Tax", u_font, Brushes.Black, RJ(e, "Tax", u_font, r - 10), h)
        e.Graphics.DrawString("GiftCert", u_font, Brushes.Black, RJ(e, "GiftCert", u_font, s - 10), h)
        e.Graphics.DrawString("Total", u_font, Brushes.Black, RJ(e, "Total", u_font, t), h)
        e.Graphics.DrawString("Balance", u_font, Brushes.Black, RJ(e, "Balance", u_font, k), h)
        h = h + u_font.Height
        ' If the rows run out after a page break, this test is false, and the next page carries
        ' only the headings and the totals line.
        If cnt <= (cntmax - 1) Then
            For z = cnt To (cntmax - 1)
                dr = dt.Rows(z)
                e.Graphics.DrawString(dr("ORDER_NO"), n2_font, Brushes.Black, i, h)
                e.Graphics.DrawString(Format(dr("ORDER_DATE"), "MM/dd/yy"), n2_font, Brushes.Black, l, h)
                e.Graphics.DrawString(VSL(e, n2_font, FN(dr("CUST_LASTNAME")) & ", " & FN(dr("CUST_FIRSTNAME")), 110), n2_font, Brushes.Black, m, h)
                If InStr(FN(dr("PAY_TYPE")), "ORDER VOID") > 0 Then
                    e.Graphics.DrawString("*** VOID ***", n2_font, Brushes.Black, o, h)
                Else
                    e.Graphics.DrawString(VSL(e, n2_font, FN(dr("PAY_TYPE")), 145), n2_font, Brushes.Black, o, h)
                End If
                ' TOTAL_DUE is read separately so a missing balance prints as 0 instead of
                ' stopping the page.
                Try : infochange = dr("TOTAL_DUE") : Catch Ex As Exception : infochange = 0 : End Try
                sch7 = Format(VN2(dr("SUBTOTAL")), "$###,###,##0.00")
                e.Graphics.DrawString(sch7, n2_font, Brushes.Black, RJ(e, sch7, n2_font, p), h)
                sch3 = Format(VN2(dr("DISCOUNT")), "$###,###,##0.00")
                e.Graphics.DrawString(sch3, n2_font, Brushes.Black, RJ(e, sch3, n2_font, q - 10), h)
                sch6 = Format(VN2(dr("TAX")), "$###,###,##0.00")
                e.Graphics.DrawString(sch6, n2_font, Brushes.Black, RJ(e, sch6, n2_font, r - 10), h)
                sch4 = Format(VN2(dr("GIFT_CERT_AMT")), "$###,###,##0.00")
                e.Graphics.DrawString(sch4, n2_font, Brushes.Black, RJ(e, sch4, n2_font, s - 10), h)
                sch5 = Format(VN2(dr("TOTAL")), "$###,###,##0.00")
                e.Graphics.DrawString(sch5, n2_font, Brushes.Black, RJ(e, sch5, n2_font, t), h)
                sch2 = Format(VN2(infochange), "$###,###,##0.00")
                e.Graphics.DrawString(sch2, n2_font, Brushes.Black, RJ(e, sch2, n2_font, k), h)
                h = h + n2_font.Height
                ' Page break check: HasMorePages makes the print system call this method again,
                ' and cnt = z + 1 makes that call start at the next unprinted row.
                If (h > 950) Then
                    e.HasMorePages = True
                    cnt = z + 1
                    e.Graphics.DrawString("Page " & p_printcurpage, n2_font, Brushes.Black, 375, 1010)
                    p_printcurpage = p_printcurpage + 1
                    n_font.Dispose() : b_font.Dispose() : t_font.Dispose() : n_font8.Dispose() : n2_font.Dispose() : u_font.Dispose() : rowheader_font.Dispose()
                    Exit Sub
                End If
            Next
        End If
        h = h + n2_font.Height
        ' Totals come from the on-screen labels, so they cover only non-void orders, while the
        ' rows above include void ones.
        e.Graphics.DrawString("TOTALS ------------------------------------------>     ", rowheader_font, Brushes.Black, i, h)
        sch7 = Format(VN2(lblSUBTOTAL.Text), "$###,###,##0.00")
        e.Graphics.DrawString(sch7, rowheader_font, Brushes.Black, RJ(e, sch7, rowheader_font, p + 10), h)
        sch3 = Format(VN2(lblDISCOUNT.Text), "$###,###,##0.00")
        e.Graphics.DrawString(sch3, rowheader_font, Brushes.Black, RJ(e, sch3, rowheader_font, q + 10), h)
        sch6 = Format(VN2(lblTAX.Text), "$###,###,##0.00")
        e.Graphics.DrawString(sch6, rowheader_font, Brushes.Black, RJ(e, sch6, rowheader_font, r + 10), h)
        sch5 = Format(VN2(lblTOTAL.Text), "$###,###,##0.00")
        e.Graphics.DrawString(sch5, rowheader_font, Brushes.Black, RJ(e, sch5, rowheader_font, t + 10), h)
        sch2 = Format(VN2(lblTOTAL_DUE.Text), "$###,###,##0.00")
        e.Graphics.DrawString(sch2, rowheader_font, Brushes.Black, RJ(e, sch2, rowheader_font, k + 10), h)
        e.Graphics.DrawString("Page " & p_printcurpage, n2_font, Brushes.Black, 375, 1010)
        e.HasMorePages = False
        n_font.Dispose() : b_font.Dispose() : t_font.Dispose() : n_font8.Dispose() : n2_font.Dispose() : u_font.Dispose() : rowheader_font.Dispose()
    End Sub

    ''' <summary>
    ''' Resets the paging state before each print or preview run. Without it, a print after a
    ''' preview would start at cnt = cntmax and print no rows.
    ''' </summary>
    Private Sub pdORDERS_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles pdORDERS.BeginPrint
        cnt = 0
        cntmax = dt.Rows.Count
        p_printcurpage = 1
        p_printmaxpage = 1
        p_printcartpos = 0
    End Sub

    ''' <summary>
    ''' Does the same as select_order for a double-click in the grid, skipping clicks that
    ''' DataGrid1_MouseDown marked as header clicks.
    ''' </summary>
    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick
        Try
            If colheadclick = True Then
            Else
                Dim dv As DataView = DataGrid1.DataSource
                g_order_no = dv.Item(DataGrid1.CurrentRowIndex)("ORDER_NO")
                g_option = "OK"
                Me.Close()
            End If
        Catch Ex As Exception

        End Try
    End Sub

    Private Sub cmdGo2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGo2.Click
        ' If the option was not already checked, its CheckedChanged handler has reloaded already,
        ' and this call loads once more.
        optDATERANGE.Checked = True
        Application.DoEvents()
        Call load_orders(False)
    End Sub

    Private Sub cmdGo3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGo3.Click
        optORDERNO.Checked = True
        Application.DoEvents()
        Call load_orders(False)
    End Sub

    Private Sub cboUSERID_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUSERID.SelectedIndexChanged
        ' Ignored during Load, where SelectedIndex = 0 raises this event. After that, the clerk
        ' choice is saved to g_sel_user and the list reloads.
        If beginform = False Then Exit Sub
        g_sel_user = cboUSERID.Text
        Call load_orders(False)
    End Sub

    ''' <summary>
    ''' Runs on every activation, including a return from the customer picker. beginform limits the
    ''' load here to the first one.
    ''' </summary>
    Private Sub frmSELORDER_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        If beginform = True Then Exit Sub
        beginform = True
        Call load_orders(False)
    End Sub

    ''' <summary>
    ''' Only the dates are saved on close. The other g_sel_* values are saved as each control
    ''' changes.
    ''' </summary>
    Private Sub frmSELORDER_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        g_sel_startdate = DateTimePicker1.Text
        g_sel_enddate = DateTimePicker2.Text
    End Sub

    ''' <summary>
    ''' Saves the flag and enables or disables the pickers, but does not reload. The new date scope
    ''' takes effect on the next load_orders call.
    ''' </summary>
    Private Sub chkAllDates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllDates.CheckedChanged
        If beginform = False Then Exit Sub
        g_sel_alldate = chkAllDates.Checked
        If chkAllDates.Checked = True Then
            DateTimePicker1.Enabled = False
            DateTimePicker2.Enabled = False
        Else
            DateTimePicker1.Enabled = True
            DateTimePicker2.Enabled = True
        End If
    End Sub

    Private Sub DataGrid1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseDown
        Dim myHitTest As DataGrid.HitTestInfo

        ' Records on every mouse press whether it hit a column header, before the click and
        ' double-click handlers check colheadclick.
        myHitTest = DataGrid1.HitTest(e.X, e.Y)
        colheadclick = False
        If myHitTest.Type = DataGrid.HitTestType.ColumnHeader Then
            colheadclick = True
        End If
    End Sub

    Private Sub cmdPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
        If demoversion = True Then MsgBox("Feature not available in this demo version!", , "POS Pro Shop") : Exit Sub
        ' Preview raises the same BeginPrint and PrintPage events as cmdPRINT_Click, so both
        ' produce the same pages.
        Me.PrintPreviewDialog1.Document = pdORDERS
        Me.PrintPreviewDialog1.ShowDialog()
        Exit Sub
    End Sub

    Private Sub cmdEXPORT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEXPORT.Click
        Dim drv As DataRowView
        Dim nocomma As Boolean
        Dim tstr, filenameonly As String
        Dim csv_path_filename As String
        Dim t As Object

        If demoversion = True Then MsgBox("Feature not available in this demo version!", , "POS Pro Shop") : Exit Sub
        Dim saveFileDialog1 As New SaveFileDialog()
        If demoversion = True Then MsgBox("Feature not available in this demo version!", , "POS Pro Shop") : Exit Sub
        ' After P_LOAD_ARRAY(dt, DataGrid1), the loops read print_field_count,
        ' print_field_headertext and print_field_mappingname to choose which columns to write and
        ' in what order.
        Call P_LOAD_ARRAY(dt, DataGrid1)

        nocomma = True
        ' The button stays disabled while the text is built, and it is re-enabled whether the save
        ' dialog is confirmed or cancelled.
        cmdEXPORT.Enabled = False
        tstr = ""
        For t = 1 To print_field_count

            ' Dots are removed from the header text, so "Tax." becomes "Tax" and "Sale Total ."
            ' becomes "Sale Total ". Every field is quoted and followed by a comma, including the
            ' last one.
            tstr = tstr & """" & Replace(print_field_headertext(t), ".", "") & ""","
        Next
        tstr = tstr & vbCrLf

        Dim cntr As Long
        cntr = 0
        ' Rows come from dt.DefaultView, so the export follows any column sort applied in the
        ' grid. A column that can't be read is written as an empty quoted field.
        For Each drv In dt.DefaultView
            For t = 1 To print_field_count
                Try
                    tstr = tstr & """" & Replace("" & drv.Item(print_field_mappingname(t)), """", """""") & Chr(34) & ","
                Catch Ex As Exception
                    tstr = tstr & """" & "" & """" & ","
                End Try
            Next
            tstr = tstr & vbCrLf
            cntr = cntr + 1
            lblStatus2.Text = "Exporting: " & cntr & " - " & dt.DefaultView.Count
            ' DoEvents lets lblStatus2 repaint as each row is added.
            Application.DoEvents()
        Next

        ' Ends the data with a line made only of commas, one per column.
        For t = 1 To print_field_count
            tstr = tstr & ","
        Next
        tstr = tstr & vbCrLf

        filenameonly = "SalesOrdersExport.CSV"

        saveFileDialog1.RestoreDirectory = True
        saveFileDialog1.FileName = filenameonly
        saveFileDialog1.Filter = "Spreadsheet|*.csv"
        ' The whole file is built in memory before the dialog opens. StreamWriter with False
        ' overwrites an existing file, and any write error is shown in a message box.
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            csv_path_filename = saveFileDialog1.FileName
            Dim swr As Object
            Try
                swr = New StreamWriter(csv_path_filename, False)
                swr.WriteLine(tstr)
                swr.Close()
                MsgBox("Sales Orders Exported To: " & csv_path_filename, , "")
            Catch Ex As Exception
                MsgBox(Ex.Message)
            End Try

            cmdEXPORT.Enabled = True
            nocomma = False
        Else
            cmdEXPORT.Enabled = True
            nocomma = False
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Keeps start at or before end: a new end date earlier than the start pulls the start back.
    ''' For example, start 3/10 with end set to 3/5 makes the start 3/5.
    ''' </summary>
    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        If DateTimePicker1.Value > DateTimePicker2.Value Then
            DateTimePicker1.Value = DateTimePicker2.Value
        End If
    End Sub

    ''' <summary>
    ''' Does the same the other way: a start date later than the end pushes the end forward to
    ''' match.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        If DateTimePicker1.Value > DateTimePicker2.Value Then
            DateTimePicker2.Value = DateTimePicker1.Value
        End If

    End Sub

    ''' <summary>
    ''' Works like the clerk filter: ignored during Load, then the choice is saved to g_sel_paytype
    ''' and the list reloads.
    ''' </summary>
    Private Sub cboPayType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPayType.SelectedIndexChanged
        If beginform = False Then Exit Sub
        g_sel_paytype = cboPayType.Text
        Call load_orders(False)
    End Sub

    ''' <summary>
    ''' The typed order number is saved only when the box loses focus, not on every keystroke.
    ''' </summary>
    Private Sub txtORDER_NO_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtORDER_NO.LostFocus
        If beginform = False Then Exit Sub
        g_sel_orderno = txtORDER_NO.Text
    End Sub

    ''' <summary>
    ''' Radio buttons raise this event when unchecked as well as when checked. g_sel_option is set
    ''' either way, but only the newly checked option triggers a reload.
    ''' </summary>
    Private Sub optDATERANGE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDATERANGE.CheckedChanged
        If beginform = False Then Exit Sub
        g_sel_option = "DATERANGE"
        If optDATERANGE.Checked = True Then
            Call load_orders(False)
        End If
    End Sub

    Private Sub optORDERNO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optORDERNO.CheckedChanged
        If beginform = False Then Exit Sub
        g_sel_option = "ORDERNO"
        If optORDERNO.Checked = True Then
            Call load_orders(False)
        End If
    End Sub

    Private Sub optCUSTOMER_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optCUSTOMER.CheckedChanged
        If beginform = False Then Exit Sub
        g_sel_option = "CUSTOMER"

        If optCUSTOMER.Checked = True Then
            ' Nothing is reloaded in customer mode while no customer ID is shown. The designer
            ' starts the hidden label at "-1", which still counts as set.
            If Trim(Me.lblCUSTOMER_ID.Text) = "" Then
            Else
                Call load_orders(False)
            End If
        End If

    End Sub

    Private Sub DataGrid1_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles DataGrid1.Navigate

    End Sub

    Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        Try
        Catch Ex As Exception

        End Try

    End Sub

End Class
