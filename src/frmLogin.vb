Imports System.Data.OleDb

''' <summary>
''' The log-in dialog. OK looks the typed user id up in POS_USERS and, when the password matches,
''' sets g_loggedon, g_userid, g_username and g_accesspriv and closes. Cancel, or closing the window
''' any other way, leaves nobody logged on. The callers read those globals afterwards and run
''' LOG_IN_OUT_USER and NEW_ORDER themselves.
''' </summary>
Public Class frmLogin
    Inherits System.Windows.Forms.Form
    Dim loggedin As Boolean = False

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim da As New OleDbDataAdapter("", "")
        Dim dt As New DataTable
        Dim dr As DataRow
        Dim luserid As String = txtUSERID.Text.Trim.ToUpper
        Dim lpass As String = txtPASSWORD.Text.Trim.ToUpper

        Try
            da.SelectCommand.Connection.ConnectionString = mdbconn
            da.SelectCommand.CommandText = "SELECT USERID,USERNAME,USERPASS,ACCESSPRIV FROM POS_USERS WHERE USERID=? AND (IsDeleted IS NULL OR IsDeleted<>'Y')"
            da.SelectCommand.Parameters.AddWithValue("?", luserid)
            da.Fill(dt)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' Passwords are stored trimmed and upper-cased (frmPass), so the typed one is compared the
        ' same way. A NULL password matches nothing.
        For Each dr In dt.Rows
            If Not IsDBNull(dr("USERPASS")) AndAlso CStr(dr("USERPASS")) = lpass Then
                g_loggedon = True
                g_userid = FN(dr("USERID"))
                g_username = FN(dr("USERNAME"))
                g_accesspriv = FN(dr("ACCESSPRIV"))
                loggedin = True
                Close()
                Exit Sub
            End If
        Next

        MsgBox("The user id or password is wrong. Please try again.", , "POS Pro Shop")
        txtPASSWORD.Text = ""
        txtUSERID.Focus()
    End Sub

    Private Sub cmdCANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCANCEL.Click
        Close()
    End Sub

    ''' <summary>
    ''' Every way out but a good log-in (Cancel, Escape, the window's close box) logs nobody on.
    ''' </summary>
    Private Sub frmLogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If loggedin Then Exit Sub
        g_loggedon = False
        g_accesspriv = ""
        g_userid = "<Not Logged On>"
        g_username = "<Not Logged On>"
    End Sub

End Class
