' Checks a serial number against a remote registration service and keeps the outcome in
' module-level globals that other code reads. lic_check_serial first builds a machine identifier
' with GET_OSID_LOCAL, which reads a binary registry value through GetBinaryValue. It then sends
' the serial and identifier in a web request, splits the reply with GET_REGITEM, fills the g_lic_
' fields and returns a status word. The last two functions turn a string into Base64 of its ASCII
' bytes and back again.
Imports Microsoft.Win32
Module modLic
    Public g_stop As Boolean
    Public g_lookupkeyword As String
    Public g_reportid As Long

    Public g_lic_serialnumber As String
    Public g_lic_foundreg As Boolean
    Public g_lic_displayname As String
    Public g_lic_companyname As String
    Public g_lic_lastname As String
    Public g_lic_firstname As String
    Public g_lic_osid As String
    Public g_lic_osid_local As String
    Public g_lic_status As String
    Public g_restart_timer As Long
    Public g_yahoo_error As Boolean

    ''' <summary>
    ''' Returns REGISTRATION_NOT_FOUND, MISSING_INFO, INVALID_OSID, OK or NO_CONNECTION; any
    ''' exception inside the Try, such as a failed download, becomes NO_CONNECTION.
    ''' </summary>
    Public Function lic_check_serial() As String
        Dim wb As New System.Net.WebClient
        Dim url As String
        Dim str_result As String

        g_lic_osid_local = GET_OSID_LOCAL()
        g_lic_serialnumber = g_serial_no

        Try
            url = "http://www.registration.example/checkreg.php?serialnumber=" & g_lic_serialnumber & "&osid=" & g_lic_osid_local
            Dim objUTF8 As New System.Text.UTF8Encoding()
            str_result = objUTF8.GetString(wb.DownloadData(url))

            If InStr(str_result, "REGISTRATION_NOT_FOUND") > 0 Then
                '-- NOT REGISTERED
                lic_check_serial = "REGISTRATION_NOT_FOUND"
                Exit Function
            End If

            ' The globals are filled before the status checks, so callers see the returned names
            ' even when the result is MISSING_INFO or INVALID_OSID.
            g_lic_companyname = GET_REGITEM(str_result, "COMPANYNAME")
            g_lic_lastname = GET_REGITEM(str_result, "LASTNAME")
            g_lic_firstname = GET_REGITEM(str_result, "FIRSTNAME")
            g_lic_osid = GET_REGITEM(str_result, "OSID")
            g_lic_status = GET_REGITEM(str_result, "STATUS")

            ' With no company name the display name is "first last"; otherwise it is "company
            ' (first last)" followed directly by the returned identifier.
            g_lic_displayname = g_lic_companyname
            If g_lic_companyname.Trim = "" Then
                g_lic_displayname = g_lic_firstname & " " & g_lic_lastname
            Else
                g_lic_displayname = g_lic_companyname & " (" & g_lic_firstname & " " & g_lic_lastname & ")" & g_lic_osid
            End If

            If g_lic_companyname.Trim = "" And g_lic_lastname.Trim = "" And g_lic_firstname.Trim = "" Then
                lic_check_serial = "MISSING_INFO"
                Exit Function
            End If

            If g_lic_status = "INVALID_OSID" Then
                lic_check_serial = g_lic_status
                Exit Function
            End If

            If g_lic_status = "FIRST_TIME" Then
            End If

            lic_check_serial = "OK"

        Catch ex As Exception
            lic_check_serial = "NO_CONNECTION"
        End Try

    End Function

    Public Function GET_OSID_LOCAL() As String
        Dim bytOSIDArray As Byte()
        Dim strProductID As String = ""

        bytOSIDArray = GetBinaryValue(Registry.LocalMachine, "SOFTWARE\\Microsoft\\Windows NT\\CurrentVersion", "DigitalProductId")

        If bytOSIDArray IsNot Nothing Then
            ' Takes the fifteen bytes starting at offset 52 and writes each as two uppercase hex
            ' digits, giving 30 characters; a byte of 10 becomes "0A". If the value cannot be
            ' read, the result is an empty string.
            For i As Integer = 0 To 14
                Dim strByte As String = bytOSIDArray(i + 52).ToString

                strByte = String.Format("{0:x2}", System.Convert.ToUInt32(strByte))
                strProductID = strProductID & strByte.ToUpper
            Next i
        Else
        End If

        GET_OSID_LOCAL = strProductID

    End Function

    ''' <summary>
    ''' Returns the named value of a subkey as a byte array, or Nothing when the subkey or value is
    ''' missing or reading throws; OpenSubKey opens the subkey read-only.
    ''' </summary>
    Public Function GetBinaryValue( _
      ByVal hiveKey As RegistryKey, _
      ByVal strSubKey As String, _
      ByVal binValue As String) As Byte()

        Dim objKeyValue As Object = Nothing
        Dim strLastErr As String
        Dim objCurrSubKey As Microsoft.Win32.RegistryKey = Nothing

        Try
            '** Open the specified subkey
            objCurrSubKey = hiveKey.OpenSubKey(strSubKey)
            If objCurrSubKey Is Nothing Then
                strLastErr = "Cannot open the specified sub-key"
                Return Nothing
            End If
            '** Get the specified value
            objKeyValue = objCurrSubKey.GetValue(binValue)
            If objKeyValue Is Nothing Then
                strLastErr = "Cannot open the specified value"
                Return Nothing
            End If
            objCurrSubKey.Close()
            hiveKey.Close()
        Catch e As Exception
            strLastErr = e.Message
            Return Nothing
        End Try

        strLastErr = Nothing
        Return CType(objKeyValue, Byte())
    End Function

    ''' <summary>
    ''' Expects NAME:value pairs each ended by "|". For "COMPANYNAME:abc|LASTNAME:def|" and item
    ''' LASTNAME, the text from the first match is cut at the next "|" to "LASTNAME:def", and
    ''' removing "LASTNAME:" leaves "def". A missing item or closing "|" gives "".
    ''' </summary>
    Public Function GET_REGITEM(ByVal p_st As String, ByVal p_item As String) As String
        Dim iPos As Integer
        Dim str_temp As String

        iPos = InStr(p_st, p_item)
        If iPos > 0 Then
            str_temp = Mid(p_st, iPos, Len(p_st))
            iPos = InStr(str_temp, "|")
            If iPos > 0 Then
                str_temp = Mid(str_temp, 1, iPos - 1)
                str_temp = Replace(str_temp, p_item & ":", "")
                Return str_temp
            End If
        End If

        Return ""

    End Function
    '------ ENCRYPTION/DECRYPTION

    Function GetEncryptedData(ByVal Data As String) As String
        Dim objSHA1 As New System.Security.Cryptography.SHA1Managed
        Dim bytData() As Byte
        Dim strMessage As String

        ' Returns Base64 of the ASCII bytes of Data, which GetDecryptedData reverses: "ab" becomes
        ' "YWI=". Characters outside ASCII are encoded as "?" and do not survive the round trip.
        Try
            '** Create the hash value
            Convert.ToBase64String(objSHA1.ComputeHash(System.Text.Encoding.ASCII.GetBytes(Data)))

            '** Convert message to a Byte array
            bytData = System.Text.Encoding.ASCII.GetBytes(Data)
            '** Convert Byte array to Base64 String
            strMessage = System.Convert.ToBase64String(bytData)
            Return strMessage
        Catch e As Exception
            Return ""
        End Try

    End Function
    Function GetDecryptedData(ByVal Data As String) As String
        Dim bytDeSData() As Byte
        Dim strDeSMessage As String

        ' Input that is not valid Base64 makes FromBase64String throw, and the function returns an
        ' empty string.
        Try
            '** Convert Base64 String back to Byte Array
            bytDeSData = System.Convert.FromBase64String(Data)
            '** Convert decrypted byte array to string
            strDeSMessage = System.Text.Encoding.ASCII.GetString(bytDeSData)
            Return strDeSMessage

        Catch e As Exception
            Return ""
        End Try

    End Function
End Module
