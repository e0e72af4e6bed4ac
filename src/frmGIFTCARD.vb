Option Strict Off
Option Explicit On 
Imports System.Data.SqlClient
Public Class frmGIFTCARD
    Inherits System.Windows.Forms.Form
    Dim beginform As Boolean = False
    Dim dtgc As New DataTable

    ''' <summary>
    ''' Setting txttype to "V" before the form is shown selects view-only mode, and a pre-filled
    ''' txtBARCODE loads that card's history and balance at once. Starting with cmdALI as the accept
    ''' button lets a scanner's trailing Enter jump focus to the amount field.
    ''' </summary>
    Private Sub frmGIFTCARD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.AcceptButton = cmdALI
        Me.Top = Me.Top - 40
        ' Clearing g_option here means closing by any route other than OK or a history click
        ' leaves it empty.
        g_option = ""
        If txttype.Text = "V" Then
            Me.Text = "View Card History"
            cmdCANCEL.Visible = False
            ' The 50-pixel shift moves OK into the gap left by the hidden Cancel button.
            cmdOK.Left = cmdOK.Left + 50
        End If
        If txtBARCODE.Text.Trim = "" Then
            txtBARCODE.Focus()
        Else
            load_history_details()
            lblbalance.Text = FCURR(GIFTCARD_GETBAL(txtBARCODE.Text))
        End If
    End Sub

    Private Sub frmGIFTCARD_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Only sets beginform on the first activation; later activations exit without doing
        ' anything.
        If beginform = True Then Exit Sub Else beginform = True
    End Sub

    ''' <summary>
    ''' In view-only mode OK just closes, leaving g_option empty. Otherwise the barcode and amounts
    ''' are left in the shared g_ variables for the caller, with g_option set to "OK".
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        If txttype.Text = "V" Then
            Me.Close()
            Exit Sub
        End If
        If txtBARCODE.Text.Trim = "" Then
            MsgBox("Please scan the card in the bar code area!")
            txtBARCODE.Focus()
            Exit Sub
        End If

        ' Val reads leading digits and ignores the rest, so "abc" gives 0 and is rejected; text
        ' such as "12abc" is rejected by the IsNumeric test.
        If Not IsNumeric(txtCARDAMOUNT.Text.Trim) OrElse Val(txtCARDAMOUNT.Text.Trim) <= 0 Then
            MsgBox("Please enter amount of card!")
            txtCARDAMOUNT.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtCHARGEDAMT.Text.Trim) Then
            MsgBox("Please enter charged amount!")
            txtCHARGEDAMT.Focus()
            Exit Sub
        End If
        g_option = "OK"
        g_description = txtBARCODE.Text
        g_ret_price = CDbl(txtCARDAMOUNT.Text)
        g_price = CDbl(txtCHARGEDAMT.Text)
        g_discrate = 0


        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills dtgc with this barcode's history, oldest first. Rows flagged isdeleted = 'Y' are left
    ''' out, and doubling single quotes keeps an apostrophe in the barcode inside the SQL literal.
    ''' It then restyles the grid, so it runs again each time the barcode field loses focus.
    ''' </summary>
    Private Sub load_history_details()
        Dim ssql As Object
        ssql = "select * from pos_giftcards where barcode='" & txtBARCODE.Text.Replace("'", "''") & "' and (isdeleted is null or isdeleted<>'Y') order by datetimestamp"
        ' Unbound while it refills, or Mono's grid throws on the emptied table and shows no rows.
        DataGrid1.DataSource = Nothing
        SQL_DATATABLE(dtgc, ssql, usedb, "")

        Dim dr As DataRow
        Dim i As Integer
        Dim ts1 As DataGridTableStyle = New DataGridTableStyle()
        ts1.MappingName = ""
        ts1.RowHeadersVisible = True
        ts1.RowHeaderWidth = 10
        ts1.AllowSorting = False
        ts1.ReadOnly = True
        ts1.SelectionBackColor = Color.Yellow
        ts1.SelectionForeColor = Color.Black
        ' Each column's edit TextBox gets a Click handler, so clicking a cell, not just the row
        ' header, picks that row's order.
        Dim TextCol(30) As DataGridColoredTextBoxColumn
        Dim TextBox1(30) As DataGridTextBox
        i = 0
        TextCol(i) = New DataGridColoredTextBoxColumn()
        TextCol(i).highlightcolumn = 0
        TextCol(i).MappingName = "DATETIMESTAMP"
        TextCol(i).HeaderText = "Date"
        TextCol(i).Format = "M/dd/yyyy"
        TextCol(i).Width = 80
        TextBox1(i) = TextCol(i).TextBox
        AddHandler TextBox1(i).Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(TextCol(i))

        i = i + 1
        TextCol(i) = New DataGridColoredTextBoxColumn()
        TextCol(i).highlightcolumn = 0
        TextCol(i).MappingName = "CARDACTION"
        TextCol(i).HeaderText = "Money"
        TextCol(i).Width = 60
        TextCol(i).Alignment = HorizontalAlignment.Center
        TextBox1(i) = TextCol(i).TextBox
        AddHandler TextBox1(i).Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(TextCol(i))
        i = i + 1
        TextCol(i) = New DataGridColoredTextBoxColumn()
        TextCol(i).highlightcolumn = 0
        TextCol(i).MappingName = "CARDAMOUNT"
        TextCol(i).HeaderText = "Amount  ."
        TextCol(i).Format = "######0.00"
        TextCol(i).Width = 75
        TextCol(i).Alignment = HorizontalAlignment.Right
        TextBox1(i) = TextCol(i).TextBox
        AddHandler TextBox1(i).Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(TextCol(i))
        i = i + 1
        TextCol(i) = New DataGridColoredTextBoxColumn()
        TextCol(i).highlightcolumn = 0
        TextCol(i).MappingName = "ORDER_NO"
        TextCol(i).HeaderText = "Order # ."
        TextCol(i).Width = 55
        TextCol(i).Alignment = HorizontalAlignment.Right
        TextBox1(i) = TextCol(i).TextBox
        AddHandler TextBox1(i).Click, AddressOf datagrid_mydoubleclick
        ts1.GridColumnStyles.Add(TextCol(i))
        For Each dr In dtgc.Rows
            ' The one-letter action codes are rewritten as words in the DataTable itself before
            ' binding, so the grid shows "Added" or "Removed".
            If dr("CARDACTION") = "A" Then dr("CARDACTION") = "Added"
            If dr("CARDACTION") = "R" Then dr("CARDACTION") = "Removed"

        Next

        dtgc.DefaultView.AllowDelete = False
        dtgc.DefaultView.AllowEdit = False
        dtgc.DefaultView.AllowNew = False
        DataGrid1.DataSource = dtgc.DefaultView
        DataGrid1.Refresh()
        DataGrid1.RowHeaderWidth = 20
        ' Clearing first keeps table styles from piling up when the history is reloaded for a new
        ' barcode.
        DataGrid1.TableStyles.Clear()
        DataGrid1.TableStyles.Add(ts1)

    End Sub
    ''' <summary>
    ''' Takes ORDER_NO from the grid's current row, sets g_option to "SELECT" and closes. Any
    ''' exception, such as when there is no current row, is swallowed and the form stays open.
    ''' </summary>
    Private Sub datagrid_mydoubleclick(ByVal sender As Object, ByVal e As EventArgs)
        Dim dt As DataTable
        Dim dv As DataView
        Dim my_sql_string As String
        Try
            dv = DataGrid1.DataSource
            g_order_no = dv.Item(DataGrid1.CurrentRowIndex).Item("ORDER_NO")
            g_option = "SELECT"
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

   

    Private Sub cmdCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCANCEL.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' With cmdALI as the accept button, Enter in the barcode field runs this and moves focus on to
    ''' the card amount.
    ''' </summary>
    Private Sub cmdALI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdALI.Click
        Me.txtCARDAMOUNT.Focus()
    End Sub

    Private Sub txtBARCODE_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBARCODE.GotFocus
        Me.AcceptButton = cmdALI
    End Sub

    Private Sub txtCARDAMOUNT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCARDAMOUNT.GotFocus
        ' With no accept button, Enter in the card amount field does nothing, so the amount can't
        ' be confirmed before a charged amount is reached.
        Me.AcceptButton = Nothing
    End Sub

    Private Sub txtCARDAMOUNT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCARDAMOUNT.LostFocus
        ' Reformats the amount with FCURR and copies it into the charged amount. Charged therefore
        ' defaults to the card value and must be edited after this field to differ.
        If IsNumeric(txtCARDAMOUNT.Text) Then txtCARDAMOUNT.Text = FCURR(CDbl(txtCARDAMOUNT.Text))
        txtCHARGEDAMT.Text = txtCARDAMOUNT.Text
    End Sub

    Private Sub txtCHARGEDAMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCHARGEDAMT.LostFocus
        If IsNumeric(txtCHARGEDAMT.Text) Then txtCHARGEDAMT.Text = FCURR(CDbl(txtCHARGEDAMT.Text))

    End Sub

    Private Sub txtBARCODE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBARCODE.LostFocus
        ' Leaving the barcode field refreshes both the history grid and the balance label, using
        ' GIFTCARD_GETBAL on the typed text.
        load_history_details()
        lblbalance.Text = FCURR(GIFTCARD_GETBAL(txtBARCODE.Text))
    End Sub

    ''' <summary>
    ''' Toggles the form between heights 200 and 392. The history is reloaded only when expanding
    ''' from exactly 200.
    ''' </summary>
    Private Sub cmdHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.Height = 200 Then
            Dim ssql As Object
            ssql = "select * from pos_giftcards where barcode='" & txtBARCODE.Text.Replace("'", "''") & "' and (isdeleted is null or isdeleted<>'Y') order by datetimestamp"
            SQL_DATATABLE(dtgc, ssql, usedb, "")
            load_history_details()
            Me.Height = 392
        Else
            Me.Height = 200
        End If

    End Sub

    Private Sub txtCHARGEDAMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCHARGEDAMT.GotFocus
        ' Once the charged amount has focus, Enter presses OK.
        Me.AcceptButton = cmdOK
    End Sub

    Private Sub txtBARCODE_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBARCODE.TextChanged

    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' On no rows Mono's grid throws on the keys that move its cell, Left or End among them.
        Return MyBase.ProcessCmdKey(msg, keyData) OrElse (DataGrid1.ContainsFocus AndAlso dtgc.DefaultView.Count = 0)
    End Function
End Class
