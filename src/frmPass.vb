' Maintains the POS user accounts held in the pos_users table. LOAD_USERS fills the shared
' DataTable dtpass and the list box in the same order, so a list index can be used directly as a
' row index. Selecting a user copies that row into the text boxes and privilege check boxes.
' Saving finds the row by USERID, then updates it or appends a new one and writes the table back,
' while deleting only flags the row. Both then reload the list, and the ADMIN account is
' restricted through ENABLE_SCREEN.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Public Class frmPass
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Class-level row that LOAD_USERS uses as its For Each variable; the other handlers declare
    ''' their own local dr instead.
    ''' </summary>
    Dim dr As DataRow
    ''' <summary>
    ''' Rows stay in the same order as lstUserName items until the next LOAD_USERS call rebuilds
    ''' both.
    ''' </summary>
    Dim dtpass As New DataTable
    ''' <summary>
    ''' Cleared on Load and set by the first Activated event, so the form reset in cmdNEW_Click runs
    ''' only once per load.
    ''' </summary>
    Dim beginform As Boolean

    Private Sub cmdCLOSE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCLOSE.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets every field and privilege box and unlocks all controls so a new user can be typed in.
    ''' </summary>
    Private Sub cmdNEW_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNEW.Click
        txtUSERNAME.Text = ""
        txtUSERID.Text = ""
        txtPASSWORD.Text = ""
        txtRETYPE.Text = ""
        txtPASSWORD.Enabled = True
        txtRETYPE.Enabled = True
        chkEditInventoryProduct.Checked = False
        chkPASSWORDSETUP.Checked = False
        chkReports.Checked = False
        chkAllowChangeDate.Checked = False
        ENABLE_SCREEN(True)
        txtUSERID.Focus()
    End Sub

    Private Sub frmPass_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        beginform = False
        txtUSERNAME.Text = ""
        txtUSERID.Text = ""
        txtPASSWORD.Text = ""
        txtRETYPE.Text = ""
        chkReports.Checked = False
        chkPASSWORDSETUP.Checked = False
        chkEditInventoryProduct.Checked = False
        LOAD_USERS()
    End Sub

    Private Sub lstUserName_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstUserName.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, for example right after LOAD_USERS clears
        ' the items.
        Dim g_rowidx As Long = lstUserName.SelectedIndex
        Dim dr As DataRow

        If g_rowidx < 0 Then
            Exit Sub
        End If

        dr = dtpass.Rows(g_rowidx)

        txtUSERNAME.Text = FN(dr.Item("USERNAME"))
        txtUSERID.Text = FN(dr.Item("USERID"))
        txtPASSWORD.Text = FN(dr.Item("USERPASS"))
        txtRETYPE.Text = txtPASSWORD.Text
        ' ACCESSPRIV is a string of privilege letters, and InStr only checks whether each letter
        ' is present. For example, "RPI" ticks Reports, Password Setup and Inventory but leaves
        ' Change Date unticked.
        chkReports.Checked = IIf(InStr(FN(dr.Item("ACCESSPRIV")), "R") > 0, True, False)
        chkAllowChangeDate.Checked = IIf(InStr(FN(dr.Item("ACCESSPRIV")), "D") > 0, True, False)
        chkPASSWORDSETUP.Checked = IIf(InStr(FN(dr.Item("ACCESSPRIV")), "P") > 0, True, False)
        chkEditInventoryProduct.Checked = IIf(InStr(FN(dr.Item("ACCESSPRIV")), "I") > 0, True, False)

        ' The comparison is exact, so only the upper-case USERID "ADMIN" locks the screen.
        If txtUSERID.Text = "ADMIN" Then
            ENABLE_SCREEN(False)
        Else
            ENABLE_SCREEN(True)
        End If
    End Sub

    Sub LOAD_USERS()
        Dim sSQL As String
        Dim rst As Integer

        ' Rows flagged 'Y' are hidden, and a null IsDeleted counts as an active user. The ORDER BY
        ' sets the list order.
        sSQL = "SELECT * FROM pos_users WHERE IsDeleted Is Null or IsDeleted<>'Y' ORDER BY USERID"
        rst = SQL_DATATABLE(dtpass, sSQL, usedb, "")
        lstUserName.Items.Clear()

        ' One list item per row, added in table order, which keeps list index and row index
        ' matched.
        For Each dr In dtpass.Rows()
            lstUserName.Items.Add(dr.Item("USERID"))
        Next
    End Sub

    ''' <summary>
    ''' x controls the identity fields, the privilege boxes and Delete. The password boxes and Save
    ''' are decided afterwards, so the first two assignments to the password boxes can be
    ''' overridden.
    ''' </summary>
    Sub ENABLE_SCREEN(ByVal x As Boolean)
        txtUSERNAME.Enabled = x
        txtUSERID.Enabled = x
        txtPASSWORD.Enabled = True
        txtRETYPE.Enabled = True
        chkEditInventoryProduct.Enabled = x
        chkPASSWORDSETUP.Enabled = x
        chkReports.Enabled = x
        chkAllowChangeDate.Enabled = x
        cmdDELETE.Enabled = x

        If x = False Then
            ' A non-ADMIN user viewing ADMIN gets Save and both password boxes disabled. When
            ' ADMIN views its own row, it can still change the password but not the name or
            ' privileges.
            If (FN(g_userid).Trim = "ADMIN") = False And txtUSERID.Text = "ADMIN" Then
                cmdSAVE.Enabled = False
                txtPASSWORD.Enabled = False
                txtRETYPE.Enabled = False
            Else
                cmdSAVE.Enabled = True
                txtPASSWORD.Enabled = True
                txtRETYPE.Enabled = True
            End If
        Else
            cmdSAVE.Enabled = True
            txtPASSWORD.Enabled = True
            txtRETYPE.Enabled = True
        End If
    End Sub

    Private Sub cmdSAVE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSAVE.Click
        Dim lci As Long
        Dim lcntr As Long
        Dim drnew As DataRow
        Dim newrecord As Boolean
        Dim sSQL, sPRIV As String

        ' In demo mode no save happens at all, whether the user is new or existing.
        If demoversion Then
            MsgBox("You cannot save any additional users in this demo version.  Please use 'Admin' for username and 'Admin' for the password!", , "POS Pro Shop")
        Else
            If txtUSERID.Text.Trim.ToUpper = "ADMIN" And Not g_userid = "ADMIN" Then
                MsgBox("Cannot save ADMIN account unless you are logged in as the Administrator.", , "POS Pro Shop")
            Else
                If txtUSERID.Text.Trim = "" Then
                    MsgBox("UserId Cannot Be Blank", , "POS Pro Shop")
                    txtUSERID.Focus()
                    Exit Sub
                End If

                If txtPASSWORD.Text.Trim = "" Then
                    MsgBox("Password Cannot Be Blank", , "POS Pro Shop")
                    txtPASSWORD.Focus()
                    Exit Sub
                End If

                If txtRETYPE.Text.Trim <> txtPASSWORD.Text.Trim Then
                    MsgBox("Please make sure the password is the same in retype password field!", , "POS Pro Shop")
                    txtRETYPE.Focus()
                    Exit Sub
                End If

                If txtUSERNAME.Text.Trim = "" Then
                    MsgBox("UserName Cannot Be Blank", , "POS Pro Shop")
                    txtUSERNAME.Focus()
                    Exit Sub
                End If

                ' lci stays -1 when no row has the same trimmed USERID ignoring case, which means
                ' a new user is created.
                lci = -1

                If dtpass.Rows.Count > 0 Then
                    For lcntr = 0 To dtpass.Rows.Count - 1
                        If FN(dtpass.Rows(lcntr).Item("USERID")).Trim.ToUpper = txtUSERID.Text.Trim.ToUpper Then
                            lci = lcntr
                            Exit For
                        End If
                    Next
                End If

                If lci = -1 Then
                    newrecord = True
                    drnew = dtpass.NewRow
                    ' Only the Access path assigns TABLE_ID here; other databases leave it unset
                    ' on the new row.
                    If usedb = "ACCESS" Then
                        drnew.Item("TABLE_ID") = SQL_GET_NEWID("POS_USERS", "TABLE_ID", usedb, "")
                    End If
                Else
                    newrecord = False
                    drnew = dtpass.Rows(lci)
                End If

                ' For the ADMIN row the stored name, id and privileges are kept, so only its
                ' password can change.
                If txtUSERID.Text.Trim.ToUpper <> "ADMIN" Then
                    drnew.Item("USERNAME") = txtUSERNAME.Text.Trim
                    drnew.Item("USERID") = txtUSERID.Text.Trim.ToUpper
                End If
                If Not (txtUSERID.Text.Trim.ToUpper = "ADMIN" And Not g_userid = "ADMIN") Then
                    ' The password is stored trimmed and upper-cased, so "abc " is saved as "ABC".
                    drnew.Item("USERPASS") = txtPASSWORD.Text.Trim.ToUpper
                End If
                If txtUSERID.Text.Trim.ToUpper <> "ADMIN" Then
                    ' Privileges are rebuilt in the fixed order R, D, P, I. For example, Reports
                    ' plus Inventory gives "RI".
                    sPRIV = ""
                    sPRIV = sPRIV & IIf(chkReports.Checked, "R", "")
                    sPRIV = sPRIV & IIf(chkAllowChangeDate.Checked, "D", "")
                    sPRIV = sPRIV & IIf(chkPASSWORDSETUP.Checked, "P", "")
                    sPRIV = sPRIV & IIf(chkEditInventoryProduct.Checked, "I", "")
                    drnew.Item("ACCESSPRIV") = sPRIV
                End If
                ' A new row gets its defaults before it joins dtpass, so the write-back sees it as
                ' an added row.
                If lci = -1 Then
                    drnew.Item("IsDeleted") = "N"
                    drnew.Item("DateTimeStamp") = Now()
                    dtpass.Rows.Add(drnew)
                End If
                sSQL = "SELECT * FROM pos_users WHERE TABLE_ID=-1"
                SQL_DATAUPDATE(dtpass, sSQL, usedb, "")
                If newrecord Then
                    MsgBox("User: " & txtUSERID.Text & " Saved!", , "POS Pro Shop")
                Else
                    MsgBox("User: " & txtUSERID.Text & " Updated!", , "POS Pro Shop")
                End If
                ' Reloading replaces dtpass and the list, so the list selection is cleared
                ' afterwards.
                LOAD_USERS()
            End If
        End If
    End Sub

    Private Sub cmdDELETE_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDELETE.Click
        Dim dscmd As New SqlDataAdapter("", "")
        Dim lci, lcntr As Long
        Dim dr As DataRow
        Dim sSQL As String

        ' Both the name and the id must be present before any lookup is made.
        If txtUSERNAME.Text.Trim = "" Then
            MsgBox("Cannot delete blank user!", , "POS Pro Shop")
            Exit Sub
        End If
        If txtUSERID.Text.Trim = "" Then
            MsgBox("Cannot delete blank user!", , "POS Pro Shop")
            Exit Sub
        End If

        lci = -1

        ' The lookup matches the one in cmdSAVE_Click; if no row matches, nothing is deleted and
        ' no message is shown.
        If dtpass.Rows.Count > 0 Then
            For lcntr = 0 To dtpass.Rows.Count - 1
                If FN(dtpass.Rows(lcntr).Item("USERID")).Trim.ToUpper = txtUSERID.Text.Trim.ToUpper Then
                    lci = lcntr
                    Exit For
                End If
            Next
        End If

        If lci <> -1 Then
            If MsgBox("Are you sure you want to delete user: " & txtUSERID.Text & "?", MsgBoxStyle.YesNo, "POS Pro Shop") = MsgBoxResult.Yes Then
                Dim x As Object = dtpass.Rows(lci).Item("table_id")
                ' This is a soft delete: the row stays in the table but LOAD_USERS will no longer
                ' show it. TABLE_ID is read from the cached row and joined into the statement.
                sSQL = "UPDATE pos_users SET isdeleted='Y' where table_id=" & x
                DO_QUERY(sSQL, "")
                LOAD_USERS()
                MsgBox("User: " & txtUSERID.Text & " Deleted!", , "POS Pro Shop")
                ' The text boxes still show the deleted user, so the form is reset to a blank
                ' entry.
                cmdNEW_Click(eventSender, eventArgs)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Activated fires every time the form regains focus, so without the flag, switching windows
    ''' would wipe whatever was being typed.
    ''' </summary>
    Private Sub frmPass_Activated(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        If beginform Then
            Exit Sub
        End If

        beginform = True
        cmdNEW_Click(eventSender, eventArgs)
    End Sub

End Class
