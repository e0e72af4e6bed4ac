' Starts and supports a point-of-sale program that keeps its data in a Jet (Access) database file,
' with an optional second Jet database, called RENVIREL, used for syncing customers. MAIN checks
' the licence, reads the INI file and seeds the data file if needed. It then turns the stored path
' into the connection string mdbconn, builds akmconn, adds any missing columns, ensures the cash
' customer exists and opens the main form. The query helpers read those module-wide connection
' strings, so MAIN's setup must run before any database call. They send work to akmconn when given
' the name "RENVIREL" and to mdbconn otherwise. Inventory-log writes are wrapped in a cooperative
' lock kept in POS_SETTINGS.TABLE_LOCK. The remaining routines compute stock and gift-card
' balances and format text for printing and display.
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Text
Imports System.Math
Imports System.Collections
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Security.Cryptography

Module basMAIN
#Region " Declaration"
    ''' <summary>
    ''' Window caption; SETUP_POS_FIELDS copies it onto the main form.
    ''' </summary>
    Public g_caption = "POS Pro Shop for Windows"
    ''' <summary>
    ''' Holds "ONEWAY" or "BOTHWAYS" as set by MAIN from the INI file; the RENVIREL customer insert
    ''' and update functions return without writing unless it is "BOTHWAYS".
    ''' </summary>
    Public g_renvirel_sync As String                     ' RENVIREL is Proshoppro
    ''' <summary>
    ''' When False, LOG_SQL and LOG_ERROR write nothing, so sql.txt and error.txt stop growing.
    ''' </summary>
    Public g_debug As Boolean = True
    Public g_timer As Integer
    ''' <summary>
    ''' Path of the RENVIREL database from the INI file; when blank, both RENVIREL customer
    ''' functions return True without touching it.
    ''' </summary>
    Public g_akmproshop_db As String = ""
    ''' <summary>
    ''' Set to "ACCESS" by MAIN; FLOCK and UNLOCK only do work for that value, and DO_QUERY uses it
    ''' when no database name is passed.
    ''' </summary>
    Public usedb As String
    ''' <summary>
    ''' Holds the bare file path read from the INI file until MAIN replaces it with a full OLE DB
    ''' connection string; every mdbconn query depends on that replacement having happened.
    ''' </summary>
    Public mdbconn As String
    ''' <summary>
    ''' Keeps the bare data-file path after mdbconn becomes a connection string; ARCHIVE_DATA copies
    ''' this file.
    ''' </summary>
    Public mdbfile As String
    Public sqlconn As String
    ''' <summary>
    ''' Connection string chosen whenever a helper is called with the database name "RENVIREL".
    ''' </summary>
    Public akmconn As String
    Public autoprint As String
    ''' <summary>
    ''' Every INIRead/INIWrite in this module targets this file in the program's startup folder.
    ''' </summary>
    Public g_inifile As String = (Application.StartupPath & "\POSPRO.INI")
    Public g_startpath As String = Application.StartupPath
    Public g_akmpath As String = "C:\RENVIREL-POS Pro Shop"
    ''' <summary>
    ''' Reset to False by CALC_ALL_STOCK; if other code sets it True while the stock loop yields
    ''' through DoEvents, the loop and CALC_STOCK stop at their next check.
    ''' </summary>
    Public g_cancel_calc_stock As Boolean = False
    Public g_rep_include_open_invoices As String = "Y"
    Public g_rep_include_converted_invoices As String = "Y"
    Public g_rep_include_sales_orders As String = "Y"

    Public cash_affiliate_index As Long
    Public g_lineno As Long
    Public g_currentrowindex As Integer
    Public g_currentrowindex2 As Integer
    Public g_currentcolindex As Integer
    ''' <summary>
    ''' A VB array declared with upper bound 1000, so it has 1001 slots, indexes 0 to 1000.
    ''' </summary>
    Public g_colheight(1000) As Long

    Public g_rep_alldates As String
    Public g_rep_startdate As String
    Public g_rep_enddate As String
    Public g_rep_option As String
    Public g_rep_invrecv As String
    Public g_rep_invsold As String
    Public g_rep_filter_customer As String
    Public g_rep_filter_customer_id As String
    Public g_rep_filter_customer_name As String
    Public g_rep_filter_item As String
    Public g_rep_filter_item_sku As String
    Public g_rep_filter_manuf As String
    Public g_rep_filter_manuf_list As String
    Public g_rep_filter_cat As String
    Public g_rep_filter_cat_list As String
    Public g_rep_filter_source As String
    Public g_rep_filter_source_list As String
    Public g_rep_filter_store As String
    Public g_rep_filter_store_list As String
    Public g_rep_filter_salesperson As String
    Public g_rep_filter_salesperson_name As String
    Public g_rep_filter_hidecostprofit As String
    Public g_rep_preview_grid As String

    Public g_savedate_flag As Boolean
    Public g_sel_startdate As String
    Public g_sel_enddate As String
    Public g_sel_alldate As Boolean
    Public g_sel_user As String
    Public g_sel_paytype As String
    Public g_sel_orderno As String
    Public g_sel_option As String
    Public g_sel_customerid As String
    Public g_sel_customername As String


    Public g_trouble_ticket_id As Long
    Public g_service_date As String
    Public g_tt_prod_index As Long
    Public g_tt_prod_qty As Long
    Public g_tt_prod_desc As String
    Public g_tt_prod_price As Double
    Public g_tt_prod_ok As Boolean
    Public g_trip_fee As Double
    Public g_service_fee As Double

    Public g_main_address1 As String
    Public g_main_address2 As String
    Public g_main_city As String
    Public g_main_state As String
    Public g_main_zip As String
    Public g_main_phone As String
    Public g_main_fax As String
    Public g_main_logo As String
    Public g_main_logo_folder As Boolean
    Public g_main_nologo As Boolean
    Public g_main_wording As Boolean
    Public g_username As String
    Public g_userpass As String
    Public g_accesspriv As String
    Public g_userid As String = ""
    Public g_loggedon As Boolean = False
    Public g_norepeat As Boolean
    Public g_noconfirm As Boolean
    Public g_taxrate As Double
    Public g_eventcode As String
    Public g_legalese As String
    Public g_legalese_category As String

    Public g_delivery_fee As Double
    Public g_delivery_category As String
    Public g_tax_exempt_services As Boolean
    Public g_tax_exempt_misc As Boolean
    Public g_ptype As String
    Public g_upcscan As String
    Public g_qty As Long
    Public g_category As String
    Public g_description As String
    Public g_ret_price As Double
    Public g_price As Double
    Public g_discrate As Double
    Public g_cost As Double
    Public g_option As String
    Public g_paytype_focus As Boolean
    Public g_get_order As Long
    Public g_get_invoice As Long
    Public g_customer_source As String
    Public g_customer_id As Long
    Public g_order_no As Long
    Public g_quote_no As Long
    Public g_ftp_connect As String
    Public g_ftp_username As String
    Public g_ftp_password As String
    Public g_main_company_name As String
    Public g_main_company_owner As String
    Public g_response_code As String
    Public g_response_code2 As String
    Public g_response_cancel As String
    Public g_response_status As String
    Public g_stop As Boolean


    ''' <summary>
    ''' Compared against and sent in the registration query by ASSIGN_LICENSE, which assigns it
    ''' again at its start.
    ''' </summary>
    Public g_serial_no As String = "YOUR_SERIAL_NO"

#End Region

#Region " Main Utilities"
    ''' <summary>
    ''' Startup order matters: the licence check can end the process before anything else runs, and
    ''' UPDATEDB and ADD_CASH_CUSTOMER need mdbconn to be a connection string. When the modal main
    ''' form closes, MAIN returns and the application ends.
    ''' </summary>
    Sub MAIN()
        Dim l_main As frmMAIN
        Dim l_done As Boolean
        Dim l_sel As String
        Dim l_str() As String
        Dim l_folder_name As String
        Dim l_bolSuccess As Boolean
        Dim i_bin As Long
        Dim s_result As String
        Dim l_found As String
        Dim l_backupto As String
        Dim l_ctr As Integer

        ASSIGN_LICENSE()

        ' usedb must be "ACCESS" before any lock or query helper runs, because FLOCK/UNLOCK skip
        ' all work for other values.
        usedb = "ACCESS"
        autoprint = "N"

        ' The INI FILENAME entry is a file path at this point; it becomes a connection string only
        ' after the sync settings are read.
        mdbconn = INIRead(g_inifile, "ACCESS", "FILENAME")
        mdbfile = mdbconn

        ' Seeding rule for the data file. If the configured file exists, FOUND=Y is recorded and
        ' any leftover POSDATA.NEW is deleted. If it does not exist and FOUND was never Y,
        ' POSDATA.NEW is copied into place without overwriting and then removed. Once FOUND is Y,
        ' a missing file is not seeded again. Any file error is swallowed and startup continues.
        Try
            If System.IO.File.Exists(mdbconn) = True Then
                INIWrite(g_inifile, "ACCESS", "FOUND", "Y")
                If System.IO.File.Exists(g_startpath & "\POSDATA.NEW") Then
                    System.IO.File.Delete(g_startpath & "\POSDATA.NEW")
                End If
            Else
                If INIRead(g_inifile, "ACCESS", "FOUND") <> "Y" Then
                    If System.IO.File.Exists(g_startpath & "\POSDATA.NEW") Then
                        System.IO.File.Copy(g_startpath & "\POSDATA.NEW", mdbconn, False)
                        INIWrite(g_inifile, "ACCESS", "FOUND", "Y")
                        System.IO.File.Delete(g_startpath & "\POSDATA.NEW")
                    End If
                End If
            End If
        Catch ex As Exception
        End Try

        ' ARCHIVE_DATA copies into this folder without checking for it, so it is created at every
        ' start.
        If Not Directory.Exists(g_startpath & "\ARCHIVE") Then
            Directory.CreateDirectory(g_startpath & "\ARCHIVE")
        End If

        ' In demo mode the RENVIREL path is blanked, which makes every RENVIREL sync function
        ' return early.
        g_akmproshop_db = INIRead(g_inifile, "ACCESS", "AKMPROSHOPDB", "")
        If demoversion Then
            g_akmproshop_db = ""
        End If

        ' The net result is "ONEWAY" unless the INI SYNC value is exactly "BOTHWAYS"; any other
        ' text leaves it at "ONEWAY".
        g_renvirel_sync = "ONEWAY"
        If INIRead(g_inifile, "ACCESS", "SYNC", "ONEWAY") = "ONEWAY" Then
            g_renvirel_sync = "ONEWAY"
        End If
        If INIRead(g_inifile, "ACCESS", "SYNC", "ONEWAY") = "BOTHWAYS" Then
            g_renvirel_sync = "BOTHWAYS"
        End If

        ' Example: FILENAME C:\data\pos.mdb plus the INI PASSWORD produces
        ' "Provider=Microsoft.Jet.OLEDB.4.0;Data source=C:\data\pos.mdb;Jet OLEDB:Database
        ' Password=<password>;".
        mdbconn = "Provider=Microsoft.Jet.OLEDB.4.0;Data source=" & mdbconn & ";Jet OLEDB:Database Password=" & INIRead(g_inifile, "ACCESS", "PASSWORD") & ";"

        ' Built even when the RENVIREL path is blank; the only RENVIREL callers return before
        ' using it in that case.
        akmconn = "Provider=Microsoft.Jet.OLEDB.4.0;Data source=" & g_akmproshop_db

        ' Missing columns are added before any form opens, so the forms' queries can rely on them.
        UPDATEDB()
        Add_Cash_Customer()
        l_main = New frmMAIN
        l_main.ShowDialog()
    End Sub

    ''' <summary>
    ''' Decides whether the program may run and fills the company name, owner and response-code
    ''' globals. It can end the process with End in three places: a stored cancel code, a stored
    ''' LETTER=X mark, or a cancellation status returned by the registration service.
    ''' </summary>
    Sub ASSIGN_LICENSE()
        Dim lfrm As frmLoading
        Dim l_comp As Object
        Dim l_owner As Object
        ' g_serial_no is assigned just before the test, so the branch always runs and loads the
        ' built-in company values and the accept and cancel codes.
        g_serial_no = "YOUR_SERIAL_NO"
        If g_serial_no = "YOUR_SERIAL_NO" Then
            g_main_company_name = "Sample Lanes Inc."
            g_main_company_owner = "Jordan Sample"
            g_response_code = "ABCDEFGH"
            g_response_cancel = "GFEDBCA"
        End If
        ' A stored RESPONSE that matches neither the accept code nor the cancel code is erased, so
        ' it cannot count as a registration on later checks.
        g_response_code2 = INIRead(g_inifile, "CONFIG", "RESPONSE")
        If g_response_code2 <> g_response_code And g_response_code2 <> g_response_cancel Then
            INIWrite(g_inifile, "CONFIG", "RESPONSE", "")
        End If

        ' End stops the process at once, without closing forms or running further startup steps.
        If INIRead(g_inifile, "CONFIG", "RESPONSE") = g_response_cancel Then
            MsgBox("Your registration was cancelled.  POS Pro Shop will end.", vbOKOnly, "POS Pro Shop Cancelled")
            End
        End If

        ' CONFIG/LETTER=X is the lasting cancellation mark written when the service reports a
        ' cancellation. It is a different key from ACCESS/LETTER, which ARCHIVE_DATA uses for its
        ' backup rotation.
        If INIRead(g_inifile, "CONFIG", "LETTER") = "X" Then
            MsgBox("Your registration was cancelled.  POS Pro Shop will end.", vbOKOnly, "POS Pro Shop")
            End
        End If

        ' Outside demo mode, a stored response equal to the accept code skips the network and
        ' yields "OK-FOREVER". Otherwise the registration service is asked once, behind the
        ' loading form. Demo mode sets "OK" with built-in values.
        If demoversion = False Then
            ' The following code is to allow a one time registration between msaccess and sqlserver version
            If g_response_code2 <> g_response_code Then
                lfrm = New frmLoading
                lfrm.Show()
                Application.DoEvents()
                ' The reply is expected as text holding KEY:value pairs ended by "|", which
                ' ASSIGN_LICENSE_GET picks apart; any request failure returns the text "ERROR"
                ' instead.
                Dim l_data As String = ASSIGN_LICENSE_GET_WEB("http://registration.example/checkreg.php?sn=" & g_serial_no)
                If l_data <> "ERROR" Then
                    l_comp = ASSIGN_LICENSE_GET(l_data, "COMPNAME")
                    l_owner = ASSIGN_LICENSE_GET(l_data, "COMPOWNER")
                    g_response_code2 = ASSIGN_LICENSE_GET(l_data, "RESPONSE")
                    g_response_status = ASSIGN_LICENSE_GET(l_data, "STATUS")
                Else
                    ' This status matches neither test below, so the program continues with the
                    ' built-in company values and nothing is written to the INI file.
                    g_response_status = "NOT_CONNECTED_TO_INTERNET"
                End If
                lfrm.Hide()
            Else
                g_response_status = "OK-FOREVER"
            End If
        Else
            g_response_status = "OK"
            l_comp = "Sample Lanes Inc."
            l_owner = "Striker Ballmaster"
            g_response_code = "ABCDEFGH"
            g_response_cancel = "GFEDBCA"
        End If

        ' Only "OK" copies the fetched company name and owner; "OK-FOREVER" keeps the values set
        ' at the top. A non-blank response is saved, and on the next start it leads to
        ' "OK-FOREVER" only if it equals the accept code; otherwise it is erased again.
        If g_response_status = "OK" Then
            g_main_company_name = l_comp
            g_main_company_owner = l_owner
            If Trim(g_response_code2) <> "" Then
                INIWrite(g_inifile, "CONFIG", "RESPONSE", g_response_code2)
            End If
        End If
        ' Both LETTER=X and the returned response are written, so either of the two startup checks
        ' above ends every later run.
        If g_response_status = "REGISTRATION_CANCELLED" Then
            INIWrite(g_inifile, "CONFIG", "LETTER", "X")
            INIWrite(g_inifile, "CONFIG", "RESPONSE", g_response_code2)
            g_main_company_name = ""
            g_main_company_owner = ""
            MsgBox("POS Pro Shop registration was cancelled.  Program will end.", vbOKOnly, "POS Pro Shop")
            End
        End If

    End Sub

    ''' <summary>
    ''' Downloads the body at p_url as one string. Any exception, including no network, returns the
    ''' text "ERROR", which callers test for; a body that is literally ERROR cannot be told apart
    ''' from a failure.
    ''' </summary>
    Function ASSIGN_LICENSE_GET_WEB(ByVal p_url As String) As String

        Dim sr As System.IO.StreamReader
        Dim lstream As System.Net.WebRequest
        Dim rstream As System.Net.WebResponse
        Dim astream As System.IO.Stream

        Try
            lstream = Net.WebRequest.Create(p_url)
            rstream = lstream.GetResponse

            astream = rstream.GetResponseStream()
            sr = New IO.StreamReader(astream)
            Return sr.ReadToEnd()

        Catch ex As Exception
            Return "ERROR"
        Finally
            ' The inner Try absorbs the error raised when the reader or stream was never assigned
            ' because the request failed.
            Try
                sr.Close()
                astream.Close()
            Catch ex As Exception
            End Try
        End Try

    End Function

    ''' <summary>
    ''' Returns the text after "KEY:" up to the next "|". Example: p_html "STATUS:OK|COMPNAME:X1|"
    ''' with key COMPNAME finds "COMPNAME:" at position 11, keeps "X1|" and cuts before the pipe,
    ''' returning "X1". It returns "" when the key is absent or has no closing pipe. Only the first
    ''' occurrence is used.
    ''' </summary>
    Function ASSIGN_LICENSE_GET(ByVal p_html As String, ByVal p_st As String) As String

        Dim l_st As String = ""
        Dim l_show As String
        Dim i_bin As Object

        ' The colon is added so "STATUS" matches "STATUS:" and not a longer word that begins with
        ' it.
        p_st = p_st & ":"
        i_bin = InStr(p_html, p_st)
        If i_bin > 0 Then
            l_show = Mid(p_html, CInt(i_bin + Len(p_st)), Len(p_html))
            i_bin = InStr(l_show, "|")
            If i_bin > 0 Then
                l_show = Mid(l_show, 1, i_bin - 1)
                l_st = l_show
            End If
        End If

        Return l_st

    End Function

    ''' <summary>
    ''' Copies the raw data file to ARCHIVE\POSDATA_&lt;letter&gt;&lt;p_stamp&gt;.MDB, overwriting
    ''' it, then moves the stored letter on A→B→…→M→A. This gives thirteen rotating copies for each
    ''' stamp. Demo mode skips the whole routine, and a failed copy leaves the letter unchanged.
    ''' </summary>
    Sub ARCHIVE_DATA(Optional ByVal p_stamp As String = "")

        Dim l_letter As String
        Dim l_backupto As String

        If demoversion Then
            Exit Sub
        End If

        ' A missing or blank letter starts the rotation at A.
        l_letter = Trim(INIRead(g_inifile, "ACCESS", "LETTER", ""))
        If l_letter = "" Then l_letter = "A"

        Try
            If System.IO.File.Exists(mdbfile) = True Then
                ' Nothing is copied when the data file is missing, but the letter still advances.
                System.IO.File.Copy(mdbfile, g_startpath & "\ARCHIVE\POSDATA_" & l_letter & p_stamp & ".MDB", True)
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        ' The If lines test the unchanged l_letter, so only one of them writes and the letter
        ' moves exactly one step; a letter outside A–M is used for the copy but never advances.
        If l_letter = "A" Then INIWrite(g_inifile, "ACCESS", "LETTER", "B")
        If l_letter = "B" Then INIWrite(g_inifile, "ACCESS", "LETTER", "C")
        If l_letter = "C" Then INIWrite(g_inifile, "ACCESS", "LETTER", "D")
        If l_letter = "D" Then INIWrite(g_inifile, "ACCESS", "LETTER", "E")
        If l_letter = "E" Then INIWrite(g_inifile, "ACCESS", "LETTER", "F")
        If l_letter = "F" Then INIWrite(g_inifile, "ACCESS", "LETTER", "G")
        If l_letter = "G" Then INIWrite(g_inifile, "ACCESS", "LETTER", "H")
        If l_letter = "H" Then INIWrite(g_inifile, "ACCESS", "LETTER", "I")
        If l_letter = "I" Then INIWrite(g_inifile, "ACCESS", "LETTER", "J")
        If l_letter = "J" Then INIWrite(g_inifile, "ACCESS", "LETTER", "K")
        If l_letter = "K" Then INIWrite(g_inifile, "ACCESS", "LETTER", "L")
        If l_letter = "L" Then INIWrite(g_inifile, "ACCESS", "LETTER", "M")
        If l_letter = "M" Then INIWrite(g_inifile, "ACCESS", "LETTER", "A")

    End Sub

    ''' <summary>
    ''' Appends one line to sql.txt in the startup folder, creating the file if it is missing;
    ''' skipped when debugging is off or in demo mode.
    ''' </summary>
    Sub LOG_SQL(ByVal p_string As String)
        If g_debug = False Then Exit Sub
        If demoversion = True Then Exit Sub
        Dim l_fname
        l_fname = Application.StartupPath & "\sql.txt"
        Dim objWriter As Object = New System.IO.StreamWriter(l_fname, True)
        objWriter.WriteLine(p_string)
        objWriter.Close()

    End Sub

    ''' <summary>
    ''' Same as LOG_SQL but appends to error.txt; the database helpers call it with a timestamp and
    ''' the failing SQL.
    ''' </summary>
    Sub LOG_ERROR(ByVal p_string As String)
        If g_debug = False Then Exit Sub
        If demoversion = True Then Exit Sub
        Dim l_fname
        l_fname = Application.StartupPath & "\error.txt"
        Dim objWriter As Object = New System.IO.StreamWriter(l_fname, True)
        objWriter.WriteLine(p_string)
        objWriter.Close()
    End Sub

    ''' <summary>
    ''' Drops the last dot-separated part. "1.21.11" is scanned from the right, the dot at position
    ''' 5 is found, and "1.21" is returned. Text without a dot comes back unchanged.
    ''' </summary>
    Function FIX_VER(ByVal p_st As String) As String
        '1.21.11
        Dim i As Object
        For i = Len(p_st) To 1 Step -1
            If Mid(p_st, i, 1) = "." Then
                Return Mid(p_st, 1, i - 1)
            End If
        Next i

        Return p_st
    End Function

    ''' <summary>
    ''' Resets the company address and logo globals to blanks, then fills them from POS_SETTINGS.
    ''' Demo mode substitutes built-in address values, while the logo settings are read from the
    ''' table in both modes.
    ''' </summary>
    Function LOAD_MAIN_COMPANY_INFO()
        Dim l_sql As String
        Dim dt_info As New DataTable
        Dim ri_info As DataRow
        Dim res As Integer

        g_main_address1 = ""
        g_main_address2 = ""
        g_main_city = ""
        g_main_state = ""
        g_main_zip = ""
        g_main_phone = ""
        g_main_fax = ""
        g_main_logo = ""
        g_main_logo_folder = False
        g_main_nologo = False
        g_main_wording = True

        l_sql = "SELECT * FROM POS_SETTINGS"
        res = SQL_DATATABLE(dt_info, l_sql, usedb, "")
        ' Values are copied only when the query returns exactly one row; zero rows, several rows
        ' or an error (-1) leave the blank defaults.
        If res = 1 Then
            ri_info = dt_info.Rows(0)

            If demoversion = False Then
                g_main_address1 = FN(ri_info("ADDRESS1"))
                g_main_address2 = FN(ri_info("ADDRESS2"))
                g_main_city = FN(ri_info("CITY"))
                g_main_state = FN(ri_info("STATE"))
                g_main_zip = FN(ri_info("ZIP"))
                g_main_phone = FN(ri_info("PHONE"))
                g_main_fax = FN(ri_info("FAX"))
            Else
                g_main_address1 = "123 Bowling Lane"
                g_main_address2 = ""
                g_main_city = "Spare Town"
                g_main_state = "NY"
                g_main_zip = "45678"
                g_main_phone = "631-555-1212"
                g_main_fax = "631-555-1313"
            End If

            g_main_logo = FN(ri_info("COMPANYLOGO"))
            g_main_logo_folder = False
            ' Only the text "Y" turns NOLOGO on; any other value leaves it False.
            g_main_nologo = IIf(FN(ri_info("NOLOGO")) = "Y", True, False)
        End If

        ' A logo name made only of spaces is reduced to "", so callers can test for an empty
        ' string.
        If Trim(g_main_logo) = "" Then
            g_main_logo = ""
        End If
    End Function

    ''' <summary>
    ''' The result is the Base64 form of the ASCII bytes of Data; for example "abc" becomes "YWJj",
    ''' and GETDECRYPTEDDATA reverses it. ASCII encoding turns characters outside 0–127 into "?", so
    ''' those do not come back on decoding. Any exception gives "".
    ''' </summary>
    Function GETENCRYPTEDDATA(ByVal Data As String) As String
        Dim shaM As New System.Security.Cryptography.SHA1Managed
        Try
            Dim encrytedData As String = Convert.ToBase64String(shaM.ComputeHash(System.Text.Encoding.ASCII.GetBytes(Data)))
            Dim passwordBytes() As Byte = Encoding.ASCII.GetBytes(Data)
            Dim EncryptedString As String = Convert.ToBase64String(passwordBytes)
            GETENCRYPTEDDATA = EncryptedString
        Catch ex As Exception
            GETENCRYPTEDDATA = ""
        End Try
    End Function

    ''' <summary>
    ''' Text that is not valid Base64 makes FromBase64String throw, so the result is "".
    ''' </summary>
    Function GETDECRYPTEDDATA(ByVal Data As String) As String
        Try
            Dim Decrypted() As Byte = Convert.FromBase64String(Data)
            Dim DecryptedString As String = Encoding.ASCII.GetString(Decrypted)
            GETDECRYPTEDDATA = DecryptedString
        Catch ex As Exception
            GETDECRYPTEDDATA = ""
        End Try
    End Function

    ''' <summary>
    ''' Adds spaces to the left until the measured width reaches p_maxwid, so strings drawn at the
    ''' same x line up on the right. Text already at least that wide comes back unchanged, and the
    ''' padded result can overshoot by up to one space width.
    ''' </summary>
    Function RJUST_STRING(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal p_st As String, ByVal fnt As System.Drawing.Font, ByVal p_maxwid As Long) As String
        Dim wordtoprint As Drawing.SizeF
        wordtoprint = e.Graphics.MeasureString(p_st, fnt)
        If wordtoprint.Width >= p_maxwid Then Return p_st
        Do Until wordtoprint.Width >= p_maxwid
            p_st = " " & p_st
            wordtoprint = e.Graphics.MeasureString(p_st, fnt)
        Loop
        Return p_st
    End Function

    ''' <summary>
    ''' Width of the trimmed text in the page's Graphics units, rounded to a whole number when
    ''' converted to Long.
    ''' </summary>
    Function RJUST_STRING2(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal p_st As String, ByVal fnt As System.Drawing.Font) As Long
        Dim wordtoprint As Drawing.SizeF
        wordtoprint = e.Graphics.MeasureString(Trim(p_st), fnt)
        Return wordtoprint.Width
    End Function

    ''' <summary>
    ''' Returns the part after the last backslash, so "C:\a\b.mdb" gives "b.mdb". Input with no
    ''' backslash, empty input, or a path ending in a backslash returns "", not the original text.
    ''' </summary>
    Function GET_FILE_FROM_PATH(ByVal f1 As String) As String

        Dim i As Long
        Dim l_char As String
        Dim l_folder As String

        GET_FILE_FROM_PATH = ""
        l_folder = ""
        If Len(f1) > 0 Then
            For i = Len(f1) To 1 Step -1
                l_char = Mid(f1, i, 1)
                If l_char = "\" Then
                    l_folder = Mid(f1, i + 1, Len(f1))
                    Exit For
                End If
            Next
        End If

        Return l_folder

    End Function

    ''' <summary>
    ''' Gives the x position where text must start to end at p_xpos; with p_xpos 500 and a measured
    ''' width of 72.4, it returns CLng(427.6) = 428.
    ''' </summary>
    Function RJ(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal p_st As String, ByVal fnt As System.Drawing.Font, ByVal p_xpos As Long) As Long
        Dim wordtoprint As Drawing.SizeF
        wordtoprint = e.Graphics.MeasureString(p_st, fnt)
        Return CLng(p_xpos - wordtoprint.Width)
    End Function

#End Region
#Region " Database Utilities"
    ''' <summary>
    ''' Fills the caller's table and returns its row count, or -1 after showing and logging an
    ''' error, so callers can tell 0 rows from a failure. Clear empties rows but keeps columns; a
    ''' table reused for a query of another shape keeps the earlier columns as well.
    ''' </summary>
    Function SQL_DATATABLE(ByRef dt_sqldatatable As DataTable, ByVal p_sql As String, ByVal p_usedb As String, Optional ByVal mlineno As String = "") As Integer
        Dim da_a As OleDbDataAdapter
        Dim da As SqlDataAdapter

        Dim r As DataRow
        Dim i As Integer = 0

        Try
            ' The adapters start with empty SQL and connection text; the real connection string
            ' and SQL are set on SelectCommand before Fill, which opens and closes the connection
            ' itself.
            da_a = New OleDbDataAdapter("", "")
            da = New SqlDataAdapter("", "")
            ' Only the exact name "RENVIREL" selects akmconn; "", "ACCESS" or any other text uses
            ' mdbconn.
            If p_usedb <> "RENVIREL" Then
                dt_sqldatatable.Clear()
                da_a.SelectCommand.Connection.ConnectionString = mdbconn
                da_a.SelectCommand.CommandText = p_sql
                da_a.Fill(dt_sqldatatable)
            Else
                dt_sqldatatable.Clear()
                da_a.SelectCommand.Connection.ConnectionString = akmconn
                da_a.SelectCommand.CommandText = p_sql
                da_a.Fill(dt_sqldatatable)
            End If
            ' Rows.Count of the whole table is returned.
            Return dt_sqldatatable.Rows.Count
        Catch ex As Exception
            MsgBox(ex.Message)
            basMAIN.LOG_ERROR(Now.ToString & " sql_datatable " & ex.Message & " at Section #" & mlineno & " sql=" & p_sql)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Same as SQL_DATATABLE but keeps the rows already in the table, so results from several
    ''' queries pile up. The return value is the table's total row count after the fill, not the
    ''' number of rows just added.
    ''' </summary>
    Function SQL_DATATABLE_NOCLEAR(ByRef dt_sqldatatable As DataTable, ByVal p_sql As String, ByVal p_usedb As String, Optional ByVal mlineno As String = "") As Integer

        Dim da_a As OleDbDataAdapter
        Dim da As SqlDataAdapter

        Dim r As DataRow
        Dim i As Integer = 0

        Try
            da_a = New OleDbDataAdapter("", "")
            da = New SqlDataAdapter("", "")
            If p_usedb <> "RENVIREL" Then
                da_a.SelectCommand.Connection.ConnectionString = mdbconn
                da_a.SelectCommand.CommandText = p_sql
                da_a.Fill(dt_sqldatatable)
            Else
                da_a.SelectCommand.Connection.ConnectionString = akmconn
                da_a.SelectCommand.CommandText = p_sql
                da_a.Fill(dt_sqldatatable)
            End If
            Return dt_sqldatatable.Rows.Count
        Catch ex As Exception

            MsgBox(ex.Message)
            basMAIN.LOG_ERROR(Now.ToString & " sql_datatable " & ex.Message & " at Section #" & mlineno & " sql=" & p_sql)
            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Writes the table's added, changed and deleted rows back to the main database, always through
    ''' mdbconn whatever p_usedb says. Returns 1 on success, not a row count, and -1 after showing
    ''' and logging an error.
    ''' </summary>
    Function SQL_DATAUPDATE(ByRef dt_sqldatatable As DataTable, ByVal p_sql As String, ByVal p_usedb As String, Optional ByVal mlineno As String = "") As Integer

        Dim da_a As OleDbDataAdapter
        Dim daSqlCommand As SqlCommand
        Dim da As SqlDataAdapter
        Dim commandBuilder As OleDbCommandBuilder

        Dim r As DataRow
        Dim i As Integer = 0

        Try
            da_a = New OleDbDataAdapter("", "")
            da = New SqlDataAdapter("", "")
            da_a.SelectCommand.Connection.ConnectionString = mdbconn
            da_a.SelectCommand.CommandText = p_sql
            ' The command builder derives INSERT/UPDATE/DELETE statements from p_sql, so p_sql
            ' must select from one table; updates and deletes also need the table's primary key in
            ' the selected columns.
            commandBuilder = New OleDbCommandBuilder(da_a)
            da_a.Update(dt_sqldatatable)
            Return 1
        Catch ex As Exception
            MsgBox(ex.Message)
            basMAIN.LOG_ERROR(Now.ToString & " sql_dataupdate " & ex.Message & " at Section #" & mlineno & " sql=" & p_sql)

            Return -1
        End Try

    End Function

    ''' <summary>
    ''' Runs any statement, including UPDATE, INSERT and ALTER, through Fill into a throwaway table,
    ''' and returns True on success or False after an error box and log entry. Without a database
    ''' name it uses usedb.
    ''' </summary>
    Function DO_QUERY(ByVal p_sql As String, Optional ByVal p_usedb As String = "") As Boolean
        Dim da_a As OleDbDataAdapter
        Dim da As SqlDataAdapter

        Dim dt_DoQuery As New DataTable
        Dim r As DataRow
        Dim i As Integer

        da_a = New OleDbDataAdapter("", "")
        da = New SqlDataAdapter("", "")
        ' Only "RENVIREL" is routed to akmconn; everything else goes to the main database.
        If p_usedb = "" Then p_usedb = usedb

        Try
            Dim ql As String = p_sql
            If p_usedb <> "RENVIREL" Then
                dt_DoQuery.Clear()
                da_a.SelectCommand.Connection.ConnectionString = mdbconn
                da_a.SelectCommand.CommandText = p_sql
                da_a.Fill(dt_DoQuery)
            Else
                dt_DoQuery.Clear()
                da_a.SelectCommand.Connection.ConnectionString = akmconn
                da_a.SelectCommand.CommandText = p_sql
                da_a.Fill(dt_DoQuery)
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, "Error: Cannot Run Query!")
            basMAIN.LOG_ERROR(Now.ToString & " doquery " & ex.Message & " " & p_sql)
            Return False
        End Try

    End Function
#End Region
#Region "Action Database Utilities"
    ''' <summary>
    ''' Takes a cooperative lock by writing p_name into the single TABLE_LOCK value of POS_SETTINGS.
    ''' It polls up to 10 times, 500 ms apart (about 5 seconds), for an empty value. It returns True
    ''' once the name is written, or immediately when usedb is not "ACCESS".
    ''' </summary>
    Function FLOCK(ByVal p_name As String) As Boolean

        Dim ddt As New DataTable
        Dim DO_FINISHED As Boolean
        Dim l_lockflag As Boolean
        Dim l_ctr As Long

        ' Non-Access setups take no lock, so the callers' work runs without it.
        If usedb <> "ACCESS" Then
            Return True
        End If

        l_ctr = 0
        Try
            DO_FINISHED = True
            Do While DO_FINISHED
                ' A POS_SETTINGS query that does not return exactly one row counts as "still
                ' locked", so it waits the full 10 tries.
                If SQL_DATATABLE(ddt, "SELECT TABLE_LOCK FROM POS_SETTINGS", usedb) = 1 Then
                    If Trim(FN(ddt.Rows(0).Item("TABLE_LOCK"))) = "" Then
                        DO_FINISHED = False
                        l_lockflag = DO_QUERY("UPDATE POS_SETTINGS SET TABLE_LOCK='" & p_name & "'")
                        Exit Do
                    End If
                End If

                System.Threading.Thread.Sleep(500)
                l_ctr += 1
                If l_ctr >= 10 Then
                    Exit Do
                End If
            Loop

            ' On timeout the user may clear the stale lock, but False is still returned, so the
            ' caller must stop and the user must save again.
            If l_ctr >= 10 Then
                If MsgBox("A lock is already placed on the database, would you like to unlock the lock?", vbYesNo, "Lock Table") = MsgBoxResult.Yes Then
                    l_lockflag = DO_QUERY("UPDATE POS_SETTINGS SET TABLE_LOCK=''")
                    MsgBox("Please try to resave!")
                End If
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, "Lock Error: Cannot Run Query!")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Clears TABLE_LOCK only when it holds p_name. An already empty lock returns True at once. A
    ''' lock held under another name is polled 10 times, 500 ms apart, after which the user may
    ''' clear it, and False is returned.
    ''' </summary>
    Function UNLOCK(ByVal p_name As String) As Boolean

        Dim ddt As New DataTable
        Dim DO_FINISHED As Boolean
        Dim l_lock As Object

        If usedb <> "ACCESS" Then
            Return True
        End If

        Try
            DO_FINISHED = True
            Dim l_ctr As Object
            Do While DO_FINISHED
                ' A failed or non-single-row query counts as a failed poll.
                If SQL_DATATABLE(ddt, "SELECT TABLE_LOCK FROM POS_SETTINGS", usedb) = 1 Then
                    l_lock = Trim(FN(ddt.Rows(0).Item("TABLE_LOCK")))
                    If l_lock = "" Then
                        Exit Do
                    End If
                    If l_lock = p_name Then
                        DO_FINISHED = False
                        Dim l_lockflag As Boolean
                        l_lockflag = DO_QUERY("UPDATE POS_SETTINGS SET TABLE_LOCK=''")
                        Exit Do
                    End If
                End If

                System.Threading.Thread.Sleep(500)

                l_ctr += 1
                If l_ctr >= 10 Then
                    Exit Do
                End If
            Loop

            If l_ctr >= 10 Then
                If MsgBox("A lock is already placed on the database, would you like to unlock the lock?", vbYesNo, "Unlock Table") = MsgBoxResult.Yes Then
                    Dim l_lockflag As Boolean
                    l_lockflag = DO_QUERY("UPDATE POS_SETTINGS SET TABLE_LOCK=''")
                End If
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, "Unlock Error: Cannot Run Query!")
            Return False
        End Try
    End Function
#End Region
#Region "Other Utilities"
    ''' <summary>
    ''' Builds the next key as MAX(field)+1. For example, a highest TABLE_ID of 41 yields 42, and an
    ''' empty table (MAX is NULL) yields 1. Errors are logged and shown, and -1 is returned. The
    ''' number is not reserved, so two callers that read it before either inserts get the same
    ''' value; LOG_INVENTORY_CHANGE holds FLOCK around its use.
    ''' </summary>
    Function SQL_GET_NEWID(ByVal p_table As String, ByVal p_field As String, ByVal p_usedb As String, Optional ByVal p_lineno As String = "") As Long

        Dim da As New OleDbDataAdapter("", "")
        Dim r As DataRow
        Dim dt As New DataTable
        Dim l_newid As Long
        Dim l_sql As String

        ' The table and field names are placed straight into the SQL text.
        l_sql = "SELECT MAX(" & p_field & ")+1 AS MYNEWID FROM " & p_table
        Try
            If p_usedb <> "RENVIREL" Then
                dt.Clear()
                da.SelectCommand.Connection.ConnectionString = mdbconn
                da.SelectCommand.CommandText = l_sql
                da.Fill(dt)
            Else
                dt.Clear()
                da.SelectCommand.Connection.ConnectionString = akmconn
                da.SelectCommand.CommandText = l_sql
                da.Fill(dt)
            End If

            l_newid = 1
            ' MAX over no rows returns a DBNull, so it is caught here instead of being converted.
            If IsDBNull(dt.Rows(0).Item("MYNEWID")) Then
                Return 1
            Else
                l_newid = dt.Rows(0).Item("MYNEWID")
                Return l_newid
            End If

        Catch ex As Exception
            LOG_ERROR(Now.ToString & " sql_get_newid " & ex.Message & " Line #" & p_lineno & " Cannot Gen New ID for Tbl: " & p_table & " Fld: " & p_field)
            MsgBox(ex.Message, vbOKOnly, "Cannot Generate New Id")
            Return -1
        End Try
    End Function


    ''' <summary>
    ''' Writes one POS_INVENTORY_LOG row. CALC_STOCK adds up adjust_qty from this table as stock
    ''' received, so every stock adjustment must pass through here to count. The new ID and the
    ''' insert happen while the "LOG_INV_CHG" lock is held. If the lock cannot be taken, nothing is
    ''' written.
    ''' </summary>
    Function LOG_INVENTORY_CHANGE(ByVal p_ptype As String, ByVal p_invctl As String, _
        ByVal p_sku As String, ByVal p_adjust_qty As Integer, ByVal p_adjust_type As String, _
        ByVal p_adjust_cost As Double, ByVal p_order_no As Long, ByVal p_force As Boolean)

        Dim l_table_id As Object
        Dim l_sql As String

        ' Quotes are removed from invctl and sku instead of being doubled, so the stored keys lack
        ' any quote characters the caller passed.
        p_invctl = Replace(p_invctl, "'", "")
        p_invctl = Replace(p_invctl, Chr(34), "")           'double quote
        p_sku = Replace(p_sku, "'", "")
        p_sku = Replace(p_sku, Chr(34), "")           'double quote

        ' FLOCK has already shown its own message on failure, so this exits quietly.
        If FLOCK("LOG_INV_CHG") = False Then
            Exit Function
        End If

        If usedb = "ACCESS" Then
            l_table_id = SQL_GET_NEWID("POS_INVENTORY_LOG", "TABLE_ID", usedb)
        End If

        l_sql = "insert into pos_inventory_log "
        l_sql = l_sql & " (table_id,username, ptype, invctl, sku, adjust_qty, "
        l_sql = l_sql & "adjust_type, adjust_cost, datetimestamp, order_no, isdeleted) values ("
        l_sql = l_sql & l_table_id & ","
        l_sql = l_sql & "'" & Replace(g_userid, "'", "''") & "',"
        l_sql = l_sql & "'" & Replace(p_ptype, "'", "''") & "',"
        l_sql = l_sql & "'" & p_invctl & "',"
        l_sql = l_sql & "'" & p_sku & "',"
        l_sql = l_sql & p_adjust_qty & ","
        l_sql = l_sql & "'" & Replace(p_adjust_type, "'", "''") & "',"
        l_sql = l_sql & p_adjust_cost & ","
        l_sql = l_sql & "'" & Date.Now & "',"
        l_sql = l_sql & p_order_no & ","
        l_sql = l_sql & "'N')"

        ' With p_force a row is written even for a zero quantity; otherwise zero-quantity changes
        ' are skipped but the lock is still released below.
        If p_force Then
            If DO_QUERY(l_sql) = False Then
                UNLOCK("LOG_INV_CHG")
                MsgBox("Error Accessing Inventory Log", vbOKOnly)
                Exit Function
            End If
        Else
            If p_adjust_qty <> 0 Then
                If DO_QUERY(l_sql) = False Then
                    UNLOCK("LOG_INV_CHG")
                    MsgBox("Error Accessing Inventory Log", vbOKOnly)
                    Exit Function
                End If
            End If
        End If

        ' Reached on success and on skipped zero-quantity changes; the error paths above unlock
        ' before leaving.
        UNLOCK("LOG_INV_CHG")
    End Function


    ''' <summary>
    ''' Returns the trimmed text before the first p_ch, or the whole trimmed text when p_ch is
    ''' absent; "123456/2" with "/" gives "123456". The gift-card routines use it to cut a barcode
    ''' at its slash.
    ''' </summary>
    Function INSTR_LEFT(ByVal p_st As String, ByVal p_ch As String) As String

        Dim l_bin As Object
        Dim l_show As String

        l_bin = InStr(p_st, p_ch)
        If l_bin > 0 Then
            l_show = Trim(Mid(p_st, 1, l_bin - 1))
            Return l_show
        Else
            Return Trim(p_st)
        End If

    End Function

    ''' <summary>
    ''' Formats with two decimals and strips "$" and thousands commas; 1234.5 becomes "$1,234.50"
    ''' and then "1234.50". The result follows the current culture's currency format, so other
    ''' currency symbols are left in place.
    ''' </summary>
    Function FCURR(ByVal p_st As Double) As String

        Dim l_st As String
        l_st = FormatCurrency(p_st, 2)
        l_st = Replace(l_st, "$", "")
        l_st = Replace(l_st, ",", "")
        Return l_st

    End Function


#End Region
#Region "Stock Utilities"

    ''' <summary>
    ''' Fills dt from the main database, always through mdbconn, then rebuilds the control's item
    ''' list: an optional default first item, then the dispfield value of each row. ctrl is
    ''' late-bound, so any control with an Items collection works. Errors show a message box and
    ''' leave the list as far as it got.
    ''' </summary>
    Sub LOAD_COMBOBOX(ByRef dt As DataTable, ByVal p_sql As String, ByVal dispfield As String, ByVal ctrl As Object, ByVal add_def As String, Optional ByVal p_append As Boolean = False)
        Dim da_a As OleDbDataAdapter
        Dim r As DataRow

        Try
            da_a = New OleDbDataAdapter("", "")
            dt.Clear()
            da_a.SelectCommand.Connection.ConnectionString = mdbconn
            da_a.SelectCommand.CommandText = p_sql
            da_a.Fill(dt)

            ctrl.Items.Clear()
            ' A default of blank or spaces adds no first item, so item indexes then match the
            ' table's row indexes.
            If add_def.Trim <> "" Then ctrl.Items.Add(add_def)
            For Each r In dt.Rows
                ctrl.Items.Add(r(dispfield))
            Next
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, "Load Combobox")
        End Try

    End Sub

    ''' <summary>
    ''' Recalculates and stores In_Stock for every product row returned by p_prodsql, which must
    ''' include an InvCtl column. The label shows progress as "Updating InStock: n - total". "NOINV"
    ''' is returned when the query finds no products; otherwise no value is set.
    ''' </summary>
    Function CALC_ALL_STOCK(ByRef lbl As Label, ByVal p_sdate As String, ByVal p_edate As String, ByVal p_alldate As Boolean, ByVal p_prodsql As String) As String

        Dim dt_prod As New DataTable
        Dim res As Integer
        Dim i As Integer
        Dim l_end_date As Date
        Dim l_status As String

        g_cancel_calc_stock = False
        res = SQL_DATATABLE(dt_prod, p_prodsql, usedb)
        LOG_SQL("ProdSql: " & p_prodsql)
        ' A query error (-1) is not 0, but the loop then runs zero times because its upper bound
        ' is -2.
        If res = 0 Then Return "NOINV"
        For i = 0 To res - 1
            CALC_STOCK(FN(dt_prod.Rows(i).Item("InvCtl")), 0, 0, p_sdate, p_edate, p_alldate, True)
            lbl.Text = "Updating InStock: " & i + 1 & " - " & res
            Application.DoEvents()
            ' Cancellation is checked after each product and also between the queries inside
            ' CALC_STOCK.
            If g_cancel_calc_stock Then Exit For
        Next

    End Function

    ''' <summary>
    ''' Stock = sum of inventory-log adjustments minus quantity sold on non-voided orders, over the
    ''' same date window; a log total of 24 and sales of 9 give 15. Results come back through the
    ''' ByRef p_instock and p_reorder_level. It returns True on success, and False when the product
    ''' is missing or the run is cancelled.
    ''' </summary>
    Function CALC_STOCK(ByVal p_invctl As String, ByRef p_instock As Integer, ByRef p_reorder_level As Integer, _
        ByVal p_sdate As String, ByVal p_edate As String, ByVal p_alldate As Boolean, Optional ByVal p_update As Boolean = False) As Boolean

        Dim dt_p As New DataTable
        Dim dt_sold As New DataTable
        Dim dt_inv As New DataTable
        Dim res As Object
        Dim l_sql As String
        Dim rq_status As String
        Dim rq_order_no As Long
        Dim l_end_date As Date
        Dim l_cust_discount As String
        Dim l_invctl As String
        Dim l_qty As Integer
        Dim l_instock As Integer
        Dim l_sold As Integer
        Dim l_recv As Integer
        Dim l_reorder_level As Integer
        Dim l_active As String
        Dim l_strSql As String
        Dim l_table_id As Integer = -1

        ' Both outputs are zeroed first, so a missing product or an early exit leaves 0 for the
        ' caller.
        p_instock = 0
        p_reorder_level = 0

        ' Both dates are parsed with CDate even when p_alldate is True, so they must always be
        ' valid date text.
        p_sdate = Format(CDate(p_sdate), "M/dd/yyyy")
        ' The end date moves one day forward and the queries use "<", so entries stamped at any
        ' time on the last chosen day still count.
        p_edate = Format(DateAdd(DateInterval.Day, 1, CDate(p_edate)), "M/dd/yyyy")                 'add 1 day to cover entire last day

        l_sql = "select table_id,reorder_level from pos_products where invctl='" & Replace(p_invctl, "'", "''") & "'"
        LOG_SQL(l_sql)
        ' An unknown invctl returns False before any sum is computed.
        If SQL_DATATABLE(dt_inv, l_sql, usedb) = 0 Then Return False

        l_table_id = dt_inv.Rows(0).Item("Table_Id")
        p_reorder_level = dt_inv.Rows(0).Item("Reorder_Level")

        Application.DoEvents()
        If g_cancel_calc_stock Then Exit Function

        ' Sold quantity joins order headers to their detail lines, skips orders whose status is V,
        ' and matches the detail upc_scan column against invctl.
        l_sql = "select sum(od.qty) as sum_qty from pos_orders o, pos_orders_detail od where "
        l_sql = l_sql & "o.order_no=od.order_no and o.order_status<>'V' and od.upc_scan='" & Replace(p_invctl, "'", "''") & "' "
        ' Without a date range there is no lower bound, so everything before the (advanced) end
        ' date counts; Jet date literals sit between # signs.
        If p_alldate = False Then
            l_sql = l_sql & "and o.order_date >= #" & p_sdate & "# and o.order_date < #" & p_edate & "#"
        Else
            l_sql = l_sql & "and o.order_date < #" & p_edate & "#"
        End If
        LOG_SQL(l_sql)
        Debug.WriteLine(l_sql)
        res = SQL_DATATABLE(dt_sold, l_sql, usedb)

        Application.DoEvents()
        If g_cancel_calc_stock Then Exit Function

        ' SUM over no matching rows yields NULL, which fails to convert and is caught here as 0.
        Try
            l_sold = dt_sold.Rows(0).Item("sum_qty")
        Catch
            l_sold = 0
        End Try

        ' Received stock is the signed total of adjust_qty, so negative log entries reduce it.
        l_sql = "select sum(adjust_qty) as sum_qty from pos_inventory_log where invctl='" & Replace(p_invctl, "'", "''") & "'"
        If p_alldate = False Then
            l_sql = l_sql & "and datetimestamp >= #" & p_sdate & "# and datetimestamp < #" & p_edate & "#"
        Else
            l_sql = l_sql & "and datetimestamp < #" & p_edate & "#"
        End If
        LOG_SQL(l_sql)
        res = SQL_DATATABLE(dt_sold, l_sql, usedb)
        Try
            l_instock = dt_sold.Rows(0).Item("sum_qty")
        Catch
            l_instock = 0
        End Try

        Application.DoEvents()
        If g_cancel_calc_stock Then Exit Function

        LOG_SQL("instock " & l_instock & "   sold " & l_sold)

        ' Example: log total 24, sold 9, gives p_instock 15; a negative result is kept as is.
        p_instock = l_instock - l_sold

        ' Only in update mode is the value written to POS_PRODUCTS.In_Stock, by the table_id read
        ' at the start.
        If p_update Then
            l_strSql = "UPDATE POS_PRODUCTS SET In_Stock=" & p_instock & " WHERE TABLE_ID=" & l_table_id
            LOG_SQL(l_strSql)
            DO_QUERY(l_strSql)

            Application.DoEvents()
            If g_cancel_calc_stock Then Exit Function
        End If

        Return True

    End Function

    ''' <summary>
    ''' Marks every not-yet-deleted gift-card row for this customer and order as deleted ('Y'), so
    ''' GIFTCARD_GETBAL stops counting them. The rows stay in the table.
    ''' </summary>
    Function GIFTCARD_CHECK_ORDER(ByVal p_customer_id As Integer, ByVal p_order_no As Integer)

        Dim l_sql As Object

        l_sql = "UPDATE POS_GIFTCARDS SET ISDELETED='Y' WHERE "
        l_sql = l_sql & "CUSTOMER_ID=" & p_customer_id & " AND "
        l_sql = l_sql & "ORDER_NO = " & p_order_no & " "
        l_sql = l_sql & "AND (isdeleted is null or isdeleted<>'Y')"
        Debug.WriteLine(l_sql)
        DO_QUERY(l_sql)

    End Function

    ' p_cardaction is (A)dd or (R)edeem
    Function GIFTCARD_ADJUST(ByVal p_customer_id As Integer, ByVal p_barcode As String, ByVal p_amount As Double, ByVal p_cardaction As String, ByVal p_order_no As Integer, ByVal p_quote_no As Integer)

        Dim l_sql As Object
        Dim l_ID As Object
        Dim dt As New DataTable

        ' Appends one gift-card row: cardaction 'A' adds value and 'R' redeems it, always with a
        ' positive amount, and the balance is worked out later from these rows. Any other action
        ' code writes nothing. The barcode is cut at its first "/" and its quotes doubled, the
        ' same way GIFTCARD_GETBAL treats it, so both refer to the same card.
        p_barcode = INSTR_LEFT(p_barcode, "/")
        p_barcode = Replace(p_barcode, "'", "''")

        If p_cardaction = "A" Then
            l_ID = SQL_GET_NEWID("POS_GIFTCARDS", "TABLE_ID", usedb)
            l_sql = "INSERT INTO POS_GIFTCARDS (TABLE_ID, CUSTOMER_ID, BARCODE, CARDACTION, CARDAMOUNT, "
            l_sql = l_sql & "ORDER_NO, QUOTE_NO, ISDELETED, DATETIMESTAMP) VALUES ("
            l_sql = l_sql & l_ID & ","
            l_sql = l_sql & p_customer_id & ",'" & p_barcode & "','A',"
            l_sql = l_sql & p_amount & "," & p_order_no & "," & p_quote_no & ",'N',"
            l_sql = l_sql & "'" & Now() & "') "
            Debug.WriteLine(l_sql)
            DO_QUERY(l_sql)
        End If

        If p_cardaction = "R" Then
            l_ID = SQL_GET_NEWID("POS_GIFTCARDS", "TABLE_ID", usedb)
            l_sql = "INSERT INTO POS_GIFTCARDS (TABLE_ID, CUSTOMER_ID, BARCODE, CARDACTION, CARDAMOUNT, "
            l_sql = l_sql & "ORDER_NO, QUOTE_NO, ISDELETED, DATETIMESTAMP) VALUES ("
            l_sql = l_sql & l_ID & ","
            l_sql = l_sql & p_customer_id & ",'" & p_barcode & "','R',"
            l_sql = l_sql & p_amount & "," & p_order_no & "," & p_quote_no & ",'N',"
            l_sql = l_sql & "'" & Now() & "') "
            Debug.WriteLine(l_sql)
            DO_QUERY(l_sql)

        End If

    End Function

    ''' <summary>
    ''' Balance = sum of 'A' amounts − sum of 'R' amounts for the barcode, skipping rows marked
    ''' deleted. Adds of 50 and 25 with a redemption of 30 give 45. A card with no rows gives 0,
    ''' because SUM returns NULL and the caught conversion error sets the total to 0.
    ''' </summary>
    Function GIFTCARD_GETBAL(ByVal p_barcode As String) As Double

        Dim ddt As New DataTable
        Dim total_add As Double
        Dim total_red As Double
        Dim total_avail As Double
        Dim l_sql As Object

        ' The same cut at "/" and quote doubling as GIFTCARD_ADJUST, so a scanned "barcode/extra"
        ' finds the rows stored under "barcode".
        p_barcode = INSTR_LEFT(p_barcode, "/")
        p_barcode = Replace(p_barcode, "'", "''")

        Try
            l_sql = "select sum(cardamount) as sum_cardamount from pos_giftcards "
            l_sql = l_sql & "where cardaction='A' and barcode='" & p_barcode & "' "
            l_sql = l_sql & "and (isdeleted is null or isdeleted <>'Y')"
            SQL_DATATABLE(ddt, l_sql, usedb)
            total_add = ddt.Rows(0).Item("sum_cardamount")
        Catch ex As Exception
            total_add = 0
        End Try

        Try
            l_sql = "select sum(cardamount) as sum_cardamount from pos_giftcards "
            l_sql = l_sql & "where cardaction='R' and barcode='" & p_barcode & "'"
            l_sql = l_sql & "and (isdeleted is null or isdeleted <>'Y')"
            SQL_DATATABLE(ddt, l_sql, usedb)
            total_red = ddt.Rows(0).Item("sum_cardamount")
        Catch ex As Exception
            total_red = 0
        End Try

        ' Not clamped at zero; redemptions above additions give a negative balance.
        total_avail = total_add - total_red

        Return total_avail

    End Function


#End Region
#Region "Form Utilities"
    ''' <summary>
    ''' Places the main form at 1024×740 in the top-left corner, centring it on wider screens, and
    ''' makes Enter trigger cmdALI.
    ''' </summary>
    Function SETUP_POS_FIELDS(ByRef FRM As frmMAIN)

        FRM.Text = g_caption
        Dim s1 As Object = FRM.Text
        FRM.Left = 0
        FRM.Top = 0
        FRM.Width = 1024
        FRM.Height = 740

        FRM.DataGrid1.Width = 987
        ' Example: on a 1920×1080 screen, Left = (1920−1024)/2 = 448 and Top = (1080−740)/2 = 170;
        ' screens 1024 wide or less keep 0,0.
        If Screen.PrimaryScreen.Bounds.Width > 1024 Then
            FRM.Left = CInt((Screen.PrimaryScreen.Bounds.Width - FRM.Width) / 2)
            FRM.Top = CInt((Screen.PrimaryScreen.Bounds.Height - FRM.Height) / 2)
        End If

        FRM.AcceptButton = FRM.cmdALI
    End Function

    ''' <summary>
    ''' Keeps only digits, takes at most 11 of them, drops a leading 1 from an 11-digit number, and
    ''' lays them out as "(AAA) EEE-LLLL", padding missing digits with spaces. "1-800-555-0199" →
    ''' "18005550199" → "8005550199" → "(800) 555-0199". "5551234" → "(555) 123-4   ".
    ''' </summary>
    Function format_phone(ByVal p_st As String) As String

        Dim lbl_customer_cust_phone As Object
        Dim l_st As String

        p_st = Trim(p_st)

        ' Every character with code 1–255 outside '0'–'9' is removed, so letters and punctuation
        ' vanish; characters above 255 are not touched by this loop.
        If Len(p_st) > 0 Then
            'Prevent people from typing letters on number
            For i As Integer = 1 To 255
                If i < Asc("0") Or i > Asc("9") Then
                    p_st = Replace(p_st, Chr(i), "")
                End If
            Next i
        End If

        If Len(p_st) > 11 Then
            p_st = Mid(p_st, 1, 11)
        End If

        p_st = Replace(p_st, "-", "")
        p_st = Replace(p_st, " ", "")
        p_st = Replace(p_st, "(", "")
        p_st = Replace(p_st, ")", "")

        ' Only an 11-digit number that starts with 1 loses that digit; any other 11-digit number
        ' keeps its first 10 digits in the layout, and the 11th is not shown.
        If Len(p_st) = 11 And Mid(p_st, 1, 1) = "1" Then
            p_st = Mid(p_st, 2, Len(p_st))
        End If

        ' Each part is padded with spaces and then cut to its fixed width, so short input still
        ' gives the full layout.
        Dim l_area_code As String = Mid(p_st, 1, 3) & "   "
        Dim l_exchange As String = Mid(p_st, 4, 3) & "   "
        Dim l_last4 As String = Mid(p_st, 7, 4) & "    "

        l_area_code = Mid(l_area_code, 1, 3)
        l_exchange = Mid(l_exchange, 1, 3)
        l_last4 = Mid(l_last4, 1, 4)

        l_st = "(" & l_area_code & ") " & l_exchange & "-" & l_last4

        Return l_st

    End Function

#End Region
    ''' <summary>
    ''' Rebuilds the list as "&lt;Select&gt;" followed by source names in name order, then selects
    ''' the source whose source_id equals p_source_id by setting Text. With no match, including the
    ''' default -1, index 0 ("&lt;Select&gt;") is chosen.
    ''' </summary>
    Function LOAD_SOURCES(ByVal p_source_field As ComboBox, ByVal p_dtSources As DataTable, Optional ByVal p_source_id As Integer = -1)
        Dim l_sql As String
        Dim r_sources As DataRow

        l_sql = "SELECT * FROM POS_SOURCE ORDER BY source_name"
        p_source_field.Items.Clear()
        p_source_field.Items.Add("<Select>")
        If SQL_DATATABLE(p_dtSources, l_sql, usedb) > 0 Then
            For Each r_sources In p_dtSources.Rows
                p_source_field.Items.Add(r_sources.Item("source_name"))
            Next
        End If

        ' All rows are checked; if several share the id, the last one's name ends up shown.
        Dim l_found As Boolean = False
        For Each r_sources In p_dtSources.Rows
            If r_sources.Item("source_id") = p_source_id Then
                p_source_field.Text = r_sources.Item("source_name")
                l_found = True
            End If
        Next

        If l_found = False Then
            p_source_field.SelectedIndex = 0
        End If

    End Function

    ''' <summary>
    ''' Same pattern as LOAD_SOURCES for stores, with "&lt;Select Store&gt;" first. l_i records the
    ''' step reached (10, 20, 30, 40) and is put in front of the exception text in the error box.
    ''' </summary>
    Function LOAD_STORES(ByVal p_store_field As ComboBox, ByVal p_dtStores As DataTable, Optional ByVal p_store_id As Integer = -1)
        Dim l_sql As String
        Dim r_stores As DataRow
        Dim l_i As Integer

        Try
            ' Progress marker read only by the error message.
            l_i = 10
            l_sql = "SELECT * FROM POS_STORES ORDER BY STORE_NAME"
            p_store_field.Items.Clear()
            p_store_field.Items.Add("<Select Store>")
            If SQL_DATATABLE(p_dtStores, l_sql, usedb) > 0 Then
                l_i = 20
                For Each r_stores In p_dtStores.Rows
                    p_store_field.Items.Add(r_stores.Item("store_name"))
                Next
            End If

            Dim l_found As Boolean = False
            For Each r_stores In p_dtStores.Rows
                l_i = 30
                If r_stores.Item("store_id") = p_store_id Then
                    p_store_field.Text = r_stores.Item("store_name")
                    l_found = True
                End If
            Next
            l_i = 40
            If l_found = False Then
                p_store_field.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox("Load Stores: " & l_i & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Word-wraps p_st into lines that fit p_maxwid when measured, writes them into p_arr from
    ''' index 0, and returns the number of lines. The caller's array must already be large enough.
    ''' Text that fits goes in as one line.
    ''' </summary>
    Public Function SPLIT_STRING(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal p_st As String, ByVal fnt As System.Drawing.Font, ByVal p_maxwid As Long, ByRef p_arr() As String) As Long
        Dim line As String
        Dim i As Integer
        Dim wordtoprint As Drawing.SizeF
        Dim l_end As Integer
        Dim lj As Integer
        Dim l_lines As Long
        Dim l_string As String
        Dim l_bin_space As Integer

        ' The fast path stores the text untouched, so single-line results carry no trailing space.
        wordtoprint = e.Graphics.MeasureString(p_st, fnt)
        If wordtoprint.Width <= p_maxwid Then
            p_arr(0) = p_st
            Return 1
        End If

        ' The added space lets the final remainder end on a space; the test (i + 1) = Len(p_st)
        ' then spots when the whole remainder, minus that space, fits.
        p_st = p_st & " "

        l_lines = 0
        ' Scans prefixes from longest to shortest; the first prefix that fits becomes the next
        ' line, and the loop restarts on what is left.
        For i = Len(p_st) To 1 Step -1
            l_string = Mid(p_st, 1, i)
            wordtoprint = e.Graphics.MeasureString(l_string, fnt)
            If wordtoprint.Width <= p_maxwid Then
                If (i + 1) = Len(p_st) Then
                    p_arr(l_lines) = p_st
                    Return l_lines + 1
                End If
                l_bin_space = 0
                Try
                    ' When the fitting prefix ends mid-word, it looks back up to 15 characters for
                    ' a space so the break falls after that space; with none in range the word is
                    ' split. Mid throws for a start below 1 on short prefixes, which the empty
                    ' Catch absorbs, leaving the break where it is.
                    If Mid(l_string, Len(l_string), 1) <> " " Then
                        For lj = 1 To 15
                            If Mid(l_string, Len(l_string) - lj, 1) = " " Then
                                l_bin_space = lj
                                Exit For
                            End If
                        Next
                    End If
                Catch

                End Try
                ' The stored line keeps the space it broke on, and the remainder starts just after
                ' it; for example, a fitting prefix "blue ball po" with the space 3 back stores
                ' "blue ball " and continues from "po...".
                p_arr(l_lines) = Mid(l_string, 1, Len(l_string) - l_bin_space)

                'add the rest
                p_st = Mid(p_st, (i + 1) - l_bin_space, Len(p_st))
                ' Setting i to the new length makes Next start again at length−1, the remainder
                ' without its trailing space.
                i = Len(p_st)
                If i = 0 Then Return l_lines
                l_lines = l_lines + 1
            End If
        Next

        Return l_lines
    End Function

    ''' <summary>
    ''' Upper-cases only the first character and lower-cases the rest after trimming: "  hELLO
    ''' wORLD" → "Hello world". Empty or blank input gives "".
    ''' </summary>
    Public Function PROPER(ByVal p_st As String) As String
        Dim l_st As String

        p_st = Trim(p_st)
        If Len(p_st) = 0 Then
            Return ""
        End If

        l_st = Mid(p_st, 1, 1).ToUpper
        l_st = l_st & Mid(p_st, 2, Len(p_st)).ToLower
        Return l_st

    End Function

    ''' <summary>
    ''' Copies a customer's name, address, phone and e-mail onto the RENVIREL bpbowler row whose
    ''' bp_pidnum is p_id. It returns True without writing when no RENVIREL path is set, the
    ''' customer is unlinked (p_id = -1), or sync is not "BOTHWAYS". False comes back only when the
    ''' UPDATE fails.
    ''' </summary>
    Public Function RENVIREL_UPDATE_CUSTOMER(ByVal p_id As Long, ByVal p_cust_lastname As String, ByVal p_cust_firstname As String, ByVal p_cust_address As String, ByVal p_cust_city As String, ByVal p_cust_state As String, ByVal p_cust_zip As String, ByVal p_cust_phone As String, ByVal p_cust_email As String) As Boolean

        Dim l_sql As Object
        Dim l_result As Boolean
        Dim l_akmproshop_id As Long

        Dim l_address As Object

        ' A blank RENVIREL path counts as success, so callers go on saving the local customer.
        If g_akmproshop_db.Trim = "" Then Return True

        If p_id = -1 Then Return True
        If g_renvirel_sync <> "BOTHWAYS" Then Return True

        l_sql = "update bpbowler set "
        l_sql = l_sql & "bp_plname = '" & Replace(p_cust_lastname, "'", "''") & "',"
        l_sql = l_sql & "bp_pfname = '" & Replace(p_cust_firstname, "'", "''") & "',"
        l_sql = l_sql & "bp_paddr1 = '" & Replace(p_cust_address, "'", "''") & "',"
        l_sql = l_sql & "bp_pcity = '" & Replace(p_cust_city, "'", "''") & "',"
        l_sql = l_sql & "bp_pstate = '" & Replace(p_cust_state, "'", "''") & "',"
        l_sql = l_sql & "bp_pzcode = '" & Replace(p_cust_zip, "'", "''") & "',"
        l_sql = l_sql & "bp_ptnum1 = '" & Replace(p_cust_phone, "'", "''") & "',"
        l_sql = l_sql & "bp_pemailno = '" & Replace(p_cust_email, "'", "''") & "' "
        l_sql = l_sql & "where bp_pidnum = " & p_id
        If DO_QUERY(l_sql, "RENVIREL") = True Then
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' For a local customer not yet linked (p_id = -1), creates a bpbowler row with a new MAX+1 id
    ''' and fixed default values. It then stores that id in POS_CUSTOMERS.AKMPROSHOP_ID, so later
    ''' saves pass a real id and go to RENVIREL_UPDATE_CUSTOMER. Both statements must succeed for
    ''' True.
    ''' </summary>
    Public Function RENVIREL_INSERT_CUSTOMER(ByVal p_id As Long, ByVal p_cust_lastname As String, ByVal p_cust_firstname As String, ByVal p_cust_address As String, ByVal p_cust_city As String, ByVal p_cust_state As String, ByVal p_cust_zip As String, ByVal p_cust_phone As String, ByVal p_cust_email As String, ByVal p_customer_id As Long) As Boolean

        Dim l_done As Object
        Dim l_sql As String
        Dim l_result As Boolean
        Dim l_usedate As Object
        Dim l_address As Object

        ' Any of these conditions counts as success without writing: no RENVIREL path, an already
        ' linked customer, either spelling of the cash customer, or one-way sync.
        If g_akmproshop_db.Trim = "" Then Return True
        If p_id <> -1 Then Return True
        If p_cust_lastname = "CASH" And p_cust_firstname = "CASH" Then Return True
        If p_cust_lastname = "*CASH" And p_cust_firstname = "*CASH" Then Return True
        If g_renvirel_sync <> "BOTHWAYS" Then Return True

        ' The new id comes from the RENVIREL database, because the "RENVIREL" name routes
        ' SQL_GET_NEWID to akmconn.
        p_id = SQL_GET_NEWID("BPBOWLER", "BP_PIDNUM", "RENVIREL", "RENVIREL_INSERT_CUSTOMER")
        l_usedate = VB.Format(Now, "MM/dd/yyyy")
        l_sql = "INSERT INTO BPBOWLER (BP_PIDNUM,BP_PLNAME, BP_PFNAME, BP_PADDR1, BP_PADDR2, BP_PCITY, BP_PSTATE, BP_PZCODE,"
        l_sql = l_sql & "BP_PTNUM1, BP_PTNUM2, BP_PNOTE, BP_PINUSE, BP_PMAILLIST, BP_PDATE, "
        l_sql = l_sql & "BP_CAVERG, BP_CROLL, BP_CSTYLE, BP_CSPEED, BP_CGRIPTY, BP_CWEIGHT, BP_CHAND)"
        l_sql = l_sql & " VALUES ("
        l_sql = l_sql & p_id & ","
        l_sql = l_sql & "'" & Replace(p_cust_lastname, "'", "''") & "',"
        l_sql = l_sql & "'" & Replace(p_cust_firstname, "'", "''") & "',"
        l_sql = l_sql & "'" & Replace(p_cust_address, "'", "''") & "',"
        l_sql = l_sql & "'',"
        l_sql = l_sql & "'" & Replace(p_cust_city, "'", "''") & "',"
        l_sql = l_sql & "'" & Replace(p_cust_state, "'", "''") & "',"
        l_sql = l_sql & "'" & Replace(p_cust_zip, "'", "''") & "',"
        l_sql = l_sql & "'" & Replace(p_cust_phone, "'", "''") & "',"
        l_sql = l_sql & "'',"
        l_sql = l_sql & "'',"
        l_sql = l_sql & "'',"
        l_sql = l_sql & "'N',"
        l_sql = l_sql & "'" & l_usedate & "',"
        l_sql = l_sql & "0,"
        l_sql = l_sql & "'Spinner',"
        l_sql = l_sql & "'Straight',"
        l_sql = l_sql & "'Slow',"
        l_sql = l_sql & "'Convent.',"
        l_sql = l_sql & "16,"
        l_sql = l_sql & "'R')"
        l_result = DO_QUERY(l_sql, "RENVIREL")
        ' The link update runs even when the RENVIREL insert failed, so AKMPROSHOP_ID can point to
        ' an id that was never created; the result then reports False.
        l_sql = "UPDATE POS_CUSTOMERS SET AKMPROSHOP_ID=" & p_id & " WHERE CUSTOMER_ID=" & p_customer_id
        l_done = DO_QUERY(l_sql)

        If l_result = True And l_done = True Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Sub ADD_CASH_CUSTOMER()

        Dim l_done As Object
        Dim l_sql As String
        Dim ddt_customers As New DataTable
        Dim l_result As Boolean
        Dim id As Object
        Dim l_akmproshop_id As Object
        Dim i As Object
        Dim l_usedate As Object
        Dim dr_customer As DataRow

        l_sql = "select * from pos_customers where cust_lastname='*CASH' and cust_firstname='*CASH'"
        i = SQL_DATATABLE(ddt_customers, l_sql, usedb)
        ' Only exactly 0 rows triggers the insert; an existing cash customer is left as it is.
        If i = 0 Then
            id = SQL_GET_NEWID("POS_CUSTOMERS", "TABLE_ID", usedb, "SaveOrderCustGetNewId")

            ' NewRow uses the columns returned by SELECT *, so every field set below must exist in
            ' POS_CUSTOMERS; TABLE_ID and CUSTOMER_ID both get the same new id.
            dr_customer = ddt_customers.NewRow
            dr_customer("TABLE_ID") = id
            dr_customer("CUSTOMER_ID") = id
            dr_customer("CUST_LASTNAME") = "*CASH"
            dr_customer("CUST_FIRSTNAME") = "*CASH"
            dr_customer("CUST_ADDRESS") = "*CASH"
            dr_customer("CUST_CITY") = "*CASH"
            dr_customer("CUST_STATE") = ""
            dr_customer("CUST_ZIP") = ""
            dr_customer("CUST_PHONE") = ""
            dr_customer("CUST_EMAIL") = ""
            dr_customer("AFFILIATE_ID") = ""
            dr_customer("AFFILIATE_NAME") = ""
            dr_customer("PAY_TYPE") = ""
            dr_customer("PAY_TYPE2") = ""
            dr_customer("PAY_TYPE_DETAILS") = ""
            dr_customer("EXP_DATE") = ""
            dr_customer("TAX_EXEMPT") = "N"
            dr_customer("TAX_EXEMPT_NO") = ""
            dr_customer("AKMPROSHOP_ID") = -1
            ddt_customers.Rows.Add(dr_customer)

            l_sql = "select * from pos_customers where cust_lastname='*CASH' and cust_firstname='*CASH'"
            If SQL_DATAUPDATE(ddt_customers, l_sql, usedb, "SaveOrder-SaveCustomer") = -1 Then
                LOG_ERROR("Error Saving Customer at Line #:" & l_akmproshop_id)
            End If
        End If


    End Sub

    ''' <summary>
    ''' Copies PosData.MDB from the startup folder to p_backupto as PosData_yyyy-MM-dd.mdb, so a
    ''' second backup on the same day overwrites the first. The file name is fixed here rather than
    ''' taken from the INI path. A success box is shown only on success; COPY_THE_FILE reports
    ''' failures.
    ''' </summary>
    Public Function back_it_up(ByVal p_backupto As String) As Boolean
        Dim l_backupfrom As String
        Dim l_backupto As String
        Dim l_filefrom As String
        Dim l_fileto As String
        Dim l_date As String
        l_backupto = p_backupto
        l_date = Now.ToString("yyyy-MM-dd")
        l_backupfrom = Application.StartupPath
        l_filefrom = "PosData.MDB"
        l_fileto = "PosData_" & l_date & ".mdb"
        back_it_up = COPY_THE_FILE(l_backupfrom, l_backupto, l_filefrom, l_fileto)
        If back_it_up = True Then
            MsgBox("Backup Successful to " & l_backupto & "\" & l_fileto & "!", vbOKOnly, "POS Pro Shop")
        End If
    End Function

    ''' <summary>
    ''' Joins each folder and file name, adding a backslash to non-blank folders, and copies with
    ''' overwrite. "C:\bk" plus "x.mdb" gives "C:\bk\x.mdb". A blank folder leaves the name relative
    ''' to the current directory. Errors are shown and False is returned.
    ''' </summary>
    Public Function COPY_THE_FILE(ByVal p_rootfolder As String, ByVal p_targfolder As String, ByVal p_filename_from As String, ByVal p_filename_to As String) As Boolean

        ' The folder is not trimmed before use, so a folder made only of spaces is joined as is.
        If Len(p_rootfolder.Trim) > 0 Then
            If Mid(p_rootfolder, Len(p_rootfolder), 1) <> "\" Then p_rootfolder = p_rootfolder & "\"
        End If
        If Len(p_targfolder.Trim) > 0 Then
            If Mid(p_targfolder, Len(p_targfolder), 1) <> "\" Then p_targfolder = p_targfolder & "\"
        End If

        Try
            Application.DoEvents()
            System.IO.File.Copy(p_rootfolder & p_filename_from, p_targfolder & p_filename_to, True)
            Return True
        Catch ex As Exception
            MsgBox("error copying file from: " & p_rootfolder & p_filename_from & " to target: " & p_targfolder & p_filename_to _
                   & vbCrLf & ex.Message & vbCrLf & ex.Source)
            COPY_THE_FILE = False
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Like COPY_THE_FILE but with complete source and target paths; it overwrites the target and
    ''' returns False after an error box.
    ''' </summary>
    Public Function COPY_THE_FILE2(ByVal p_filename_from As String, ByVal p_filename_to As String) As Boolean

        Try
            Application.DoEvents()
            System.IO.File.Copy(p_filename_from, p_filename_to, True)
            Return True
        Catch ex As Exception
            MsgBox("error copying file from: " & p_filename_from & " to target: " & p_filename_to _
                   & vbCrLf & ex.Message & vbCrLf & ex.Source)
            COPY_THE_FILE2 = False
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Adds missing columns to existing databases. ADD_FIELD returns False only when it has just
    ''' created the column, and only then are the new column's NULLs filled with 'N' or 0. Columns
    ''' that already existed, or whose ALTER failed, are left alone.
    ''' </summary>
    Sub UPDATEDB()

        'new field cust_discount 2.60
        If ADD_FIELD(mdbconn, "POS_CUSTOMERS", "CUST_DISCOUNT", "Text (1)") = False Then
            DO_QUERY("UPDATE POS_CUSTOMERS SET CUST_DISCOUNT='N' WHERE CUST_DISCOUNT IS NULL")
        End If
        'new field cust_discount 2.60
        If ADD_FIELD(mdbconn, "POS_ORDERS", "CUST_DISCOUNT", "Text (1)") = False Then
            DO_QUERY("UPDATE POS_ORDERS SET CUST_DISCOUNT='N' WHERE CUST_DISCOUNT IS NULL")
        End If
        'new field disc_rate 2.60
        If ADD_FIELD(mdbconn, "POS_ORDERS_DETAIL", "DISC_RATE", "Currency") = False Then
            DO_QUERY("UPDATE POS_ORDERS_DETAIL SET DISC_RATE=0 WHERE DISC_RATE IS NULL")
        End If
        'new field disc_rate 2.60
        If ADD_FIELD(mdbconn, "POS_PRODUCTS", "DiscRate", "Currency") = False Then
            DO_QUERY("UPDATE POS_PRODUCTS SET DiscRate=0 WHERE DiscRate IS NULL")
        End If

    End Sub

    ''' <summary>
    ''' Reports whether a column exists, adding it if not. Returns True when the column is already
    ''' there (name compared case-insensitively), False after a successful ALTER TABLE, and True
    ''' when the ALTER fails after showing the exception. An error while loading the table is not
    ''' caught here and passes to the caller.
    ''' </summary>
    Function ADD_FIELD(ByVal p_cnx As String, ByVal p_tablename As String, ByVal p_fieldname As String, ByVal p_type As String) As Boolean

        Dim da As OleDbDataAdapter
        Dim r As DataRow
        Dim dt_add As New DataTable
        Dim i As Integer
        Dim l_found As Boolean
        Dim s_check As String
        Dim s As String

        s_check = "SELECT * FROM " & p_tablename & " WHERE True=False"
        da = New OleDbDataAdapter("", "")

        dt_add.Columns.Clear()
        dt_add.Clear()
        da.SelectCommand.Connection.ConnectionString = p_cnx
        ' The whole table is filled only to read its column names.
        da.SelectCommand.CommandText = "SELECT * FROM " & p_tablename
        da.Fill(dt_add)

        l_found = False
        For i = 0 To dt_add.Columns.Count - 1
            If dt_add.Columns(i).ColumnName.ToUpper = p_fieldname.ToUpper Then
                l_found = True
                Exit For
            End If
        Next

        ' A column already present skips the ALTER, and True tells UPDATEDB not to backfill.
        If l_found = True Then
            Return True
        End If

        Dim l_sql As String
        Try
            Dim MyConnection As System.Data.OleDb.OleDbConnection
            Dim MyCommand As System.Data.OleDb.OleDbCommand


            MyConnection = New System.Data.OleDb.OleDbConnection(p_cnx)
            MyConnection.Open()
            ' p_type is Jet DDL text such as "Text (1)" or "Currency", placed directly into the
            ' statement.
            l_sql = "ALTER TABLE " & p_tablename & " ADD COLUMN " & p_fieldname & " " & p_type
            MyCommand = New System.Data.OleDb.OleDbCommand(l_sql, MyConnection)
            MyCommand.ExecuteNonQuery()
            MyConnection.Close()
            ' False here means "just added", which is the signal UPDATEDB uses to fill defaults.
            ADD_FIELD = False
        Catch ex As System.Exception
            System.Windows.Forms.MessageBox.Show(ex.ToString)
            GoTo get_out
        End Try

        Exit Function
get_out:
        ADD_FIELD = True

    End Function


    ''' <summary>
    ''' Read-only DataGrid column that draws its cell text wrapped over several lines, breaking at
    ''' spaces to fit the column width; overriding Edit with an empty body keeps cells from entering
    ''' edit mode.
    ''' </summary>
    Public Class DataGridTextBoxColumnWrap
        Inherits DataGridTextBoxColumn

        Private therowheight As Long = 1

        ''' <summary>
        ''' Paints the background, gets a line height from a sample of letters and digits, wraps the
        ''' text with GetArrayList, and draws each piece one line height lower than the one before,
        ''' starting at the cell's top-left.
        ''' </summary>
        Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As System.Drawing.Brush, ByVal foreBrush As System.Drawing.Brush, ByVal alignToRight As Boolean)

            g.FillRectangle(backBrush, bounds)

            Dim l_font As Font = Me.DataGridTableStyle.DataGrid.Font

            Dim columnWidth As Integer = bounds.Width
            ' Measuring one fixed sample gives every line the same height, whatever characters the
            ' cell holds.
            Dim oneHeight As Single = g.MeasureString("ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz1234567890", l_font).Height
            Dim stringValue As String = Me.GetText(source, rowNum)
            Dim l_list As ArrayList = Me.GetArrayList(g, stringValue, l_font, columnWidth)
            Dim i As Integer
            For i = 0 To l_list.Count - 1
                Dim item As String = CType(l_list(i), String)
                ' Line i is drawn at bounds.Y + i × line height; lines that do not fit in the
                ' cell's height are still drawn past its bottom edge.
                Dim rowHeight As Single = bounds.Y + (i * oneHeight)
                g.DrawString("x: " & item, l_font, foreBrush, bounds.X, rowHeight)
            Next i

        End Sub

        ''' <summary>
        ''' NullText "" makes DBNull cells show as blank, and GetText returns it for them.
        ''' </summary>
        Public Sub New()
            MyBase.new()
            Me.NullText = ""
            Me.ReadOnly = True
        End Sub

        ''' <summary>
        ''' The empty override means no edit box is ever shown for this column.
        ''' </summary>
        Protected Overrides Sub Edit(ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal bounds As System.Drawing.Rectangle, ByVal isReadOnly As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        End Sub

        ''' <summary>
        ''' Returns NullText for DBNull and otherwise converts the cell value to String with CType.
        ''' </summary>
        Public Function GetText(ByVal source As CurrencyManager, ByVal rowNum As Integer) As String
            Dim o As Object = Me.GetColumnValueAtRow(source, rowNum)
            If o Is DBNull.Value Then Return Me.NullText
            Return CType(o, String)
        End Function

        ''' <summary>
        ''' Greedy wrapping: characters are added to the current line while its measured width fits
        ''' columnWidth. On overflow, the line breaks after its last space, or mid-word if it has
        ''' none, and the rest of the text is wrapped again until nothing is left. Lines broken at a
        ''' space keep that space at their end. Empty text returns an empty list.
        ''' </summary>
        Public Function GetArrayList(ByVal g As Graphics, ByVal stringValue As String, ByVal stringFont As Font, ByVal columnWidth As Integer) As ArrayList
            Dim arr As New ArrayList()
            Dim i As Integer
            Dim lastspace As Integer

            therowheight = 1
            ' Each pass of the Do loop produces one line and shortens stringValue, until it
            ' becomes "".
            Do Until stringValue = ""
                Dim newstring As String
                Dim j As Integer
                For j = 0 To stringValue.Length - 1
                    Dim substring As String = stringValue.Substring(j, 1)
                    Dim l_size As SizeF = g.MeasureString(newstring & substring, stringFont)
                    ' The last character reached while still fitting ends the text, so the final
                    ' line is added here.
                    If l_size.Width <= columnWidth Then
                        newstring += substring
                        If j = stringValue.Length - 1 Then
                            arr.Add(newstring)
                            newstring = ""
                            stringValue = ""
                            Exit For
                        End If
                    Else
                        ' j becomes the index just after the space, so the next pass starts with
                        ' the first character after it.
                        lastspace = newstring.LastIndexOf(" ")
                        If lastspace >= 0 Then
                            therowheight += 1
                            j = lastspace + 1
                            newstring = newstring.Substring(0, lastspace + 1)
                            arr.Add(newstring)
                            newstring = ""
                            stringValue = stringValue.Substring(j)
                            Exit For
                        Else
                            therowheight += 1
                            arr.Add(newstring)
                            newstring = ""
                            stringValue = stringValue.Substring(j)
                            Exit For
                        End If
                    End If
                Next j
            Loop
            Debug.WriteLine(therowheight)
            Return arr
        End Function

    End Class

End Module
