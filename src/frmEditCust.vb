Imports System.Data.OleDb

''' <summary>
''' Edits one saved customer. The caller puts the customer id into lblCustomer_Id before ShowDialog;
''' Load reads that POS_CUSTOMERS row and Save writes it back through a command builder on the same
''' SELECT, then passes the change on to the bowling centre's database as SAVE_ORDER does. The boxes
''' follow the main screen's rules: names and address upper-cased, the phone through format_phone.
''' </summary>
Public Class frmEditCust
    Inherits System.Windows.Forms.Form
    Dim da As New OleDbDataAdapter("", "")
    Dim dt As New DataTable

    Private Sub frmEditCust_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dr As DataRow

        ' A customer gets its id only when a sale is saved with it (-1 until then).
        If Not IsNumeric(lblCustomer_Id.Text) OrElse CDbl(lblCustomer_Id.Text) <= 0 Then
            MsgBox("Please save the sale first; the customer can be edited once it has been saved.", , "POS Pro Shop")
            Close()
            Exit Sub
        End If

        Try
            da.SelectCommand.Connection.ConnectionString = mdbconn
            da.SelectCommand.CommandText = "SELECT TABLE_ID,CUSTOMER_ID,CUST_FIRSTNAME,CUST_LASTNAME,CUST_ADDRESS,CUST_CITY,CUST_STATE,CUST_ZIP,CUST_PHONE,CUST_EMAIL,CUST_DISCOUNT,TAX_EXEMPT,TAX_EXEMPT_NO,AKMPROSHOP_ID FROM POS_CUSTOMERS WHERE CUSTOMER_ID=?"
            da.SelectCommand.Parameters.AddWithValue("?", CLng(lblCustomer_Id.Text))
            da.Fill(dt)
        Catch ex As Exception
            MsgBox(ex.Message)
            Close()
            Exit Sub
        End Try

        If dt.Rows.Count = 0 Then
            MsgBox("Customer " & lblCustomer_Id.Text & " was not found.", , "POS Pro Shop")
            Close()
            Exit Sub
        End If

        dr = dt.Rows(0)
        txtFIRSTNAME.Text = FN(dr("CUST_FIRSTNAME"))
        txtLASTNAME.Text = FN(dr("CUST_LASTNAME"))
        txtADDRESS.Text = FN(dr("CUST_ADDRESS"))
        txtCITY.Text = FN(dr("CUST_CITY"))
        txtSTATE.Text = FN(dr("CUST_STATE"))
        txtZIP.Text = FN(dr("CUST_ZIP"))
        txtPHONE.Text = FN(dr("CUST_PHONE"))
        txtEMAIL.Text = FN(dr("CUST_EMAIL"))
        chkCUST_DISCOUNT.Checked = (Trim(FN(dr("CUST_DISCOUNT"))) = "Y")
        chkTAX_EXEMPT.Checked = (Trim(FN(dr("TAX_EXEMPT"))) = "Y")
        txtTAX_EXEMPT_NO.Text = FN(dr("TAX_EXEMPT_NO"))
    End Sub

    Private Sub cmdSAVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSAVE.Click
        Dim dr As DataRow
        Dim cb As OleDbCommandBuilder

        ' The rules run here too, for a box whose LostFocus has not fired yet.
        UPPER_BOXES()
        txtPHONE.Text = format_phone(txtPHONE.Text)

        dr = dt.Rows(0)
        dr("CUST_FIRSTNAME") = txtFIRSTNAME.Text
        dr("CUST_LASTNAME") = txtLASTNAME.Text
        dr("CUST_ADDRESS") = txtADDRESS.Text
        dr("CUST_CITY") = txtCITY.Text
        dr("CUST_STATE") = txtSTATE.Text
        dr("CUST_ZIP") = txtZIP.Text
        dr("CUST_PHONE") = txtPHONE.Text
        dr("CUST_EMAIL") = txtEMAIL.Text
        dr("CUST_DISCOUNT") = IIf(chkCUST_DISCOUNT.Checked = True, "Y", "N")
        dr("TAX_EXEMPT") = IIf(chkTAX_EXEMPT.Checked = True, "Y", "N")
        dr("TAX_EXEMPT_NO") = txtTAX_EXEMPT_NO.Text

        Try
            cb = New OleDbCommandBuilder(da)
            da.Update(dt)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' As SAVE_ORDER does for a customer that is linked to the bowling centre's database.
        If Not IsDBNull(dr("AKMPROSHOP_ID")) AndAlso CLng(dr("AKMPROSHOP_ID")) > 0 Then
            RENVIREL_UPDATE_CUSTOMER(CLng(dr("AKMPROSHOP_ID")), txtLASTNAME.Text, txtFIRSTNAME.Text, txtADDRESS.Text, txtCITY.Text, txtSTATE.Text, txtZIP.Text, txtPHONE.Text, txtEMAIL.Text)
        End If
        Close()
    End Sub

    Private Sub cmdCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCANCEL.Click
        Close()
    End Sub

    Private Sub UPPER_BOXES()
        txtFIRSTNAME.Text = UCase(txtFIRSTNAME.Text)
        txtLASTNAME.Text = UCase(txtLASTNAME.Text)
        txtADDRESS.Text = UCase(txtADDRESS.Text)
        txtCITY.Text = UCase(txtCITY.Text)
        txtSTATE.Text = UCase(txtSTATE.Text)
        txtZIP.Text = UCase(txtZIP.Text)
    End Sub

    ''' <summary>
    ''' Names, address, city, state and zip are upper-cased on leaving the box, as on the main screen.
    ''' </summary>
    Private Sub txtNAMES_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFIRSTNAME.LostFocus, txtLASTNAME.LostFocus, txtADDRESS.LostFocus, txtCITY.LostFocus, txtSTATE.LostFocus, txtZIP.LostFocus
        sender.Text = UCase(sender.Text)
    End Sub

    Private Sub txtPHONE_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPHONE.LostFocus
        txtPHONE.Text = format_phone(txtPHONE.Text)
    End Sub

End Class
