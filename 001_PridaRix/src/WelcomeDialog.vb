''' <summary>
''' Holiday alert form that sets its title and message in the constructor. It restores its position
''' on load and saves it on every close, keyed by the form's Name. Both buttons set showCalendar,
''' then share cancelClick, which saves the show-alert checkbox as a preference and closes the form.
''' </summary>
Public NotInheritable Class WelcomeDialog

#Region " window handlers "

    Public Sub New()
        InitializeComponent()
        Text = "Global Alert"
        lblMessage.Text = "This Alert will notice you of a major holiday that will close or reduce service at some firms."
    End Sub

    Private Sub splash_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim s As String = Name
        Dim WindowMouse As Point = WindowLayout.LoadWindowPosition(s)
        Name = s
        Location = WindowMouse
    End Sub

    ''' <summary>
    ''' Fires on every close, including the one from cancelClick, so the position is saved each
    ''' time.
    ''' </summary>
    Private Sub Me_Closing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        WindowLayout.SaveWindowPosition(Name, Location)
    End Sub

#End Region

#Region " buttons "

    Private Sub btnYes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnYes.Click
        AppUtilities.showCalendar = True
        cancelClick()
    End Sub

    ''' <summary>
    ''' This form's CancelButton is btnCancel, so Escape also lands here and clears showCalendar.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        AppUtilities.showCalendar = False
        cancelClick()
    End Sub

#End Region

#Region " functions "

    ''' <summary>
    ''' Used by both Yes and Cancel despite its name; the checkbox is saved either way.
    ''' </summary>
    Private Sub cancelClick()
        AppUtilities.gSplashShow = chkShowAlert.Checked
        PridaRix.modUserPreferences.SetPreference(PridaRix.modUserPreferences.GSPLASH, AppUtilities.gSplashShow, True)
        Me.Close()
    End Sub

#End Region

End Class
