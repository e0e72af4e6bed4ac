Public Class frmSOURCES

    ''' <summary>
    ''' Only runs the designer setup; all data loading is deferred to the first Activated event, so
    ''' a newly constructed form holds an empty table until it is shown.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Set on the first activation so the table is loaded only once, not every time the form
    ''' regains focus.
    ''' </summary>
    Dim beginform As Boolean
    ''' <summary>
    ''' Tracks unsaved edits for the prompt in frmSOURCES_Closing; set by add, rename and delete,
    ''' and cleared by a load or a save.
    ''' </summary>
    Dim lchanges As Boolean
    ''' <summary>
    ''' Both adapters start with empty command text and connection strings; save_changes fills these
    ''' in at save time for whichever database usedb selects.
    ''' </summary>
    Dim da As New OleDb.OleDbDataAdapter("", "")
    Dim das As New SqlClient.SqlDataAdapter("", "")
    Dim dt As New DataTable()
    ''' <summary>
    ''' Shared row variable that the loops in several handlers reuse, so its value after one handler
    ''' is not meaningful to the next.
    ''' </summary>
    Dim dr As DataRow
    Dim dtchk As New DataTable()

    Private Sub frmSOURCES_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        beginform = False
    End Sub


    Private Sub frmSOURCES_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Dim strsql
        ' Activated fires each time the window regains focus, so this guard keeps a reload from
        ' discarding unsaved edits in dt.
        If beginform = True Then Exit Sub
        beginform = True
        strsql = "SELECT * FROM POS_SOURCE ORDER BY SOURCE_NAME"
        ' If SQL_DATATABLE returns 0, the grid is never bound and lchanges is left as it was.
        If SQL_DATATABLE(dt, strsql, usedb, "") = 0 Then Exit Sub
        Refresh_List()
        Try
            DataGrid1.Focus()
            ' Errors from setting focus or sending the key are ignored, so loading still finishes.
            SendKeys.Send("{UP}")
        Catch ex As Exception
        End Try
        lchanges = False
    End Sub
    Private Sub Refresh_List()
        Dim mCount As Long
        Dim textboxes(19) As TextBox
        'Create an array of TextBox Controls, one for inline edit.
        Dim TS As New DataGridTableStyle
        Dim tbcol(19) As DataGridTextBoxColumn
        TS.MappingName = ""
        TS.RowHeadersVisible = False
        TS.AllowSorting = False
        ' Only the name column is shown; the arrays hold 20 entries, but the loop fills only index
        ' 0.
        For mCount = 0 To 0
            tbcol(mCount) = New DataGridTextBoxColumn
            tbcol(mCount).MappingName = "source_name"
            tbcol(mCount).HeaderText = "Source"
            tbcol(mCount).Width = 185
            textboxes(mCount) = tbcol(mCount).TextBox
            TS.GridColumnStyles.Add(tbcol(mCount))
        Next
        dt.DefaultView.AllowNew = False
        dt.DefaultView.AllowDelete = False
        dt.DefaultView.AllowEdit = True

        ' The grid is read-only, so names change only through the Add and Edit dialogs, which
        ' first check for duplicates.
        DataGrid1.ReadOnly = True
        DataGrid1.TableStyles.Clear()
        DataGrid1.TableStyles.Add(TS)
        DataGrid1.DataSource = dt
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim strname
        Dim lfound As Boolean
        strname = InputBox("Enter the name of a new source", "Add New Source")
        strname = Trim(strname)
        If strname = "" Then Exit Sub
        lfound = False
        For Each dr In dt.Rows
            ' A deleted row's fields throw if read, so it is skipped; this also lets a deleted
            ' name be reused.
            If dr.RowState <> DataRowState.Deleted Then
                If dr.Item("source_name") = strname Then lfound = True
            End If
        Next
        If lfound = True Then
            MsgBox("A source with this name already existed!", MsgBoxStyle.OKOnly, "POS Pro Shop")
            Exit Sub
        End If
        dr = dt.NewRow()
        dr.Item("source_name") = strname
        ' New rows get no SOURCE_ID here; for Access it is assigned in save_changes.
        dr.Item("isdeleted") = "N"
        dt.Rows.Add(dr)
        Refresh_List()
        lchanges = True
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        save_changes()
        If lchanges = True Then Exit Sub
        MsgBox("Changes Saved!", , "Message")
    End Sub
    Private Sub save_changes()
        If usedb = "SQLSERVER" Then
            das.SelectCommand.Connection.ConnectionString = sqlconn
            ' The command builder derives its INSERT, UPDATE and DELETE commands from this SELECT
            ' and uses only the table's columns and key, not the rows it would match.
            das.SelectCommand.CommandText = "SELECT * FROM POS_SOURCE WHERE source_id=-1"
            Dim cb As New SqlClient.SqlCommandBuilder(das)
            das.Update(dt)
        End If
        If usedb = "ACCESS" Then
            ' If FLOCK returns False, nothing is written and the pending changes stay in dt.
            If FLOCK("SAVE_SOURCE") = False Then Exit Sub
            ' No row is written before the update below, so the new rows take consecutive ids
            ' from one SQL_GET_NEWID, read while the lock is held.
            Dim newid As Long = SQL_GET_NEWID("POS_SOURCE", "SOURCE_ID", usedb, "")
            For Each dr In dt.Rows
                If dr.RowState = DataRowState.Added Then
                    dr.Item("SOURCE_ID") = newid
                    newid += 1
                End If
            Next
            Try
                da.SelectCommand.Connection.ConnectionString = mdbconn
                da.SelectCommand.CommandText = "SELECT * FROM POS_SOURCE WHERE source_id=-1"
                Dim cb As New OleDb.OleDbCommandBuilder(da)
                da.Update(dt)
            Finally
                UNLOCK("SAVE_SOURCE")
            End Try
        End If
        lchanges = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        Dim I, currentrow, rowdel, custid As Integer
        Dim strsql
        currentrow = DataGrid1.CurrentRowIndex
        If currentrow < 0 Then    ' make sure a source is selected
            Exit Sub
        End If
        ' A row with no SOURCE_ID was added but never saved, so no quote or order can point to it
        ' and the usage checks are skipped.
        If IsDBNull(dt.DefaultView.Item(currentrow).Item("source_id")) = False Then
            Dim quoteno As Long
            custid = dt.DefaultView.Item(currentrow).Item("source_id")
            strsql = "SELECT * FROM POS_QUOTE WHERE SOURCE_ID=" & custid
            ' Only the first matching quote is reported; the same holds for sales below.
            If SQL_DATATABLE(dtchk, strsql, usedb, "") > 0 Then
                quoteno = dtchk.Rows(0).Item("quote_no")
                MsgBox("Cannot delete source, source assigned to a invoice #" & quoteno, , "POS Pro Shop")
                Exit Sub
            End If
            strsql = "SELECT * FROM POS_ORDERS WHERE SOURCE_ID=" & custid
            If SQL_DATATABLE(dtchk, strsql, usedb, "") > 0 Then
                quoteno = dtchk.Rows(0).Item("order_no")
                MsgBox("Cannot delete source, source assigned to sale #" & quoteno, , "POS Pro Shop")
                Exit Sub
            End If
        End If
        rowdel = 0
        I = 0
        For Each dr In dt.Rows
            If dr.RowState <> DataRowState.Deleted Then
                If currentrow = I Then
                    Exit For
                End If
                I = I + 1
            End If
            rowdel = rowdel + 1
        Next
        ' Mono's grid keeps a deleted last row as its current row, so it lets go of dt meanwhile.
        DataGrid1.DataSource = Nothing
        dt.Rows(rowdel).Delete()
        DataGrid1.DataSource = dt
        lchanges = True
    End Sub


    Private Sub frmSOURCES_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If lchanges = True Then
            Dim result1
            result1 = MsgBox("Changes were made!  Would you like to save these changes before closing?", MsgBoxStyle.YesNoCancel, "POS Pro Shop")
            ' Yes saves and closes, No closes and drops the changes, and Cancel keeps the form
            ' open.
            If result1 = MsgBoxResult.Yes Then save_changes()
            If result1 = MsgBoxResult.Cancel Then e.Cancel = True
        End If
    End Sub

    Private Sub cmdRen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRen.Click
        Dim strname As String, strname2
        Dim I, currentrow As Integer
        currentrow = DataGrid1.CurrentRowIndex
        If currentrow < 0 Then
            Exit Sub
        End If
        strname = dt.DefaultView.Item(currentrow).Item("source_name")
        strname2 = InputBox("Edit/Rename this source to:", "Edit Existing Source: " & strname, strname)
        strname2 = Trim(strname2)
        If strname2 = "" Then Exit Sub
        ' Only the new name is trimmed on entry, so the stored name is trimmed here too before
        ' comparing.
        If Trim(strname) = Trim(strname2) Then Exit Sub
        For Each dr In dt.Rows
            If dr.RowState <> DataRowState.Deleted Then
                If dr.Item("source_name") = strname2 Then
                    MsgBox("A source exists with this name to rename", , Nothing)
                    Exit Sub
                End If
            End If
        Next
        ' The add and rename checks keep names unique, so this normally changes a single row.
        For Each dr In dt.Rows
            If dr.RowState <> DataRowState.Deleted Then
                If dr.Item("source_name") = strname Then
                    dr.Item("source_name") = strname2
                    lchanges = True
                End If
            End If
        Next
        DataGrid1.Refresh()


    End Sub

    Private Sub DataGrid1_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles DataGrid1.Navigate

    End Sub
End Class
