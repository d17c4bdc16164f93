' Lets the user pick one of six default-field options and stores the chosen code in the shared
' AppUtilities.SelectedDefaultField before the form closes. On load, the form shows
' AppUtilities.DatabasePath. The help button opens a local help file, but only after
' AppUtilities.DownloadUpdateIfConfirmed returns True.
Option Explicit On
Option Strict On

Public NotInheritable Class HelpOptionsForm

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub OkButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click

        ' The value is cleared first, so it stays empty if no option is checked. The checks below
        ' run in order, so the last checked option wins.
        AppUtilities.SelectedDefaultField = String.Empty

        If FirstChoice.Checked Then AppUtilities.SelectedDefaultField = "NONE"
        If SecondChoice.Checked Then AppUtilities.SelectedDefaultField = "IDNAME"
        If ThirdChoice.Checked Then AppUtilities.SelectedDefaultField = "IDSELECTCOMPLETE"
        If FourthChoice.Checked Then AppUtilities.SelectedDefaultField = "CUSTOMER"
        If FifthChoice.Checked Then AppUtilities.SelectedDefaultField = "SYSTEM"
        If SixthChoice.Checked Then AppUtilities.SelectedDefaultField = "PREFERENCES"

        Me.Close()

    End Sub
    Private Sub HelpOptionsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Location = New System.Drawing.Point(100, 100)
        DescriptionBox.Text = AppUtilities.DatabasePath

    End Sub
    Private Sub ShowHelpButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowHelpButton.Click
        Try
            If AppUtilities.DownloadUpdateIfConfirmed() Then
                ' HelpNamespace is pointed at the local file path before ShowHelp reads it back.
                HelpProvider.HelpNamespace = AppUtilities.LocalFilePath
                Help.ShowHelp(Me, HelpProvider.HelpNamespace, HelpNavigator.KeywordIndex, "Help.html")
            End If

        Catch ex As Exception

            ' Errors are logged with the failing method's name and message, then version info is
            ' shown. Nothing is rethrown, so the form stays open.
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & "." & ex.Message, True, False)
            AppUtilities.ShowVersionInfo()
        End Try
    End Sub

End Class
