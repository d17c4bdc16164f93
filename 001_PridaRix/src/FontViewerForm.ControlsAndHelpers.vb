''' <summary>
''' The controls and helpers that the pieces of FontViewerForm use. No piece creates its controls (there is
''' no InitializeComponent), so they are plain fields typed from their use. The one record grid is
''' named DataGrid1, dtgrdView, GetRecordGrid() and GetDataGrid() by the different pieces.
''' </summary>
Partial Public NotInheritable Class FontViewerForm
    Inherits System.Windows.Forms.Form

    Private Enum RowStatus
        Skipped
        Deleted
        Failed
    End Enum

    Friend WithEvents DataGrid1 As DataGrid
    Friend WithEvents _previewBox, SearchText1, SearchTextBox As TextBox
    Friend WithEvents AccountNumberOption, CompanyContactOption, CompanyNameOption, CustomerNameOption As RadioButton
    Friend WithEvents chkShowCodes, chkShowDates, chkShowNotes, chkShowStatus As CheckBox
    Friend WithEvents AlternateColorLabel, GridColorLabel, HeaderColorLabel, BusyLabel As Label
    Friend WithEvents HelpProvider1 As HelpProvider
    Friend WithEvents ProgressBar1, tbrProcessCSV As ProgressBar
    Friend WithEvents SendMailMenuItem, ShowFolderMenuItem, StampMenuItem, StampSeparator As MenuItem
    Friend WithEvents CommandButton As Button

    Friend WithEvents SearchButton, ChangesButton As Button
    Friend WithEvents SearchLabel, ForeColorSample, HeaderSample As Label
    Friend WithEvents BackPanel As Panel
    Friend WithEvents ScrollBar As VScrollBar
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents AddItem, EditItem, SelectItem, RenameItem, ShowCodesItem, ShowDatesItem, ShowNotesItem, ShowStatusItem As MenuItem
    Friend WithEvents ViewModeItem, RecordingsItem, ChangesMenuItem As MenuItem

    Private ReadOnly Property dtgrdView As DataGrid
        Get
            Return DataGrid1
        End Get
    End Property

    Friend Function GetRecordGrid() As DataGrid
        Return DataGrid1
    End Function

    Friend Function GetDataGrid() As DataGrid
        Return DataGrid1
    End Function

    Friend Function GetDefaultFontItem() As MenuItem
        Return _defaultFontItem
    End Function

    Friend Function GetChooseFontItem() As MenuItem
        Return _chooseFontItem
    End Function

    Friend Function GetOpenFileDialog() As OpenFileDialog
        Return _openFileDialog
    End Function

    Friend Function GetSaveFileDialog() As SaveFileDialog
        Return SaveFileDialog1
    End Function

    Friend Function GetTextBox1() As TextBox
        Return TextBox1
    End Function

    Friend Function GetTextBox2() As TextBox
        Return TextBox2
    End Function

    Friend Function GetTextBox3() As TextBox
        Return TextBox3
    End Function

    Friend Function GetTextBox4() As TextBox
        Return TextBox4
    End Function

    Friend Function GetPictureBox1() As PictureBox
        Return PictureBox1
    End Function

    Friend Function GetGroupBox2() As GroupBox
        Return GroupBox2
    End Function

    Friend Function GetHelpProvider() As HelpProvider
        Return HelpProvider1
    End Function

    Friend Function GetSearchBox() As TextBox
        Return SearchText1
    End Function

    Friend Function GetSearchButton() As Button
        Return SearchButton
    End Function

    Friend Function GetSearchLabel() As Label
        Return SearchLabel
    End Function

    Friend Function GetScrollBar() As VScrollBar
        Return ScrollBar
    End Function

    Friend Function GetChangesButton() As Button
        Return ChangesButton
    End Function

    Friend Function GetForeColorSample() As Label
        Return ForeColorSample
    End Function

    Friend Function GetHeaderSample() As Label
        Return HeaderSample
    End Function

    Friend Function GetBackPanel() As Panel
        Return BackPanel
    End Function

    Friend Function GetAddItem() As MenuItem
        Return AddItem
    End Function

    Friend Function GetEditItem() As MenuItem
        Return EditItem
    End Function

    Friend Function GetSelectItem() As MenuItem
        Return SelectItem
    End Function

    Friend Function GetRenameItem() As MenuItem
        Return RenameItem
    End Function

    Friend Function GetShowCodesItem() As MenuItem
        Return ShowCodesItem
    End Function

    Friend Function GetShowDatesItem() As MenuItem
        Return ShowDatesItem
    End Function

    Friend Function GetShowNotesItem() As MenuItem
        Return ShowNotesItem
    End Function

    Friend Function GetShowStatusItem() As MenuItem
        Return ShowStatusItem
    End Function

    Friend Function GetViewModeItem() As MenuItem
        Return ViewModeItem
    End Function

    Friend Function GetRecordingsItem() As MenuItem
        Return RecordingsItem
    End Function

    Friend Function GetChangesMenuItem() As MenuItem
        Return ChangesMenuItem
    End Function

    Private Sub ApplyFont()
        GetRecordGrid().Font = _baseFont
    End Sub

    Private Sub HandleGridMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim hit As DataGrid.HitTestInfo = GetRecordGrid().HitTest(e.X, e.Y)
        If hit.Row >= 0 Then SelectRow(hit.Row)
    End Sub

    Private Sub SelectRow(ByVal rowIndex As Integer)
        GetRecordGrid().CurrentRowIndex = rowIndex
        _rowIndex = rowIndex
    End Sub

    Private Sub ScrollToRow(ByVal rowIndex As Integer)
        SelectRow(rowIndex)
        GetRecordGrid().Select(rowIndex)
    End Sub

    Private Sub UpdateCounts()
        UpdateGroupTitle()
    End Sub

    ' The designed layout of every control under parent, by name: left, top, width, height, font
    ' size (the rows ApplyControlLayout reads), for the client size the form was designed at.
    Private Sub ScaleControls(ByVal parent As Control, ByVal width As Long, ByVal height As Long)
        Dim all As New List(Of Control)
        Dim pending As New Queue(Of Control)(parent.Controls.Cast(Of Control)())
        Do While pending.Count > 0
            Dim ctl As Control = pending.Dequeue()
            all.Add(ctl)
            For Each child As Control In ctl.Controls
                pending.Enqueue(child)
            Next
        Loop
        ReDim _layoutTable(5, all.Count - 1)
        For i As Integer = 0 To all.Count - 1
            _layoutTable(0, i) = all(i).Name
            _layoutTable(1, i) = CStr(all(i).Left)
            _layoutTable(2, i) = CStr(all(i).Top)
            _layoutTable(3, i) = CStr(all(i).Width)
            _layoutTable(4, i) = CStr(all(i).Height)
            _layoutTable(5, i) = CStr(all(i).Font.Size)
        Next
        _clientWidth = width
        _clientHeight = height
    End Sub

    Private Sub ResizeControls()
        If _layoutTable Is Nothing OrElse _clientWidth = 0 OrElse _clientHeight = 0 Then Exit Sub
        For i As Integer = 0 To _layoutTable.GetUpperBound(1)
            ApplyControlLayout(Me, _layoutTable(0, i), i, Me.ClientSize.Width / _clientWidth, Me.ClientSize.Height / _clientHeight)
        Next
    End Sub

    Private Sub ApplyLayout()
        ResizeControls()
    End Sub

End Class
