' Tests that drive the main sales screen the way a cashier would. Each test seeds the database
' with DO_QUERY, sets control text and presses buttons on frmMAIN, then checks cart lines, total
' labels, the recorded Messages and query results. Dialogs are answered ahead of time: an Answer
' built from Press, Typed or Later is given before the step that opens the dialog it answers, and
' Later runs its body inside that dialog's own message loop. Input is simulated at three depths:
' Raise calls a protected handler directly, TypeKeys and Chord call ProcessCmdKey by reflection,
' and Keyboard and Mouse send window messages through the platform's internal XplatUI. The tests
' share global state with the program (g_ variables, demoversion, Messages), so any state a dialog
' keeps must be reset.
Imports System.Reflection

''' <summary>The sales jobs of the main screen, through frmMAIN and the dialogs it opens.</summary>
Public Class SalesTests
    Inherits UiTest

    <Fact>
    Public Sub RingUpAndSaveASale()
        Dim m As frmMAIN = StartMain()
        ' The settings row is rewritten first and New pressed after it, so this sale runs with an
        ' 8% tax and a 15 delivery fee for the BALLS category.
        Settings(8, 15, "BALLS", "S") : m.cmdNEW_ORDER.PerformClick()
        Product("111", "BALL", 20) : Product("222", "SHOE", 10, "SHOES")
        Scan(m, "111") : Scan(m, "222")
        ' Up moves the cart to the first line (111), and +, +, - take its quantity from 1 to 3 and
        ' back to 2. Down then moves to the 222 line, and Delete removes it, which leaves
        ' 111x2=40.
        m.txtUPC_SCAN.Focus() : Keyboard(ChrW(Keys.Up)) : Key(m, Keys.Oemplus) : Key(m, Keys.Oemplus) : Key(m, Keys.OemMinus)
        Keyboard(ChrW(Keys.Down)) : Key(m, Keys.Delete)
        Assert.Equal("111x2=40", Lines(m))
        ' Each keyword asks for an amount and then a description. CREDIT is stored with quantity
        ' -1, so its 3 counts against the subtotal: 40+10+5-3+4+6 = 62.
        Manual(m, "SERVICE", "10", "Labor") : Manual(m, "MISC", "5", "Bag") : Manual(m, "CREDIT", "3", "Return")
        Manual(m, "PACK", "4", "Box") : Manual(m, "BASKET", "6", "Fruit")
        ' Setting Text raises no focus events, so the lost-focus handler that applies the discount
        ' is raised by hand.
        m.txtDISCOUNT_RATE.Text = "10" : Raise(m.txtDISCOUNT_RATE, "OnLostFocus", EventArgs.Empty)
        ' tax: 8% of 62 - 10 exempt service + 15 delivery - 6.20 discount
        Assert.Equal("$62.00 $6.20 $15.00 $4.86 $75.66", Totals(m))
        ' One customer is already in the database, so the customer added here is saved with ID 2.
        NewCustomer(m, "SMITH", "ANN")
        ' Source index 0 is the "<Select>" entry, so index 1 is source 1.
        m.txtPAYTYPE.Text = "Check" : m.txtPAY_TYPE_DETAILS.Text = "1234" : m.txtSource_Name.SelectedIndex = 1
        PickDate(m, Today.AddDays(-1))
        m.cmdSAVE_ORDER.PerformClick()
        Assert.Equal("New Sale Order 1 Saved! 1", Messages.Last() & " " & m.lblORDER_NO.Text)
        ' Q prints Decimal columns as Double, so the 6.20 discount reads as 6.2. The date is
        ' yesterday's because it was picked with PickDate.
        Assert.Equal("2 62 6.2 15 4.86 75.66 Check 1234 1 " & Today.AddDays(-1).ToString(), Q("SELECT CUSTOMER_ID,SUBTOTAL,DISCOUNT,SHIPPING,TAX,TOTAL,PAY_TYPE,PAY_TYPE_DETAILS,SOURCE_ID,ORDER_DATE FROM POS_ORDERS WHERE ORDER_NO=1"))
        Assert.Equal("111 2 40 SERVICE 1 10 MISC 1 5 CREDIT -1 -3 PACK 1 4 BASKET 1 6", Q("SELECT UPC_SCAN,QTY,TOTAL_PRICE FROM POS_ORDERS_DETAIL WHERE ORDER_NO=1 ORDER BY TABLE_ID"))
        Assert.Equal("SMITH ANN", Q("SELECT CUST_LASTNAME,CUST_FIRSTNAME FROM POS_CUSTOMERS WHERE CUSTOMER_ID=2"))
        ' Scanning a code already in the cart raises that line's quantity, which counts as an
        ' unsaved change to the saved order.
        Scan(m, "111") ' one more of a line already there
        ' The No answer is queued first so that New, finding unsaved changes, gets a reply and the
        ' test can check the question that was asked.
        Answer(Press("No")) : m.cmdNEW_ORDER.PerformClick()
        Assert.Equal("Changes were made, would you like to save these changes to this sales order?", Messages.Last())
    End Sub

    <Fact>
    Public Sub CodesTypedOneAfterAnotherAllLandInTheCart()
        Dim m As frmMAIN = StartMain()
        Product("111", "BALL", 20) : Product("222", "SHOE", 10)
        m.txtUPC_SCAN.Focus()
        ' Each Enter goes through the form's key handling to the accept button, and the scan box
        ' keeps the focus. That lets the three codes follow one another, and the second 111 merges
        ' into its line as quantity 2.
        Keyboard("111" & vbCr & "222" & vbCr & "111" & vbCr)
        Assert.Equal("111x2=40 222x1=10 True", Lines(m) & " " & m.txtUPC_SCAN.Focused)
    End Sub

    <Fact>
    Public Sub UnknownCodeBecomesANewProduct()
        Dim m As frmMAIN = StartMain()
        ' Code 555 is not in the inventory, so scanning it opens frmADDLI, and this body fills in
        ' the new product.
        Answer(Later(Sub(f)
                         Dim a As frmADDLI = f
                         a.txtDESCRIPTION.Text = "GLOVE" : a.cboCATEGORY.Text = "GEAR" : a.cboManufacturer.Text = "ACME"
                         a.txtRET_PRICE.Text = "30" : a.txtPRICE.Text = "25" : a.txtCOST.Text = "12" : a.txtDISC_RATE.Text = "10"
                         a.cmdOK.PerformClick()
                     End Sub))
        Scan(m, "555")
        ' The line is priced at 25 less its 10% discount: 25 × 0.9 = 22.5.
        Assert.Equal("555x1=22.5", Lines(m))
        Assert.Equal("GLOVE GEAR ACME 30 25 12 10", Q("SELECT TITLE,CATEGORY,AUTHOR,RETAIL,PRICE,COST,DISCRATE FROM POS_PRODUCTS WHERE INVCTL='555'"))
        ' The settings table is joined only to reach TABLE_LOCK. It is empty, so the result ends
        ' in a space.
        Assert.Equal("NEW_ITEM 12 ", Q("SELECT ADJUST_TYPE,ADJUST_COST,TABLE_LOCK FROM POS_INVENTORY_LOG,POS_SETTINGS WHERE INVCTL='555'"))
    End Sub

    <Fact>
    Public Sub SearchTheInventoryAndAddFromIt()
        Dim m As frmMAIN = StartMain()
        Product("111", "BALL", 20) : Product("333", "BAT", 35) : Product("444", "BOOT", 50, "SHOES") : Product("222", "SHOE", 10, "SHOES")
        Dim shown As String = ""
        Answer(Later(Sub(f)
                         Dim s As frmSELITEM = f
                         ' Before any category is chosen, the three titles with a B (BALL, BAT,
                         ' BOOT) are listed. The category choice then leaves 2.
                         shown = CType(s.DataGrid1.DataSource, DataTable).Rows.Count
                         s.cboCategory.SelectedIndex = 1
                         shown &= CType(s.DataGrid1.DataSource, DataTable).Rows.Count
                         ' Row 1 of the filtered list is BAT, and the third quantity entry is 3,
                         ' so the line is 3 × 35 = 105.
                         s.DataGrid1.CurrentRowIndex = 1 : s.txtqty.SelectedIndex = 2 : s.cmdSELITEM.PerformClick()
                     End Sub))
        ' A leading ? turns the scan into a search of the inventory for the rest of the text.
        Scan(m, "?B")
        Assert.Equal("32 333x3=105 $105.00", shown & " " & Lines(m) & " " & m.lblSUBTOTAL.Text)
    End Sub

    <Fact>
    Public Sub ViewAndChangeACartLine()
        Dim m As frmMAIN = StartMain()
        Product("111", "BALL", 20) : Product("222", "SHOE", 10)
        ' Up selects the first cart line, so the line editor opened by Right shows the 111 line.
        Scan(m, "111") : Scan(m, "222") : m.txtUPC_SCAN.Focus() : Keyboard(ChrW(Keys.Up))
        Dim seen As String = ""
        Answer(Later(Sub(f)
                         Dim a As frmADDLI = f
                         seen = a.lblUPC_SCAN.Text & " " & a.txtDESCRIPTION.Text & " " & a.txtPRICE.Text
                         ' The new line total is quantity × price less the discount: 3 × 18 × 0.5
                         ' = 27. With 10 for the 222 line, the subtotal becomes 37.
                         a.txtQty.Text = "3" : a.txtPRICE.Text = "18" : a.txtDISC_RATE.Text = "50" : a.cmdOK.PerformClick()
                     End Sub))
        Key(m, Keys.Right)
        Assert.Equal("111 BALL 20.00 111x3=27 222x1=10", seen & " " & Lines(m))
        ' No Settings call was made here, so delivery and tax stay 0 and the total equals the
        ' subtotal.
        Assert.Equal("$37.00 $0.00 $0.00 $0.00 $37.00", Totals(m))
        m.txtUPC_SCAN.Focus() : Keyboard(ChrW(Keys.Down))
        ' Closing the editor without OK must leave the 222 line as it was.
        Answer(Later(Sub(f) CType(f, frmADDLI).cmdCLOSE.PerformClick()))
        Key(m, Keys.Right)
        Assert.Equal("111x3=27 222x1=10", Lines(m))
    End Sub

    <Fact>
    Public Sub ChooseACustomerOrStartANewOne()
        Dim m As frmMAIN = StartMain()
        Customer(2, "SMITH", "ANN") : Customer(3, "SMITH", "BOB") : Customer(4, "JONES", "BOB") : Product("111", "BALL", 20)
        Dim count As Integer
        Answer(Later(Sub(f)
                         ' TypeKeys reaches the dialog's own key handling, where the text filters
                         ' the list. Only SMITH BOB matches "SMITH, B", and Enter picks him.
                         TypeKeys(f, "SMITH, B")
                         count = f.BindingContext(CType(f, frmSELCUST).DataGrid1.DataSource).Count
                         TypeKeys(f, vbCr)
                     End Sub))
        m.cmdSELCUST.PerformClick()
        ' A chosen customer's details (city AKRON, from the Customer helper) fill the main form,
        ' and the name boxes are locked.
        Assert.Equal("1 3 SMITH BOB AKRON False", count & " " & m.lblCUSTOMER_ID.Text & " " & m.txtLASTNAME.Text & " " & m.txtFIRSTNAME.Text & " " & m.txtCITY.Text & " " & m.txtLASTNAME.Enabled)
        Scan(m, "111") : m.cmdSAVE_ORDER.PerformClick()
        m.cmdNEW_ORDER.PerformClick() : Scan(m, "111") : NewCustomer(m, "DOE", "JON")
        ' A customer added through New shows ID -1 with editable name boxes until the sale is
        ' saved. It is then given the next free ID, 5.
        Assert.Equal("-1 True", m.lblCUSTOMER_ID.Text & " " & m.txtLASTNAME.Enabled)
        m.cmdSAVE_ORDER.PerformClick()
        Assert.Equal("1 3 SMITH 2 5 DOE", Q("SELECT ORDER_NO,O.CUSTOMER_ID,CUST_LASTNAME FROM POS_ORDERS O, POS_CUSTOMERS C WHERE O.CUSTOMER_ID=C.CUSTOMER_ID ORDER BY ORDER_NO"))
        ' One seeded customer, three inserted here and DOE make 5.
        Assert.Equal(5, Rows("SELECT * FROM POS_CUSTOMERS").Rows.Count)
    End Sub

    <Fact>
    Public Sub ACustomerFilterThatMatchesNobodyLeavesTheDialogOpen()
        Dim m As frmMAIN = StartMain()
        Dim counts As String = ""
        Answer(Later(Sub(f)
                         Dim s As frmSELCUST = f
                         ' The filter X matches nobody, so the keys that follow, ending with
                         ' Enter, must not close the dialog.
                         Keyboard("X" & ChrW(Keys.ShiftKey) & ChrW(Keys.ControlKey) & vbTab & vbCr) ' from where the dialog puts the focus
                         counts = f.BindingContext(s.DataGrid1.DataSource).Count
                         ' Character 8 is Backspace. It clears the filter, so the one seeded
                         ' customer shows again, and Enter picks them.
                         Keyboard(ChrW(8))
                         counts &= " " & f.BindingContext(s.DataGrid1.DataSource).Count
                         Keyboard(vbCr)
                     End Sub))
        Recording(Sub() m.cmdSELCUST.PerformClick())
        ' Messages is empty when nothing faulted, so the string ends right after the customer ID.
        Assert.Equal("0 1 OK 1", counts & " " & g_option & " " & m.lblCUSTOMER_ID.Text & String.Join(" ", Messages))
    End Sub

    <Fact>
    Public Sub NoClickOrKeyOnAnEmptyGridEndsTheProgram()
        Dim m As frmMAIN = StartMain()
        ' Each of these keys is sent to a grid that has no rows, after a click in its middle.
        Dim strokes As String = ChrW(Keys.Left) & ChrW(Keys.End) & ChrW(Keys.PageUp) & ChrW(Keys.PageDown) & ChrW(Keys.ShiftKey) & vbTab
        Dim poke As Action(Of DataGrid) = Sub(g)
                                              Mouse(g) : Keyboard(strokes)
                                          End Sub
        Recording(Sub()
                      poke(m.DataGrid1)
                      ' Each Work pairs a step that opens a dialog with what is done inside it, so
                      ' every dialog's grid is poked while it is still empty. The "?Z" search
                      ' matches no product.
                      Work(Sub() Scan(m, "?Z"), Sub(f) poke(CType(f, frmSELITEM).DataGrid1))
                      Work(Sub() m.mnuGETORDER.PerformClick(), Sub(f) poke(CType(f, frmSELORDER).DataGrid1))
                      Work(Sub() m.cmdGCHIST.PerformClick(), Sub(f) poke(CType(f, frmGIFTCARD).DataGrid1))
                      ' The report grid opens from the sales report dialog, so its Work is nested
                      ' in the outer one.
                      Work(Sub() m.mnuBookedSales.PerformClick(), Sub(r) Work(Sub() CType(r, frmREPORT_SALES).txtDisplayReport.PerformClick(), Sub(g) poke(CType(g, frmReportGrid).DataGrid1)))
                  End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub NoCartKeyOrDoubleClickOnANewEmptyCartEndsTheProgram()
        Dim m As frmMAIN = StartMain()
        Recording(Sub()
                      For sale As Integer = 1 To 2 ' the new sale at the start, then the one after New
                          ' Delete, +, - and Right are the cart's line keys, and here there is no
                          ' line for them to act on.
                          m.txtUPC_SCAN.Focus() : Keyboard(ChrW(Keys.Delete) & ChrW(Keys.Oemplus) & ChrW(Keys.OemMinus) & ChrW(Keys.Right))
                          Mouse(m.DataGrid1, 2) : m.cmdNEW_ORDER.PerformClick()
                      Next
                  End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub ReopenASavedSale()
        Dim m As frmMAIN = StartMain()
        Product("111", "BALL", 20) : Product("222", "SHOE", 10)
        ' The three sales become orders 1 to 3, totaling 20 + 10 + 20 = 50.
        Sale(m, "111", "ADAMS", "Cash") : Sale(m, "222", "BAKER", "Check") : Sale(m, "111", "CLARK", "Cash")
        m.cmdNEW_ORDER.PerformClick()
        Dim counts As String = ""
        Answer(Later(Sub(f)
                         Dim s As frmSELORDER = f
                         s.chkAllDates.Checked = False
                         ' With the date limit off, the list shows every order, which gives
                         ' "Count: 3 $50.00".
                         s.cmdGo2.PerformClick() : counts = s.lblcount.Text & " " & s.lblTOTAL.Text
                         s.cboPayType.SelectedIndex = 2 : counts &= "|" & s.lblcount.Text
                         s.cboPayType.SelectedIndex = 0 : s.cboUSERID.SelectedIndex = 1 : counts &= "|" & s.lblcount.Text
                         s.txtORDER_NO.Text = "3" : s.cmdGo3.PerformClick() : counts &= "|" & s.lblcount.Text
                         ' The customer dialog opened by cmdGO is answered from inside this
                         ' dialog's body. Its Answer must be queued before the click.
                         Answer(Later(Sub(c) TypeKeys(c, "BAKER" & vbCr)))
                         s.cmdGO.PerformClick() : counts &= "|" & s.lblcount.Text & " " & s.lblCUSTOMER_NAME.Text
                         ' Only order 2 matches the last filter, so choosing it loads BAKER's
                         ' check sale into the main form.
                         s.cmdSELECTORDER.PerformClick()
                     End Sub))
        Try
            m.mnuGETORDER.PerformClick()
        Finally
            ' The dialog keeps its choices for next time; they are not this test's to leave.
            g_sel_option = "" : g_sel_user = "" : g_sel_paytype = "" : g_sel_customerid = "" : g_sel_customername = ""
        End Try
        Assert.Equal("Count: 3 $50.00|Count: 1|Count: 3|Count: 1|Count: 1 BAKER, A", counts)
        Assert.Equal("2 BAKER Check 222x1=10", m.lblORDER_NO.Text & " " & m.txtLASTNAME.Text & " " & m.txtPAYTYPE.Text & " " & Lines(m))
        Assert.Equal("$10.00 $0.00 $0.00 $0.00 $10.00", Totals(m))
    End Sub

    <Fact>
    Public Sub VoidASale()
        Dim m As frmMAIN = StartMain()
        Product("111", "BALL", 20) : GiftCardProduct()
        ' Voiding before anything is saved only gives the "new sale" message.
        m.mnuVOID.PerformClick()
        ' The sale holds a gift card activation and a product line, so voiding it can be checked
        ' against the order, its detail lines and the card.
        SellCard(m, "GC1", "25") : Scan(m, "111") : NewCustomer(m, "ADAMS", "A") : m.cmdSAVE_ORDER.PerformClick()
        m.txtLASTNAME.Focus() : Chord(m.txtLASTNAME, Keys.Control Or Keys.V) ' a paste
        Answer(Press("Yes"))
        m.mnuVOID.PerformClick()
        ' A void marks the order V, each detail line VOID and the card's row deleted, and the form
        ' shows the voided banner.
        Assert.Equal("V VOID VOID Y ** VOID **", Q("SELECT ORDER_STATUS FROM POS_ORDERS") & " " & Q("SELECT UPLOAD_STATUS FROM POS_ORDERS_DETAIL") & " " & Q("SELECT ISDELETED FROM POS_GIFTCARDS") & " " & m.lblVOIDED.Text)
        m.cmdNEW_ORDER.PerformClick() : Scan(m, "111") : NewCustomer(m, "BAKER", "B")
        PickDate(m, Today.AddDays(-1))
        ' This second order is dated yesterday, so the void is refused and its status stays empty.
        m.cmdSAVE_ORDER.PerformClick() : m.mnuVOID.PerformClick()
        Assert.Equal({"Cannot void a new sale/order", "Are you sure that you want to void this sale/order?", "Successfully Voided Sale Order 1", "Cannot void a sale/order taken before today"}, Messages.Where(Function(t) t.ToLower.Contains("void")))
        Assert.Equal("", Q("SELECT ORDER_STATUS FROM POS_ORDERS WHERE ORDER_NO=2"))
    End Sub

    <Fact>
    Public Sub TakeADepositOnAnInvoicedSale()
        Dim m As frmMAIN = StartMain()
        Product("111", "BALL", 20)
        ' DEPOSIT is refused while the pay type is not Invoiced, and a message explains its use.
        Scan(m, "111") : Scan(m, "DEPOSIT")
        Assert.StartsWith("For partial payments only use 'DEPOSIT'", Messages.Last())
        m.txtPAYTYPE.Text = "Invoiced"
        Manual(m, "DEPOSIT", "5", "check")
        ' The deposit is a line with quantity -1. The order total stays 20, while the amount due
        ' drops by the deposit to 15.
        Assert.Equal("111x1=20 DEPOSITx-1=-5 $20.00 $0.00 $0.00 $0.00 $20.00 $15.00", Lines(m) & " " & Totals(m) & " " & m.lblTOTAL_DUE.Text)
        NewCustomer(m, "SMITH", "ANN") : m.cmdSAVE_ORDER.PerformClick()
        Assert.Equal("20 15 N Invoiced", Q("SELECT TOTAL,TOTAL_DUE,PAID_IN_FULL,PAY_TYPE FROM POS_ORDERS"))
        ' The deposit line's description is its text in capitals followed by the date it was paid.
        Assert.Equal("CHECK - PAID: " & Format(Now, "MM/dd/yyyy"), Q("SELECT DESCRIPTION FROM POS_ORDERS_DETAIL WHERE UPC_SCAN='DEPOSIT'"))
        m.cmdNEW_ORDER.PerformClick() : m.txtPAYTYPE.Text = "Cash" : Manual(m, "CREDIT", "10", "Return")
        Assert.Equal("$0.00", m.lblTOTAL_DUE.Text) ' a refund paid out in cash
    End Sub

    <Fact>
    Public Sub SellRedeemAndTraceAGiftCard()
        Dim m As frmMAIN = StartMain()
        Product("111", "BALL", 20) : GiftCardProduct()
        g_discrate = 10 ' as an earlier line edit leaves it
        ' The card sells at its face value of 50 even with g_discrate at 10.
        SellCard(m, "GC7", "50")
        Assert.Equal("GIFTCARDx1=50", Lines(m))
        NewCustomer(m, "SMITH", "ANN") : m.cmdSAVE_ORDER.PerformClick()
        m.cmdNEW_ORDER.PerformClick() : Scan(m, "111")
        ' Leaving the certificate box looks up the card's balance of 50. Applying it covers the
        ' whole 20 sale, so the total falls to 0.
        m.txtGIFT_CERT_NO.Text = "GC7" : Raise(m.txtGIFT_CERT_NO, "OnLostFocus", EventArgs.Empty)
        m.cmdALIGC.PerformClick()
        Assert.Equal("50.00 20.00 $20.00 $0.00", m.lblGIFTCARDBAL.Text & " " & m.txtGIFT_CERT_AMT.Text & " " & m.lblGIFTCERT.Text & " " & m.lblTOTAL.Text)
        NewCustomer(m, "BAKER", "B") : m.cmdSAVE_ORDER.PerformClick()
        ' The card's log holds an activation (A) of 50 on order 1 and a redemption (R) of 20 on
        ' order 2.
        Assert.Equal("A 50 1 R 20 2", Q("SELECT CARDACTION,CARDAMOUNT,ORDER_NO FROM POS_GIFTCARDS WHERE BARCODE='GC7' ORDER BY TABLE_ID"))
        Dim seen As String = ""
        Answer(Later(Sub(f)
                         Dim g As frmGIFTCARD = f
                         ' The balance is 50 - 20 = 30, and the history grid has one row per log
                         ' entry.
                         seen = g.lblbalance.Text & " " & g.DataGrid1.VisibleRowCount
                         g.DataGrid1.CurrentRowIndex = 0
                         ' Clicking the first column's text box in the first history row opens
                         ' that row's order, order 1, in the main form.
                         Raise(CType(g.DataGrid1.TableStyles(0).GridColumnStyles(0), DataGridTextBoxColumn).TextBox, "OnClick", EventArgs.Empty)
                     End Sub))
        m.cmdGCHIST.PerformClick()
        Assert.Equal("30.00 2 1 GIFTCARDx1=50", seen & " " & m.lblORDER_NO.Text & " " & Lines(m))
    End Sub

    <Fact>
    Public Sub AddRenameAndDeleteReferralSources()
        Dim m As frmMAIN = StartMain()
        Product("111", "BALL", 20)
        Sale(m, "111", "ADAMS", "Cash")
        Answer(Later(Sub(f)
                         Dim s As frmSOURCES = f
                         ' The list starts with Store, and Add appends Radio and Temp, so the rows
                         ' are Store, Radio, Temp.
                         Answer(Typed("Radio")) : s.cmdAdd.PerformClick()
                         Answer(Typed("Temp")) : s.cmdAdd.PerformClick()
                         ' Temp (row 2) is removed and Radio (row 1) renamed Web. Store (row 0) is
                         ' in use by sale 1, so deleting it is refused.
                         s.DataGrid1.CurrentRowIndex = 2 : s.cmdDel.PerformClick()
                         s.DataGrid1.CurrentRowIndex = 1 : Answer(Typed("Web")) : s.cmdRen.PerformClick()
                         s.DataGrid1.CurrentRowIndex = 0 : s.cmdDel.PerformClick()
                         Answer(Typed("Mail")) : s.cmdAdd.PerformClick()
                         s.cmdSave.PerformClick() : s.cmdClose.PerformClick()
                     End Sub))
        m.cmdAddSource.PerformClick()
        ' The first message is the save of the sale made above, so it is skipped.
        Assert.Equal({"Cannot delete source, source assigned to sale #1", "Changes Saved!"}, Messages.Skip(1))
        Assert.Equal("1 Store 2 Web 3 Mail", Q("SELECT SOURCE_ID,SOURCE_NAME FROM POS_SOURCE ORDER BY SOURCE_ID"))
        ' The main form's source list is reloaded after the dialog closes: "<Select>" first, then
        ' the names in alphabetical order.
        Assert.Equal("<Select> Mail Store Web", String.Join(" ", m.txtSource_Name.Items.Cast(Of Object)))
    End Sub

    <Fact>
    Public Sub QuitAsksToSaveAndArchivesBehindTheDemoCheck()
        Dim m As frmMAIN = StartMain()
        Product("111", "BALL", 20) : Scan(m, "111")
        ' Quitting with unsaved changes asks to save. Yes is refused because the sale has no
        ' customer yet, and the form stays open.
        Answer(Press("Yes"))
        m.mnuQUIT.PerformClick()
        NewCustomer(m, "SMITH", "ANN")
        Answer(Press("Yes"))
        m.Close()
        Assert.Equal({"Changes were made, would you like to save these changes to this sale order?", "Please select or enter a new customer.",
                      "Changes were made, would you like to save these changes to this sale order?", "New Sale Order 1 Saved!"}, Messages)
        ' In the demo the archive folder is not made on close.
        Assert.True(m.IsDisposed And Not IO.Directory.Exists(g_startpath & "/ARCHIVE"))
        m = StartMain()
        ' With the folder present and the demo flag off, closing copies the database into ARCHIVE
        ' under letter A, moves the stored letter to B and empties the orders table.
        IO.Directory.CreateDirectory(g_startpath & "/ARCHIVE")
        demoversion = False
        Product("111", "BALL", 20) : Scan(m, "111")
        Answer(Press("No"))
        m.Close()
        Assert.Equal(0, Rows("SELECT * FROM POS_ORDERS").Rows.Count)
        Assert.True(IO.File.Exists(g_startpath & "/ARCHIVE/POSDATA_A.MDB"))
        Assert.Equal("B", INIRead(g_inifile, "ACCESS", "LETTER"))
    End Sub

    <Fact>
    Public Sub TotalsFollowDiscountTaxExemptionAndDeliveryCategory()
        Dim m As frmMAIN = StartMain()
        Settings(10, 7, "SHOES,BALLS", "M") : m.cmdNEW_ORDER.PerformClick()
        Product("111", "BALL", 20) : Product("444", "HAT", 50, "HATS")
        ' HAT is not a delivery category, so there is no fee. Tax is 10% of 50 = 5.
        Scan(m, "444")
        Assert.Equal("$50.00 $0.00 $0.00 $5.00 $55.00", Totals(m))
        Manual(m, "MISC", "10", "Bag")
        ' Tax stays 5.00 after adding the MISC line, because 10% of 60 would be 6. With flags "M",
        ' MISC is left out of tax.
        Assert.Equal("$60.00 $0.00 $0.00 $5.00 $65.00", Totals(m))
        Scan(m, "111")
        ' BALLS is a delivery category, so the fee of 7 is added. Tax is 10% of (80 - 10 MISC + 7)
        ' = 7.70.
        Assert.Equal("$80.00 $0.00 $7.00 $7.70 $94.70", Totals(m))
        m.txtDISCOUNT_RATE.Text = "10" : Raise(m.txtDISCOUNT_RATE, "OnLostFocus", EventArgs.Empty)
        ' The discount is 10% of 80 = 8. Tax becomes 10% of (80 - 10 + 7 - 8) = 6.90, and the
        ' total is 80 - 8 + 7 + 6.90 = 85.90.
        Assert.Equal("$80.00 $8.00 $7.00 $6.90 $85.90", Totals(m))
        m.chkTAX_EXEMPT.Checked = True
        Assert.Equal("$80.00 $8.00 $7.00 $0.00 $79.00", Totals(m))
    End Sub

    <Fact>
    Public Sub DemoCapsSalesCustomersAndProducts()
        Dim m As frmMAIN = StartMain()
        ' Ten products reach the demo cap, so the new product entered for 999 is refused and the
        ' cart stays empty.
        For i As Integer = 1 To 10 : Product(CStr(100 + i), "ITEM" & i, 1) : Next
        Answer(Later(Sub(f)
                         Dim a As frmADDLI = f
                         a.txtDESCRIPTION.Text = "GLOVE" : a.txtRET_PRICE.Text = "30" : a.txtPRICE.Text = "25" : a.txtCOST.Text = "1"
                         a.cmdOK.PerformClick()
                     End Sub))
        Scan(m, "999")
        Assert.Equal("", Lines(m))
        ' Customers 2 to 5 plus the seeded one make the cap of 5, so the new customer is refused.
        For i As Integer = 2 To 5 : Customer(i, "C" & i, "X") : Next
        Scan(m, "101") : NewCustomer(m, "NEW", "ONE") : m.cmdSAVE_ORDER.PerformClick()
        For i As Integer = 1 To 10
            ' Ten orders are inserted directly, so this sale (for the customer picked by typing C)
            ' is refused at the order cap.
            DO_QUERY("INSERT INTO POS_ORDERS (TABLE_ID,ORDER_NO,CUSTOMER_ID,ORDER_DATE) VALUES (" & i & "," & i & ",2,'" & Format(Today, "yyyy-MM-dd") & "')")
        Next
        Answer(Later(Sub(f) TypeKeys(f, "C" & vbCr)))
        m.cmdSELCUST.PerformClick()
        m.cmdSAVE_ORDER.PerformClick()
        Assert.Equal({"This demo version only allows you to save up to a maximum of 10 inventory items.",
                      "This demo version only allows you to save up to a maximum of 5 new customers.",
                      "This demo version only allows you to save up to a maximum of 10 new sales orders."}, Messages)
        Assert.Equal("10 5 10 0", Rows("SELECT * FROM POS_PRODUCTS").Rows.Count & " " & Rows("SELECT * FROM POS_CUSTOMERS").Rows.Count & " " & Rows("SELECT * FROM POS_ORDERS").Rows.Count & " " & Rows("SELECT * FROM POS_ORDERS_DETAIL").Rows.Count)
        ' None of the refused saves leaves a lock set in the settings row.
        Assert.Equal("", Q("SELECT TABLE_LOCK FROM POS_SETTINGS"))
    End Sub

    <Fact>
    Public Sub SaveRefusesIncompleteSales()
        Dim m As frmMAIN = StartMain()
        Product("111", "BALL", 20)
        ' The checks run in order: customer first, then lines, then pay type. Each save here fails
        ' at the next check.
        m.cmdSAVE_ORDER.PerformClick()
        NewCustomer(m, "SMITH", "ANN") : m.cmdSAVE_ORDER.PerformClick()
        Scan(m, "111")
        m.txtPAYTYPE.Text = "Credit Card" : m.cmdSAVE_ORDER.PerformClick()
        m.txtPAYTYPE.Text = "Gift Certificate" : m.cmdSAVE_ORDER.PerformClick()
        ' A new customer needs both names, and this failure is shown on the status label rather
        ' than as a message.
        m.txtPAYTYPE.Text = "Cash" : m.txtFIRSTNAME.Text = "" : m.cmdSAVE_ORDER.PerformClick()
        Assert.Equal("**** You must enter both a First Name and a Last Name ****", m.lblSTATUS.Text)
        Assert.Equal({"Please select or enter a new customer.", "Please enter some line items", "Please select a valid credit card type.",
                      "Cannot save a sale/order with a pay type as gift certificate unless you enter the full gift certficate amount that brings the total to 0"}, Messages)
        Assert.Equal(0, Rows("SELECT * FROM POS_ORDERS").Rows.Count)
    End Sub

    Private Shared Sub Settings(ByVal tax As Double, ByVal fee As Double, ByVal category As String, ByVal flags As String)
        ' The UPDATE has no WHERE clause, so every settings row takes these values.
        DO_QUERY("UPDATE POS_SETTINGS SET TAXRATE=" & tax & ",DELIVERY_FEE=" & fee & ",DELIVERY_CATEGORY='" & category & "',SETTINGS='" & flags & "'")
    End Sub

    Private Shared Sub Product(ByVal code As String, ByVal title As String, ByVal price As Decimal, Optional ByVal category As String = "BALLS")
        ' Retail is always price + 5, with cost 5, discount rate 10 and author ACME. TABLE_ID
        ' comes from SQL_GET_NEWID.
        DO_QUERY("INSERT INTO POS_PRODUCTS (TABLE_ID,PTYPE,CATEGORY,INVCTL,TITLE,AUTHOR,RETAIL,PRICE,COST,DISCRATE,ISDELETED) VALUES (" & SQL_GET_NEWID("POS_PRODUCTS", "TABLE_ID", "ACCESS") & ",'PRODUCT','" & category & "','" & code & "','" & title & "','ACME'," & price + 5 & "," & price & ",5,10,'N')")
    End Sub

    Private Shared Sub GiftCardProduct()
        ' Scanning the code GIFTCARD is what opens the gift card dialog.
        DO_QUERY("INSERT INTO POS_PRODUCTS (TABLE_ID,PTYPE,CATEGORY,INVCTL,TITLE,GIFT_CARD,ISDELETED) VALUES (" & SQL_GET_NEWID("POS_PRODUCTS", "TABLE_ID", "ACCESS") & ",'GIFTCARD','GIFTCARD','GIFTCARD','GIFT CARD','Y','N')")
    End Sub

    Private Shared Sub Customer(ByVal id As Integer, ByVal last As String, ByVal first As String)
        ' TABLE_ID and CUSTOMER_ID are given the same id. The city AKRON is what
        ' ChooseACustomerOrStartANewOne checks.
        DO_QUERY("INSERT INTO POS_CUSTOMERS (TABLE_ID,CUSTOMER_ID,CUST_LASTNAME,CUST_FIRSTNAME,CUST_ADDRESS,CUST_CITY,CUST_STATE,CUST_ZIP,CUST_PHONE,CUST_EMAIL,CUST_DISCOUNT) VALUES (" & id & "," & id & ",'" & last & "','" & first & "','1 MAIN','AKRON','OH','44300','','','N')")
    End Sub

    ''' <summary>Types into the scan box and presses its hidden Add button, as Enter does.</summary>
    Private Shared Sub Scan(ByVal m As frmMAIN, ByVal text As String)
        ' Setting Text sends no key events to the scan box.
        m.txtUPC_SCAN.Text = text
        m.cmdALI.PerformClick()
    End Sub

    Private Shared Sub Manual(ByVal m As frmMAIN, ByVal keyword As String, ByVal amount As String, ByVal descr As String)
        ' Both answers are queued before the scan, in the order the keyword's two prompts ask for
        ' them: amount, then description.
        Answer(Typed(amount), Typed(descr))
        Scan(m, keyword)
    End Sub

    Private Shared Sub SellCard(ByVal m As frmMAIN, ByVal barcode As String, ByVal amount As String)
        ' The dialog needs the barcode, the card amount and the amount charged before OK is
        ' pressed.
        Answer(Later(Sub(f)
                         Dim g As frmGIFTCARD = f
                         g.txtBARCODE.Text = barcode : g.txtCARDAMOUNT.Text = amount : g.txtCHARGEDAMT.Text = amount
                         g.cmdOK.PerformClick()
                     End Sub))
        Scan(m, "GIFTCARD")
    End Sub

    Private Shared Sub Sale(ByVal m As frmMAIN, ByVal code As String, ByVal last As String, ByVal paytype As String)
        ' Each call starts with New, so the sales are saved as consecutive orders.
        m.cmdNEW_ORDER.PerformClick() : Scan(m, code) : NewCustomer(m, last, "A")
        m.txtPAYTYPE.Text = paytype : m.cmdSAVE_ORDER.PerformClick()
    End Sub

    Private Shared Sub NewCustomer(ByVal m As frmMAIN, ByVal last As String, ByVal first As String)
        ' The customer dialog is answered with its New button, and the names are then typed into
        ' the main form's boxes.
        Answer(Press("cmdNew"))
        m.cmdSELCUST.PerformClick()
        m.txtLASTNAME.Text = last
        m.txtFIRSTNAME.Text = first
    End Sub

    ''' <summary>
    ''' An answer run from the dialog's own message loop, so that the windows it opens can be
    ''' answered in turn.
    ''' </summary>
    Private Shared Function Later(ByVal body As Action(Of Form)) As Action(Of Form)
        ' BeginInvoke queues the body so that it runs only after the dialog has started its modal
        ' loop. That is what lets the body open and answer further dialogs.
        Return Sub(f) f.BeginInvoke(New Action(Sub()
                                                   Try
                                                       ' Pending messages, such as those that show and lay
                                                       ' out the dialog, are handled before the body
                                                       ' touches its controls.
                                                       Application.DoEvents()
                                                       ' Where the window manager gave it no focus, as a click on it would.
                                                       If Form.ActiveForm IsNot f Then Raise(f, "OnActivated", EventArgs.Empty)
                                                       body(f)
                                                   Catch ex As Exception
                                                       ' A fault is recorded and the dialog closed, so the
                                                       ' modal call returns and the test goes on to fail on
                                                       ' Messages rather than waiting.
                                                       Messages.Add(ex.ToString()) : f.Close()
                                                   End Try
                                               End Sub))
    End Function

    ''' <summary>Keys as the form's own key handling receives them.</summary>
    Private Shared Sub TypeKeys(ByVal f As Form, ByVal text As String)
        ' ProcessCmdKey is protected, so it is reached by reflection and given a WM_KEYDOWN
        ' (&H100) for each character.
        Dim process As MethodInfo = f.GetType().GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each ch As Char In text
            ' A comma's character code 44 would read as a different key, so it is sent as the
            ' comma key, 188. Capital letters, digits and vbCr (13, Enter) already equal their key
            ' codes.
            Dim code As Integer = If(ch = ","c, 188, AscW(ch))
            process.Invoke(f, {Message.Create(f.Handle, &H100, New IntPtr(code), IntPtr.Zero), CType(code, Keys)})
        Next
    End Sub

    ''' <summary>
    ''' Keys as the keyboard sends them: each goes as key messages to the control that has the focus
    ''' at that moment, through the form's key handling first (where Enter presses the accept button).
    ''' </summary>
    Private Shared Sub Keyboard(ByVal text As String)
        ' GetFocus is internal to XplatUI, so it is found by reflection.
        Dim getFocus As MethodInfo = Xplat.GetMethod("GetFocus", BindingFlags.NonPublic Or BindingFlags.Static)
        For Each ch As Char In text
            ' The focus is read again for each character, because a previous key (such as Enter or
            ' Tab) may have moved it.
            Dim focus As IntPtr = getFocus.Invoke(Nothing, Nothing)
            ' Dialog keys such as Enter, Tab and the arrows are handled in preprocessing. Only
            ' when that does not consume the key is it delivered as window messages.
            If Control.FromHandle(focus).PreProcessControlMessage(Message.Create(focus, &H100, New IntPtr(AscW(ch)), IntPtr.Zero)) <> PreProcessControlState.MessageProcessed Then
                For Each m As Integer In {&H100, &H102, &H101} ' key down, character, key up
                    Send(focus, m, AscW(ch), 0)
                Next
            End If
            ' Handling each character before the next keeps their order and lets the focus move as
            ' it would under real typing.
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Does the work with each fault that reaches Application.ThreadException recorded in Messages:
    ''' where Mono would print the fault and end the program, the test hears of it.
    ''' </summary>
    Private Shared Sub Recording(ByVal work As Action)
        ' Only the stack trace is recorded, which is enough to make Assert.Empty(Messages) fail.
        Dim fault As Threading.ThreadExceptionEventHandler = Sub(s, e) Messages.Add(e.Exception.StackTrace)
        AddHandler Application.ThreadException, fault
        Try
            work()
        Finally
            ' The handler is removed even when the work throws, so later tests do not record into
            ' Messages.
            RemoveHandler Application.ThreadException, fault
        End Try
    End Sub

    ''' <summary>A left click, or double-click, in the middle of the control, as its window gets it from the mouse.</summary>
    Private Shared Sub Mouse(ByVal c As Control, Optional ByVal clicks As Integer = 1)
        For i As Integer = 1 To clicks ' button down (the second of a double-click as its own message), then up
            ' wparam 1 marks the left button as held. lparam holds y in the high word and x in the
            ' low word: for a 100×40 control, (20 << 16) Or 50 = 1310770.
            Send(c.Handle, If(i = 1, &H201, &H203), 1, c.Height \ 2 << 16 Or c.Width \ 2)
            Send(c.Handle, &H202, 0, c.Height \ 2 << 16 Or c.Width \ 2)
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' XplatUI is internal to the Windows Forms assembly, so it is looked up by name.
    ''' </summary>
    Private Shared ReadOnly Xplat As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")

    Private Shared Sub Send(ByVal window As IntPtr, ByVal msg As Integer, ByVal wparam As Integer, ByVal lparam As Integer)
        ' SendMessage takes the internal Msg enum, so the integer message is converted to it with
        ' Enum.ToObject.
        Dim type As Type = Xplat.Assembly.GetType("System.Windows.Forms.Msg")
        Xplat.GetMethod("SendMessage", BindingFlags.NonPublic Or BindingFlags.Static, Nothing, {GetType(IntPtr), type, GetType(IntPtr), GetType(IntPtr)}, Nothing).Invoke(Nothing, {window, [Enum].ToObject(type, msg), New IntPtr(wparam), New IntPtr(lparam)})
    End Sub

    ''' <summary>A key with Ctrl or Shift held, as the focused control's key handling gets it from the keyboard.</summary>
    Private Shared Sub Chord(ByVal c As Control, ByVal k As Keys)
        ' The message carries only the key code (KeyCode strips the modifier bits; Ctrl+V gives
        ' 86), while keyData keeps Ctrl or Shift.
        c.GetType().GetMethod("ProcessCmdKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {Message.Create(c.Handle, &H100, New IntPtr(k And Keys.KeyCode), IntPtr.Zero), k})
    End Sub

    Private Shared Sub PickDate(ByVal m As frmMAIN, ByVal d As Date)
        m.cmdSelDate.PerformClick()
        ' SetDate alone does not raise DateSelected, the event a user's pick raises, so that event
        ' is raised by hand.
        m.MonthCalendar1.SetDate(d)
        Raise(m.MonthCalendar1, "OnDateSelected", New DateRangeEventArgs(d, d))
    End Sub

    Private Shared Sub Key(ByVal m As frmMAIN, ByVal k As Keys)
        ' The key goes straight to the scan box's KeyDown handler, whichever control has the
        ' focus.
        Raise(m.txtUPC_SCAN, "OnKeyDown", New KeyEventArgs(k))
    End Sub

    ''' <summary>The cart lines: code x quantity = line total.</summary>
    Private Shared Function Lines(ByVal m As frmMAIN) As String
        ' The grid is bound straight to the cart table.
        Dim cart As DataTable = m.DataGrid1.DataSource
        ' Deleted rows remain in the table until changes are accepted and their fields cannot be
        ' read, so they are skipped. CDbl drops trailing zeros: a Decimal 40.00 prints as 40,
        ' giving "111x2=40".
        Return String.Join(" ", cart.Rows.Cast(Of DataRow).Where(Function(r) r.RowState <> DataRowState.Deleted).Select(Function(r) r("UPC_SCAN") & "x" & r("QTY") & "=" & CDbl(r("TOTAL_PRICE"))))
    End Function

    Private Shared Function Totals(ByVal m As frmMAIN) As String
        ' The order is subtotal, discount, delivery, tax, total, the same order used in the
        ' expected strings.
        Return String.Join(" ", m.lblSUBTOTAL.Text, m.lblDISCOUNT.Text, m.lblSHIPPING.Text, m.lblTAX.Text, m.lblTOTAL.Text)
    End Function

    ''' <summary>Every value of a query's rows, in order, space separated.</summary>
    Private Shared Function Q(ByVal sql As String) As String
        ' Decimals become Double so that 6.20 prints as 6.2. A null prints as an empty string,
        ' which leaves doubled or trailing spaces.
        Return String.Join(" ", Rows(sql).Rows.Cast(Of DataRow).SelectMany(Function(r) r.ItemArray).Select(Function(v) If(TypeOf v Is Decimal, CDbl(v), v).ToString()))
    End Function
End Class
