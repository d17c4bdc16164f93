' Loads, restores, resets and saves how the main grid form looks, using modUserPreferences as the
' store and StringDecoder.Decode to build each key. The same key numbers recur across methods, so
' each setting is written and read under one key. OnFormLoad registers the form, restores its
' size, calls LoadPreferences, builds the grid's context menu and then calls
' SavePrimaryColumnWidths. SaveAllPreferences puts every width back to its SavedColumnWidth
' default. SaveGridLayout reads the live grid widths and form placement back into the store, and
' OnFormClosing calls it before disposing the data objects. ResetCachedPaths clears the shared
' cached paths once the form has closed.
Imports System.Data.OleDb

Partial Public NotInheritable Class MainForm3
    Inherits Form

#Region "  Private Variables & Properties  "

    ' Custom DataSet //

    ' Column setup //

    ' Shortcut context menu //

    ' New grid font //

    ' Form size //

#End Region

#Region "  Button Processes  "

#Region "  Column Setup  "

    ''' <summary>
    ''' Copies only widths 0, 6 and 8 from their SavedColumnWidth defaults into the working
    ''' GridColumnWidth fields. It then stores them under the same keys that LoadPreferences reads,
    ''' so the next load picks these three up in place of any earlier values.
    ''' </summary>
    Private Sub SavePrimaryColumnWidths()

        ' Assign values //
        GridColumnWidth0 = SavedColumnWidth0
        ' Width 6 uses key -98554268 and width 8 uses key -98554263, the same pairing found in
        ' every other method here.
        GridColumnWidth6 = SavedColumnWidth6
        GridColumnWidth8 = SavedColumnWidth8

        ' Update user settings database //
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554249), GridColumnWidth0, True)
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554268), GridColumnWidth6, True)
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554263), GridColumnWidth8, True)
        ' SetPreference only queues each value; this call then saves the whole batch.
        modUserPreferences.SavePreferences(String.Empty)

    End Sub

#End Region

#End Region

#Region "  Grid/Form Methods  "

    ''' <summary>
    ''' Resets all fourteen widths, the layout name and two of the three view options to their
    ''' defaults, stores them all, and resizes the form to fit the reset columns.
    ''' </summary>
    Private Sub SaveAllPreferences()

        ' Assign values //
        GridColumnWidth0 = SavedColumnWidth0
        GridColumnWidth1 = SavedColumnWidth1
        GridColumnWidth2 = SavedColumnWidth2
        GridColumnWidth3 = SavedColumnWidth3
        GridColumnWidth4 = SavedColumnWidth4
        GridColumnWidth5 = SavedColumnWidth5
        GridColumnWidth6 = SavedColumnWidth6
        GridColumnWidth7 = SavedColumnWidth7
        GridColumnWidth8 = SavedColumnWidth8
        GridColumnWidth9 = SavedColumnWidth9
        GridColumnWidth10 = SavedColumnWidth10
        GridColumnWidth11 = SavedColumnWidth11
        GridColumnWidth12 = SavedColumnWidth12
        GridColumnWidth13 = SavedColumnWidth13

        ' Sets the layout name that OnFormLoad compares against when it decides whether the start
        ' menu item is checked.
        _layoutName = StringDecoder.Decode(-98541270)

        ' Only options 1 and 2 are forced on; option 3 keeps its current state but is still stored
        ' below.
        GetViewOptionMenuItem1().Checked = True
        GetViewOptionMenuItem2().Checked = True

        ' Update user settings database //
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554249), GridColumnWidth0, True)
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554338), GridColumnWidth1, True)
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554365), GridColumnWidth2, True)
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554320), GridColumnWidth3, True)
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554331), GridColumnWidth4, True)
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554326), GridColumnWidth5, True)
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554268), GridColumnWidth6, True)
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554145), GridColumnWidth7, True)
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554263), GridColumnWidth8, True)
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554164), GridColumnWidth9, True)
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554127), GridColumnWidth10, True)
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554137), GridColumnWidth11, True)
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554219), GridColumnWidth12, True)
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554213), GridColumnWidth13, True)
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554231), _layoutName, True)
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554201), GetViewOptionMenuItem1().Checked, True)
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554530), GetViewOptionMenuItem2().Checked, True)
        ' This is the only call in this method that passes False as the third argument.
        modUserPreferences.SetPreference(StringDecoder.Decode(-98554507), GetViewOptionMenuItem3().Checked, False)
        modUserPreferences.SavePreferences(String.Empty)

        ' The new form width is the sum of columns 1 through 11 minus 2, so columns 0, 12 and 13
        ' have no effect on it. For example, eleven columns of 60 give 11 × 60 − 2 = 658.
        Me.Width = GridColumnWidth1 + GridColumnWidth2 + GridColumnWidth3 + GridColumnWidth4 + GridColumnWidth5 + GridColumnWidth6 + GridColumnWidth7 + GridColumnWidth8 + GridColumnWidth9 + GridColumnWidth10 + GridColumnWidth11 - 2

    End Sub

    ''' <summary>
    ''' Each read passes the current or saved value as the fallback, so a missing key leaves that
    ''' setting at its default. The whole body shares one Try, so a failed conversion skips every
    ''' later setting, and the error is logged, not raised.
    ''' </summary>
    Private Sub LoadPreferences()

        ' Any exception here goes to the log through the Catch below, so the form still opens,
        ' just with whatever settings were applied before the failure.
        Try

            ' Restore form location //
            Me.Location = WindowLayout.LoadWindowPosition(Me.Name)

            ' Load grid columns //
            _layoutName = CStr(modUserPreferences.GetPreference(StringDecoder.Decode(-98554231), _layoutName))
            ' CInt converts the stored value. A value that cannot be converted throws, which skips
            ' all the remaining widths, fonts and colors.
            GridColumnWidth0 = CInt(modUserPreferences.GetPreference(StringDecoder.Decode(-98554249), SavedColumnWidth0))
            GridColumnWidth1 = CInt(modUserPreferences.GetPreference(StringDecoder.Decode(-98554338), SavedColumnWidth1))
            GridColumnWidth2 = CInt(modUserPreferences.GetPreference(StringDecoder.Decode(-98554365), SavedColumnWidth2))
            GridColumnWidth3 = CInt(modUserPreferences.GetPreference(StringDecoder.Decode(-98554320), SavedColumnWidth3))
            GridColumnWidth4 = CInt(modUserPreferences.GetPreference(StringDecoder.Decode(-98554331), SavedColumnWidth4))
            GridColumnWidth5 = CInt(modUserPreferences.GetPreference(StringDecoder.Decode(-98554326), SavedColumnWidth5))
            GridColumnWidth6 = CInt(modUserPreferences.GetPreference(StringDecoder.Decode(-98554268), SavedColumnWidth6))
            GridColumnWidth7 = CInt(modUserPreferences.GetPreference(StringDecoder.Decode(-98554145), SavedColumnWidth7))
            GridColumnWidth8 = CInt(modUserPreferences.GetPreference(StringDecoder.Decode(-98554263), SavedColumnWidth8))
            GridColumnWidth9 = CInt(modUserPreferences.GetPreference(StringDecoder.Decode(-98554164), SavedColumnWidth9))
            GridColumnWidth10 = CInt(modUserPreferences.GetPreference(StringDecoder.Decode(-98554127), SavedColumnWidth10))
            GridColumnWidth11 = CInt(modUserPreferences.GetPreference(StringDecoder.Decode(-98554137), SavedColumnWidth11))
            GridColumnWidth12 = CInt(modUserPreferences.GetPreference(StringDecoder.Decode(-98554219), SavedColumnWidth12))
            GridColumnWidth13 = CInt(modUserPreferences.GetPreference(StringDecoder.Decode(-98554213), SavedColumnWidth13))

            ' If the key is missing, the default is True, so the primary mode button starts
            ' checked.
            GetPrimaryModeButton().Checked = CBool(modUserPreferences.GetPreference(StringDecoder.Decode(-98554518), True))
            ' The secondary button is always set to the opposite of the primary, so exactly one of
            ' the two ends up checked.
            GetSecondaryModeButton().Checked = Not GetPrimaryModeButton().Checked

            ' The fallback values come from the grid's current font, so with no stored font the
            ' grid keeps what it already shows.
            GridFont = CType(modUserPreferences.GetPreference(StringDecoder.Decode(-98554623), GetDataGrid().Font), Font)
            GridFontSize = CSng(modUserPreferences.GetPreference(StringDecoder.Decode(-98554565), GetDataGrid().Font.Size))

            ' Get the view option settings //
            AppUtilities.ShowViewOption1 = CBool(modUserPreferences.GetPreference(StringDecoder.Decode(-98554201), AppUtilities.ShowViewOption1))
            ' The view options are loaded into the shared AppUtilities fields first, and the menu
            ' checks below are copied from those fields. Code elsewhere that reads those fields
            ' therefore sees the same values.
            AppUtilities.ShowViewOption2 = CBool(modUserPreferences.GetPreference(StringDecoder.Decode(-98554530), AppUtilities.ShowViewOption2))
            AppUtilities.ShowViewOption3 = CBool(modUserPreferences.GetPreference(StringDecoder.Decode(-98554507), AppUtilities.ShowViewOption3))

            ' Set menu items checked according to setting //
            GetViewOptionMenuItem1().Checked = AppUtilities.ShowViewOption1
            GetViewOptionMenuItem2().Checked = AppUtilities.ShowViewOption2
            GetViewOptionMenuItem3().Checked = AppUtilities.ShowViewOption3

            ' Use colors from user prefs //
            AppUtilities.ListForeColor = CType(modUserPreferences.GetPreference(StringDecoder.Decode(-98554407), AppUtilities.ListForeColor), Color)
            ' The colors are read into shared AppUtilities fields, then applied to the list, the
            ' header label and the back panel below.
            AppUtilities.ListBackColor = CType(modUserPreferences.GetPreference(StringDecoder.Decode(-98554376), AppUtilities.ListBackColor), Color)
            AppUtilities.HeaderForeColor = CType(modUserPreferences.GetPreference(StringDecoder.Decode(-98554465), AppUtilities.HeaderForeColor), Color)
            AppUtilities.HeaderBackColor = CType(modUserPreferences.GetPreference(StringDecoder.Decode(-98554434), AppUtilities.HeaderBackColor), Color)
            AppUtilities.PanelBackColor = CType(modUserPreferences.GetPreference(StringDecoder.Decode(-98554787), AppUtilities.PanelBackColor), Color)

            ' Apply the loaded colors //
            GetMainList().ForeColor = AppUtilities.ListForeColor
            GetMainList().BackColor = AppUtilities.ListBackColor
            GetHeaderLabel().ForeColor = AppUtilities.HeaderForeColor
            GetHeaderLabel().BackColor = AppUtilities.HeaderBackColor
            GetBackPanel().BackColor = AppUtilities.PanelBackColor

        Catch ex As Exception
            ' The log line joins ErrorPrefix, the name of the failing method from TargetSite, a
            ' decoded string and the exception message. The other Catch blocks in this file build
            ' the same line.
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try

    End Sub

    ''' <summary>
    ''' Reads the widths back from the live grid and stores them along with the mode, font, view
    ''' options, form size and position, all under the keys LoadPreferences and OnFormLoad read.
    ''' </summary>
    Private Sub SaveGridLayout()

        Dim strFName As String

        ' If any read or store throws, the Catch only logs it, so the settings stored before that
        ' point stay stored and the rest do not.
        Try

            ' Capture column widths //
            GridColumnWidth0 = GetDataGrid().TableStyles(0).GridColumnStyles(0).Width
            GridColumnWidth1 = GetDataGrid().TableStyles(0).GridColumnStyles(1).Width
            GridColumnWidth2 = GetDataGrid().TableStyles(0).GridColumnStyles(2).Width
            GridColumnWidth3 = GetDataGrid().TableStyles(0).GridColumnStyles(3).Width
            GridColumnWidth4 = GetDataGrid().TableStyles(0).GridColumnStyles(4).Width
            GridColumnWidth5 = GetDataGrid().TableStyles(0).GridColumnStyles(5).Width
            GridColumnWidth6 = GetDataGrid().TableStyles(0).GridColumnStyles(6).Width
            GridColumnWidth7 = GetDataGrid().TableStyles(0).GridColumnStyles(7).Width
            GridColumnWidth8 = GetDataGrid().TableStyles(0).GridColumnStyles(8).Width
            GridColumnWidth9 = GetDataGrid().TableStyles(0).GridColumnStyles(9).Width
            GridColumnWidth10 = GetDataGrid().TableStyles(0).GridColumnStyles(10).Width
            GridColumnWidth11 = GetDataGrid().TableStyles(0).GridColumnStyles(11).Width
            GridColumnWidth12 = GetDataGrid().TableStyles(0).GridColumnStyles(12).Width
            GridColumnWidth13 = GetDataGrid().TableStyles(0).GridColumnStyles(13).Width

            ' Update user settings database //
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554231), _layoutName, True)
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554249), GridColumnWidth0, True)
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554338), GridColumnWidth1, True)
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554365), GridColumnWidth2, True)
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554320), GridColumnWidth3, True)
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554331), GridColumnWidth4, True)
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554326), GridColumnWidth5, True)
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554268), GridColumnWidth6, True)
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554145), GridColumnWidth7, True)
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554263), GridColumnWidth8, True)
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554164), GridColumnWidth9, True)
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554127), GridColumnWidth10, True)
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554137), GridColumnWidth11, True)
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554219), GridColumnWidth12, True)
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554213), GridColumnWidth13, True)
            ' The checked state of the primary button is stored, and LoadPreferences later
            ' rebuilds the secondary button from it.
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554518), GetPrimaryModeButton().Checked, True)
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554623), GridFont, True)
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554565), GridFontSize, True)
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554201), GetViewOptionMenuItem1().Checked, True)
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554530), GetViewOptionMenuItem2().Checked, True)
            ' As in SaveAllPreferences, only the third view option passes False.
            modUserPreferences.SetPreference(StringDecoder.Decode(-98554507), GetViewOptionMenuItem3().Checked, False)

            ' Save form size //
            modUserPreferences.SetPreference(StringDecoder.Decode(-98539355) & Me.Name, Me.Size, True)

            ' Save form location //
            strFName = Me.Name
            ' The name is read into strFName before this call and written back after it, so the
            ' form ends up with the name it had before the call.
            Call WindowLayout.SaveWindowPosition(strFName, Me.Location)
            Me.Name = strFName

        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try

    End Sub

#Region "  Start-Up/Closing Code  "

#Region "  FormClosed Code  "

    ''' <summary>
    ''' Runs on FormClosed, after closing has finished, and empties the two shared cached paths so
    ''' later code does not start from the paths this form used.
    ''' </summary>
    Private Sub ResetCachedPaths(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Form is now closed //

        ' Reset the cached paths //
        AppUtilities.CachedFilePath = String.Empty
        AppUtilities.CachedFolderPath = String.Empty

    End Sub

#End Region

#Region "  Load Code  "

    ''' <summary>
    ''' The order matters. The form is registered and its minimum size is set from the designer
    ''' client size before the stored size is applied. Preferences load before _layoutName is
    ''' compared, and the context menu is built after ActiveMenuItem's text may have changed.
    ''' </summary>
    Private Sub OnFormLoad(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Set default values//

        Try

            ' Assign this form to the factory //
            AppUtilities.AutomationFactory.CurrentMainForm = Me

            ' Set up help provider //
            Me.GetHelpProvider().HelpNamespace = AppUtilities.LocalFilePath

            ' Set form size constraints to prevent the user
            ' from attempting small form sizes //
            Try
                ' The client size read here is the designer size before any stored size is
                ' applied, and it is what SetMinimumFormSize receives.
                Dim frmSize As System.Drawing.Size = Me.ClientSize
                SavedClientWidth = frmSize.Width
                frmSize = Me.ClientSize
                SavedClientHeight = frmSize.Height
                ' Keeps the grid's font as it was before LoadPreferences replaces GridFont.
                LastGridFont = GetDataGrid().Font
                ' This inner Try logs a failure in this block only, so the rest of the load still
                ' runs.
                Me.SetMinimumFormSize(Me, SavedClientWidth, SavedClientHeight)

                ' Get last size //
                Me.Size = CType(modUserPreferences.GetPreference(StringDecoder.Decode(-98539355) & Me.Name, Me.Size), Size)
            Catch ex As Exception
                AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
            End Try

            ' Capture the last used columns //
            LoadPreferences()
            ' This must follow LoadPreferences, because _layoutName is only settled after that
            ' call and is compared on the next line.
            getSearchOptions()

            ' Set default layout check //
            GetStartMenuItem().Checked = (_layoutName = StringDecoder.Decode(-98539351))

            GetInsertMenuItem().Enabled = False
            GetUpdateMenuItem().Enabled = False

            ' Update top menu enabled/disabled toggle //
            UpdateTopMenus()

            ' The item is enabled only when the feature is available and the app is either not
            ' faulted or allowed to recover. For example, available = True, faulted = True and
            ' recovery = False disable it.
            ActiveMenuItem.Enabled = AppUtilities.IsFeatureAvailable AndAlso (Not AppUtilities.IsFaulted OrElse AppUtilities.IsRecoveryAllowed)
            If AppUtilities.IsUpgradeMode Then
                ' In upgrade mode the item gets a different decoded text. Its context menu entry,
                ' added later, copies whatever text is set at this point.
                ActiveMenuItem.Text = StringDecoder.Decode(-98537636)
            End If

            If AppUtilities.HideOptionalFeature Then
                GetOptionalMenuItem().Enabled = False
                GetOptionalMenuItem().Visible = False
            End If

            ShowPlaceholder()

            ' Or evaluates all three flags; if any one is True, the mode item gets the decoded
            ' text.
            If AppUtilities.IsPrefixedNumberMode Or AppUtilities.IsExtendedDialingEnabled Or AppUtilities.HasImportData Then
                GetModeMenuItem().Text = StringDecoder.Decode(-98537662)
            End If

            AddHandler GetDataGrid().MouseClick, AddressOf OnGridMouseClick

            'Load ShortCut context menu //
            Me.GridContextMenu.Items.Add(GetClearMenuItem().Text, Nothing, AddressOf ClearSelection)
            Me.GridContextMenu.Items.Add(StringDecoder.Decode(-98554755), Nothing, AddressOf LoadSelectedRow)
            Me.GridContextMenu.Items.Add(StringDecoder.Decode(-98554875), Nothing, AddressOf ApplyRowName)
            Me.GridContextMenu.Items.Add(StringDecoder.Decode(-98502160))
            Me.GridContextMenu.Items.Add(GetDetailsMenuItem().Text, Nothing, AddressOf ShowDetails)
            Me.GridContextMenu.Items.Add(GetPopupMenuItem().Text, Nothing, AddressOf ShowPopup)
            Me.GridContextMenu.Items.Add(StringDecoder.Decode(-98502160))
            ' PlaceCall and SendTextMessage are each attached twice, here and further down under
            ' the texts of the second pair of menu items, so both entries run the same handler.
            Me.GridContextMenu.Items.Add(GetPlaceCallMenuItem().Text, Nothing, AddressOf PlaceCall)
            Me.GridContextMenu.Items.Add(GetSendTextMessageMenuItem().Text, Nothing, AddressOf SendTextMessage)
            Me.GridContextMenu.Items.Add(StringDecoder.Decode(-98502160))
            Me.GridContextMenu.Items.Add(GetLookupMenuItem().Text, Nothing, AddressOf LookupCaller)
            Me.GridContextMenu.Items.Add(GetEditMenuItem().Text, Nothing, AddressOf EditEntry)
            Me.GridContextMenu.Items.Add(StringDecoder.Decode(-98502160))
            Me.GridContextMenu.Items.Add(GetDeleteMenuItem().Text, Nothing, AddressOf DeleteEntry)
            Me.GridContextMenu.Items.Add(GetBlockMenuItem().Text, Nothing, AddressOf BlockCaller)
            Me.GridContextMenu.Items.Add(StringDecoder.Decode(-98502160))
            Me.GridContextMenu.Items.Add(GetPlaceCallMenuItem2().Text, Nothing, AddressOf PlaceCall)
            Me.GridContextMenu.Items.Add(GetSendTextMessageMenuItem2().Text, Nothing, AddressOf SendTextMessage)
            Me.GridContextMenu.Items.Add(StringDecoder.Decode(-98502160))
            Me.GridContextMenu.Items.Add(GetExportMenuItem().Text, Nothing, AddressOf ExportEntry)
            Me.GridContextMenu.Items.Add(GetPrintMenuItem().Text, Nothing, AddressOf PrintEntry)
            Me.GridContextMenu.Items.Add(GetPhoneBookMenuItem().Text, Nothing, AddressOf AddToPhoneBook)
            Me.GridContextMenu.Items.Add(StringDecoder.Decode(-98502160))
            Me.GridContextMenu.Items.Add(GetHistoryMenuItem().Text, Nothing, AddressOf ShowHistory)
            Me.GridContextMenu.Items.Add(StringDecoder.Decode(-98502160))
            Me.GridContextMenu.Items.Add(ActiveMenuItem.Text, Nothing, AddressOf ActivateProduct)
            Me.GridContextMenu.Items.Add(StringDecoder.Decode(-98502160))
            Me.GridContextMenu.Items.Add(StringDecoder.Decode(-98537605), Nothing, AddressOf CopyText)
            Me.GridContextMenu.Items.Add(StringDecoder.Decode(-98502160))
            Me.GridContextMenu.Items.Add(GetSettingsMenuItem().Text, Nothing, AddressOf ShowSettings)
            Me.GridContextMenu.Items.Add(StringDecoder.Decode(-98554843), Nothing, AddressOf ShowNotes)
            Me.GridContextMenu.Items.Add(GetRefreshMenuItem().Text, Nothing, AddressOf RefreshView)
            ' The explicit EventHandler wrapping does the same as the plain AddressOf used on the
            ' other entries.
            Me.GridContextMenu.Items.Add(GetRenameMenuItem().Text, Nothing, New EventHandler(AddressOf ConfirmRename))
            Me.GridContextMenu.Items.Add(StringDecoder.Decode(-98502160))
            Me.GridContextMenu.Items.Add(GetCopyMenuItem().Text, Nothing, AddressOf CopyEntry)
            ' Counting from zero, index 5 is the entry added from GetPopupMenuItem (Clear,
            ' LoadSelectedRow, ApplyRowName, the first text-only entry, Details, Popup). Adding or
            ' removing an entry before it changes which item gets disabled.
            Me.GridContextMenu.Items(5).Enabled = False

            ' Save column setup information //
            SavePrimaryColumnWidths()

        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try

    End Sub

#End Region

#End Region


#Region "  FormClosing Code  "

    ''' <summary>
    ''' Saves the layout first, while the grid and its table style still exist. It then closes the
    ''' related windows through late-bound calls, disposes the data objects and, if asked to, writes
    ''' a save notice.
    ''' </summary>
    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Close coding //

        Try

            ' Save grid layout //
            SaveGridLayout()

            ' Close popup window //
            If GetPopupMenuItem().Visible Then
                ' The popup menu item is hidden before the registry call, so this branch is not
                ' entered again once the item's Visible is False.
                GetPopupMenuItem().Visible = False
                ' CallByName reads a property from FormRegistry by its decoded name, then calls a
                ' method by decoded name on the object it returns. Both names are resolved only at
                ' run time.
                CallByName(CallByName(AppUtilities.AutomationFactory.FormRegistry, StringDecoder.Decode(-98554625), CallType.Get), StringDecoder.Decode(-98546246), CallType.Method)
            End If

            ' Unlike the popup above, this late-bound call runs every time, whatever the menu
            ' state.
            CallByName(CallByName(AppUtilities.AutomationFactory.FormRegistry, StringDecoder.Decode(-98554654), CallType.Get), StringDecoder.Decode(-98546246), CallType.Method)

            ' The property is set only when ChildWindow exists and its decoded Boolean property is
            ' False. OrElse stops the late-bound read from running when ChildWindow is Nothing.
            If Not (AppUtilities.AutomationFactory.ChildWindow Is Nothing OrElse CBool(CallByName(AppUtilities.AutomationFactory.ChildWindow, StringDecoder.Decode(-98554731), CallType.Get))) Then
                CallByName(AppUtilities.AutomationFactory.ChildWindow, StringDecoder.Decode(-98554728), CallType.Let, True)
            End If

            ' Dispose of dataset //
            _dataSet.Dispose()
            ' After disposal, _dataSet and _dataAdapter must not be used again, so nothing that
            ' needs them may run after this point during closing.
            _dataAdapter.Dispose()

            If NeedsSaveNotice Then
                ' The flag is cleared before logging, so the notice is written at most once per
                ' time the flag is set.
                NeedsSaveNotice = False
                AppUtilities.WriteLog(StringDecoder.Decode(-98554749), True, False)
                ApplicationHost.ProcessPending()
            End If

        Catch ex As Exception
            ' The same log format as the other handlers. A failure at any step skips every later
            ' step, including the disposals.
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.Decode(-98506715) & ex.Message, True, False)
        End Try

    End Sub

#End Region

#End Region

End Class
