Imports Microsoft.VisualBasic
Public Class frmDemo

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' True from Load until Begin is clicked; Closing reads it, so closing the form any other way
    ''' ends the whole program.
    ''' </summary>
    Dim lcancel As Boolean
    
    Private Sub frmDemo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lstr As String
        lstr = "Welcome to the demo version of POS Pro Shop, a point-of-sales program for professional Pro Shop Owners.  "
        lstr = lstr & "This demo will allow you to enter a maximum of 5 customers and a total of 10 sales and products.  "
        lstr = lstr & "It will also allow you to display and report pertaining to any customer.  "
        lstr = lstr & vbNewLine & vbNewLine
        lstr = lstr & "Thank you for choosing POS Pro Shop!"
        Label1.Text = lstr
        ' Set here so that closing through the title bar exits the program instead of moving on.
        lcancel = True
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
         End
    End Sub

    ''' <summary>
    ''' End stops the process at once, and no later close code runs.
    ''' </summary>
    Private Sub frmDemo_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If lcancel = True Then
            End 

        End If
    End Sub

    Private Sub cmdBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBegin.Click
        ' Cleared before Close so that Closing lets the form shut and the program carries on past
        ' this screen.
        lcancel = False
        Me.Close()
    End Sub

    Private Sub lblcapATKWEB_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblcapATKWEB.LinkClicked
        Dim lclsreg As New CReg
        Dim lRegKey As String
        Dim lobj As Object = ""

        lRegKey = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\IEXPLORE.EXE"
        ' Reads the default value of the App Paths key as the browser path; the second key is
        ' tried only if this leaves lobj empty.
        lclsreg.ReadValue(lclsreg.HKeyLocalMachine, lRegKey, "", lobj)
        If lobj = "" Then
            lRegKey = "SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\NETSCP.EXE"
            lclsreg.ReadValue(lclsreg.HKeyLocalMachine, lRegKey, "", lobj)
        End If
        If lobj <> "" Then
            ' Quotes keep a path with spaces as one argument; Wait False returns without waiting
            ' for the browser.
            Shell("""" & lobj & """" & " http://www.possoftware.example", AppWinStyle.NormalFocus, False, -1)
        End If

    End Sub
End Class
