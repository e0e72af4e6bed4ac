Public Class frmSELCUST
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
    End Sub

#End Region


    ''' <summary>
    ''' Holds every loaded customer row; its DefaultView is the grid's source and carries the sort
    ''' and the typed filter, so selection and export both see exactly the rows currently shown.
    ''' </summary>
    Dim dt As New DataTable
    Dim beginform As Boolean
    ''' <summary>
    ''' Set by DataGrid1_MouseDown on every press in the grid, and read by both selection handlers
    ''' so that a double-click on a column header does not pick a customer.
    ''' </summary>
    Dim colheadclick As Boolean
    ''' <summary>
    ''' True while cmdEXPORT_Click runs; the key handlers, select_customer and the Closing handler
    ''' all check it to freeze typing, selection and closing.
    ''' </summary>
    Dim exporting_flag As Boolean

    Private Sub frmSELCUST_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        exporting_flag = False
        ' The export button and its caption stay hidden unless the privilege string contains "R".
        If InStr(g_accesspriv, "R") > 0 Then
            cmdEXPORT.Visible = True
            lblcapExcel.Visible = True
        End If

        dt.DefaultView.Sort = ""
        'this was added to look at the AKMPROSHOP_ID in the POS_CUSTOMERS TO 
        'CREATE THE MEMBER SALE OF A CUSTOMER FROM AKM
        If lblLookAtAKM.Text = "AKM" And Not g_akmproshop_db.Trim = "" Then
            lblIncludesAKM.Visible = True
            Me.Text = "Select POS Pro Shop or AKM Pro Shop Customer"
        Else
            Me.Text = "Select POS Pro Shop Customer"
        End If

        ' Without an AKM database, New Customer is shown between the other two buttons with
        ' 10-pixel gaps: with cmdNew at 387 and 128 wide, Select moves to 387-132-10=245 and Close
        ' to 387+128+10=525.
        If g_akmproshop_db.Trim = "" Then
            cmdSELCUST.Left = cmdNew.Left - cmdSELCUST.Width - 10
            cmdNew.Visible = True
            cmdCLOSE.Left = cmdNew.Left + cmdNew.Width + 10
        End If
        ' Any key other than this literal turns demo mode on; this line never turns it off.
        If Not demoversion_key = "QWERTY" Then demoversion = True

        ' These defaults are the result the caller sees unless select_customer or cmdNew_Click
        ' overwrites them, so every other way of closing reports a cancel.
        g_option = "CANCEL"
        g_customer_id = -1

        Dim POS_CUSTOMER_SQL, AKM_CUSTOMER_SQL As String
        If demoversion = True Then
            POS_CUSTOMER_SQL = "SELECT TOP 5 CUST_LASTNAME,CUST_FIRSTNAME,CUST_PHONE,CUST_EMAIL,CUST_ADDRESS,CUST_CITY,"
            POS_CUSTOMER_SQL = POS_CUSTOMER_SQL & "CUST_STATE,CUST_ZIP,'POS' as CSOURCE,CUSTOMER_ID,AKMPROSHOP_ID FROM POS_CUSTOMERS WHERE 1=1"
        Else
            POS_CUSTOMER_SQL = "SELECT CUST_LASTNAME,CUST_FIRSTNAME,CUST_PHONE,CUST_EMAIL,CUST_ADDRESS,CUST_CITY,CUST_STATE,CUST_ZIP,"
            POS_CUSTOMER_SQL = POS_CUSTOMER_SQL & "'POS' as CSOURCE, CUSTOMER_ID, AKMPROSHOP_ID FROM POS_CUSTOMERS WHERE 1=1"
        End If
        'this was added to look at the AKMPROSHOP_ID in the POS_CUSTOMERS TO 
        'CREATE THE MEMBER SALE OF A CUSTOMER FROM AKM
        If Not g_akmproshop_db.Trim = "" And lblLookAtAKM.Text = "AKM" Then
            POS_CUSTOMER_SQL = "SELECT CUST_LASTNAME,CUST_FIRSTNAME,CUST_PHONE,CUST_EMAIL,CUST_ADDRESS,CUST_CITY,CUST_STATE,CUST_ZIP,"
            POS_CUSTOMER_SQL = POS_CUSTOMER_SQL & "'POS' as CSOURCE, CUSTOMER_ID, AKMPROSHOP_ID FROM POS_CUSTOMERS WHERE 1=1 AND (AKMPROSHOP_ID<0 OR AKMPROSHOP_ID IS NULL)"

            ' Every AKM column is aliased to the matching POS column name, and CSOURCE marks the
            ' origin, so both result sets fit the same dt columns and the same grid styles.
            AKM_CUSTOMER_SQL = "SELECT BP_PLNAME AS CUST_LASTNAME,BP_PFNAME AS CUST_FIRSTNAME,BP_PTNUM1 AS CUST_PHONE,BP_PEMAILNO AS CUST_EMAIL, "
            AKM_CUSTOMER_SQL = AKM_CUSTOMER_SQL & "BP_PADDR1 AS CUST_ADDRESS,BP_PCITY AS CUST_CITY,BP_PSTATE AS CUST_STATE,BP_PZCODE AS CUST_ZIP, "
            AKM_CUSTOMER_SQL = AKM_CUSTOMER_SQL & "'AKM' as CSOURCE, BP_PIDNUM AS CUSTOMER_ID FROM BPBOWLER WHERE 1=1 "

            SQL_DATATABLE(dt, POS_CUSTOMER_SQL, usedb, "")
            ' The AKM query runs second into the same dt, after the POS query has filled it.
            SQL_DATATABLE_NOCLEAR(dt, AKM_CUSTOMER_SQL, "RENVIREL", "")
        Else
            SQL_DATATABLE(dt, POS_CUSTOMER_SQL, usedb, "")
        End If

        ' The count is taken once at load and does not change as the filter narrows the view.
        lblcustomer_count.Text = "Customer Count: " & dt.Rows.Count

        Dim ts1 As New DataGridTableStyle
        ts1.MappingName = ""
        ts1.RowHeadersVisible = True
        ts1.RowHeaderWidth = 20


        Dim col1 As New DataGridTextBoxColumn
        col1.MappingName = "CUST_LASTNAME"
        col1.HeaderText = "Last Name"
        col1.Width = 155
        col1.NullText = ""
        Dim tb1 As DataGridTextBox = col1.TextBox
        ' Each column's hosted TextBox gets the same handler, so a click inside a cell also
        ' selects that customer, not only a double-click on the grid.
        AddHandler tb1.Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(col1)


        Dim col2 As New DataGridTextBoxColumn
        col2.MappingName = "CUST_FIRSTNAME"
        col2.HeaderText = "First Name"
        col2.Width = 130
        col2.NullText = ""
        Dim tb2 As DataGridTextBox = col2.TextBox
        AddHandler tb2.Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(col2)

        Dim col3 As New DataGridTextBoxColumn
        col3.MappingName = "CUST_PHONE"
        col3.HeaderText = "Phone #"
        col3.Width = 95
        col3.NullText = ""
        Dim tb3 As DataGridTextBox = col3.TextBox
        AddHandler tb3.Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(col3)

        Dim col4 As New DataGridTextBoxColumn
        col4.MappingName = "CUST_EMAIL"
        col4.HeaderText = "Email Address"
        col4.Width = 140
        col4.NullText = ""
        Dim tb4 As DataGridTextBox = col4.TextBox
        AddHandler tb4.Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(col4)

        Dim col5 As New DataGridTextBoxColumn
        col5.MappingName = "CUST_CITY"
        col5.HeaderText = "City"
        col5.Width = 125
        col5.NullText = ""
        Dim tb5 As DataGridTextBox = col5.TextBox
        AddHandler tb5.Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(col5)

        Dim col6 As New DataGridTextBoxColumn
        col6.MappingName = "CUST_STATE"
        col6.HeaderText = "State"
        col6.Width = 45
        col6.NullText = ""
        Dim tb6 As DataGridTextBox = col6.TextBox
        AddHandler tb6.Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(col6)

        Dim col7 As New DataGridTextBoxColumn
        col7.MappingName = "CUST_ZIP"
        col7.HeaderText = "Zip"
        col7.Width = 60
        col7.NullText = ""
        Dim tb7 As DataGridTextBox = col7.TextBox
        AddHandler tb7.Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(col7)

        Dim col8 As New DataGridTextBoxColumn
        col8.MappingName = "CSOURCE"
        col8.HeaderText = "Source"
        col8.Width = 40
        col8.NullText = ""
        Dim tb8 As DataGridTextBox = col8.TextBox
        AddHandler tb8.Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(col8)

        Dim col9 As New DataGridTextBoxColumn
        col9.MappingName = "CUSTOMER_ID"
        col9.HeaderText = "ID"
        col9.Width = 40
        col9.Alignment = HorizontalAlignment.Center
        col9.NullText = ""
        Dim tb9 As DataGridTextBox = col9.TextBox
        AddHandler tb9.Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(col9)

        ' Sorting is applied only after loading, so POS and AKM rows are interleaved by last name
        ' rather than grouped by source.
        dt.DefaultView.Sort = "CUST_LASTNAME"
        DataGrid1.TableStyles.Clear()
        DataGrid1.TableStyles.Add(ts1)
        DataGrid1.DataSource = dt.DefaultView
        DataGrid1.Refresh()
    End Sub

    ''' <summary>
    ''' Key presses are caught here at form level so typing works whichever control has focus; the
    ''' search text is built in txtlastname by code rather than by the textbox itself.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' During an export, keys pass straight to normal handling and focus is pulled to the grid,
        ' so nothing is added to the search text.
        If exporting_flag Then
            DataGrid1.Focus()
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If

        ' WParam carries the key code, not a character, so shifted and unshifted letters both
        ' arrive as 65 to 90 and Chr turns them into upper-case A to Z.
        Dim intKeyCode As Long = msg.WParam.ToInt32
        If intKeyCode >= 65 And intKeyCode <= 90 Then
            txtlastname.Text = txtlastname.Text & Chr(intKeyCode)
            do_filter()
            Return True 'mark message as processed
        ElseIf intKeyCode = 222 Then
            txtlastname.Text = txtlastname.Text & "'"
            do_filter()
            Return True 'mark message as processed
        ElseIf intKeyCode = 188 Then
            txtlastname.Text = txtlastname.Text & ","
            do_filter()
            Return True 'mark message as processed
        ElseIf intKeyCode = 32 Then
            txtlastname.Text = txtlastname.Text & " "
            do_filter()
            Return True 'mark message as processed
        ElseIf intKeyCode = 8 Then
            ' With an empty search, the key is still consumed but the filter is left as it was.
            If Len(txtlastname.Text) > 0 Then
                txtlastname.Text = Mid(txtlastname.Text, 1, Len(txtlastname.Text) - 1)
                do_filter()
                Return True 'mark message as processed
            Else
                Return True 'mark message as processed
            End If
        ElseIf intKeyCode = 13 Then
            select_customer()
            Return True 'mark message as processed
        ElseIf intKeyCode = 27 Then
            g_option = "CANCEL"
            Me.Close()
            Return True 'mark message as processed
        ElseIf dt.DefaultView.Count = 0 Then
            ' On no rows Mono's grid throws from Edit on any other key, Shift or Tab among them.
            Return True
        Else
            ' Keys not listed above, such as arrow keys, keep their normal behaviour, so grid
            ' navigation still works.
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If
    End Function
    ''' <summary>
    ''' Text before the first comma filters on last name and text after it on first name, each as a
    ''' prefix match. Example: "SMI, JO" gives CUST_LASTNAME LIKE 'SMI*' AND CUST_FIRSTNAME LIKE
    ''' 'JO*'.
    ''' </summary>
    Private Sub do_filter()
        ' Single quotes are doubled first so that a name such as O'BRIEN stays inside the quoted
        ' LIKE literal of the RowFilter expression.
        Dim lastname As String = Replace(txtlastname.Text, "'", "''")
        Dim firstname As String = ""
        Dim intPos As Long = InStr(lastname, ",")
        ' Unbound while the filter changes and focused only on rows: Mono's grid throws from Edit on no rows and on rows coming back.
        DataGrid1.DataSource = Nothing
        If intPos > 0 Then
            firstname = Trim(Mid(lastname, intPos + 1, Len(lastname)))
            lastname = Trim(Mid(lastname, 1, intPos - 1))
            dt.DefaultView.RowFilter = "CUST_LASTNAME LIKE '" & lastname & "*' AND CUST_FIRSTNAME LIKE '" & firstname & "*'"
        Else
            dt.DefaultView.RowFilter = "CUST_LASTNAME LIKE '" & lastname & "*'"
        End If
        DataGrid1.DataSource = dt.DefaultView
        If dt.DefaultView.Count > 0 Then DataGrid1.Focus()
    End Sub
    ''' <summary>
    ''' Reads the source and ID from the view row under the grid's current row, so it honours the
    ''' current sort and filter. The caller tells a POS customer from an AKM customer by
    ''' g_customer_source.
    ''' </summary>
    Private Sub select_customer()
        If exporting_flag Then
            Return
        End If

        Dim dv As DataView = dt.DefaultView

        ' If the view is empty or there is no current row, the indexing throws; the catch leaves
        ' g_option as "CANCEL" and the form stays open.
        Try
            g_customer_source = dv(DataGrid1.CurrentRowIndex)("CSOURCE")
            g_customer_id = dv(DataGrid1.CurrentRowIndex)("CUSTOMER_ID")
            g_option = "OK"
            Me.Close()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Despite the name, this handles single clicks on a cell's text box; it skips the selection
    ''' when the last mouse press was on a column header.
    ''' </summary>
    Private Sub datagrid_mydoubleclick(ByVal sender As Object, ByVal e As System.EventArgs)
        If colheadclick Then
            Exit Sub
        End If
        select_customer()
    End Sub


   
    Private Sub cmdCLOSE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCLOSE.Click
        g_option = "CANCEL"
        Me.Close()
    End Sub

    Private Sub cmdSELCUST_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSELCUST.Click
        select_customer()
    End Sub

    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick
        If colheadclick Then
            Exit Sub
        End If
        select_customer()
    End Sub

    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        g_option = "NEW"
        Me.Close()
    End Sub

    Private Sub cmdEXPORT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEXPORT.Click
        Dim dlg As New SaveFileDialog()
        ' The demo check comes before the flag is set, so a demo user's form is never left locked.
        If demoversion Then
            MsgBox("Feature not available in this demo version!", MsgBoxStyle.OKOnly, "POS Pro Shop")
            Exit Sub
        End If
        exporting_flag = True
        cmdEXPORT.Enabled = False

        Dim fdtxt As String

        fdtxt = ""
        ' The header order differs from the grid: address comes third and phone and email come
        ' last, and every row below follows this same order.
        fdtxt = fdtxt & "LastName,FirstName,Address,City,State,Zip,Phone,Email" & vbNewLine
        Dim intCount As Long = 0

        ' Only the rows in the current filtered and sorted view are written, not every loaded
        ' customer.
        For Each myDataRowView As DataRowView In dt.DefaultView
            ' Double quotes are removed from each value, and each field is wrapped in double
            ' quotes and joined with commas.
            fdtxt = fdtxt & """" & Replace(FN(myDataRowView("CUST_LASTNAME")), """", "") & ""","
            fdtxt = fdtxt & """" & Replace(FN(myDataRowView("CUST_FIRSTNAME")), """", "") & ""","
            fdtxt = fdtxt & """" & Replace(FN(myDataRowView("CUST_ADDRESS")), """", "") & ""","
            fdtxt = fdtxt & """" & Replace(FN(myDataRowView("CUST_CITY")), """", "") & ""","
            fdtxt = fdtxt & """" & Replace(FN(myDataRowView("CUST_STATE")), """", "") & ""","
            fdtxt = fdtxt & """" & Replace(FN(myDataRowView("CUST_ZIP")), """", "") & ""","
            fdtxt = fdtxt & """" & Replace(FN(myDataRowView("CUST_PHONE")), """", "") & ""","
            fdtxt = fdtxt & """" & Replace(FN(myDataRowView("CUST_EMAIL")), """", "") & """" & vbNewLine
            intCount = intCount + 1
            lblstatus.Text = "Exporting: " & intCount & " - " & dt.DefaultView.Count
            ' DoEvents keeps the progress label repainting; any input it lets through is blocked
            ' by exporting_flag.
            System.Windows.Forms.Application.DoEvents()
        Next
        lblstatus.Text = "Enter: last name, first name"
        Dim defaultFileName As String = "CustomerList.CSV"

        dlg.RestoreDirectory = True
        dlg.FileName = defaultFileName
        dlg.Filter = "Spreadsheet|*.csv"

        If dlg.ShowDialog() = DialogResult.OK Then
            Dim File As String = dlg.FileName
            Dim sw As Object = Nothing

            Try
                sw = New IO.StreamWriter(File, False)
                ' WriteLine adds one more line break after the final row's vbNewLine, so the file
                ' ends with an empty line.
                sw.WriteLine(fdtxt)
                sw.Close()
                MsgBox("Customer List Exported To: " & File)
            Catch ex As Exception
                If Not sw Is Nothing Then
                    Try
                        sw.Close()
                    Catch
                    End Try
                End If
                MsgBox(ex.Message)
            End Try
            ' Both branches clear the flag and re-enable the button, whether the user saves or
            ' cancels the dialog.
            cmdEXPORT.Enabled = True
            exporting_flag = False
        Else
            cmdEXPORT.Enabled = True
            exporting_flag = False
        End If
    End Sub

    ''' <summary>
    ''' The flag is reset on every press, so a header click blocks only the double-click that
    ''' follows it.
    ''' </summary>
    Private Sub DataGrid1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseDown
        Dim hti As System.Windows.Forms.DataGrid.HitTestInfo = Me.DataGrid1.HitTest(e.X, e.Y)
        colheadclick = False
        If hti.Type = DataGrid.HitTestType.ColumnHeader Then
            colheadclick = True
        End If
    End Sub

    ''' <summary>
    ''' While exporting, both key events on the textbox are consumed, so it cannot be edited
    ''' directly.
    ''' </summary>
    Private Sub txtlastname_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlastname.KeyPress
        If exporting_flag Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtlastname_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtlastname.KeyDown
        If exporting_flag Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The form refuses to close while an export is building or saving, including through the
    ''' window's close button.
    ''' </summary>
    Private Sub frmSELCUST_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If exporting_flag Then
            e.Cancel = True
        End If
    End Sub
End Class
