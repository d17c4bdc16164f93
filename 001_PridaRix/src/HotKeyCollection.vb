''' <summary>
''' Encapsulates a collection of <see cref="HotKeyBinding"/> within a <see cref="System.Collections.CollectionBase"/>.
''' </summary>
Public NotInheritable Class HotKeyCollection
    Inherits CollectionBase
    ''' <summary>
    ''' Parent form of all elements of this collection.
    ''' </summary>
    Private parentForm As Form

    Public Sub New(f As Form)
        ' The form's handle is the window that receives the hot key messages for every binding in
        ' this collection.
        parentForm = f
    End Sub

    ''' <summary>
    ''' Upon clearing, ensure that all hot keys are unregistered.
    ''' </summary>
    Protected Overrides Sub OnClear()
        Dim ctl As HotKeyBinding

        ' Each binding is unregistered before the base clear empties the list, because after that
        ' its atom can no longer be reached.
        For Each ctl In InnerList
            UnregisterBinding(ctl)
        Next ctl

        MyBase.OnClear()
    End Sub ' OnClear

    ''' <summary>
    ''' Upon insert, validate and register the <see cref="HotKeyBinding"/> and call the underlying method.
    ''' </summary>
    ''' <param name="index">Index to insert at</param>
    ''' <param name="value">The <see cref="HotKeyBinding"/> to insert</param>
    Protected Overrides Sub OnInsert(index As Integer, value As Object)
        Dim ctl As New HotKeyBinding()
        If (value.[GetType]().IsInstanceOfType(ctl)) Then
            ctl = DirectCast(value, HotKeyBinding)
            ctl.Validate()
            ' Registration happens before the base insert, so a binding whose keys are taken
            ' throws and is never stored.
            RegisterBinding(ctl)
            MyBase.OnInsert(index, value)
        Else
            Throw New InvalidCastException(StringDecoder.qj(-98321812))
        End If
    End Sub ' OnInsert

    ''' <summary>
    ''' Upon removal unregister the hot key.
    ''' </summary>
    ''' <param name="index">Index that is being removed</param>
    ''' <param name="value">Object being removed</param>
    Protected Overrides Sub OnRemove(index As Integer, value As Object)
        Dim ctl As HotKeyBinding = DirectCast(value, HotKeyBinding)
        UnregisterBinding(ctl)
        MyBase.OnRemove(index, value)
    End Sub ' OnRemove

    ''' <summary>
    ''' Upon setting, register the new <see cref="HotKeyBinding"/> and call the underlying method.
    ''' </summary>
    ''' <param name="index">Index being set at</param>
    ''' <param name="oldValue">Current <see cref="HotKeyBinding"/> at a given index</param>
    ''' <param name="newValue">New <see cref="HotKeyBinding"/> to replace <paramref name="oldValue"/></param>
    Protected Overrides Sub OnSet(index As Integer, oldValue As Object, newValue As Object)
        Dim ctl As HotKeyBinding = DirectCast(oldValue, HotKeyBinding)
        ' The old binding is released first, so a replacement that uses the same keys does not
        ' collide with it.
        UnregisterBinding(ctl)
        Try
            RegisterBinding(DirectCast(newValue, HotKeyBinding))
        Catch
            ' The replacement could not be registered, so the old binding is registered again.
            RegisterBinding(ctl)
            Throw
        End Try
        MyBase.OnSet(index, oldValue, newValue)
    End Sub ' OnSet

    ''' <summary>
    ''' Validates the item.
    ''' </summary>
    ''' <param name="value">Item being validated.</param>
    Protected Overrides Sub OnValidate(value As Object)
        DirectCast(value, HotKeyBinding).Validate()
    End Sub ' OnValidate

    ''' <summary>
    ''' Gracefully adds the specified <see cref="HotKeyBinding"/> into the collection.
    ''' </summary>
    ''' <param name="ctl"><see cref="HotKeyBinding"/> to add</param>
    Public Sub Add(ctl As HotKeyBinding)
        ctl.Validate()
        ' Registers here and adds through InnerList, which skips the OnValidate and OnInsert hooks
        ' and so avoids registering the same binding twice.
        RegisterBinding(ctl)
        InnerList.Add(ctl)
    End Sub ' Add

    ''' <summary>
    ''' Gets the <see cref="HotKeyBinding"/> at an index in the collection.
    ''' </summary>
    ''' <param name="index">Index of the item to return</param>
    Default Public ReadOnly Property Item(index As Integer) As HotKeyBinding
        Get
            Return DirectCast(InnerList(index), HotKeyBinding)
        End Get
    End Property

    ''' <summary>
    ''' Unregister the hot key of a <see cref="HotKeyBinding"/>.
    ''' </summary>
    ''' <param name="ctl"><see cref="HotKeyBinding"/> to unregister</param>
    Private Sub UnregisterBinding(ByVal ctl As HotKeyBinding)
        ' The stored handle is the atom from RegisterBinding, which serves both as the hot key id
        ' and as the atom to delete.
        Call NativeMethods.UnregisterHotKey(parentForm.Handle, ctl.GetWindowHandle().ToInt32())
        Call NativeMethods.GlobalDeleteAtom(ctl.GetWindowHandle())
    End Sub ' UnregisterBinding

    ''' <summary>
    ''' Register the hot key of a given <see cref="HotKeyBinding"/>.
    ''' </summary>
    ''' <param name="ctl"><see cref="HotKeyBinding"/> to register</param>
    Private Sub RegisterBinding(ByVal ctl As HotKeyBinding)
        ' The tick count makes each atom name distinct even when the same binding name is
        ' registered again.
        Dim s As String = ctl.Name & StringDecoder.qj(-98554884) & NativeMethods.GetTickCount().ToString()
        ' Global atom names are limited to 255 characters.
        If s.Length > 255 Then s = s.Substring(0, 255)
        Dim sPtr As IntPtr = NativeMethods.GlobalAddAtom(s)
        ' A zero atom means the atom could not be created, and nothing has been registered yet.
        If sPtr.Equals(IntPtr.Zero) Then Throw New HotKeyException(StringDecoder.qj(-98321894))
        If Not NativeMethods.RegisterHotKey(parentForm.Handle, sPtr.ToInt32(), ctl.GetAction(), ctl.GetKeys()) Then
            ' Deletes the atom so a failed registration leaves nothing behind.
            NativeMethods.GlobalDeleteAtom(sPtr)
            ' Any failure while warning the user is swallowed, so the HotKeyException below is
            ' always thrown.
            Try
                MsgBox(StringDecoder.qj(-98321876) & ctl.GetKeys().ToString() & StringDecoder.qj(-98321715), MsgBoxStyle.Exclamation, StringDecoder.qj(-98519515))
                Beep()
            Catch generatedExceptionName As Exception
            End Try
            Throw New HotKeyException(StringDecoder.qj(-98321686))
        Else
            ' The label and handle are set only after registration succeeds, so UnregisterBinding
            ' finds the same atom that was used as the id.
            ctl.SetLabel(s)
            ctl.SetWindowHandle(sPtr)
        End If
    End Sub ' RegisterBinding

End Class ' HotKeyCollection
