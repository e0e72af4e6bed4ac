''' <summary>The start and the log-in, through MAIN's steps and frmMAIN as the program runs them.</summary>
Public Class StartTests
    Inherits UiTest
    <Fact>
    Public Sub StartReachesLoginAndAdminOpensTheMenus()
        Dim main As frmMAIN = StartMain()
        Assert.Equal("ADMIN", g_userid)
        Assert.EndsWith(";Jet OLEDB:Database Password=" & INIRead(g_inifile, "ACCESS", "PASSWORD") & ";", mdbconn) ' the password is a setting
        Assert.Equal("RDPI", g_accesspriv)
        Assert.True(main.mnuMAINOPTIONS.Enabled)
        Assert.True(main.mnuMAINREPORTS.Visible)
        Assert.True(main.mnuMAINSETUP.Visible)
        Assert.Equal(1, Rows("SELECT * FROM POS_CUSTOMERS WHERE CUST_LASTNAME='*CASH'").Rows.Count)
        Add_Cash_Customer()
        Assert.Equal(1, Rows("SELECT * FROM POS_CUSTOMERS").Rows.Count)
    End Sub

    <Fact>
    Public Sub MainAndEndOfDayFormsShowWhatTheyLayOut()
        Dim main As frmMAIN = StartMain()
        Assert.Empty(Outside(main, main))
        Dim totals() As Label = {main.lblcapSUBTOTAL, main.lblSUBTOTAL, main.lblcapTAX, main.lblTAX, main.lblcapTOTAL, main.lblTOTAL, main.lblcapTOTAL_DUE, main.lblTOTAL_DUE}
        Assert.Empty(totals.Where(Function(l) Not Drawn(l)).Select(Function(l) l.Name))
        Work(Sub() main.mnuREP_ENDOFDAY.PerformClick(), Sub(f) Assert.Empty(Outside(f, f)))
    End Sub

    ''' <summary>
    ''' The visible controls under c that show something (text, a box, a button) and do not lie inside
    ''' the form's client area. Controls parked left of the form, lines and pictures are left out.
    ''' </summary>
    Private Shared Function Outside(ByVal form As Form, ByVal c As Control) As IEnumerable(Of String)
        Dim found As New List(Of String)
        For Each x As Control In c.Controls
            If Not x.Visible OrElse x.Left < 0 OrElse TypeOf x Is PictureBox Then Continue For
            If x.HasChildren AndAlso Not TypeOf x Is DataGrid Then found.AddRange(Outside(form, x)) : Continue For
            If TypeOf x Is Label AndAlso x.Text.Trim() = "" Then Continue For
            If Not form.ClientRectangle.Contains(form.RectangleToClient(c.RectangleToScreen(x.Bounds))) Then found.Add(x.Name)
        Next
        Return found
    End Function

    ''' <summary>Whether the label, drawn as on screen, has pixels of its text colour.</summary>
    Private Shared Function Drawn(ByVal l As Label) As Boolean
        Using b As New Drawing.Bitmap(l.Width, l.Height)
            l.DrawToBitmap(b, New Drawing.Rectangle(0, 0, l.Width, l.Height))
            For x = 0 To b.Width - 1
                For y = 0 To b.Height - 1
                    Dim p As Drawing.Color = b.GetPixel(x, y)
                    If Math.Abs(CInt(p.R) - l.ForeColor.R) + Math.Abs(CInt(p.G) - l.ForeColor.G) + Math.Abs(CInt(p.B) - l.ForeColor.B) < 60 Then Return True
                Next
            Next
        End Using
        Return False
    End Function
End Class
