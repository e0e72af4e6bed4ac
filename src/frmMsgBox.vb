Option Strict Off
Option Explicit On 
Public Class frmMsgBox
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmMsgBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Defaults to CANCEL, so closing the window without pressing a button leaves the choice as
        ' don't save.
        g_option = "CANCEL"
        Beep()
    End Sub

    Private Sub cmdSaveOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveOrder.Click
        ' Each button stores its choice before calling Close, so g_option already holds it once
        ' the dialog is gone.
        g_option = "SAVEORDER"
        Me.Close()
    End Sub

	Private Sub cmdSaveInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveInvoice.Click
        g_option = "SAVEINVOICE"
        Me.Close()
    End Sub

	Private Sub cmdNoCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNoCancel.Click
        ' Matches the Load default, so Don't Save and simply closing give the same result.
        g_option = "CANCEL"
        Me.Close()
    End Sub

End Class
