' Declares the settings form's slide-direction and slide-start-position radio buttons, their group
' boxes, a picture box, two combo boxes and OK/Cancel buttons as public WithEvents fields, so
' handlers elsewhere in this partial class can attach to their events through Handles clauses.
Partial Public Class frmSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Radio buttons clear one another only within the same parent container, so the group box each
    ''' is added to decides which buttons exclude each other.
    ''' </summary>
    Public WithEvents SlideDirection_1 As System.Windows.Forms.RadioButton
    Public WithEvents SlideDirection_2 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The nine start-position buttons are told apart by their numeric suffix; declaring them out
    ''' of order here has no effect on their layout.
    ''' </summary>
    Public WithEvents SlideStartPosition_5 As System.Windows.Forms.RadioButton
    Public WithEvents SlideStartPosition_9 As System.Windows.Forms.RadioButton
    Public WithEvents SlideStartPosition_6 As System.Windows.Forms.RadioButton
    Public WithEvents SlideStartPosition_3 As System.Windows.Forms.RadioButton
    Public WithEvents SlideStartPosition_8 As System.Windows.Forms.RadioButton
    Public WithEvents SlideStartPosition_2 As System.Windows.Forms.RadioButton
    Public WithEvents SlideStartPosition_7 As System.Windows.Forms.RadioButton
    Public WithEvents SlideStartPosition_4 As System.Windows.Forms.RadioButton
    Public WithEvents SlideStartPosition_1 As System.Windows.Forms.RadioButton
    Public WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Public WithEvents PridaRixOverallDisplayFrame As System.Windows.Forms.GroupBox
    Public WithEvents DirectionFrame As System.Windows.Forms.GroupBox
    Public WithEvents ScreenPositionFrame As System.Windows.Forms.GroupBox
    Public WithEvents PhonePicture As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' WithEvents lets selection-change handlers on these combo boxes use Handles clauses.
    ''' </summary>
    Public WithEvents cbTAPI As System.Windows.Forms.ComboBox
    Public WithEvents btnOK As System.Windows.Forms.Button
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents cbCOMPortModemName As System.Windows.Forms.ComboBox
End Class
