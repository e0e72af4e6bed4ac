Option Strict Off
Option Explicit On
Imports System.data
Imports System.Math
Imports System.Data.OleDb

''' <summary>
''' Loads the single POS_SETTINGS row into the controls on Load and writes the edited values back
''' when OK is pressed. Load first fills the legal-category combo and the delivery checklist with
''' distinct product categories, then applies the stored settings. OK re-reads the table, edits its
''' first row or builds a new one, and saves through a command builder. The exemption flags are
''' stored as a string of letters and the delivery categories as a comma-terminated list; Load
''' unpacks both in the same form.
''' </summary>
Public Class frmSETTINGS
    Inherits System.Windows.Forms.Form
    Dim dt As New DataTable
    Dim dtcategory As New DataTable

    Private Sub cmdCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCANCEL.Click
        Close()
    End Sub



    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim AddNew As Boolean


        Dim sql As String


        Dim cb As OleDbCommandBuilder
        Dim da As New OleDbDataAdapter("", "")
        Dim dr As DataRow
        Dim dt As New DataTable
        Dim eSetting As Object
        Dim eCategory As Object
        Dim j As Object

        ' Any answer but Yes leaves without saving anything.
        If MsgBox("Are you sure you want to change these system settings?  Settings will be applied to any future sales orders.  Existing sales order will remain as is.", MsgBoxStyle.YesNo, "IMPORTANT!") <> MsgBoxResult.Yes Then Exit Sub

        sql = "SELECT * FROM POS_SETTINGS"
        dt.Columns.Clear()
        dt.Clear()
        SQL_DATATABLE(dt, sql, usedb, "")
        ' Only the first row is ever edited. When the table is empty, a new row gets an ID from
        ' SQL_GET_NEWID and is added to dt only at the end, after every field is set.
        If dt.Rows.Count > 0 Then
            dr = dt.Rows(0)
            AddNew = False
        Else
            dr = dt.NewRow()
            dr("TABLE_ID") = SQL_GET_NEWID("POS_SETTINGS", "TABLE_ID", usedb, "")
            AddNew = True
        End If
        dr("TAXRATE") = txtTAXRATE.Text
        dr("EVENTCODE") = "POS"
        ' Mid keeps at most 4000 characters of legal text, which matches the textbox MaxLength. It
        ' keeps at most 200 characters of the category name.
        dr("SALE_LEGAL_MEMO") = Mid(txtLegalese.Text, 1, 4000)
        dr("SALE_LEGAL_CATEGORY") = Mid(cboCategory.Text, 1, 200)
        dr("DELIVERY_FEE") = txtdelivery_fee.Text
        dr("TRIP_FEE") = 0.0
        dr("SERVICE_FEE") = txtService_Fee.Text

        ' Each exemption is stored as a letter: both boxes checked gives "SM", neither gives an
        ' empty string. Load tests for each letter separately.
        eSetting = ""
        eSetting = eSetting & IIf(chkTaxExemptServices.Checked = True, "S", "")
        eSetting = eSetting & IIf(chkTaxExemptOnMisc.Checked = True, "M", "")


        eCategory = ""

        ' Each checked category is trimmed and followed by a comma, so checking "BOOKS" and "TOYS"
        ' yields "BOOKS,TOYS,".
        For j = 0 To lstDelivery_Category.Items.Count - 1
            If lstDelivery_Category.GetItemCheckState(j) = CheckState.Checked Then
                eCategory = eCategory & Trim(lstDelivery_Category.Items(j)) & ","
            End If
        Next


        dr("DELIVERY_CATEGORY") = eCategory

        dr("SETTINGS") = eSetting

        If AddNew = True Then
            dt.Rows.Add(dr)

        End If
        ' The adapter was created with empty command text and connection. The select text and
        ' connection string must be set before Update so the builder can generate the insert or
        ' update command.
        cb = New OleDbCommandBuilder(da)
        da.SelectCommand.Connection.ConnectionString = mdbconn
        da.SelectCommand.CommandText = sql
        da.Update(dt)

        MsgBox("Settings Saved!")
        Close()
        ' Only this path sets g_option to "OK"; Cancel closes without touching it.
        g_option = "OK"
    End Sub



    Private Sub frmSETTINGS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim k As Object
        Dim dr As DataRow
        Dim dt As New DataTable
        Dim s As Object
        Dim cleaned As Object
        Dim j As Object
        Dim sql As String


        sql = "SELECT DISTINCT(Category) as dcat from POS_PRODUCTS WHERE Category is not null and Category <> '' order by category"


        LOAD_COMBOBOX(dtcategory, sql, "dcat", cboCategory, "<All>", False)
        cboCategory.SelectedIndex = 0

        sql = "SELECT DISTINCT(Category) as dcat from POS_PRODUCTS WHERE Category is not null and Category <> '' order by category"
        LOAD_COMBOBOX(dtcategory, sql, "dcat", lstDelivery_Category, "", False)

        ' These defaults remain when POS_SETTINGS returns no rows.
        txtTAXRATE.Text = 0
        txtEVENTCODE.Text = "POS"
        txtLegalese.Text = ""
        chkTaxExemptOnMisc.Checked = False
        chkTaxExemptServices.Checked = False

        sql = "SELECT * FROM POS_SETTINGS"

        If SQL_DATATABLE(dt, sql, usedb, "") > 0 Then

            dr = dt.Rows(0)
            txtTAXRATE.Text = dr("TAXRATE")
            txtEVENTCODE.Text = Trim(UCase(FN(dr("EVENTCODE"))))
            txtLegalese.Text = FN(dr("SALE_LEGAL_MEMO"))

            cleaned = FN(dr("SETTINGS"))
            chkTaxExemptServices.Checked = False
            chkTaxExemptOnMisc.Checked = False
            If InStr(cleaned, "S") > 0 Then chkTaxExemptServices.Checked = True
            If InStr(cleaned, "M") > 0 Then chkTaxExemptOnMisc.Checked = True

            ' If the stored category cannot be assigned to the list, the first entry is selected
            ' instead.
            Try
                cboCategory.Text = FN(dr("SALE_LEGAL_CATEGORY"))
            Catch e1 As Exception
                cboCategory.SelectedIndex = 0
            End Try

            txtdelivery_fee.Text = FCURR(dr("DELIVERY_FEE"))

            Try
                txtService_Fee.Text = FCURR(dr("SERVICE_FEE"))
            Catch e2 As Exception
                txtService_Fee.Text = "0.00"

            End Try

            Try

                ' Membership is checked as ",NAME," inside "," & list, so a whole name must match.
                ' For k="BOOKS,TOYS,", item TOYS finds ",TOYS," but an item TOY would not. Any
                ' error here is swallowed, and items checked before the error stay checked.
                k = Trim(UCase(FN(dr("DELIVERY_CATEGORY"))))

                If Trim(k) <> "" Then

                    If Mid(k, Len(k), 1) <> "," Then
                        k = k & ","
                    End If


                    For j = 0 To lstDelivery_Category.Items.Count - 1
                        s = Trim(UCase(lstDelivery_Category.Items(j))) & ","

                        If InStr("," & k, "," & s) > 0 Then
                            lstDelivery_Category.SetItemCheckState(j, CheckState.Checked)
                        End If
                    Next
                End If


            Catch e3 As Exception

            End Try

        End If
    End Sub
End Class
