Imports System.Data.SqlClient
Imports System.IO.StringWriter
Imports System.CodeDom.Compiler
Imports Microsoft.VisualBasic
Imports System.Drawing.Printing
Partial Public Class frmREPORT
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs once when the form loads, before BEGINFORM is set to True in Activated. Because of
    ''' that, the CheckedChanged handlers that test BEGINFORM do nothing while saved settings are
    ''' restored here. Checking chkSpecificItem or chkFilterCustomer below therefore restores the
    ''' saved values without opening the item or customer selection dialogs.
    ''' </summary>
    Private Sub frmREPORT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim FILLER As Object

        ' Cleared so that Activated centres the form and runs the optional auto preview exactly
        ' once, and so that user-driven handlers stay inactive until the form is shown.
        BEGINFORM = False
        g_currentrowindex2 = -1
        ' Reset here because Closing and cmdClose2 set it to True, and a later opening of this
        ' form must not start with the stop signal already raised.
        g_cancel_calc_stock = False
        panelEOD.Visible = False

        dtSELDATE.Value = Date.Now
        dtSELDATEEND.Value = Date.Now

        ' Fills the reorder level choices with the whole numbers 0 through 100, which is 101
        ' entries. cmdDisplayReport passes the chosen text on as the reorder level.
        cboReorder.Items.Clear()
        For FILLER = 0 To 100
            cboReorder.Items.Add(FILLER)
        Next
        ' The saved dates are restored before the report type is checked. An EOD report therefore
        ' also starts from dates last saved by an INVENTORY session, since only INVENTORY writes
        ' them back in Closing.
        If g_rep_startdate <> "" Then
            dtSELDATE.Text = g_rep_startdate
        End If
        If g_rep_enddate <> "" Then
            dtSELDATEEND.Text = g_rep_enddate
        End If

        Select Case lblREPNAME.Text

            Case Is = "EOD"
                Me.Text = "End of Day Totals"

                ToolTip1.SetToolTip(chkAllDates, "All Dates")


                ' EOD mode hides the inventory panel and shrinks the form to 400 by 160. It moves
                ' the first button panel up to fit and drops the form 150 pixels lower.
                panelINV.Visible = False
                panelBUTTONS.Top = 90
                panelButtons2.Top = panelBUTTONS.Top
                panelButtons2.Visible = False
                Me.Height = 160
                Me.Width = 400
                Me.Top = Me.Top + 150

                chkAllDates.Visible = True
                chkAllDates.Checked = False
                chkAllDates.Text = "All Dates"


                'SETUP EOD REPORT!
                panelEOD.Visible = True
                panelStore.Visible = True

                panelStore.Left = 10
                panelStore.Top = 60

            Case Is = "INVENTORY"

                Me.Text = "Inventory Reports"

                'panelINV.
                '  <OPT 1> NEW ITEMS ENTERED = xx (xx.xx Value)
                '  <OPT 2> INVENTORY TRANSACTIONS CHANGE=xx (xx.xx Value)
                ' <OPTION A> BEGINNING DATE: xxx - ENDING DATE: xxxx --<all items from the beginning> 
                'ITEMS RECEIVED OPTION (Y/N)
                'ITEMS SOLD OPTION (Y/N)
                'use user id=x (yes/no)
                'use specific item (sku/title)
                ' use manufacturer filter (yes/no)
                '    <listbox> (multi select) <SELECT ALL> <CLEAR ALL>
                'Use Category filter (yes/no)<listbox> (multi select) <SELECT ALL> <CLEAR ALL>

                Me.Width = 564
                Me.Left = Me.Left - 100
                panelINV.Visible = True
                panelStore.Visible = False
                ' In INVENTORY mode the checkbox means "From Beginning".
                ' chkAllDates_CheckedChanged then disables only the start date and leaves the end
                ' date usable.
                chkAllDates.Visible = True
                chkAllDates.Checked = True
                chkAllDates.Text = "From Beginning"

                'ALL INVENTORY REPORTS

                panelButtons2.Left = Me.Width / 2 - (panelButtons2.Width / 2)
                ' Places the status label 5 pixels below the second button panel, which is the
                ' only button panel shown in this mode.
                lblstatus.Top = panelButtons2.Top + panelButtons2.Height + 5
                panelBUTTONS.Visible = False
                panelButtons2.Visible = True

                ' Each call gets a query, the column to show, the target list and a leading entry
                ' text. The source list has no leading entry, while the user combo gets "<All
                ' Users>" first. Index 0 of cboUSERID is therefore the all-users choice that the
                ' code below falls back to.
                LOAD_COMBOBOX(dtsource, "SELECT * FROM POS_SOURCE ORDER BY source_name", "source_name", lstSource, "", False)
                LOAD_COMBOBOX(dt, "SELECT * FROM POS_USERS WHERE ISDELETED='N' ORDER BY USERID", "UserId", cboUSERID, "<All Users>", False)


                ' The manufacturer and category lists must be filled before LOAD_LIST below,
                ' because LOAD_LIST returns at once when a list has no items.
                setup_listboxes()

                lstManuf.Enabled = False
                lstCategory.Enabled = False
                lstSource.Enabled = False

                cboUSERID.SelectedIndex = 0

                dtSELDATE.Enabled = False
                dtSELDATEEND.Enabled = True


                ' The test is "<> N" rather than "= Y", so on first use, when the global is still
                ' empty, "From Beginning" starts checked. chkReceived and chkSold below follow the
                ' same default.
                If g_rep_alldates <> "N" Then
                    chkAllDates.Checked = True
                Else
                    chkAllDates.Checked = False

                End If

                If g_rep_startdate <> "" Then
                    dtSELDATE.Text = g_rep_startdate
                End If
                If g_rep_enddate <> "" Then
                    dtSELDATEEND.Text = g_rep_enddate
                End If
                ' If g_rep_option matches none of N, S, T or P, no option button is changed and
                ' the designer default stays in effect.
                If g_rep_option = "N" Then optNewItem.Checked = True
                If g_rep_option = "S" Then optServices.Checked = True
                If g_rep_option = "T" Then optTrans.Checked = True
                If g_rep_option = "P" Then optPartsMisc.Checked = True

                If g_rep_invrecv <> "N" Then
                    chkReceived.Checked = True
                Else
                    chkReceived.Checked = False
                End If
                If g_rep_invsold <> "N" Then
                    chkSold.Checked = True
                Else
                    chkSold.Checked = False
                End If

                ' The salesperson, item, manufacturer, category, source, customer and hide-cost
                ' filters only switch on when their flag is exactly "Y". Each of them therefore
                ' starts off on first use.
                If g_rep_filter_salesperson = "Y" Then
                    ' If the saved name cannot be applied, the combo falls back to index 0, the
                    ' "<All Users>" entry.
                    Try
                        cboUSERID.Text = g_rep_filter_salesperson_name
                    Catch EX23 As Exception
                        cboUSERID.SelectedIndex = 0
                    End Try
                    chkUSERS.Checked = True
                Else
                    cboUSERID.SelectedIndex = 0
                    chkUSERS.Checked = False
                End If
                If g_rep_filter_item = "Y" Then
                    chkSpecificItem.Checked = True
                    lblUPCSCAN.Text = g_rep_filter_item_sku
                Else
                    chkSpecificItem.Checked = False
                    lblUPCSCAN.Text = ""
                End If

                ' chkManuf_CheckedChanged does not test BEGINFORM, so checking the box here
                ' enables lstManuf before the saved names are ticked.
                If g_rep_filter_manuf = "Y" Then
                    chkManuf.Checked = True
                    LOAD_LIST(g_rep_filter_manuf_list, lstManuf)
                Else
                    chkManuf.Checked = False

                End If
                If g_rep_filter_cat = "Y" Then
                    chkCategory.Checked = True
                    LOAD_LIST(g_rep_filter_cat_list, lstCategory)
                Else
                    chkCategory.Checked = False
                End If

                If g_rep_filter_source = "Y" Then
                    chkFilterSource.Checked = True
                    LOAD_LIST(g_rep_filter_source_list, lstSource)
                Else
                    chkFilterSource.Checked = False

                End If
                If g_rep_filter_customer = "Y" Then
                    chkFilterCustomer.Checked = True
                    lblCustomer_Id.Text = g_rep_filter_customer_id
                    lblCustomer_Name.Text = g_rep_filter_customer_name
                Else
                    chkFilterCustomer.Checked = False
                    lblCustomer_Name.Text = ""
                    ' -1 marks that no customer is chosen. Closing stores the same value in
                    ' g_rep_filter_customer_id when the filter is off.
                    lblCustomer_Id.Text = -1
                End If


                If g_rep_filter_hidecostprofit = "Y" Then
                    chkHideCostProfit.Checked = True
                Else
                    chkHideCostProfit.Checked = False
                End If

        End Select

    End Sub


    ''' <summary>
    ''' Reloads the manufacturer and category lists with the distinct non-empty Author and Category
    ''' values for the chosen ptype. When neither optShowProducts nor optShowParts is checked, both
    ''' lists are left as they are. No value is returned.
    ''' </summary>
    Private Function setup_listboxes()

        If optShowProducts.Checked = True Then
            LOAD_COMBOBOX(dt, "SELECT Distinct(Author) as Manuf FROM POS_PRODUCTS WHERE ptype='" & "PRODUCT" & "' and (Author is Not Null and Author <> '') ORDER BY Author", "Manuf", lstManuf, "", False)
            LOAD_COMBOBOX(dt, "SELECT Distinct(Category) as Cate FROM POS_PRODUCTS WHERE ptype='" & "PRODUCT" & "' and (Category is Not Null and Category <> '') ORDER BY Category", "Cate", lstCategory, "", False)
        End If

        If optShowParts.Checked = True Then
            LOAD_COMBOBOX(dt, "SELECT Distinct(Author) as Manuf FROM POS_PRODUCTS WHERE ptype='" & "PARTS" & "' and (Author is Not Null and Author <> '') ORDER BY Author", "Manuf", lstManuf, "", False)
            LOAD_COMBOBOX(dt, "SELECT Distinct(Category) as Cate FROM POS_PRODUCTS WHERE ptype='" & "PARTS" & "' and (Category is Not Null and Category <> '') ORDER BY Category", "Cate", lstCategory, "", False)
        End If

    End Function

    ''' <summary>
    ''' Raises the stop flag for any running stock calculation. For INVENTORY only, it then copies
    ''' every choice into the g_rep_* globals that Load reads the next time. Flags are stored as "Y"
    ''' or "N", and the lists are stored in the form GET_LIST2 returns. EOD choices are not saved.
    ''' </summary>
    Private Sub frmREPORT_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        g_cancel_calc_stock = True 'cancel the stock calculations if they are still processing!

        If lblREPNAME.Text = "INVENTORY" Then

            If chkAllDates.Checked = True Then
                g_rep_alldates = "Y"
            Else
                g_rep_alldates = "N"
            End If
            g_rep_startdate = dtSELDATE.Text
            g_rep_enddate = dtSELDATEEND.Text
            ' When none of the four option buttons is checked, g_rep_option keeps its previous
            ' value.
            If optNewItem.Checked = True Then g_rep_option = "N"
            If optServices.Checked = True Then g_rep_option = "S"
            If optTrans.Checked = True Then g_rep_option = "T"
            If optPartsMisc.Checked = True Then g_rep_option = "P"
            If chkReceived.Checked = True Then g_rep_invrecv = "Y" Else g_rep_invrecv = "N"
            If chkSold.Checked = True Then g_rep_invsold = "Y" Else g_rep_invsold = "N"

            If chkUSERS.Checked = True Then
                g_rep_filter_salesperson = "Y"
                g_rep_filter_salesperson_name = cboUSERID.Text
            Else
                g_rep_filter_salesperson = "N"
                g_rep_filter_salesperson_name = ""
            End If
            If chkManuf.Checked = True Then
                g_rep_filter_manuf = "Y"
                ' The stored text is later split by LOAD_LIST, which only ticks names that are
                ' each followed by a comma.
                g_rep_filter_manuf_list = GET_LIST2(lstManuf)
            Else
                g_rep_filter_manuf = "N"
                g_rep_filter_manuf_list = ""
            End If
            If chkCategory.Checked = True Then
                g_rep_filter_cat = "Y"
                g_rep_filter_cat_list = GET_LIST2(lstCategory)
            Else
                g_rep_filter_cat = "N"
                g_rep_filter_cat_list = ""
            End If
            If chkFilterSource.Checked = True Then
                g_rep_filter_source = "Y"
                g_rep_filter_source_list = GET_LIST2(lstSource)
            Else
                g_rep_filter_source = "N"
                g_rep_filter_source_list = ""
            End If

            If chkSpecificItem.Checked = True Then
                g_rep_filter_item = "Y"
                g_rep_filter_item_sku = lblUPCSCAN.Text
            Else
                g_rep_filter_item = "N"
                g_rep_filter_item_sku = ""
            End If
            If chkFilterCustomer.Checked = True Then
                g_rep_filter_customer = "Y"
                g_rep_filter_customer_id = lblCustomer_Id.Text
                g_rep_filter_customer_name = lblCustomer_Name.Text

            Else
                g_rep_filter_customer = "N"
                ' Stores -1 as the no-customer marker, the same value Load and
                ' chkFilterCustomer_CheckedChanged put in lblCustomer_Id.
                g_rep_filter_customer_id = -1
                g_rep_filter_customer_name = ""
            End If
            If chkHideCostProfit.Checked = True Then
                g_rep_filter_hidecostprofit = "Y"
            Else
                g_rep_filter_hidecostprofit = "N"
            End If

        End If

    End Sub

    ''' <summary>
    ''' Ticks every item in lst whose text equals one of the comma-separated names in p_st. Each
    ''' name is taken from the start of p_st up to the next comma, and then the name and its comma
    ''' are removed. For example, "A,B," ticks A then B, and the loop stops when no comma is left.
    ''' Any text after the last comma is never compared. Items already ticked stay ticked, and an
    ''' empty list returns at once.
    ''' </summary>
    Private Sub LOAD_LIST(ByVal p_st As String, ByVal lst As CheckedListBox)
        Dim h, x, l, last
        'pass in string of cats, separted by comma to be selected.
        If lst.Items.Count = 0 Then Exit Sub
        last = lst.Items.Count

        Do
            h = InStr(p_st, ",")
            If h > 0 Then
                l = Mid(p_st, 1, h - 1)

                ' Every name is compared with every item, so a name that occurs more than once in
                ' the list ticks each matching item.
                For x = 0 To last - 1

                    If l = lst.Items(x) Then
                        lst.SetItemChecked(x, True)
                    End If
                Next

                p_st = Mid(p_st, h + 1, Len(p_st))
            End If
        Loop Until h = 0

    End Sub
    ''' <summary>
    ''' Only reacts once the form is active. Checking the box opens frmSELITEM limited to the
    ''' PRODUCT or PARTS type chosen on this form.
    ''' </summary>
    Private Sub chkSpecificItem_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSpecificItem.CheckedChanged

        If BEGINFORM = False Then Exit Sub
        If chkSpecificItem.Checked = True Then

            ' Cleared before the dialog opens, so a value left over from an earlier selection
            ' cannot be taken as this one.
            g_upcscan = ""
            g_option = ""
            Dim frmSELITEM_instance As New frmSELITEM

            If optShowProducts.Checked = True Then frmSELITEM_instance.lblptype.Text = "PRODUCT"
            If optShowParts.Checked = True Then frmSELITEM_instance.lblptype.Text = "PARTS"


            frmSELITEM_instance.LBLSHOW.Text = "INVENTORY"
            frmSELITEM_instance.lblLIKE.Text = ""
            frmSELITEM_instance.ShowDialog()
            ' The label is emptied first and only filled when the dialog returned "OK" with a
            ' non-blank code. Cancelling therefore leaves the box checked with no item shown.
            lblUPCSCAN.Text = ""
            If g_option = "OK" And g_upcscan.Trim <> "" Then
                lblUPCSCAN.Text = g_upcscan.Trim
            End If
        Else
            lblUPCSCAN.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Turning the manufacturer filter off also unticks every entry, so nothing from a disabled
    ''' filter is saved by Closing. The category handler below does the same for lstCategory.
    ''' </summary>
    Private Sub chkManuf_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkManuf.CheckedChanged

        If chkManuf.Checked = True Then
            lstManuf.Enabled = True
        Else
            lstManuf.Enabled = False
            Dim x
            If lstManuf.Items.Count > 0 Then
                For x = 0 To lstManuf.Items.Count - 1
                    lstManuf.SetItemChecked(x, 0)
                Next
            End If
        End If
    End Sub

    Private Sub chkUSERS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkUSERS.CheckedChanged

        If chkUSERS.Checked = True Then
            cboUSERID.Enabled = True
        Else
            cboUSERID.Enabled = False
            ' Unchecking resets the combo to index 0, the "<All Users>" entry that LOAD_COMBOBOX
            ' adds first.
            cboUSERID.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' For EOD, "All Dates" disables both date pickers. For INVENTORY, "From Beginning" disables
    ''' only the start date, because the end date still bounds the report.
    ''' </summary>
    Private Sub chkAllDates_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllDates.CheckedChanged

        If lblREPNAME.Text = "EOD" Then
            If chkAllDates.Checked = True Then
                dtSELDATE.Enabled = False
                dtSELDATEEND.Enabled = False
            Else
                dtSELDATE.Enabled = True
                dtSELDATEEND.Enabled = True
            End If
        End If

        If lblREPNAME.Text = "INVENTORY" Then
            If chkAllDates.Checked = True Then
                dtSELDATE.Enabled = False
                dtSELDATEEND.Enabled = True
            Else
                dtSELDATE.Enabled = True
                dtSELDATEEND.Enabled = True
            End If
        End If
    End Sub

    Private Sub optNewItem_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optNewItem.CheckedChanged
        If optNewItem.Checked = True Then
            lblstatus.Text = ""
            chkReceived.Enabled = True
            chkSold.Enabled = True
            chkSpecificItem.Enabled = True
            chkCategory.Enabled = True
            chkManuf.Enabled = True
            chkFilterSource.Enabled = True
            chkInstockReorder.Enabled = True
            cboReorder.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Unlike optNewItem, this option turns off and disables the in-stock reorder filter.
    ''' cmdDisplayReport then sends -1 as the reorder level.
    ''' </summary>
    Private Sub optTrans_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optTrans.CheckedChanged
        If optTrans.Checked = True Then
            lblstatus.Text = ""
            chkReceived.Enabled = True
            chkSold.Enabled = True
            chkSpecificItem.Enabled = True
            chkCategory.Enabled = True
            chkManuf.Enabled = True
            chkFilterSource.Enabled = True
            chkInstockReorder.Checked = False
            chkInstockReorder.Enabled = False
            cboReorder.Enabled = False
        End If
    End Sub

    Private Sub chkCategory_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCategory.CheckedChanged

        If chkCategory.Checked = True Then
            lstCategory.Enabled = True
        Else
            lstCategory.Enabled = False
            Dim x
            If lstCategory.Items.Count > 0 Then
                For x = 0 To lstCategory.Items.Count - 1
                    lstCategory.SetItemChecked(x, 0)
                Next
            End If

        End If

    End Sub

    ''' <summary>
    ''' Select All only acts while the category filter is on, because the list is disabled
    ''' otherwise. The clear button below works in either state.
    ''' </summary>
    Private Sub cmdcall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdcall.Click

        If chkCategory.Checked = False Then Exit Sub

        Dim x
        If lstCategory.Items.Count > 0 Then
            For x = 0 To lstCategory.Items.Count - 1
                lstCategory.SetItemChecked(x, 1)
            Next
        End If

    End Sub

    Private Sub cmdcclear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdcclear.Click
        Dim x
        If lstCategory.Items.Count > 0 Then
            For x = 0 To lstCategory.Items.Count - 1
                lstCategory.SetItemChecked(x, 0)
            Next
        End If
    End Sub


    ''' <summary>
    ''' Select All for manufacturers, guarded by chkManuf for the same reason as cmdcall_Click.
    ''' </summary>
    Private Sub cmdmall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdmall.Click

        If chkManuf.Checked = False Then Exit Sub

        Dim x
        If lstManuf.Items.Count > 0 Then
            For x = 0 To lstManuf.Items.Count - 1
                lstManuf.SetItemChecked(x, 1)
            Next
        End If

    End Sub

    Private Sub cmdmclear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdmclear.Click
        Dim x
        If lstManuf.Items.Count > 0 Then
            For x = 0 To lstManuf.Items.Count - 1
                lstManuf.SetItemChecked(x, 0)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Activated fires each time the form regains focus. BEGINFORM limits the centring on the
    ''' primary screen's working area, and the auto preview, to the first activation.
    ''' </summary>
    Private Sub frmREPORT_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        If BEGINFORM = True Then Exit Sub
        BEGINFORM = True

        Me.Left = (Screen.PrimaryScreen.WorkingArea.Width - Me.Width) / 2
        Me.Top = (Screen.PrimaryScreen.WorkingArea.Height - Me.Height) / 2

        If lblautopreview.Text = "Y" Then
            ' With lblautopreview set to "Y", the preview starts at once without waiting for a
            ' click.
            cmdPREVIEW_Click(sender, e)
        End If
    End Sub

    Private Sub chkFilterCustomer_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkFilterCustomer.CheckedChanged

        ' During Load this returns, so restoring a saved customer filter does not open frmSELCUST.
        If BEGINFORM = False Then Exit Sub

        If chkFilterCustomer.Checked = True Then

            ' The customer filter and the received-inventory option cannot both be on. Unchecking
            ' the box here re-enters this handler with Checked False, which resets the customer
            ' labels to -1 and empty.
            If chkReceived.Checked = True Then

                MsgBox("You cannot use this customer filter and have 'show inventory received' checked also!")
                chkFilterCustomer.Checked = False
                Exit Sub
            End If
            Dim st As String, dt1 As New DataTable, wrow As DataRow
            Dim frmSELCUST_instance As New frmSELCUST
            g_option = ""
            ' Cleared first so that only a customer picked in this dialog, with an id above 0 and
            ' an "OK" result, is used.
            g_customer_id = 0
            frmSELCUST_instance.ShowDialog()
            If g_customer_id > 0 And g_option = "OK" Then
                lblCustomer_Id.Text = g_customer_id
                st = "SELECT * FROM POS_CUSTOMERS WHERE CUSTOMER_ID=" & lblCustomer_Id.Text
                ' The name is only filled when SQL_DATATABLE returns 1. Otherwise the id is shown
                ' with the name label unchanged. The name is shown as last name, comma, first
                ' name.
                If SQL_DATATABLE(dt1, st, usedb, "") = 1 Then
                    wrow = dt1.Rows(0)
                    lblCustomer_Name.Text = FN(wrow.Item("CUST_LASTNAME")) & ", " & FN(wrow.Item("CUST_FIRSTNAME"))
                End If
            End If
        Else
            lblCustomer_Id.Text = -1
            lblCustomer_Name.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Builds the query text for the chosen option and passes it, with the display settings, to
    ''' frmReportGrid through that form's labels and text boxes. Only the new-item option also fills
    ''' SQL2, with the transaction-change query, and in every other case SQL2 stays empty. The grid
    ''' is shown modally, so the lines after ShowDialog run only once it closes.
    ''' </summary>
    Private Sub cmdDisplayReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDisplayReport.Click
        Dim frmREPORTGRID_instance As New frmReportGrid
        Dim SQL As String, SQL2 As String = ""

        If optShowProducts.Checked = True Or optShowParts.Checked = True Then
            If optNewItem.Checked = True Then
                SQL = GEN_INV_SQL("newitem")
                SQL2 = GEN_INV_SQL("transchange")
                frmREPORTGRID_instance.lblINVOPT.Text = "NEWITEM"
            End If

            If optTrans.Checked = True Then
                SQL = GEN_INV_SQL("transchange")
                frmREPORTGRID_instance.lblINVOPT.Text = "TRANSCHANGE"
            End If

        End If


        If optServices.Checked = True Then SQL = GEN_INV_SQL("services")
        If optPartsMisc.Checked = True Then SQL = GEN_INV_SQL("partsmisc")

        If chkHideCostProfit.Checked = True Then frmREPORTGRID_instance.lblHideCost.Text = "Y"
        ' Passes this form's own status label to the grid, so progress text written by the grid
        ' shows on this dialog.
        frmREPORTGRID_instance.lblstatus = Me.lblstatus

        frmREPORTGRID_instance.lblREPDISPTITLE.Text = "Inventory/Sales Report"
        frmREPORTGRID_instance.lblREPNAME.Text = lblREPNAME.Text
        ' A reorder level of -1 tells the grid the in-stock reorder filter is off. Otherwise the
        ' chosen 0 to 100 value is passed as text.
        If chkInstockReorder.Checked = True Then
            frmREPORTGRID_instance.lblReorderLevel.Text = cboReorder.Text
        Else
            frmREPORTGRID_instance.lblReorderLevel.Text = -1
        End If
        frmREPORTGRID_instance.txtSQLTEXT.Text = SQL
        frmREPORTGRID_instance.txtSQLTEXT2.Text = SQL2
        frmREPORTGRID_instance.ShowDialog()
        frmREPORTGRID_instance.Dispose()

        ' A positive g_get_order after the grid closes also closes this dialog, and Closing still
        ' saves the settings.
        If g_get_order > 0 Then
            Me.Close()
        End If
    End Sub

    Private Sub cmdClose2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose2.Click
        ' The flag is raised before Close. Closing raises it again, so closing with the window's
        ' own close box stops calculations as well.
        g_cancel_calc_stock = True 'cancel the stock calculations if they are still processing!
        Me.Close()
    End Sub
End Class
