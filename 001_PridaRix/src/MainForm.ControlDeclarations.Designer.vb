Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumericUpDown551 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox552 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox553 As System.Windows.Forms.CheckBox
    Friend WithEvents ProgressBar554 As System.Windows.Forms.ProgressBar
    Friend WithEvents TextBox555 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox556 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox557 As System.Windows.Forms.GroupBox
    Friend WithEvents Label558 As System.Windows.Forms.Label
    Friend WithEvents Label559 As System.Windows.Forms.Label
    Friend WithEvents Label560 As System.Windows.Forms.Label
    Friend WithEvents GroupBox561 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox562 As System.Windows.Forms.ComboBox
    Friend WithEvents TrackBar563 As System.Windows.Forms.TrackBar
    Friend WithEvents Label564 As System.Windows.Forms.Label
    Friend WithEvents GroupBox565 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox566 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox567 As System.Windows.Forms.GroupBox
    Friend WithEvents Label568 As System.Windows.Forms.Label
    Friend WithEvents Label569 As System.Windows.Forms.Label
    Friend WithEvents TrackBar570 As System.Windows.Forms.TrackBar
    Friend WithEvents RadioButton571 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox572 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox573 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox574 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox575 As System.Windows.Forms.CheckBox
    Friend WithEvents Label576 As System.Windows.Forms.Label
    Friend WithEvents TextBox577 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox578 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox579 As System.Windows.Forms.CheckBox
    Friend WithEvents Label580 As System.Windows.Forms.Label
    Friend WithEvents TextBox581 As System.Windows.Forms.TextBox
    Friend WithEvents Label582 As System.Windows.Forms.Label
    Friend WithEvents Label583 As System.Windows.Forms.Label
    Friend WithEvents CheckBox584 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox585 As System.Windows.Forms.CheckBox
    Friend WithEvents Label586 As System.Windows.Forms.Label
    Friend WithEvents Label587 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown588 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox589 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox590 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox591 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox592 As System.Windows.Forms.TextBox
    Friend WithEvents Button593 As System.Windows.Forms.Button
End Class
