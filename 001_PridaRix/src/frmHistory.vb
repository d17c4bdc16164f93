' Shows the call history joined to directory entries in a read-only grid, newest first, and lets
' the user delete, print, dial or open the directory for an entry. RefreshDataGrid is the central
' step: it re-queries the database, rebuilds the grid's column styles and resizes the grid, group
' box and form to fit. The delete, reload and menu handlers all read the grid by column index (0
' key, 1 date, 2 time, 3 name, 4 directory number, 5 history phone number), so that column order
' must stay fixed. Printing keeps page counters in fields across PrintPage calls.
Option Explicit On 

Imports System.Data.OleDb
Imports System.IO
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.Strings

Public Class frmHistory

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
        Me.Text = "PridaRix - History"

        ' The position is also set again in the Load handler.
        Location = LoadFormPositions(Me.Name)

    End Sub

    ''' <summary>
    ''' The data set is replaced on every refresh; DeleteCurrentRow reads its JoinedTables table to
    ''' test for an empty history.
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' This is rebuilt in RefreshDataGrid, so a changed database path is picked up on the next
    ''' refresh.
    ''' </summary>
    Private conStr As String = "Provider=Microsoft.JET.OLEDB.4.0;data source=" & _
                SharedData.gDatabasePathAndFileName

    ''' <summary>
    ''' The inner join drops history entries whose phone number has no matching directory entry. The
    ''' descending date and time order puts the newest call in row 0.
    ''' </summary>
    Private sqlStr As String = " SELECT HistoryKey, HistoryDate, HistoryTime, DirectoryName, DirectoryNumber, HistoryPhoneNumber " & _
        " FROM History INNER JOIN Directory " & _
        "                             ON History.HistoryPhoneNumber = Directory.CallerIDPhoneNumber " & _
        " ORDER BY HistoryDate DESC, HistoryTime DESC" & _
        "                  "
    Private conn As OleDbConnection
    Private da As OleDbDataAdapter

    Private Sub frmHistory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Location = LoadFormPositions(Me.Name)

        HelpProvider.HelpNamespace = SharedData.gHelpPathAndFileName
        RefreshDataGrid()
        MenuDial.Enabled = SharedData.gDialOut
    End Sub

    Private Sub frmHistory_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        ' Other code sets this flag before it moves the form itself, so that one move is not saved
        ' as the user's position; the flag is cleared so the next move is saved again.
        If SharedData.gForcedHistoryMove = True Then
            SharedData.gForcedHistoryMove = False
        Else
            SaveFormPositions(Me.Name)
        End If
    End Sub

    ''' <summary>
    ''' Reads the current row's key before the refresh, so the same entry is selected again after
    ''' the data reloads.
    ''' </summary>
    Public Sub ReloadHistoryDataGrid()
        RepositionDataGrid(CInt(DataGrid1(DataGrid1.CurrentRowIndex, 0)))
    End Sub

    ''' <summary>
    ''' Key is a HistoryKey value, not a row index.
    ''' </summary>
    Private Sub RepositionDataGrid(ByVal Key As Integer)
        RefreshDataGrid()
        Try
            Dim i As Integer = 0
            'loop through data until the Key is found
            While Key <> DataGrid1(i, 0)
                i += 1
            End While
            DataGrid1.CurrentRowIndex = i
        Catch ex As Exception
        End Try
    End Sub

    Public Sub RefreshDataGrid()
        'Desc: This function reloads the data grid to reflect database changes,
        '      the db is hit each time this function is called (so it can be
        '      used to reflect database updates.
        'Input: Nothing
        'Output: Returns nothing

        Try

            ' Each call opens a fresh connection, adapter and data set, so every refresh reads the
            ' database again.
            conStr = "Provider=Microsoft.JET.OLEDB.4.0;data source=" & _
    SharedData.gDatabasePathAndFileName

            If conn Is Nothing Then
            Else
                conn = Nothing
            End If
            conn = New OleDbConnection(conStr)

            If da Is Nothing Then

            Else
                da = Nothing
            End If
            da = New OleDbDataAdapter(sqlStr, conn)

            If ds Is Nothing Then
            Else
                ds.Dispose()
            End If
            ds = New DataSet

            ' The table name "JoinedTables" must match the table style's MappingName below, or the
            ' style is not applied and the default columns show.
            da.Fill(ds, "JoinedTables")

            'do the style table for the joined query
            'create the necessary remaining columns
            Dim dgStudent As New System.Windows.Forms.DataGridTextBoxColumn
            With dgStudent
                .MappingName = "HistoryKey"
                .HeaderText = "Key"
                'don't show nulls
                .NullText = String.Empty
                .ReadOnly = True
                ' Width 0 hides the key while it stays in the data source, so code can still read
                ' it as column 0.
                .Width = 0
            End With

            Dim History_Date As New System.Windows.Forms.DataGridTextBoxColumn
            With History_Date
                .MappingName = "HistoryDate"
                .HeaderText = "Date"
                ' The date and time are stored in separate columns, and each one is formatted on
                ' its own.
                .Format = "yyyy-MM-dd"
                .NullText = String.Empty
                .ReadOnly = True
                .Width = 80
            End With

            Dim History_Time As New System.Windows.Forms.DataGridTextBoxColumn
            With History_Time
                .MappingName = "HistoryTime"
                .HeaderText = "Time"
                .Format = "hh:mm:ss tt"
                .NullText = String.Empty
                .ReadOnly = True
                .Width = 80
            End With

            Dim DirectoryName As New System.Windows.Forms.DataGridTextBoxColumn
            With DirectoryName
                .MappingName = "DirectoryName"
                .HeaderText = "Directory Name"
                .Width = 200
                .NullText = String.Empty
                .ReadOnly = True
            End With

            Dim DirectoryNumber As New System.Windows.Forms.DataGridTextBoxColumn
            With DirectoryNumber
                .MappingName = "DirectoryNumber"
                .HeaderText = "Directory Number"
                .Width = 145
                .NullText = String.Empty
                .ReadOnly = True
            End With

            Dim HistoryPhoneNumber As New System.Windows.Forms.DataGridTextBoxColumn
            With HistoryPhoneNumber
                .MappingName = "HistoryPhoneNumber"
                .HeaderText = "History Phone Number"
                ' Hidden like the key, but MenuDirectory reads this as column 5.
                .Width = 0
                .NullText = String.Empty
                .ReadOnly = True
            End With

            Dim tsNonParent As New System.Windows.Forms.DataGridTableStyle
            With tsNonParent
                .MappingName = "JoinedTables"
                ' The order of these Add calls sets the column indexes used everywhere else in the
                ' form.
                .GridColumnStyles.Add(dgStudent)
                .GridColumnStyles.Add(History_Date)
                .GridColumnStyles.Add(History_Time)
                .GridColumnStyles.Add(DirectoryName)
                .GridColumnStyles.Add(DirectoryNumber)
                .GridColumnStyles.Add(HistoryPhoneNumber)
                .BackColor = Label1.BackColor
            End With

            ' The data source is set before the style is added; the style is matched to the table
            ' by MappingName.
            DataGrid1.DataSource = ds.Tables("JoinedTables").DefaultView

            'add our style properties to the grid
            DataGrid1.TableStyles.Clear()
            DataGrid1.TableStyles.Add(tsNonParent)

            DataGrid1.CaptionBackColor = btnOK.BackColor
            DataGrid1.CaptionForeColor = Color.Black
            DataGrid1.CaptionVisible = False
            DataGrid1.ReadOnly = True  'true to leave the data grid read only

            ' The grid is sized for 20 rows plus one more for the header. For example, with a
            ' PreferredRowHeight of 16 the height is CInt(17.2 * 21) = 361.
            Dim maxRows As Integer = 20
            Dim maxRowsPlusOne As Integer = maxRows + 1
            'set the height of the data grid
            DataGrid1.Height = CInt((DataGrid1.PreferredRowHeight + 1.2) * maxRowsPlusOne)

            'set the width of the data grid
            Dim plusForVerticalScrollBar As Integer = 55
            ' With the widths above this is 0 + 80 + 80 + 200 + 145 + 0 + 55 + 1 = 561. The group
            ' box is then 596 wide and the form 631.
            DataGrid1.Width = tsNonParent.GridColumnStyles(0).Width + tsNonParent.GridColumnStyles(1).Width + tsNonParent.GridColumnStyles(2).Width + tsNonParent.GridColumnStyles(3).Width + tsNonParent.GridColumnStyles(4).Width + tsNonParent.GridColumnStyles(5).Width + plusForVerticalScrollBar + 1 'Leave last 1 as it accounts for the last border around teh data cells

            GroupBox1.Width = DataGrid1.Width + 35
            Width = GroupBox1.Width + 35

            ' Moves the OK button so its right edge lines up with the group box's right edge. Its
            ' vertical position is kept.
            btnOK.Location = New Point(GroupBox1.Location.X + GroupBox1.Width - btnOK.Width, btnOK.Location.Y)

            'close the data set and adapter used to load the main datagrid
            ds.Dispose()
            da.Dispose()
            conn.Dispose()

            ' This is reached only when the load succeeds. On an exception, the label keeps its
            ' previous visibility.
            lblNotFound.Visible = False

        Catch Ex As Exception
            ' A failed load is only logged, and the grid keeps whatever it showed before.
            DebugHandler(Ex.TargetSite.Name & SharedData.gFail & Ex.Message)
        End Try
    End Sub

    Private Sub DeleteCurrentRow()
        Dim currentRowIndex As Integer
        Dim prevRowIndex As Integer
        currentRowIndex = DataGrid1.CurrentRowIndex
        ' Stops when no row is current or the history is empty, so there is no key to delete.
        If currentRowIndex < 0 OrElse ds.Tables("JoinedTables").Rows.Count = 0 Then
            Exit Sub
        End If

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'Confirmation handled when dataGrid1 is selected for deletion
        'delete the current row
        If DeleteHistoryEntry(CInt(DataGrid1(currentRowIndex, 0))) = False Then
            ' A failed delete is only logged, with the entry's key, date, time, name and number.
            ' The refresh still runs.
            DebugHandler("DeleteCurrentRow: History deleted failed on HistoryKey = " & DataGrid1(currentRowIndex, 0) _
                            & vbCrLf _
                            & Format(DataGrid1(currentRowIndex, 1), "yyyy-MM-dd") & " " & LCase(Format(DataGrid1(currentRowIndex, 2), "hh:mm:ss tt")) & " " & DataGrid1(currentRowIndex, 3) & " " & DataGrid1(currentRowIndex, 4) & vbCrLf)
        End If

        'get the previous entries key
        Try
            ' Despite its name, this holds a key: the key of the next row down, which is the next
            ' older entry. On the last row the read throws, and the value stays 0.
            prevRowIndex = CInt(DataGrid1(currentRowIndex + 1, 0))
        Catch ex As Exception
        End Try

        'refresh this data grid
        RepositionDataGrid(prevRowIndex)


        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Scans grid rows by index from 0 and deletes each selected row's entry in the database. The
    ''' grid is not refreshed until the scan ends, so row indexes stay stable while deleting.
    ''' </summary>
    Private Sub DeleteSelectedEntries()
        Dim stillMoreRows As Boolean
        stillMoreRows = True

        'get the value of the first row of the database
        Dim DBrow As Integer
        DBrow = 0
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Do While stillMoreRows = True
            ' Any exception ends the scan, whether it comes from reading past the last row or from
            ' a delete.
            Try
                If DataGrid1.IsSelected(DBrow) = True Then
                    'delete a selected row
                    If DeleteHistoryEntry(CInt(DataGrid1(DBrow, 0))) = False Then
                        DebugHandler("DeleteSelectedEntries: History deleted failed on HistoryKey = " & DataGrid1(DBrow, 0) _
                                        & vbCrLf _
                                        & Format(DataGrid1(DBrow, 1), "yyyy-MM-dd") & " " & LCase(Format(DataGrid1(DBrow, 2), "hh:mm:ss tt")) & " " & DataGrid1(DBrow, 3) & " " & DataGrid1(DBrow, 4) & vbCrLf)
                    End If
                End If
                DBrow += 1
            Catch ex As Exception
                'exception thrown because attempting to read an out of bound value for the
                'grid table, i.e., the grid table only has 15 values, but db contains more values
                'and so the DBrow index is too high for the grid table
                stillMoreRows = False
            End Try
        Loop

        ' The refresh happens once, after all deletes. The selection is not restored afterwards.
        RefreshDataGrid()

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Uses the same index scan as DeleteSelectedEntries, and stops at the first exception, to
    ''' count the highlighted rows.
    ''' </summary>
    Private Function CountSelectedEntries() As Integer
        Dim stillMoreRows As Boolean
        stillMoreRows = True

        'get the value of the first row of the database
        Dim DBrow As Integer
        DBrow = 0
        Dim CountSelected As Integer
        CountSelected = 0
        Do While stillMoreRows = True
            Try
                If DataGrid1.IsSelected(DBrow) = True Then
                    'row is selected
                    CountSelected += 1
                End If
                DBrow += 1
            Catch ex As Exception
                'exception thrown because attempting to read an out of bound value for the
                'grid table, i.e., the grid table only has 15 values, but db contains more values
                'and so the DBrow index is too high for the grid table
                stillMoreRows = False
            End Try
        Loop
        CountSelectedEntries = CountSelected
    End Function

    Private Sub Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuDelete.Click
        Dim Count As Integer
        Dim Message As String

        Count = 0
        Count = CountSelectedEntries()

        ' With nothing highlighted, the current row is deleted at once, with no prompt. With one
        ' or more highlighted rows, the user must confirm first.
        If Count = 0 Then
            DeleteCurrentRow()
        ElseIf Count = 1 Then
            Dim response As MsgBoxResult
            response = MsgBox("One history entry has been selected for deletion, should it be deleted?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            If response = MsgBoxResult.Yes Then
                DeleteSelectedEntries()
            End If
        Else
            ' The count is turned into words for the prompt through ConvertNumberToText.
            Message = ConvertNumberToText(CInt(Count), True)
            Dim response As MsgBoxResult
            response = MsgBox(Message & " history entries have been selected for deletion, should they be deleted?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            If response = MsgBoxResult.Yes Then
                DeleteSelectedEntries()
            End If
        End If

    End Sub

    Private Sub frmHistory_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        SaveFormPositions(Me.Name)
        ' The close button path also disposes these before calling Close, so the disposals run
        ' twice on that path.
        ds.Dispose()
        da.Dispose()
    End Sub

#Region "Print Functions"

    Private Sub MenuPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuPrint.Click
        Try
            'insert at print command
            Dim pd As New PrintDocument
            pd.DocumentName = "History Print"
            ' PrintDocument raises PrintPage once per page until the handler sets HasMorePages to
            ' False.
            AddHandler pd.PrintPage, AddressOf SampleJob_PrintPage
            pd.Print()
            Me.BringToFront()
        Catch ex As Exception
            ' Resets the page counter so the next print starts at page 1 even if printing stopped
            ' part way.
            m_currentPage = 1
            DebugHandler("MenuPrint_Click: " & SharedData.gFail & ex.Message)
            'exception was handled in  SampleJob_PrintPage due to an unsupported value
            'in the scale factor in the page setup function of the print dialogue
        End Try
    End Sub

    ''' <summary>
    ''' These fields keep their values between PrintPage calls of one job. m_printerYPos is the
    ''' vertical position just below the page-1 heading.
    ''' </summary>
    Private m_currentPage As Integer = 1
    Private m_numPages As Integer
    Private m_printerYPos As Single
    'Saved the devicecontext to get the correct size of a string
    Public Sub SampleJob_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' PrinterHelper lays out within the clip bounds: the page, in points (1/100 inch x 0.72), as
        ' Mono's printer page has no visible bounds and draws 1/100 inch units as points.
        e.Graphics.PageUnit = GraphicsUnit.Point
        ' The page bounds are in hundredths of an inch, and 0.72 converts them to points. For
        ' example, a page 850 by 1100 gives a clip of 612 by 792.
        e.Graphics.SetClip(New RectangleF(0, 0, e.PageBounds.Width * 0.72F, e.PageBounds.Height * 0.72F))
        ' On page 1 m_printerYPos still holds the previous job's value and is set after the
        ' heading. Later pages start at the y position saved from page 1.
        Dim ph As New PrinterHelper(e.Graphics, 30, m_printerYPos)

        Dim RegFont As New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
        Dim subFont As New Font("Arial", 10, FontStyle.Regular)

        If m_currentPage = 1 Then
            Dim headingFont As New Font("Arial", 18, FontStyle.Bold)
            Dim colWidth() As Single = {1.0F}
            ph.DrawStringToPrinter("PridaRix - History Report", headingFont, PrinterHelper.eHPos.Center, colWidth)
            headingFont.Dispose()

            ph.IncrementYPosition(5)

            Dim smallHeadingFont As New Font("Arial", 8, FontStyle.Bold)
            ph.DrawStringToPrinter("Printed: " & LCase(Format(Now, "yyyy-MM-dd h:mm:ss tt")), smallHeadingFont, PrinterHelper.eHPos.Center, colWidth)
            smallHeadingFont.Dispose()

            ph.IncrementYPosition(20)

            m_printerYPos = ph.YPosition

            ' The page count is worked out once per job, after the heading. This lets the page 1
            ' layout take the heading's space into account.
            m_numPages = ph.CalculateGridRequiredPages(DataGrid1, RegFont, subFont, 0)
        End If

        ph.DrawGridToPrinter(DataGrid1, RegFont, subFont, 0, m_currentPage)

        RegFont.Dispose()
        subFont.Dispose()

        m_currentPage += 1
        ' For example, with 3 pages, the calls print pages 1, 2 and 3. After the third, the
        ' counter is 4, printing stops, and the counter goes back to 1 for the next job.
        If m_currentPage > m_numPages Then
            e.HasMorePages = False
            m_currentPage = 1
        Else
            e.HasMorePages = True
        End If
    End Sub

#End Region

    Private Sub OK_and_MenuClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click, MenuClose.Click
        ds.Dispose()
        da.Dispose()
        SaveFormPositions(Me.Name)
        Me.Close()
    End Sub


#Region "Menu Item Controls"

    ''' <summary>
    ''' Also runs on a double click in the grid. It does nothing unless dialing out is enabled.
    ''' </summary>
    Private Sub MenuDial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuDial.Click, DataGrid1.DoubleClick
        Dim currentRowIndex As Integer
        Try
            If SharedData.gDialOut = True Then
                currentRowIndex = DataGrid1.CurrentRowIndex
                ' Column 4 is the directory number, not the phone number stored in the history
                ' entry.
                SharedData.gNumberToDial = DataGrid1(currentRowIndex, 4)
                ' Reuses the open dial-out form, and creates a new one only when none exists or
                ' the old one was closed and disposed.
                If frmMaster.frmDialOut Is Nothing Then
                    frmMaster.frmDialOut = New FrmDialOut
                ElseIf frmMaster.frmDialOut.IsDisposed Then
                    frmMaster.frmDialOut = New FrmDialOut
                End If
                frmMaster.frmDialOut.Show()
                frmMaster.frmDialOut.BringToFront()
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub MenuDirectory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuDirectory.Click
        Try
            Try
                ' Column 5 is the history phone number. An empty grid makes the read throw, and
                ' then an empty string is passed instead.
                SharedData.gPassCallerIDPhoneNumberToDirectory = CStr(DataGrid1(DataGrid1.CurrentRowIndex, 5))
            Catch
                SharedData.gPassCallerIDPhoneNumberToDirectory = ""
            End Try

            If frmMaster.frmDirectory Is Nothing OrElse frmMaster.frmDirectory.IsDisposed Then
                frmMaster.frmDirectory = New frmDirectory
            End If
            ' The flag is set before Show, so it is already true when the directory form is shown.
            SharedData.gForcedDirectoryMove = True
            frmMaster.frmDirectory.Show()
            frmMaster.frmDirectory.BringToFront()
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
        End Try
    End Sub

    Private Sub MenuHelpContents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuHelpContents.Click
        Try
            ' Each help handler sets the path again before showing help, so a changed help file
            ' location is used.
            HelpProvider.HelpNamespace = SharedData.gHelpPathAndFileName

            Help.ShowHelp(Me, HelpProvider.HelpNamespace)
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
            ProblemsWithHelp()
        End Try
    End Sub

    Private Sub MenuHelpIndex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuHelpIndex.Click
        Try
            HelpProvider.HelpNamespace = SharedData.gHelpPathAndFileName

            Help.ShowHelpIndex(Me, HelpProvider.HelpNamespace)
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
            ProblemsWithHelp()
        End Try
    End Sub

    Private Sub MenuHelpSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuHelpSearch.Click
        Try
            HelpProvider.HelpNamespace = SharedData.gHelpPathAndFileName

            Help.ShowHelp(Me, HelpProvider.HelpNamespace, HelpNavigator.Find, "")
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
            ProblemsWithHelp()
        End Try
    End Sub

    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'when f1 is hit then display the help system
        Try
            If e.KeyCode = Keys.F1 Then
                ' F1 uses whatever help path was set last, at load or by a help menu item.
                Help.ShowHelp(Me, HelpProvider.HelpNamespace)
            End If
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & SharedData.gFail & ex.Message)
            ProblemsWithHelp()
        End Try

    End Sub


#End Region

End Class
