''' <summary>
''' Shown without waiting while ASSIGN_LICENSE checks the registration, then hidden by it.
''' </summary>
Public Class frmLoading
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
End Class
