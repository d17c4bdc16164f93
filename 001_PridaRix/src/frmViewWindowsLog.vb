''' <summary>
''' Lists the program's entries in the Application event log, newest first, each message on one line.
''' </summary>
Public Class frmViewWindowsLog
    Inherits System.Windows.Forms.Form

    Friend WithEvents lvEntries As New ListView With {.View = View.Details, .Dock = DockStyle.Fill, .FullRowSelect = True}

    Public Sub New()
        MyBase.New()
        Me.Name = "frmViewWindowsLog"
        Me.Text = "PridaRix - Windows Application Log"
        Me.Size = New Size(600, 400)
        lvEntries.Columns.Add("Type", 80)
        lvEntries.Columns.Add("Date", 140)
        lvEntries.Columns.Add("Event", 50)
        lvEntries.Columns.Add("Message", 320)
        Me.Controls.Add(lvEntries)
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = LoadFormPositions(Me.Name)
        ViewEntries()
    End Sub

    Public Sub ViewEntries()
        Try
            lvEntries.Items.Clear()
            Dim log As New EventLog("Application")
            For Each entry As EventLogEntry In log.Entries
                If entry.Source = "PridaRix" Then
                    Dim row As New ListViewItem(New String() {entry.EntryType.ToString, entry.TimeGenerated.ToString, CStr(entry.InstanceId), entry.Message.Replace(vbCr, "").Replace(vbLf, " ")})
                    lvEntries.Items.Insert(0, row)
                End If
            Next
            log.Close()
        Catch ex As Exception
            DebugHandler(ex.TargetSite.Name & gFail & ex.Message)
        End Try
    End Sub

    Private Sub frmViewWindowsLog_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        SaveFormPositions(Me.Name)
    End Sub

End Class
