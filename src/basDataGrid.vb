Imports system.windows.forms
#Region "Custom DataGrid Styles"

module basDataGrid

    ''' <summary>
    ''' Paints each cell in up to three layers, each drawn over the last: white for every cell,
    ''' light steel blue when the column is highlighted, then yellow when the row matches
    ''' basMAIN.g_currentrowindex. A highlighted column on the current row therefore ends yellow.
    ''' </summary>
    Public Class DataGridColoredTextBoxColumn : Inherits DataGridTextBoxColumn

        ''' <summary>
        ''' The properties below are Long but these fields are Boolean, so setting any nonzero value
        ''' turns the flag on, and reading it back gives -1 for True and 0 for False.
        ''' </summary>
        Dim thighlightcolumn As Boolean = False
        Dim tprodpartcolumn As Boolean = False

        Public Property highlightcolumn() As Long
            Get
                Return thighlightcolumn
            End Get
            Set(ByVal Value As Long)
                thighlightcolumn = Value
            End Set
        End Property

        Public Property prodpartcolumn() As Long
            Get
                Return tprodpartcolumn
            End Get
            Set(ByVal Value As Long)
                tprodpartcolumn = Value
            End Set
        End Property

        ''' <summary>
        ''' The grid's own brushes are replaced before the first paint, so its selection and
        ''' alternating colours never reach this column. The Finally block paints once more with
        ''' whichever brushes were assigned last.
        ''' </summary>
        Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As System.Drawing.Brush, ByVal foreBrush As System.Drawing.Brush, ByVal alignToRight As Boolean)
            Try
                backBrush = Brushes.White
                foreBrush = Brushes.Black
                MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)

                If thighlightcolumn = True Then
                    backBrush = Brushes.LightSteelBlue
                    foreBrush = Brushes.Black
                    MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)
                End If

                ' Every column of this type compares against the same shared index, so the yellow
                ' row moves in all of them when that field changes.
                If basMAIN.g_currentrowindex = rowNum Then
                    backBrush = Brushes.Yellow
                    foreBrush = Brushes.Black
                    MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)
                End If

            Catch ex As Exception
                Debug.WriteLine(ex.Message)
            Finally
                ' This runs after success and after a logged error alike, so a cell still ends up
                ' painted with the last brushes set before any failure.
                MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)
            End Try
        End Sub

    End Class

    ''' <summary>
    ''' Works the same way as DataGridColoredTextBoxColumn but follows basMAIN.g_currentrowindex2,
    ''' so a second grid can mark its own current row without affecting the first.
    ''' </summary>
    Public Class DataGridColoredTextBoxColumn2 : Inherits DataGridTextBoxColumn

        Dim thighlightcolumn As Boolean = False

        Public Property highlightcolumn() As Long
            Get
                Return thighlightcolumn
            End Get
            Set(ByVal Value As Long)
                thighlightcolumn = Value
            End Set
        End Property

        Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As System.Drawing.Brush, ByVal foreBrush As System.Drawing.Brush, ByVal alignToRight As Boolean)
            Try

                backBrush = Brushes.White
                foreBrush = Brushes.Black

                MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)

                If thighlightcolumn = True Then
                    backBrush = Brushes.LightSteelBlue
                    foreBrush = Brushes.Black
                    MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)

                End If

                If basMAIN.g_currentrowindex2 = rowNum Then
                    backBrush = Brushes.Yellow
                    foreBrush = Brushes.Black
                    MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)
                End If

            Catch ex As Exception
                Debug.WriteLine(ex.Message)
            Finally
                MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)
            End Try
        End Sub

    End Class

    ''' <summary>
    ''' Draws wrapped cell text and makes rows taller to fit it. It does this by reading and writing
    ''' the Height of the grid's non-public row objects through reflection.
    ''' </summary>
    Public Class MultiLineColumn : Inherits DataGridTextBoxColumn
        ''' <summary>
        ''' dg is only set on this column's first Paint. Until then Edit and GetHeightList cannot
        ''' run, and AutoAdjustHeight cannot repaint the grid.
        ''' </summary>
        Private WithEvents dg As DataGrid
        Private WithEvents cm As CurrencyManager
        Private mTxtAlign As HorizontalAlignment
        Private mDrawTxt As StringFormat
        Private mbAdjustHeight As Boolean
        Private m_intPreEditHeight As Integer
        Private m_rownum As Integer
        ''' <summary>
        ''' Holds the grid's internal row objects, indexed by row number in Paint, so it must be
        ''' rebuilt whenever the grid replaces its rows.
        ''' </summary>
        Private arHeights As ArrayList

        ''' <summary>
        ''' Calls the grid's non-public get_DataGridRows getter through reflection and rebuilds
        ''' arHeights from the array it returns.
        ''' </summary>
        Private Sub GetHeightList()
            Dim c As Reflection.MethodInfo = dg.GetType.GetMethod("get_DataGridRows", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.FlattenHierarchy)
            Dim arHeightsObj As Array
            Dim _DataGridRelationshipRow As Object
            arHeightsObj = CType(c.Invoke(dg, Nothing), Array)
            arHeights = New ArrayList
            For Each _DataGridRelationshipRow In arHeightsObj
                ' Only objects whose ToString ends with that type name are kept. Indexes in
                ' arHeights match row numbers only while every earlier entry passes this test.
                If _DataGridRelationshipRow.ToString.EndsWith("DataGridRelationshipRow") Then arHeights.Add(_DataGridRelationshipRow)
            Next
        End Sub

        Public Sub New()
            mDrawTxt = New StringFormat
            mTxtAlign = HorizontalAlignment.Left
            '<--- Sets default alignemnt to left mimicing standard textbox style
            mDrawTxt.Alignment = StringAlignment.Near
            mbAdjustHeight = True
        End Sub

        ''' <summary>
        ''' After the base editor opens, it sets alignment and multi-line mode on the edit box. It
        ''' then reapplies every row height and forces the grid to lay out again.
        ''' </summary>
        Protected Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As System.Drawing.Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
            MyBase.Edit(source, rowNum, bounds, [readOnly], instantText, cellIsVisible)
            Me.TextBox.TextAlign = mTxtAlign 'New code to set alignment of edited item
            Me.TextBox.Multiline = mbAdjustHeight 'New code to allow editng multi lined content
            Dim NoRowsInDataTable As Integer
            If TypeOf Me.dg.DataSource Is DataTable Then
                NoRowsInDataTable = CType(Me.dg.DataSource, DataTable).Rows.Count
            ElseIf TypeOf Me.dg.DataSource Is DataView Then
                NoRowsInDataTable = CType(Me.dg.DataSource, DataView).Count
            ElseIf TypeOf Me.dg.DataSource Is ArrayList Then
                NoRowsInDataTable = CType(Me.dg.DataSource, ArrayList).Count
            ElseIf TypeOf Me.dg.DataSource Is Collection Then
                ' A Collection data source is counted here; any other source leaves the
                ' count at zero.
                NoRowsInDataTable = CType(Me.dg.DataSource, Collection).Count
            End If
            ' The row count only goes to debug output and is not used to size anything.
            Debug.WriteLine(NoRowsInDataTable)
            Debug.WriteLine(rowNum)
            Debug.WriteLine("New Row")
            Dim k, t As Integer
            ' Each Height is read and written back unchanged, so whatever the setter does runs
            ' again without changing the stored value.
            For k = 0 To arHeights.Count - 1
                Dim p As Reflection.PropertyInfo = arHeights(k).GetType.GetProperty("Height")
                t = CType(p.GetValue(arHeights.Item(k), Nothing), Integer)
                p.SetValue(arHeights.Item(k), t, Nothing)
            Next
            ' Shrinking the grid by one pixel and restoring it makes the grid lay out again with
            ' the current row heights, and leaves its size unchanged.
            Dim sz As Size = dg.Size
            dg.Size = New Size(sz.Width - 1, sz.Height - 1)
            dg.Size = sz
            Call GetHeightList()
        End Sub

        Protected Overrides Sub Paint(ByVal g As System.Drawing.Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal source As System.Windows.Forms.CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As System.Drawing.Brush, ByVal foreBrush As System.Drawing.Brush, ByVal alignToRight As Boolean)
            ' A Static local in an instance method is kept per column, so each column fetches its
            ' grid once, on its first paint.
            Static blnIsVisible As Boolean = False
            If Not blnIsVisible Then
                Me.dg = Me.DataGridTableStyle.DataGrid
                Call Me.GetHeightList()
            End If
            Me.cm = source
            ' Unlike the coloured columns, this one fills with the brush the grid passes in, so
            ' selection colours still show.
            g.FillRectangle(backBrush, bounds)
            Dim h As Integer
            Dim txt As String = Me.GetColumnValueAtRow(source, rowNum).ToString

            Dim rect As New RectangleF(bounds.X, bounds.Y, bounds.Width, bounds.Height)
            ' Shrinks the text area by one pixel at top and bottom. A 100x20 cell at y=40 gives a
            ' rectangle from y=41 that is 18 high.
            rect.Inflate(0, -1)

            ' The text is measured wrapped at the column width, so the height grows with the
            ' number of lines. For example, three lines of roughly 15 pixels give about 45.
            h = CInt(g.MeasureString(txt, Me.TextBox.Font, CType(Me.Width, Integer), mDrawTxt).Height)

            If mbAdjustHeight Then
                Try
                    Dim p As Reflection.PropertyInfo = arHeights(rowNum).GetType.GetProperty("Height")
                    Dim x As Integer = CType(p.GetValue(arHeights.Item(rowNum), Nothing), Integer)
                    ' Rows only ever grow here. A row raised to 45 keeps that height even after
                    ' its text shrinks to one line.
                    If h > x Then
                        p.SetValue(arHeights.Item(rowNum), h, Nothing)
                        Dim sz As Size = dg.Size
                        dg.Size = New Size(sz.Width - 1, sz.Height - 1)
                        dg.Size = sz
                    End If
                Catch ex As Exception
                    ' A failed lookup, such as a row number past the end of arHeights after rows
                    ' were added, rebuilds the list. The height is then adjusted on a later paint.
                    Call Me.GetHeightList()
                End Try
            End If
            g.DrawString(txt, Me.TextBox.Font, foreBrush, rect, mDrawTxt)
            blnIsVisible = True
        End Sub

        ''' <summary>
        ''' Maps Left to Near, Center to Center and Right to Far. Drawing uses the new value at
        ''' once; the edit box picks it up on its next Edit.
        ''' </summary>
        Public Property DataAlignment() As HorizontalAlignment
            Get
                Return mTxtAlign
            End Get
            Set(ByVal Value As HorizontalAlignment)
                mTxtAlign = Value
                If mTxtAlign = HorizontalAlignment.Center Then
                    mDrawTxt.Alignment = StringAlignment.Center
                ElseIf mTxtAlign = HorizontalAlignment.Right Then
                    mDrawTxt.Alignment = StringAlignment.Far
                Else
                    mDrawTxt.Alignment = StringAlignment.Near
                End If
            End Set
        End Property

        ''' <summary>
        ''' When this is off, Edit also turns off multi-line editing. Invalidate is wrapped because
        ''' dg is Nothing before the first paint.
        ''' </summary>
        Public Property AutoAdjustHeight() As Boolean
            Get
                Return mbAdjustHeight
            End Get
            Set(ByVal Value As Boolean)
                mbAdjustHeight = Value
                Try
                    Me.dg.Invalidate()
                Catch
                End Try
            End Set
        End Property

        'This bit handles row addition along with recalculating the grid
        Private Sub cm_PositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cm.PositionChanged
            Static lngPreviousPosition As Integer = 0
            ' Only runs when the grid's DataSource is a DataTable. The currency manager's count exceeds
            ' Rows.Count while a row added through the grid is not yet committed, and only then
            ' are heights reapplied and layout forced.
            If TypeOf Me.dg.DataSource Is DataTable AndAlso cm.Count > CType(Me.dg.DataSource, DataTable).Rows.Count Then
                Dim k, t As Integer
                For k = 0 To arHeights.Count - 1
                    Dim p As Reflection.PropertyInfo = arHeights(k).GetType.GetProperty("Height")
                    t = CType(p.GetValue(arHeights.Item(k), Nothing), Integer)
                    p.SetValue(arHeights.Item(k), t, Nothing)
                Next
                Dim sz As Size = dg.Size
                dg.Size = New Size(sz.Width - 1, sz.Height - 1)
                dg.Size = sz
            End If
            lngPreviousPosition = cm.Position
        End Sub

        ''' <summary>
        ''' Format "b" returns a fixed mask instead of the value. Any other format goes to Integer
        ''' formatting with the same provider, so value 7 with "D4" gives "0007".
        ''' </summary>
        Public Class MyType : Implements IFormattable

            Private myValue As Integer

            Public Sub New(ByVal value As Integer)
                myValue = value
            End Sub

            Public Overloads Function ToString(ByVal format As String, ByVal fp As System.IFormatProvider) As String Implements System.IFormattable.ToString
                If format IsNot Nothing AndAlso format.Equals("b") Then
                    Return "xxxxxx"
                Else
                    Return myValue.ToString(format, fp)
                End If
            End Function

        End Class

    End Class

End Module
#End Region
