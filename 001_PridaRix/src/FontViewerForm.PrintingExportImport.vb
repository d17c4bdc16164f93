' Drives the grid screen's record display, printing, file export and import, and proportional
' layout. Selecting a grid row loads the matching record into the text boxes and picture box.
' Printing walks the grid one page per PrintPage event through GridPrinter, keeping page number,
' page count and start height in fields between events. Save and open share one preference key
' that remembers the last folder used, and open hands the chosen file to LoadReportFile. Each file
' action first waits for access to the database file, and layout rescales named controls from a
' table of base bounds and font sizes, recursing through nested containers.
Imports System.Drawing.Printing
Imports System.Reflection

Partial Public NotInheritable Class FontViewerForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Page that the next PrintPage event prints. The title block runs only when this is 1, so it
    ''' must hold 1 when a print job starts.
    ''' </summary>
    Private _pageNumber As Integer
    ''' <summary>
    ''' Total pages for the current job, set on page 1 by CountPages and compared against
    ''' _pageNumber after each page.
    ''' </summary>
    Private _pageCount As Integer
    ''' <summary>
    ''' Y at which the grid starts, saved below page 1's title block and passed to the GridPrinter
    ''' on later pages.
    ''' </summary>
    Private _currentY As Single
    ''' <summary>
    ''' Base layout per control: as read here, row 1 is left, row 2 top, row 3 width, row 4 height
    ''' and row 5 font size, with the column chosen by the caller's index.
    ''' </summary>
    Private _layoutTable As String(,)
    ''' <summary>
    ''' Scaled table width of one particular control, added to the width of two others in
    ''' ApplyControlLayout.
    ''' </summary>
    Private _widthAdjustment As Integer

    ''' <summary>
    ''' Reloads the detail fields only when the key cell of the new current row differs from text
    ''' box 1, so re-raising the event on the same row does no store lookup.
    ''' </summary>
    Private Sub OnGridRowChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim record As AppUtilities.ChannelRecord
        Dim currentForm As Form
        Try
            If Not (GetTextBox1().Text = GetDataGrid()(GetDataGrid().CurrentRowIndex, KeyColumnIndex)) Then
                record = RecordStore.FetchRecord(CStr(GetDataGrid()(GetDataGrid().CurrentRowIndex, KeyColumnIndex)))
                GetTextBox4().Text = record.Text4
                GetTextBox3().Text = record.Text3
                GetTextBox2().Text = record.Text2
                GetTextBox1().Text = record.Text1
                SetCheckedMode(record.Mode)
                ' A record with no picture, or with one that matches AppUtilities.CurrentImage2
                ' pixel for pixel, shows an empty picture box.
                If record.Picture Is Nothing OrElse AppUtilities.BitmapsEqual(CType(record.Picture, Bitmap), CType(AppUtilities.CurrentImage2, Bitmap)) Then
                    GetPictureBox1().Image = Nothing
                Else
                    GetPictureBox1().Image = record.Picture
                End If
            End If

            Try
                currentForm = Form.ActiveForm
                ' Focus is moved only when this form is the active one, so a row change raised
                ' while another window is in front does not pull focus here. Failures in this
                ' block are ignored so they don't skip DoEvents.
                If currentForm IsNot Nothing AndAlso currentForm.Name = Me.Name Then
                    GetDataGrid().CurrentCell = New DataGridCell(GetDataGrid().CurrentRowIndex, 0)
                    GetGroupBox2().Focus()
                End If
            Catch ex As Exception
            End Try

            Application.DoEvents()
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a fresh PrintDocument per click and prints only after the user confirms the
    ''' PrintDialog; OnPrintPage then runs once per page until it reports no more pages.
    ''' </summary>
    Private Sub OnPrintClicked(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim printDoc As New PrintDocument
            printDoc.DocumentName = StringDecoder.Decode(-98534544)
            AddHandler printDoc.PrintPage, AddressOf OnPrintPage
            If (New PrintDialog With {.Document = printDoc}).ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                printDoc.Print()
            End If
            Me.BringToFront()
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Prints one page per call, keeping its position across calls in _pageNumber, _pageCount and
    ''' _currentY.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Try
            Dim printer As New GridPrinter(e.Graphics, 30.0F, _currentY)
            Dim headerFont As New Font(StringDecoder.Decode(-98506418), 10.0F, FontStyle.Bold Or FontStyle.Underline)
            Dim bodyFont As New Font(StringDecoder.Decode(-98506418), 10.0F, FontStyle.Regular)

            ' Page 1 also prints the title and the lowercased current date, then records the Y
            ' below them and counts the pages the grid needs with the same fonts used for
            ' printing.
            If _pageNumber = 1 Then
                Dim titleFont As New Font(StringDecoder.Decode(-98506418), 18.0F, FontStyle.Bold)
                Dim columnWidths As Single() = New Single() {1.0F}
                printer.PrintText(StringDecoder.Decode(-98541091), titleFont, 0, columnWidths)
                titleFont.Dispose()
                printer.AddSpace(5.0F)
                Dim dateFont As New Font(StringDecoder.Decode(-98506418), 8.0F, FontStyle.Bold)
                printer.PrintText(StringDecoder.Decode(-98534546) & LCase(Format(Now, AppUtilities.DateFormat & AppUtilities.DateFormat2)), dateFont, 0, columnWidths)
                dateFont.Dispose()
                printer.AddSpace(20.0F)
                _currentY = printer.GetCurrentY()
                _pageCount = printer.CountPages(GetDataGrid(), headerFont, bodyFont, 0)
            End If

            ' With _pageCount 3, pages 1, 2 and 3 print, then _pageNumber reaches 4, HasMorePages
            ' goes False and the counter returns to 1 ready for the next job.
            printer.PrintGridPage(GetDataGrid(), headerFont, bodyFont, 0, _pageNumber)
            headerFont.Dispose()
            bodyFont.Dispose()

            _pageNumber += 1
            If _pageNumber > _pageCount Then
                e.HasMorePages = False
                _pageNumber = 1
            Else
                e.HasMorePages = True
            End If
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Saves all eight column widths, clears the selection and refreshes the grid. Unless the
    ''' sender's late-bound text matches a fixed value, it then selects the row that the text leads
    ''' to.
    ''' </summary>
    Private Sub RestoreGridState(ByVal sender As Object, ByVal e As EventArgs)
        Dim rowIndex As Integer = 0
        Try
            FirstColumnWidth = GetDataGrid().TableStyles(0).GridColumnStyles(0).Width
            SecondColumnWidth = GetDataGrid().TableStyles(0).GridColumnStyles(1).Width
            ThirdColumnWidth = GetDataGrid().TableStyles(0).GridColumnStyles(2).Width
            FourthColumnWidth = GetDataGrid().TableStyles(0).GridColumnStyles(3).Width
            FifthColumnWidth = GetDataGrid().TableStyles(0).GridColumnStyles(4).Width
            SixthColumnWidth = GetDataGrid().TableStyles(0).GridColumnStyles(5).Width
            SeventhColumnWidth = GetDataGrid().TableStyles(0).GridColumnStyles(6).Width
            EighthColumnWidth = GetDataGrid().TableStyles(0).GridColumnStyles(7).Width

            ' Setting CurrentRowIndex to -1 removes the selection before RefreshGrid rebuilds the
            ' rows.
            GetDataGrid().CurrentRowIndex = -1
            RefreshGrid()

            If CallByName(sender, StringDecoder.Decode(-98538057), CallType.Get) = StringDecoder.Decode(-98533046) Then
                Return
            End If

            ' Scans down from row 0 while the title cell, passed through a public static Strings
            ' member invoked by reflection, compares below the sender's text. It stops at the
            ' first row at or above it, which matches the text's place when rows are in ascending
            ' order.
            Do While GetType(Strings).InvokeMember(StringDecoder.Decode(-98534626), BindingFlags.InvokeMethod Or BindingFlags.Public Or BindingFlags.Static, Nothing, Nothing, New Object() {GetDataGrid()(rowIndex, CInt(TitleColumnIndex.ToString()))}) < CallByName(sender, StringDecoder.Decode(-98538057), CallType.Get)
                rowIndex += 1
            Loop

            ' Tracing transformed titles "ab", "ac", "bd": text "ba" stops at row 2, and since
            ' "bd" doesn't start with "ba" the choice moves back to row 1. Rows 0 and 1 are never
            ' moved back.
            If Not CStr(GetType(Strings).InvokeMember(StringDecoder.Decode(-98534626), BindingFlags.InvokeMethod Or BindingFlags.Public Or BindingFlags.Static, Nothing, Nothing, New Object() {GetDataGrid()(rowIndex, CInt(TitleColumnIndex.ToString()))})).StartsWith(CStr(CallByName(sender, StringDecoder.Decode(-98538057), CallType.Get))) AndAlso rowIndex > 1 Then
                rowIndex -= 1
            End If

            SelectRow(rowIndex)
        Catch ex As Exception
            ' If the scan fails partway, the row before the one reached becomes current, provided
            ' one exists.
            If rowIndex > 0 Then
                rowIndex -= 1
                GetDataGrid().CurrentRowIndex = rowIndex
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Exports the record store to a file the user picks, suggesting a name built from the
    ''' remembered folder and today's date.
    ''' </summary>
    Private Sub OnSaveClicked(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Any file action is refused while the database file can't be accessed. Setting
            ' DialogResult to None keeps a modally shown form open after the message.
            If Not AppUtilities.WaitForFileAccess(AppUtilities.DatabasePath, 500, 100) Then
                MsgBox(StringDecoder.Decode(-98519478), MsgBoxStyle.Exclamation, StringDecoder.Decode(-98519515))
                Me.DialogResult = System.Windows.Forms.DialogResult.None
                Return
            End If

            ' The remembered folder defaults to AppUtilities.BaseDirectory when no preference is
            ' stored yet.
            Dim folder As String = AppUtilities.GetFolder(CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98534654), AppUtilities.BaseDirectory)))
            Dim today As Date = Now
            Dim fileName As String = CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98534654), folder)) & StringDecoder.Decode(-98534599) & Format(today.Date, StringDecoder.Decode(-98522992)) & StringDecoder.Decode(-98519398)

            Dim saveDialog As SaveFileDialog
            saveDialog = GetSaveFileDialog()
            saveDialog.Title = StringDecoder.Decode(-98534437)
            saveDialog.Filter = StringDecoder.Decode(-98519715)
            saveDialog.FileName = fileName
            saveDialog.OverwritePrompt = True
            saveDialog.InitialDirectory = AppUtilities.BackupNamePrefix

            If saveDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                fileName = saveDialog.FileName
                ' The wait cursor covers only the export call, which runs on the UI thread.
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                RecordStore.ExportToFile(fileName)
                System.Windows.Forms.Cursor.Current = Cursors.Default
                ' Saving the chosen file's folder under the shared key makes the next save or open
                ' start there.
                PridaRix.modUserPreferences.SetPreference(StringDecoder.Decode(-98534654), AppUtilities.GetFolder(fileName), True)
                PridaRix.modUserPreferences.SavePreferences(String.Empty)
            End If

            saveDialog = Nothing
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick one file and passes it to LoadReportFile. On success it stores that
    ''' file's folder under the same preference key as OnSaveClicked.
    ''' </summary>
    Private Sub OnOpenClicked(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If Not AppUtilities.WaitForFileAccess(AppUtilities.DatabasePath, 500, 100) Then
                MsgBox(StringDecoder.Decode(-98534426), MsgBoxStyle.Exclamation, StringDecoder.Decode(-98519515))
                Me.DialogResult = System.Windows.Forms.DialogResult.None
                Return
            End If

            Dim folder As String = AppUtilities.GetFolder(CStr(PridaRix.modUserPreferences.GetPreference(StringDecoder.Decode(-98534654), AppUtilities.BaseDirectory)))

            Dim openDialog As OpenFileDialog = GetOpenFileDialog()
            openDialog.Title = StringDecoder.Decode(-98519823)
            openDialog.Filter = StringDecoder.Decode(-98519830)
            openDialog.InitialDirectory = folder
            openDialog.Multiselect = False

            If openDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                folder = AppUtilities.GetFolder(openDialog.FileName)
                LoadReportFile(openDialog.FileName)
                PridaRix.modUserPreferences.SetPreference(StringDecoder.Decode(-98534654), folder, True)
                PridaRix.modUserPreferences.SavePreferences(String.Empty)
            End If

            openDialog = Nothing
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Imports a file into the database after checking that both files can be accessed. The user is
    ''' asked whether to overwrite, with No as the default button. The form stays disabled under a
    ''' wait cursor while AppUtilities.ProcessConfigFile runs.
    ''' </summary>
    Friend Sub LoadReportFile(ByVal fileName As String)
        Dim overwrite As Boolean
        Try
            overwrite = False

            If Not AppUtilities.WaitForFileAccess(AppUtilities.DatabasePath, 500, 100) Then
                MsgBox(StringDecoder.Decode(-98519478), MsgBoxStyle.Exclamation, StringDecoder.Decode(-98519515))
                Me.DialogResult = System.Windows.Forms.DialogResult.None
                ' Exit Try still reaches the lines after End Try, so the cursor, Enabled state and
                ' grid refresh are restored on early exits too.
                Exit Try
            End If

            If Not AppUtilities.WaitForFileAccess(fileName, 500, 100) Then
                MsgBox(StringDecoder.Decode(-98519932), MsgBoxStyle.Exclamation, StringDecoder.Decode(-98519515))
                Me.DialogResult = System.Windows.Forms.DialogResult.None
                Exit Try
            End If

            Dim answer As MsgBoxResult = MsgBox(StringDecoder.Decode(-98534834), MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, StringDecoder.Decode(-98534779))
            Me.DialogResult = System.Windows.Forms.DialogResult.None
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Me.Enabled = False

            ' Only an explicit Yes sets overwrite. Closing the box or pressing No imports without
            ' it.
            If answer = MsgBoxResult.Yes Then
                overwrite = True
            End If

            ' IsUpdating and a late-bound Boolean on the automation instance are both read before
            ' processing so they can be put back afterwards.
            Dim wasUpdating As Boolean = AppUtilities.IsUpdating
            Dim initialState As Boolean = CBool(CallByName(AppUtilities.AutomationFactory.Instance, StringDecoder.Decode(-98535083), CallType.Get))
            If Not initialState Then
                CallByName(AppUtilities.AutomationFactory.Instance, StringDecoder.Decode(-98535080), CallType.Method)
            End If
            CallByName(AppUtilities.AutomationFactory.Instance, StringDecoder.Decode(-98535101), CallType.Method)

            AppUtilities.IsUpdating = True
            Try
                AppUtilities.ProcessConfigFile(fileName, overwrite)
            Catch ex As Exception
                AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
            Finally
                ' Finally makes this call, matched to the one made before processing under the
                ' same condition, run even when ProcessConfigFile throws. The import's own errors
                ' are logged here so BringToFront still runs.
                If Not initialState Then
                    CallByName(AppUtilities.AutomationFactory.Instance, StringDecoder.Decode(-98535050), CallType.Method)
                End If
                AppUtilities.IsUpdating = wasUpdating
            End Try

            Me.BringToFront()
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try

        ' Runs after success, after either early exit and after a logged failure, so the form is
        ' never left disabled.
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Me.Enabled = True
        RefreshGrid()
    End Sub

    Private Sub OnWindowStateChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Resizes only on return to Normal, not on minimize or maximize.
        If Me.WindowState = FormWindowState.Normal Then
            ResizeControls()
        End If
    End Sub

    ''' <summary>
    ''' Searches parent's late-bound child collection depth first for controlName and applies its
    ''' table column, multiplied by xScale and yScale, to position, size and font.
    ''' </summary>
    Private Sub ApplyControlLayout(ByVal parent As Object, ByVal controlName As String, ByVal index As Integer, ByVal xScale As Double, ByVal yScale As Double)
        Try
            For Each ctl As Control In CType(CallByName(parent, StringDecoder.Decode(-98535060), CallType.Get), IEnumerable)
                If controlName = StringDecoder.Decode(-98538702) Then
                    ' Recomputed on every loop pass, so _widthAdjustment is set whenever this name
                    ' is being laid out, even if the method returns below.
                    _widthAdjustment = CInt(CDbl(_layoutTable(3, index)) * xScale)
                End If

                ' Names outside this group are laid out only while the form is under 726 wide or
                ' 600 high. Otherwise the method returns at once, also skipping the search button
                ' placement at the end.
                If Not (controlName = StringDecoder.Decode(-98540019) Or controlName = StringDecoder.Decode(-98541071) Or controlName = StringDecoder.Decode(-98502967) Or controlName = StringDecoder.Decode(-98539236) Or controlName = StringDecoder.Decode(-98502945) Or controlName.StartsWith(StringDecoder.Decode(-98535145))) Then
                    If Not (Me.Size.Width < 726 Or Me.Size.Height < 600) Then
                        Return
                    End If
                End If

                If ctl.Name = controlName Then
                    If controlName.StartsWith(StringDecoder.Decode(-98535145)) Or controlName = StringDecoder.Decode(-98540019) Then
                        ctl.Left = CInt(CDbl(_layoutTable(1, index)) * xScale)
                    End If
                    If controlName = StringDecoder.Decode(-98502967) Or controlName = StringDecoder.Decode(-98540019) Or controlName = StringDecoder.Decode(-98539236) Or controlName = StringDecoder.Decode(-98502945) Or controlName.StartsWith(StringDecoder.Decode(-98535145)) Then
                        ctl.Top = CInt(CDbl(_layoutTable(2, index)) * yScale)
                    End If
                    ' Below either threshold, left or top is taken from the table for every name,
                    ' on top of the fixed group rules above.
                    If Me.Size.Width < 726 Then
                        ctl.Left = CInt(CDbl(_layoutTable(1, index)) * xScale)
                    End If
                    If Me.Size.Height < 600 Then
                        ctl.Top = CInt(CDbl(_layoutTable(2, index)) * yScale)
                    End If

                    If controlName = StringDecoder.Decode(-98540019) Or controlName = StringDecoder.Decode(-98541071) Or controlName = StringDecoder.Decode(-98502967) Or controlName = StringDecoder.Decode(-98539236) Or controlName.StartsWith(StringDecoder.Decode(-98535145)) Then
                        ctl.Width = CInt(CDbl(_layoutTable(3, index)) * xScale)
                        ctl.Height = CInt(CDbl(_layoutTable(4, index)) * yScale)
                    Else
                        If Me.Size.Width < 726 Then
                            ctl.Width = CInt(CDbl(_layoutTable(3, index)) * xScale)
                        End If
                        If Me.Size.Height < 600 Then
                            ctl.Height = CInt(CDbl(_layoutTable(4, index)) * yScale)
                        End If
                    End If

                    If controlName = StringDecoder.Decode(-98540019) Or controlName = StringDecoder.Decode(-98541071) Then
                        ' These two controls widen by the scaled width saved in _widthAdjustment,
                        ' less 10 pixels and the scroll bar's width.
                        ctl.Width = ctl.Width + _widthAdjustment - 10 - GetScrollBar().Width
                    End If

                    ' The font is scaled by the smaller of the two factors, falling back to
                    ' _baseFont when that factor is zero or negative. With table size 8.25, xScale
                    ' 1.2 and yScale 1.5, the new size is 9.9.
                    If GetDefaultFontItem().Checked Then
                        If xScale < yScale Then
                            If xScale > 0 Then
                                ctl.Font = New Font(ctl.Font.Name, CSng(CDbl(_layoutTable(5, index)) * xScale))
                            Else
                                ctl.Font = _baseFont
                            End If
                        ElseIf yScale > 0 Then
                            ctl.Font = New Font(ctl.Font.Name, CSng(CDbl(_layoutTable(5, index)) * yScale))
                        Else
                            ctl.Font = _baseFont
                        End If
                    ElseIf ctl.Name = StringDecoder.Decode(-98540019) Then
                        ctl.Font = _baseFont
                    ElseIf xScale < yScale Then
                        If xScale > 0 Then
                            ctl.Font = New Font(ctl.Font.Name, CSng(CDbl(_layoutTable(5, index)) * xScale))
                        Else
                            ctl.Font = _baseFont
                        End If
                    ElseIf yScale > 0 Then
                        ctl.Font = New Font(ctl.Font.Name, CSng(CDbl(_layoutTable(5, index)) * yScale))
                    Else
                        ctl.Font = _baseFont
                    End If
                    ' Ends this level's loop once the control is found. Enclosing levels still
                    ' continue with their own remaining children.
                    Exit For
                End If

                ' A non-matching control is searched recursively, so controls inside containers
                ' are reached.
                ApplyControlLayout(ctl, controlName, index, xScale, yScale)
            Next

            ' Runs after the loop at every recursion level: right-aligns the search button in
            ' group box 2, then centres the label vertically on it and stretches the label to 5
            ' pixels short of it. With box Left 10 and Width 300 and a button 80 wide, the
            ' button's Left is 230 and the label is 215 wide.
            GetSearchButton().Left = GetGroupBox2().Width + GetGroupBox2().Left - GetSearchButton().Width
            ' With button Top 40 and Height 24, centerY is 52, so a label 14 high gets Top 45.
            Dim centerY As Integer = CInt(GetSearchButton().Top + GetSearchButton().Height / 2)
            GetSearchLabel().Top = CInt(centerY - GetSearchLabel().Height / 2)
            GetSearchLabel().Left = GetGroupBox2().Left
            GetSearchLabel().Width = GetSearchButton().Left - GetGroupBox2().Left - 5
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

End Class
