' Lets the user switch the preview between a stored default font and one picked in a font dialog,
' with the two menu items checked to show which source is active. Both handlers set the base font
' before calling ApplyFont, and the size accepted in the dialog is offered again the next time it
' opens.
Partial Public NotInheritable Class FontViewerForm
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code"


#Region "Editor stuff"


    Friend WithEvents _fileMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _defaultFontItem As System.Windows.Forms.MenuItem
    Friend WithEvents _chooseFontItem As System.Windows.Forms.MenuItem
    Friend WithEvents _fontDialog As System.Windows.Forms.FontDialog
    Friend WithEvents _closeMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents _openFileDialog As System.Windows.Forms.OpenFileDialog
    Dim _baseFont As Font
    Dim _defaultFont As Font
    Dim _currentFontSize As Single
#End Region

#End Region

    Private Sub DefaultFontItem_Click(sender As Object, e As EventArgs) Handles _defaultFontItem.Click
        _defaultFontItem.Checked = True
        _chooseFontItem.Checked = False
        _baseFont = _defaultFont
        ApplyFont()
    End Sub

    Private Sub ChooseFontItem_Click(sender As Object, e As EventArgs) Handles _chooseFontItem.Click
        _baseFont = New Font(_previewBox.Font.Name, _previewBox.Font.Size)
        Dim dialogFont As New Font(_baseFont.FontFamily, _currentFontSize)
        _fontDialog.Font = dialogFont
        If _fontDialog.ShowDialog() <> DialogResult.Cancel Then
            _baseFont.Dispose()
            _baseFont = _fontDialog.Font
            ' Skipped when the dialog hands back the same font object, so the font now held as the
            ' base is not disposed.
            If dialogFont IsNot _baseFont Then
                dialogFont.Dispose()
            End If
            _currentFontSize = _fontDialog.Font.Size
            _defaultFontItem.Checked = False
            _chooseFontItem.Checked = True
            ApplyFont()
            Me.Refresh()
        Else
            ' On Cancel, the menu checks and the remembered size stay unchanged.
            dialogFont.Dispose()
        End If
    End Sub

End Class
