' Drives the main screen to ring up and save sales, then checks the printed sale, the end-of-day,
' inventory and sales-order reports, and the CSV exports. Sales builds one fixed set of four sales
' from two products through Product and Sale, and most report tests start from StartMain and that
' set, so their expected totals follow from its figures. Report windows are worked through the
' kit's Work and queued answers. Grid reads a report grid's rows and totals, while Pages and
' Preview capture printed pages as bitmaps. Find checks a page by drawing the expected text alone
' and comparing pixels, so a check passes only when the page draws the same string in the same
' font at the same place.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO

''' <summary>
''' Reports and printing on sales saved on the main screen. Pages come from the PrintPage handlers
''' through a preview controller; a figure is shown where drawing it alike gives the same pixels.
''' </summary>
Public Class ReportTests
    Inherits UiTest
    ''' <summary>
    ''' A print event on a 1x1 bitmap, passed to RJUST_STRING and RJ so the expected amounts are
    ''' padded or placed with those helpers.
    ''' </summary>
    Private Shared ReadOnly Pe As New PrintPageEventArgs(Graphics.FromImage(New Bitmap(1, 1)), Rectangle.Empty, Rectangle.Empty, Nothing)
    ''' <summary>
    ''' Fonts used to redraw the reports' text for Find.
    ''' </summary>
    Private Shared ReadOnly Reg As New Font("Arial", 15), B16 As New Font("Arial", 15, FontStyle.Bold), B12 As New Font("Arial", 12, FontStyle.Bold)

    ''' <summary>A product as the inventory editor keeps it, with its receipt of 10 in the inventory log.</summary>
    Private Shared Sub Product(ByVal code As String, ByVal title As String, ByVal cat As String, ByVal cost As Double, ByVal price As Double)
        ' TABLE_ID is one more than the current row count, so ids run 1, 2, 3 while rows are only
        ' added. The SKU is S followed by that id.
        Dim id As Integer = Rows("SELECT * FROM POS_PRODUCTS").Rows.Count + 1
        DO_QUERY("INSERT INTO POS_PRODUCTS (TABLE_ID,PTYPE,CATEGORY,SKU,INVCTL,TITLE,AUTHOR,RETAIL,PRICE,COST,IN_STOCK,ISDELETED) VALUES (" & id & ",'PRODUCT','" & cat & "','S" & id & "','" & code & "','" & title & "','Acme'," & price & "," & price & "," & cost & ",10,'N')")
        ' Logs the 10 received as a NEW_ITEM change at the item's cost. Two products give the 20
        ' that the inventory report shows as Qty Rec'd.
        LOG_INVENTORY_CHANGE("PRODUCT", code, "", 10, "NEW_ITEM", cost, 0, True)
    End Sub

    ''' <summary>
    ''' Rings up a new sale of the scanned codes for Smith, Ann (added by the first sale, picked
    ''' again later), dated days ago, and saves it; returns its number.
    ''' </summary>
    Private Shared Function Sale(ByVal main As frmMAIN, ByVal pay As String, ByVal codes As String, Optional ByVal ago As Integer = 0) As Long
        main.mnuNewOrder.PerformClick()
        ' Once the first sale has saved the customer, its id is put on the screen so later sales
        ' reuse that customer.
        Dim cust As DataTable = Rows("SELECT CUSTOMER_ID FROM POS_CUSTOMERS WHERE CUST_LASTNAME='Smith'")
        If cust.Rows.Count > 0 Then main.lblCUSTOMER_ID.Text = cust.Rows(0)(0)
        main.txtLASTNAME.Text = "Smith" : main.txtFIRSTNAME.Text = "Ann"
        ' Each code goes through the scan box and the add button. SERVICE and MISC lines then
        ' prompt for input, so the caller must queue those answers before calling.
        For Each c In codes.Split(" "c)
            main.txtUPC_SCAN.Text = c : main.cmdALI.PerformClick()
        Next
        main.txtPAYTYPE.Text = pay
        ' Backdating uses the short date format. The order number label is read back after saving
        ' and must hold a number by then.
        main.lblORDER_DATE.Text = Format(Today.AddDays(-ago), "d")
        main.cmdSAVE_ORDER.PerformClick()
        Return CLng(main.lblORDER_NO.Text)
    End Function

    ''' <summary>
    ''' Bats B1 (cost 5, price 20) and Balls B2 (cost 7, price 30), 10 of each received; sold today: cash
    ''' 3 B1 (60), check B2 and a 15 service (45), cash B1 (20, voided); yesterday: check 2 B2 and a 5
    ''' misc line (65). Returns the four sale numbers.
    ''' </summary>
    Private Shared Function Sales(ByVal main As frmMAIN) As Long()
        Product("B1", "Bat", "Bats", 5, 20)
        Product("B2", "Ball", "Balls", 7, 30)
        ' Declares four elements, indexes 0 to 3.
        Dim n(3) As Long
        n(0) = Sale(main, "Cash", "B1 B1 B1")
        ' The two InputBox answers feed the prompts of the SERVICE line, in the order they appear.
        Answer(Typed("15"), Typed("Regrip"))
        n(1) = Sale(main, "Check", "B2 SERVICE")
        n(2) = Sale(main, "Cash", "B1")
        ' Voids the third sale, still on screen, by answering Yes. The sale stays in the orders
        ' and is later exported marked as void.
        Answer(Press("Yes"))
        main.mnuVOID.PerformClick()
        Answer(Typed("5"), Typed("Grip tape"))
        n(3) = Sale(main, "Check", "B2 B2 MISC", 1)
        Return n
    End Function

    ''' <summary>Presses the button that shows the report grid; returns its rows as shown, named by the totals beneath.</summary>
    Private Shared Function Grid(ByVal show As Button) As DataTable
        Dim t As DataTable = Nothing, g As frmReportGrid = Nothing
        ' The grid window is worked from the timer. Its DataView is copied to a table named by
        ' joining the six total boxes, so one string check covers every total, and the window is
        ' closed before the show click returns.
        Answer(Sub(f)
                   g = f
                   t = CType(g.DataGrid1.DataSource, DataView).ToTable(String.Join(" / ", {g.txtTOTAL1, g.txtTOTAL2, g.txtTOTAL3, g.txtTOTAL4, g.txtTOTAL5, g.txtTOTAL6}.Select(Function(x) x.Text)))
                   f.Close()
               End Sub)
        show.PerformClick()
        ' The window is disposed here because the answer only closes it.
        g.Dispose()
        Return t
    End Function

    ''' <summary>The rows, each as the text of the named columns joined by spaces.</summary>
    Private Shared Function Col(ByVal t As DataTable, ByVal ParamArray names() As String) As String()
        ' CStr throws on DBNull, so every named column must hold a value in each row.
        Return t.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", names.Select(Function(n) CStr(r(n))))).ToArray()
    End Function

    ''' <summary>An answer for the save dialog: types the file's full path as its name and presses Save.</summary>
    Private Shared Function SaveAs(ByVal file As String) As Action(Of Form)
        Return Sub(f)
                   ' The field whose text ends with .CSV is searched through all nested controls
                   ' and gets the full path.
                   Ctls(f).OfType(Of ComboBox).First(Function(c) c.Text.EndsWith(".CSV")).Text = file
                   Click(f, "Save")
               End Sub
    End Function

    Private Shared Function Ctls(ByVal c As Control) As IEnumerable(Of Control)
        ' Depth first: each control comes before its own descendants.
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(Ctls(x)))
    End Function

    ''' <summary>The pages the document's PrintPage handler produces, through a preview controller.</summary>
    Private Shared Function Pages(ByVal doc As PrintDocument) As List(Of Bitmap)
        ' The old controller is restored even when printing throws, so the document prints as
        ' before afterwards.
        Dim old As PrintController = doc.PrintController
        Dim pc As New PreviewPrintController
        doc.PrintController = pc
        Try
            doc.Print()
        Finally
            doc.PrintController = old
        End Try
        Return pc.GetPreviewPageInfo().Select(Function(p) CType(p.Image, Bitmap)).ToList()
    End Function

    ''' <summary>
    ''' Does the click that opens a print preview (a dialog once: the kit answers a window once) and
    ''' returns the pages it shows, once made (Mono keeps them in page_infos). It is closed from a paint
    ''' of its own: closed from a timer tick, its modal loop waits on.
    ''' </summary>
    Private Shared Function Preview(ByVal click As Action) As List(Of Bitmap)
        Dim pg As List(Of Bitmap) = Nothing, dlg As PrintPreviewDialog = Nothing, t As New Timer With {.Interval = 50}
        ' The handler removes itself before closing, so a repaint during the close does not call
        ' Close again.
        Dim close As PaintEventHandler = Sub(s, e)
                                             RemoveHandler dlg.Paint, close
                                             dlg.Close()
                                         End Sub
        AddHandler t.Tick, Sub()
                               Dim shown = GetType(PrintPreviewControl).GetField("page_infos", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dlg.PrintPreviewControl)
                               If shown Is Nothing Then Exit Sub
                               t.Dispose()
                               ' Each page is copied into a new Bitmap before the dialog closes.
                               pg = CType(shown, PreviewPageInfo()).Select(Function(p) New Bitmap(p.Image)).ToList()
                               AddHandler dlg.Paint, close
                               dlg.Invalidate()
                           End Sub
        Answer(Sub(f)
                   dlg = f
                   t.Start()
               End Sub)
        ' The click returns only after the dialog's modal loop ends, and by then pg has been
        ' filled.
        click()
        Return pg
    End Function

    ''' <summary>The y at which the page shows the text drawn in the font at x (only y itself when given), or -1.</summary>
    Private Shared Function Find(ByVal page As Bitmap, ByVal text As String, ByVal font As Font, ByVal x As Integer, Optional ByVal y As Integer = -1) As Integer
        Dim w As Integer = page.Width, p() As Integer = Px(page)
        Using t As New Bitmap(w, page.Height), g As Graphics = Graphics.FromImage(t)
            g.FillRectangle(Brushes.White, 0, 0, w, t.Height)
            ' The text is drawn at the same x but at top 0, so its row j lines up with page row y0
            ' + j.
            g.DrawString(text, font, Brushes.Black, x, 0)
            Dim sz As Size = g.MeasureString(text, font).ToSize(), q() As Integer = Px(t)
            ' When y is given, only that row is tried. Otherwise every top row is tried, from 0
            ' down to the page height less the text height.
            For y0 As Integer = Math.Max(y, 0) To If(y < 0, page.Height - sz.Height, y)
                Dim same As Boolean = True
                For j As Integer = 0 To sz.Height - 1
                    ' Only the columns from x to x plus the text width are compared, clipped at
                    ' the right edge. Both arrays share the page width, so a pixel sits at row
                    ' times width plus column in each.
                    For i As Integer = x To Math.Min(w - 1, x + sz.Width)
                        If q(j * w + i) <> p((y0 + j) * w + i) Then same = False : Exit For
                    Next
                    If Not same Then Exit For
                Next
                If same Then Return y0
            Next
        End Using
        Return -1
    End Function

    Private Shared Function Px(ByVal b As Bitmap) As Integer()
        ' Locking as 32bpp ARGB gives one Integer per pixel whatever the source format, in the
        ' order Find indexes them.
        Dim d As Imaging.BitmapData = b.LockBits(New Rectangle(0, 0, b.Width, b.Height), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
        Dim a(b.Width * b.Height - 1) As Integer
        Runtime.InteropServices.Marshal.Copy(d.Scan0, a, 0, a.Length)
        b.UnlockBits(d)
        Return a
    End Function

    ''' <summary>An End of Day line: the label, its amount (right-aligned as the report does) and its count when given.</summary>
    Private Shared Sub Eod(ByVal page As Bitmap, ByVal font As Font, ByVal label As String, ByVal amount As String, Optional ByVal count As String = Nothing)
        ' The label is found anywhere at x 75. The amount, padded within 140 by RJUST_STRING, must
        ' then be on that same row at x 380, and so must the count at x 307.
        Dim y As Integer = Find(page, label, font, 75)
        Assert.NotEqual(-1, y)
        Assert.True(Find(page, RJUST_STRING(Pe, amount, Reg, 140), font, 380, y) = y, label & amount)
        If count IsNot Nothing Then Assert.True(Find(page, count, Reg, 307, y) = y, label & count)
    End Sub

    <Fact>
    Public Sub SalePrintsItsPagesAndAPdfComesOut()
        Dim main As frmMAIN = StartMain()
        ' Printing is expected to write a PDF in this folder. The files already there are recorded
        ' so that only a new file counts.
        Dim pdf As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim before() As String = If(Directory.Exists(pdf), Directory.GetFiles(pdf), {})
        Dim made As String = Nothing
        Try
            main.mnuPRINTPREV.PerformClick()
            main.mnuPRINT.PerformClick()
            ' Both preview and print are refused while the sale is unsaved.
            Assert.Equal({"Please save the sale order before previewing it.", "Please save the sale order before printing it."}, Messages)
            DO_QUERY("UPDATE POS_SETTINGS SET SALE_LEGAL_MEMO='All sales final.', SALE_LEGAL_CATEGORY='<All>'")
            For i As Integer = 1 To 10
                ' Long titles make every line wrap, so the number of lines sets how many pages a
                ' sale takes.
                Product("L" & i, String.Join(" ", Enumerable.Repeat("A long product title that wraps", 8)), "Bats", 5, 10)
            Next
            Sale(main, "Cash", "L1 L2 L3 L4 L5 L6 L7 L8 L9")
            main.txtCITY.Text = "SPARE TOWN" : main.txtSTATE.Text = "NY" : main.txtZIP.Text = "45678"
            ' Nine wrapped lines still fit on one page. The city, state and zip set after saving
            ' appear joined on the printed address line.
            Dim pg As List(Of Bitmap) = Pages(main.PrintDocument1)
            Assert.Equal(1, pg.Count)
            Assert.NotEqual(-1, Find(pg(0), "SPARE TOWN, NY 45678", New Font("Arial", 13), 115))
            Assert.Equal(1060, Find(pg(0), "Page 1 - 1", B12, 375, 1060))
            ' Eleven lines at 10 each total 110 and push the sale onto two pages, each numbered
            ' out of two, with the legal memo on the last page.
            Dim n As Long = Sale(main, "Cash", "L1 L2 L3 L4 L5 L6 L7 L8 L9 L10 L10")
            Assert.Equal(110D, Rows("SELECT TOTAL FROM POS_ORDERS WHERE ORDER_NO=" & n).Rows(0)(0))
            pg = Preview(Sub() main.mnuPRINTPREV.PerformClick())
            Assert.Equal(2, pg.Count)
            Assert.Equal(1005, Find(pg(0), "Page 1 - 2", B12, 375, 1005))
            Assert.Equal(1060, Find(pg(1), "Page 2 - 2", B12, 375, 1060))
            Assert.Equal(874, Find(pg(1), "All sales final.", New Font("Arial", 8), 20, 874))
            Dim y As Integer = Find(pg(1), "TOTAL:", B12, 585)
            ' The total, padded within 120 by RJUST_STRING in the bold font, must sit on the
            ' TOTAL: row.
            Assert.Equal(y, Find(pg(1), RJUST_STRING(Pe, "$110.00", B12, 120), B12, 665, y))
            Answer(Press("OK"))
            main.mnuPRINT.PerformClick()
            Dim until As DateTime = DateTime.Now.AddSeconds(60)
            ' Waits up to a minute for a new file that is not empty. It then waits half a second
            ' more before reading the file's header.
            Do While made Is Nothing AndAlso DateTime.Now < until
                Threading.Thread.Sleep(250)
                If Directory.Exists(pdf) Then made = Directory.GetFiles(pdf).Except(before).FirstOrDefault(Function(f) New FileInfo(f).Length > 0)
            Loop
            Assert.NotNull(made)
            Threading.Thread.Sleep(500)
            Assert.StartsWith("%PDF", File.ReadAllText(made).Substring(0, 4))
            ' An unsaved Invoiced sale that starts with a DEPOSIT line. The two typed answers feed
            ' that line's prompts.
            main.mnuNewOrder.PerformClick() : main.txtPAYTYPE.Text = "Invoiced"
            Answer(Typed("5"), Typed("check"))
            For Each c In "DEPOSIT L1 L2 L3 L4 L5 L6 L7 L8 L9 L10 L10".Split(" "c)
                main.txtUPC_SCAN.Text = c : main.cmdALI.PerformClick()
            Next
            pg = Pages(main.PrintDocument1)
            Assert.Equal(2, pg.Count)
            Assert.Contains(Color.Red.ToArgb(), Px(pg(1))) ' Total After Deposit(s), for the deposit on page 1
        Finally
            ' Only the PDF this test made is removed.
            If made IsNot Nothing Then File.Delete(made)
        End Try
    End Sub

    <Fact>
    Public Sub EndOfDayShowsTheTotalsOfTheDatesAndCostOfGoodsByQuantity()
        Dim main As frmMAIN = StartMain()
        Sales(main)
        Work(Sub() main.mnuREP_ENDOFDAY.PerformClick(),
             Sub(f)
                 Dim r As frmREPORT = f
                 r.chkAllDates.Checked = False
                 r.dtSELDATE.Value = Today : r.dtSELDATEEND.Value = Today
                 Dim pg As List(Of Bitmap) = Preview(Sub() r.cmdPREVIEW.PerformClick())
                 Assert.Equal(1, pg.Count)
                 ' Today has cash 60 and check 45, for a sub-total of 105, and the voided 20 is
                 ' shown apart. Cost of goods is 3 × 5 + 7 = 22, and the average is 105 / 2 =
                 ' 52.50.
                 Eod(pg(0), Reg, "   Cash: ", "$60.00", "1")
                 Eod(pg(0), Reg, "   Check: ", "$45.00", "1")
                 Eod(pg(0), Reg, "    Sub-Total: ", "$105.00")
                 Eod(pg(0), B16, "Voided Sales Orders: ", "$20.00")
                 Eod(pg(0), B16, "Cost of Goods: ", "$22.00")
                 Dim y As Integer = Find(pg(0), "Total # of Sale Orders: ", B16, 75)
                 Assert.Equal(y, Find(pg(0), "$52.50 Average Sale", B16, 455, y))
                 ' Yesterday holds only the check sale of 65, at a cost of 2 × 7 = 14. Pages
                 ' prints the totals document directly, without the preview window.
                 r.dtSELDATE.Value = Today.AddDays(-1) : r.dtSELDATEEND.Value = Today.AddDays(-1)
                 pg = Pages(r.pdEOD_ORDERTOTALS)
                 Eod(pg(0), Reg, "   Check: ", "$65.00", "1")
                 Eod(pg(0), B16, "Cost of Goods: ", "$14.00")
                 ' All dates give checks of 45 + 65 = 110 over two sales and a cost of 22 + 14 =
                 ' 36.
                 r.chkAllDates.Checked = True
                 pg = Pages(r.pdEOD_ORDERTOTALS)
                 Eod(pg(0), Reg, "   Check: ", "$110.00", "2")
                 Eod(pg(0), B16, "Cost of Goods: ", "$36.00")
             End Sub)
    End Sub

    <Fact>
    Public Sub InventoryReportShowsItsRowsAndTotalsByOptionAndFilter()
        Dim main As frmMAIN = StartMain()
        Dim n() As Long = Sales(main)
        Work(Sub() main.mnuREP_INVENTORY.PerformClick(),
             Sub(f)
                 Dim r As frmREPORT = f
                 ' Each product received 10 and sold 3 in sales that were not voided. Ball has 7
                 ' in stock, a cost of 7 × 7 = 49 and a profit of 90 − 21 = 69. Bat has a cost of
                 ' 35 and a profit of 60 − 15 = 45, and the value is 49 + 35 = 84.
                 r.optNewItem.Checked = True
                 r.chkAllDates.Checked = True
                 r.dtSELDATEEND.Value = Today
                 Dim g As DataTable = Grid(r.cmdDisplayReport)
                 Assert.Equal({"Ball 7 49 69", "Bat 7 35 45"}, Col(g, "PRODUCT_ITEM", "IN_STOCK", "TOTAL_COST", "PROFIT"))
                 Dim all As String = "Qty Rec'd: 20 / Qty Sold: 6 / Total Qty: 14 / Amt. Sold: $150.00 / Prof. on Sold: $114.00 / Value: $84.00"
                 Assert.Equal(all, g.TableName)
                 r.optTrans.Checked = True
                 g = Grid(r.cmdDisplayReport)
                 ' Receipts show order 0, and the voided sale n(2) has no row. The totals match
                 ' the new-item view.
                 Assert.Equal({"Sold " & n(3), "Sold " & n(1), "Received 0", "Sold " & n(0), "Received 0"}, Col(g, "SOLD_RECV", "ORDER_NO"))
                 Assert.Equal(all, g.TableName)
                 r.optServices.Checked = True
                 Assert.Equal({"Regrip 15"}, Col(Grid(r.cmdDisplayReport), "PRODUCT_ITEM", "PROFIT"))
                 r.optPartsMisc.Checked = True
                 Assert.Equal({"Grip tape"}, Col(Grid(r.cmdDisplayReport), "PRODUCT_ITEM"))
                 ' Ticking the first manufacturer empties both the misc and the services lists.
                 ' Category filtering with nothing picked also lists nothing.
                 r.chkManuf.Checked = True : r.lstManuf.SetItemChecked(0, True)
                 Assert.Empty(Col(Grid(r.cmdDisplayReport), "PRODUCT_ITEM"))
                 r.optServices.Checked = True
                 Assert.Empty(Col(Grid(r.cmdDisplayReport), "PRODUCT_ITEM"))
                 r.chkManuf.Checked = False : r.chkCategory.Checked = True
                 Assert.Empty(Col(Grid(r.cmdDisplayReport), "PRODUCT_ITEM"))
                 r.chkCategory.Checked = False
                 r.optShowProducts.Checked = True
                 r.chkAllDates.Checked = False
                 ' A range of yesterday alone leaves only sale n(3).
                 r.dtSELDATE.Value = Today.AddDays(-1) : r.dtSELDATEEND.Value = Today.AddDays(-1)
                 Assert.Equal({n(3).ToString()}, Col(Grid(r.cmdDisplayReport), "ORDER_NO"))
                 r.chkAllDates.Checked = True
                 r.dtSELDATEEND.Value = Today
                 ' Without receipts only the three sold lines remain. With the Balls category
                 ' picked, the ball's receipt and its two sales remain.
                 r.chkReceived.Checked = False
                 Assert.Equal({"Sold", "Sold", "Sold"}, Col(Grid(r.cmdDisplayReport), "SOLD_RECV"))
                 r.chkReceived.Checked = True
                 r.chkCategory.Checked = True
                 r.lstCategory.SetItemChecked(r.lstCategory.Items.IndexOf("Balls"), True)
                 Assert.Equal({"Ball", "Ball", "Ball"}, Col(Grid(r.cmdDisplayReport), "PRODUCT_ITEM"))
                 r.chkCategory.Checked = False
                 ' Marking B2 deleted hides its rows until chkIncludeDeletedOneProduct is ticked.
                 DO_QUERY("UPDATE POS_PRODUCTS SET ISDELETED='Y' WHERE INVCTL='B2'")
                 Assert.Equal({"Bat", "Bat"}, Col(Grid(r.cmdDisplayReport), "PRODUCT_ITEM"))
                 r.chkIncludeDeletedOneProduct.Checked = True
                 r.optNewItem.Checked = True
                 r.chkInstockReorder.Checked = True
                 ' Both products have 7 in stock, so a reorder level of 6 lists none of them and 7
                 ' lists both.
                 r.cboReorder.Text = "6"
                 Assert.Empty(Col(Grid(r.cmdDisplayReport), "PRODUCT_ITEM"))
                 r.cboReorder.Text = "7"
                 Assert.Equal({"Ball", "Bat"}, Col(Grid(r.cmdDisplayReport), "PRODUCT_ITEM"))
                 r.chkInstockReorder.Checked = False
             End Sub)
    End Sub

    <Fact>
    Public Sub SalesOrderReportShowsLineItemsAndCategoriesWithoutVoidedSales()
        Dim main As frmMAIN = StartMain()
        Dim n() As Long = Sales(main)
        Work(Sub() main.mnuBookedSales.PerformClick(),
             Sub(f)
                 Dim r As frmREPORT_SALES = f
                 r.chkAllDates.Checked = True
                 ' The voided sale is absent. The totals are sales of 60 + 45 + 65 = 170 at a cost
                 ' of 36, and the quantity is 8 because the service and misc lines count too.
                 Dim g As DataTable = Grid(r.txtDisplayReport)
                 Assert.Equal({n(0), n(1), n(1), n(3), n(3)}.Select(Function(x) CStr(x)), Col(g, "ORDER_NO").OrderBy(Function(x) CLng(x)))
                 Assert.Equal("Tot. Qty Sold: 8 / Tot. Cost: $36.00 / Amt. Sold: $170.00 / Prof. on Sold: $134.00 /  / ", g.TableName)
                 r.optProducts.Checked = True
                 ' Products only give a quantity of 6 and sales of 150 at the same cost.
                 Assert.Equal("Tot. Qty Sold: 6 / Tot. Cost: $36.00 / Amt. Sold: $150.00 / Prof. on Sold: $114.00 /  / ", Grid(r.txtDisplayReport).TableName)
                 r.optServices.Checked = True
                 Assert.Equal({"Regrip"}, Col(Grid(r.txtDisplayReport), "PRODUCT_ITEM"))
                 r.optMisc.Checked = True
                 Assert.Equal({"Grip tape"}, Col(Grid(r.txtDisplayReport), "PRODUCT_ITEM"))
                 r.optAll.Checked = True
                 r.chkAllDates.Checked = False
                 r.dtSELDATE.Value = Today.AddDays(-1) : r.dtSELDATEEND.Value = Today.AddDays(-1)
                 ' Yesterday's sale alone gives its ball line and its misc line.
                 Assert.Equal({"Ball", "Grip tape"}, Col(Grid(r.txtDisplayReport), "PRODUCT_ITEM").OrderBy(Function(x) x))
                 r.chkAllDates.Checked = True
                 r.optByCategory.Checked = True
                 g = Grid(r.txtDisplayReport)
                 ' The service and misc lines fall under the dashes row, 2 sold for 15 + 5 = 20.
                 Assert.Equal({"-------- 2 20", "Balls 3 90", "Bats 3 60"}, Col(g, "CATEGORY", "QUANTITY", "OUR_PRICE").OrderBy(Function(x) x))
                 Assert.Equal("Total Qty Sold: 8 / Total Cost: $36.00 / Amt. Sold: $170.00 / Profit on Sold: $134.00 /  / ", g.TableName)
                 r.optByLineItem.Checked = True
             End Sub)
    End Sub

    <Fact>
    Public Sub ViewSaleOrderFromTheReportLoadsItOnTheMainScreen()
        Dim main As frmMAIN = StartMain()
        Product("B1", "Bat", "Bats", 5, 20)
        ' The second sale, 2 × 20 = 40, is picked in the grid by its number. Viewing it hides the
        ' report and loads the sale on the main screen.
        Sale(main, "Cash", "B1")
        Dim n As Long = Sale(main, "Cash", "B1 B1")
        ' A new order first clears the screen, so the total checked afterwards can only come from
        ' the viewed sale.
        main.mnuNewOrder.PerformClick()
        Work(Sub() main.mnuBookedSales.PerformClick(),
             Sub(f)
                 Dim r As frmREPORT_SALES = f
                 r.chkAllDates.Checked = True
                 Work(Sub() r.txtDisplayReport.PerformClick(),
                      Sub(gf)
                          Dim g As frmReportGrid = gf
                          g.DataGrid1.CurrentRowIndex = Array.IndexOf(Col(CType(g.DataGrid1.DataSource, DataView).Table, "ORDER_NO"), CStr(n))
                          g.cmdvieworder.PerformClick()
                      End Sub)
                 Assert.False(r.Visible)
             End Sub)
        Assert.Equal(CStr(n), main.lblORDER_NO.Text)
        Assert.Equal("$40.00", main.lblTOTAL.Text)
    End Sub

    <Fact>
    Public Sub ViewSaleOrderOnAnEmptyReportKeepsTheGridOpen()
        Dim main As frmMAIN = StartMain()
        Work(Sub() main.mnuBookedSales.PerformClick(),
             Sub(f)
                 Work(Sub() CType(f, frmREPORT_SALES).txtDisplayReport.PerformClick(),
                      Sub(g)
                          ' With no sales the grid is empty, and pressing view order must leave it
                          ' open.
                          CType(g, frmReportGrid).cmdvieworder.PerformClick()
                          Assert.True(g.Visible)
                      End Sub)
             End Sub)
    End Sub

    <Fact>
    Public Sub ReportGridAndSalesListPreviewAndExportBehindTheDemoCheck()
        Dim main As frmMAIN = StartMain()
        Dim inv As String = Path.Combine(g_startpath, "inv.csv"), list As String = Path.Combine(g_startpath, "list.csv")
        ' A narrow bold font used to redraw the totals line of the report grid and of the sales
        ' list.
        Dim nf As New Font("Arial Narrow", 14, FontStyle.Bold)
        Sales(main)
        Work(Sub() main.mnuREP_INVENTORY.PerformClick(),
             Sub(f)
                 Dim r As frmREPORT = f
                 r.optShowProducts.Checked = True : r.optNewItem.Checked = True
                 r.chkAllDates.Checked = True : r.dtSELDATEEND.Value = Today
                 r.chkHideCostProfit.Checked = True
                 Work(Sub() r.cmdDisplayReport.PerformClick(),
                      Sub(gf)
                          Dim g As frmReportGrid = gf
                          ' All three buttons are refused while demoversion holds. Clearing it
                          ' lets them work, and the test base sets it back to True on dispose.
                          g.cmdPreview.PerformClick() : g.cmdPrint.PerformClick() : g.cmdExport.PerformClick()
                          Assert.Equal(Enumerable.Repeat("Feature not available in this demo version!", 3), Messages.Skip(Messages.Count - 3))
                          demoversion = False
                          Dim pg As List(Of Bitmap) = Preview(Sub() g.cmdPreview.PerformClick())
                          Assert.Equal(1, pg.Count)
                          Assert.True(g.pdDOCUMENT.DefaultPageSettings.Landscape)
                          Dim line As String = "Qty Rec'd: 20       Qty Sold: 6       Total Qty: 14       Amt. Sold: $150.00       Prof. on Sold: $114.00       Value: $84.00"
                          ' The totals line joins its parts with wide spaces rather than slashes.
                          ' It is drawn at print_field_pos(1) on row mycurrenty.
                          Assert.Equal(mycurrenty, Find(pg(0), line, nf, print_field_pos(1), mycurrenty))
                          ' The first row of the date column is expected one 10-point line below
                          ' 85.
                          Dim f10 As New Font("Arial Narrow", 10), y As Integer = 85 + f10.Height
                          Assert.Equal(y, Find(pg(0), Format(Today, "d"), f10, print_field_pos(9), y))
                          Answer(SaveAs(inv))
                          g.cmdExport.PerformClick()
                      End Sub)
                 r.chkHideCostProfit.Checked = False
             End Sub)
        Dim lines() As String = File.ReadAllLines(inv)
        ' With cost and profit hidden, the export has its header, then product rows beginning with
        ' Ball, then a row of empty fields and a blank line.
        Assert.Equal({"""Product Item"",""Manufacturer"",""UPC Scan"",""Qty"",""Sold/Recv"",""R/L"",""Disc"",""Our Price"",""First Added"",""User"",", ",,,,,,,,,,", ""}, {lines(0), lines(3), lines(4)})
        Assert.StartsWith("""Ball"",""Acme"",""B2"",""7"",", lines(1))
        Work(Sub() main.mnuGETORDER.PerformClick(),
             Sub(f)
                 Dim l As frmSELORDER = f
                 l.chkAllDates.Checked = True
                 ' Lists the orders over all dates before the demo check is passed.
                 l.cmdGo2.PerformClick()
                 l.cmdPreview.PerformClick()
                 Assert.Equal("Feature not available in this demo version!", Messages.Last())
                 demoversion = False
                 Dim pg As List(Of Bitmap) = Preview(Sub() l.cmdPreview.PerformClick())
                 Assert.Equal(1, pg.Count)
                 Dim y As Integer = Find(pg(0), "TOTALS ------------------------------------------>     ", nf, 30)
                 ' RJ places $170.00 right-aligned at 732. The amount must share the TOTALS row,
                 ' and the voided 20 is not counted in it.
                 Assert.Equal(y, Find(pg(0), "$170.00", nf, RJ(Pe, "$170.00", nf, 732), y))
                 Answer(SaveAs(list))
                 l.cmdEXPORT.PerformClick()
             End Sub)
        lines = File.ReadAllLines(list)
        ' The list export has seven lines and keeps the voided sale, marked on its fourth line.
        Assert.Equal(7, lines.Length)
        Assert.Contains("""** VOID **""", lines(3))
        ' Each export ends with a message that names the file it wrote.
        Assert.Equal({"Inventory Report Exported To: " & inv, "Sales Orders Exported To: " & list}, Messages.Where(Function(m) m.Contains("Exported")))
    End Sub
End Class
