Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Data.DataTable
Partial Public Class frmSTORES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only builds the designer controls; the store table is loaded later, on the first Activated
    ''' event.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Makes the loading code in frmSTORES_Activated run once per load: Load sets it False, and the
    ''' first Activated sets it True.
    ''' </summary>
    Dim beginform As Boolean                ' beginning, no changes
    ''' <summary>
    ''' Set True by add, delete and rename, and cleared after loading and saving; the Closing
    ''' handler reads it to decide whether to prompt. Edits typed straight into the grid do not set
    ''' it.
    ''' </summary>
    Dim lchanges As Boolean                 ' has the user made any changes?
    ''' <summary>
    ''' Both adapters start with empty command text and connection string; save_changes fills them
    ''' in before each Update.
    ''' </summary>
    Dim da As New OleDb.OleDbDataAdapter("", "")    ' for selecting data into datasets (not necessary but convienent)
    Dim das As New SqlClient.SqlDataAdapter("", "") ' for selecting data into datasets (not necessary but convienent)
    ''' <summary>
    ''' The working copy of POS_STORES. Every add, rename, grid edit and delete is staged here as a
    ''' row state, and nothing reaches the database until save_changes.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' A shared row variable that several handlers reuse as their loop variable, so its value after
    ''' one handler means nothing to another.
    ''' </summary>
    Dim dr As DataRow
    ''' <summary>
    ''' Refilled by each usage check in delete and rename; only the row count returned by
    ''' SQL_DATATABLE is used.
    ''' </summary>
    Dim dtchk As New DataTable              ' for checking if something already exists
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click      ' add type
        Dim response As Object
        Dim lexists As Boolean

        If demoversion Then
            MsgBox("Feature not available in demo version!", MsgBoxStyle.OKOnly, "POS Pro Shop")
            Exit Sub
        End If

        response = InputBox("Enter the name of a new store location", "Add New Store")  ' ask user for a company name
        ' Trimming first means a name of only spaces is treated the same as Cancel.
        response = Trim(response)
        If response = "" Then Exit Sub       ' user clicked cancel or entered a blank name

        lexists = False                     ' set flag
        For Each dr In dt.Rows              ' see if name already exists
            ' Deleted rows must be skipped, because reading a field of a row marked Deleted
            ' throws; this also lets a name deleted in this session be added again before saving.
            If dr.RowState <> DataRowState.Deleted Then         ' as long as it hasn't been marked for deletion already
                If dr.Item("store_name") = response Then lexists = True
            End If
        Next
        If lexists = True Then
            MsgBox("A store with this name already existed!", MsgBoxStyle.OKOnly, "POS Pro Shop")
            Exit Sub                        ' get out!
        End If

        ' store_id is left unset, so the new row stays DBNull in that column until saved. Delete
        ' and rename rely on that DBNull to skip the database usage checks for unsaved rows.
        dr = dt.NewRow                      ' new row
        dr.Item("store_name") = response      ' company name
        dr.Item("store_address") = ""       ' address
        dr.Item("store_city") = ""          ' city
        dr.Item("store_state") = ""         ' state
        dr.Item("store_zip") = ""           ' store_zip
        dr.Item("store_phone") = ""         ' phone
        dr.Item("store_fax") = ""           ' fax
        dr.Item("isdeleted") = "N"          ' not deleted
        dt.Rows.Add(dr)                     ' add this new row to the datatable
        Refresh_List()                      ' refresh the list on screen
        lchanges = True                     ' changes have been made
    End Sub
    ''' <summary>
    ''' Rebuilds the grid's column layout and rebinds it to the table's default view each time the
    ''' row set changes.
    ''' </summary>
    Private Sub Refresh_List() ' populates the datagrid
        ' called when the form is loaded and row is added, deleted, or edited
        Dim dgTextBoxes(19) As TextBox
        Dim txtColumn(19) As DataGridTextBoxColumn
        Dim ts As New DataGridTableStyle ' create table style object
        Dim readOnlyColumn As DataGridColumnStyle
        Dim i As Long

        ts.MappingName = ""           ' Set this to the name of a DataTable)
        ts.RowHeadersVisible = False
        ts.AllowSorting = False
        i = 0
        txtColumn(i) = New DataGridTextBoxColumn
        txtColumn(i).MappingName = "store_name"
        txtColumn(i).HeaderText = "Store"
        ' The name cannot be typed over in the grid, so every rename goes through cmdRen_Click and
        ' its quote and sale checks. The other columns stay editable in place.
        txtColumn(i).ReadOnly = True
        txtColumn(i).Width = 80
        dgTextBoxes(i) = txtColumn(i).TextBox
        ts.GridColumnStyles.Add(txtColumn(i))

        i = i + 1
        txtColumn(i) = New DataGridTextBoxColumn
        txtColumn(i).MappingName = "store_address"
        txtColumn(i).HeaderText = "Address"
        txtColumn(i).Width = 95
        dgTextBoxes(i) = txtColumn(i).TextBox
        ts.GridColumnStyles.Add(txtColumn(i))
        i = i + 1
        txtColumn(i) = New DataGridTextBoxColumn
        txtColumn(i).MappingName = "store_city"
        txtColumn(i).HeaderText = "City"
        txtColumn(i).Width = 95
        dgTextBoxes(i) = txtColumn(i).TextBox
        ts.GridColumnStyles.Add(txtColumn(i))
        i = i + 1
        txtColumn(i) = New DataGridTextBoxColumn
        txtColumn(i).MappingName = "store_state"
        txtColumn(i).HeaderText = "St"
        txtColumn(i).Width = 40
        dgTextBoxes(i) = txtColumn(i).TextBox
        ts.GridColumnStyles.Add(txtColumn(i))
        i = i + 1
        txtColumn(i) = New DataGridTextBoxColumn
        txtColumn(i).MappingName = "store_zip"
        txtColumn(i).HeaderText = "Zip"
        txtColumn(i).Width = 60
        dgTextBoxes(i) = txtColumn(i).TextBox
        ts.GridColumnStyles.Add(txtColumn(i))
        i = i + 1
        txtColumn(i) = New DataGridTextBoxColumn
        txtColumn(i).MappingName = "store_phone"
        txtColumn(i).HeaderText = "Phone"
        txtColumn(i).Width = 80
        dgTextBoxes(i) = txtColumn(i).TextBox
        ts.GridColumnStyles.Add(txtColumn(i))
        i = i + 1
        txtColumn(i) = New DataGridTextBoxColumn
        txtColumn(i).MappingName = "store_fax"
        txtColumn(i).HeaderText = "Fax"
        txtColumn(i).Width = 80
        dgTextBoxes(i) = txtColumn(i).TextBox
        ts.GridColumnStyles.Add(txtColumn(i))

        ' The grid cannot add or delete rows by itself, so those changes only happen through the
        ' Add and Del buttons with their checks. In-place edits mark rows Modified and are written
        ' by the next save.
        dt.DefaultView.AllowNew = False
        dt.DefaultView.AllowDelete = False
        dt.DefaultView.AllowEdit = True
        DataGrid1.TableStyles.Clear()
        DataGrid1.TableStyles.Add(ts)
        ' The grid's row index is a position in this view, which hides rows marked Deleted;
        ' cmdDel_Click has to map that position back to dt.Rows.
        DataGrid1.DataSource = dt.DefaultView   ' default view of datatable

    End Sub


    ''' <summary>
    ''' Resets the one-time flag so the first Activated event does the loading.
    ''' </summary>
    Private Sub frmSTORES_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'variable beginform says wheter the form has acctivated or not, if not it runs the code and activates the form
        beginform = False
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If demoversion Then
            MsgBox("Feature not available in demo version!", MsgBoxStyle.OKOnly, "POS Pro Shop")
            Exit Sub
        End If

        ' Set here so that it is still True if the Access path leaves save_changes early
        ' without writing.
        lchanges = True
        save_changes()
        If lchanges = True Then Exit Sub
        MsgBox("Changes Saved!", , "Message")
    End Sub
    ''' <summary>
    ''' Writes every Added, Modified and Deleted row of dt in one adapter Update, using the database
    ''' named by usedb. The select with id -1 returns no rows; it gives the command builder the
    ''' table schema, from which it builds the insert, update and delete commands.
    ''' </summary>
    Private Sub save_changes()

        Dim custID As Long
        If usedb = "SQLSERVER" Then
            das.SelectCommand.Connection.ConnectionString = sqlconn  ' set connect string
            das.SelectCommand.CommandText = "SELECT * FROM POS_STORES WHERE store_id=-1" ' set select string
            ' The builder must exist before Update, because it supplies the adapter's missing
            ' commands even though it is never referenced again.
            Dim cb As New SqlClient.SqlCommandBuilder(das)          ' need this to auto build the other sql
            das.Update(dt)
        End If

        If usedb = "ACCESS" Then
            ' If the lock cannot be taken, nothing is written and the staged rows stay pending in
            ' dt.
            If FLOCK("SAVE_STORE") = False Then Exit Sub
            ' Added rows are numbered in table order, starting from this value. For example, a
            ' start value of 12 with two new rows gives them 12 and 13.
            custID = SQL_GET_NEWID("POS_STORES", "STORE_ID", usedb, "")             ' get a new id
            For Each dr In dt.Rows
                If dr.RowState = DataRowState.Added Then
                    dr.Item("STORE_ID") = custID ' get a new id for this new row
                    custID = custID + 1
                End If
            Next

            Try
                da.SelectCommand.Connection.ConnectionString = mdbconn  ' set connect string
                da.SelectCommand.CommandText = "SELECT * FROM POS_STORES WHERE store_id=-1" ' set select string
                Dim cb As New OleDb.OleDbCommandBuilder(da)          ' need this to auto build the other sql
                da.Update(dt)
            Finally
                ' The lock is released only after Update, so allocating IDs and inserting the rows
                ' both happen while it is held.
                UNLOCK("SAVE_STORE")
            End Try
        End If

        lchanges = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Stores that are already saved (store_id not null) are refused if their name appears as
    ''' STORE_CODE on any quote or order. Quotes in the name are doubled to keep the SQL literal
    ''' intact.
    ''' </summary>
    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        Dim i, count, x As Integer
        Dim tcode As String
        Dim sql As Object

        If demoversion Then
            MsgBox("Feature not available in demo version!", MsgBoxStyle.OKOnly, "POS Pro Shop")
            Exit Sub
        End If

        i = DataGrid1.CurrentRowIndex         ' get current row clicked on
        If i < 0 Then Exit Sub      ' user clicked outside of the datagrid
        If IsDBNull(dt.DefaultView(i).Item("store_id")) = False Then
            tcode = dt.DefaultView(i).Item("store_name")
            sql = "SELECT * FROM POS_QUOTE WHERE STORE_CODE='" & Replace(tcode, "'", "''") & "'"
            If SQL_DATATABLE(dtchk, sql, usedb, "") > 0 Then
                MsgBox("Cannot delete store, already assigned to a invoice", MsgBoxStyle.OKOnly, "POS Pro Shop")
                Exit Sub
            End If

            sql = "SELECT * FROM POS_ORDERS WHERE STORE_CODE='" & Replace(tcode, "'", "''") & "'"
            If SQL_DATATABLE(dtchk, sql, usedb, "") > 0 Then
                MsgBox("Cannot delete store, already assigned to a sale", MsgBoxStyle.OKOnly, "POS Pro Shop")
                Exit Sub
            End If
        End If

        ' Maps the grid position to the index in dt.Rows, which still includes rows marked
        ' Deleted. Example: with rows A (deleted), B and C, and grid row 1 chosen, A adds only to
        ' count, B moves x to 1, and the loop stops at C with count 2.
        count = 0                           ' datatable counter
        x = 0                               ' datagridview counter
        For Each dr In dt.Rows
            If dr.RowState <> DataRowState.Deleted Then
                If i = x Then Exit For
                x = x + 1
            End If
            count = count + 1
        Next
        ' Deleting a row that was added and never saved removes it outright; a loaded row is only
        ' marked Deleted until the next save.
        dt.Rows(count).Delete()             ' delete that row from datatable
        lchanges = True
    End Sub

    ''' <summary>
    ''' Yes saves and then closes, No closes and discards the staged changes, and Cancel keeps the
    ''' form open.
    ''' </summary>
    Private Sub frmSTORES_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If lchanges = True Then
            Dim response
            response = MsgBox("Changes were made!  Would you like to save these changes before closing?", MsgBoxStyle.YesNoCancel, "POS Pro Shop")
            If response = MsgBoxResult.Yes Then
                save_changes()
            End If
            If response = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub cmdRen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRen.Click
        ' The selection is read before the demo check so that an empty selection exits quietly,
        ' without the demo message.
        Dim myrow As Integer = DataGrid1.CurrentRowIndex
        Dim oldstore As String
        Dim sql, newguy As Object
        If myrow < 0 Then Exit Sub  ' no selection on grid

        If demoversion Then
            MsgBox("Feature not available in demo version!", MsgBoxStyle.OKOnly, "POS Pro Shop")
            Exit Sub
        End If

        oldstore = dt.DefaultView(myrow).Item("store_name")
        myrow = DataGrid1.CurrentRowIndex         ' get current row clicked on
        If myrow < 0 Then Exit Sub      ' user clicked outside of the datagrid
        If IsDBNull(dt.DefaultView(myrow).Item("store_id")) = False Then
            oldstore = dt.DefaultView(myrow).Item("store_name")
            sql = "SELECT * FROM POS_QUOTE WHERE STORE_CODE='" & Replace(oldstore, "'", "''") & "'"
            If SQL_DATATABLE(dtchk, sql, usedb, "") > 0 Then
                MsgBox("Cannot edit store name,  already assigned to a invoice", MsgBoxStyle.OKOnly, "POS Pro Shop")
                Exit Sub
            End If

            sql = "SELECT * FROM POS_ORDERS WHERE STORE_CODE='" & Replace(oldstore, "'", "''") & "'"
            If SQL_DATATABLE(dtchk, sql, usedb, "") > 0 Then
                MsgBox("Cannot edit store name,  already assigned to a sale", MsgBoxStyle.OKOnly, "POS Pro Shop")
                Exit Sub
            End If
        End If

        ' The old name is offered as the default text. Cancel returns an empty string, which the
        ' next lines treat as no change.
        newguy = InputBox("Edit/Rename this store to:", "Edit Existing Store: " & oldstore, oldstore)
        newguy = Trim(newguy)
        If newguy = "" Then Exit Sub
        If Trim(oldstore) = Trim(newguy) Then Exit Sub
        ' Compared after trimming, so renaming to a name an existing row already holds, such as
        ' Main, is refused.
        For Each dr In dt.Rows              ' see if name already exists
            If dr.RowState <> DataRowState.Deleted Then         ' as long as it hasn't been marked for deletion already
                If dr.Item("store_name") = newguy Then
                    MsgBox("A store exists with this name to rename")
                    Exit Sub
                End If
            End If
        Next

        ' Every non-deleted row carrying the old name is renamed, not only the selected one.
        For Each dr In dt.Rows              ' rename every matching row
            If dr.RowState <> DataRowState.Deleted Then         ' as long as it hasn't been marked for deletion already
                If dr.Item("store_name") = oldstore Then
                    dr.Item("store_name") = newguy  ' set the new name
                    lchanges = True
                End If
            End If
        Next

    End Sub

    Private Sub frmSTORES_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Activated fires whenever the form regains focus, so without this guard every refocus
        ' would reload dt and wipe out the staged changes.
        If beginform = True Then Exit Sub
        beginform = True                    ' begin form per loading
        Dim sql
        sql = "SELECT * FROM POS_STORES ORDER BY STORE_NAME"
        ' With no stores found, the grid is left unbound; the first Add binds it through
        ' Refresh_List.
        If SQL_DATATABLE(dt, sql, usedb, "") = 0 Then    ' fill in the datatable, no records
            Exit Sub
        End If
        Refresh_List()
        ' possible error
        Try
            ' Any exception from focusing the grid or sending the keystroke is swallowed, so
            ' loading still finishes.
            DataGrid1.Focus()         ' set focus up
            System.Windows.Forms.SendKeys.Send("{UP}")
        Catch ex As Exception
        End Try

        ' Cleared after loading so that filling the table does not count as a user change.
        lchanges = False
    End Sub
End Class
