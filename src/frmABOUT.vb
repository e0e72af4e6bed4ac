Option Explicit On

Public Class frmABOUT
    Inherits System.Windows.Forms.Form

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.Close()
    End Sub

    Private Sub frmABOUT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label3.Text = "Copyright (c) 2005 - " & CType(Year(Now), String)
        ' Shows whatever the shared company values hold at load; later changes don't refresh an
        ' open form.
        lblcompanyname.Text = g_main_company_name
        lblcompanyowner.Text = g_main_company_owner
    End Sub

    Private Sub lblcapATKWEB_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblcapATKWEB.LinkClicked
        Dim bRet As Boolean
        Dim sREG_PATH As String
        Dim oReg As New CReg
        Dim sDATA As Object

        ' Starting empty lets the checks below detect a lookup that found nothing.
        sDATA = ""
        ' An App Paths key's default value holds the browser executable's full path.
        sREG_PATH = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\IEXPLORE.EXE"
        oReg.ReadValue(oReg.HKeyLocalMachine, sREG_PATH, "", sDATA)

        ' Tries a second browser only when the first lookup found nothing.
        If sDATA = "" Then
            sREG_PATH = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\NETSCP.EXE"
            oReg.ReadValue(oReg.HKeyLocalMachine, sREG_PATH, "", sDATA)
        End If

        ' If neither is found, the click silently does nothing.
        If sDATA <> "" Then
            ' Quoting keeps a path with spaces as one token, and the site address follows as its
            ' argument.
            Shell(Chr(34) & sDATA & Chr(34) & " http://www.atksolutions.com", AppWinStyle.NormalFocus)
        End If
    End Sub

    ''' <summary>
    ''' Repeats the link handler's lookup and launch, so clicking the logo acts the same.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Dim bRet As Boolean
        Dim sREG_PATH As String
        Dim oReg As New CReg
        Dim sDATA As Object

        sDATA = ""
        sREG_PATH = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\IEXPLORE.EXE"
        oReg.ReadValue(oReg.HKeyLocalMachine, sREG_PATH, "", sDATA)

        If sDATA = "" Then
            sREG_PATH = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\NETSCP.EXE"
            oReg.ReadValue(oReg.HKeyLocalMachine, sREG_PATH, "", sDATA)
        End If

        If sDATA <> "" Then
            Shell(Chr(34) & sDATA & Chr(34) & " http://www.atksolutions.com", AppWinStyle.NormalFocus)
        End If
    End Sub
End Class
