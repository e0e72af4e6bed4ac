' Checks the program's text helpers with no database: INI reads, writes and deletes on a file in a
' fresh temporary folder, phone formatting, lookup of fields in a pipe-separated registration
' reply, and number extraction from text. Each test calls the helpers directly and compares their
' results, so the tests share no state.
Imports System.IO

''' <summary>Rules the jobs rest on that need no database.</summary>
Public Class LibraryTests
    <Fact>
    Public Sub IniFileReadWriteDelete()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "ini-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim ini As String = dir & "\POSPRO.INI"
        ' The file does not exist yet, so the read must return the default it is given.
        Assert.Equal("N", INIRead(ini, "CONFIG", "AUTOPRINT", "N"))
        INIWrite(ini, "ACCESS", "FILENAME", "PosData.MDB")
        INIWrite(ini, "ACCESS", "SYNC", "BOTHWAYS")
        INIWrite(ini, "CONFIG", "AUTOPRINT", "Y")
        Assert.Equal("PosData.MDB", INIRead(ini, "ACCESS", "FILENAME"))
        Assert.Equal("Y", INIRead(ini, "CONFIG", "AUTOPRINT", "N"))
        Assert.Equal("ONEWAY", INIRead(ini, "ACCESS", "MISSING", "ONEWAY"))
        ' Deleting one key leaves the other keys of its section. Deleting the whole section leaves
        ' the other section both readable and in the file.
        INIDelete(ini, "ACCESS", "SYNC")
        Assert.Equal("", INIRead(ini, "ACCESS", "SYNC"))
        Assert.Equal("PosData.MDB", INIRead(ini, "ACCESS", "FILENAME"))
        INIDelete(ini, "ACCESS")
        Assert.Equal("", INIRead(ini, "ACCESS", "FILENAME"))
        Assert.Equal("Y", INIRead(ini, "CONFIG", "AUTOPRINT"))
        Assert.Contains("[CONFIG]", File.ReadAllText(Path.Combine(dir, "POSPRO.INI")))
    End Sub

    <Fact>
    Public Sub PhoneNumbersAreFormatted()
        Assert.Equal("(555) 123-4567", format_phone("1-555-123-4567"))
        Assert.Equal("(555) 123-4567", format_phone("555.123.4567 x"))
    End Sub

    <Fact>
    Public Sub RegistrationReplyIsParsed()
        Dim reply As String = "COMPNAME:Bowl Inc|COMPOWNER:Pat Lee|RESPONSE:ABCDEFGH|STATUS:OK|"
        Assert.Equal("Bowl Inc", ASSIGN_LICENSE_GET(reply, "COMPNAME"))
        Assert.Equal("OK", ASSIGN_LICENSE_GET(reply, "STATUS"))
        Assert.Equal("", ASSIGN_LICENSE_GET(reply, "MISSING"))
    End Sub

    <Fact>
    Public Sub NumbersAreCleanedFromText()
        ' The expected values show the rules. VN gives 12 for $12.50 and 0 for DBNull. VN2 keeps
        ' the sign and the cents, so -$12.50 gives -12.5, and it gives 0 for text with no digits.
        Assert.Equal("12", VN("$12.50"))
        Assert.Equal("-3", VN("-3", True))
        Assert.Equal("0", VN(DBNull.Value))
        Assert.Equal(-12.5, VN2("-$12.50"))
        Assert.Equal(0.0, VN2("abc"))
    End Sub
End Class
