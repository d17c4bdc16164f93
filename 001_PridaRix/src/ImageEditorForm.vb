' Windows Forms editor window that keeps its controls and form-level state, and reconciles that
' state with shared AppUtilities values each time the window is activated. On activation, the
' pending input and status text from AppUtilities go into InputTextBox and are processed. Most of
' those shared values are one-shot: they are consumed or cleared so the next activation does not
' apply them again. Stored values read through DateChecker decide whether ToolButton17 and
' ToolButton14 are enabled, and ToolButton14 reloads the input box from the same stored value.
' Both handlers log their errors through AppUtilities.WriteLog instead of letting them escape.
Partial Public NotInheritable Class ImageEditorForm
    Inherits System.Windows.Forms.Form

#Region "Class variables"

    ''' <summary>
    ''' Container for designer-created components; Dispose releases it only on the explicit
    ''' disposing path.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    Friend WithEvents ToolButton1 As Button
    Friend WithEvents ToolButton2 As Button
    Friend WithEvents ToolButton3 As Button
    Friend WithEvents ToolButton4 As Button
    Friend WithEvents ToolButton5 As Button
    Friend WithEvents ToolButton6 As Button
    Friend WithEvents ToolButton7 As Button
    Friend WithEvents ToolButton8 As Button
    Friend WithEvents ToolButton9 As Button
    Friend WithEvents ToolButton10 As Button
    Friend WithEvents ToolButton11 As Button
    Friend WithEvents ToolButton12 As Button
    Friend WithEvents ToolButton13 As Button
    Friend WithEvents ToolButton14 As Button
    Friend WithEvents ToolButton15 As Button
    Friend WithEvents InputTextBox As TextBox
    Friend WithEvents ToolButton16 As Button
    Friend WithEvents ToolButton17 As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents ToolButton18 As Button
    Friend WithEvents OptionCheckBox As CheckBox
    Friend WithEvents ToolButton19 As Button
    Friend WithEvents ToolButton20 As Button
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ToolButton21 As Button
    Friend WithEvents ToolButton22 As Button
    Friend WithEvents ToolButton23 As Button
    Friend WithEvents ToolButton24 As Button
    Friend WithEvents ToolButton25 As Button
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents ToolButton26 As Button
    Friend WithEvents ValueBox1 As TextBox
    Friend WithEvents ValueBox2 As TextBox
    Friend WithEvents ValueBox3 As TextBox
    Friend WithEvents ValueBox4 As TextBox
    Friend WithEvents ValueBox5 As TextBox
    Friend WithEvents ValueBox6 As TextBox
    Friend WithEvents ValueBox7 As TextBox
    Friend WithEvents ValueBox8 As TextBox
    Friend WithEvents ValueBox9 As TextBox
    Friend WithEvents ValueBox10 As TextBox
    Friend WithEvents ValueBox11 As TextBox
    Friend WithEvents ValueBox12 As TextBox
    Friend WithEvents ValueBox13 As TextBox
    Friend WithEvents ValueBox14 As TextBox
    Friend WithEvents ValueBox15 As TextBox
    Friend WithEvents ValueBox16 As TextBox
    Friend WithEvents ToolButton27 As Button
    Friend WithEvents ToolButton28 As Button
    Friend WithEvents ToolButton29 As Button
    Friend WithEvents ValueBox17 As TextBox
    Friend WithEvents ValueBox18 As TextBox
    Friend WithEvents ValueBox19 As TextBox
    Friend WithEvents ToolButton30 As Button
    Friend WithEvents ValueBox20 As TextBox
    Friend WithEvents ValueBox21 As TextBox
    Friend WithEvents ToolButton31 As Button
    Friend WithEvents ToolButton32 As Button
    Friend WithEvents PreviewPictureBox1 As PictureBox
    Friend WithEvents PreviewPictureBox2 As PictureBox
    Friend WithEvents ValueBox22 As TextBox
    Friend WithEvents HelpToolTip As ToolTip
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TrackBar1 As TrackBar
    Friend WithEvents Label4 As Label
    Friend WithEvents TrackBar2 As TrackBar
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TrackBar3 As TrackBar
    Friend WithEvents ToolButton33 As Button
    Friend WithEvents ToolButton34 As Button
    Friend WithEvents ToolButton35 As Button
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents ToolButton36 As Button
    Friend WithEvents SaveDialog As SaveFileDialog
    Friend WithEvents ToolButton37 As Button
    Friend WithEvents ToolButton38 As Button
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents GroupBox9 As GroupBox
    Friend WithEvents ToolButton39 As Button
    Friend WithEvents ToolButton40 As Button
    Friend WithEvents OpenDialog As OpenFileDialog
    Friend WithEvents GroupBox10 As GroupBox
    Friend WithEvents ToolButton41 As Button
    Friend WithEvents ImageEditorControl As AxVelteVik.AxKDImage
    Friend WithEvents GroupBox11 As GroupBox
    Friend WithEvents ValueBox23 As TextBox
    Friend WithEvents ValueBox24 As TextBox
    Friend WithEvents ToolButton42 As Button
    Friend WithEvents ValueBox25 As TextBox
    Friend WithEvents ValueBox26 As TextBox
    Friend WithEvents ToolButton43 As Button
    Friend WithEvents ValueBox27 As TextBox
    Friend WithEvents ValueBox28 As TextBox
    Friend WithEvents ToolButton44 As Button
    Friend WithEvents ValueBox29 As TextBox
    Friend WithEvents ValueBox30 As TextBox
    Friend WithEvents ToolButton45 As Button
    Friend WithEvents ValueBox31 As TextBox
    Friend WithEvents ValueBox32 As TextBox
    Friend WithEvents ToolButton46 As Button
    Friend WithEvents ValueBox33 As TextBox
    Friend WithEvents ValueBox34 As TextBox
    Friend WithEvents ToolButton47 As Button
    Friend WithEvents ValueBox35 As TextBox
    Friend WithEvents ValueBox36 As TextBox
    Friend WithEvents ToolButton48 As Button
    Friend WithEvents ValueBox37 As TextBox
    Friend WithEvents ValueBox38 As TextBox
    Friend WithEvents ToolButton49 As Button
    Friend WithEvents ValueBox39 As TextBox
    Friend WithEvents ValueBox40 As TextBox
    Friend WithEvents ToolButton50 As Button
    Friend WithEvents ValueBox41 As TextBox
    Friend WithEvents ValueBox42 As TextBox
    Friend WithEvents ToolButton51 As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents ToolButton52 As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents ToolButton53 As Button
    Friend WithEvents ToolButton54 As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents ToolButton55 As Button

    Private IsInitialized As Boolean = True
    Private HighlightColor As Color = Color.FromArgb(255, 255, 192)
    Private AlternateColor As Color = Color.FromArgb(192, 255, 255)
    Private CurrentText As String = String.Empty
    Private IsBusy As Boolean
    Private IsSuspended As Boolean = False
    Private LineCapStyle As DorroNo.TxLineCaps
    Private PendingFlag1 As Boolean = False
    Private PendingFlag2 As Boolean = False
    Private PendingFlag3 As Boolean = False
    Private PendingFlag4 As Boolean = False
    Private PendingFlag5 As Boolean = False
    Private PendingFlag6 As Boolean = False
    Private PendingFlag7 As Boolean = False
    Private PendingFlag8 As Boolean = False
    Private PendingFlag9 As Boolean = False
    Private PendingFlag10 As Boolean = False
    Private PendingFlag11 As Boolean = False
    Private PendingFlag12 As Boolean = False
    Private PendingFlag13 As Boolean = False
    Private PendingFlag14 As Boolean = False
    Private PendingFlag15 As Boolean = False
    Private PendingFlag16 As Boolean = False
    Private PendingFlag17 As Boolean = False
    Private SourcePath As String = String.Empty
    Private TargetPath As String = String.Empty
    ''' <summary>
    ''' Decoded once, when the instance is created, from a numeric key through StringDecoder, like
    ''' the other decoded texts in this class.
    ''' </summary>
    Private DefaultFileName As String = StringDecoder.Decode(-98517887)
    Private PreviousText As String = String.Empty
    Private CurrentFileName As String = String.Empty
    Private IsCommitted As Boolean = False
    Private StatusMessage As String = String.Empty
    Private ErrorMessage As String = String.Empty
    Private TitleText As String = StringDecoder.Decode(-98532571)
    Private MessageText As String = StringDecoder.Decode(-98532755)
    ''' <summary>
    ''' Each MethodInvoker binds its routine to this instance once, so the same parameterless
    ''' delegate can be reused instead of being created per call.
    ''' </summary>
    Private InvokeRefresh As New MethodInvoker(AddressOf RefreshView)
    Private InvokeSave As New MethodInvoker(AddressOf SaveChanges)
    Private InvokeUpdate As New MethodInvoker(AddressOf UpdateDisplay)
    Private LastActivityTime As Date
    Private InvokeReset As New MethodInvoker(AddressOf ApplyColorScheme)
    Private InvokeRepaint As New MethodInvoker(AddressOf RepaintView)

#End Region

    ''' <summary>
    ''' InitializeComponent has to run first so that every control field exists before anything
    ''' touches the form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Set after InitializeComponent, so this caption replaces any caption the component setup
        ' assigned.
        Me.Text = StringDecoder.Decode(-98532849)
    End Sub

    'Form overrides Dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is True, which is the explicit Dispose path;
        ' on the finalizer path, managed objects must not be touched.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        ' The base call always runs, whichever branch was taken above, so the form's own resources
        ' are released too.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Each activation pulls the shared state into the form in a fixed order: input and status
    ''' first, then processing and button state, then the stored values, and finally any deferred
    ''' command, refresh or click.
    ''' </summary>
    Private Sub HandleActivated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Try
            ' The status command is only noted here and runs later, after the input has been
            ' processed and the window has been brought to front.
            Dim runCommand As Boolean = False
            ' Either of the two decoded sentinel inputs clears the shared input before it is
            ' shown; Or evaluates both comparisons, which has no side effects here.
            If AppUtilities.InputText = StringDecoder.Decode(-98530098) Or AppUtilities.InputText = StringDecoder.Decode(-98530079) Then
                AppUtilities.InputText = String.Empty
            End If
            If AppUtilities.StatusText.Length > 0 Then
                ' Status text carrying the decoded prefix marks a command; it is stripped and then
                ' run by ProcessStatusCommand further down.
                If AppUtilities.StatusText.StartsWith(StringDecoder.Decode(-98503829)) Then
                    runCommand = True
                    ' Exactly eight characters are removed whatever prefix matched, so this count
                    ' and the prefix checked above must stay in step.
                    AppUtilities.StatusText = AppUtilities.StatusText.Remove(0, 8)
                ElseIf AppUtilities.AutoLookupPending Then
                    ' During a pending auto lookup, only the characters allowed by the decoded set
                    ' are kept from the status text to form the new input, and the status text
                    ' itself is left unchanged.
                    AppUtilities.InputText = AppUtilities.KeepOnlyChars(AppUtilities.StatusText, StringDecoder.Decode(-98530170))
                Else
                    ' Any other status text is treated as a file name; the previous input is
                    ' saved, then the shared fields are cleared so the next activation does not
                    ' apply them again.
                    PreviousText = AppUtilities.PreviousInput
                    CurrentFileName = AppUtilities.StatusText
                    AppUtilities.InputText = String.Empty
                    AppUtilities.PreviousInput = String.Empty
                    AppUtilities.StatusText = String.Empty
                    ' Reset so that ProcessInputText runs below for the newly loaded state.
                    AppUtilities.SkipProcessing = False
                End If
            End If
            InputTextBox.Text = AppUtilities.InputText
            ' SkipProcessing is one-shot: a True value suppresses processing for this activation
            ' only and is then cleared.
            If AppUtilities.SkipProcessing Then
                AppUtilities.SkipProcessing = False
            Else
                ProcessInputText()
            End If
            RestorePendingValues()
            UpdateSearchButtons()
            InputTextBox.AppendText(String.Empty)
            Me.BringToFront()
            If runCommand Then
                ProcessStatusCommand()
            End If
            Dim lookupValue As String
            ' The stored value under the first decoded key decides whether ToolButton17 can be
            ' used.
            DateChecker.ReadValue(AppUtilities.LastLookupValue, StringDecoder.Decode(-98530118), "", "")
            ToolButton17.Enabled = AppUtilities.LastLookupValue.Length > 0
            ' Initialised to an empty string, because an unassigned String is Nothing and its
            ' Length check below would throw if ReadValue left it unset.
            lookupValue = String.Empty
            DateChecker.ReadValue(lookupValue, StringDecoder.Decode(-98530129), "", "")
            ' This key is the one ToolButton14_Click reads, so the button is enabled only when it
            ' has a non-empty value to load.
            ToolButton14.Enabled = lookupValue.Length > 0
            If AppUtilities.ReloadFromStore Then
                ' The flag is cleared before loading, so the request is consumed even if
                ' LoadValueFromStore fails and control jumps to the Catch.
                AppUtilities.ReloadFromStore = False
                LoadValueFromStore()
            End If
            If AppUtilities.PendingValue.Length > 0 Then
                LoadCurrentValue()
                AppUtilities.PendingValue = String.Empty
            End If
            ' All three conditions must hold (And evaluates all of them); AutoLookupPending is
            ' cleared in both branches, so a single request starts at most one refresh.
            If AppUtilities.AutoLookupEnabled And AppUtilities.LookupAvailable And AppUtilities.AutoLookupPending Then
                AppUtilities.AutoLookupPending = False
                BeginRefresh()
            Else
                AppUtilities.AutoLookupPending = False
            End If
            If AppUtilities.ClickSecondaryButton Then
                ' Cleared before the click, so a failing click handler does not leave the request
                ' set for the next activation.
                AppUtilities.ClickSecondaryButton = False
                GetSecondaryButton().PerformClick()
            End If
        Catch ex As Exception
            ' The log entry is the error prefix, the name of the failing method, a decoded
            ' separator and the message; the exception is swallowed so that activation carries on.
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the value stored under the same key that enables this button, then reprocesses the
    ''' input from scratch.
    ''' </summary>
    Private Sub ToolButton14_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolButton14.Click
        Try
            DateChecker.ReadValue(InputTextBox.Text, StringDecoder.Decode(-98530129), "", "")
            ' Conversion state is cleared before processing, so ProcessInputText works only from
            ' the newly loaded text.
            ClearConversionState()
            ProcessInputText()
        Catch ex As Exception
            ' On any failure the input box is emptied, so it never keeps a value that was only
            ' partly loaded.
            InputTextBox.Text = String.Empty
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try
    End Sub

End Class
