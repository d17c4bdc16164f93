' Turns saved hotkey settings into global hotkey bindings and runs a command on the shared
' AppUtilities flags each time one is pressed. ReloadHotkeys clears the bindings and the handler
' before RegisterHotkeys adds them again. Each binding is named with a decoded id, and
' HandleCommand picks its command by matching the same id. HandleWrapper holds an IntPtr that can
' be cloned or built from other value kinds, chosen by their kind code.
#If Not PocketCC Then
Partial NotInheritable Class MainForm2
    Inherits System.Windows.Forms.Form

    Private _hideAction As System.Windows.Forms.MethodInvoker 'disable 
    Private _showAction As System.Windows.Forms.MethodInvoker 'enable 

    ''' <summary>
    ''' BeginInvoke queues the delegate on the form's UI thread and returns without waiting, so
    ''' callers on other threads are not blocked while it runs.
    ''' </summary>
    Public Sub InvokeHideAction()
        Me.BeginInvoke(_hideAction)
    End Sub
    Public Sub InvokeShowAction()
        Me.BeginInvoke(_showAction)
    End Sub

#Region "Hotkey Events"
    ''' <summary>
    ''' Resetting first empties the list and detaches the handler, so a reload does not stack new
    ''' bindings and a second subscription on top of the old ones.
    ''' </summary>
    Private Sub ReloadHotkeys()
        ResetHotkeys()
        RegisterHotkeys()
    End Sub
    Private Sub RegisterHotkeys()
        My.Forms.HotkeyForm.AddHotkeyPressedHandler(New DataEventHandler(AddressOf HandleCommand))

        ' key and modifier are reused for every lookup, and a binding is added only when
        ' TryGetHotkey succeeds, so a command with no saved hotkey simply gets no binding.
        Dim key As Integer
        Dim modifier As HotKeyBinding.HotKeyAction
        If AppUtilities.TryGetHotkey(AppUtilities.DisableCallHotkey, key, modifier) Then 'disable call
            ' The numeric id given to Decode here is the same one a Case in HandleCommand decodes,
            ' which is how a press of this binding reaches its branch.
            Dim disablecallhk As New HotKeyBinding(StringDecoder.Decode(-98457614), CType(key, System.Windows.Forms.Keys), modifier)
            My.Forms.HotkeyForm.GetHotkeys().Add(disablecallhk)
        End If
        If AppUtilities.TryGetHotkey(AppUtilities.EnableHotkey, key, modifier) Then 'Enable PridaRix
            Dim enableCallSAGEhk As New HotKeyBinding(StringDecoder.Decode(-98457711), CType(key, System.Windows.Forms.Keys), modifier)
            My.Forms.HotkeyForm.GetHotkeys().Add(enableCallSAGEhk)
        End If

        If AppUtilities.TryGetHotkey(AppUtilities.ToggleEnableHotkey, key, modifier) Then 'Toggle Enable 
            Dim togglehk As New HotKeyBinding(StringDecoder.Decode(-98457714), CType(key, System.Windows.Forms.Keys), modifier)
            My.Forms.HotkeyForm.GetHotkeys().Add(togglehk)
        End If

        If AppUtilities.TryGetHotkey(AppUtilities.ReverseMatchHotkey, key, modifier) Then 'reverse the last match 
            Dim reversehk As New HotKeyBinding(StringDecoder.Decode(-98457696), CType(key, System.Windows.Forms.Keys), modifier)
            My.Forms.HotkeyForm.GetHotkeys().Add(reversehk)
        End If

        If AppUtilities.TryGetHotkey(AppUtilities.ToggleAnswerHotkey, key, modifier) Then 'toggle answer 
            Dim toggleanshk As New HotKeyBinding(StringDecoder.Decode(-98458024), CType(key, System.Windows.Forms.Keys), modifier)
            My.Forms.HotkeyForm.GetHotkeys().Add(toggleanshk)
        End If
        If AppUtilities.TryGetHotkey(AppUtilities.ToggleManualDialHotkey, key, modifier) Then 'toggle manual dial 
            Dim togglemanualdial As New HotKeyBinding(StringDecoder.Decode(-98457999), CType(key, System.Windows.Forms.Keys), modifier)
            My.Forms.HotkeyForm.GetHotkeys().Add(togglemanualdial)
        End If
    End Sub
    Private Sub ResetHotkeys()
        ' Delegates for the same method on the same instance compare equal in .NET, so this fresh
        ' delegate matches the one added in RegisterHotkeys.
        My.Forms.HotkeyForm.RemoveHotkeyPressedHandler(New DataEventHandler(AddressOf HandleCommand))
        My.Forms.HotkeyForm.GetHotkeys().Clear()
    End Sub
    Public Sub HandleCommand(ByVal sender As Object, ByVal e As ObjectEventArgs)
        ' The command name is read by late binding from a property of the payload, so a payload
        ' without that property, or one returning Nothing, throws here.
        Dim name As String = CallByName(e.GetPayload(), StringDecoder.Decode(-98458005), CallType.Get).ToString
        Select Case name
            ' The enable and disable branches differ only in the value they give the two disabled
            ' flags. Both then call RunThirdCommand and clear the pending alert and answer.
            Case StringDecoder.Decode(-98457711)
                AppUtilities.CallHandlingDisabled = False
                AppUtilities.BlockingDisabled = False
                AppUtilities.RunThirdCommand()
                AppUtilities.AlertPending = False
                AppUtilities.AnswerPending = False
                Return
            Case StringDecoder.Decode(-98457614)
                AppUtilities.CallHandlingDisabled = True
                AppUtilities.BlockingDisabled = True
                AppUtilities.RunThirdCommand()
                AppUtilities.AlertPending = False
                AppUtilities.AnswerPending = False
                Return
            Case StringDecoder.Decode(-98457696)
                ReverseLastMatch() 'reverse the last match 
                Return
            Case StringDecoder.Decode(-98457714)
                ToggleEnabled() 'toggle 
                Return
            Case StringDecoder.Decode(-98458024)
                ToggleAnswer() 'toggle answer
                Return
            Case StringDecoder.Decode(-98457999)
                ' Same steps as enable, but manual dialing is also toggled.
                AppUtilities.CallHandlingDisabled = False
                AppUtilities.BlockingDisabled = False
                ' Pressing this hotkey twice puts manual dialing back where it was, but call
                ' handling stays enabled after either press.
                AppUtilities.ManualDialEnabled = Not AppUtilities.ManualDialEnabled
                AppUtilities.RunThirdCommand()
                AppUtilities.AlertPending = False
                AppUtilities.AnswerPending = False
                Return
            Case Else
                ' A name with no matching Case is only logged, and no flag is changed.
                AppUtilities.WriteLog(StringDecoder.Decode(-98458082), True, False)
                Return
        End Select
    End Sub


#End Region


End Class

Friend NotInheritable Class HandleWrapper
    Inherits ValueBase

    Private _handle As IntPtr
    Public Function GetHandle() As IntPtr
        Return _handle
    End Function
    Public Sub SetHandle(ByVal value As IntPtr)
        _handle = value
    End Sub
    ''' <summary>
    ''' Clone copies both the handle and the name into a new wrapper, so changing the copy leaves
    ''' this one unchanged.
    ''' </summary>
    Public Overrides Function Clone() As ValueBase
        Dim cmd As New HandleWrapper
        cmd.SetHandle(_handle)
        cmd.SetName(GetName())
        Return cmd
    End Function
    Public Overrides Property ReadValue() As Object
        Get
            Return GetHandle()
        End Get
        Set(ByVal value As Object)
            ' CType from Object unboxes, so the value must be a boxed IntPtr or an
            ' InvalidCastException is thrown.
            SetHandle(CType(value, IntPtr))
        End Set
    End Property
    ''' <summary>
    ''' The name is copied before the kind is checked, so an unknown kind code still overwrites the
    ''' name before the exception. Each DirectCast needs the kind code to match the real type of
    ''' fromcmd.
    ''' </summary>
    Public Overrides Function CopyFrom(ByVal fromcmd As ValueBase) As ValueBase
        SetName(fromcmd.GetName())
        Select Case fromcmd.GetKind()
            Case 22
                SetHandle(DirectCast(fromcmd, HandleWrapper).GetHandle())
            Case 23
                SetHandle(New IntPtr(CInt(DirectCast(fromcmd, ByteValue4).GetValue())))
            Case 20
                SetHandle(New IntPtr(CInt(DirectCast(fromcmd, ShortWrapper).GetValue())))
            Case 15
                SetHandle(CType(DirectCast(fromcmd, ByteValue).GetValue(), IntPtr))
            Case 18
                SetHandle(New IntPtr(CInt(DirectCast(fromcmd, SByteValue).GetSByte())))
            Case 9
                SetHandle(New IntPtr(CInt(DirectCast(fromcmd, ByteValue3).GetValue())))
            Case 21
                ' CLng rounds half to even, so a decimal 2.5 gives handle 2 and 3.5 gives 4. The
                ' float branches use Fix instead and truncate, so -3.7 gives -3.
                SetHandle(New IntPtr(CLng(DirectCast(fromcmd, DecimalCell).GetValue())))
            Case 26
                SetHandle(CType(DirectCast(fromcmd, CharValue).GetValue(), IntPtr))
            Case 17
                SetHandle(New IntPtr(CLng(DirectCast(fromcmd, UInt64Variant).GetValue())))
            Case 7
                SetHandle(CType(DirectCast(fromcmd, BigIntegerValue).GetValue(), IntPtr))
            Case 24
                ' New IntPtr(Long) throws OverflowException in a 32-bit process when the value is
                ' outside the Int32 range.
                SetHandle(New IntPtr(CLng(Fix(DirectCast(fromcmd, SingleValue).GetValue()))))
            Case 10
                ' The enum value is boxed so Convert.ToInt64 can widen it whatever its underlying
                ' integer type is.
                SetHandle(New IntPtr(Convert.ToInt64(CObj(DirectCast(fromcmd, EnumSetting).GetEnumValue()))))
            Case 11
                SetHandle(New IntPtr(CLng(Fix(DirectCast(fromcmd, DoubleValue).GetValue()))))
            Case 12
                SetHandle(DirectCast(fromcmd, MethodVariant).GetFunctionPointer())
            Case Else
                Throw New ArgumentOutOfRangeException
        End Select
        Return Me
    End Function
End Class
#End If
