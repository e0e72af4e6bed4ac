' Drives the back-office jobs of the Setup, File and Help menus through the program's own forms,
' then checks the results in the database, the INI file, the globals and the messages shown. Each
' test starts the main window and opens a dialog with Work, whose handler acts on the form it is
' given. Answer queues the response to a modal window before the click that raises it, and Keep
' makes that response wait for its window. Several tests press a menu item while demoversion is
' still set, to see the demo refusal, then clear demoversion and press it again.
Imports System.IO
Imports Microsoft.Win32
Imports Mono.Data.Sqlite

''' <summary>The back-office jobs of the Setup, File and Help menus, through the program's own forms.</summary>
Public Class BackOfficeTests
    Inherits UiTest

    ''' <summary>An answer that waits until its window is active and keeps it for disposal.</summary>
    Private Function Keep(ByVal a As Action(Of Form)) As Action(Of Form)
        ' The wrapper runs a only once Pump sees f as the active form, so a Press that closes f
        ' reaches f itself.
        Return Sub(f)
                   ' Mono ignores Close while another modal window is the active one.
                   Pump(Function() Form.ActiveForm Is f)
                   a(f)
               End Sub
    End Function

    ''' <summary>The rows of a query as text: values joined by spaces, rows by bars.</summary>
    Private Function Text(ByVal sql As String, Optional ByVal db As String = "ACCESS") As String
        ' The rows come from SQL_DATATABLE on the named database, "ACCESS" by default or
        ' "RENVIREL" for the second one.
        Dim dt As New DataTable
        SQL_DATATABLE(dt, sql, db)
        ' A DBNull value joins as empty text. For example, a GIFT_CARD that is NULL leaves two
        ' spaces between "7" and "Y" in the expected row below.
        Return String.Join("|", dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", r.ItemArray)))
    End Function

    <Fact>
    Public Sub InventoryEditorAddsEditsAndDeletesItems()
        Dim main As frmMAIN = StartMain()
        Work(AddressOf main.mnuEditProductInventory.PerformClick, Sub(f)
            Dim e As frmEditInv = f
            e.txtinvctl.Text = "BALL1"
            e.txtdescription.Text = "Blue Ball"
            e.txtcategory.Text = "BALLS"
            e.txtPrice.Text = "100"
            e.txtcost.Text = "40"
            e.txtinstock.Text = "5"
            ' Saving the new item writes a NEW_ITEM log entry for its stock of 5.
            e.cmdSave.PerformClick()
            ' Two sold on a sale, one on a voided sale that does not count.
            DO_QUERY("INSERT INTO POS_ORDERS (TABLE_ID, ORDER_NO, ORDER_STATUS) VALUES (1, 1, '')")
            DO_QUERY("INSERT INTO POS_ORDERS (TABLE_ID, ORDER_NO, ORDER_STATUS) VALUES (2, 2, 'V')")
            DO_QUERY("INSERT INTO POS_ORDERS_DETAIL (TABLE_ID, ORDER_NO, PTYPE, UPC_SCAN, QTY) VALUES (1, 1, 'PRODUCT', 'BALL1', 2)")
            DO_QUERY("INSERT INTO POS_ORDERS_DETAIL (TABLE_ID, ORDER_NO, PTYPE, UPC_SCAN, QTY) VALUES (2, 2, 'PRODUCT', 'BALL1', 1)")
            ' The answer is queued before the click that opens the selection window, and it
            ' presses that window's cmdSELITEM.
            Answer(Keep(Press("cmdSELITEM")))
            e.cmdSelItem.PerformClick()
            ' Only the unvoided order counts as sold, so sold is 2 and in stock is 5 - 2 = 3.
            Assert.Equal({"BALL1", "3", "2"}, {e.txtinvctl.Text, e.txtinstock.Text, e.lblqtysold.Text})
            ' A new code takes the item's log and sale lines with it.
            e.txtinvctl.Text = "BALL9"
            e.txtinstock.Text = "7"
            e.txtPrice.Text = "90"
            ' The stock shown goes from 3 to 7, which logs EDIT_ITEM 4 under the new code BALL9.
            ' Sold stays at 2 because the sale lines follow the code.
            e.cmdSave.PerformClick()
            Assert.Equal({"7", "2"}, {e.txtinstock.Text, e.lblqtysold.Text})
            e.cmdNewItem.PerformClick()
            e.chkGiftCard.Checked = True
            e.txtdescription.Text = "Gift Card"
            ' A gift card saved with no code gets GIFTCARD as both code and type, with zero price,
            ' cost and stock.
            e.cmdSave.PerformClick()
            Answer(Keep(Press("cmdSELITEM")))
            e.cmdSelItem.PerformClick()
            Answer(Keep(Press("Yes")))
            ' The expected rows show BALL9 with ISDELETED Y and the gift card with N, so the item
            ' picked and deleted here is BALL9.
            e.cmdDelete.PerformClick()
            ' These nine rows with ISDELETED 'N', together with the gift card, make ten live
            ' items. Saving BALL2 is then refused with the demo limit message.
            For i = 11 To 19
                DO_QUERY("INSERT INTO POS_PRODUCTS (TABLE_ID, PTYPE, INVCTL, ISDELETED) VALUES (" & i & ", 'PRODUCT', 'X" & i & "', 'N')")
            Next
            e.txtinvctl.Text = "BALL2"
            e.txtdescription.Text = "Red Ball"
            e.cmdSave.PerformClick()
        End Sub)
        Assert.Equal({"New Item Saved!", "Item Updated!", "New Item Saved!", "Are you sure you want to delete this prouct?", "Product Deleted!",
                      "This demo version only allows you to save up to a maximum of 10 inventory items."}, Messages)
        ' TABLE_ID<10 leaves out the X11 to X19 rows added above.
        Assert.Equal("BALL9 PRODUCT BALLS Blue Ball 90 40 7  Y|GIFTCARD GIFTCARD  Gift Card 0 0 0 Y N",
                     Text("SELECT INVCTL, PTYPE, CATEGORY, TITLE, PRICE, COST, IN_STOCK, GIFT_CARD, ISDELETED FROM POS_PRODUCTS WHERE TABLE_ID<10"))
        ' The rows are ordered by TABLE_ID, so the log reads in save order: 5 on creation, then
        ' +4, then the gift card's 0.
        Assert.Equal("BALL9 NEW_ITEM 5|BALL9 EDIT_ITEM 4|GIFTCARD NEW_ITEM 0", Text("SELECT INVCTL, ADJUST_TYPE, ADJUST_QTY FROM POS_INVENTORY_LOG ORDER BY TABLE_ID"))
        Work(AddressOf main.mnuEditProductInventory.PerformClick, Sub(f)
            Dim e As frmEditInv = f ' an item that came with no log entry of its own
            e.txtinvctl.Text = "X11"
            ' Raising LostFocus on the code box loads X11, an item with no log entry, before it is
            ' edited and saved.
            Raise(e.txtinvctl, "OnLostFocus", EventArgs.Empty)
            e.txtdescription.Text = "Glove" : e.txtinstock.Text = "4" : e.cmdSave.PerformClick()
            Assert.Equal("4", e.txtinstock.Text)
        End Sub)
    End Sub

    <Fact>
    Public Sub UsersAreAddedChangedAndDeletedBehindTheDemoCheck()
        Dim main As frmMAIN = StartMain()
        ' Each call presses New, fills in a user with the same password in both boxes, ticks two
        ' rights and saves.
        Dim fill = Sub(p As frmPass, id As String, pw As String)
                       p.cmdNEW.PerformClick()
                       p.txtUSERID.Text = id
                       p.txtUSERNAME.Text = id & " name"
                       p.txtPASSWORD.Text = pw
                       p.txtRETYPE.Text = pw
                       p.chkReports.Checked = True
                       p.chkEditInventoryProduct.Checked = True
                       p.cmdSAVE.PerformClick()
                   End Sub
        Work(AddressOf main.mnuPassword.PerformClick, Sub(f)
            ' demoversion is still set at this point, so this first save is refused with the demo
            ' message.
            fill(f, "clerk", "pw")
            demoversion = False
            Dim p As frmPass = f
            fill(p, "clerk", "pw")
            fill(p, "temp", "pw")
            ' User ids are listed upper-cased, so CLERK is looked up rather than clerk.
            p.lstUserName.SelectedIndex = p.lstUserName.Items.IndexOf("CLERK")
            p.txtPASSWORD.Text = "new"
            p.txtRETYPE.Text = "new"
            ' Only the password changes. It is stored upper-cased as NEW, as the final query
            ' shows.
            p.cmdSAVE.PerformClick()
            p.lstUserName.SelectedIndex = p.lstUserName.Items.IndexOf("TEMP")
            Answer(Keep(Press("Yes")))
            ' After Yes, TEMP stays in the table with ISDELETED Y.
            p.cmdDELETE.PerformClick()
        End Sub)
        ' frmLogin skips rows whose IsDeleted is 'Y', so TEMP fails with the wrong id or password
        ' message.
        Work(AddressOf main.mnuLogIn.PerformClick, Sub(f) LogIn("temp", "pw")(f))
        ' frmLogin trims and upper-cases the typed password, so "new" matches the stored NEW.
        Work(AddressOf main.mnuLogIn.PerformClick, Sub(f) LogIn("clerk", "new")(f))
        Assert.Equal({"You cannot save any additional users in this demo version.  Please use 'Admin' for username and 'Admin' for the password!",
                      "User: clerk Saved!", "User: temp Saved!", "User: CLERK Updated!", "Are you sure you want to delete user: TEMP?", "User: TEMP Deleted!",
                      "The user id or password is wrong. Please try again."}, Messages)
        ' The two ticked boxes produce ACCESSPRIV "RI".
        Assert.Equal("CLERK NEW RI N|TEMP PW RI Y", Text("SELECT USERID, USERPASS, ACCESSPRIV, ISDELETED FROM POS_USERS WHERE USERID<>'ADMIN' ORDER BY USERID"))
        Assert.Equal("CLERK RI", g_userid & " " & g_accesspriv)
        ' With rights RI the inventory menu shows and the password menu stays hidden.
        Assert.True(main.mnuEditProductInventory.Visible)
        Assert.False(main.mnuPassword.Visible)
    End Sub

    <Fact>
    Public Sub SettingsAreSavedAndUsedBySaleTotals()
        Dim main As frmMAIN = StartMain()
        DO_QUERY("INSERT INTO POS_PRODUCTS (TABLE_ID, PTYPE, INVCTL, TITLE, CATEGORY, PRICE, ISDELETED) VALUES (1, 'PRODUCT', 'BALL1', 'Ball', 'BALLS', 100, 'N')")
        ' DRILL sits in the SERVICE category, which is the 20 that the tax leaves out once
        ' services are tax-exempt.
        DO_QUERY("INSERT INTO POS_PRODUCTS (TABLE_ID, PTYPE, INVCTL, TITLE, CATEGORY, PRICE, ISDELETED) VALUES (2, 'PRODUCT', 'DRILL', 'Drilling', 'SERVICE', 20, 'N')")
        Work(AddressOf main.mnuSETTINGS.PerformClick, Sub(f)
            Dim s As frmSETTINGS = f
            s.txtTAXRATE.Text = "8"
            s.txtLegalese.Text = "No refunds"
            s.cboCategory.Text = "BALLS"
            s.txtdelivery_fee.Text = "15"
            ' The checked delivery categories are stored as "BALLS," with a trailing comma, as the
            ' query below expects.
            s.lstDelivery_Category.SetItemChecked(s.lstDelivery_Category.Items.IndexOf("BALLS"), True)
            s.txtService_Fee.Text = "5"
            s.chkTaxExemptServices.Checked = True
            Answer(Keep(Press("Yes")))
            s.cmdOK.PerformClick()
        End Sub)
        Assert.Equal("8 No refunds BALLS 15 BALLS, 5 S", Text("SELECT TAXRATE, SALE_LEGAL_MEMO, SALE_LEGAL_CATEGORY, DELIVERY_FEE, DELIVERY_CATEGORY, SERVICE_FEE, SETTINGS FROM POS_SETTINGS"))
        ' With the new settings, the 100 ball and the 20 drilling give a subtotal of 120. The
        ' BALLS item adds the 15 delivery fee, the tax is 8% of 115 = 9.20, and the total is 120 +
        ' 15 + 9.20 = 144.20.
        main.cmdNEW_ORDER.PerformClick()
        For Each code In {"BALL1", "DRILL"}
            main.txtUPC_SCAN.Text = code
            main.cmdALI.PerformClick()
        Next
        ' Tax 8% on 120 less the 20 of service plus the 15 delivery fee.
        Assert.Equal({"$120.00", "$15.00", "$9.20", "$144.20"}, {main.lblSUBTOTAL.Text, main.lblSHIPPING.Text, main.lblTAX.Text, main.lblTOTAL.Text})
        Assert.Equal("No refunds", g_legalese)
    End Sub

    <Fact>
    Public Sub DatabaseSetupWritesTheIniBehindTheDemoCheck()
        Dim main As frmMAIN = StartMain()
        ' This press, made under the demo flag, only gives the "nothing to setup" message.
        main.mnuSETUPDB.PerformClick()
        demoversion = False
        Work(AddressOf main.mnuSETUPDB.PerformClick, Sub(f)
            Dim d As frmDBSETUP = f
            Assert.Equal("PosData.MDB", d.txtAccessPath.Text)
            ' One Cancel for each Locate dialog. Both boxes keep their values: the first the
            ' default path, the second empty.
            Answer(Keep(Press("Cancel")), Keep(Press("Cancel")))
            d.cmdLocate.PerformClick() : d.cmdLocate2.PerformClick()
            Assert.Equal("PosData.MDB ", d.txtAccessPath.Text & " " & d.txtRENVIRELProShopDb.Text)
            d.txtAccessPath.Text = "/data/Pos.mdb"
            d.txtRENVIRELProShopDb.Text = "/data/bpdata.mdb"
            ' OK ends the program after its writes (End); the test stops it where the window is disposed.
            Dim ended As Boolean
            ' The handler throws only on the first Disposed, which is where OK's End would stop
            ' the program. The test catches that exception and carries on.
            AddHandler d.Disposed, Sub()
                                       If ended Then Exit Sub
                                       ended = True
                                       Throw New OperationCanceledException
                                   End Sub
            Assert.Throws(Of OperationCanceledException)(Sub() d.cmdOK.PerformClick())
        End Sub)
        Assert.Equal({"This demo comes with a pre-defined database, nothing to setup!", "You have made changes to this database connection.  Please restart POS Pro Shop"}, Messages)
        ' OK writes both paths and the SYNC mode ONEWAY to the ACCESS section of the INI file.
        Assert.Equal({"/data/Pos.mdb", "/data/bpdata.mdb", "ONEWAY"}, {"FILENAME", "AKMPROSHOPDB", "SYNC"}.Select(Function(k) INIRead(g_inifile, "ACCESS", k)))
    End Sub

    <Fact>
    Public Sub AboutShowsTheLicenseeAndStartsTheRegisteredBrowser()
        ' CReg.ReadValue reads this key's default value ("") under HKEY_LOCAL_MACHINE to find the
        ' browser.
        Const key As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\IEXPLORE.EXE"
        Dim main As frmMAIN = StartMain()
        Dim marker As String = Path.Combine(g_startpath, "browsed")
        Dim browser As String = Path.Combine(g_startpath, "browser.sh")
        ' The script writes its arguments to the marker file, which shows the address the link
        ' passed.
        File.WriteAllText(browser, "#!/bin/sh" & vbLf & "echo ""$@"" > '" & marker & "'" & vbLf)
        Shell("chmod +x " & browser, AppWinStyle.Hide, True)
        ' The protected OnLinkClicked is invoked through reflection, as a user's click on the web
        ' link would do.
        Dim click = Sub(a As frmABOUT) GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(a.lblcapATKWEB, {New LinkLabelLinkClickedEventArgs(New LinkLabel.Link())})
        Try
            Work(AddressOf main.mnuABOUT.PerformClick, Sub(f)
                Dim a As frmABOUT = f
                Assert.Equal({"Sample Lanes Inc.", "Striker Ballmaster"}, {a.lblcompanyname.Text, a.lblcompanyowner.Text})
                click(a)
                Threading.Thread.Sleep(500)
                ' With the key not yet there, the link starts nothing, so the marker is still
                ' missing after half a second.
                Assert.False(File.Exists(marker))
                Registry.LocalMachine.CreateSubKey(key).SetValue("", browser)
                click(a)
                Pump(Function() File.Exists(marker))
            End Sub)
            Assert.Equal("http://www.atksolutions.com", File.ReadAllText(marker).Trim)
        Finally
            ' The False argument means no error is raised if the key was never made.
            Registry.LocalMachine.DeleteSubKeyTree(key, False)
        End Try
    End Sub

    <Fact>
    Public Sub BackupCopiesTheDatabaseBehindTheDemoCheck()
        Dim main As frmMAIN = StartMain()
        Dim target As String = Directory.CreateDirectory(Path.Combine(g_startpath, "backup")).FullName
        ' The first press is made under the demo flag and only gives the "not available" message.
        main.mnuBackupDatabase.PerformClick()
        demoversion = False
        INIWrite(g_inifile, "ACCESS", "BACKUPPATH", target)
        ' Cancel on the confirmation backs out with no message, so only two messages are expected
        ' in all.
        Answer(Keep(Press("Cancel")))
        main.mnuBackupDatabase.PerformClick()
        Answer(Keep(Press("OK")))
        ' back_it_up copies the database from the program's folder: here, the test runner's.
        Dim db As String = Path.Combine(Application.StartupPath, "PosData.MDB")
        File.Copy(Path.Combine(g_startpath, "PosData.MDB"), db, True)
        Try
            main.mnuBackupDatabase.PerformClick()
        Finally
            File.Delete(db)
        End Try
        ' The backup is named by today's date, for example PosData_2024-06-05.mdb, and the
        ' expected text joins it to the folder with "\".
        Dim name As String = "PosData_" & Now.ToString("yyyy-MM-dd") & ".mdb"
        Assert.Equal({"Backup database feature not available in demo version!", "Backup Successful to " & target & "\" & name & "!"}, Messages)
        ' The copy must match the database byte for byte.
        Assert.Equal(File.ReadAllBytes(Path.Combine(g_startpath, "PosData.MDB")), File.ReadAllBytes(Path.Combine(target, name)))
        Assert.Equal(target, INIRead(g_inifile, "ACCESS", "BACKUPPATH"))
    End Sub

    <Fact>
    Public Sub ClosingArchivesTheDatabaseBehindTheDemoCheck()
        Dim main As frmMAIN = StartMain()
        Directory.CreateDirectory(Path.Combine(g_startpath, "ARCHIVE"))
        ' Under the demo flag this call leaves the ARCHIVE folder empty. Only the close after
        ' clearing the flag makes the one file.
        ARCHIVE_DATA()
        demoversion = False
        main.Close()
        Assert.Equal({"POSDATA_A.MDB"}, Directory.GetFiles(Path.Combine(g_startpath, "ARCHIVE")).Select(Function(x) Path.GetFileName(x)))
        ' After archiving to letter A, the INI moves on to B for the next archive.
        Assert.Equal("B", INIRead(g_inifile, "ACCESS", "LETTER"))
    End Sub

    <Fact>
    Public Sub NewCustomerGoesToTheSecondDatabaseAndEditsFollow()
        Dim main As frmMAIN = StartMain()
        demoversion = False
        Dim bowl As String = Path.Combine(g_startpath, "bpdata.mdb")
        Using cn As New SqliteConnection("Data Source=" & bowl)
            cn.Open()
            ' The connection layer opens the named file as an SQLite database, so the second
            ' database is built here with SQLite directly.
            Using cmd As New SqliteCommand("CREATE TABLE BPBOWLER (BP_PIDNUM LONG PRIMARY KEY, BP_PLNAME TEXT, BP_PFNAME TEXT, BP_PADDR1 TEXT, BP_PADDR2 TEXT, BP_PCITY TEXT, BP_PSTATE TEXT, BP_PZCODE TEXT, BP_PTNUM1 TEXT, BP_PTNUM2 TEXT, BP_PEMAILNO TEXT, BP_PNOTE TEXT, BP_PINUSE TEXT, BP_PMAILLIST TEXT, BP_PDATE DATETIME, BP_CAVERG LONG, BP_CROLL TEXT, BP_CSTYLE TEXT, BP_CSPEED TEXT, BP_CGRIPTY TEXT, BP_CWEIGHT LONG, BP_CHAND TEXT)", cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        INIWrite(g_inifile, "ACCESS", "AKMPROSHOPDB", bowl)
        ' BOTHWAYS is the SYNC mode set for this test, in place of the ONEWAY default that MAIN
        ' would fall back on.
        INIWrite(g_inifile, "ACCESS", "SYNC", "BOTHWAYS")
        ' As MAIN reads them.
        g_akmproshop_db = INIRead(g_inifile, "ACCESS", "AKMPROSHOPDB", "")
        g_renvirel_sync = INIRead(g_inifile, "ACCESS", "SYNC", "ONEWAY")
        akmconn = "Provider=Microsoft.Jet.OLEDB.4.0;Data source=" & g_akmproshop_db
        main.cmdNEW_ORDER.PerformClick()
        main.txtLASTNAME.Text = "SMITH"
        main.txtFIRSTNAME.Text = "PAT"
        main.txtCITY.Text = "OLDTOWN"
        DO_QUERY("INSERT INTO POS_PRODUCTS (TABLE_ID, PTYPE, INVCTL, TITLE, PRICE, ISDELETED) VALUES (1, 'PRODUCT', 'BALL1', 'Ball', 100, 'N')")
        main.txtUPC_SCAN.Text = "BALL1"
        main.cmdALI.PerformClick()
        ' Saving the sale adds SMITH to BPBOWLER as bowler 1 and stores that id in the customer's
        ' AKMPROSHOP_ID.
        main.cmdSAVE_ORDER.PerformClick()
        Assert.Equal("1 SMITH PAT OLDTOWN", Text("SELECT BP_PIDNUM, BP_PLNAME, BP_PFNAME, BP_PCITY FROM BPBOWLER", "RENVIREL"))
        Assert.Equal("1", Text("SELECT AKMPROSHOP_ID FROM POS_CUSTOMERS WHERE CUST_LASTNAME='SMITH'"))
        Work(AddressOf main.mnuEditCustomer.PerformClick, Sub(f)
            Dim c As frmEditCust = f
            c.txtCITY.Text = "NEWTOWN"
            ' AKMPROSHOP_ID is 1, which is above 0, so frmEditCust's Save also sends the new city
            ' to BPBOWLER.
            c.cmdSAVE.PerformClick()
        End Sub)
        Assert.Equal("1 NEWTOWN", Text("SELECT BP_PIDNUM, BP_PCITY FROM BPBOWLER", "RENVIREL"))
        Assert.Equal("NEWTOWN 1", Text("SELECT CUST_CITY, AKMPROSHOP_ID FROM POS_CUSTOMERS WHERE CUST_LASTNAME='SMITH'"))
        ' A successful customer edit shows no message, so the sale's message is the only one.
        Assert.Equal({"New Sale Order 1 Saved!"}, Messages)
        ' A bowler of the second database is picked as the customer (frmSELCUST, GET_CUST).
        DO_QUERY("INSERT INTO BPBOWLER (BP_PIDNUM, BP_PLNAME, BP_PFNAME, BP_PCITY) VALUES (2, 'JONES', 'AL', 'MIDTOWN')", "RENVIREL")
        main.cmdNEW_ORDER.PerformClick()
        Answer(Keep(Sub(f)
                        Dim g As DataGrid = CType(f, frmSELCUST).DataGrid1
                        Dim dv As DataView = g.DataSource
                        For i As Integer = 0 To dv.Count - 1
                            ' The grid mixes customers from both databases. The row chosen is the
                            ' one whose CSOURCE is "AKM" and whose CUSTOMER_ID is 2.
                            If dv(i)("CSOURCE") = "AKM" AndAlso dv(i)("CUSTOMER_ID") = 2 Then g.CurrentRowIndex = i
                        Next
                        Click(f, "cmdSELCUST")
                    End Sub))
        main.cmdSELCUST.PerformClick()
        ' The chosen bowler's id of 2 shows in txtAKMPROSHOP_ID next to the name and city.
        Assert.Equal("JONES AL MIDTOWN 2", String.Join(" ", main.txtLASTNAME.Text, main.txtFIRSTNAME.Text, main.txtCITY.Text, main.txtAKMPROSHOP_ID.Text))
    End Sub
End Class
