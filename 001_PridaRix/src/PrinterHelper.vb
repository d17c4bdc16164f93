''' <summary>
''' Keeps a vertical print position on one Graphics page and lays text out in columns whose widths
''' are fractions of the printable width.
''' </summary>
Public Class PrinterHelper

    ''' <summary>
    ''' Where a heading stands: its value is the field it is drawn in.
    ''' </summary>
    Public Enum eHPos
        Center
    End Enum

    'Class Variables
    Private m_g As System.Drawing.Graphics
    Private m_yPos As Single
    Private m_topMargin As Single
    Private m_initialYOffset As Single

    'Constructor
    Public Sub New(ByVal PrintCanvas As Graphics, ByVal TopMargin As Single)
        Me.New(PrintCanvas, TopMargin, 0)
    End Sub

    Public Sub New(ByVal PrintCanvas As Graphics, ByVal TopMargin As Single, ByVal InitialYOffset As Single)

        m_g = PrintCanvas

        ' The position starts at the top of the clip bounds (the page, as frmHistory sets it) plus the
        ' margin, in the page's units.
        m_yPos = m_g.ClipBounds.Top + TopMargin
        m_topMargin = TopMargin
        m_initialYOffset = InitialYOffset

    End Sub

    'Properties
    Public Sub IncrementYPosition(ByVal Value As Single)

        m_yPos += Value

    End Sub

    Public ReadOnly Property YPosition() As Single

        Get
            Return m_yPos
        End Get

    End Property

    'Methods
    Public Function DrawStringToPrinter(ByVal s As String, ByVal f As Font, ByVal fieldNumber As Integer, ByVal fieldWidths() As Single) As SizeF

        Return DrawStringToPrinterInternal(s, f, fieldNumber, fieldWidths, True, False)

    End Function

    ''' <summary>
    ''' A field's left edge is the sum of the widths of the columns before it. Text wraps inside the
    ''' column width. With widths {0.25, 0.5, 0.25} and a printable width of 800, field 2 starts at
    ''' x = 600 and is 200 wide. MeasureOnly skips drawing but still returns the size.
    ''' </summary>
    Private Function DrawStringToPrinterInternal(ByVal s As String, ByVal f As Font, ByVal fieldNumber As Integer, ByVal fieldWidths() As Single, ByVal IncrementYPos As Boolean, ByVal MeasureOnly As Boolean) As SizeF

        Dim Width As Single

        Dim i As Integer
        Dim MaxWidth As Single = m_g.ClipBounds.Width
        ' fieldNumber must be a valid index into fieldWidths.
        Width = MaxWidth * fieldWidths(fieldNumber)

        Dim xLeft As Single = 0

        If fieldNumber > 0 Then
            For i = 0 To fieldNumber - 1
                xLeft += fieldWidths(i) * MaxWidth
            Next
        End If

        ' A layout height of 0 leaves the height unlimited, so the measured height covers every
        ' wrapped line.
        Dim stringBounds As New SizeF(Width, 0)
        Dim fieldBounds As SizeF = m_g.MeasureString(s, f, stringBounds)

        Dim r As New RectangleF(xLeft, m_yPos, fieldBounds.Width, fieldBounds.Height)

        If Not MeasureOnly Then
            m_g.DrawString(s, f, Brushes.Black, r)
        End If

        If IncrementYPos Then
            m_yPos += fieldBounds.Height
        End If

        Return fieldBounds

    End Function

    ''' <summary>
    ''' Prints one row across all columns. s needs at least as many entries as fieldWidths. Cells
    ''' share the same top, and the cursor moves down once, by the tallest cell.
    ''' </summary>
    Public Function DrawStringArrayToPrinter(ByVal s() As String, ByVal f As Font, ByVal fieldWidths() As Single) As SizeF

        Dim i As Integer
        Dim incr As SizeF = SizeF.Empty
        Dim newIncr As SizeF = SizeF.Empty

        For i = fieldWidths.GetLowerBound(0) To fieldWidths.GetUpperBound(0)

            newIncr = DrawStringToPrinterInternal(s(i), f, i, fieldWidths, False, False)
            newIncr.Width += incr.Width

            If newIncr.Height > incr.Height Then
                incr.Height = newIncr.Height
            End If

        Next

        m_yPos += incr.Height

        Return incr

    End Function

    ''' <summary>
    ''' PageNumber is 1-based. Pages are expected to be printed in order on the same helper,
    ''' starting with page 1.
    ''' </summary>
    Public Sub DrawGridToPrinter(ByVal Grid As DataGrid, ByVal HeaderFont As Font, ByVal DataFont As Font, ByVal TableStyleIndex As Integer, ByVal PageNumber As Integer)
        ' Draws the current page of the current DataGrid
        Dim dv As DataView
        Dim dr As DataRowView

        ' Page 1 may start below the top margin, e.g. after a title. Its start is recorded here,
        ' before the headers are drawn, because GetRowIndexAtStartOfPage replays page 1 from this
        ' offset.
        If PageNumber = 1 Then
            m_initialYOffset = m_yPos
        End If

        Dim dc As DataGridColumnStyle
        Dim i As Integer
        Dim j As Integer
        Dim NumFields As Integer = Grid.TableStyles(TableStyleIndex).GridColumnStyles.Count
        ' The page count is simulated from the current y position.
        Dim NumPages As Integer = CalculateGridRequiredPages(Grid, HeaderFont, DataFont, TableStyleIndex)

        Dim FieldWidths() As Single = GetRelativeFieldWidths(Grid, TableStyleIndex)

        ' DataSource must be a DataTable or a DataView, or the cast fails. For a DataTable, rows
        ' are read through its DefaultView.
        If TypeOf Grid.DataSource Is DataTable Then
            dv = Grid.DataSource.DefaultView
        Else
            dv = CType(Grid.DataSource, DataView)
        End If

        Dim style As DataGridTableStyle = Grid.TableStyles(TableStyleIndex)

        ' Draw column headers

        Dim headers(NumFields - 1) As String
        For i = 0 To NumFields - 1
            ' Columns with width 0 get no header text; they keep a zero-width slot.
            If style.GridColumnStyles(i).Width > 0 Then
                headers(i) = style.GridColumnStyles(i).HeaderText
            End If

        Next

        DrawStringArrayToPrinter(headers, HeaderFont, FieldWidths)

        Dim StartRow As Integer = GetRowIndexAtStartOfPage(Grid, HeaderFont, DataFont, TableStyleIndex, PageNumber)
        Dim EndRow As Integer

        ' A non-final page ends one row before the next page's first row. The final page runs to
        ' the last row of the view.
        If PageNumber < NumPages Then
            EndRow = GetRowIndexAtStartOfPage(Grid, HeaderFont, DataFont, TableStyleIndex, PageNumber + 1) - 1
        Else
            EndRow = dv.Count - 1
        End If

        ' Print each visible row.
        Dim FieldStrings(NumFields - 1) As String
        Dim FieldSize As SizeF

        For i = StartRow To EndRow
            dr = dv(i)

            ' FieldStrings is reused for every row. Entries for zero-width columns are never
            ' assigned.
            FieldSize = SizeF.Empty

            For j = 0 To NumFields - 1

                If style.GridColumnStyles(j).Width > 0 Then

                    dc = style.GridColumnStyles(j)

                    If IsDBNull(dr(dc.MappingName)) Then
                        FieldStrings(j) = ""
                    Else
                        ' Columns are recognised only by header text. "Date" prints as yyyy-MM-dd,
                        ' and "Time" prints as lower-case 12-hour time, e.g. "02:05:09 pm".
                        If style.GridColumnStyles(j).HeaderText = "Date" Then
                            FieldStrings(j) = Format(dr(dc.MappingName), "yyyy-MM-dd")
                        ElseIf style.GridColumnStyles(j).HeaderText = "Time" Then
                            FieldStrings(j) = LCase(Format(dr(dc.MappingName), "hh:mm:ss tt"))
                        Else
                            FieldStrings(j) = dr(dc.MappingName)
                        End If
                    End If

                End If

            Next

            DrawStringArrayToPrinter(FieldStrings, DataFont, FieldWidths)

        Next

    End Sub

    ''' <summary>
    ''' Returns the index of the first row on page PageNumber by replaying the layout from page 1.
    ''' Returns -1 if the rows run out before that page is reached.
    ''' </summary>
    Public Function GetRowIndexAtStartOfPage(ByVal Grid As DataGrid, ByVal HeaderFont As Font, ByVal DataFont As Font, ByVal TableStyleIndex As Integer, ByVal PageNumber As Integer)
        ' Simulates drawing the specified page of the specified
        ' DataGrid; returns the index of the first row to be drawn
        ' on the specified page.
        Dim yPosStartOfPage As Single = m_initialYOffset
        Dim yPos As Single

        If PageNumber = 1 Then
            ' Page 1 always starts with the first row
            Return 0
        Else
            Dim dv As DataView
            Dim dr As DataRowView

            Dim size As SizeF

            Dim i As Integer
            Dim j As Integer
            Dim row As Integer
            Dim page As Integer

            Dim dc As DataGridColumnStyle
            Dim FieldWidths() As Single = GetRelativeFieldWidths(Grid, TableStyleIndex)

            Dim style As DataGridTableStyle = Grid.TableStyles(TableStyleIndex)
            Dim NumFields As Integer = style.GridColumnStyles.Count

            row = 0
            page = 1

            If TypeOf Grid.DataSource Is DataTable Then
                dv = Grid.DataSource.DefaultView
            Else
                dv = CType(Grid.DataSource, DataView)
            End If

            Dim FirstRowOnPage As Boolean = True

            Do
                dr = dv(row)
                ' A row that starts a page after the first stays on it even when it does not fit,
                ' so a row taller than a page cannot push the same row on from page to page.
                Dim RowStartsLaterPage As Boolean = FirstRowOnPage AndAlso page > 1

                If FirstRowOnPage Then
                    FirstRowOnPage = False

                    ' Print each column header
                    Dim Headers(NumFields - 1) As String
                    For j = 0 To NumFields - 1
                        Headers(j) = style.GridColumnStyles(j).HeaderText
                    Next

                    size = MeasureStringArrayOnPrinter(Headers, HeaderFont, FieldWidths)

                    ' Every page begins with the header height above its first row.
                    yPos = yPosStartOfPage + size.Height

                End If

                ' Print each visible row.
                Dim FieldStrings(NumFields - 1) As String
                For j = 0 To NumFields - 1
                    dc = style.GridColumnStyles(j)

                    If IsDBNull(dr(dc.MappingName)) Then
                        FieldStrings(j) = ""
                    Else
                        FieldStrings(j) = dr(dc.MappingName)
                    End If

                Next

                size = MeasureStringArrayOnPrinter(FieldStrings, DataFont, FieldWidths)

                yPos += size.Height
                Dim bounds As RectangleF = m_g.ClipBounds

                ' An overflowing row is not counted. It is measured again at the top of the next
                ' page and becomes that page's first row.
                If (yPos > bounds.Height) AndAlso Not RowStartsLaterPage Then
                    ' This row is too big to fit on the current page; start a
                    ' new page.
                    FirstRowOnPage = True
                    ' Pages after the first start at the top margin, not at the page 1 offset.
                    yPosStartOfPage = bounds.Top + m_topMargin
                    page += 1
                    If page = PageNumber Then
                        ' We've reached the top of the requested page,
                        ' now return the row that should be at the
                        ' top of the subsequent page.
                        Return row
                    End If

                Else
                    row += 1
                End If

            Loop While (row < dv.Count)

            Return -1

        End If

    End Function

    ''' <summary>
    ''' Uses the same overflow rule as GetRowIndexAtStartOfPage, starting from the current y
    ''' position, so both must stay in step with each other.
    ''' </summary>
    Public Function CalculateGridRequiredPages(ByVal Grid As DataGrid, ByVal HeaderFont As Font, ByVal DataFont As Font, ByVal TableStyleIndex As Integer) As Integer
        ' Simulates drawing the specified DataGrid and returns the
        ' number of pages that must be printed in order
        ' to get the entire DataGrid printed
        Dim Pages As Integer = 1
        Dim yPos As Single = m_yPos

        Dim dv As DataView
        Dim dr As DataRowView

        Dim size As SizeF
        Dim i As Integer
        Dim j As Integer
        Dim row As Integer

        Dim FieldWidths() As Single = GetRelativeFieldWidths(Grid, TableStyleIndex)

        Dim style As DataGridTableStyle = Grid.TableStyles(TableStyleIndex)
        Dim NumFields As Integer = style.GridColumnStyles.Count
        row = 0

        If TypeOf Grid.DataSource Is DataTable Then
            dv = Grid.DataSource.DefaultView
        Else
            dv = CType(Grid.DataSource, DataView)
        End If

        Dim FirstRowOnPage As Boolean = True

        ' Print each data row, one at a time. With no rows, page 1 holds only the headers.
        Do While (row < dv.Count)
            dr = dv(row)
            ' The same rule as in GetRowIndexAtStartOfPage: a row that starts a later page stays on it.
            Dim RowStartsLaterPage As Boolean = FirstRowOnPage AndAlso Pages > 1

            If FirstRowOnPage Then
                FirstRowOnPage = False

                'Print column headers
                Dim Headers(NumFields - 1) As String
                For j = 0 To NumFields - 1
                    Headers(j) = style.GridColumnStyles(j).HeaderText
                Next

                size = MeasureStringArrayOnPrinter(Headers, HeaderFont, FieldWidths)

                yPos += size.Height

            End If

            ' Print each visible row.
            Dim FieldStrings(NumFields - 1) As String

            For j = 0 To NumFields - 1
                Dim style_column As DataGridColumnStyle = style.GridColumnStyles(j)

                If IsDBNull(dr(style_column.MappingName)) Then
                    FieldStrings(j) = ""
                Else
                    FieldStrings(j) = CStr(dr(style_column.MappingName))
                End If
            Next

            size = MeasureStringArrayOnPrinter(FieldStrings, DataFont, FieldWidths)

            yPos += size.Height

            ' A row that would end below the clip height moves to a new page, and the same row is
            ' measured again there.
            If (yPos > m_g.ClipBounds.Height) AndAlso Not RowStartsLaterPage Then
                FirstRowOnPage = True
                yPos = m_g.ClipBounds.Top + m_topMargin
                Pages += 1
            Else
                'Move to the next row
                row += 1
            End If

        Loop

        Return Pages

    End Function

    Private Function MeasureStringOnPrinter(ByVal s As String, ByVal f As Font, ByVal fieldNumber As Integer, ByVal fieldWidths() As Single) As SizeF

        Return DrawStringToPrinterInternal(s, f, fieldNumber, fieldWidths, False, True)

    End Function

    ''' <summary>
    ''' Same as DrawStringArrayToPrinter, but draws nothing and leaves the cursor alone. Returns the
    ''' tallest cell height.
    ''' </summary>
    Private Function MeasureStringArrayOnPrinter(ByVal s() As String, ByVal f As Font, ByVal fieldWidths() As Single) As SizeF

        Dim i As Integer
        Dim incr As SizeF = SizeF.Empty
        Dim newIncr As SizeF = SizeF.Empty

        For i = fieldWidths.GetLowerBound(0) To fieldWidths.GetUpperBound(0)

            newIncr = DrawStringToPrinterInternal(s(i), f, i, fieldWidths, False, True)
            newIncr.Width += incr.Width

            If newIncr.Height > incr.Height Then
                incr.Height = newIncr.Height
            End If

        Next

        Return incr

    End Function

    ''' <summary>
    ''' Turns column-style widths into fractions that sum to 1, e.g. 100, 300, 0 gives 0.25, 0.75,
    ''' 0. If every width is 0, the Single division 0/0 gives NaN for each column.
    ''' </summary>
    Private Function GetRelativeFieldWidths(ByVal Grid As DataGrid, ByVal TableStyleIndex As Integer) As Single()

        Dim i As Integer
        Dim NumFields As Integer = Grid.TableStyles(TableStyleIndex).GridColumnStyles.Count
        Dim FieldWidths(NumFields - 1) As Single

        Dim TotalWidth As Single

        For i = 0 To NumFields - 1
            FieldWidths(i) = Grid.TableStyles(TableStyleIndex).GridColumnStyles(i).Width
            TotalWidth += FieldWidths(i)
        Next
        For i = 0 To NumFields - 1
            FieldWidths(i) = FieldWidths(i) / TotalWidth
        Next

        Return FieldWidths

    End Function

End Class
