''' <summary>
''' Shows the session log that DebugHandler keeps, newest first. DebugHandler refreshes it while it
''' is visible; closing it only hides it.
''' </summary>
Public Class frmSessionLog
    Inherits System.Windows.Forms.Form

    Public WithEvents rtbSessionLog As New RichTextBox

    Public Sub New()
        MyBase.New()
        Me.Name = "frmSessionLog"
        Me.Text = "PridaRix - Session Log"
        Me.Size = New Size(500, 400)
        rtbSessionLog.Dock = DockStyle.Fill
        rtbSessionLog.ReadOnly = True
        Me.Controls.Add(rtbSessionLog)
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = LoadFormPositions(Me.Name)
    End Sub

    Private Sub frmSessionLog_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then rtbSessionLog.Rtf = "{\rtf1\ansi " & gSessionLogText & "}"
    End Sub

    Private Sub frmSessionLog_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        SaveFormPositions(Me.Name)
    End Sub

    Private Sub frmSessionLog_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

End Class
