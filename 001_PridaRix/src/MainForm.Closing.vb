' Runs when the form closes: it offers to save pending changes, stores the window position, makes
' two late-bound calls on automation objects, then clears three picture boxes and disposes four
' up-down controls. Any exception is logged and swallowed, and the steps after the failing one are
' skipped.
Imports System.Drawing.Text
Imports System.Security.Cryptography
Imports System.Web
Imports System.Data.OleDb
Imports Newtonsoft.Json
Imports NAudio
Imports NAudio.Wave
Imports System.Management

Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub HandleFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        Try
            ' Enabled OK button signals unsaved changes; SaveChanges() runs only on a Yes answer.
            If OkButton.Enabled Then
                If MsgBox(StringDecoder.qj(-98521992), MsgBoxStyle.Question + _
                          MsgBoxStyle.YesNo, StringDecoder.qj(-98522057)) = MsgBoxResult.Yes Then
                    SaveChanges()
                End If
            End If

            ' Name and Location are copied into locals to pass to SaveWindowPosition; the name is
            ' then written back from the local.
            Dim sc1 As String, sc2 As Point
            sc1 = Me.Name
            sc2 = Location
            WindowLayout.SaveWindowPosition(sc1, sc2)
            Me.Name = sc1
            CallByName(AppUtilities.AutomationFactory.hvr, StringDecoder.qj(-98486130), CallType.Method)
            ' Member names here come from StringDecoder.qj and resolve only at run time; this
            ' reads a property of hvq, then calls a method on it.
            CallByName(CallByName(AppUtilities.AutomationFactory.hvq, StringDecoder.qj(-98486095), CallType.Get), StringDecoder.qj(-98486108), CallType.Method)
            GetPreviewPicture().Image = Nothing
            GetPictureBoxOne().Image = Nothing
            GetPictureBoxTwo().Image = Nothing
            GetCountUpDown().Dispose()
            GetDelayUpDown().Dispose()
            GetNumericUpDown2().Dispose()
            GetNumericUpDown1().Dispose()
        Catch ex As Exception
            ' The log entry joins the failing method's name and the exception message.
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.qj(-98506715) & ex.Message, True, False)
        End Try
    End Sub

End Class
