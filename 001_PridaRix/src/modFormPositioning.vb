' Saves and restores form screen positions in the user preference store, using the key "Position."
' followed by the form name. SaveFormPositions finds the live form instance held on frmMaster and
' writes its Location under that key. It then saves every preference. LoadFormPositions reads the
' same key back and starts from (0,0), so a load only finds what an earlier save wrote under the
' exact same name. Both routines pass any exception to DebugHandler instead of rethrowing it.
Option Strict Off
Option Explicit On 

Module modFormPositioning
	
	''' <summary>
	''' FormName must exactly match one of the Case strings below, or no position is written.
	''' </summary>
	Public Sub SaveFormPositions(ByRef FormName As String)
		'*******************************************
		'Purpose:    Saves the position of a form to the preferences
		'*******************************************
		Dim KeyName As String

        Try

            '-- Set the key name
            KeyName = "Position." & FormName
            Select Case FormName
                Case "frmAbout"
                    '-- Store the x/y coordinates of the form when it is loaded
                    '-- True, forces an immediate settings file write
                    If PridaRix.frmMaster.frmAbout Is Nothing OrElse PridaRix.frmMaster.frmAbout.IsDisposed Then
                    Else
                        ' This runs only when the frmMaster instance exists and is not disposed,
                        ' so a form that was never opened or is already closed keeps its older
                        ' stored position. The True argument asks for the settings file to be
                        ' written at once.
                        modUserPreferences.SetPreference((KeyName), PridaRix.frmMaster.frmAbout.Location, True)
                    End If

                Case "frmConfirmExit"
                    If PridaRix.frmMaster.frmConfirmExit Is Nothing OrElse PridaRix.frmMaster.frmConfirmExit.IsDisposed Then
                    Else
                        modUserPreferences.SetPreference((KeyName), PridaRix.frmMaster.frmConfirmExit.Location, True)
                    End If

                Case "frmMain"
                    If PridaRix.frmMaster.frmMain Is Nothing OrElse PridaRix.frmMaster.frmMain.IsDisposed Then
                    Else
                        modUserPreferences.SetPreference((KeyName), PridaRix.frmMaster.frmMain.Location, True)
                    End If
                Case "frmSessionLog"
                    If PridaRix.frmMaster.frmSessionLog Is Nothing OrElse PridaRix.frmMaster.frmSessionLog.IsDisposed Then
                    Else
                        modUserPreferences.SetPreference((KeyName), PridaRix.frmMaster.frmSessionLog.Location, True)
                    End If
                Case "frmSettings"
                    If PridaRix.frmMaster.frmSettings Is Nothing OrElse PridaRix.frmMaster.frmSettings.IsDisposed Then
                    Else
                        modUserPreferences.SetPreference((KeyName), PridaRix.frmMaster.frmSettings.Location, True)
                    End If
                Case "frmPasswordEntry"
                    If PridaRix.frmMaster.frmPasswordEntry Is Nothing OrElse PridaRix.frmMaster.frmPasswordEntry.IsDisposed Then
                    Else
                        modUserPreferences.SetPreference((KeyName), PridaRix.frmMaster.frmPasswordEntry.Location, True)
                    End If
                Case "frmViewWindowsLog"
                    If PridaRix.frmMaster.frmViewWindowsLog Is Nothing OrElse PridaRix.frmMaster.frmViewWindowsLog.IsDisposed Then
                    Else
                        modUserPreferences.SetPreference((KeyName), PridaRix.frmMaster.frmViewWindowsLog.Location, True)
                    End If
                Case "frmHistory"
                    If PridaRix.frmMaster.frmHistory Is Nothing OrElse PridaRix.frmMaster.frmHistory.IsDisposed Then
                    Else
                        modUserPreferences.SetPreference((KeyName), PridaRix.frmMaster.frmHistory.Location, True)
                    End If
                Case "frmDirectory"
                    If PridaRix.frmMaster.frmDirectory Is Nothing OrElse PridaRix.frmMaster.frmDirectory.IsDisposed Then
                    Else
                        modUserPreferences.SetPreference((KeyName), PridaRix.frmMaster.frmDirectory.Location, True)

                    End If
                Case "frmDirectoryAddEdit"
                    If PridaRix.frmMaster.frmDirectoryAddEdit Is Nothing OrElse PridaRix.frmMaster.frmDirectoryAddEdit.IsDisposed Then
                    Else
                        modUserPreferences.SetPreference((KeyName), PridaRix.frmMaster.frmDirectoryAddEdit.Location, True)
                    End If
                Case "frmDialOut"
                    If PridaRix.frmMaster.frmDialOut Is Nothing OrElse PridaRix.frmMaster.frmDialOut.IsDisposed Then
                    Else
                        modUserPreferences.SetPreference((KeyName), PridaRix.frmMaster.frmDialOut.Location, True)
                    End If
                ' An unrecognised name stores nothing, but the SavePreferences call after the
                ' Select still runs.
                Case Else
            End Select
            '-- Save all preferences
            modUserPreferences.SavePreferences("")

        Catch lEXCEPTION As Exception

            ' The exception is written to the debug log as the failing method's name, the gFail
            ' text and the message, and is then swallowed, so the caller cannot tell that the save
            ' failed.
            DebugHandler(lEXCEPTION.TargetSite.Name & SharedData.gFail & lEXCEPTION.Message)

        End Try

	End Sub
	
	''' <summary>
	''' Builds the same key that SaveFormPositions writes, so the FormName strings used for saving
	''' and loading must match.
	''' </summary>
	Function LoadFormPositions(ByRef FormName As String) As System.Drawing.Point
		'**************************************************************************
		'**************************************************************************
		'Purpose:    Loads the position of a form from the preferences
		'
		'Param:      FormName - the name of the form
		'
		'Returns:    The stored position of the form
		'**************************************************************************
        Dim position As System.Drawing.Point
		Dim KeyName As String
		
		'-- Retrieve the preference
        KeyName = "Position." & FormName

        ' (0,0) is passed to GetPreference as the default value. If the call throws, the
        ' assignment never happens, so the caller gets (0,0).
        position.X = 0
        position.Y = 0

        Try

            position = GetPreference(KeyName, position)
        Catch lEXCEPTION As Exception

            ' As in SaveFormPositions, the error is logged and swallowed, and the function goes on
            ' to return the default point.
            DebugHandler(lEXCEPTION.TargetSite.Name & SharedData.gFail & lEXCEPTION.Message)

        End Try

        ' The result is either the stored point or (0,0). A caller cannot tell a saved origin from
        ' a missing or failed lookup.
        Return position
		
    End Function

End Module
