Imports Microsoft.VisualBasic

Public Class frmReportGrid
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Main result table. FORMAT_DT binds its DefaultView to the grid, and cmdvieworder, printing
    ''' and export all index rows by that view's order.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Holds the txtSQLTEXT2 result: movement rows per product in NEWITEM mode, extra rows appended
    ''' to dt in BOOKED_SALES, and the sales lines summed per category in BOOKED_SALES_CAT.
    ''' </summary>
    Dim dt2 As New DataTable
    Dim dt3 As New DataTable
    ''' <summary>
    ''' Customer lookup, filtered by CUSTOMER_ID to fill CUSTOMER_NAME in the booked-sales report.
    ''' </summary>
    Dim dtcust As New DataTable
    ''' <summary>
    ''' Product lookup keyed on InvCtl and matched against each row's UPC_SCAN, to copy Category and
    ''' the Author column (into Manufacturer) onto report rows.
    ''' </summary>
    Dim dtcatman As New DataTable
    ''' <summary>
    ''' Row variables shared by several methods as loop variables. CALC_FIELDS iterates with dr, so
    ''' calling it from inside a For Each over dr would move the outer loop's current row.
    ''' </summary>
    Dim dr As DataRow
    Dim dr2 As DataRow
    Dim dr3 As DataRow
    Dim drv As DataRowView
    Dim drv2 As DataRowView
    Dim drcust As DataRow
    ''' <summary>
    ''' Status label supplied from outside the class. Nothing here assigns it, yet Load writes to it
    ''' for the INVENTORY report, so it must be set before the form is shown.
    ''' </summary>
    Friend lblstatus As Label
    ''' <summary>
    ''' Running totals written by CALC_FIELDS and by the category loop in Load, then turned into the
    ''' txtTOTAL label texts. Each report path resets them before it sums.
    ''' </summary>
    Dim d_total_qty_recv As Double
    Dim d_total_qty_sold As Double
    Dim d_total_qty As Double
    Dim d_total_our As Double
    Dim d_total_cost As Double
    Dim d_total_profit As Double
    Dim d_total_cost_qty As Double
    ''' <summary>
    ''' Set by DataGrid1_MouseDown when the press lands on a column header, so the double-click
    ''' handlers can ignore header double-clicks instead of opening an order.
    ''' </summary>
    Dim colheadclick As Boolean

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The hidden labels and text boxes act as parameters filled in before the form loads:
    ''' lblREPNAME picks the report, txtSQLTEXT to txtSQLTEXT3 hold the queries, and lblINVOPT,
    ''' lblHideCost, lblReorderLevel, lblCatList and lblManufList pick options. Each branch fills dt
    ''' and writes totals into the txtTOTAL labels, then FORMAT_DT builds grid columns that match
    ''' the report.
    ''' </summary>
    Private Sub frmReportGrid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If lblREPNAME.Text = "INVENTORY" Then
            lblstatus.Text = "Running Query"
            ' DoEvents lets the status text paint before the query blocks the UI thread.
            System.Windows.Forms.Application.DoEvents()
            SQL_DATATABLE(dt, txtSQLTEXT.Text, usedb, "")
            ' In NEWITEM mode dt holds one row per product and dt2 holds that product's movement
            ' rows. Stock, value and profit for each product are rebuilt from the movements
            ' instead of being read from dt.
            If lblINVOPT.Text = "NEWITEM" Then
                cmdvieworder.Enabled = False
                SQL_DATATABLE(dt2, txtSQLTEXT2.Text, usedb, "")
                ' Run on dt2 so the footer totals come from the individual movements rather than
                ' from the product rows in dt.
                CALC_FIELDS(dt2)
                Dim i As Long = 0
                ' For each product, its movements are selected through dt2's view by UPC_SCAN.
                ' Received adds to In_Stock and Sold subtracts, so received 10 and sold 3 gives
                ' In_Stock 7; total_cost adds the movement's total_cost in both cases.
                For Each dr In dt.Rows
                    ' Reset first because the per-movement sums below add onto these columns.
                    dr.Item("In_Stock") = 0
                    dr.Item("total_cost") = 0
                    dr.Item("profit") = 0
                    dt2.DefaultView.RowFilter = "UPC_SCAN='" & dr.Item("UPC_SCAN") & "'"
                    For Each drv2 In dt2.DefaultView
                        dr.Item("profit") = dr.Item("profit") + drv2.Item("profit")
                        ' The NEW_ITEM movement supplies the date and user shown in the date and
                        ' user columns.
                        If drv2.Item("ADJUST_TYPE") = "NEW_ITEM" Then
                            dr.Item("LAST_UPDATE") = Format(drv2.Item("LAST_UPDATE"), "MM/dd/yyyy")
                            dr.Item("USER_SALESPERSON") = drv2.Item("USER_SALESPERSON")
                        End If
                        If drv2.Item("SOLD_RECV") = "Received" Then
                            dr.Item("In_Stock") = dr.Item("In_Stock") + drv2.Item("Quantity")
                            dr.Item("total_cost") = dr.Item("total_cost") + drv2.Item("total_cost")
                        End If
                        If drv2.Item("SOLD_RECV") = "Sold" Then
                            dr.Item("In_Stock") = dr.Item("In_Stock") - drv2.Item("Quantity")
                            dr.Item("total_cost") = dr.Item("total_cost") + drv2.Item("total_cost")
                        End If
                    Next
                    i = i + 1
                    lblstatus.Text = "Recalculating..." & i & " of " & dt.Rows.Count
                    System.Windows.Forms.Application.DoEvents()
                Next
                ' "-1" is the default and turns the check off. Any other number hides products
                ' whose stock is above reorder level plus this margin: reorder level 5 with margin
                ' 3 hides a product with 12 in stock, since 12 > 8.
                If lblReorderLevel.Text * 1 <> -1 Then
                    For Each dr In dt.Rows
                        If dr.Item("In_Stock") > dr.Item("reorder_level") + lblReorderLevel.Text Then
                            ' FORMAT_DT's row filter excludes this marker value from the view; the
                            ' row itself stays in dt.
                            dr.Item("PRODUCT_ITEM") = "XXXXXXXXXXYZ"
                        End If
                    Next
                End If
            Else
                ' Without NEWITEM, the rows in dt are the movement rows themselves and are
                ' totalled directly.
                CALC_FIELDS(dt)
            End If
            txtTOTAL1.Text = ""
            txtTOTAL2.Text = ""
            txtTOTAL6.Text = ""
            ' Net quantity on hand: 50 received and 20 sold gives 30.
            d_total_qty = d_total_qty_recv - d_total_qty_sold
            txtTOTAL2.Text = "Qty Sold: " & d_total_qty_sold
            txtTOTAL6.Text = "Value: " & FormatCurrency(d_total_cost_qty, 2)
            txtTOTAL1.Text = "Qty Rec'd: " & d_total_qty_recv
            txtTOTAL3.Text = "Total Qty: " & d_total_qty
            txtTOTAL4.Text = "Amt. Sold: " & FormatCurrency(d_total_our, 2)
            txtTOTAL5.Text = "Prof. on Sold: " & FormatCurrency(d_total_profit, 2)
            lblstatus.Text = ""
            System.Windows.Forms.Application.DoEvents()
        End If
        If lblREPNAME.Text = "BOOKED_SALES" Then
            ' Loaded before the main query so category and manufacturer can be filled in per row
            ' below.
            SQL_DATATABLE(dtcatman, "SELECT InvCtl, Category, Author FROM POS_PRODUCTS", usedb, "")
            SQL_DATATABLE(dt, txtSQLTEXT.Text, usedb, "")
            If txtSQLTEXT2.Text <> "" Then
                SQL_DATATABLE(dt2, txtSQLTEXT2.Text, usedb, "")
            End If
            ' dt2 stays empty when no second query is given, so nothing is appended. Copying
            ' through ItemArray needs dt2's columns to line up with dt's by position and count.
            If dt2.Rows.Count > 0 Then
                For Each dr2 In dt2.Rows
                    dr = dt.NewRow
                    dr.ItemArray = dr2.ItemArray
                    dt.Rows.Add(dr)
                Next
            End If
            Dim myLong As Object
            ' The customer-name fill, category/manufacturer fill and both filters all run only
            ' when this call returns more than zero.
            If SQL_DATATABLE(dtcust, "SELECT CUSTOMER_ID,CUST_LASTNAME,CUST_FIRSTNAME FROM POS_CUSTOMERS", usedb, "") > 0 Then
                For Each dr In dt.Rows
                    ' Rows with a customer id of zero or less keep their CUSTOMER_NAME. A name is
                    ' filled only when exactly one customer matches, written as last name, comma,
                    ' first name.
                    If dr.Item("CUSTOMER_ID") > 0 Then
                        dtcust.DefaultView.RowFilter = "CUSTOMER_ID=" & dr.Item("CUSTOMER_ID")
                        If dtcust.DefaultView.Count = 1 Then
                            myLong = FN(dtcust.DefaultView(0).Item("CUST_LASTNAME"))
                            myLong = myLong & ", " & FN(dtcust.DefaultView(0).Item("CUST_FIRSTNAME"))
                            dr.Item("CUSTOMER_NAME") = myLong
                        End If
                    End If

                    ' Category and Manufacturer are overwritten only when exactly one product
                    ' matches the row's UPC_SCAN.
                    dtcatman.DefaultView.RowFilter = "InvCtl='" & dr.Item("UPC_SCAN") & "'"
                    If dtcatman.DefaultView.Count = 1 Then
                        dr.Item("Category") = FN(dtcatman.DefaultView(0).Item("Category"))
                        dr.Item("Manufacturer") = FN(dtcatman.DefaultView(0).Item("Author"))
                    End If
                    ' lblCatList holds the allowed categories, each followed by a pipe, such as
                    ' "Bats|Gloves|". A row in Gloves matches "Gloves|" and stays, while a row in
                    ' Balls is marked for deletion. While a list is set, an empty category is
                    ' always marked.
                    If Trim(lblCatList.Text) <> "" Then
                        If FN(dr.Item("Category")) = "" Then
                            dr.Item("Category") = "XXXDELETEXXX"
                        End If
                        If InStr(lblCatList.Text, FN(dr.Item("Category")) & "|") = 0 Then
                            dr.Item("Category") = "XXXDELETEXXX"
                        End If
                    End If
                    ' Same rule for manufacturers against lblManufList. A row is dropped if either
                    ' its category or its manufacturer is marked.
                    If Trim(lblManufList.Text) <> "" Then
                        If FN(dr.Item("Manufacturer")) = "" Then
                            dr.Item("Manufacturer") = "XXXDELETEXXX"
                        End If
                        If InStr(lblManufList.Text, FN(dr.Item("Manufacturer")) & "|") = 0 Then
                            dr.Item("Manufacturer") = "XXXDELETEXXX"
                        End If
                    End If
                Next
                ' Marked rows are removed after the loop rather than inside For Each. The index
                ' advances only when nothing is removed, because RemoveAt shifts the next row into
                ' position i.
                Dim i As Long = 0
                While i < dt.Rows.Count
                    If dt.Rows(i).Item("Category") = "XXXDELETEXXX" Or _
                    dt.Rows(i).Item("Manufacturer") = "XXXDELETEXXX" Then
                        dt.Rows.RemoveAt(i)
                    Else
                        i = i + 1
                    End If
                End While
            End If
            d_total_profit = 0
            d_total_qty = 0
            d_total_qty_recv = 0
            d_total_qty_sold = 0
            d_total_cost = 0
            d_total_our = 0
            ' Row profit here is OUR_PRICE minus COST times QUANTITY, so OUR_PRICE is treated as
            ' the line amount. For example, price 30, cost 8 and quantity 3 gives profit 6.
            CALC_FIELDS(dt)
            txtTOTAL1.Text = "Tot. Qty Sold: " & d_total_qty_sold
            txtTOTAL2.Text = "Tot. Cost: " & FormatCurrency(d_total_cost, 2)
            txtTOTAL3.Text = "Amt. Sold: " & FormatCurrency(d_total_our, 2)
            txtTOTAL4.Text = "Prof. on Sold: " & FormatCurrency(d_total_profit, 2)
            txtTOTAL5.Text = ""
            txtTOTAL6.Text = ""
        End If

        If lblREPNAME.Text = "BOOKED_SALES_CAT" Then
            SQL_DATATABLE(dtcatman, "SELECT InvCtl, Category, Author FROM POS_PRODUCTS", usedb, "")
            SQL_DATATABLE(dt, txtSQLTEXT.Text, usedb, "")
            If txtSQLTEXT2.Text <> "" Then
                SQL_DATATABLE(dt2, txtSQLTEXT2.Text, usedb, "")
            End If
            If txtSQLTEXT3.Text <> "" Then
                SQL_DATATABLE(dt3, txtSQLTEXT3.Text, usedb, "")
            End If
            ' dt2 holds the individual sales lines, which get category and manufacturer here. The
            ' filters run only for lines with exactly one product match, so lines without a match
            ' are never dropped by them.
            For Each dr2 In dt2.Rows
                dtcatman.DefaultView.RowFilter = "InvCtl='" & dr2.Item("UPC_SCAN") & "'"
                If dtcatman.DefaultView.Count = 1 Then
                    dr2.Item("Category") = FN(dtcatman.DefaultView(0).Item("Category"))
                    dr2.Item("Manufacturer") = FN(dtcatman.DefaultView(0).Item("Author"))
                    If Trim(lblCatList.Text) <> "" Then
                        If FN(dr2.Item("Category")) = "" Then
                            dr2.Item("Category") = "XXXDELETEXXX"
                        End If
                        If InStr(lblCatList.Text, FN(dr2.Item("Category")) & "|") = 0 Then
                            dr2.Item("Category") = "XXXDELETEXXX"
                        End If
                    End If
                    If Trim(lblManufList.Text) <> "" Then
                        If FN(dr2.Item("Manufacturer")) = "" Then
                            dr2.Item("Manufacturer") = "XXXDELETEXXX"
                        End If
                        If InStr(lblManufList.Text, FN(dr2.Item("Manufacturer")) & "|") = 0 Then
                            dr2.Item("Manufacturer") = "XXXDELETEXXX"
                        End If
                    End If
                End If
            Next
            ' Same in-place deletion as in BOOKED_SALES: the index stays put after each RemoveAt.
            Dim i As Long = 0
            While i < dt2.Rows.Count
                If dt2.Rows(i).Item("Category") = "XXXDELETEXXX" Or _
                dt2.Rows(i).Item("Manufacturer") = "XXXDELETEXXX" Then
                    dt2.Rows.RemoveAt(i)
                Else
                    i = i + 1
                End If
            End While
            d_total_profit = 0
            d_total_qty = 0
            d_total_qty_recv = 0
            d_total_qty_sold = 0
            d_total_cost = 0
            d_total_our = 0
            ' With no category filter, a "--------" row is added to dt to collect the lines whose
            ' category is empty.
            If Trim(lblCatList.Text) = "" Then
                dr = dt.NewRow
                dr.Item("Category") = "--------"
                dt.Rows.Add(dr)
            End If
            ' dt is expected to hold one row per category. Its amount columns are zeroed so they
            ' can be built up from dt2 below.
            For Each dr In dt.Rows
                dr.Item("Cost") = 0.0
                dr.Item("OUR_PRICE") = 0.0
                dr.Item("Profit") = 0.0
                dr.Item("Quantity") = 0
            Next
            ' Each category row scans every line in dt2, so the work grows as categories times
            ' lines. Cost adds unit cost times quantity, and profit adds line amount less that
            ' cost. Lines (amount 30, cost 8, qty 3) and (20, 5, 2) give cost 34, amount 50 and
            ' profit 16.
            For Each dr In dt.Rows
                For Each dr2 In dt2.Rows
                    If dr.Item("Category") = dr2.Item("Category") Or (dr.Item("Category") = "--------" And FN(dr2.Item("Category")) = "") Then
                        dr.Item("Cost") = dr.Item("Cost") + dr2.item("Cost") * dr2.item("QUANTITY")
                        dr.Item("OUR_PRICE") = dr.Item("OUR_PRICE") + dr2.Item("OUR_PRICE")
                        dr.Item("Profit") = dr.Item("Profit") + (dr2.item("OUR_PRICE") - dr2.item("Cost") * dr2.item("QUANTITY"))
                        dr.Item("Quantity") = dr.Item("Quantity") + dr2.Item("Quantity")
                    End If
                Next
                ' Grand totals are summed from each category row once it is complete; this report
                ' does not use CALC_FIELDS.
                d_total_cost = d_total_cost + dr.Item("COST")
                d_total_our = d_total_our + dr.Item("OUR_PRICE")
                d_total_qty_sold = d_total_qty_sold + dr.Item("QUANTITY")
                d_total_profit = d_total_profit + dr.Item("Profit")
            Next
            txtTOTAL1.Text = "Total Qty Sold: " & d_total_qty_sold
            txtTOTAL2.Text = "Total Cost: " & FormatCurrency(d_total_cost, 2)
            txtTOTAL3.Text = "Amt. Sold: " & FormatCurrency(d_total_our, 2)
            txtTOTAL4.Text = "Profit on Sold: " & FormatCurrency(d_total_profit, 2)
            txtTOTAL5.Text = ""
            txtTOTAL6.Text = ""
            cmdvieworder.Enabled = False
        End If
        FORMAT_DT()
    End Sub

    ''' <summary>
    ''' Resets every running total, then walks p_dt once, writing Profit into each row and adding to
    ''' the totals according to lblREPNAME. Callers read the totals from the fields afterwards; no
    ''' useful value is returned.
    ''' </summary>
    Private Function CALC_FIELDS(ByRef p_dt As DataTable)

        d_total_qty_recv = 0
        d_total_qty_sold = 0
        d_total_qty = 0
        d_total_our = 0
        d_total_profit = 0
        d_total_cost = 0
        d_total_cost_qty = 0
        For Each dr In p_dt.Rows
            dr.Item("Profit") = 0.0
            If lblREPNAME.Text = "INVENTORY" Then
                ' Inventory value sums each row's TOTAL_COST whatever the row type.
                d_total_cost_qty = d_total_cost_qty + dr.Item("TOTAL_COST")
            End If
            ' Booked-sales rows add OUR_PRICE as it stands but multiply COST by QUANTITY, for both
            ' the totals and the row profit.
            If lblREPNAME.Text = "BOOKED_SALES" Or lblREPNAME.Text = "BOOKED_SALES_CAT" Then
                d_total_qty_sold = d_total_qty_sold + dr.Item("QUANTITY")
                d_total_cost = d_total_cost + dr.Item("COST") * dr.Item("QUANTITY")
                d_total_our = d_total_our + dr.Item("OUR_PRICE")
                dr.Item("Profit") = CDbl(dr.Item("OUR_PRICE")) - CDbl(dr.Item("COST")) * CDbl(dr.Item("QUANTITY"))
                d_total_profit = d_total_profit + dr.Item("Profit")
            End If
            ' Inventory rows are split by SOLD_RECV. Received only adds to the received quantity.
            ' Sold, Service and Parts/Misc rows count as sold, with price and cost multiplied by
            ' quantity: price 10, cost 6, quantity 2 gives profit 20 - 12 = 8. Any other value
            ' leaves Profit at zero and adds to no total.
            If lblREPNAME.Text = "INVENTORY" Then
                dr.Item("Profit") = 0.0
                If dr.Item("SOLD_RECV") = "Received" Then
                    d_total_qty_recv = d_total_qty_recv + dr.Item("QUANTITY")
                End If
                If dr.Item("SOLD_RECV") = "Sold" Then
                    d_total_qty_sold = d_total_qty_sold + dr.Item("QUANTITY")
                    d_total_cost = d_total_cost + dr.Item("COST") * dr.Item("QUANTITY")
                    d_total_our = d_total_our + dr.Item("OUR_PRICE") * dr.Item("QUANTITY")
                    dr.Item("Profit") = CDbl(dr.Item("OUR_PRICE")) * CDbl(dr.Item("QUANTITY")) - CDbl(dr.Item("COST")) * CDbl(dr.Item("QUANTITY"))
                    d_total_profit = d_total_profit + dr.Item("Profit")
                End If
                If dr.Item("SOLD_RECV") = "Service" Then
                    dr.Item("Profit") = CDbl(dr.Item("OUR_PRICE")) * CDbl(dr.Item("QUANTITY")) - CDbl(dr.Item("COST")) * CDbl(dr.Item("QUANTITY"))
                    d_total_qty_sold = d_total_qty_sold + dr.Item("QUANTITY")
                    d_total_cost = d_total_cost + dr.Item("COST") * dr.Item("QUANTITY")
                    d_total_our = d_total_our + dr.Item("OUR_PRICE") * dr.Item("QUANTITY")
                    d_total_profit = d_total_profit + dr.Item("Profit")
                End If
                If dr.Item("SOLD_RECV") = "Parts/Misc" Then
                    dr.Item("Profit") = CDbl(dr.Item("OUR_PRICE")) * CDbl(dr.Item("QUANTITY")) - CDbl(dr.Item("COST")) * CDbl(dr.Item("QUANTITY"))
                    d_total_qty_sold = d_total_qty_sold + dr.Item("QUANTITY")
                    d_total_cost = d_total_cost + dr.Item("COST") * dr.Item("QUANTITY")
                    d_total_our = d_total_our + dr.Item("OUR_PRICE") * dr.Item("QUANTITY")
                    d_total_profit = d_total_profit + dr.Item("Profit")
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Rebuilds the grid's only table style for the current report and binds dt's view. Columns are
    ''' created one at a time and counted in intcolcount, starting at index 1 of arrays sized for 30
    ''' entries. When lblHideCost is "Y", the cost, value and profit columns are left out and some
    ''' text columns are widened.
    ''' </summary>
    Private Sub FORMAT_DT()
        Dim dgts(30) As DataGridColoredTextBoxColumn2
        Dim dgttb(30) As DataGridTextBox
        Dim dgts2 As New DataGridTableStyle
        Dim intcolcount As Long = 0
        dgts2.MappingName = ""
        dgts2.RowHeadersVisible = True
        dgts2.RowHeaderWidth = 20

        If lblREPNAME.Text = "INVENTORY" Then
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "PRODUCT_ITEM"
            dgts(intcolcount).HeaderText = "Product Item"
            dgts(intcolcount).Width = 140
            dgts(intcolcount).highlightcolumn = 0
            ' Hooking each column's edit text box means a double-click inside a cell also opens
            ' the order, not only a double-click on the grid surface.
            dgttb(intcolcount) = dgts(intcolcount).TextBox
            AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "MANUFACTURER"
            dgts(intcolcount).HeaderText = "Manufacturer"
            If lblHideCost.Text <> "Y" Then
                dgts(intcolcount).Width = 75
            Else
                dgts(intcolcount).Width = 95
            End If
            dgts(intcolcount).highlightcolumn = 0
            dgttb(intcolcount) = dgts(intcolcount).TextBox
            AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "UPC_SCAN"
            dgts(intcolcount).HeaderText = "UPC Scan"
            dgts(intcolcount).Width = 75
            dgts(intcolcount).highlightcolumn = 0
            dgttb(intcolcount) = dgts(intcolcount).TextBox
            AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            ' In NEWITEM mode the quantity column shows the computed In_Stock instead of a
            ' movement quantity.
            If lblINVOPT.Text = "NEWITEM" Then
                dgts(intcolcount).MappingName = "IN_STOCK"
            Else
                dgts(intcolcount).MappingName = "QUANTITY"
            End If
            dgts(intcolcount).HeaderText = "Qty"
            dgts(intcolcount).highlightcolumn = 0
            dgts(intcolcount).Width = 40
            dgttb(intcolcount) = dgts(intcolcount).TextBox
            AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "SOLD_RECV"
            dgts(intcolcount).HeaderText = "Sold/Recv"
            dgts(intcolcount).Width = 65
            dgts(intcolcount).highlightcolumn = 0
            dgttb(intcolcount) = dgts(intcolcount).TextBox
            AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            If lblINVOPT.Text = "NEWITEM" Then
                intcolcount = intcolcount + 1
                dgts(intcolcount) = New DataGridColoredTextBoxColumn2
                dgts(intcolcount).MappingName = "REORDER_LEVEL"
                dgts(intcolcount).HeaderText = "R/L"
                dgts(intcolcount).Width = 40
                dgts(intcolcount).highlightcolumn = 0
                dgttb(intcolcount) = dgts(intcolcount).TextBox
                AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
                dgts2.GridColumnStyles.Add(dgts(intcolcount))
            End If
            If lblHideCost.Text <> "Y" Then
                intcolcount = intcolcount + 1
                dgts(intcolcount) = New DataGridColoredTextBoxColumn2
                dgts(intcolcount).MappingName = "COST"
                dgts(intcolcount).HeaderText = "Cost"
                dgts(intcolcount).Width = 70
                dgts(intcolcount).Format = "$###,###,##0.00"
                dgts(intcolcount).highlightcolumn = 0
                dgttb(intcolcount) = dgts(intcolcount).TextBox
                AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
                dgts2.GridColumnStyles.Add(dgts(intcolcount))
                intcolcount = intcolcount + 1
                dgts(intcolcount) = New DataGridColoredTextBoxColumn2
                dgts(intcolcount).MappingName = "TOTAL_COST"
                dgts(intcolcount).HeaderText = "Value"
                dgts(intcolcount).Width = 90
                dgts(intcolcount).Format = "$###,###,##0.00"
                dgts(intcolcount).highlightcolumn = 0
                dgttb(intcolcount) = dgts(intcolcount).TextBox
                AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
                dgts2.GridColumnStyles.Add(dgts(intcolcount))
            End If
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "DiscPct"
            dgts(intcolcount).HeaderText = "Disc"
            dgts(intcolcount).Width = 55
            dgts(intcolcount).Format = "###0.00%"
            dgttb(intcolcount) = dgts(intcolcount).TextBox
            AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "OUR_PRICE"
            dgts(intcolcount).HeaderText = "Our Price"
            dgts(intcolcount).Width = 70
            dgts(intcolcount).Format = "$###,###,##0.00"
            dgts(intcolcount).highlightcolumn = 0
            dgttb(intcolcount) = dgts(intcolcount).TextBox
            AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            If lblHideCost.Text <> "Y" Then
                intcolcount = intcolcount + 1
                dgts(intcolcount) = New DataGridColoredTextBoxColumn2
                dgts(intcolcount).MappingName = "PROFIT"
                dgts(intcolcount).HeaderText = "Profit"
                dgts(intcolcount).Width = 77
                dgts(intcolcount).Format = "$###,###,##0.00"
                dgts(intcolcount).highlightcolumn = 0
                dgttb(intcolcount) = dgts(intcolcount).TextBox
                AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
                dgts2.GridColumnStyles.Add(dgts(intcolcount))
            End If
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "LAST_UPDATE"
            ' The same date column gets a different caption because in NEWITEM mode Load fills it
            ' from the NEW_ITEM movement.
            If lblINVOPT.Text <> "NEWITEM" Then
                dgts(intcolcount).HeaderText = "Last Update"
            Else
                dgts(intcolcount).HeaderText = "First Added"
            End If
            dgts(intcolcount).Width = 75
            dgts(intcolcount).Format = "d"
            dgts(intcolcount).highlightcolumn = 0
            dgttb(intcolcount) = dgts(intcolcount).TextBox
            AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "USER_SALESPERSON"
            dgts(intcolcount).HeaderText = "User"
            dgts(intcolcount).Width = 50
            dgts(intcolcount).highlightcolumn = 0
            dgttb(intcolcount) = dgts(intcolcount).TextBox
            AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            If lblINVOPT.Text <> "NEWITEM" Then
                intcolcount = intcolcount + 1
                dgts(intcolcount) = New DataGridColoredTextBoxColumn2
                dgts(intcolcount).MappingName = "ORDER_NO"
                dgts(intcolcount).HeaderText = "SO#"
                dgts(intcolcount).Width = 40
                dgts(intcolcount).highlightcolumn = 0
                dgttb(intcolcount) = dgts(intcolcount).TextBox
                AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
                dgts2.GridColumnStyles.Add(dgts(intcolcount))
            End If
            ' The view is made read-only so the grid cannot add, edit or delete report rows.
            dt.DefaultView.AllowNew = False
            dt.DefaultView.AllowEdit = False
            dt.DefaultView.AllowDelete = False
            ' Hides the products marked by the reorder-level check in Load. The filter is on the
            ' view, which printing and export also read.
            If lblReorderLevel.Text * 1 <> -1 Then
                dt.DefaultView.RowFilter = "PRODUCT_ITEM<>'XXXXXXXXXXYZ'"
            End If
            Me.DataGrid1.TableStyles.Clear()
            Me.DataGrid1.TableStyles.Add(dgts2)
            DataGrid1.DataSource = dt.DefaultView
            DataGrid1.Refresh()

        End If
        If lblREPNAME.Text = "BOOKED_SALES" Then
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "UPC_SCAN"
            dgts(intcolcount).HeaderText = "UPC Scan"
            dgts(intcolcount).Width = 65
            dgts(intcolcount).highlightcolumn = 0
            dgttb(intcolcount) = dgts(intcolcount).TextBox
            AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "PRODUCT_ITEM"
            dgts(intcolcount).HeaderText = "Product Item"
            If lblHideCost.Text <> "Y" Then
                dgts(intcolcount).Width = 167
            Else
                dgts(intcolcount).Width = 220
            End If
            dgts(intcolcount).highlightcolumn = 0
            dgttb(intcolcount) = dgts(intcolcount).TextBox
            AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "MANUFACTURER"
            dgts(intcolcount).HeaderText = "Manufacturer"
            If lblHideCost.Text <> "Y" Then
                dgts(intcolcount).Width = 75
            Else
                dgts(intcolcount).Width = 90
            End If
            dgts(intcolcount).highlightcolumn = 0
            dgttb(intcolcount) = dgts(intcolcount).TextBox
            AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "CATEGORY"
            dgts(intcolcount).HeaderText = "Category"
            If lblHideCost.Text <> "Y" Then
                dgts(intcolcount).Width = 90
            Else
                dgts(intcolcount).Width = 105
            End If
            dgts(intcolcount).highlightcolumn = 0
            dgttb(intcolcount) = dgts(intcolcount).TextBox
            AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "CUSTOMER_NAME"
            dgts(intcolcount).HeaderText = "Customer"
            If lblHideCost.Text <> "Y" Then
                dgts(intcolcount).Width = 100
            Else
                dgts(intcolcount).Width = 165
            End If
            dgts(intcolcount).highlightcolumn = 0
            dgttb(intcolcount) = dgts(intcolcount).TextBox
            AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "QUANTITY"
            dgts(intcolcount).HeaderText = "Qty"
            dgts(intcolcount).highlightcolumn = 0
            dgts(intcolcount).Width = 40
            dgts(intcolcount).Alignment = HorizontalAlignment.Center
            dgttb(intcolcount) = dgts(intcolcount).TextBox
            AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            If lblHideCost.Text <> "Y" Then
                intcolcount = intcolcount + 1
                dgts(intcolcount) = New DataGridColoredTextBoxColumn2
                dgts(intcolcount).MappingName = "COST"
                dgts(intcolcount).HeaderText = "Cost"
                dgts(intcolcount).Width = 70
                dgts(intcolcount).Format = "$###,###,##0.00"
                dgts(intcolcount).highlightcolumn = 0
                dgts(intcolcount).Alignment = HorizontalAlignment.Center
                dgttb(intcolcount) = dgts(intcolcount).TextBox
                AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
                dgts2.GridColumnStyles.Add(dgts(intcolcount))
            End If
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "OUR_PRICE"
            dgts(intcolcount).HeaderText = "Amt. Sold"
            dgts(intcolcount).Width = 70
            dgts(intcolcount).Format = "$###,###,##0.00"
            dgts(intcolcount).Alignment = HorizontalAlignment.Center
            dgts(intcolcount).highlightcolumn = 0
            dgttb(intcolcount) = dgts(intcolcount).TextBox
            AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            If lblHideCost.Text <> "Y" Then
                intcolcount = intcolcount + 1
                dgts(intcolcount) = New DataGridColoredTextBoxColumn2
                dgts(intcolcount).MappingName = "PROFIT"
                dgts(intcolcount).HeaderText = "Profit"
                dgts(intcolcount).Width = 80
                dgts(intcolcount).Format = "$###,###,##0.00"
                dgts(intcolcount).highlightcolumn = 0
                dgts(intcolcount).Alignment = HorizontalAlignment.Center
                dgttb(intcolcount) = dgts(intcolcount).TextBox
                AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
                dgts2.GridColumnStyles.Add(dgts(intcolcount))
            End If
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "USER_SALESPERSON"
            dgts(intcolcount).HeaderText = "User"
            dgts(intcolcount).Width = 50
            dgts(intcolcount).highlightcolumn = 0
            dgttb(intcolcount) = dgts(intcolcount).TextBox
            AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "LAST_UPDATE"
            dgts(intcolcount).HeaderText = "Order Date"
            dgts(intcolcount).Width = 75
            dgts(intcolcount).Format = "d"
            dgts(intcolcount).highlightcolumn = 0
            dgttb(intcolcount) = dgts(intcolcount).TextBox
            AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "ORDER_NO"
            dgts(intcolcount).HeaderText = "SO #"
            dgts(intcolcount).Width = 40
            dgts(intcolcount).highlightcolumn = 0
            dgttb(intcolcount) = dgts(intcolcount).TextBox
            AddHandler dgttb(intcolcount).DoubleClick, AddressOf datagrid_mydoubleclick
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            Me.DataGrid1.TableStyles.Clear()
            Me.DataGrid1.TableStyles.Add(dgts2)
        End If
        ' The category summary columns get no double-click handlers, and both double-click
        ' handlers skip this report, so its rows never open an order.
        If lblREPNAME.Text = "BOOKED_SALES_CAT" Then

            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "CATEGORY"
            dgts(intcolcount).HeaderText = "Category"
            dgts(intcolcount).Width = 260
            dgts(intcolcount).highlightcolumn = 0
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "QUANTITY"
            dgts(intcolcount).HeaderText = "Qty"
            dgts(intcolcount).Alignment = HorizontalAlignment.Center
            dgts(intcolcount).highlightcolumn = 0
            dgts(intcolcount).Width = 80
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            If lblHideCost.Text <> "Y" Then
                intcolcount = intcolcount + 1
                dgts(intcolcount) = New DataGridColoredTextBoxColumn2
                dgts(intcolcount).MappingName = "COST"
                dgts(intcolcount).HeaderText = "Cost"
                dgts(intcolcount).Width = 100
                dgts(intcolcount).Format = "$###,###,##0.00"
                dgts(intcolcount).Alignment = HorizontalAlignment.Center
                dgts(intcolcount).highlightcolumn = 0
                dgts2.GridColumnStyles.Add(dgts(intcolcount))
            End If
            intcolcount = intcolcount + 1
            dgts(intcolcount) = New DataGridColoredTextBoxColumn2
            dgts(intcolcount).MappingName = "OUR_PRICE"
            dgts(intcolcount).HeaderText = "Amt. Sold"
            dgts(intcolcount).Width = 100
            dgts(intcolcount).Format = "$###,###,##0.00"
            dgts(intcolcount).highlightcolumn = 0
            dgts(intcolcount).Alignment = HorizontalAlignment.Center
            dgts2.GridColumnStyles.Add(dgts(intcolcount))
            If lblHideCost.Text <> "Y" Then
                intcolcount = intcolcount + 1
                dgts(intcolcount) = New DataGridColoredTextBoxColumn2
                dgts(intcolcount).MappingName = "PROFIT"
                dgts(intcolcount).HeaderText = "Profit"
                dgts(intcolcount).Width = 100
                dgts(intcolcount).Format = "$###,###,##0.00"
                dgts(intcolcount).highlightcolumn = 0
                dgts(intcolcount).Alignment = HorizontalAlignment.Center
                dgts2.GridColumnStyles.Add(dgts(intcolcount))
            End If
            Me.DataGrid1.TableStyles.Clear()
            Me.DataGrid1.TableStyles.Add(dgts2)
        End If
        ' Applied for every report after the branch-specific style is in place. The grid is reset
        ' to the first row, if any (Mono's grid throws on an empty one), and the shared
        ' g_currentrowindex2 is kept in step with it.
        dt.DefaultView.AllowNew = False
        dt.DefaultView.AllowEdit = False
        dt.DefaultView.AllowDelete = False
        DataGrid1.DataSource = dt.DefaultView
        DataGrid1.Refresh()
        If dt.DefaultView.Count > 0 Then DataGrid1.CurrentRowIndex = 0
        g_currentrowindex2 = 0
    End Sub

    ''' <summary>
    ''' Shared by every cell text box. It does nothing after a header press or for the category
    ''' summary; otherwise it acts like the View Sale Order button.
    ''' </summary>
    Private Sub datagrid_mydoubleclick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If colheadclick = True Then
            Exit Sub
        End If
        If lblREPNAME.Text <> "BOOKED_SALES_CAT" Then
            cmdvieworder_Click(sender, e)
        End If
    End Sub

    Private Sub DataGrid1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick
        If colheadclick = True Then
            Exit Sub
        End If
        If lblREPNAME.Text <> "BOOKED_SALES_CAT" Then
            cmdvieworder_Click(sender, e)
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
	End Sub

	''' <summary>
	''' Mirrors the grid's current row into g_currentrowindex2 whenever the selection moves.
	''' </summary>
	Private Sub DataGrid1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.CurrentCellChanged
        g_currentrowindex2 = DataGrid1.CurrentRowIndex
    End Sub

    ''' <summary>
    ''' Reads the current row of dt's view, which matches the grid's displayed order. Any report
    ''' other than BOOKED_SALES reads ORDER_NO into g_get_order. BOOKED_SALES chooses by LITYPE: "I"
    ''' goes to g_get_invoice and "S" to g_get_order, and other values do nothing. The form closes
    ''' only when the number is above zero.
    ''' </summary>
    Private Sub cmdvieworder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdvieworder.Click
        Dim rowindex As Integer
        rowindex = DataGrid1.CurrentRowIndex
        ' The index is -1 when the grid has no current row; on an empty report Mono's grid gives 0.
        If rowindex < 0 Or dt.DefaultView.Count = 0 Then Exit Sub
        If lblREPNAME.Text <> "BOOKED_SALES" Then
            g_get_order = CLng(dt.DefaultView.Item(rowindex).Item("ORDER_NO"))
            If g_get_order > 0 Then
                Me.Close()
            End If
        Else
            If dt.DefaultView.Item(rowindex).Item("LITYPE") = "I" Then
                g_get_invoice = CLng(dt.DefaultView.Item(rowindex).Item("ORDER_NO"))
                If g_get_invoice > 0 Then
                    Me.Close()
                End If
            End If
            If dt.DefaultView.Item(rowindex).Item("LITYPE") = "S" Then
                g_get_order = CLng(dt.DefaultView.Item(rowindex).Item("ORDER_NO"))
                If g_get_order > 0 Then
                    Me.Close()
                End If
            End If
        End If
    End Sub

    Private Sub cmdPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click
        ' Demo builds stop here; the same check guards printing and export.
        If demoversion Then
            MsgBox("Feature not available in this demo version!", MsgBoxStyle.ApplicationModal, "POS Pro Shop")
            Exit Sub
        End If
        ' The page content comes from the BeginPrint and PrintPage handlers, which the preview
        ' runs for this document.
        pdDOCUMENT.DefaultPageSettings.Landscape = True
        PrintPreviewDialog1.Document = pdDOCUMENT
        PrintPreviewDialog1.Left = 0
        PrintPreviewDialog1.Top = 0
        PrintPreviewDialog1.Width = 800
        PrintPreviewDialog1.Height = 650
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        If demoversion Then
            MsgBox("Feature not available in this demo version!", MsgBoxStyle.ApplicationModal, "POS Pro Shop")
            Exit Sub
        End If
        pdDOCUMENT.DefaultPageSettings.Landscape = True
        PrintDialog1.Document = pdDOCUMENT
        ' Only an OK result prints. The printer chosen in the dialog is copied onto the document
        ' before Print is called.
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim prtr As Object
            prtr = PrintDialog1.PrinterSettings.PrinterName
            pdDOCUMENT.DefaultPageSettings.Landscape = True
            pdDOCUMENT.PrinterSettings.PrinterName = prtr
            ' Under Mono a preview leaves its own controller on the document; print through the stand-in.
            pdDOCUMENT.PrintController = New PostScriptPrintController
            pdDOCUMENT.Print()
        End If
    End Sub

    ''' <summary>
    ''' Runs at the start of every print or preview, so paging always restarts at the first row.
    ''' After P_LOAD_ARRAY, PrintPage and the export read print_field_count and the print_field
    ''' arrays.
    ''' </summary>
    Private Sub pdDOCUMENT_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles pdDOCUMENT.BeginPrint
        Dim linesperpage As Double
        linesperpage = 41
        P_LOAD_ARRAY(dt, Me.DataGrid1)
        currow = 0
        ' pagecount is the row count divided by 41, rounded up: 100 rows give 3 pages, while 82
        ' rows give exactly 2.
        If (Int(dt.Rows.Count / linesperpage) = dt.Rows.Count / linesperpage) Then
            pagecount = Int(dt.Rows.Count / linesperpage)
        Else
            pagecount = Int(dt.Rows.Count / linesperpage) + 1
        End If
        pagenum = 0
    End Sub

    ''' <summary>
    ''' Called once per page. It prints the title, the page number and a header row at y 85, then
    ''' rows starting from currow. When mycurrenty passes 750, the next row index is saved in currow
    ''' and another page is requested. The totals line is printed only after the last row, so it
    ''' appears only on the final page.
    ''' </summary>
    Private Sub pdDOCUMENT_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdDOCUMENT.PrintPage
		Dim h As Integer
		Dim k As Integer
		e.PageSettings.Landscape = pdDOCUMENT.DefaultPageSettings.Landscape
		Dim ft As New Font("Arial", 10, FontStyle.Regular)
        Dim fftn As New Font("Arial Narrow", 10, FontStyle.Regular)
        P_SETFONT("Arial Narrow")
        P_PRINT(e, lblREPDISPTITLE.Text & " - " & g_main_company_name, -1, 30, 16, "BU")
        P_SETFONT("Arial Narrow")
        pagenum = pagenum + 1
        P_PRINT(e, "Page " & pagenum & " - " & pagecount, -1, 800, 12, "B")
        mycurrenty = 85
        For k = 1 To print_field_count
            Dim mydata As Object, mydataout As Object
            mydata = print_field_headertext(k)
            mydataout = P_SIZEWIDTH(e, mydata, fftn, print_field_width(k))
            P_PRINT(e, mydataout, print_field_pos(k), mycurrenty, 10, "BU;")
        Next
        P_PRINT(e, "", print_field_pos(1), mycurrenty, 10, "")
        ' Reads dt's view, so rows hidden by the reorder filter are not printed and the grid's
        ' current sort order is kept.
        For h = currow To dt.DefaultView.Count - 1
            If mycurrenty > 750 Then
                currow = h
                e.HasMorePages = True
                Return
            End If
            drv = dt.DefaultView(h)
            For k = 1 To print_field_count
                Dim mydata As Object, mydataout As Object
                mydata = drv.Item(print_field_mappingname(k))
                ' Dates, also those kept as text (One Product Per Line), use the short date format
                ' and fall back to "----" when the value is no date.
                ' Money columns use the same currency pattern as the grid.
                Select Case CStr(print_field_mappingname(k))
                    Case "LAST_UPDATE"
                        Try
                            mydata = Format(CDate(mydata), "d")
                        Catch ex As Exception
                            mydata = "----"
                        End Try
                    Case "OUR_PRICE"
                        mydata = Format(mydata, "$###,###,##0.00")
                    Case "PROFIT"
                        mydata = Format(mydata, "$###,###,##0.00")
                    Case "COST"
                        mydata = Format(mydata, "$###,###,##0.00")
                End Select
                mydataout = P_SIZEWIDTH(e, mydata, fftn, print_field_width(k))

                P_PRINT(e, mydataout, print_field_pos(k), mycurrenty, 10, ";")
            Next
            P_PRINT(e, "", print_field_pos(1), mycurrenty, 10, "")
        Next
        Dim mystring As String
        ' When costs are hidden, any total whose caption contains COST or PROFIT
        ' (case-insensitive) is left out. For example, "Tot. Cost: $12.00" is dropped while "Tot.
        ' Qty Sold: 5" is kept.
        If lblHideCost.Text <> "Y" Then
            mystring = txtTOTAL1.Text & "       "
            mystring = mystring & txtTOTAL2.Text & "       "
            mystring = mystring & txtTOTAL3.Text & "       "
            mystring = mystring & txtTOTAL4.Text & "       "
            mystring = mystring & txtTOTAL5.Text & "       "
            mystring = mystring & txtTOTAL6.Text
        Else
            If InStr(UCase(txtTOTAL1.Text), "COST") > 0 Or InStr(UCase(txtTOTAL1.Text), "PROFIT") > 0 Then
            Else
                mystring = txtTOTAL1.Text & "       "
            End If
            If InStr(UCase(txtTOTAL2.Text), "COST") > 0 Or InStr(UCase(txtTOTAL2.Text), "PROFIT") > 0 Then
            Else
                mystring = mystring & txtTOTAL2.Text & "       "
            End If
            If InStr(UCase(txtTOTAL3.Text), "COST") > 0 Or InStr(UCase(txtTOTAL3.Text), "PROFIT") > 0 Then
            Else
                mystring = mystring & txtTOTAL3.Text & "       "
            End If
            If InStr(UCase(txtTOTAL4.Text), "COST") > 0 Or InStr(UCase(txtTOTAL4.Text), "PROFIT") > 0 Then
            Else
                mystring = mystring & txtTOTAL4.Text & "       "
            End If
            If InStr(UCase(txtTOTAL5.Text), "COST") > 0 Or InStr(UCase(txtTOTAL5.Text), "PROFIT") > 0 Then
            Else
                mystring = mystring & txtTOTAL5.Text & "       "
            End If
            If InStr(UCase(txtTOTAL6.Text), "COST") > 0 Or InStr(UCase(txtTOTAL6.Text), "PROFIT") > 0 Then
            Else
                mystring = mystring & txtTOTAL6.Text
            End If
        End If
        P_PRINT(e, mystring, print_field_pos(1), mycurrenty + 20, 14, "B;")
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Records on every press whether it hit a column header, so the double-click that follows a
    ''' header click is ignored.
    ''' </summary>
    Private Sub DataGrid1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseDown
        Dim hitTestInfo As DataGrid.HitTestInfo

        hitTestInfo = DataGrid1.HitTest(e.X, e.Y)
        colheadclick = False
        If hitTestInfo.Type = DataGrid.HitTestType.ColumnHeader Then
            colheadclick = True
        End If
    End Sub

    ''' <summary>
    ''' Builds the whole CSV in memory from dt's view, using the same field list as printing, then
    ''' asks for a file name and writes the text in one call.
    ''' </summary>
    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        If demoversion Then
            MsgBox("Feature not available in this demo version!", MsgBoxStyle.ApplicationModal, "POS Pro Shop")
            Exit Sub
        End If
        Dim svfd_form As New SaveFileDialog
        Dim my_file As String
        Dim lung As Long
        Dim p_main As Boolean

        If demoversion Then
            MsgBox("Feature not available in this demo version!", MsgBoxStyle.ApplicationModal, "POS Pro Shop")
            Exit Sub
        End If
        Dim j As Object
        Dim drvrow As DataRowView
        P_LOAD_ARRAY(dt, Me.DataGrid1)
        p_main = True
        ' The button stays disabled while the rows are built and is re-enabled whether the save
        ' dialog is accepted or cancelled.
        cmdExport.Enabled = False
        Dim samevar As String
        samevar = ""
        ' Each header text is quoted and followed by a comma, so two fields give "Qty","Cost",
        ' with a trailing comma.
        For j = 1 To print_field_count
            samevar = samevar & """" & print_field_headertext(j) & """" & ","
        Next
        samevar = samevar & vbCrLf
        lung = 0
        For Each drvrow In Me.dt.DefaultView
            For j = 1 To print_field_count
                ' Each value is quoted. If reading a field throws, an empty field is written so
                ' the columns stay aligned.
                Try
                    samevar = samevar & """" & Replace("" & drvrow.Item(print_field_mappingname(j)), """", """""") & Chr(34) & ","
                Catch ex As Exception
                    samevar = samevar & ","
                End Try
            Next
            samevar = samevar & vbCrLf
            lung = lung + 1
            lblStatus2.Text = "Exporting: " & lung & " - " & Me.dt.DefaultView.Count
            System.Windows.Forms.Application.DoEvents()
        Next
        ' A closing line of empty fields, one comma per column, follows the data rows.
        For j = 1 To print_field_count
            samevar = samevar & ","
        Next
        samevar = samevar & vbCrLf
        If lblREPNAME.Text = "INVENTORY" Then
            my_file = "InventoryReportExport.CSV"
        End If
        If lblREPNAME.Text = "BOOKED_SALES" Then
            my_file = "SalesReportExport.CSV"
        End If

        svfd_form.RestoreDirectory = True
        svfd_form.FileName = my_file
        svfd_form.Filter = "Spreadsheet|*.csv"
        Dim choice As Object
        If svfd_form.ShowDialog() = DialogResult.OK Then
            Dim myFILENAME As String
            myFILENAME = svfd_form.FileName
            Try
                ' A StreamWriter with append set to False replaces any existing file, and
                ' WriteLine adds one more line break after the text.
                choice = New IO.StreamWriter(myFILENAME, False)
                choice.WriteLine(samevar)
                choice.Close()
                If lblREPNAME.Text = "INVENTORY" Then
                    MsgBox("Inventory Report Exported To: " & myFILENAME)
                End If
                If lblREPNAME.Text = "BOOKED_SALES" Then
                    MsgBox("Sales Report Exported To: " & myFILENAME)
                End If
            Catch ex As Exception
                ' Write errors are shown in a message box, and the button is still re-enabled
                ' below.
                MsgBox(ex.Message)
            End Try
            cmdExport.Enabled = True
            p_main = False
        Else
            cmdExport.Enabled = True
            p_main = False
        End If
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' On no rows Mono's grid throws on the keys that move its cell, Left or End among them.
        Return MyBase.ProcessCmdKey(msg, keyData) OrElse (DataGrid1.ContainsFocus AndAlso dt.DefaultView.Count = 0)
    End Function
End Class
