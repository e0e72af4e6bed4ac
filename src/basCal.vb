Module basCal

    ''' <summary>
    ''' Holds 301 slots. draw_cal fills indexes 0 to 251 and does not touch arr_calttid.
    ''' </summary>
    Public arr_calcelldate(300) As DateTime
    Public arr_calttid(300) As Long

    ''' <summary>
    ''' Draws a 7-by-6 grid of 100-pixel cells on the panel, with day names between y=40 and y=60.
    ''' Each week starts with a 17-pixel label band. Graphics from CreateGraphics is not kept, so a
    ''' repaint of the panel erases the drawing until this is called again.
    ''' </summary>
    Function draw_cal(ByVal p As Panel, ByVal p_curdate As DateTime)

        Dim m_xstart As Long = 0
        Dim m_ystart As Long = 0
        Dim m_col As Long = 100
        Dim m_row As Long = 100

        Dim m_g As Graphics = p.CreateGraphics
        m_g.Clear(Color.FromKnownColor(System.Drawing.KnownColor.Control))

        Dim m_pen As New Pen(Color.FromKnownColor(System.Drawing.KnownColor.Black), 1)
        Dim m_pen_blue_big As New Pen(Color.FromKnownColor(System.Drawing.KnownColor.DarkBlue), 1)
        Dim m_pen_blue_light As New Pen(Color.FromKnownColor(System.Drawing.KnownColor.SkyBlue), 1)

        Dim m_bold_font As New System.Drawing.Font("Arial", 10, FontStyle.Bold)

        Dim m_font_normal As New System.Drawing.Font("Arial", 10, FontStyle.Bold)

        Dim m_font_lil = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Regular)

        'fill screen
        m_g.FillRectangle(Brushes.Ivory, New Rectangle(0, 60, m_col * 7, m_row * 6))

        'cal box
        Dim m_x As Long
        Dim m_y As Long

        For m_y = 0 To 5

            m_g.FillRectangle(Brushes.LightBlue, New Rectangle(0, m_y * m_row + 60, m_col * 7, 17))

            For m_x = 0 To 7
                m_g.FillRectangle(Brushes.LightBlue, New Rectangle(0, m_y * m_row + 60, m_col * 7, 17))
            Next
        Next

        ' Eight lines at x=0, 100, …, 700 bound the seven columns.
        For m_x = 0 To 7
            m_g.DrawLine(m_pen_blue_big, m_x * m_col, 40, m_x * m_col, 6 * m_row + 60)
        Next
        m_g.DrawLine(m_pen_blue_big, 0, 40, 7 * m_col, 40)

        For m_y = 0 To 6
            m_g.DrawLine(m_pen_blue_big, 0, m_y * m_row + (60), 7 * m_col, m_y * m_row + 60) 'top line
        Next

        ' These lines mark the bottom of each week's label band, at 77, 177 and so on.
        For m_y = 0 To 5
            m_g.DrawLine(m_pen_blue_big, 0, m_y * m_row + (77), 7 * m_col, m_y * m_row + 77)
        Next

        m_g.DrawString("Sun", m_bold_font, Brushes.DarkBlue, 30, 43)
        m_g.DrawString("Mon", m_bold_font, Brushes.DarkBlue, 30 + (m_col * 1), 43)
        m_g.DrawString("Tue", m_bold_font, Brushes.DarkBlue, 30 + (m_col * 2), 43)
        m_g.DrawString("Wed", m_bold_font, Brushes.DarkBlue, 30 + (m_col * 3), 43)
        m_g.DrawString("Thu", m_bold_font, Brushes.DarkBlue, 30 + (m_col * 4), 43)
        m_g.DrawString("Fri", m_bold_font, Brushes.DarkBlue, 30 + (m_col * 5), 43)
        m_g.DrawString("Sat", m_bold_font, Brushes.DarkBlue, 30 + (m_col * 6), 43)


        ' The first of the month is built from its parts, so the culture's date order does not matter.
        Dim l_curdate As DateTime = New DateTime(p_curdate.Year, p_curdate.Month, 1)
        ' Sunday is 0, so a month starting on Wednesday (3) steps back three days to the Sunday
        ' before.
        l_curdate = DateAdd(DateInterval.Day, l_curdate.DayOfWeek * -1, l_curdate)

        Dim l_strdate As String
        Dim l_i As Long = 0

        For m_y = 0 To 5
            For m_x = 0 To 6

                ' Each cell's date fills six consecutive slots. Cell row*7+col covers indexes 6n
                ' to 6n+5, so row 1, column 2 (cell 9) fills 54 to 59.
                For i As Long = 0 To 5
                    arr_calcelldate(l_i) = l_curdate
                    l_i += 1
                Next i

                l_strdate = l_curdate.Day.ToString

                If l_curdate.Day = 1 Then
                    l_strdate = get_shortmon(l_curdate) & " " & l_curdate.Day.ToString
                End If

                ' The first cell and every first of the month show the month abbreviation, so the
                ' month is shown even when the grid starts in the previous month.
                If m_x = 0 And m_y = 0 Then
                    l_strdate = get_shortmon(l_curdate) & " " & l_curdate.Day.ToString
                End If

                m_g.DrawString(l_strdate, m_bold_font, Brushes.Black, 3 + (m_x * m_col), 61 + (m_y * m_row))

                l_curdate = DateAdd(DateInterval.Day, 1, l_curdate)
            Next

        Next

        m_font_lil.Dispose()
        m_font_normal.Dispose()
        m_bold_font.Dispose()
        m_pen_blue_light.Dispose()
        m_pen_blue_big.Dispose()
        m_pen.Dispose()
        m_g.Dispose()

    End Function

    Function get_shortmon(ByVal p_date As DateTime) As String

        Dim l_mon As String

        If p_date.Month = 1 Then
            l_mon = "Jan"
        ElseIf p_date.Month = 2 Then
            l_mon = "Feb"
        ElseIf p_date.Month = 3 Then
            l_mon = "Mar"
        ElseIf p_date.Month = 4 Then
            l_mon = "Apr"
        ElseIf p_date.Month = 5 Then
            l_mon = "May"
        ElseIf p_date.Month = 6 Then
            l_mon = "Jun"
        ElseIf p_date.Month = 7 Then
            l_mon = "Jul"
        ElseIf p_date.Month = 8 Then
            l_mon = "Aug"
        ElseIf p_date.Month = 9 Then
            l_mon = "Sep"
        ElseIf p_date.Month = 10 Then
            l_mon = "Oct"
        ElseIf p_date.Month = 11 Then
            l_mon = "Nov"
        ElseIf p_date.Month = 12 Then
            l_mon = "Dec"
        End If

        Return l_mon

    End Function

    ''' <summary>
    ''' Tries the given day, then up to five days earlier, and returns the first that parses. For
    ''' example, 2/31 fails, 2/30 fails, and 2/29 parses only in a leap year, otherwise 2/28. If all
    ''' six fail it falls back to the first of the month.
    ''' </summary>
    Function cal_adjust_date(ByVal p_mon As Long, ByVal p_day As Long, ByVal p_yr As Long) As DateTime

        For l_i = 0 To 5
            Dim l_err As Boolean
            Dim l_dte As DateTime

            Try
                l_err = False
                l_dte = New DateTime(CInt(p_yr), CInt(p_mon), CInt(p_day - l_i))
            Catch ex As Exception
                l_err = True
            End Try

            If l_err = False Then Return l_dte
        Next

        Return New DateTime(CInt(p_yr), CInt(p_mon), 1)

    End Function


End Module
