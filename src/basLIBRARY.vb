' Wraps the Windows private-profile API to read, write and delete INI entries, and adds helpers
' that turn database nulls into empty strings, strip text down to numbers, fit a string into a
' printed width and copy rows between DataTables by column name. Every INI overload calls either
' the four-argument INIRead or WritePrivateProfileString directly, passing Nothing to widen the
' scope from one key to a section or to the whole file. Both DataTable copiers use the same
' column-matching loop, and the keyed one also updates existing rows and removes unmatched ones.
Imports System.Runtime.InteropServices
Module basLIBRARY

    '-- this function sets up the api call to write to the ini file
    Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" _
        Alias "WritePrivateProfileStringW" _
        (<MarshalAs(UnmanagedType.LPTStr)> ByVal lpApplicationName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpKeyName As String, _
        <MarshalAs(UnmanagedType.LPTStr)> ByVal lpString As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String) As Int32
    '-- this function sets up the api call to read from the ini file
    Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" _
        Alias "GetPrivateProfileStringW" _
        (<MarshalAs(UnmanagedType.LPTStr)> ByVal lpApplicationName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpKeyName As String, _
        <MarshalAs(UnmanagedType.LPTStr)> ByVal lpDefault As String, ByVal lpReturnedString As String, _
        ByVal nSize As Int32, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String) As Int32

    ''' <summary>
    ''' GetPrivateProfileString writes into the 1024-space buffer and returns how many characters it
    ''' copied, without the trailing null. When the key is missing the API copies the default
    ''' instead, so a default of "x" gives "x", while an empty default gives rtn = 0 and an empty
    ''' result. Values longer than the buffer come back cut short.
    ''' </summary>
    Function INIRead(ByVal INIPath As String, ByVal SectionName As String, _
                   ByVal KeyName As String, ByVal DefaultValue As String) As String
        '-- this function does the actual reading of the ini file
        Dim rtn As Integer
        '--create a string with 1024 spaces
        Dim str As String = Space(1024)
        rtn = GetPrivateProfileString(SectionName, KeyName, DefaultValue, str, str.Length, _
                                      INIPath)
        If rtn > 0 Then
            ' For a stored value "abc" the API returns 3, so only "abc" is kept and the remaining
            ' padding spaces are dropped.
            Return str.Substring(0, rtn)
        Else
            Return ""
        End If

    End Function

    Function INIRead(ByVal INIPath As String, ByVal SectionName As String, _
                    ByVal KeyName As String) As String

        'read without default value
        Return INIRead(INIPath, SectionName, KeyName, "")
    End Function

    ''' <summary>
    ''' With a Nothing key the API fills the buffer with every key name in the section, each ended
    ''' by a null character, so the result is one string of null-separated names.
    ''' </summary>
    Function INIRead(ByVal INIPath As String, ByVal SectionName As String) As String

        'read without key and default value
        Return INIRead(INIPath, SectionName, Nothing, "")
    End Function

    ''' <summary>
    ''' With both section and key Nothing the API returns every section name in the file in the same
    ''' null-separated form, cut short if it exceeds the buffer.
    ''' </summary>
    Function INIRead(ByVal INIPath As String) As String

        'read without Section or Key
        Return INIRead(INIPath, Nothing, Nothing, "")

    End Function

    Sub INIWrite(ByVal INIPath As String, _
               ByVal SectionName As String, _
               ByVal KeyName As String, _
               ByVal TheValue As String)

        'used to write a single key to a single section

        Dim rtn As Integer

        ' The API result is stored in rtn and not examined further.
        rtn = WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)

    End Sub

    Sub INIDelete(ByVal INIPath As String, _
                ByVal SectionName As String, _
                ByVal KeyName As String)

        'writing Nothing as the value deletes the key

        WritePrivateProfileString(SectionName, KeyName, Nothing, INIPath)

    End Sub

    Sub INIDelete(ByVal INIPath As String, _
              ByVal SectionName As String)

        'deleting a section deletes the section and all keys
        'contained in the section
        Dim rtn As Integer
        Dim Key As String = Nothing
        Dim Val As String = Nothing
        ' The Nothing key name is what makes the API remove the whole section rather than one key.
        rtn = WritePrivateProfileString(SectionName, Key, Val, INIPath)
    End Sub
    'USED TO CONVERT null to blank
    Function FN(ByVal st) As String
        ' DBNull gives ""; any other value is converted to String by late binding. Nothing also
        ' ends as "", because Nothing compares equal to "" in VB.
        If (IsDBNull(st)) Then
            Return ""
        Else
            FN = st
            If st = "" Then FN = ""
            Return FN
        End If
    End Function
    ''' <summary>
    ''' Same result as FN, but the comparison uses CStr, so a number such as 5 is compared as the
    ''' text "5"; a value CStr cannot convert throws to the caller.
    ''' </summary>
    Function FD(ByVal st) As String
        If (IsDBNull(st)) Then
            Return ""
        Else
            FD = st
            If CStr(st) = "" Then FD = ""
            Return FD
        End If
    End Function

    '-- TO TRIM NUMERICS ONLY
    Public Function VN(ByVal p_num As Object, Optional ByVal allow_neg As Boolean = False) As String
        Dim indx As Long
        Dim ch As String
        Dim str_num As String

        ' Keeps only digits and stops at the first decimal point, so the fraction is dropped, not
        ' rounded: "$1,234.56" gives "1234". With allow_neg a minus sign is kept wherever it
        ' appears, so "12-3" stays "12-3". DBNull, empty input, text without digits and any
        ' exception all give "0".
        Try
            If IsDBNull(p_num) Then p_num = 0
            If Len(p_num) = 0 Then
                VN = "0"
                Exit Function
            End If

            str_num = ""
            For indx = 1 To Len(p_num)
                ch = Mid(p_num, indx, 1)
                If ch = "." Then
                    Exit For
                End If
                If allow_neg = True Then
                    If ch = "-" Then str_num = str_num & ch
                End If
                If ch >= "0" And ch <= "9" Then str_num = str_num & ch
            Next
            If str_num.Trim.Length = 0 Then str_num = "0"

            Return str_num
        Catch ex As Exception
            Return "0"
        End Try

    End Function
    ''' <summary>
    ''' Unlike VN, every decimal point and minus sign is kept wherever it appears, and the result is
    ''' parsed with CDbl: "$1,234.50" becomes "1234.50" and then 1234.5. A leftover mix CDbl cannot
    ''' parse, such as "1.2.3", throws and the Catch returns 0.
    ''' </summary>
    Public Function VN2(ByVal p_num) As Double
        Dim indx As Long
        Dim ch As String
        Dim str_num As String

        Try
            If IsDBNull(p_num) Then p_num = 0
            If Len(p_num) = 0 Then
                Return 0.0
            End If
            str_num = ""
            For indx = 1 To Len(p_num)
                ch = Mid(p_num, indx, 1)
                If ch = "." Then str_num = str_num & ch
                If ch = "-" Then str_num = str_num & ch
                If ch >= "0" And ch <= "9" Then str_num = str_num & ch
            Next
            ' Assigning 0 to the String stores "0", so input with none of the kept characters
            ' returns 0.
            If str_num.Trim.Length = 0 Then str_num = 0

            Return CDbl(str_num)
        Catch ex As Exception
            Return 0.0
        End Try


    End Function
    '-- returns the longest start of the string whose printed width stays below the given width
    Public Function VSL(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal fnt As Font, ByVal p_st As String, ByVal p_lgt As Long) As String
        Dim indx As Long

        If Len(p_st) = 0 Then Return ""
        ' Prefixes are tried from the full string down to one character, and the first one
        ' narrower than p_lgt is returned. A string of n characters can therefore take up to n
        ' MeasureString calls. If even one character is too wide, the result is empty.
        For indx = Len(p_st) To 1 Step -1
            If e.Graphics.MeasureString(Mid(p_st, 1, indx), fnt).Width < p_lgt Then Return Mid(p_st, 1, indx)
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Appends one new row to dt2 for each dt1 row, copying values only for columns with exactly
    ''' the same name. dt1 columns absent from dt2 are skipped, and dt2 columns absent from dt1 keep
    ''' their defaults. Errors raised by dt2 constraints are not caught here.
    ''' </summary>
    Public Function COPY_DT_TO_DT(ByVal dt1 As DataTable, ByVal dt2 As DataTable)

        Dim j As Integer
        Dim i As Integer
        Dim strval As String
        Dim Object1 As Object

        Dim r1 As DataRow
        Dim r2 As DataRow
        For Each r1 In dt1.Rows
            r2 = dt2.NewRow
            Dim i1 As Integer
            For i1 = 0 To dt1.Columns.Count - 1
                strval = ""
                ' If no dt2 column has the same name, strval stays empty and the assignment below
                ' is skipped.
                For j = 0 To dt2.Columns.Count - 1
                    If dt1.Columns(i1).ColumnName = dt2.Columns.Item(j).ColumnName Then
                        strval = dt1.Columns(i1).ColumnName
                        Exit For
                    End If
                Next
                If strval <> "" Then r2.Item(strval) = r1.Item(strval)
            Next
            dt2.Rows.Add(r2)
        Next


    End Function
    ''' <summary>
    ''' Merges dt1 into dt2 by p_keyfield, which must exist in both tables. A dt1 row whose key
    ''' matches a dt2 row overwrites that row's shared columns; otherwise a new row is added.
    ''' Returns 1 on success and -1 after a message box on any exception.
    ''' </summary>
    Public Function COPY_DT_TO_DT_BYKEY(ByVal dt1 As DataTable, ByVal dt2 As DataTable, ByVal p_keyfield As String)

        Dim j As Integer
        Dim i As Integer
        Dim strval As String
        Dim Object1 As Object

        'r1 is the row on Dt1 
        '    r2 is the row on dt2 to be copied to
        Dim r1 As DataRow
        Dim r2 As DataRow

        Dim k As Integer
        Dim f As Integer
        Dim line As Integer = 0
        Try
            For Each r1 In dt1.Rows
                f = -1
                ' A DBNull key skips the search, so that row is always added as new. If several
                ' dt2 rows share the key, the loop does not stop at a match, and f ends on the
                ' last one.
                If Not IsDBNull(r1.Item(p_keyfield)) Then
                    If dt2.Rows.Count > 0 Then
                        line = 1
                        For k = 0 To dt2.Rows.Count - 1
                            If r1.Item(p_keyfield) = dt2.Rows(k).Item(p_keyfield) Then f = k
                        Next
                        line = 2
                    End If
                End If

                If f = -1 Then
                    r2 = dt2.NewRow
                Else
                    r2 = dt2.Rows(f)
                End If
                line = 3
                For i = 0 To dt1.Columns.Count - 1
                    strval = ""
                    For j = 0 To dt2.Columns.Count - 1
                        If dt1.Columns(i).ColumnName = dt2.Columns.Item(j).ColumnName Then
                            strval = dt1.Columns(i).ColumnName
                            Exit For
                        End If
                    Next
                    If strval <> "" Then r2.Item(strval) = r1.Item(strval)
                Next
                ' Only a row built by NewRow is added; an existing row was already changed in
                ' place.
                If f = -1 Then dt2.Rows.Add(r2)
            Next

            ' Unmatched dt2 rows are removed only when the counts differ. Example: dt1 has keys 1
            ' and 2 and dt2 has keys 2 and 3. Key 1 is added and key 2 updated, so dt2 holds three
            ' rows against two, and the row with key 3 is deleted.
            If dt1.Rows.Count <> dt2.Rows.Count Then 'there is row on dr2 not on dt1
                f = -1
                ' Select() returns an array of rows, so calling Delete inside the loop does not
                ' change the sequence being iterated.
                For Each r2 In dt2.Select()
                    f = -1
                    For Each r1 In dt1.Rows
                        If r1.Item(p_keyfield) = r2.Item(p_keyfield) Then f = 1
                    Next
                    If f = -1 Then 'row on dt2 is not on dr1
                        r2.Delete()
                    End If
                Next
            End If
            Return 1
        Catch ex As Exception
            ' line records the last phase reached (1 while searching dt2, 2 after the search, 3
            ' while copying columns), and strval holds the last matched column name.
            MsgBox(ex.Message & " at line: " & line & strval)
            Return -1

        End Try
    End Function

End Module
