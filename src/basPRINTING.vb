Option Strict Off
Option Explicit On
Imports System
''' <summary>
''' Keeps the printing state in module-wide fields, which a PrintPage handler's calls to these
''' helpers share. A data grid's first table style is copied into parallel column arrays so a report
''' can place each column. Text is drawn, or only measured when the flags hold X, with a font built
''' from myfontname, and the vertical cursor mycurrenty moves as rows are printed. Wrapped printing
''' breaks text into lines through P_TEXTWRAP before drawing each line one font height lower. Line
''' splitting reads words through a static position shared by all callers, so each new string must
''' start with reset set to True.
''' </summary>
Module basPRINTING
    Public prfont As font
    Public myfontname As String
    Public myfontsize As Long
    Public currow As Long
    Public curcount As Long
    Public printinv As Long
    Public pagenum As Long
    Public pagecount As Long
    ''' <summary>
    ''' Vertical cursor: P_PRINT and P_BOXPRINT set it to the row below what they printed, and
    ''' P_PRINT with X adds one font height to it.
    ''' </summary>
    Public mycurrenty As Long
    Public print_field_count As Integer
    ''' <summary>
    ''' These arrays are filled from index 1 to print_field_count by P_LOAD_ARRAY, so index 0 is
    ''' never written there.
    ''' </summary>
    Public print_field_width(20) As Integer
    Public print_field_pos(20) As Integer
    Public print_field_headertext(20) As String
    Public print_field_mappingname(20) As String
    Public print_field_justify(20) As String
    Public print_field_format(20) As String

    ' LOADS THE DETAILS ARRAY FROM THE DATA GRID
    Public Sub P_LOAD_ARRAY(ByVal dt As DataTable, ByVal dg As DataGrid)
        Dim p_counter As Integer
        Dim tot_lgth As Integer
        print_field_count = 0
        ' The first column starts 30 units in, and each later column starts where the one before
        ' it ends.
        tot_lgth = 30
        Try
            For p_counter = 0 To 20
                print_field_count = print_field_count + 1
                print_field_pos(print_field_count) = tot_lgth
                print_field_headertext(print_field_count) = dg.TableStyles(0).GridColumnStyles(p_counter).HeaderText
                print_field_mappingname(print_field_count) = dg.TableStyles(0).GridColumnStyles(p_counter).MappingName
                ' Widths are widened by a tenth and rounded to Integer, so widths 100 and 50 give
                ' 110 and 55 at positions 30 and 140.
                print_field_width(print_field_count) = dg.TableStyles(0).GridColumnStyles(p_counter).Width * 1.1
                tot_lgth = tot_lgth + print_field_width(print_field_count)
            Next
        Catch ex As Exception
            ' The count was raised before the failing access, so it is taken back. This happens
            ' when the grid runs out of columns or when index 21 overflows the arrays, which
            ' leaves at most 20 columns.
            print_field_count = print_field_count - 1
        End Try
    End Sub

    Public Sub P_SETFONT(ByVal p_fontname As String)
        myfontname = p_fontname
        ' vbEmpty converts to zero, so the size is cleared.
        myfontsize = vbEmpty
    End Sub

    Public Function P_SIZEWIDTH(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal p_st As String, ByVal fnt As Font, ByVal lgth As Long) As String
        Dim siz As SizeF
        p_st = p_st.Trim
        siz = e.Graphics.MeasureString(p_st, fnt)
        ' One character is cut from the end until the measured width is no more than lgth.
        While siz.Width > lgth
            p_st = Mid(p_st, 1, Len(p_st) - 1)
            siz = e.Graphics.MeasureString(p_st, fnt)
        End While
        Return p_st
    End Function

    ' prints x= text formatted text at co-ordinate x,y
    ' from x= 0 to x= prselect.printables
    ' with font name font name size myfontsize 
    ' and justifies it with:  ; = no line padding
    ' X  = does not print; returns the row below the current row
    ' I  = italics
    ' B  = bold
    ' U  = underline
    ' returns the next row when X is given
    Public Function P_PRINT(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal p_text As String, ByVal p_x As Long, ByVal p_y As Long, ByVal p_fontsize As Long, ByVal p_flags As String) As Long
        Dim p_sz As SizeF
        Dim p_font As Font
        Dim p_fontstyle As FontStyle
        Dim p_nextrow As Long
        p_fontstyle = 0
        If InStr(p_flags, "I") > 0 Then p_fontstyle = p_fontstyle Or FontStyle.Italic
        If InStr(p_flags, "B") > 0 Then p_fontstyle = p_fontstyle Or FontStyle.Bold
        If InStr(p_flags, "U") > 0 Then p_fontstyle = p_fontstyle Or FontStyle.Underline
        ' A non-negative x draws at that point. An x of -1 centres the text on the page instead.
        If p_x >= 0 Then
            p_font = New Font(myfontname, p_fontsize, p_fontstyle)
            If InStr(p_flags, "X") = 0 Then e.Graphics.DrawString(p_text, p_font, System.Drawing.Brushes.Black, p_x, p_y)
        End If

        If p_x = -1 Then
            p_sz = New SizeF
            p_font = New Font(myfontname, p_fontsize, p_fontstyle)
            p_sz = e.Graphics.MeasureString(p_text, p_font)
            ' A page 850 wide and text 300 wide give x = 275.
            p_x = (e.PageSettings.Bounds.Width - p_sz.Width) / 2
            If InStr(p_flags, "X") = 0 Then e.Graphics.DrawString(p_text, p_font, System.Drawing.Brushes.Black, p_x, p_y)
        End If
        ' With X, nothing is drawn and mycurrenty is left unchanged, and the row below it is
        ' returned. Otherwise the function returns 0 and moves mycurrenty to p_y, plus one font
        ' height unless the flags hold a semicolon.
        If InStr(p_flags, "X") > 0 Then
            p_nextrow = mycurrenty + p_font.Height
            P_PRINT = p_nextrow
        Else
            mycurrenty = p_y
            If InStr(p_flags, ";") = 0 Then mycurrenty = mycurrenty + p_font.Height
        End If
        p_font.Dispose()
    End Function

    ' wraps text to a width of lgth
    ' prints XY formatted text at co-ordinate xy
    ' from X=0 to X= prselect.printables
    ' with font name font name size myfontsize 
    ' and justifies it with:  ; = no line padding
    ' I  = italics
    ' B  = bold
    ' U  = underline
    ' returns the next row
    Public Function P_BOXPRINT(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal p_text As String, ByVal p_x As Long, _
                             ByVal p_y As Long, ByVal p_lgth As Long, ByVal p_fontsize As Long, ByVal p_flags As String) As Long
        Dim p_fontstyle As FontStyle = 0
        Dim p_arr(100) As String
        Dim p_num As Long
        Dim p_curr As Long
        Dim p_onerowlower As Long
        Dim p_font As Font

        If InStr(p_flags, "I") > 0 Then p_fontstyle = p_fontstyle Or FontStyle.Italic
        If InStr(p_flags, "B") > 0 Then p_fontstyle = p_fontstyle Or FontStyle.Bold
        If InStr(p_flags, "U") > 0 Then p_fontstyle = p_fontstyle Or FontStyle.Underline
        p_font = New Font(myfontname, p_fontsize, p_fontstyle)

        ' p_arr has 101 slots, and P_TEXTWRAP must not produce more lines than that.
        p_num = P_TEXTWRAP(e, p_text, p_font, p_lgth, p_arr)
        p_curr = p_y
        If p_num = 1 Then
            If InStr(p_flags, "X") = 0 Then e.Graphics.DrawString(p_arr(0), p_font, System.Drawing.Brushes.Black, p_x, p_curr)
            p_curr = p_curr + p_font.Height
        Else
            ' When P_TEXTWRAP returns 0, nothing is drawn and p_y comes back unchanged.
            For p_onerowlower = 0 To p_num - 1
                If InStr(p_flags, "X") = 0 Then e.Graphics.DrawString(p_arr(p_onerowlower), p_font, System.Drawing.Brushes.Black, p_x, p_curr)
                p_curr = p_curr + p_font.Height
            Next
        End If
        ' Even with X, the returned value is the row below the last line, so callers can size a
        ' block before drawing it.
        If InStr(p_flags, ";") = 0 And InStr(p_flags, "X") = 0 Then mycurrenty = p_curr
        p_font.Dispose()
        Return p_curr
    End Function

    Public Function P_TEXTWRAP(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal p_st As String, ByVal fnt As Font, ByVal p_maxwid As Long, ByRef p_arr() As String) As Long
        Dim siz As SizeF
        Dim i, j, o As Integer
        Dim lasti As Integer
        Dim p_teststring As String
        ' Line breaks become spaces, so wrapping only ever splits at width.
        p_st = p_st.Replace(vbCr, " ")
        p_st = p_st.Replace(vbLf, " ")
        siz = e.Graphics.MeasureString(p_st, fnt)
        If siz.Width <= p_maxwid Then
            p_arr(0) = p_st
            Return 1
        End If
        ' The added space lets the last word end like the others. A prefix one character shorter
        ' than the rest is then the whole remaining text.
        p_st = p_st & " "
        o = 0
        ' The scan walks down from the full remainder to the longest prefix that fits. After each
        ' line, i is set to the new remainder's length, and Next lowers it by one.
        For i = Len(p_st) To 1 Step -1
            p_teststring = Mid(p_st, 1, i)
            siz = e.Graphics.MeasureString(p_teststring, fnt)
            If siz.Width <= p_maxwid Then
                If i + 1 = Len(p_st) Then
                    p_arr(o) = p_st
                    Return o + 1
                Else
                    lasti = 0
                    Try
                        ' The scan looks back up to 15 characters for a space. If Mid's start
                        ' falls below 1 it throws, and the catch leaves lasti at 0, so the word is
                        ' split where the width ran out.
                        If Mid(p_teststring, Len(p_teststring), 1) <> " " Then
                            For j = 1 To 15
                                If Mid(p_teststring, Len(p_teststring) - j, 1) = " " Then
                                    lasti = j
                                    Exit For
                                End If
                            Next j
                        End If
                    Catch
                    End Try
                    ' For "the quick brown fox " where "the quick brow" fits, lasti is 4, so the
                    ' line is "the quick " and the rest is "brown fox ".
                    p_arr(o) = Mid(p_teststring, 1, Len(p_teststring) - lasti)
                    p_st = Mid(p_st, i + 1 - lasti, Len(p_st))
                    i = Len(p_st)
                    If i = 0 Then Exit For
                    o = o + 1
                End If
            End If
        Next
        ' This is reached when even one character is wider than p_maxwid. The line being built is
        ' not stored.
        Return o

    End Function
    Public Function P_TEXTRJUST(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal p_st As String, ByVal fnt As Font, ByVal p_maxwid As Long) As String
        Dim siz As SizeF
        siz = e.Graphics.MeasureString(p_st, fnt)
        If siz.Width >= p_maxwid Then Return p_st
        ' Spaces are added on the left until the width reaches p_maxwid, so the result may pass it
        ' by less than one space.
        While siz.Width < p_maxwid
            p_st = " " & p_st
            siz = e.Graphics.MeasureString(p_st, fnt)
        End While
        Return p_st
    End Function

    Public Function P_GETNEXTLINE(ByVal st As String, ByVal lgth As Long, Optional ByVal reset As Boolean = False) As String
        Static my_startstr As String
        Dim linest As String
        Dim wordst As String
        If my_startstr = "" Then my_startstr = st
        linest = ""
        ' Only the first word read uses reset, and later words continue from the shared position.
        wordst = P_GETNEXTWORD(st, lgth, reset)
        While wordst <> ""
            linest = linest & wordst
            ' The word that reaches lgth is kept, so a line can be longer than lgth. For "one two
            ' three" with lgth 6, this gives "one two" and then "three".
            If linest.Length >= lgth Then Return Trim(linest)
            wordst = P_GETNEXTWORD(st, lgth)
        End While
        P_GETNEXTLINE = Trim(linest)
    End Function
    Public Function P_GETNEXTWORD(ByVal st As String, ByVal lgth As Long, Optional ByVal reset As Boolean = False) As String
        ' Static, so the position carries over between calls and between strings until reset is
        ' passed.
        Static pos As Integer
        If reset Then pos = 0
        If pos >= st.Length Then Return ""
        ' Separators before a word, such as the space after the previous word, are included in it.
        ' For "ab, cd" this gives "ab," and then " cd".
        While Not Char.IsLetterOrDigit(st.Chars(pos))
            P_GETNEXTWORD = P_GETNEXTWORD & st.Chars(pos)
            pos = pos + 1
            If pos >= st.Length Then Return P_GETNEXTWORD
        End While
        ' Reading stops at whitespace without consuming it, so that whitespace leads the next
        ' word.
        While Not Char.IsWhiteSpace(st.Chars(pos))
            P_GETNEXTWORD = P_GETNEXTWORD & st.Chars(pos)
            pos = pos + 1
            If pos >= st.Length Then Return P_GETNEXTWORD
        End While
    End Function

End Module
