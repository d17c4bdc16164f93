Partial NotInheritable Class MainForm
    Inherits Form

#Region "Windows Form Designer generated code "
    Friend WithEvents Button631 As System.Windows.Forms.Button
    Friend WithEvents Label632 As System.Windows.Forms.Label
    Friend WithEvents GroupBox633 As System.Windows.Forms.GroupBox
    Friend WithEvents Label634 As System.Windows.Forms.Label
    Friend WithEvents GroupBox635 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckedListBox636 As System.Windows.Forms.CheckedListBox
    Friend WithEvents ComboBox637 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox638 As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButton639 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton640 As System.Windows.Forms.RadioButton
    Friend WithEvents NumericUpDown641 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label642 As System.Windows.Forms.Label
    Friend WithEvents Label643 As System.Windows.Forms.Label
    Friend WithEvents GroupBox644 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox645 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox646 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox647 As System.Windows.Forms.GroupBox
    Friend WithEvents Button648 As System.Windows.Forms.Button
    Friend WithEvents Timer649 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox650 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox651 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage652 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage653 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage654 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage655 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage656 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage657 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage658 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage659 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage660 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage661 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage662 As System.Windows.Forms.TabPage
    Friend WithEvents CheckBox663 As System.Windows.Forms.CheckBox
    Public WithEvents Button664 As System.Windows.Forms.Button
    Friend WithEvents Label665 As System.Windows.Forms.Label
    Friend WithEvents Label666 As System.Windows.Forms.Label
    Friend WithEvents Label667 As System.Windows.Forms.Label
    Friend WithEvents GroupBox668 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox669 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox670 As System.Windows.Forms.CheckBox
#End Region

    ''' <summary>
    ''' ItemCheck is raised before the item's checked state changes, so RefreshControls here still
    ''' sees the old state. The timer is started with a 250 ms interval.
    ''' </summary>
    Private Sub CheckedListBox636_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles CheckedListBox636.ItemCheck
        ' Changes made while loading, while Flag2 is set, or during a refresh are skipped, so
        ' code-driven check changes do not start another refresh.
        If Not _isLoading AndAlso Not Flag2 AndAlso Not _isRefreshing Then
            RefreshControls()
            Timer649.Enabled = True
            Timer649.Start()
            Timer649.Interval = 250
        End If
    End Sub

    Private Sub NumericUpDown641_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDown641.ValueChanged
        ' CInt rounds a Decimal half to even: 2.5 gives 2 and 3.5 gives 4.
        AppUtilities.haz = CInt(NumericUpDown641.Value)
    End Sub

    Private Sub Button648_Click(sender As Object, e As EventArgs) Handles Button648.Click
        ' The status text is set before the dialog opens.
        AppUtilities.StatusText2 = StringDecoder.qj(-98525132)
        ShowSelectionDialog()
    End Sub

    Private Sub CheckBox651_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox651.CheckedChanged
        ' Only checking forces GetCheckBox4 on. Unchecking leaves GetCheckBox4 as it was.
        If CheckBox651.Checked Then
            GetCheckBox4.Checked = True
        End If
        RefreshControls()
    End Sub

    Private Sub CheckBox670_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox670.CheckedChanged
        ' The input and its label both follow this box. Unchecking disables the input and hides
        ' the label.
        GetLimitInput.Enabled = CheckBox670.Checked
        GetStatusLabel2.Visible = CheckBox670.Checked
    End Sub
End Class
