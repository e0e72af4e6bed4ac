Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.ComponentModel

''' <summary>
''' Lists new, not-yet-deleted products from the SQL database in a read-only grid so staff can tag
''' rows and then mark them deleted. Load fills the form-level table dt, which is the grid's data
''' source and the state every handler shares. Tagging only toggles a row's IsDeleted value in dt
''' and does not touch the database. cmdDeleteTagged_Click walks dt and issues one UPDATE per tagged
''' row, while the Closing handler walks the same dt to warn about tags that were never written.
''' Reloading through Space or Backspace refills dt and so drops any pending tags.
''' </summary>
Public Class frmDELITEM
    Inherits System.Windows.Forms.Form

    Private da As OleDbDataAdapter = New OleDbDataAdapter("", "")
    ''' <summary>
    ''' Reused by every load, with its connection string and query set just before each Fill.
    ''' </summary>
    Private das As SqlDataAdapter = New SqlDataAdapter("", "")
    ''' <summary>
    ''' Bound to DataGrid1 as its data source and read or changed by loading, tagging, deleting and
    ''' the close check.
    ''' </summary>
    Private dt As New DataTable()


    Private Sub cmdCLOSE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCLOSE.Click
        ' Me.Close raises frmDELITEM_Closing, so pending tags still bring up the confirmation.
        g_option = "CANCEL"
        Me.Close()
    End Sub

    Private Sub frmDELITEM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sql As String
        Dim [partial] As Boolean = False

        Me.DataGrid1.Focus()
        ' These shared values are reset each time the list loads, including reloads started from
        ' the keyboard.
        g_option = "CANCEL"
        g_upcscan = ""
        g_ptype = ""

        If Mid(lblLIKE.Text, 1, 1) = "?" Then lblLIKE.Text = Mid(lblLIKE.Text, 2, Len(lblLIKE.Text))
        If Mid(lblLIKE.Text, 1, 1) = "*" Then
            [partial] = True
            lblLIKE.Text = Mid(lblLIKE.Text, 2, Len(lblLIKE.Text))
        End If


        g_customer_id = -1

        ' Only rows with NewItem=1 whose IsDeleted is null or anything but 'Y' are listed, so rows
        ' already marked 'Y' drop out on the next load.
        sql = "SELECT * FROM POS_PRODUCTS WHERE (IsDeleted IS NULL or IsDeleted<>'Y') AND NewItem=1"
        sql += " ORDER BY TITLE,AUTHOR"

        ' Clearing first keeps repeated loads from appending duplicate rows, and it also discards
        ' any tags not yet written.
        dt.Clear()
        das.SelectCommand.Connection.ConnectionString = sqlconn
        das.SelectCommand.CommandText = sql
        das.Fill(dt)

        Dim ts1 As New DataGridTableStyle
        Dim tbcAUTHOR As DataGridTextBoxColumn
        Dim tbtAUTHOR As DataGridTextBox
        Dim tbcTITLE As DataGridTextBoxColumn
        Dim tbtTITLE As DataGridTextBox
        Dim tbcISBN As DataGridTextBoxColumn
        Dim tbtISBN As DataGridTextBox
        Dim tbcSKU As DataGridTextBoxColumn
        Dim tbtSKU As DataGridTextBox
        Dim tbcPRICE As DataGridTextBoxColumn
        Dim tbtPRICE As DataGridTextBox
        Dim tbcRETAIL As DataGridTextBoxColumn
        Dim tbtRETAIL As DataGridTextBox
        Dim tbcReadOnly As DataGridTextBoxColumn

        ts1.MappingName = ""
        ts1.RowHeadersVisible = True
        ts1.RowHeaderWidth = 20
        ' Sorting stays off here and on the grid, so the grid's CurrentRowIndex matches the row
        ' position in dt.Rows that cmdSELITEM_Click indexes.
        ts1.AllowSorting = False

        tbcTITLE = New DataGridTextBoxColumn
        tbcTITLE.MappingName = "TITLE"
        tbcTITLE.HeaderText = "Title"
        tbcTITLE.Width = 250
        tbtTITLE = tbcTITLE.TextBox
        ts1.GridColumnStyles.Add(tbcTITLE)

        tbcAUTHOR = New DataGridTextBoxColumn
        tbcAUTHOR.MappingName = "AUTHOR"
        tbcAUTHOR.HeaderText = "Author"
        tbcAUTHOR.Width = 125
        tbtAUTHOR = tbcAUTHOR.TextBox
        ts1.GridColumnStyles.Add(tbcAUTHOR)

        tbcISBN = New DataGridTextBoxColumn
        tbcISBN.MappingName = "ISBN"
        tbcISBN.HeaderText = "ISBN"
        tbcISBN.Width = 95
        tbtISBN = tbcISBN.TextBox
        ts1.GridColumnStyles.Add(tbcISBN)

        tbcSKU = New DataGridTextBoxColumn
        tbcSKU.MappingName = "SKU"
        tbcSKU.HeaderText = "SKU"
        tbcSKU.Width = 95
        tbtSKU = tbcSKU.TextBox
        ts1.GridColumnStyles.Add(tbcSKU)


        tbcRETAIL = New DataGridTextBoxColumn
        tbcRETAIL.MappingName = "RETAIL"
        tbcRETAIL.HeaderText = "Retail Price"
        tbcRETAIL.Width = 90
        tbcRETAIL.Alignment = HorizontalAlignment.Right
        ' A value of 12.5, for example, shows as $12.50.
        tbcRETAIL.Format = "$####0.00"
        tbtRETAIL = tbcRETAIL.TextBox
        ts1.GridColumnStyles.Add(tbcRETAIL)

        tbcPRICE = New DataGridTextBoxColumn
        tbcPRICE.MappingName = "PRICE"
        tbcPRICE.HeaderText = "Our Price "
        tbcPRICE.Width = 90
        tbcPRICE.Format = "$####0.00"
        tbcPRICE.Alignment = HorizontalAlignment.Right
        tbtPRICE = tbcPRICE.TextBox
        ts1.GridColumnStyles.Add(tbcPRICE)

        tbcReadOnly = New DataGridTextBoxColumn
        tbcReadOnly.MappingName = "IsDeleted"
        tbcReadOnly.HeaderText = "Deleted"
        tbcReadOnly.Width = 65
        tbcReadOnly.ReadOnly = True
        ' A null IsDeleted shows blank, and a tagged row shows "DELETED" in this column.
        tbcReadOnly.NullText = ""

        ts1.GridColumnStyles.Add(tbcReadOnly)

        DataGrid1.TableStyles.Clear()
        DataGrid1.TableStyles.Add(ts1)

        DataGrid1.DataSource = dt
        DataGrid1.Refresh()
        Exit Sub

    End Sub


    Private Sub optSEARCHTITLE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmDELITEM_Load(sender, e)
    End Sub

    Private Sub optSEARCHAUTHOR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmDELITEM_Load(sender, e)
    End Sub

    Private Sub DataGrid1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid1.DoubleClick
        ' Double-clicking a row toggles its tag in the same way as the Tag Item button.
        cmdSELITEM_Click(sender, e)
    End Sub

    Private Sub cmdSELITEM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSELITEM.Click
        Dim das As New SqlDataAdapter("", "")
        Dim dat As DataTable
        Dim dtc As New DataTable()
        Dim cmdc As String

        Dim li_table_id As Long = -1

        dat = DataGrid1.DataSource
        ' Nothing is tagged when no row is current or the current row has no INVCTL value.
        If DataGrid1.CurrentRowIndex < 0 Then Exit Sub
        If IsDBNull(dat.Rows(DataGrid1.CurrentRowIndex).Item("INVCTL")) Then Exit Sub

        g_ptype = dat.Rows(DataGrid1.CurrentRowIndex).Item("PTYPE")
        g_upcscan = dat.Rows(DataGrid1.CurrentRowIndex).Item("INVCTL")
        li_table_id = dat.Rows(DataGrid1.CurrentRowIndex).Item("TABLE_ID")

        'Handle UnTag if Necessary
        If FN(dat.Rows(DataGrid1.CurrentRowIndex).Item("IsDeleted")) = "DELETED" Then
            ' Tagging a tagged row again untags it, and the change lives only in dt until
            ' cmdDeleteTagged_Click writes it.
            dat.Rows(DataGrid1.CurrentRowIndex).Item("IsDeleted") = ""
        Else
            dat.Rows(DataGrid1.CurrentRowIndex).Item("IsDeleted") = "DELETED"
        End If
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.Escape
                g_option = "CANCEL"
                Me.Close()
                Return True
            ' These keys are consumed here and never reach the grid. They clear lblLIKE and rerun
            ' the load, which refetches from the database and drops pending tags.
            Case Keys.Space, Keys.Back
                lblLIKE.Text = ""
                frmDELITEM_Load(Nothing, Nothing)
                Return True
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub cmdDeleteTagged_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteTagged.Click
        Dim cnt As Long
        Dim das As New SqlDataAdapter("", "")
        Dim v As Object
        Dim dtc As New DataTable()
        Dim li_key As Long
        Dim vr As Object

        ' Answering No leaves both dt and the database untouched.
        If MsgBox("Delete Tagged Items From Database?", vbYesNo, "") <> MsgBoxResult.Yes Then Exit Sub

        cnt = 0
        For Each v In dt.Rows
            If FN(v("IsDeleted")) = "DELETED" Then
                ' Changing "DELETED" to "OK" keeps the Closing check from treating this row as
                ' still pending when Me.Close runs below.
                v("IsDeleted") = "OK"

                cnt = cnt + 1
                li_key = CLng(v("Table_Id"))
                ' A Table_Id of 42, for example, gives UPDATE POS_PRODUCTS SET ISDELETED='Y' WHERE
                ' TABLE_ID=42.
                vr = "UPDATE POS_PRODUCTS SET ISDELETED='Y' WHERE TABLE_ID=" & CStr(li_key)
                dtc.Clear()
                das.SelectCommand.Connection.ConnectionString = sqlconn
                das.SelectCommand.CommandText = vr
                ' Fill executes the UPDATE text. No rows come back, so dtc stays empty and only
                ' the update's effect matters.
                das.Fill(dtc)
            End If
        Next

        ' With three rows tagged, three UPDATEs run and the message reads "3 Tagged Items
        ' Deleted". With none tagged it reports 0 and still closes.
        MsgBox(CStr(cnt) & " Tagged Items Deleted", MsgBoxStyle.OkOnly, CStr(cnt) & "")
        Me.Close()
    End Sub

    Private Sub frmDELITEM_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim v As Object
        Dim lb_unprocessedtagged As Object = False

        'Make Sure All Tagged Items Were Deleted
        For Each v In dt.Rows
            ' A row still holding "DELETED" was tagged but not written, because
            ' cmdDeleteTagged_Click resets every written row to "OK".
            If FN(v("IsDeleted")) = "DELETED" Then lb_unprocessedtagged = True
        Next

        If lb_unprocessedtagged = True Then
            If MsgBox("Items have been tagged for deletion but not deleted!  " & vbCrLf & _
                        "Are you sure that you want to close this window cancel this operation?", vbYesNo) <> MsgBoxResult.Yes Then
                ' Cancelling keeps the form open so the tags can still be deleted or untagged.
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub


End Class
