Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.DateAndTime
''' <summary>
''' Turns the choices on this window into SQL text for the report grid and carries those choices
''' from one visit to the next. On load, the pick lists are filled from the database, and the filter
''' controls are restored from the shared g_rep_* globals. On closing, those same globals are
''' written back, so the comma-terminated list format that GET_LIST2 produces is exactly what
''' LOAD_LIST parses. Display Report calls GEN_SQL once or twice, depending on the layout and
''' item-type options. It hands the SQL and pipe-terminated category and maker lists to
''' frmReportGrid as label and textbox text, then shows the grid modally.
''' </summary>
Public Class frmREPORT_SALES
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shared by every LOAD_COMBOBOX call that fills the user, maker and category lists, so its
    ''' contents reflect whichever list was loaded last.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Kept apart from dt because GET_SOURCE_LIST reads source_id from it by row index, so it must
    ''' still match lstSource's item order when the report runs.
    ''' </summary>
    Dim dtsource As New DataTable
    ''' <summary>
    ''' Kept for GET_STORE_LIST, which reads store_name by row index; row i must correspond to item
    ''' i of lstStore.
    ''' </summary>
    Dim dtstore As New DataTable
    Dim dt2 As New DataTable
    Dim dr As DataRow
    ''' <summary>
    ''' False from Load until the first Activated event, so that restoring the customer and item
    ''' checkboxes during Load does not open their selection dialogs.
    ''' </summary>
    Dim beginform As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Returns one query chosen by p_sqlnum: 1 gives the distinct category list (by-category layout
    ''' only), 2 gives sales detail lines, and 4 gives lines of one non-product type. Any other
    ''' value, or 1 in line-item layout, returns an empty string. Filters are appended as "AND ..."
    ''' clauses after a fixed join of orders to order details.
    ''' </summary>
    Private Function GEN_SQL(ByVal p_sqlnum As Integer) As String
        Dim dtEMP As New DataTable
        Dim istr As String, cs As String, dresult As Object
        Dim msel_STARTDATE As String, msel_ENDDATE As String
        Dim msel_STARTDATE2 As String, msel_ENDDATE2 As String
        ' The end date is pushed one day forward and used as an exclusive bound, so every time on
        ' the end day is included. For example, a range ending on day D becomes ORDER_DATE < D+1.
        msel_STARTDATE = Format(CDate(dtSELDATE.Text), "M/dd/yyyy")
        msel_ENDDATE = Format(DateAdd(DateInterval.Day, 1, CDate(dtSELDATEEND.Text)), "M/dd/yyyy")

        ' The same bounds in six-digit year-month-day form, used only when filtering deposits on
        ' ORDER_NO_STAMP by text comparison.
        msel_STARTDATE2 = Format(CDate(dtSELDATE.Text), "yyMMdd")
        msel_ENDDATE2 = Format(DateAdd(DateInterval.Day, 1, CDate(dtSELDATEEND.Text)), "yyMMdd")

        istr = ""


        ' Index 0 of the user list is treated as "no specific user". For a real selection, the
        ' matching UserName is fetched, so the AFFILIATE_ID test below can match either the user
        ' id or the user name.
        If chkUSERS.Checked = True And cboUSERID.SelectedIndex > 0 Then
            cs = "SELECT * FROM POS_USERS WHERE USERID='" & Replace(cboUSERID.Text, "'", "''") & "'"
            If SQL_DATATABLE(dtEMP, cs, usedb, "") > 0 Then
                istr = dtEMP.Rows(0)("UserName")
            End If
        End If

        cs = ""
        ' Category query with constant placeholder columns. It is produced only for call 1 in
        ' by-category layout, and the grid receives it alongside the detail query from call 2.
        If optByCategory.Checked = True Then
            If p_sqlnum = 1 Then
                cs = "select distinct(category) as CATEGORY,0.00 as Quantity,0.001 as Cost, 0.001 as OUR_PRICE, 0.001 as Profit from pos_products where category is not null and category<>''"

            End If
        End If

        ' dresult is just a flag for the line-item layout, so call 2 is built in either layout.
        dresult = False : If optByLineItem.Checked Then dresult = True
        If (dresult = True And p_sqlnum = 2) Or (optByCategory.Checked = True And p_sqlnum = 2) Then
            ' cs is empty here for call 2, because the category query above is built only when
            ' p_sqlnum is 1, so the two queries are never concatenated.
            cs = cs & "SELECT OD.DESCRIPTION as PRODUCT_ITEM, '' as Manufacturer, '' AS CATEGORY, "
            cs = cs & "O.CUSTOMER_ID,'' AS CUSTOMER_NAME,"
            cs = cs & "((100-O.DISCOUNT_RATE)/100) as DiscRate,(O.DISCOUNT_RATE/100) as DiscPct,"
            cs = cs & "OD.UPC_SCAN as UPC_SCAN, OD.QTY as Quantity, 'Sold' AS SOLD_RECV, 'S' as LITYPE, "
            cs = cs & "OD.RET_PRICE as RETAIL, OD.Cost as Cost, OD.Cost * OD.QTY as Total_cost, OD.TOTAL_PRICE as OUR_PRICE, 0.01 as Profit, "
            cs = cs & "O.AFFILIATE_ID AS USER_SALESPERSON, O.ORDER_DATE AS LAST_UPDATE,O.ORDER_NO AS ORDER_NO "
            cs = cs & "FROM POS_ORDERS O, POS_ORDERS_DETAIL OD WHERE O.ORDER_NO>0 AND "
            cs = cs & "O.ORDER_NO=OD.ORDER_NO "
            ' Deposit lines are always left out of this query; they are reported only through call
            ' 4 with the Deposits option.
            cs = cs & "AND OD.UPC_SCAN<>'DEPOSIT' "
            ' Evaluated even in by-category layout, where panelParts is hidden: if Products was
            ' picked before switching layouts, the category report keeps this filter.
            If optProducts.Checked = True Then
                cs = cs & "AND OD.ptype='PRODUCT' "
            End If

            If chkSpecificItem.Checked = True Then
                cs = cs & "AND OD.UPC_SCAN='" & Replace(lblUPCSCAN.Text, "'", "''") & "' "
            End If

            ' lblCustomer_Id holds the numeric id set by the customer picker, or -1 when no
            ' customer is chosen, and is inserted unquoted.
            If chkFilterCustomer.Checked = True Then
                cs = cs & "AND O.CUSTOMER_ID=" & lblCustomer_Id.Text & " "
            End If

            If chkManuf.Checked = True Then
            End If

            If chkCategory.Checked = True Then
            End If
            If chkFilterStore.Checked = True Then
                cs = cs & "AND O.STORE_CODE IN " & GET_STORE_LIST(lstStore) & " "
            End If

            If chkFilterSource.Checked = True Then
                cs = cs & "AND O.SOURCE_ID IN " & GET_SOURCE_LIST(lstSource) & " "
            End If

            ' Dates are written as #...# literals in month/day/year order. With All Dates checked,
            ' no date clause is added.
            If chkAllDates.Checked = False Then
                cs = cs & "AND (O.ORDER_DATE >= #" & msel_STARTDATE & "# AND O.ORDER_DATE < #" & msel_ENDDATE & "#) "
            End If

            If chkUSERS.Checked = True And cboUSERID.SelectedIndex > 0 Then
                cs = cs & "AND (O.AFFILIATE_ID = '" & Replace(cboUSERID.Text, "'", "''") & "' or O.AFFILIATE_ID = '" & Replace(istr, "'", "''") & "') "
            End If

            ' Orders with status 'V' or a null status are dropped, as is any order whose number
            ' appears in POS_QUOTE.
            cs = cs & "AND (O.ORDER_STATUS <> 'V' AND O.ORDER_STATUS IS NOT NULL) "
            cs = cs & "AND O.ORDER_NO NOT IN (SELECT ORDER_NO FROM POS_QUOTE WHERE ORDER_NO > 0 AND ORDER_NO IS NOT NULL)"
            cs = cs & " ORDER BY O.ORDER_DATE"
            ' The final text is passed to LOG_SQL before being returned.
            LOG_SQL(cs)
        End If

        ' Used when the line-item layout has Services, Misc., GiftCards or Deposits selected. Cost
        ' columns are fixed at zero, and SKU, In_Stock and ORDER_NO_STAMP are added. Unlike call
        ' 2, it has no POS_QUOTE exclusion and no item, maker or category checks.
        If p_sqlnum = 4 Then
            cs = cs & "SELECT OD.DESCRIPTION as PRODUCT_ITEM, '' as Manufacturer, OD.Category AS CATEGORY, "
            cs = cs & "O.CUSTOMER_ID,'' AS CUSTOMER_NAME,"
            cs = cs & "((100-O.DISCOUNT_RATE)/100) as DiscRate,(O.DISCOUNT_RATE/100) as DiscPct,"
            cs = cs & "OD.UPC_SCAN as UPC_SCAN, OD.SKU AS SKU, OD.QTY as Quantity, 'Sold' AS SOLD_RECV, 'S' as LITYPE, "
            cs = cs & "OD.RET_PRICE as RETAIL, 0.00 as Cost, 0.00 * OD.QTY as Total_cost, OD.TOTAL_PRICE as OUR_PRICE, 0.01 as Profit, 0.00 AS In_Stock, "
            cs = cs & "O.AFFILIATE_ID AS USER_SALESPERSON, O.ORDER_DATE AS LAST_UPDATE,O.ORDER_NO AS ORDER_NO,OD.ORDER_NO_STAMP "
            cs = cs & "FROM POS_ORDERS O, POS_ORDERS_DETAIL OD WHERE O.ORDER_NO>0 AND "
            cs = cs & "O.ORDER_NO=OD.ORDER_NO "
            ' Only one of these four options can be set, since they share panelParts. With All
            ' selected, as when this is reached only via the click handler's conditions, none
            ' applies.
            If optServices.Checked Then cs = cs & "AND (UPC_SCAN='SERVICE') "
            If optMisc.Checked Then cs = cs & "AND (UPC_SCAN='PARTS' or UPC_SCAN LIKE 'MISC%') "
            If optGiftCards.Checked Then cs = cs & "AND (UPC_SCAN='GIFTCARD') "
            If optDeposits.Checked Then cs = cs & "AND (UPC_SCAN='DEPOSIT') "

            If chkFilterCustomer.Checked = True Then
                cs = cs & "AND O.CUSTOMER_ID=" & lblCustomer_Id.Text & " "
            End If

            If chkFilterStore.Checked = True Then
                cs = cs & "AND O.STORE_CODE IN " & GET_STORE_LIST(lstStore) & " "
            End If

            If chkFilterSource.Checked = True Then
                cs = cs & "AND O.SOURCE_ID IN " & GET_SOURCE_LIST(lstSource) & " "
            End If

            If chkAllDates.Checked = False Then
                ' Deposits are limited by the text stamp on the detail line instead of ORDER_DATE.
                ' The six-digit strings order the same as the dates within one century, and the
                ' end bound is again exclusive.
                If optDeposits.Checked = False Then
                    cs = cs & "AND (O.ORDER_DATE >= #" & msel_STARTDATE & "# AND O.ORDER_DATE < #" & msel_ENDDATE & "#) "
                Else
                    cs = cs & "AND (OD.ORDER_NO_STAMP >= '" & msel_STARTDATE2 & "' AND OD.ORDER_NO_STAMP < '" & msel_ENDDATE2 & "') "
                End If
            End If

            If chkUSERS.Checked = True And cboUSERID.SelectedIndex > 0 Then
                cs = cs & "AND (O.AFFILIATE_ID = '" & Replace(cboUSERID.Text, "'", "''") & "' or O.AFFILIATE_ID = '" & Replace(istr, "'", "''") & "') "
            End If

            cs = cs & "AND (O.ORDER_STATUS <> 'V' AND O.ORDER_STATUS IS NOT NULL) "
            ' The sort key follows the same choice as the date filter, so deposits come out in
            ' stamp order.
            If optDeposits.Checked = False Then
                cs = cs & " ORDER BY O.ORDER_DATE"
            Else
                cs = cs & " ORDER BY OD.ORDER_NO_STAMP"
            End If
            LOG_SQL(cs)

        End If

        GEN_SQL = cs
    End Function

    ''' <summary>
    ''' Builds a quoted, comma-separated list in parentheses from the checked item texts. For
    ''' example, checked A and C give ('A','C'). An empty list or no checked items yields a fixed
    ''' one-item list, so an IN clause built from the result is never empty.
    ''' </summary>
    Private Function GET_LIST(ByVal lst As CheckedListBox) As String
        Dim myListCount, mycounter, mychkcount As Object
        Dim mystring As Object

        myListCount = lst.Items.Count
        mychkcount = 0

        mystring = ""
        If myListCount <= 0 Then
            GET_LIST = "('XXXXXXXXX')"
            Exit Function
        End If

        For mycounter = 0 To myListCount - 1
            If lst.GetItemChecked(mycounter) = True Then
                mystring = mystring & "'" & lst.Items(mycounter) & "',"
                mychkcount = mychkcount + 1
            End If
        Next mycounter
        If mychkcount = 0 Then
            GET_LIST = "('XXXXXXXXX')"
            Exit Function
        End If

        ' The last character, a trailing comma, is cut before the closing parenthesis is added.
        mystring = "(" & Mid(mystring, 1, Len(mystring) - 1) & ")"
        GET_LIST = mystring
    End Function
    ''' <summary>
    ''' Returns the checked item texts, each followed by a comma (A and C give "A,C,"), or "" when
    ''' nothing is checked. Closing stores this format, and LOAD_LIST reads it back on the next
    ''' load.
    ''' </summary>
    Private Function GET_LIST2(ByVal lst As CheckedListBox) As String
        Dim myListCount, mycounter, mychkcount As Object
        Dim mystring As Object

        myListCount = lst.Items.Count
        mychkcount = 0

        mystring = ""
        If myListCount <= 0 Then
            GET_LIST2 = ""
            Exit Function
        End If

        For mycounter = 0 To myListCount - 1
            If lst.GetItemChecked(mycounter) = True Then
                mystring = mystring & lst.Items(mycounter) & ","
                mychkcount = mychkcount + 1
            End If
        Next mycounter
        If mychkcount = 0 Then
            GET_LIST2 = ""
            Exit Function
        End If

        GET_LIST2 = mystring
    End Function

    ''' <summary>
    ''' Same as GET_LIST2, but each item ends with "|". The result is passed to the report grid's
    ''' lblCatList and lblManufList.
    ''' </summary>
    Private Function GET_LIST3(ByVal lst As CheckedListBox) As String
        Dim myListCount, mycounter, mychkcount As Object
        Dim mystring As Object

        myListCount = lst.Items.Count
        mychkcount = 0

        mystring = ""
        If myListCount <= 0 Then
            GET_LIST3 = ""
            Exit Function
        End If

        For mycounter = 0 To myListCount - 1
            If lst.GetItemChecked(mycounter) = True Then
                mystring = mystring & lst.Items(mycounter) & "|"
                mychkcount = mychkcount + 1
            End If
        Next mycounter
        If mychkcount = 0 Then
            GET_LIST3 = ""
            Exit Function
        End If

        GET_LIST3 = mystring
    End Function

    ''' <summary>
    ''' Builds an unquoted numeric IN list from the source_id of each checked row. For example,
    ''' checked rows with ids 3 and 7 give " (3,7) ". It relies on lstSource item i matching
    ''' dtsource row i. With no items, or none checked, it returns the fixed list " (-99)".
    ''' </summary>
    Private Function GET_SOURCE_LIST(ByVal lst As CheckedListBox) As String
        Dim myListCount, mycounter, mychkcount As Object
        Dim mystring As Object

        myListCount = lst.Items.Count
        mychkcount = 0

        mystring = ""
        If myListCount <= 0 Then
            GET_SOURCE_LIST = " (-99)"
            Exit Function
        End If

        mystring = " ("
        For mycounter = 0 To myListCount - 1
            If lst.GetItemChecked(mycounter) = True Then
                mystring = mystring & dtsource.Rows(mycounter)("source_id") & ","
                mychkcount = mychkcount + 1
            End If
        Next mycounter
        ' When nothing was checked, the count test below replaces whatever this builds with "
        ' (-99)".
        If mystring = " (" Then mystring = mystring & " (-99"
        If Mid(mystring, Len(mystring), 1) = "," Then mystring = Mid(mystring, 1, Len(mystring) - 1)
        mystring = mystring & ") "

        If mychkcount = 0 Then
            GET_SOURCE_LIST = " (-99)"
            Exit Function
        End If

        GET_SOURCE_LIST = mystring
    End Function

    ''' <summary>
    ''' Like GET_SOURCE_LIST, but it quotes store_name values, doubling any apostrophe inside them.
    ''' It relies on lstStore item i matching dtstore row i. With no items, or none checked, it
    ''' returns " ('xxx')".
    ''' </summary>
    Private Function GET_STORE_LIST(ByVal lst As CheckedListBox) As String
        Dim myListCount, mycounter, mychkcount As Object
        Dim mystring As Object

        myListCount = lst.Items.Count
        mychkcount = 0

        mystring = ""
        If myListCount <= 0 Then
            GET_STORE_LIST = " ('xxx')"
            Exit Function
        End If

        mystring = " ("
        For mycounter = 0 To myListCount - 1
            If lst.GetItemChecked(mycounter) = True Then
                ' Appending "" turns a null store_name into an empty string before Replace runs.
                mystring = mystring & "'" & Replace(dtstore.Rows(mycounter)("store_name") & "", "'", "''") & "',"
                mychkcount = mychkcount + 1
            End If
        Next mycounter
        If mystring = " (" Then mystring = mystring & " (-99"
        If Mid(mystring, Len(mystring), 1) = "," Then mystring = Mid(mystring, 1, Len(mystring) - 1)
        mystring = mystring & ") "

        If mychkcount = 0 Then
            GET_STORE_LIST = " ('xxx')"
            Exit Function
        End If

        GET_STORE_LIST = mystring
    End Function

    Private Sub cmdCLOSE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCLOSE.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the pick lists, disables them until their filter checkbox is on, and then restores the
    ''' previous filters from the globals written in Closing. Lists must be filled before LOAD_LIST
    ''' runs, because LOAD_LIST only checks items already present.
    ''' </summary>
    Private Sub frmREPORT_SALES_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        beginform = False

        Me.Text = "Sales Order Report"
        Me.panelINV.Visible = True
        Me.chkAllDates.Visible = True
        chkAllDates.Checked = True
        LOAD_COMBOBOX(dt, "SELECT * FROM POS_USERS WHERE ISDELETED='N' ORDER BY USERID", "UserId", cboUSERID, "<All Users>", False)
        LOAD_COMBOBOX(dt, "SELECT Distinct(Author) as Manuf FROM POS_PRODUCTS WHERE ptype='PRODUCT' and (Author is Not Null and Author <> '') ORDER BY Author", "Manuf", lstManuf, "", False)
        LOAD_COMBOBOX(dt, "SELECT Distinct(Category) as Cate FROM POS_PRODUCTS WHERE ptype='PRODUCT' and (Category is Not Null and Category <> '') ORDER BY Category", "Cate", lstCategory, "", False)
        LOAD_COMBOBOX(dtsource, "SELECT * FROM POS_SOURCE ORDER BY source_name", "source_name", lstSource, "", False)
        ' Store names are loaded here even though the store controls are hidden in the designer;
        ' the saved store filter is still restored and applied.
        LOAD_COMBOBOX(dtstore, "SELECT * FROM pos_stores ORDER BY store_name", "store_name", lstStore, "", False)

        ' Disabled first. Checking a filter box below raises its CheckedChanged handler, which
        ' enables the matching list again.
        lstManuf.Enabled = False
        lstCategory.Enabled = False
        lstSource.Enabled = False
        lstStore.Enabled = False
        dtSELDATE.Enabled = False
        dtSELDATEEND.Enabled = False

        ' Any value except "N" restores All Dates, including an empty value on the first visit.
        If g_rep_alldates <> "N" Then chkAllDates.Checked = True Else chkAllDates.Checked = False

        If g_rep_startdate <> "" Then dtSELDATE.Text = g_rep_startdate
        If g_rep_enddate <> "" Then dtSELDATEEND.Text = g_rep_enddate

        If g_rep_filter_salesperson = "Y" Then
            ' Assigning Text to a drop-down list that lacks the saved name is guarded. On an
            ' exception, the selection falls back to index 0.
            Try
                cboUSERID.Text = g_rep_filter_salesperson_name
            Catch ex As Exception
                cboUSERID.SelectedIndex = 0
            End Try
            chkUSERS.Checked = True
        Else
            cboUSERID.SelectedIndex = 0
            chkUSERS.Checked = False
        End If

        ' These restores set Checked while beginform is False, so the item and customer handlers
        ' return at once and no picker dialog opens during load.
        If g_rep_filter_item = "Y" Then
            chkSpecificItem.Checked = True
            lblUPCSCAN.Text = g_rep_filter_item_sku
        Else
            chkSpecificItem.Checked = False
            lblUPCSCAN.Text = ""
        End If

        If g_rep_filter_manuf = "Y" Then
            chkManuf.Checked = True
            LOAD_LIST(g_rep_filter_manuf_list, lstManuf)
        Else
            chkManuf.Checked = False
        End If

        If g_rep_filter_cat = "Y" Then
            chkCategory.Checked = True
            LOAD_LIST(g_rep_filter_cat_list, lstCategory)
        Else
            chkCategory.Checked = False
        End If

        If g_rep_filter_store = "Y" Then
            chkFilterStore.Checked = True
            LOAD_LIST(g_rep_filter_store_list, lstStore)
        Else
            chkFilterStore.Checked = False
        End If

        If g_rep_filter_source = "Y" Then
            chkFilterSource.Checked = True
            LOAD_LIST(g_rep_filter_source_list, lstSource)
        Else
            chkFilterSource.Checked = False
        End If

        If g_rep_filter_customer = "Y" Then
            chkFilterCustomer.Checked = True
            lblCustomer_Id.Text = g_rep_filter_customer_id
            lblCustomer_Name.Text = g_rep_filter_customer_name
        Else
            chkFilterCustomer.Checked = False
            lblCustomer_Name.Text = ""
            ' -1 marks "no customer"; Closing writes the same value back.
            lblCustomer_Id.Text = -1
        End If

        If g_rep_filter_hidecostprofit = "Y" Then
            chkHideCostProfit.Checked = True
        Else
            chkHideCostProfit.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Checks the items whose text matches each comma-terminated entry of p_st. For example, "A,C,"
    ''' checks A and C. Text after the last comma is ignored, so a list without a trailing comma
    ''' loses its final entry. Entries with no matching item are skipped.
    ''' </summary>
    Private Sub LOAD_LIST(ByVal p_st As String, ByVal lst As CheckedListBox)
        Dim myListCount, ctr1 As Object
        Dim ctr3 As Object
        Dim STR_TEMP As Object

        If lst.Items.Count = 0 Then Exit Sub

        myListCount = lst.Items.Count

        ctr1 = InStr(p_st, ",")
        Do While ctr1 > 0
            STR_TEMP = Mid(p_st, 1, ctr1 - 1)
            For ctr3 = 0 To myListCount - 1
                If STR_TEMP = lst.Items(ctr3) Then
                    lst.SetItemChecked(ctr3, True)
                End If
            Next
            ' Drops the entry just handled and its comma, so the next InStr finds the following
            ' entry.
            p_st = Mid(p_st, ctr1 + 1, Len(p_st))
            ctr1 = InStr(p_st, ",")
        Loop

    End Sub

    ''' <summary>
    ''' Enables the category list while the filter is on. Turning the filter off also unchecks every
    ''' item, so no stale selection is saved or sent to the grid.
    ''' </summary>
    Private Sub chkCategory_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCategory.CheckedChanged
        Dim myListCount, ctr1 As Object

        If chkCategory.Checked = True Then
            lstCategory.Enabled = True
        Else
            lstCategory.Enabled = False
            myListCount = lstCategory.Items.Count
            If myListCount > 0 Then
                For ctr1 = 0 To myListCount - 1
                    lstCategory.SetItemChecked(ctr1, False)
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same behaviour as the category filter, applied to the maker list.
    ''' </summary>
    Private Sub chkManuf_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkManuf.CheckedChanged
        Dim myListCount, ctr1 As Object

        If chkManuf.Checked = True Then
            lstManuf.Enabled = True
        Else
            lstManuf.Enabled = False
            myListCount = lstManuf.Items.Count
            If myListCount > 0 Then
                For ctr1 = 0 To myListCount - 1
                    lstManuf.SetItemChecked(ctr1, False)
                Next
            End If
        End If

    End Sub

    ''' <summary>
    ''' Set on every activation, so from the first display onward the customer and item checkboxes
    ''' open their pickers.
    ''' </summary>
    Private Sub frmREPORT_SALES_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        beginform = True
    End Sub

    ''' <summary>
    ''' Checking the box opens the customer picker, which reports back through g_option and
    ''' g_customer_id. Both are reset first, so a stale value from an earlier pick cannot be
    ''' mistaken for a new one.
    ''' </summary>
    Private Sub chkFilterCustomer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFilterCustomer.CheckedChanged
        If beginform = False Then Exit Sub
        If chkFilterCustomer.Checked = True Then
            Dim dt As New DataTable, dr As DataRow
            Dim frmselcust As New frmSELCUST
            Dim cs As Object
            g_option = ""
            g_customer_id = 0
            frmselcust.ShowDialog()
            If g_customer_id > 0 And g_option = "OK" Then
                lblCustomer_Id.Text = g_customer_id
                cs = "SELECT * FROM POS_CUSTOMERS WHERE CUSTOMER_ID=" & lblCustomer_Id.Text

                ' The name is filled only when exactly one customer row is found; otherwise the id
                ' is kept and the name label stays as it was.
                If SQL_DATATABLE(dt, cs, usedb, "") = 1 Then
                    dr = dt.Rows(0)
                    lblCustomer_Name.Text = FN(dr("CUST_LASTNAME")) & ", " & FN(dr("CUST_FIRSTNAME"))
                End If
            Else
                ' Cancelling, or picking no customer, unchecks the box. This runs this handler
                ' again on its else branch, which resets the id to -1 and clears the name.
                chkFilterCustomer.Checked = False
            End If

        Else
            lblCustomer_Id.Text = -1
            lblCustomer_Name.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Checking the box opens the item picker, restricted through its labels to products. The
    ''' picker reports the chosen code through g_upcscan and g_option, which are cleared before it
    ''' is shown.
    ''' </summary>
    Private Sub chkSpecificItem_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSpecificItem.CheckedChanged
        If beginform = False Then Exit Sub

        Dim mystring As Object
        If chkSpecificItem.Checked = True Then
            g_upcscan = "" : g_option = ""
            Dim frmSELITEM_POPUP As New frmSELITEM
            frmSELITEM_POPUP.lblptype.Text = "PRODUCT"
            frmSELITEM_POPUP.LBLSHOW.Text = "INVENTORY"
            frmSELITEM_POPUP.lblLIKE.Text = mystring

            frmSELITEM_POPUP.ShowDialog()
            ' Cleared before reading the result, so a cancelled pick leaves no earlier code
            ' behind; unchecking the box then runs the else branch.
            lblUPCSCAN.Text = ""
            If g_option = "OK" And g_upcscan.Trim() <> "" Then
                lblUPCSCAN.Text = g_upcscan.Trim()
            Else
                chkSpecificItem.Checked = False
            End If
        Else
            lblUPCSCAN.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Unchecking returns the user list to index 0, which GEN_SQL treats as no salesperson filter.
    ''' </summary>
    Private Sub chkUSERS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUSERS.CheckedChanged
        If chkUSERS.Checked = True Then
            cboUSERID.Enabled = True
        Else
            cboUSERID.Enabled = False
            cboUSERID.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' The date pickers are usable only when All Dates is off; GEN_SQL ignores them otherwise.
    ''' </summary>
    Private Sub chkAllDates_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllDates.CheckedChanged
        If chkAllDates.Checked = True Then
            dtSELDATE.Enabled = False
            dtSELDATEEND.Enabled = False
        Else
            dtSELDATE.Enabled = True
            dtSELDATEEND.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Select All acts only while the category filter is on, whereas Clear All below works either
    ''' way.
    ''' </summary>
    Private Sub cmdcall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcall.Click
        Dim myListCount, ctr1 As Object

        If chkCategory.Checked = True Then
            myListCount = lstCategory.Items.Count
            If myListCount > 0 Then
                For ctr1 = 0 To myListCount - 1
                    lstCategory.SetItemChecked(ctr1, True)
                Next
            End If
        End If
    End Sub

    Private Sub cmdcclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcclear.Click
        Dim myListCount, ctr1 As Object

        myListCount = lstCategory.Items.Count
        If myListCount > 0 Then
            For ctr1 = 0 To myListCount - 1
                lstCategory.SetItemChecked(ctr1, False)
            Next
        End If
    End Sub

    Private Sub cmdmall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdmall.Click
        Dim myListCount, ctr1 As Object

        If chkManuf.Checked = True Then
            myListCount = lstManuf.Items.Count
            If myListCount > 0 Then
                For ctr1 = 0 To myListCount - 1
                    lstManuf.SetItemChecked(ctr1, True)
                Next
            End If
        End If
    End Sub

    Private Sub cmdmclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdmclear.Click
        Dim myListCount, ctr1 As Object

        myListCount = lstManuf.Items.Count
        If myListCount > 0 Then
            For ctr1 = 0 To myListCount - 1
                lstManuf.SetItemChecked(ctr1, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Writes every filter to the g_rep_* globals that Load reads on the next visit. Dates are
    ''' stored as the pickers' display text. Lists are stored in the comma-terminated form LOAD_LIST
    ''' expects, and an unchecked filter stores "N" with an empty list.
    ''' </summary>
    Private Sub frmREPORT_SALES_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If chkAllDates.Checked = True Then g_rep_alldates = "Y" Else g_rep_alldates = "N"
        g_rep_startdate = dtSELDATE.Text
        g_rep_enddate = dtSELDATEEND.Text
        If chkUSERS.Checked = True Then
            g_rep_filter_salesperson = "Y"
            g_rep_filter_salesperson_name = cboUSERID.Text
        Else
            g_rep_filter_salesperson = "N"
            g_rep_filter_salesperson_name = ""
        End If

        If chkManuf.Checked = True Then
            g_rep_filter_manuf = "Y"
            ' Only checked items are saved, so reopening with the maker filter on restores exactly
            ' this selection.
            g_rep_filter_manuf_list = GET_LIST2(lstManuf)
        Else
            g_rep_filter_manuf = "N"
            g_rep_filter_manuf_list = ""
        End If

        If chkCategory.Checked = True Then
            g_rep_filter_cat = "Y"
            g_rep_filter_cat_list = GET_LIST2(lstCategory)
        Else
            g_rep_filter_cat = "N"
            g_rep_filter_cat_list = ""
        End If

        If chkFilterStore.Checked = True Then
            g_rep_filter_store = "Y"
            g_rep_filter_store_list = GET_LIST2(lstStore)
        Else
            g_rep_filter_store = "N"
            g_rep_filter_store_list = ""
        End If

        If chkFilterSource.Checked = True Then
            g_rep_filter_source = "Y"
            g_rep_filter_source_list = GET_LIST2(lstSource)
        Else
            g_rep_filter_source = "N"
            g_rep_filter_source_list = ""
        End If

        If chkSpecificItem.Checked = True Then
            g_rep_filter_item = "Y"
            g_rep_filter_item_sku = lblUPCSCAN.Text
        Else
            g_rep_filter_item = "N"
            g_rep_filter_item_sku = ""
        End If

        If chkFilterCustomer.Checked = True Then
            g_rep_filter_customer = "Y"
            g_rep_filter_customer_id = lblCustomer_Id.Text
            g_rep_filter_customer_name = lblCustomer_Name.Text
        Else
            g_rep_filter_customer = "N"
            ' Matches the -1 that Load assigns when no customer filter is restored.
            g_rep_filter_customer_id = -1
            g_rep_filter_customer_name = ""
        End If

        If chkHideCostProfit.Checked = True Then
            g_rep_filter_hidecostprofit = "Y"
        Else
            g_rep_filter_hidecostprofit = "N"
        End If


    End Sub

    ''' <summary>
    ''' Runs only when the hidden lblREPNAME has been set to BOOKED_SALES before the form is shown;
    ''' otherwise the click does nothing. The grid's report name picks its layout, and its SQL text
    ''' boxes receive the queries from GEN_SQL.
    ''' </summary>
    Private Sub txtDisplayReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDisplayReport.Click

        Dim frmREPORTGRID_POPUP As frmReportGrid
        If Me.lblREPNAME.Text = "BOOKED_SALES" Then

            frmREPORTGRID_POPUP = New frmReportGrid

            If Me.chkHideCostProfit.Checked = True Then frmREPORTGRID_POPUP.lblHideCost.Text = "Y"

            If optByLineItem.Checked Then
                frmREPORTGRID_POPUP.lblREPNAME.Text = "BOOKED_SALES"
                frmREPORTGRID_POPUP.lblREPDISPTITLE.Text = "Sales Order Report"
            End If
            If optByCategory.Checked Then
                frmREPORTGRID_POPUP.lblREPNAME.Text = "BOOKED_SALES_CAT"
                frmREPORTGRID_POPUP.lblREPDISPTITLE.Text = "Sales Order Report by Category"
            End If

            ' The category layout needs two queries: the category list in txtSQLTEXT and the
            ' detail lines in txtSQLTEXT2.
            If optByCategory.Checked Then
                frmREPORTGRID_POPUP.txtSQLTEXT.Text = GEN_SQL(1)
                frmREPORTGRID_POPUP.txtSQLTEXT2.Text = GEN_SQL(2)
            End If
            ' In the line-item layout, All and Products use the detail query from call 2. The
            ' other four types use call 4.
            If optByLineItem.Checked And (optAll.Checked Or optProducts.Checked) Then
                frmREPORTGRID_POPUP.txtSQLTEXT.Text = GEN_SQL(2)
            End If
            If optByLineItem.Checked And (optServices.Checked Or optMisc.Checked Or optGiftCards.Checked Or optDeposits.Checked) Then
                frmREPORTGRID_POPUP.txtSQLTEXT.Text = GEN_SQL(4)
            End If
            frmREPORTGRID_POPUP.lblCatList.Text = GET_LIST3(lstCategory)
            frmREPORTGRID_POPUP.lblManufList.Text = GET_LIST3(lstManuf)
            frmREPORTGRID_POPUP.ShowDialog()
            ' A positive g_get_order after the grid closes also closes this window.
            If g_get_order > 0 Then Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Runs p_sql into p_dt and turns its CUSTOMER_ID column into a SQL condition. For example, ids
    ''' 5 and 9 give "CUSTOMER_ID IN (5,9,)", and the Replace removes the trailing comma. With no
    ''' rows it returns "1=0", which matches nothing.
    ''' </summary>
    Public Function get_customer_id_inclause(ByRef p_dt As DataTable, ByVal p_sql As String) As String
        Dim c_row As DataRow
        SQL_DATATABLE(p_dt, p_sql, usedb, "")
        get_customer_id_inclause = "1=0"
        If p_dt.Rows.Count > 0 Then
            get_customer_id_inclause = "CUSTOMER_ID IN ("
            For Each c_row In p_dt.Rows
                get_customer_id_inclause = get_customer_id_inclause & c_row("CUSTOMER_ID") & ","
            Next
            get_customer_id_inclause = get_customer_id_inclause & ")"
            get_customer_id_inclause = Replace(get_customer_id_inclause, ",)", ")")
        End If
    End Function

    ''' <summary>
    ''' Enables the source list while the filter is on. Turning the filter off unchecks every
    ''' source, so GET_SOURCE_LIST and the saved list start empty.
    ''' </summary>
    Private Sub chkFilterSource_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFilterSource.CheckedChanged
        Dim myListCount, ctr1 As Object

        If chkFilterSource.Checked = True Then
            lstSource.Enabled = True
        Else
            lstSource.Enabled = False
            myListCount = lstSource.Items.Count
            If myListCount > 0 Then
                For ctr1 = 0 To myListCount - 1
                    lstSource.SetItemChecked(ctr1, False)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Select All for sources acts only while the source filter is on.
    ''' </summary>
    Private Sub cmdsall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsall.Click
        Dim myListCount, ctr1 As Object

        If chkFilterSource.Checked = True Then
            myListCount = lstSource.Items.Count
            If myListCount > 0 Then
                For ctr1 = 0 To myListCount - 1
                    lstSource.SetItemChecked(ctr1, True)
                Next
            End If
        End If
    End Sub

    Private Sub cmdsclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsclear.Click
        Dim myListCount, ctr1 As Object

        myListCount = lstSource.Items.Count
        If myListCount > 0 Then
            For ctr1 = 0 To myListCount - 1
                lstSource.SetItemChecked(ctr1, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The item-type options and their connector lines are shown only in the line-item layout.
    ''' </summary>
    Private Sub optByLineItem_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optByLineItem.CheckedChanged
        If optByLineItem.Checked Then
            chkFilterCustomer.Enabled = True
            Me.line1.Visible = True
            Me.line2.Visible = True
            Me.panelParts.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Hides the item-type panel. Its selected option stays set, and GEN_SQL(2) still reads
    ''' optProducts.
    ''' </summary>
    Private Sub optByCategory_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optByCategory.CheckedChanged
        If optByCategory.Checked Then
            chkFilterCustomer.Enabled = True
            Me.line1.Visible = False
            Me.line2.Visible = False
            Me.panelParts.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Enables the store list while the filter is on. Turning the filter off unchecks every store.
    ''' </summary>
    Private Sub chkFilterStore_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFilterStore.CheckedChanged
        Dim myListCount, ctr1 As Object

        If chkFilterStore.Checked = True Then
            lstStore.Enabled = True
        Else
            lstStore.Enabled = False
            myListCount = lstStore.Items.Count
            If myListCount > 0 Then
                For ctr1 = 0 To myListCount - 1
                    lstStore.SetItemChecked(ctr1, False)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Select All for stores acts only while the store filter is on.
    ''' </summary>
    Private Sub cmdstall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstall.Click
        Dim myListCount, ctr1 As Object

        If chkFilterStore.Checked = True Then
            myListCount = lstStore.Items.Count
            If myListCount > 0 Then
                For ctr1 = 0 To myListCount - 1
                    lstStore.SetItemChecked(ctr1, True)
                Next
            End If
        End If
    End Sub

    Private Sub cmdstclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstclear.Click

        Dim myListCount, ctr1 As Object

        myListCount = lstStore.Items.Count
        If myListCount > 0 Then
            For ctr1 = 0 To myListCount - 1
                lstStore.SetItemChecked(ctr1, False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Reloads the user list with or without deleted users, then returns to index 0 so the
    ''' selection never points at a different user after the reload.
    ''' </summary>
    Private Sub chkIncludeDeleted_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIncludeDeleted.CheckedChanged
        If chkIncludeDeleted.Checked Then
            LOAD_COMBOBOX(dt, "SELECT * FROM POS_USERS ORDER BY USERID", "UserId", cboUSERID, "<All Users>", False)
        Else
            LOAD_COMBOBOX(dt, "SELECT * FROM POS_USERS WHERE ISDELETED='N' ORDER BY USERID", "UserId", cboUSERID, "<All Users>", False)
        End If
        cboUSERID.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Refills the maker and category lists from product rows whenever Products is chosen.
    ''' </summary>
    Private Sub optProducts_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optProducts.CheckedChanged
        If optProducts.Checked Then
            LOAD_COMBOBOX(dt, "SELECT Distinct(Author) as Manuf FROM POS_PRODUCTS WHERE ptype='PRODUCT' and (Author is Not Null and Author <> '') ORDER BY Author", "Manuf", lstManuf, "", False)
            LOAD_COMBOBOX(dt, "SELECT Distinct(Category) as Cate FROM POS_PRODUCTS WHERE ptype='PRODUCT' and (Category is Not Null and Category <> '') ORDER BY Category", "Cate", lstCategory, "", False)
        End If
    End Sub

    ''' <summary>
    ''' Keeps start no later than end by pulling the start date back. Setting it raises the start
    ''' handler, whose test is then false, so the two handlers do not loop.
    ''' </summary>
    Private Sub dtSELDATEEND_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtSELDATEEND.ValueChanged
        If dtSELDATE.Value > dtSELDATEEND.Value Then
            dtSELDATE.Value = dtSELDATEEND.Value
        End If
    End Sub

    ''' <summary>
    ''' The mirror rule: a start date past the end pushes the end date forward to match.
    ''' </summary>
    Private Sub dtSELDATE_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtSELDATE.ValueChanged
        If dtSELDATE.Value > dtSELDATEEND.Value Then
            dtSELDATEEND.Value = dtSELDATE.Value
        End If
    End Sub

End Class
