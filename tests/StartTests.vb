''' <summary>The start and the log-in, through MAIN's steps and frmMAIN as the program runs them.</summary>
Public Class StartTests
    Inherits UiTest
    <Fact>
    Public Sub StartReachesLoginAndAdminOpensTheMenus()
        Dim main As frmMAIN = StartMain()
        Assert.Equal("ADMIN", g_userid)
        Assert.Equal("RDPI", g_accesspriv)
        Assert.True(main.mnuMAINOPTIONS.Enabled)
        Assert.True(main.mnuMAINREPORTS.Visible)
        Assert.True(main.mnuMAINSETUP.Visible)
        Assert.Equal(1, Rows("SELECT * FROM POS_CUSTOMERS WHERE CUST_LASTNAME='*CASH'").Rows.Count)
        Add_Cash_Customer()
        Assert.Equal(1, Rows("SELECT * FROM POS_CUSTOMERS").Rows.Count)
    End Sub
End Class
