''' <summary>
''' Lists the directory. Add, Edit and Delete go through frmDirectoryAddEdit and the gAE* globals;
''' Dial hands the directory number to FrmDialOut. Opened from the history window, it shows the
''' caller passed in gPassCallerIDPhoneNumberToDirectory.
''' </summary>
Public Class frmDirectory
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGrid1 As New DataGrid With {.Dock = DockStyle.Fill, .ReadOnly = True, .CaptionVisible = False, .TabStop = False}
    Friend WithEvents MenuAdd As New MenuItem("&Add")
    Friend WithEvents MenuEdit As New MenuItem("&Edit")
    Friend WithEvents MenuDelete As New MenuItem("De&lete")
    Public WithEvents MenuDial As New MenuItem("&Dial")
    Friend WithEvents MenuClose As New MenuItem("&Close")

    Public Sub New()
        MyBase.New()
        Me.Name = "frmDirectory"
        Me.Text = "PridaRix - Directory"
        Me.Size = New Size(640, 400)
        Me.Menu = New MainMenu(New MenuItem() {New MenuItem("&Entry", New MenuItem() {MenuAdd, MenuEdit, MenuDelete, MenuDial}), MenuClose})
        Me.Controls.Add(DataGrid1)
        Dim style As New DataGridTableStyle With {.MappingName = "Directory"}
        For Each column As String() In New String()() {New String() {"CallerIDPhoneNumber", "CallerID Number"}, New String() {"CallerIDName", "CallerID Name"}, New String() {"DirectoryNumber", "Directory Number"}, New String() {"DirectoryName", "Directory Name"}}
            style.GridColumnStyles.Add(New DataGridTextBoxColumn With {.MappingName = column(0), .HeaderText = column(1), .Width = 130, .NullText = ""})
        Next
        style.GridColumnStyles.Add(New DataGridBoolColumn With {.MappingName = "Block", .HeaderText = "Block", .Width = 50})
        DataGrid1.TableStyles.Add(style)
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = LoadFormPositions(Me.Name)
    End Sub

    Private Sub frmDirectory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshDataGrid()
        MenuDial.Enabled = gDialOut
    End Sub

    Private Sub frmDirectory_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible AndAlso gPassCallerIDPhoneNumberToDirectory <> "" Then
            ShowCaller(gPassCallerIDPhoneNumberToDirectory)
            gPassCallerIDPhoneNumberToDirectory = ""
        End If
    End Sub

    Private Sub frmDirectory_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        ' Skips the one move made by code when the window is opened.
        If gForcedDirectoryMove Then
            gForcedDirectoryMove = False
        Else
            SaveFormPositions(Me.Name)
        End If
    End Sub

    ''' <summary>
    ''' Reloads the grid from the database: 0 caller ID number, 1 caller ID name, 2 directory
    ''' number, 3 directory name, 4 block.
    ''' </summary>
    Public Sub RefreshDataGrid()
        Try
            Dim ds As New DataSet
            Using conn As New OleDb.OleDbConnection("Provider=Microsoft.JET.OLEDB.4.0;data source=" & gDatabasePathAndFileName)
                Dim da As New OleDb.OleDbDataAdapter("SELECT CallerIDPhoneNumber, CallerIDName, DirectoryNumber, DirectoryName, Block FROM Directory ORDER BY DirectoryName", conn)
                da.Fill(ds, "Directory")
            End Using
            DataGrid1.DataSource = ds.Tables("Directory").DefaultView
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub

    Private Sub ShowCaller(ByVal CallerIDNumber As String)
        For row As Integer = 0 To CType(DataGrid1.DataSource, DataView).Count - 1
            If CStr(DataGrid1(row, 0)) = CallerIDNumber Then
                DataGrid1.CurrentRowIndex = row
                Exit For
            End If
        Next
    End Sub

    Private Function EditEntry(ByVal AddOrEdit As String) As Boolean
        gAEFunction = AddOrEdit
        gAEResponse = ""
        Dim dlg As New frmDirectoryAddEdit
        dlg.ShowDialog()
        dlg.Dispose()
        Return gAEResponse = "OK"
    End Function

    Private Sub MenuAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuAdd.Click
        Try
            gAECallerIDNumber = ""
            gAECallerIDName = ""
            gAEDirectoryNumber = ""
            gAEDirectoryName = ""
            gAEBlock = False
            If EditEntry("Add") Then
                AddEntrytoDirectory(gAECallerIDNumber, gAECallerIDName, gAEDirectoryNumber, gAEDirectoryName, gAEBlock, gAEPicture)
                RefreshDataGrid()
                ShowCaller(gAECallerIDNumber)
            End If
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub

    Private Sub MenuEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEdit.Click, DataGrid1.DoubleClick
        Try
            Dim row As Integer = DataGrid1.CurrentRowIndex
            gAECallerIDNumber = CStr(DataGrid1(row, 0))
            gAECallerIDName = CStr(DataGrid1(row, 1))
            gAEDirectoryNumber = CStr(DataGrid1(row, 2))
            gAEDirectoryName = CStr(DataGrid1(row, 3))
            gAEBlock = CBool(DataGrid1(row, 4))
            If EditEntry("Edit") Then
                UpdateDirectoryEntry(gAECallerIDNumber, gAEDirectoryName, gAEDirectoryNumber, gAEBlock, gAEPicture)
                RefreshDataGrid()
                ShowCaller(gAECallerIDNumber)
            End If
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub

    Private Sub MenuDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuDelete.Click
        Try
            Dim number As String = CStr(DataGrid1(DataGrid1.CurrentRowIndex, 0))
            If MsgBox("Delete the directory entry for " & number & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "PridaRix - Directory Delete") = MsgBoxResult.Yes Then
                DeleteDirectoryEntry(number)
                RefreshDataGrid()
            End If
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub

    Private Sub MenuDial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuDial.Click
        Try
            If gDialOut Then
                gNumberToDial = CStr(DataGrid1(DataGrid1.CurrentRowIndex, 2))
                If frmMaster.frmDialOut Is Nothing OrElse frmMaster.frmDialOut.IsDisposed Then
                    frmMaster.frmDialOut = New FrmDialOut
                End If
                frmMaster.frmDialOut.Show()
                frmMaster.frmDialOut.BringToFront()
            End If
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub

    Private Sub MenuClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuClose.Click
        Me.Close()
    End Sub

End Class
