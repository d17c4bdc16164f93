''' <summary>
''' Prints the rows of a Windows Forms DataGrid table style as text onto a Graphics surface, one
''' page at a time. Each column gets the same share of the visible page width that it has of the
''' grid's pixel column widths. drawString places and measures every cell, and its flags decide
''' whether it draws and whether the shared cursor m_y moves. CountPages and FindPageBreakRow replay
''' the same layout by measuring only: each page starts with a header row, and a page breaks when a
''' row would pass the clip bottom. PrintGridPage uses both to choose which view rows belong to the
''' requested page, so the cursor and m_bottomMargin must hold the right values before those queries
''' run.
''' </summary>
Public NotInheritable Class GridPrinter
    ''' <summary>
    ''' Vertical cursor in page coordinates. It starts below the top margin, and PrintText and
    ''' PrintRow move it down by each height they print.
    ''' </summary>
    Private m_y As Single
    Private m_graphics As Drawing.Graphics
    Private m_topMargin As Single
    ''' <summary>
    ''' Set from the constructor, then overwritten with the cursor position when page 1 is printed.
    ''' FindPageBreakRow starts its replay of page 1 from this value.
    ''' </summary>
    Private m_bottomMargin As Single

    Public Sub New(ByVal graph As Drawing.Graphics, ByVal topMarginInPixels As Single, ByVal bottomMarginInPixels As Single)
        m_graphics = graph
        ' The cursor starts relative to VisibleClipBounds.Top, so a clip whose top is not zero
        ' shifts every row down by that amount.
        m_y = m_graphics.VisibleClipBounds.Top + topMarginInPixels
        m_topMargin = topMarginInPixels
        m_bottomMargin = bottomMarginInPixels
    End Sub

    Public Function GetCurrentY() As Single
        Return m_y
    End Function

    ''' <summary>
    ''' Draws one cell in column colIndex and moves the cursor down by the measured height, so the
    ''' next call starts below it.
    ''' </summary>
    Public Function PrintText(ByVal s As String, ByVal fnt As Drawing.Font, ByVal colIndex As Int32, ByVal widthPercents() As Single) As Drawing.SizeF
        Return Me.drawString(s, fnt, colIndex, widthPercents, True, False)
    End Function

    ''' <summary>
    ''' Worked example for a clip 600 wide with widthPercents {0.25, 0.5, 0.25} and colIndex 2: x =
    ''' 150 + 300 = 450 and w = 150. dryRun True only measures, and advance False leaves m_y
    ''' unchanged.
    ''' </summary>
    Private Function drawString(ByVal s As String, ByVal fnt As Drawing.Font, ByVal colIndex As Int32, ByVal widthPercents() As Single, ByVal advance As Boolean, ByVal dryRun As Boolean) As Drawing.SizeF
        Dim i As Int32
        Dim x As Single
        'Get the full width of the page body
        Dim fullWidth As Single = m_graphics.VisibleClipBounds.Width
        Dim sz As Drawing.SizeF

        'Determine width of column to be drawn to
        Dim w As Single = fullWidth * widthPercents(colIndex)
        x = 0.0F
        'We sum up all the widths of previous columns, so that we know the left padding
        'for the column to be drawn to
        'if the first column to be printed, then there is no left padding
        If colIndex > 0 Then
            ' The left edge is the sum of all earlier column fractions, so widthPercents must have
            ' at least colIndex + 1 entries.
            For i = 0 To colIndex - 1
                x += (widthPercents(i) * fullWidth)
            Next
        End If


        Dim fullWidthSize As New Drawing.SizeF(w, 0.0F)
        ' Only the column width w limits the layout, so long text wraps inside the column and the
        ' returned height grows with each wrapped line.
        sz = m_graphics.MeasureString(s, fnt, fullWidthSize)

        ' The rectangle uses the measured size rather than the full column width, and it starts at
        ' the column's left edge on the current cursor line.
        Dim r As Drawing.RectangleF = New Drawing.RectangleF(x, m_y, sz.Width, sz.Height)
        If Not dryRun Then
            m_graphics.DrawString(s, fnt, Drawing.Brushes.Black, r)
        End If


        If advance Then m_y += sz.Height

        Return (sz)
    End Function

    ''' <summary>
    ''' Draws every cell at the same y (advance False), then moves the cursor once by the tallest
    ''' cell, so the next row starts below all of them. For cell heights 14, 28 and 14 the cursor
    ''' moves 28. The loop follows the bounds of colWidths, so _s needs at least that many entries.
    ''' </summary>
    Public Function PrintRow(ByVal _s() As String, ByVal fnt As System.Drawing.Font, ByVal colWidths() As System.Single) As System.Drawing.SizeF
        Dim sz As System.Drawing.SizeF = System.Drawing.SizeF.Empty
        Dim rowSz As System.Drawing.SizeF = System.Drawing.SizeF.Empty

        For i As Int32 = colWidths.GetLowerBound(0) To colWidths.GetUpperBound(0)
            rowSz = Me.drawString(_s(i), fnt, i, colWidths, False, False)
            sz.Width += rowSz.Width
            If (rowSz.Height > sz.Height) Then
                sz.Height = rowSz.Height
            End If
        Next i
        m_y += sz.Height
        Return sz
    End Function


    Friend Sub PrintGridPage(ByVal dgr As System.Windows.Forms.DataGrid, ByVal colHeaderFont As System.Drawing.Font, ByVal rowFont As System.Drawing.Font, ByVal tableIndex As Int32, ByVal currentPage As Int32)

        ' On the first page the current cursor position becomes m_bottomMargin, which is the
        ' starting y for FindPageBreakRow's replay of page 1.
        If currentPage = 1 Then
            m_bottomMargin = m_y

        End If

        Dim colIdx As Int32
        Dim s, rowData() As String
        Dim dr As System.Data.DataRowView
        Dim dgc As System.Windows.Forms.DataGridColumnStyle
        Dim ts As System.Windows.Forms.DataGridTableStyle
        Dim colCount As Int32

        ' Holds the total page count from CountPages, which is compared with currentPage below to
        ' decide where this page ends.
        Dim lastRow As Int32 = Me.CountPages(dgr, colHeaderFont, rowFont, tableIndex)

        colCount = dgr.TableStyles(tableIndex).GridColumnStyles.Count

        Dim percentWidths() As Single
        percentWidths = Me.percentOfColumnsWidthInGrid(dgr, tableIndex)

        Dim dv As System.Data.DataView
        Dim dt As System.Data.DataTable
        ' The data source must be a DataTable, whose DefaultView is read through late binding, or
        ' a DataView. Any other type fails the cast.
        If TypeOf dgr.DataSource Is System.Data.DataTable Then
            dv = CType(dgr.DataSource.DefaultView, System.Data.DataView)
            dt = CType(dgr.DataSource, System.Data.DataTable)
        Else
            dv = CType(dgr.DataSource, System.Data.DataView)
            dt = dv.Table
        End If
        ts = dgr.TableStyles(tableIndex)

        Dim _s(0 To colCount - 1) As String

        ' Only visible columns (Width > 0) get header text. Hidden columns stay Nothing, and their
        ' width fraction is 0, so they take no space.
        For k As Int32 = 0 To colCount - 1
            If ts.GridColumnStyles(k).Width > 0 Then
                _s(k) = ts.GridColumnStyles(k).HeaderText
            End If
        Next

        'draw grid headers
        Me.PrintRow(_s, colHeaderFont, percentWidths)

        ' FindPageBreakRow returns 0 for page 1, and -1 when the data ends before the requested
        ' page is reached.
        Dim firstRow As Int32 = Me.FindPageBreakRow(dgr, colHeaderFont, rowFont, tableIndex, currentPage)
        Dim lastRowAtNextPage As Int32

        ' Before the last page, the page ends one row before the next page's first row. On the
        ' last page it runs to the view's final row.
        If currentPage < lastRow Then
            lastRowAtNextPage = Me.FindPageBreakRow(dgr, colHeaderFont, rowFont, tableIndex, currentPage + 1) - 1
        Else
            lastRowAtNextPage = dv.Count - 1
        End If

        ' rowData is shared by all rows. A hidden column is never assigned, so its entry stays
        ' Nothing on every row.
        ReDim rowData(0 To colCount - 1)

        For row As Int32 = firstRow To lastRowAtNextPage
            dr = dv.Item(row)
            Dim rowPrintSpace As System.Drawing.SizeF = System.Drawing.SizeF.Empty
            Dim rowMeasureSpace As System.Drawing.SizeF = System.Drawing.SizeF.Empty
            For colIdx = 0 To colCount - 1
                If ts.GridColumnStyles(colIdx).Width > 0 Then
                    dgc = ts.GridColumnStyles(colIdx)
                    If IsDBNull(dr.Item(dgc.MappingName)) Then
                        rowData(colIdx) = String.Empty
                    Else
                        s = ts.GridColumnStyles(colIdx).HeaderText
                        ' Cell text is chosen by header text, and this must stay in step with
                        ' formatCellText, or the page breaks measured earlier will not match the
                        ' rows printed here.
                        Select Case s
                            Case "Work Date"
                                rowData(colIdx) = Format(dr.Item(dgc.MappingName), AppUtilities.DateFormat)
                            Case "Session Start"
                                rowData(colIdx) = LCase(Format(dr.Item(dgc.MappingName), AppUtilities.DateFormat2))
                            Case "Rebound", "Pinned", "Client Matter", "Docketed", "Completed"
                                ' Flag columns show "Yes" only when the value compares equal to
                                ' "T". Any other non-null value shows "No".
                                If dr.Item(dgc.MappingName) = "T" Then
                                    rowData(colIdx) = "Yes"
                                Else
                                    rowData(colIdx) = "No"
                                End If
                            Case Else
                                rowData(colIdx) = dr.Item(dgc.MappingName)
                        End Select
                    End If
                End If
            Next
            'draw grid rows
            Me.PrintRow(rowData, rowFont, percentWidths)
        Next
    End Sub

    ''' <summary>
    ''' Replays the layout from page 1 and returns the index of the first view row on the requested
    ''' page. Page 1 always gives 0. For pages 2 and later it returns -1 if the rows run out first.
    ''' </summary>
    Public Function FindPageBreakRow(ByVal dgr As DataGrid, ByVal colHeaderFont As Font, ByVal rowFont As Font, ByVal tableIndex As Int32, ByVal page As Int32) As Int32
        Dim y As Single = m_bottomMargin
        Dim rowIndex As Int32
        Dim rowCount As Int32
        Dim tableStyle As System.Windows.Forms.DataGridTableStyle
        Dim s() As String
        Dim firstTime As Boolean
        Dim rowOnPage As Boolean
        Dim rowSize As System.Drawing.SizeF
        Dim dgc As System.Windows.Forms.DataGridColumnStyle
        Dim columnWidthsPercentage() As Single

        If page = 1 Then
            FindPageBreakRow = 0
            Exit Function
        End If

        columnWidthsPercentage = Me.percentOfColumnsWidthInGrid(dgr, tableIndex)
        tableStyle = dgr.TableStyles(tableIndex)
        ' Despite its name, this holds the number of column styles in the table style, which is
        ' the length of each cell array.
        rowCount = tableStyle.GridColumnStyles.Count
        rowIndex = 0

        Dim currentPage As Int32 = 1
        Dim table As System.Data.DataTable
        Dim view As System.Data.DataView

        If TypeOf dgr.DataSource Is System.Data.DataTable Then
            view = CType(dgr.DataSource.DefaultView, System.Data.DataView)
            table = CType(dgr.DataSource, System.Data.DataTable)
        Else
            view = CType(dgr.DataSource, System.Data.DataView)
            table = view.Table
        End If

        firstTime = True
        Do While rowIndex < view.Count
            Dim dataRow As System.Data.DataRowView

            dataRow = view.Item(rowIndex)

            ' The header row's height is added once at the start of each page, before that page's
            ' first data row is measured.
            If firstTime Then
                firstTime = False
                ReDim s(0 To rowCount - 1)
                For k As Int32 = 0 To rowCount - 1
                    s(k) = tableStyle.GridColumnStyles(k).HeaderText
                Next
                rowSize = Me.drawStringNoAdvance(s, colHeaderFont, columnWidthsPercentage)
                y += rowSize.Height
            End If
            ReDim s(0 To rowCount - 1)

            ' The cell text is measured as PrintGridPage prints it, and hidden columns stay
            ' empty.
            For i As Int32 = 0 To rowCount - 1
                dgc = tableStyle.GridColumnStyles(i)
                If dgc.Width > 0 Then
                    If IsDBNull(dataRow.Item(dgc.MappingName)) Then
                        s(i) = String.Empty
                    Else
                        s(i) = Me.formatCellText(dgc.HeaderText, dataRow.Item(dgc.MappingName))
                    End If
                End If

            Next


            rowSize = Me.drawStringNoAdvance(s, rowFont, columnWidthsPercentage)

            ' A row that does not fit below other rows is not consumed. It is retried at the top of
            ' the next page, after that page's header height has been added.
            If rowOnPage AndAlso y + rowSize.Height > Me.m_graphics.VisibleClipBounds.Bottom Then
                firstTime = True
                rowOnPage = False
                y = m_graphics.VisibleClipBounds.Top + m_topMargin
                currentPage += 1
                If currentPage = page Then
                    FindPageBreakRow = rowIndex
                    Exit Function
                End If
            Else
                y += rowSize.Height
                rowIndex += 1
                rowOnPage = True
            End If
        Loop
        ' Reached only when every row fits before the requested page begins.
        FindPageBreakRow = -1
    End Function

    ''' <summary>
    ''' Runs the same replay as FindPageBreakRow, starting from the current cursor instead of
    ''' m_bottomMargin, and returns the page count. An empty view still returns 1. For example, with
    ''' 100 units of space per page, a 10-unit header and 30-unit rows, three rows fill page 1, so
    ''' five rows need two pages.
    ''' </summary>
    Public Function CountPages(ByVal dgr As DataGrid, ByVal colHeaderFont As Font, ByVal rowFont As Font, ByVal tableIndex As Int32) As Int32
        Dim y As Single = m_y
        Dim i As Int32
        Dim cols As Int32
        Dim ts As System.Windows.Forms.DataGridTableStyle
        Dim _s() As String
        Dim firstTime As Boolean
        Dim rowOnPage As Boolean
        Dim sz As System.Drawing.SizeF
        Dim page As Int32 'current page
        Dim dgc As System.Windows.Forms.DataGridColumnStyle
        Dim percentWidths() As Single

        percentWidths = Me.percentOfColumnsWidthInGrid(dgr, tableIndex)
        ts = dgr.TableStyles(tableIndex)
        cols = ts.GridColumnStyles.Count
        i = 0

        page = 1

        Dim table As System.Data.DataTable
        Dim view As DataView

        If TypeOf dgr.DataSource Is System.Data.DataTable Then
            view = CType(dgr.DataSource.DefaultView, DataView)
            table = CType(dgr.DataSource, System.Data.DataTable)
        Else
            view = CType(dgr.DataSource, DataView)
            table = view.Table
        End If
        firstTime = True
        Do While (i < view.Count)
            Dim dataRow As System.Data.DataRowView

            dataRow = view.Item(i)


            If firstTime Then
                firstTime = False
                ReDim _s(0 To cols - 1)
                For k As Int32 = 0 To cols - 1
                    _s(k) = ts.GridColumnStyles(k).HeaderText
                Next
                sz = Me.drawStringNoAdvance(_s, colHeaderFont, percentWidths)
                y += sz.Height
            End If
            ' A fresh array for each row, so hidden columns measure as Nothing, just as they
            ' print.
            ReDim _s(0 To cols - 1)

            For j As Int32 = 0 To cols - 1
                dgc = ts.GridColumnStyles(j)
                If dgc.Width > 0 Then
                    If IsDBNull(dataRow.Item(dgc.MappingName)) Then
                        _s(j) = String.Empty
                    Else
                        _s(j) = Me.formatCellText(dgc.HeaderText, dataRow.Item(dgc.MappingName))
                    End If
                End If

            Next

            sz = Me.drawStringNoAdvance(_s, rowFont, percentWidths)

            'the value of y does not exceed the printing bounds's Height, then print the row
            If rowOnPage AndAlso y + sz.Height > m_graphics.VisibleClipBounds.Bottom Then
                firstTime = True
                rowOnPage = False
                y = m_graphics.VisibleClipBounds.Top + m_topMargin
                page += 1
            Else
                y += sz.Height
                i += 1
                rowOnPage = True
            End If
        Loop
        CountPages = page
    End Function

    ''' <summary>
    ''' Measures one cell without drawing it or moving the cursor.
    ''' </summary>
    Private Function drawStringNoAdvance(ByVal s As String, ByVal fnt As Drawing.Font, ByVal colIndex As Int32, ByVal widthPercents() As Single) As Drawing.SizeF
        Return Me.drawString(s, fnt, colIndex, widthPercents, False, True)
    End Function

    ''' <summary>
    ''' Measures a whole row without drawing it or moving the cursor. The returned height is the
    ''' tallest cell, which is the only part the page-break replays use.
    ''' </summary>
    Private Function drawStringNoAdvance(ByVal _s() As String, ByVal fnt As System.Drawing.Font, ByVal colWidths() As System.Single) As System.Drawing.SizeF
        Dim sz As System.Drawing.SizeF = System.Drawing.SizeF.Empty
        Dim rowSz As System.Drawing.SizeF = System.Drawing.SizeF.Empty

        For i As Int32 = colWidths.GetLowerBound(0) To colWidths.GetUpperBound(0)
            rowSz = Me.drawString(_s(i), fnt, i, colWidths, False, True)
            rowSz.Width += sz.Width
            If (rowSz.Height > sz.Height) Then
                sz.Height = rowSz.Height
            End If
        Next i

        Return sz
    End Function

    ''' <summary>
    ''' Gives the cell text that PrintGridPage prints, so that row heights are measured from
    ''' identical strings. Case Else returns the raw value, converted to String implicitly.
    ''' </summary>
    Private Function formatCellText(ByVal headerText As String, ByVal value As Object) As String
        ' Same text as the rows printed by PrintGridPage.
        Select Case headerText
            Case "Work Date"
                Return Format(value, AppUtilities.DateFormat)
            Case "Session Start"
                Return LCase(Format(value, AppUtilities.DateFormat2))
            Case "Rebound", "Pinned", "Client Matter", "Docketed", "Completed"
                If value = "T" Then
                    Return "Yes"
                End If
                Return "No"
            Case Else
                Return value
        End Select
    End Function

    ''' <summary>
    ''' Turns each column's pixel width into its fraction of the total width. For widths 100, 200
    ''' and 100 the result is 0.25, 0.5 and 0.25. Hidden columns with width 0 get 0.
    ''' </summary>
    Private Function percentOfColumnsWidthInGrid(ByVal gr As DataGrid, ByVal tableIndex As Int32) As Single()
        Dim headers As Int32 = gr.TableStyles(tableIndex).GridColumnStyles.Count
        Dim columnWidthsInPixels(0 To headers - 1) As Single
        Dim columnWidthSum As Single

        Try
            For i As Int32 = 0 To headers - 1
                columnWidthsInPixels(i) = gr.TableStyles(tableIndex).GridColumnStyles(i).Width
                columnWidthSum += columnWidthsInPixels(i)
            Next
            ' When every width is 0, dividing by 1 keeps all fractions at 0 instead of dividing by
            ' zero.
            If 0 = columnWidthSum Then columnWidthSum = 1
            For i As Int32 = 0 To headers - 1
                columnWidthsInPixels(i) = columnWidthsInPixels(i) / columnWidthSum
            Next
        Catch ex As Exception
        End Try

        Return columnWidthsInPixels
    End Function


End Class
