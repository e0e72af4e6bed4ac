Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.IO

''' <summary>
''' Shows inventory rows from POS_PRODUCTS in a read-only grid and returns the clerk's choice
''' through shared globals: g_option ("OK", "CANCEL" or "MANUAL_SERVICE"), g_upcscan (the row's
''' INVCTL value) and g_qty. The caller sets the hidden labels lblptype, LBLSHOW and lblPOPUPSERVICE
''' before the form loads. Load fills the manufacturer, category and quantity lists, and every
''' filter change calls LOAD_PRODUCTS, which rebuilds the query, the grid columns and dt. Selection
''' by button, double-click, cell click or Enter reads INVCTL from the current grid row and closes
''' the form. Typing a letter narrows the list to titles starting with it.
''' </summary>
Public Class frmSELITEM
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Rows currently bound to the grid; LOAD_PRODUCTS refills it and every selection path reads
    ''' INVCTL from it by the grid's current row index.
    ''' </summary>
    Dim dt As New DataTable
    Dim dtmanuf As New DataTable
    Dim dtcategory As New DataTable
    ''' <summary>
    ''' Set on each mouse press by DataGrid1_MouseDown so that a double-click on a column header
    ''' does not count as picking an item.
    ''' </summary>
    Dim colheadclick As Boolean
    Private Sub cmdCLOSE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCLOSE.Click
        g_option = "CANCEL"
        Me.Close()

    End Sub

    ''' <summary>
    ''' The selection combos raise SelectedIndexChanged when their index is set here, so
    ''' LOAD_PRODUCTS can run several times during load before its explicit final call.
    ''' </summary>
    Private Sub frmSELITEM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If lblptype.Text = "PRODUCT" Then Me.Text = "Select Product from Inventory" : cmdSELITEM.Text = "Select Product"
        If lblptype.Text = "PARTS" Then Me.Text = "Select Part from Inventory" : cmdSELITEM.Text = "Select Part"
        ' Any key value other than the one compared here turns on demo mode, which limits the list
        ' to ten rows and blocks export.
        If demoversion_key <> "QWERTY" Then demoversion = True
        g_qty = 1
        txtqty.Items.Clear()
        Dim Q As Object
        ' Quantity choices run from 1 to 100; setting SelectedIndex to 0 fires
        ' txtqty_SelectedIndexChanged, which sets g_qty to 1 again.
        For Q = 1 To 100
            txtqty.Items.Add(Q)
        Next
        txtqty.SelectedIndex = 0
        Dim strsql As Object

        ' Single quotes in the product type are doubled so the value stays inside its SQL string
        ' literal; the same escaping is used for every filter value in LOAD_PRODUCTS.
        strsql = "SELECT DISTINCT(Author) as dman from POS_PRODUCTS WHERE ptype='" & Replace(lblptype.Text, "'", "''") & "' and Author is not null and Author <> '' order by Author"
        LOAD_COMBOBOX(dtmanuf, CStr(strsql), "dman", cboManuf, "<All>", False)
        strsql = "SELECT DISTINCT(Category) as dcat from POS_PRODUCTS WHERE ptype='" & Replace(lblptype.Text, "'", "''") & "' and Category is not null and Category <> '' order by category"
        LOAD_COMBOBOX(dtcategory, CStr(strsql), "dcat", cboCategory, "<All>", False)

        ' For a service popup the category box is set by text, so the "SERVICE" entry is chosen
        ' only if that category exists for this product type.
        If lblPOPUPSERVICE.Text = "Y" Then
            cboCategory.Text = "SERVICE"
        Else
            cboCategory.SelectedIndex = 0
        End If
        cboManuf.SelectedIndex = 0
        LOAD_PRODUCTS()

    End Sub

    ''' <summary>
    ''' Results are reset to cancel and an empty UPC at the start of each reload, so closing without
    ''' a successful pick always reports "CANCEL".
    ''' </summary>
    Private Sub LOAD_PRODUCTS()
        DataGrid1.Focus()
        g_option = "CANCEL"
        g_upcscan = ""
        Dim likestarts_with As Boolean = False
        ' A leading "?" is dropped. A leading "*" switches to a contains match: "*BAT" becomes
        ' "%BAT" and then TITLE LIKE '%BAT%'. A plain "B" gives TITLE LIKE 'B%'.
        If Mid(lblLIKE.Text, 1, 1) = "?" Then lblLIKE.Text = Mid(lblLIKE.Text, 2, Len(lblLIKE.Text))
        If Mid(lblLIKE.Text, 1, 1) = "*" Then likestarts_with = True : lblLIKE.Text = Mid(lblLIKE.Text, 2, Len(lblLIKE.Text))
        g_customer_id = -1
        Dim wra, i As Object, strsql As String
        If demoversion Then
            ' The constant 0.01 column only gives the table a DISC_PRICE column, which the loop
            ' below overwrites for every row.
            strsql = "SELECT TOP 10 *,0.01 as DISC_PRICE FROM POS_PRODUCTS WHERE (IsDeleted IS NULL or IsDeleted<>'Y')"
        Else
            strsql = "SELECT *,0.01 as DISC_PRICE FROM POS_PRODUCTS WHERE (IsDeleted IS NULL or IsDeleted<>'Y')"
        End If

        ' The product view also lists gift cards; the parts view lists parts only.
        If lblptype.Text = "PRODUCT" Then strsql = strsql & " and (ptype='PRODUCT' or ptype='GIFTCARD') "
        If lblptype.Text = "PARTS" Then strsql = strsql & " and ptype='PARTS' "


        ' Index 0 of each combo means no filter; only a later entry adds a condition on AUTHOR or
        ' CATEGORY.
        If cboManuf.SelectedIndex > 0 Then strsql = strsql & " AND AUTHOR = '" & Replace(cboManuf.Text, "'", "''") & "' "
        If cboCategory.SelectedIndex > 0 Then strsql = strsql & " AND CATEGORY = '" & Replace(cboCategory.Text, "'", "''") & "' "
        If Trim(lblLIKE.Text) <> "" Then
            If likestarts_with Then lblLIKE.Text = "%" & lblLIKE.Text
            strsql = strsql & " AND TITLE LIKE '" & Replace(lblLIKE.Text, "'", "''") & "%'"
        End If
        strsql = strsql & " ORDER BY TITLE,AUTHOR"
        ' Unbound while it refills, or Mono's grid loses its current row for good.
        DataGrid1.DataSource = Nothing
        SQL_DATATABLE(dt, strsql, usedb, "")

        ' DiscRate is stored as a whole percent and changed here to a fraction, with null treated
        ' as 0. For example, Price 20.00 with DiscRate 15 gives 0.15 and a Disc_Price of 17.00.
        ' The "#0.##%" grid format then shows the rate as 15%.
        For Each wra In dt.Rows
            If IsDBNull(wra("DiscRate")) Then wra("DiscRate") = 0
            wra("DiscRate") = wra("DiscRate") / 100
            wra("Disc_Price") = FCURR(wra("Price")) * (1 - wra("DiscRate"))

        Next

        ' The product name column narrows from 265 to 200 pixels when the inventory view adds the
        ' cost column.
        i = 265
        If LBLSHOW.Text = "INVENTORY" Then
            i = 200
        End If
        Dim ts1 As New DataGridTableStyle
        Dim Col2 As DataGridTextBoxColumn
        Dim tb2 As DataGridTextBox

        Dim col3 As DataGridTextBoxColumn
        Dim tb3 As DataGridTextBox
        Dim amtcol As DataGridTextBoxColumn
        Dim amttb As DataGridTextBox
        Dim datecol As DataGridTextBoxColumn
        Dim datetb As DataGridTextBox
        Dim priceCol As DataGridTextBoxColumn
        Dim pricetb As DataGridTextBox
        Dim PRICE_DISC_Col As DataGridTextBoxColumn
        Dim PRICE_DISC_tb As DataGridTextBox
        Dim DISC_Col As DataGridTextBoxColumn
        Dim DISC_tb As DataGridTextBox

        Dim UPC_Col As DataGridTextBoxColumn
        Dim UPC_tb As DataGridTextBox

        Dim INVCOST_Col As DataGridTextBoxColumn
        Dim INVCOSTtb As DataGridTextBox


        With ts1
            .MappingName = ""    ' Set to the name of the table in DatasetGrid1.DataSource or leave blank, not Nothing.
            .RowHeadersVisible = True
            .RowHeaderWidth = 20
        End With

        amtcol = New DataGridTextBoxColumn
        With amtcol
            .MappingName = "TITLE"
            .HeaderText = "Product Name"
            .Width = CInt(i)
        End With
        amttb = CType(amtcol.TextBox, DataGridTextBox)
        ' Each column's cell text box sends a click to datagrid_mydoubleclick, so clicking inside
        ' any cell picks that row and closes the form.
        AddHandler amttb.Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(amtcol)

        datecol = New DataGridTextBoxColumn
        With datecol
            .MappingName = "AUTHOR"
            .HeaderText = "Manufacturer"
            .Width = 100
        End With
        datetb = CType(datecol.TextBox, DataGridTextBox)
        AddHandler datetb.Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(datecol)

        col3 = New DataGridTextBoxColumn
        With col3
            .MappingName = "CATEGORY"
            .HeaderText = "Category"
            .Width = 100
        End With
        tb3 = CType(col3.TextBox, DataGridTextBox)
        AddHandler tb3.Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(col3)

        UPC_Col = New DataGridTextBoxColumn
        With UPC_Col
            .MappingName = "InvCtl"
            .HeaderText = "UPC Scan"
            .Width = 75
        End With
        UPC_tb = CType(UPC_Col.TextBox, DataGridTextBox)
        AddHandler UPC_tb.Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(UPC_Col)

        ' The cost column appears only when the caller sets LBLSHOW to "INVENTORY".
        If LBLSHOW.Text = "INVENTORY" Then
            INVCOST_Col = New DataGridTextBoxColumn
            With INVCOST_Col
                .MappingName = "COST"
                .HeaderText = "Cost " & vbTab
                .Width = 55
                .Alignment = HorizontalAlignment.Right
                .Format = "$####0.00"
            End With
            INVCOSTtb = CType(INVCOST_Col.TextBox, DataGridTextBox)
            AddHandler INVCOSTtb.Click, AddressOf datagrid_mydoubleclick
            ts1.GridColumnStyles.Add(INVCOST_Col)
        End If

        Col2 = New DataGridTextBoxColumn
        With Col2
            .MappingName = "RETAIL"
            .HeaderText = "Retail Price " & vbTab
            .Width = 75
            .Alignment = HorizontalAlignment.Right
            .Format = "$####0.00"
        End With
        tb2 = CType(Col2.TextBox, DataGridTextBox)
        AddHandler tb2.Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(Col2)

        priceCol = New DataGridTextBoxColumn
        With priceCol
            .MappingName = "PRICE"
            .HeaderText = "Our Price " & vbTab
            .Width = 75
            .Format = "$####0.00"
            .Alignment = HorizontalAlignment.Right
        End With
        pricetb = CType(priceCol.TextBox, DataGridTextBox)
        AddHandler pricetb.Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(priceCol)

        DISC_Col = New DataGridTextBoxColumn
        With DISC_Col
            .MappingName = "DISCRATE"
            .HeaderText = "Disc Rate " & vbTab
            .Width = 55
            .Format = "#0.##%"
            .NullText = "0"
            .Alignment = HorizontalAlignment.Right
        End With
        DISC_tb = CType(DISC_Col.TextBox, DataGridTextBox)
        AddHandler DISC_tb.Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(DISC_Col)

        PRICE_DISC_Col = New DataGridTextBoxColumn
        With PRICE_DISC_Col
            .MappingName = "DISC_PRICE"
            .HeaderText = "Disc Price " & vbTab
            .Width = 75
            .Format = "$####0.00"
            .Alignment = HorizontalAlignment.Right
        End With
        PRICE_DISC_tb = CType(PRICE_DISC_Col.TextBox, DataGridTextBox)
        AddHandler PRICE_DISC_tb.Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(PRICE_DISC_Col)

        'dataGrid1 is the name of the Datagrid

        DataGrid1.TableStyles.Clear()
        ' The table style is replaced on every reload; it must be in place before dt is bound so
        ' that only these columns appear.
        DataGrid1.TableStyles.Add(ts1)

        ' With AllowNew off, Mono's read-only grid does not start an edit on a list with no rows.
        dt.DefaultView.AllowNew = False
        DataGrid1.DataSource = dt
        DataGrid1.Refresh()

    End Sub

    Private Sub optSEARCHTITLE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmSELITEM_Load(sender, e)
    End Sub

    Private Sub optSEARCHAUTHOR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmSELITEM_Load(sender, e)
    End Sub


    ''' <summary>
    ''' Does nothing when the last mouse press landed on a column header; otherwise it acts like the
    ''' Select button.
    ''' </summary>
    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick
        If colheadclick = True Then
        Else
            cmdSELITEM_Click(sender, e)
        End If

    End Sub
    ''' <summary>
    ''' Reads the current row through dt's DefaultView. Any error, such as an empty list with no
    ''' current row, closes the form with g_option still "CANCEL".
    ''' </summary>
    Private Sub cmdSELITEM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSELITEM.Click
        Try

            Dim myView As DataView

            myView = dt.DefaultView

            ' A null INVCTL still counts as a pick, but with an empty UPC.
            If Not IsDBNull(myView(DataGrid1.CurrentRowIndex)("INVCTL")) Then

                g_upcscan = myView(DataGrid1.CurrentRowIndex)("INVCTL")
            Else
                g_upcscan = ""
            End If

            g_option = "OK"
            Me.Close()

        Catch ex As Exception
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same row lookup and result codes as cmdSELITEM_Click, and also skips header clicks.
    ''' </summary>
    Private Sub datagrid_mydoubleclick(ByVal sender As Object, ByVal e As System.EventArgs)
        If colheadclick = True Then
        Else
            Try

                Dim myView As DataView

                myView = dt.DefaultView

                If Not IsDBNull(myView(DataGrid1.CurrentRowIndex)("INVCTL")) Then

                    g_upcscan = myView(DataGrid1.CurrentRowIndex)("INVCTL")
                Else
                    g_upcscan = ""
                End If

                g_option = "OK"
                Me.Close()

            Catch ex As Exception
                Me.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs before the focused control sees the key, so these keys never reach the combos. It tests
    ''' the key code from the message's WParam rather than keyData.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Dim KeyCode As Long = msg.WParam.ToInt32()
        ' Key codes 65 to 90 are the letters A to Z. Each press replaces the filter with that one
        ' letter and reloads, so letters do not build up into a longer search.
        If KeyCode >= 65 And KeyCode <= 90 Then
            lblLIKE.Text = Chr(CInt(KeyCode))
            LOAD_PRODUCTS()
            Return True
        End If
        If KeyCode = 27 Then
            g_option = "CANCEL"
            Me.Close()
            Return True
        End If

        ' Space or Backspace clears the letter filter and reloads the full list.
        If KeyCode = 32 Or KeyCode = 8 Then
            lblLIKE.Text = ""
            LOAD_PRODUCTS()
            Return True
        End If
        If KeyCode = 13 Then
            Try

                Dim myDataTable As DataTable

                myDataTable = DataGrid1.DataSource
                myDataTable = DataGrid1.DataSource


                ' Enter reads dt's rows directly by index, which matches the grid order because
                ' sorting is switched off on the grid.
                If IsDBNull(myDataTable.Rows(DataGrid1.CurrentRowIndex)("INVCTL")) Then
                    g_upcscan = ""
                Else
                    g_upcscan = myDataTable.Rows(DataGrid1.CurrentRowIndex)("INVCTL")
                End If
                g_option = "OK"

                Me.Close()
            Catch ex As Exception
                Me.Close()
            End Try

            Return True

        End If
        ' On no rows Mono's grid throws on the keys that move its cell, Left or End among them.
        Return MyBase.ProcessCmdKey(msg, keyData) OrElse (DataGrid1.ContainsFocus AndAlso dt.DefaultView.Count = 0)

    End Function

    Private Sub cboManuf_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboManuf.SelectedIndexChanged
        LOAD_PRODUCTS()
    End Sub

    Private Sub cboCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCategory.SelectedIndexChanged
        LOAD_PRODUCTS()
    End Sub

    ''' <summary>
    ''' A hit test on each press records whether it landed on a column header; the double-click
    ''' handlers check this flag.
    ''' </summary>
    Private Sub DataGrid1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseDown
        Dim hti As DataGrid.HitTestInfo = DataGrid1.HitTest(e.X, e.Y)
        colheadclick = False
        If hti.Type = DataGrid.HitTestType.ColumnHeader Then
            colheadclick = True
        End If
    End Sub

    Private Sub txtqty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqty.SelectedIndexChanged
        ' Val reads the leading number of the chosen entry, so "12" gives a quantity of 12.
        g_qty = CLng(Val(txtqty.Text))
    End Sub

    Private Sub cmdPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPreview.Click

    End Sub

    ''' <summary>
    ''' Writes the rows of dt's DefaultView to a CSV file that the user picks; demo mode stops
    ''' before anything is built.
    ''' </summary>
    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        Dim SaveFileDialog As New SaveFileDialog
        If demoversion Then
            MsgBox("Feature not available in this demo version!", vbOKOnly, "POS Pro Shop")
            Exit Sub
        End If


        Dim SELECTALL As Object
        SELECTALL = True
        ' The button stays disabled while the text is built and is enabled again whether the save
        ' dialog is confirmed or cancelled.
        cmdExport.Enabled = False

        Dim OUTPUT_LINE As String
        OUTPUT_LINE = ""

        OUTPUT_LINE = OUTPUT_LINE & "Product Name,Manufacturer,Category,UPC Scan,Retail Price,Our Price,Disc Rate,Disc Price" & vbCrLf

        Dim mytotalcount As Long
        mytotalcount = 0
        For Each row As DataRowView In dt.DefaultView
            ' Double quotes are removed from each field before it is wrapped in quotes, so a field
            ' value cannot end its quoted column early.
            OUTPUT_LINE = OUTPUT_LINE & """" & Replace(FN(row("TITLE")), """", "") & """" & ","
            OUTPUT_LINE = OUTPUT_LINE & """" & Replace(FN(row("AUTHOR")), """", "") & """" & ","
            OUTPUT_LINE = OUTPUT_LINE & """" & Replace(FN(row("CATEGORY")), """", "") & """" & ","
            OUTPUT_LINE = OUTPUT_LINE & """" & Replace(FN(row("INVCTL")), """", "") & """" & ","
            OUTPUT_LINE = OUTPUT_LINE & """" & Replace(FD(row("RETAIL")), """", "") & """" & ","
            OUTPUT_LINE = OUTPUT_LINE & """" & Replace(FD(row("PRICE")), """", "") & """" & ","
            OUTPUT_LINE = OUTPUT_LINE & """" & Replace(FD(row("DISCRATE")), """", "") & """" & ","
            OUTPUT_LINE = OUTPUT_LINE & """" & Replace(FD(row("DISC_PRICE")), """", "") & """" & vbCrLf


            mytotalcount = mytotalcount + 1
            ' DoEvents lets the window repaint during long row loops.
            Application.DoEvents()
        Next


        Dim MYFILENAME As String
        MYFILENAME = "CustomerList.CSV"

        SaveFileDialog.RestoreDirectory = True

        SaveFileDialog.FileName = MYFILENAME
        SaveFileDialog.Filter = "Spreadsheet|*.csv"
        Dim dialogresult1 As DialogResult = SaveFileDialog.ShowDialog
        If dialogresult1 = Windows.Forms.DialogResult.OK Then ' Test result.
            Dim myfilestring As String
            myfilestring = SaveFileDialog.FileName

            Dim writer As Object
            ' The chosen file is overwritten, not appended to.
            writer = New System.IO.StreamWriter(myfilestring, False)

            writer.WriteLine(OUTPUT_LINE)
            writer.Close()
            MsgBox("Customer List Exported To: " & myfilestring)
            cmdExport.Enabled = True
            SELECTALL = False
        Else
            cmdExport.Enabled = True
            SELECTALL = False
            Exit Sub
        End If

    End Sub

    Private Sub cmdMANUAL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMANUAL.Click
        ' Asks the caller for a manual service entry instead of an inventory item; the button
        ' starts hidden.
        g_option = "MANUAL_SERVICE"
        Me.Close()
    End Sub
End Class
