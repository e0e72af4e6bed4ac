''' <summary>
''' The rest of the log-in, the customer and company editors, and the database rules the jobs
''' rest on, through frmMAIN's menus and the program's own SQL.
''' </summary>
Public Class DatabaseTests
    Inherits UiTest

    <Fact>
    Public Sub WrongPasswordIsRefusedAndLogOutLocksTheScreen()
        Dim main As frmMAIN = StartMain()
        Dim locked, stayed As Boolean
        ' The answer is queued before the log-out click so the kit's timer works the login dialog
        ' that the click opens. The wrong password must leave that same dialog visible with no one
        ' logged on, so the correct login can follow on it.
        Answer(Sub(f)
                   locked = Not main.mnuMAINOPTIONS.Enabled
                   LogIn("admin", "wrong")(f)
                   stayed = f.Visible AndAlso Not g_loggedon
                   LogIn("admin", "admin")(f)
               End Sub)
        main.mnuLogOut.PerformClick()
        Assert.True(locked)
        Assert.True(stayed)
        Assert.Contains("The user id or password is wrong. Please try again.", Messages)
        Assert.True(main.mnuMAINOPTIONS.Enabled)
        ' Cancelling the login dialog after a second log-out must leave the menus disabled and the
        ' placeholder shown in place of the user.
        Answer(Press("cmdCANCEL"))
        main.mnuLogOut.PerformClick()
        Assert.False(main.mnuMAINOPTIONS.Enabled)
        Assert.Equal("<Not Logged On>", main.lbluserid_name.Text)
        ' Logging in from the menu shows the user id upper-cased, followed by the user's name.
        Answer(LogIn("admin", "admin"))
        main.mnuLogIn.PerformClick()
        Assert.Equal("ADMIN / Administrator", main.lbluserid_name.Text)
    End Sub

    <Fact>
    Public Sub EditCustomerShowsOnTheMainScreenAndAnUnsavedOneIsRefused()
        Dim main As frmMAIN = StartMain()
        ' The customer is inserted straight into the table with a blank phone, so the select
        ' dialog has to find it by its id.
        DO_QUERY("INSERT INTO POS_CUSTOMERS (TABLE_ID,CUSTOMER_ID,CUST_LASTNAME,CUST_FIRSTNAME,CUST_CITY,CUST_PHONE) VALUES (7,7,'SMITH','JOHN','AUSTIN','')")
        Answer(Sub(f)
                   Dim g As DataGrid = CType(f, frmSELCUST).DataGrid1
                   Dim dv As DataView = g.DataSource
                   ' Rows are matched on CUSTOMER_ID rather than on their position in the grid.
                   ' The matching row becomes the current row before the select button is pressed.
                   For i As Integer = 0 To dv.Count - 1
                       If dv(i)("CUSTOMER_ID") = 7 Then g.CurrentRowIndex = i
                   Next
                   Click(f, "cmdSELCUST")
               End Sub)
        main.cmdSELCUST.PerformClick()
        Assert.Equal("SMITH", main.txtLASTNAME.Text)
        Dim shown As String = ""
        ' The editor must open with the stored name and city. The city is typed in lower case and
        ' the phone as bare digits, so the checks after saving show both are normalised, on screen
        ' and in the table.
        Answer(Sub(f)
                   Dim ed As frmEditCust = f
                   shown = ed.txtLASTNAME.Text & "/" & ed.txtCITY.Text
                   ed.txtCITY.Text = "dallas"
                   ed.txtPHONE.Text = "5125551234"
                   ed.cmdSAVE.PerformClick()
               End Sub)
        main.mnuEditCustomer.PerformClick()
        Assert.Equal("SMITH/AUSTIN", shown)
        Assert.Equal("DALLAS", main.txtCITY.Text)
        Assert.Equal("(512) 555-1234", main.txtPHONE.Text)
        Assert.Equal("DALLAS", Rows("SELECT CUST_CITY FROM POS_CUSTOMERS WHERE TABLE_ID=7").Rows(0)(0))
        ' Pressing cmdNew on the select dialog starts an unsaved customer with id -1. Editing that
        ' customer must be refused, and the message box is answered with OK.
        Answer(Press("cmdNew"))
        main.cmdSELCUST.PerformClick()
        Assert.Equal("-1", main.lblCUSTOMER_ID.Text)
        Answer(Press("OK"))
        main.mnuEditCustomer.PerformClick()
        Assert.Contains("Please save the sale first; the customer can be edited once it has been saved.", Messages)
    End Sub

    <Fact>
    Public Sub CompanyInfoLogoAndNoLogoComeBackThroughLoadMainCompanyInfo()
        Dim main As frmMAIN = StartMain()
        ' An image file is written into the working folder so the saved logo path names a file
        ' that exists.
        Dim logo As String = IO.Path.Combine(g_startpath, "logo.png")
        Using b As New Drawing.Bitmap(40, 30)
            b.Save(logo)
        End Using
        Dim shown As String = ""
        Answer(Sub(f)
                   Dim c As frmCOMPINFO = f
                   c.txtCOMPANYLOGO.Text = logo
                   c.cmdSAVE.PerformClick()
               End Sub)
        main.mnuCompanyInfo.PerformClick()
        Assert.Equal(logo, g_main_logo)
        Assert.False(g_main_nologo)
        ' With a logo shown, the company name label is expected at Left 58.
        Assert.Equal(58, main.lblMYCOMPANY_NAME.Left)
        ' Reopening the editor must show the saved path. Ticking no-logo then hides the picture
        ' and stores Y in POS_SETTINGS.
        Answer(Sub(f)
                   Dim c As frmCOMPINFO = f
                   shown = c.txtCOMPANYLOGO.Text
                   c.chkNOLOGO.Checked = True
                   c.cmdSAVE.PerformClick()
               End Sub)
        main.mnuCompanyInfo.PerformClick()
        Assert.Equal(logo, shown)
        Assert.True(g_main_nologo)
        Assert.False(main.PictureBox1.Visible)
        Assert.Equal("Y", Rows("SELECT NOLOGO FROM POS_SETTINGS").Rows(0)(0))
    End Sub

    ''' <summary>
    ''' Order 1 falls on the day after the range, orders 2 to 12 in the last minute of its last
    ''' day, at a 15% discount; the product's own DISCRATE of 50 must not stand in for the alias.
    ''' </summary>
    <Fact>
    Public Sub DateRangeTopAndDiscountedPriceInTheProgramsSql()
        ' Only a fresh database is needed here; no main window is opened.
        NewDb()
        Dim day As New Date(2024, 3, 15)
        DO_QUERY("INSERT INTO POS_PRODUCTS (TABLE_ID,PTYPE,INVCTL,TITLE,PRICE,DISCRATE,ISDELETED) VALUES (1,'PRODUCT','BALL1','Ball',20,50,'N')")
        For n As Integer = 1 To 12
            ' Order 1 lands on the next day, and orders 2 to 12 land 1439 minutes after midnight
            ' of the chosen day. Each Date is concatenated into the SQL through its default string
            ' conversion.
            DO_QUERY("INSERT INTO POS_ORDERS (TABLE_ID,ORDER_NO,CUSTOMER_ID,ORDER_DATE,ORDER_STATUS,DISCOUNT_RATE) VALUES (" & n & "," & n & ",1,'" & IIf(n = 1, day.AddDays(1), day.AddMinutes(1439)) & "','',15)")
            DO_QUERY("INSERT INTO POS_ORDERS_DETAIL (TABLE_ID,ORDER_NO,PTYPE,UPC_SCAN,PRICE,QTY) VALUES (" & n & "," & n & ",'PRODUCT','BALL1',20,1)")
        Next
        Add_Cash_Customer()
        ' These globals set the query frmSELORDER runs when shown: a one-day range whose start
        ' equals its end.
        g_sel_option = "DATERANGE"
        g_sel_startdate = day.ToShortDateString()
        g_sel_enddate = g_sel_startdate
        g_sel_alldate = False
        Dim sel As New frmSELORDER
        Dim rep As New frmREPORT
        Try
            sel.Show()
            ' The list is expected to hold ten of the eleven orders on that day, with order 2
            ' first.
            Assert.Equal("Count: 10", sel.lblcount.Text)
            Assert.Equal(2L, CType(sel.DataGrid1.DataSource, DataView)(0)("ORDER_NO"))
            For Each p As DateTimePicker In {rep.dtSELDATE, rep.dtSELDATEEND}
                p.Value = day
                p.Handle.ToString() ' its Text is read from the window
            Next
            rep.chkAllDates.Checked = False
            ' GEN_INV_SQL is private, so it is called by reflection and its SQL is run through
            ' Rows. All eleven orders must come back, and the first line's OUR_PRICE must be 20
            ' less 15%, which is 17.
            Dim dt As DataTable = Rows(GetType(frmREPORT).GetMethod("GEN_INV_SQL", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(rep, {"transchange"}))
            Assert.Equal(11, dt.Rows.Count)
            Assert.Equal(2L, dt.Rows(0)("ORDER_NO"))
            Assert.Equal(17.0, CDbl(dt.Rows(0)("OUR_PRICE")), 6)
        Finally
            ' Resetting the selection globals keeps this range out of later tests that open
            ' frmSELORDER.
            g_sel_option = "" : g_sel_startdate = "" : g_sel_enddate = ""
            sel.Dispose()
            rep.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ScanIgnoresCaseLockIsExclusiveAndGiftCardBalance()
        Dim main As frmMAIN = StartMain()
        DO_QUERY("INSERT INTO POS_PRODUCTS (TABLE_ID,PTYPE,INVCTL,TITLE,PRICE,ISDELETED) VALUES (1,'PRODUCT','BALL1','Ball',20,'N')")
        ' The lower-case scan must still find the product stored as BALL1.
        main.txtUPC_SCAN.Text = "ball1"
        main.cmdALI.PerformClick()
        Assert.Equal("Ball", CType(main.DataGrid1.DataSource, DataTable).Rows(0)("DESCRIPTION"))

        ' While SAVE_ORDER holds the lock, a second lock is refused once its prompt is answered
        ' No, and TABLE_LOCK keeps the holder's name. EDIT_INV can take the lock only after
        ' UNLOCK.
        Assert.True(FLOCK("SAVE_ORDER"))
        Answer(Press("No"))
        Assert.False(FLOCK("EDIT_INV"))
        Assert.Equal("SAVE_ORDER", Rows("SELECT TABLE_LOCK FROM POS_SETTINGS").Rows(0)(0))
        Assert.True(basMAIN.UNLOCK("SAVE_ORDER"))
        Assert.True(FLOCK("EDIT_INV"))

        ' The card id is given in two cases. The 'A' entry of 50 and the 'R' entry of 20.5 must
        ' combine into one balance of 29.5.
        GIFTCARD_ADJUST(1, "GC100", 50, "A", 2, 0)
        GIFTCARD_ADJUST(1, "gc100", 20.5, "R", 3, 0)
        Assert.Equal(29.5, GIFTCARD_GETBAL("GC100"), 6)
    End Sub
End Class
