Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Partial Public Class frmMAIN
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' Startup order matters: the connection string is built from the INI before any query runs.
    ''' The user is logged in before the tables are probed. Company info is loaded before the header
    ''' is adjusted a second time and before the lookups and a new order are loaded.
    ''' </summary>
    Private Sub frmMAIN_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        lblcopyright.Text = "POS Pro Shop (c) " & CStr(Year(Now)) & " Example Software Inc."
        ' This only ever sets demoversion to True, so a True value set earlier is never cleared
        ' here.
        If demoversion_key <> "QWERTY" Then demoversion = True

        beginform = False

        txtUPC_SCAN.Items.Clear()
        txtUPC_SCAN.Items.Add("PRODUCT")
        txtUPC_SCAN.Items.Add("SERVICE")
        txtUPC_SCAN.Items.Add("MISC")
        txtUPC_SCAN.Items.Add("CREDIT")
        txtUPC_SCAN.Items.Add("DEPOSIT") 'only in deposit screen
        txtUPC_SCAN.Items.Add("GIFTCARD")

        Call ADJUST_SCREEN_HEADER()

        cash_affiliate_index = 0

        ' A Left of minus the width minus 40 puts the button's right edge 40 pixels left of the
        ' form's edge. For example, width 80 gives Left -120, which places it out of view.
        cmdALI.Left = -cmdALI.Width - 40
        cmdALIGC.Left = -cmdALIGC.Width - 100

        Call SETUP_DATAGRID()
        Call SETUP_DATAGRID()
        Call SETUP_POS_FIELDS(Me)
        ' Lets pending window messages run before the INI reads and modal dialogs that follow.
        System.Windows.Forms.Application.DoEvents()

        usedb = "ACCESS"

        ' The value falls back to "N" when the AUTOPRINT key is missing.
        autoprint = INIRead(g_inifile, "CONFIG", "AUTOPRINT", "N")

        mdbconn = INIRead(g_inifile, "ACCESS", "FILENAME")
        ' In demo mode the configured file name is replaced by a fixed one.
        If demoversion = True Then mdbconn = "PosData.MDB"

        g_akmproshop_db = INIRead(g_inifile, "ACCESS", "AKMPROSHOPDB", "")

        ' mdbconn first holds only the file name and is then overwritten with the full connection
        ' string that wraps it.
        mdbconn = "Provider=Microsoft.Jet.OLEDB.4.0;Data source=" & mdbconn & ";Jet OLEDB:Database Password=" & INIRead(g_inifile, "ACCESS", "PASSWORD") & ";"

        If demoversion = True Then
            g_caption = "POS Pro Shop for Windows (Demo) "
            Dim odlg As New frmDemo
            odlg.ShowDialog()
            ' Clearing this makes the second database probe below skip in demo mode.
            g_akmproshop_db = ""
        End If

        Call LOG_IN_OUT_USER()

        'need to test connection here and prompt for dbsetup if the tables are not installed
        Dim dt As New DataTable
        ' The query only checks that pos_users can be read, and a result of -1 is taken as
        ' failure. After the setup dialog, End stops the program, so none of the loading below
        ' runs.
        If SQL_DATATABLE(dt, "SELECT table_id from pos_users", usedb, "") = -1 Then
            Dim odlg As New frmDBSETUP
            odlg.ShowDialog()
            MsgBox("POS Pro Shop will now quit, assuming the database connection is setup correctly, you should automatically go to a login screen!", MsgBoxStyle.OKOnly, "")
            Me.Close()
            End
        End If
        ' The WHERE clause BP_PIDNUM=-1 normally matches nothing, so a count of 0 passes and only
        ' -1 counts as failure. dt is reused here, and "RENVIREL" is the database selector passed
        ' to SQL_DATATABLE.
        If g_akmproshop_db.Trim <> "" Then
            If SQL_DATATABLE(dt, "SELECT BP_PIDNUM FROM BPBOWLER WHERE BP_PIDNUM=-1", "RENVIREL", "") = -1 Then
                Dim odlg As New frmDBSETUP
                odlg.ShowDialog()
                End
            End If
        End If

        Call LOAD_MAIN_COMPANY_INFO()

        Call ADJUST_SCREEN_HEADER()

        LOAD_PAYTYPES()
        LOAD_SOURCES(txtSource_Name, dtSources, -1)

        LOAD_STORES(txtSTORE_NAME, dtStores, -1)

        LOAD_USERS(g_userid)
        ' NEW_ORDER runs last, after the pay types, sources, stores and user have been loaded.
        NEW_ORDER(-1)

        ' When demoversion is True, g_caption was set above; otherwise it keeps whatever value it
        ' already had.
        Me.Text = g_caption & " - " & g_main_company_name & " / " & g_main_company_owner
    End Sub

    ''' <summary>
    ''' Builds one table style with columns UPC_SCAN, DESCRIPTION, PRICE, QTY, DISC_RATE when
    ''' chkCUST_DISCOUNT is checked, then TOTAL_PRICE and REMOVE, so its result depends on the
    ''' checkbox at call time.
    ''' </summary>
    Private Sub SETUP_DATAGRID()

        Dim TableStyle As System.Windows.Forms.DataGridTableStyle
        ' intX reaches at most 6, so only the first seven slots are used.
        Dim Tb(30) As DataGridColoredTextBoxColumn
        Dim Tb2(30) As DataGridTextBox
        Dim intX As Integer

        TableStyle = New System.Windows.Forms.DataGridTableStyle()
        With TableStyle
            .MappingName = ""
            .RowHeadersVisible = True
            .RowHeaderWidth = 20 'now set to 20 (back) because it makes edit screen not shift down
            .AllowSorting = False 'disabled sorting while in iventory screens (set back to false)
            .ReadOnly = True
            .SelectionBackColor = Color.Yellow
            .SelectionForeColor = Color.Black
        End With

        intX = 0

        Tb(intX) = New DataGridColoredTextBoxColumn
        Tb(intX).highlightcolumn = 0
        With Tb(intX)
            .MappingName = "UPC_SCAN"
            .HeaderText = "UPC Scan"
            .Width = 115
        End With
        TableStyle.GridColumnStyles.Add(Tb(intX))

        ' With the 55-wide discount column, Description shrinks from 575 to 520, so 520 + 55 = 575
        ' and the total grid width stays the same either way.
        If chkCUST_DISCOUNT.Checked = True Then
            intX = intX + 1
            Tb(intX) = New DataGridColoredTextBoxColumn
            Tb(intX).highlightcolumn = 0
            With Tb(intX)
                .MappingName = "DESCRIPTION"
                .HeaderText = "Description"
                .Width = 520
                .Alignment = HorizontalAlignment.Left
            End With
            TableStyle.GridColumnStyles.Add(Tb(intX))
        Else
            intX = intX + 1
            Tb(intX) = New DataGridColoredTextBoxColumn
            Tb(intX).highlightcolumn = 0
            With Tb(intX)
                .MappingName = "DESCRIPTION"
                .HeaderText = "Description"
                .Width = 575
                .Alignment = HorizontalAlignment.Left
            End With
            TableStyle.GridColumnStyles.Add(Tb(intX))
        End If

        intX = intX + 1
        Tb(intX) = New DataGridColoredTextBoxColumn
        Tb(intX).highlightcolumn = 0
        With Tb(intX)
            .MappingName = "PRICE"
            ' Always shows two decimals and at least one integer digit, so 5 shows as 5.00 and 0.5
            ' as 0.50.
            .Format = "######0.00"
            .HeaderText = "Price " & vbTab
            .Width = 90
            .Alignment = HorizontalAlignment.Right
        End With
        TableStyle.GridColumnStyles.Add(Tb(intX))

        intX = intX + 1
        Tb(intX) = New DataGridColoredTextBoxColumn
        Tb(intX).highlightcolumn = 0
        With Tb(intX)
            .MappingName = "QTY"
            .HeaderText = "Qty"
            .Width = 40
            .Alignment = HorizontalAlignment.Center
        End With
        TableStyle.GridColumnStyles.Add(Tb(intX))

        If chkCUST_DISCOUNT.Checked = True Then
            intX = intX + 1
            Tb(intX) = New DataGridColoredTextBoxColumn
            Tb(intX).highlightcolumn = 0
            With Tb(intX)
                .MappingName = "DISC_RATE"
                .HeaderText = "Disc %" & vbTab
                .Width = 55
                .Alignment = HorizontalAlignment.Center
            End With
            TableStyle.GridColumnStyles.Add(Tb(intX))
        End If

        intX = intX + 1
        Tb(intX) = New DataGridColoredTextBoxColumn
        Tb(intX).highlightcolumn = -1 'this is the only column that is editable
        With Tb(intX)
            .MappingName = "TOTAL_PRICE"
            .Format = "######0.00"
            .HeaderText = "Total " & vbTab
            .Width = 110
            .Alignment = HorizontalAlignment.Right
        End With
        TableStyle.GridColumnStyles.Add(Tb(intX))

        intX = intX + 1
        Tb(intX) = New DataGridColoredTextBoxColumn
        Tb(intX).highlightcolumn = 0
        With Tb(intX)
            .MappingName = "REMOVE"
            .HeaderText = "Remove"
            .Width = 75
            .Alignment = HorizontalAlignment.Center
        End With
        TableStyle.GridColumnStyles.Add(Tb(intX))

        DataGrid1.RowHeaderWidth = 20
        ' Clearing first means repeated calls replace the style rather than stacking styles.
        DataGrid1.TableStyles.Clear()
        DataGrid1.TableStyles.Add(TableStyle)

    End Sub

    ''' <summary>
    ''' Every setting is reset to its default first, so with no settings row the globals keep those
    ''' defaults. Any exception is caught and ignored, which leaves values assigned before it in
    ''' place.
    ''' </summary>
    Private Sub LOAD_POSSETTINGS()
        Dim dr As DataRow
        Dim dt As New DataTable
        Dim strSQL As String
        Dim o

        Try

            ltaxrate = 0
            g_eventcode = "POS"
            g_legalese = ""
            g_legalese_category = ""
            g_delivery_fee = 0
            g_delivery_category = ""
            g_trip_fee = 0
            g_service_fee = 0
            g_tax_exempt_services = False
            g_tax_exempt_misc = False


            ' A count above zero means at least one row; only the first row is used.
            If SQL_DATATABLE(dt, "SELECT * FROM POS_SETTINGS", usedb, "") > 0 Then
                dr = dt.Rows(0)
                If Not IsDBNull(dr("TAXRATE")) Then ltaxrate = dr("TAXRATE")
                g_taxrate = ltaxrate
                g_eventcode = FN(dr("EVENTCODE"))
                g_legalese = FN(dr("SALE_LEGAL_MEMO"))
                g_legalese_category = FN(dr("SALE_LEGAL_CATEGORY"))
                If Not IsDBNull(dr("DELIVERY_FEE")) Then g_delivery_fee = dr("DELIVERY_FEE")
                g_delivery_category = FN(dr("DELIVERY_CATEGORY"))
                If Not IsDBNull(dr("TRIP_FEE")) Then g_trip_fee = dr("TRIP_FEE")
                If Not IsDBNull(dr("SERVICE_FEE")) Then g_service_fee = dr("SERVICE_FEE")
                ' SETTINGS is a flag string: "S" anywhere marks services tax-exempt and "M" marks
                ' misc, so "SM" sets both and an empty value sets neither.
                o = FN(dr("SETTINGS"))
                g_tax_exempt_services = False
                g_tax_exempt_misc = False
                If InStr(o, "S") > 0 Then g_tax_exempt_services = True
                If InStr(o, "M") > 0 Then g_tax_exempt_misc = True
            End If
            g_delivery_category = Trim(g_delivery_category)
            ' A non-empty category is made to end with a comma, so "BOOTS" becomes "BOOTS,", while
            ' an empty value is left as is.
            If g_delivery_category <> "" AndAlso Mid(g_delivery_category, Len(g_delivery_category), 1) <> "," Then
                g_delivery_category += ","
            End If
            ' All spaces are removed, so "P O S" becomes "POS", and a blank result falls back to
            ' "POS".
            g_eventcode = Replace(g_eventcode, " ", "")
            If g_eventcode = "" Then g_eventcode = "POS"
            strSQL = "select distinct(category) from pos_products order by category"
            SQL_DATATABLE(dtCategory, strSQL, usedb, "")

        Catch ex As Exception

        End Try

    End Sub

    Private Sub mnuQUIT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuQUIT.Click

        ' The save prompt needs changes, a logged-on user and an enabled save button, and its
        ' default button is No.
        If g_changed = True And g_loggedon = True Then
            If cmdSAVE_ORDER.Enabled = True AndAlso MsgBox("Changes were made, would you like to save these changes to this sale order?", _
                                                           MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Save Changes") = MsgBoxResult.Yes Then
                ' If saving fails, the handler returns to the form without archiving or ending the
                ' program.
                If Not SAVE_ORDER() Then
                    Exit Sub
                End If
            End If
        End If

        ' ARCHIVE_DATA runs on every quit that gets this far, before End stops the application at
        ' once.
        Call ARCHIVE_DATA("")
        End

    End Sub


    Private Sub cmdSAVE_ORDER_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSAVE_ORDER.Click

        ' The Boolean from SAVE_ORDER is ignored here, unlike on quit.
        Call SAVE_ORDER()

    End Sub

End Class
