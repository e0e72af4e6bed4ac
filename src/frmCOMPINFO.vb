Imports System.Data.OleDb

''' <summary>
''' Edits the company's address, phone, fax and logo in the single POS_SETTINGS row. Only those
''' columns are read and written, so the settings and the table lock in the same row stay as they
''' are. The company name and owner come from the licence and are only shown. Save reloads the
''' g_main_* values with LOAD_MAIN_COMPANY_INFO so the caller's header shows the change.
''' </summary>
Public Class frmCOMPINFO
    Inherits System.Windows.Forms.Form
    Dim da As New OleDbDataAdapter("", "")
    Dim dt As New DataTable

    Private Sub frmCOMPINFO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dr As DataRow

        lblCOMPANYNAME.Text = Replace(g_main_company_name, "&", "&&")
        lblCOMPANYOWNER.Text = Replace(g_main_company_owner, "&", "&&")

        Try
            da.SelectCommand.Connection.ConnectionString = mdbconn
            da.SelectCommand.CommandText = "SELECT TABLE_ID,ADDRESS1,ADDRESS2,CITY,STATE,ZIP,PHONE,FAX,COMPANYLOGO,NOLOGO FROM POS_SETTINGS"
            da.Fill(dt)
        Catch ex As Exception
            MsgBox(ex.Message)
            Close()
            Exit Sub
        End Try

        If dt.Rows.Count = 0 Then
            MsgBox("Please save the system settings first.", , "POS Pro Shop")
            Close()
            Exit Sub
        End If

        dr = dt.Rows(0)
        txtADDRESS1.Text = FN(dr("ADDRESS1"))
        txtADDRESS2.Text = FN(dr("ADDRESS2"))
        txtCITY.Text = FN(dr("CITY"))
        txtSTATE.Text = FN(dr("STATE"))
        txtZIP.Text = FN(dr("ZIP"))
        txtPHONE.Text = FN(dr("PHONE"))
        txtFAX.Text = FN(dr("FAX"))
        txtCOMPANYLOGO.Text = FN(dr("COMPANYLOGO"))
        chkNOLOGO.Checked = (FN(dr("NOLOGO")) = "Y")
    End Sub

    Private Sub cmdBROWSE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBROWSE.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            txtCOMPANYLOGO.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub cmdSAVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSAVE.Click
        Dim dr As DataRow
        Dim cb As OleDbCommandBuilder

        dr = dt.Rows(0)
        dr("ADDRESS1") = txtADDRESS1.Text
        dr("ADDRESS2") = txtADDRESS2.Text
        dr("CITY") = txtCITY.Text
        dr("STATE") = txtSTATE.Text
        dr("ZIP") = txtZIP.Text
        dr("PHONE") = txtPHONE.Text
        dr("FAX") = txtFAX.Text
        dr("COMPANYLOGO") = Trim(txtCOMPANYLOGO.Text)
        dr("NOLOGO") = IIf(chkNOLOGO.Checked = True, "Y", "N")

        Try
            cb = New OleDbCommandBuilder(da)
            da.Update(dt)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        LOAD_MAIN_COMPANY_INFO()
        Close()
    End Sub

    Private Sub cmdCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCANCEL.Click
        Close()
    End Sub

End Class
