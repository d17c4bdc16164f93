' MainForm declares controls for unit, timeout, filter, format and advanced options, and keeps two
' captions in step with two numeric inputs. NumericUpDown674 rebuilds the UnitCheck caption from a
' base text plus one of two endings. NumericUpDown689 replaces the TimeoutLabel text and then
' calls RefreshControls, but only while _isLoading, Flag2 and _isRefreshing are all False.
Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents LimitInput As System.Windows.Forms.NumericUpDown
    Friend WithEvents ApplyButton2 As System.Windows.Forms.Button
    Friend WithEvents Label673 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown674 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox675 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox676 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox677 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox678 As System.Windows.Forms.CheckBox
    Friend WithEvents AllowNegativeCheck As System.Windows.Forms.CheckBox
    Friend WithEvents FilterGroup As System.Windows.Forms.GroupBox
    Friend WithEvents FormatGroup As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox682 As System.Windows.Forms.CheckBox
    Friend WithEvents AdvancedGroup2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox684 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox685 As System.Windows.Forms.CheckBox
    Friend WithEvents CacheCheck As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox687 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox688 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown689 As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox690 As System.Windows.Forms.CheckBox

    Private Sub NumericUpDown674_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown674.ValueChanged
        ' The base text is assigned before the ending is appended, so repeated changes never stack
        ' endings.
        UnitCheck.Text = StringDecoder.qj(-98385867)
        ' A value of exactly 1 takes the first ending; any other value, such as 0 or 2, takes the
        ' second.
        If NumericUpDown674.Value = 1 Then
            UnitCheck.Text &= StringDecoder.qj(-98385693)
        Else
            UnitCheck.Text &= StringDecoder.qj(-98385770)
        End If
    End Sub

    Private Sub NumericUpDown689_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown689.ValueChanged
        ' While any of these three flags is True, a value change leaves the label unchanged and
        ' does not call RefreshControls.
        If Not _isLoading AndAlso Not Flag2 AndAlso Not _isRefreshing Then
            If NumericUpDown689.Value = 1 Then
                TimeoutLabel.Text = StringDecoder.qj(-98486005)
            Else
                TimeoutLabel.Text = StringDecoder.qj(-98485954)
            End If
            ' This runs only after the label text has been replaced.
            RefreshControls()
        End If
    End Sub
End Class
