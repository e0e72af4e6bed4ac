Imports System.Data.SqlClient

Partial Public Class frmREPORT
    Inherits System.Windows.Forms.Form

    Private Sub cmdCLOSE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCLOSE.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Forces portrait layout and opens the end-of-day preview at a fixed 800 by 650 size at the
    ''' top-left corner. ShowDialog blocks until the user closes the preview, which drives the
    ''' document's page rendering.
    ''' </summary>
    Private Sub cmdPREVIEW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPREVIEW.Click
        pdEOD_ORDERTOTALS.DefaultPageSettings.Landscape = False
        PrintPreviewDialog1.Document = pdEOD_ORDERTOTALS
        PrintPreviewDialog1.Left = 0
        PrintPreviewDialog1.Top = 0
        PrintPreviewDialog1.Width = 800
        PrintPreviewDialog1.Height = 650
        PrintPreviewDialog1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Prints the end-of-day document only when the user confirms the print dialog; cancelling
    ''' prints nothing. The DataTable and mySQL variables are declared but never read here.
    ''' </summary>
    Private Sub cmdPRINT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPRINT.Click
        Dim myPRINTERDT As New DataTable
        Dim myPRINTER, mySQL As String
        myPRINTER = ""
        ' Attaching the document first makes the dialog show and edit that document's own printer
        ' settings, so the chosen printer name is copied back onto the same document before Print
        ' runs.
        PrintDialog1.Document = pdEOD_ORDERTOTALS
        If (PrintDialog1.ShowDialog() = DialogResult.OK) Then
            myPRINTER = PrintDialog1.PrinterSettings.PrinterName
            pdEOD_ORDERTOTALS.PrinterSettings.PrinterName = myPRINTER
            ' Under Mono a preview leaves its own controller on the document; print through the stand-in.
            pdEOD_ORDERTOTALS.PrintController = New PostScriptPrintController
            pdEOD_ORDERTOTALS.Print()
        End If
    End Sub

    ''' <summary>
    ''' Builds a parenthesised, single-quoted SQL IN list from the checked entries. For example,
    ''' checking "Acme" and "Bob's" gives ('Acme','Bob''s'). If the box is empty or nothing is
    ''' checked, it still returns a one-item list, so an "IN" clause built from it stays
    ''' well-formed.
    ''' </summary>
    Private Function GET_LIST(ByVal lst As CheckedListBox) As String
        Dim nCC As Object = lst.Items.Count
        Dim j As Object
        Dim i As Object = 0
        GET_LIST = ""
        If nCC > 0 Then
            For j = 0 To nCC - 1
                If lst.GetItemChecked(j) = True Then
                    ' Doubling each apostrophe keeps a name like Bob's inside its literal, and the
                    ' trailing comma is trimmed after the loop. Appending "" turns a Nothing item
                    ' into an empty string.
                    GET_LIST += "'" & Replace(lst.Items(j) & "", "'", "''") & "',"
                    i += 1
                End If
            Next
            If i = 0 Then
                GET_LIST = "('XXXXXXXXX')"
            Else
                ' Mid drops the final comma before the list is wrapped in parentheses.
                GET_LIST = "(" & Mid(GET_LIST, 1, Len(GET_LIST) - 1) & ")"
            End If
        Else
            GET_LIST = "('XXXXXXXXX')"
        End If
    End Function
    ''' <summary>
    ''' Joins the checked item texts with commas, without quotes or parentheses, and keeps a
    ''' trailing comma, so checking A and B gives "A,B,". It returns an empty string when the box is
    ''' empty or nothing is checked.
    ''' </summary>
    Private Function GET_LIST2(ByVal lst As CheckedListBox) As String
        Dim nCC As Object = lst.Items.Count
        Dim j As Object
        Dim i As Object = 0

        GET_LIST2 = ""
        If nCC > 0 Then
            For j = 0 To nCC - 1
                If lst.GetItemChecked(j) = True Then
                    GET_LIST2 += lst.Items(j) & ","
                    i += 1
                End If
            Next
            If i = 0 Then
                GET_LIST2 = ""
            End If
        Else
            GET_LIST2 = ""
        End If
    End Function

    ''' <summary>
    ''' Builds a quoted IN list of store names. It reads each name from dtstore by the checked
    ''' item's index, so the list box items must be in the same order as dtstore's rows. Checking
    ''' rows holding Main and North's gives " ('Main','North''s') ".
    ''' </summary>
    Private Function GET_STORE_LIST(ByVal lst As CheckedListBox) As String
        Dim nCC As Object = lst.Items.Count
        Dim j As Object
        Dim i As Object = 0
        Dim myLIST As Object = ""

        GET_STORE_LIST = ""
        If nCC > 0 Then
            myLIST = " ("
            For j = 0 To nCC - 1
                If lst.GetItemChecked(j) = True Then
                    myLIST += "'" & Replace(dtstore.Rows(j).Item("store_name") & "", "'", "''") & "',"
                    i += 1
                End If
            Next
            ' This branch and the comma trim run even when nothing is checked, but in that case
            ' the i = 0 test below replaces the whole result with " ('xxx')".
            If myLIST = " (" Then
                myLIST = myLIST & " (-99"
            End If
            If Mid(myLIST, Len(myLIST), 1) = "," Then
                myLIST = Mid(myLIST, 1, Len(myLIST) - 1)
            End If
            myLIST = myLIST & ") "
            If i = 0 Then
                GET_STORE_LIST = " ('xxx')"
            Else
                GET_STORE_LIST = myLIST
            End If
        Else
            GET_STORE_LIST = " ('xxx')"
        End If
    End Function
    ''' <summary>
    ''' Builds an unquoted numeric IN list from dtsource's source_id values, matched to checked
    ''' items by index like the store list. Checking rows with ids 3 and 7 gives " (3,7) ", and
    ''' checking none gives " (-99)".
    ''' </summary>
    Private Function GET_SOURCE_LIST(ByVal lst As CheckedListBox) As String
        Dim nCC As Object = lst.Items.Count
        Dim j As Object
        Dim i As Object = 0
        Dim myLIST As Object = ""

        GET_SOURCE_LIST = ""
        If nCC > 0 Then
            myLIST = " ("
            For j = 0 To nCC - 1
                If lst.GetItemChecked(j) = True Then
                    ' Ids are concatenated without quotes because SOURCE_ID is compared as a
                    ' number in the order queries.
                    myLIST += dtsource.Rows(j).Item("source_id") & ","
                    i += 1
                End If
            Next
            If myLIST = " (" Then
                myLIST = myLIST & " (-99"
            End If
            If Mid(myLIST, Len(myLIST), 1) = "," Then
                myLIST = Mid(myLIST, 1, Len(myLIST) - 1)
            End If
            myLIST = myLIST & ") "
            If i = 0 Then
                GET_SOURCE_LIST = " (-99)"
            Else
                GET_SOURCE_LIST = myLIST
            End If
        Else
            GET_SOURCE_LIST = " (-99)"
        End If
    End Function
    ''' <summary>
    ''' Returns the SQL text for one inventory report, chosen by p_query: "newitem", "transchange",
    ''' "services" or "partsmisc". Every form filter is read at call time. An unknown p_query leaves
    ''' mySQL unassigned, so the function returns Nothing.
    ''' </summary>
    Private Function GEN_INV_SQL(ByVal p_query As String) As String
        Dim PRODUCTSDT As New DataTable
        ' The dates are formatted month-first for the #-delimited date literals used in the WHERE
        ' clauses below.
        Dim myDateS As String = Format(CDate(dtSELDATE.Text), "M/dd/yyyy")
        ' The end bound is the selected end date plus one day, used with "<". An end date of the
        ' 15th becomes the 16th, so an order at 11:59 PM on the 15th is still included.
        Dim myDateE As String = Format(DateAdd(DateInterval.Day, 1, CDate(dtSELDATEEND.Text)), "M/dd/yyyy")
        Dim mySQL As Object
        Dim myUserName As String
        myUserName = ""
        ' The first combo entry never filters. For a chosen user, the matching UserName is looked
        ' up so rows stamped with either the id or the full name match later. If the lookup finds
        ' no row, myUserName stays empty.
        If (chkUSERS.Checked = True) And cboUSERID.SelectedIndex > 0 Then
            mySQL = "SELECT * FROM POS_USERS WHERE USERID='" & Replace(cboUSERID.Text, "'", "''") & "'"
            If SQL_DATATABLE(PRODUCTSDT, mySQL, usedb, "") > 0 Then
                myUserName = PRODUCTSDT.Rows(0).Item("UserName")
            End If
        End If
        '(1) Beginning Stock Levels
        If p_query = "newitem" Then
            ' Stock-on-hand rows use the same column names as the other queries so one report
            ' layout can show any of them. Quantity, the discounts and the log and order columns
            ' are fixed filler values.
            mySQL = "SELECT P.Title as PRODUCT_ITEM, P.Author as Manufacturer, P.invctl as UPC_SCAN, P.SKU AS SKU, 0 AS Quantity, "
            mySQL = mySQL & "0.00 as DiscRate, 0.00 as DiscPct,"
            ' TOTAL_COST is the value of current stock, for example cost 2.50 with 4 in stock
            ' gives 10.00.
            mySQL = mySQL & "'In Stock' AS SOLD_RECV, P.Retail as RETAIL, P.Cost as Cost, P.cost * p.In_Stock as TOTAL_COST,P.Price as OUR_PRICE, 0.01 as Profit, P.In_Stock, P.reorder_level as REORDER_LEVEL, "
            mySQL = mySQL & "'----' as ADJUST_TYPE, '-----' as USER_SALESPERSON, '-----' as LAST_UPDATE,0 as ORDER_NO FROM POS_PRODUCTS P WHERE "
            mySQL = mySQL & "p.invctl <> 'GIFTCARD' "
            ' When neither option is checked, both PRODUCT and PARTS rows are kept.
            If optShowProducts.Checked Then
                mySQL = mySQL & " AND p.ptype='PRODUCT' "
            End If
            If optShowParts.Checked Then
                mySQL = mySQL & " AND p.ptype='PARTS' "
            End If
            If chkSpecificItem.Checked = True Then
                mySQL = mySQL & "AND p.invctl='" & Replace(lblUPCSCAN.Text, "'", "''") & "' "
            End If
            ' Deleted products are excluded unless the include-deleted box is checked.
            If chkIncludeDeletedOneProduct.Checked = False Then
                mySQL = mySQL & "AND (p.isdeleted <> 'Y') "
            End If
            If chkManuf.Checked = True Then
                mySQL = mySQL & "AND p.Author IN " & GET_LIST(lstManuf) & " "
            End If
            If chkCategory.Checked = True Then
                mySQL = mySQL & "AND p.Category IN " & GET_LIST(lstCategory) & " "
            End If
            mySQL = mySQL & " order by title"
            LOG_SQL(mySQL)
        End If
        '(1) Inventory Received
        If p_query = "transchange" Then
            ' The received half joins products to the inventory log on invctl, and each log row
            ' becomes one line with the adjusted quantity.
            mySQL = "SELECT P.Title as PRODUCT_ITEM, P.Author as Manufacturer, P.invctl as UPC_SCAN, P.SKU AS SKU, L.adjust_qty AS Quantity, "
            mySQL = mySQL & "0.00 as DiscRate, 0.00 as DiscPct,"
            ' This choice prices received stock either at today's product cost or at the cost
            ' recorded on the log entry.
            If chkUseCurrentCost.Checked = True Then
                mySQL = mySQL & "'Received' AS SOLD_RECV, P.Retail as RETAIL, P.cost as Cost, p.cost * L.adjust_qty as TOTAL_COST, P.Price as OUR_PRICE, 0.01 as Profit, P.In_Stock, P.reorder_level as REORDER_LEVEL, "
            Else
                mySQL = mySQL & "'Received' AS SOLD_RECV, P.Retail as RETAIL, L.adjust_cost as Cost, L.adjust_cost * L.adjust_qty as TOTAL_COST,P.Price as OUR_PRICE, 0.01 as Profit, P.In_Stock, P.reorder_level as REORDER_LEVEL, "
            End If
            mySQL = mySQL & "L.adjust_type as ADJUST_TYPE,L.Username as USER_SALESPERSON, L.datetimestamp as LAST_UPDATE,0 as ORDER_NO FROM POS_PRODUCTS P, POS_INVENTORY_LOG L WHERE P.invctl=l.invctl "
            mySQL = mySQL & "AND p.invctl <> 'GIFTCARD' "
            If optShowProducts.Checked Then
                mySQL = mySQL & " AND p.ptype='PRODUCT' "
            End If
            If optShowParts.Checked Then
                mySQL = mySQL & " AND p.ptype='PARTS' "
            End If
            If chkSpecificItem.Checked = True Then
                mySQL = mySQL & "AND p.invctl='" & Replace(lblUPCSCAN.Text, "'", "''") & "' "
            End If
            If chkIncludeDeletedOneProduct.Checked = False Then
                mySQL = mySQL & "AND (p.isdeleted <> 'Y') "
            End If
            If chkManuf.Checked = True Then
                mySQL = mySQL & "AND p.Author IN " & GET_LIST(lstManuf) & " "
            End If
            If chkCategory.Checked = True Then
                mySQL = mySQL & "AND p.Category IN " & GET_LIST(lstCategory) & " "
            End If
            ' "1=0" keeps this SELECT valid inside the UNION ALL but makes it return no rows, so
            ' unchecking Received leaves only the sold half.
            If chkReceived.Checked = False Then
                mySQL = mySQL & "AND 1=0 "
            End If
            ' With All Dates checked, only the upper bound applies, so entries after the end date
            ' are still excluded.
            If chkAllDates.Checked = False Then
                mySQL = mySQL & "AND (L.datetimestamp >= #" & myDateS & "# AND L.datetimestamp < #" & myDateE & "#) "
            Else
                mySQL = mySQL & "AND (L.datetimestamp < #" & myDateE & "#) "
            End If
            If (chkUSERS.Checked = True) And cboUSERID.SelectedIndex > 0 Then
                mySQL = mySQL & "AND (L.username = '" & Replace(cboUSERID.Text, "'", "''") & "' or L.username='" & Replace(myUserName, "'", "''") & "') "
            End If
            '(2) Inventory Sold
            mySQL = mySQL & "UNION ALL "
            ' The sold half must produce the same number and order of columns as the received half
            ' for UNION ALL. It joins products, orders and order lines.
            mySQL = mySQL & "SELECT P.Title as PRODUCT_ITEM, P.Author as Manufacturer, P.invctl as UPC_SCAN, P.SKU AS SKU, OD.QTY as Quantity, "
            ' A 15 percent order discount gives DiscRate 0.85 and DiscPct 0.15. OUR_PRICE then
            ' refers to the DiscRate alias, so a price of 20 becomes 17.
            mySQL = mySQL & "((100-O.DISCOUNT_RATE)/100) as DiscRate,(O.DISCOUNT_RATE/100) as DiscPct,"
            If chkUseCurrentCost.Checked = True Then
                ' TOTAL_COST is negated for sold lines. When both halves are summed, received cost
                ' minus sold cost gives the net change.
                mySQL = mySQL & "'Sold' AS SOLD_RECV, P.Retail as RETAIL, P.Cost as Cost, P.cost * OD.QTY * -1 as TOTAL_COST, "
            Else
                mySQL = mySQL & "'Sold' AS SOLD_RECV, P.Retail as RETAIL, OD.Cost as Cost, OD.cost * OD.QTY * -1 as TOTAL_COST, "
            End If
            mySQL = mySQL & "(OD.Price * DiscRate) as OUR_PRICE, 0.01 as Profit, P.In_Stock, P.reorder_level as REORDER_LEVEL, "
            mySQL = mySQL & "'----' as ADJUST_TYPE, O.AFFILIATE_ID AS USER_SALESPERSON, O.ORDER_DATE AS LAST_UPDATE,O.ORDER_NO AS ORDER_NO FROM POS_PRODUCTS P, POS_ORDERS O, POS_ORDERS_DETAIL OD "
            mySQL = mySQL & "WHERE P.invctl=OD.UPC_SCAN AND O.ORDER_NO=OD.ORDER_NO "
            mySQL = mySQL & "AND UPC_SCAN<>'GIFTCARD' "
            ' Voided orders (status V) are excluded. The same test is repeated further down with a
            ' null check added.
            mySQL = mySQL & "AND O.ORDER_STATUS<>'V' "
            If (optShowProducts.Checked = True) Then
                mySQL = mySQL & " AND OD.ptype='PRODUCT' "
            End If
            If optShowParts.Checked = True Then
                mySQL = mySQL & " AND OD.ptype='PARTS' "
            End If
            If chkSpecificItem.Checked = True Then
                mySQL = mySQL & "AND UPC_SCAN='" & Replace(lblUPCSCAN.Text, "'", "''") & "' "
            End If
            If chkFilterCustomer.Checked = True Then
                ' Val turns a blank or non-numeric customer label into 0, which then filters on
                ' customer id 0.
                mySQL = mySQL & "AND O.CUSTOMER_ID=" & Val(lblCustomer_Id.Text) & " "
            End If
            If chkIncludeDeletedOneProduct.Checked = False Then
                mySQL = mySQL & "AND (p.isdeleted <> 'Y') "
            End If
            If chkManuf.Checked = True Then
                mySQL = mySQL & "AND p.Author IN " & GET_LIST(lstManuf) & " "
            End If
            If chkCategory.Checked = True Then
                mySQL = mySQL & "AND p.Category IN " & GET_LIST(lstCategory) & " "
            End If
            If chkFilterSource.Checked = True Then
                mySQL = mySQL & "AND O.SOURCE_ID IN " & GET_SOURCE_LIST(lstSource) & " "
            End If
            If chkSold.Checked = False Then
                mySQL = mySQL & "AND 1=0 "
            End If
            If chkAllDates.Checked = False Then
                mySQL = mySQL & "AND (O.ORDER_DATE >= #" & myDateS & "# AND O.ORDER_DATE < #" & myDateE & "#) "
            Else
                mySQL = mySQL & "AND (O.ORDER_DATE < #" & myDateE & "#) "
            End If
            If (chkUSERS.Checked = True) And cboUSERID.SelectedIndex > 0 Then
                mySQL = mySQL & "AND (O.AFFILIATE_ID = '" & Replace(cboUSERID.Text, "'", "''") & "' or O.AFFILIATE_ID = '" & Replace(myUserName, "'", "''") & "') "
            End If
            mySQL = mySQL & "AND (O.ORDER_STATUS <> 'V' AND O.ORDER_STATUS IS NOT NULL) "
            ' The ORDER BY uses output aliases and sorts the combined UNION result, grouping each
            ' item's receipts and sales in time order.
            mySQL = mySQL & " order by product_item, last_update"
            LOG_SQL(mySQL)
        End If
        '(1) Inventory Services
        If p_query = "services" Then
            mySQL = ""
            ' Service rows come only from order lines whose UPC_SCAN is SERVICE. They carry no
            ' cost, and Manufacturer and SKU are filled with N/A.
            mySQL = mySQL & "SELECT OD.Description as PRODUCT_ITEM, 'N/A' as Manufacturer, OD.UPC_SCAN, 'N/A' AS SKU, "
            mySQL = mySQL & "OD.QTY as Quantity, 'Service' AS SOLD_RECV, OD.RET_PRICE as RETAIL, 0.00 as Cost, 0.00 as TOTAL_COST,"
            mySQL = mySQL & "((100-O.DISCOUNT_RATE)/100) as DiscRate,(O.DISCOUNT_RATE/100) as DiscPct,"
            ' Profit for a service is the line's total price scaled by the order discount, for
            ' example a line total of 50 at DiscRate 0.9 gives 45.
            mySQL = mySQL & "(OD.Price*DiscRate) as OUR_PRICE, (OD.TOTAL_PRICE*DiscRate) as Profit, OD.QTY, O.AFFILIATE_ID AS USER_SALESPERSON, "
            mySQL = mySQL & "O.ORDER_DATE AS LAST_UPDATE,O.ORDER_NO AS ORDER_NO FROM POS_ORDERS O, POS_ORDERS_DETAIL OD WHERE O.ORDER_NO=OD.ORDER_NO "
            ' The manufacturer filter below compares the N/A these rows carry, and the category
            ' filter reads the order line's category.
            mySQL = mySQL & "AND UPC_SCAN='SERVICE' AND OD.UPC_SCAN<>'GIFTCARD' "
            If chkManuf.Checked = True Then
                mySQL = mySQL & "AND 'N/A' IN " & GET_LIST(lstManuf) & " "
            End If
            If chkCategory.Checked = True Then
                mySQL = mySQL & "AND OD.Category IN " & GET_LIST(lstCategory) & " "
            End If
            If chkFilterSource.Checked = True Then
                mySQL = mySQL & "AND O.SOURCE_ID IN " & GET_SOURCE_LIST(lstSource) & " "
            End If
            If chkSold.Checked = False Then
                mySQL = mySQL & "AND 1=0 "
            End If
            If chkFilterCustomer.Checked = True Then
                mySQL = mySQL & "AND O.CUSTOMER_ID=" & Val(lblCustomer_Id.Text) & " "
            End If
            If chkAllDates.Checked = False Then
                mySQL = mySQL & "AND (O.ORDER_DATE >= #" & myDateS & "# AND O.ORDER_DATE < #" & myDateE & "#) "
            Else
                mySQL = mySQL & "AND (O.ORDER_DATE < #" & myDateE & "#) "
            End If
            If (chkUSERS.Checked = True) And cboUSERID.SelectedIndex > 0 Then
                mySQL = mySQL & "AND (O.AFFILIATE_ID = '" & Replace(cboUSERID.Text, "'", "''") & "' or O.AFFILIATE_ID = '" & Replace(myUserName, "'", "''") & "') "
            End If
            mySQL = mySQL & "AND (O.ORDER_STATUS <> 'V' AND O.ORDER_STATUS IS NOT NULL) "
            LOG_SQL(mySQL)
        End If
        '(1) Inventory Parts/Misc
        If p_query = "partsmisc" Then
            mySQL = ""
            ' Parts and miscellaneous lines are taken straight from order lines with zero cost.
            ' Category is read from the order line rather than from a product row.
            mySQL = mySQL & "SELECT OD.Description as PRODUCT_ITEM, 'N/A' as Manufacturer, OD.UPC_SCAN, 'N/A' AS SKU, OD.QTY as Quantity, "
            mySQL = mySQL & "((100-O.DISCOUNT_RATE)/100) as DiscRate,(O.DISCOUNT_RATE/100) as DiscPct,"
            mySQL = mySQL & "'Parts/Misc' AS SOLD_RECV, OD.RET_PRICE as RETAIL, 0.00 as Cost, 0.00 as TOTAL_COST, (OD.Price*DiscRate) as OUR_PRICE, "
            mySQL = mySQL & "0.01 as Profit, OD.QTY, O.AFFILIATE_ID AS USER_SALESPERSON, O.ORDER_DATE AS LAST_UPDATE,O.ORDER_NO AS ORDER_NO "
            mySQL = mySQL & "FROM POS_ORDERS O, POS_ORDERS_DETAIL OD WHERE O.ORDER_NO=OD.ORDER_NO "
            ' This matches lines coded exactly PARTS, or any code whose first four characters are
            ' MISC, such as MISC1.
            mySQL = mySQL & "AND (UPC_SCAN='PARTS' or Mid(UPC_SCAN,1,4)='MISC') "
            mySQL = mySQL & "AND OD.UPC_SCAN<>'GIFTCARD' "
            If chkManuf.Checked = True Then
                mySQL = mySQL & "AND 'N/A' IN " & GET_LIST(lstManuf) & " "
            End If
            If chkCategory.Checked = True Then
                mySQL = mySQL & "AND OD.Category IN " & GET_LIST(lstCategory) & " "
            End If
            If chkFilterSource.Checked = True Then
                mySQL = mySQL & "AND O.SOURCE_ID IN " & GET_SOURCE_LIST(lstSource) & " "
            End If
            If chkSold.Checked = False Then
                mySQL = mySQL & "AND 1=0 "
            End If
            If chkFilterCustomer.Checked = True Then
                mySQL = mySQL & "AND O.CUSTOMER_ID=" & Val(lblCustomer_Id.Text) & " "
            End If
            If chkAllDates.Checked = False Then
                mySQL = mySQL & "AND (O.ORDER_DATE >= #" & myDateS & "# AND O.ORDER_DATE < #" & myDateE & "#) "
            Else
                mySQL = mySQL & "AND (O.ORDER_DATE < #" & myDateE & "#) "
            End If
            If (chkUSERS.Checked = True) And cboUSERID.SelectedIndex > 0 Then
                mySQL = mySQL & "AND (O.AFFILIATE_ID = '" & Replace(cboUSERID.Text, "'", "''") & "' or O.AFFILIATE_ID = '" & Replace(myUserName, "'", "''") & "') "
            End If
            mySQL = mySQL & "AND (O.ORDER_STATUS <> 'V' AND O.ORDER_STATUS IS NOT NULL) "
            LOG_SQL(mySQL)
        End If
        ' Returns the single query built for the matching p_query value. The same text was already
        ' passed to LOG_SQL.
        Return mySQL
    End Function

End Class
