Imports System.Runtime.CompilerServices

Partial Public NotInheritable Class MainForm
    Inherits Form

#Region "Properties"

#End Region

    ''' <summary>
    ''' Synchronized on an instance method locks on this form instance, so two setters never
    ''' interleave their remove, assign and add steps. The getters take no lock, so a getter can
    ''' return a new button before its handlers are attached.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton1(value As Button)
        ' AddressOf makes a new delegate on each call. RemoveHandler still finds the one attached
        ' earlier because delegates compare equal by target and method.
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        ' The old button is read into this local before the assignment below overwrites the field.
        ' After that assignment, this local is the only place in the method that can still reach
        ' the old button to detach it.
        Dim current As Button = Button1
        ' Detaching first stops a replaced button from still raising HandleOkClick and the hover
        ' handlers on this form. It also stops a button assigned twice from getting each handler
        ' twice.
        If current IsNot Nothing Then
            ' If the old button never had this handler attached, RemoveHandler does nothing and
            ' raises no error. A button that was wired differently elsewhere therefore passes
            ' through this step without failing.
            RemoveHandler current.Click, clickHandler
            ' RemoveHandler takes off one matching copy. If other code had attached the same hover
            ' handler twice to this button, one copy would remain after this call.
            RemoveHandler current.MouseLeave, leaveHandler
            ' MouseEnter and MouseLeave are detached as a pair. Leaving either one on a replaced
            ' button would keep half of the hover behaviour calling into this form.
            RemoveHandler current.MouseEnter, enterHandler
        End If
        ' Passing Nothing detaches the old button and leaves the field empty, with no handlers
        ' attached.
        Button1 = value
        ' current is reused for the new button, so the old button's reference is dropped here,
        ' after its three handlers have already been taken off.
        current = Button1
        ' Clicks and hovering on the new button reach this form only after these three AddHandler
        ' calls.
        If current IsNot Nothing Then
            ' Each event keeps its own handler list. The order of these three AddHandler calls
            ' therefore does not change which handler runs for which event.
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            ' Each delegate added here targets this form instance. While they are attached, the
            ' button's event lists hold references back to the form.
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    ''' <summary>
    ''' Returns the field as it stands, so a caller gets Nothing after SetButton2(Nothing) and must
    ''' allow for that.
    ''' </summary>
    Friend Function GetButton2() As Button
        Return Button2
    End Function

    ''' <summary>
    ''' The lock object is this form itself. Any other code that runs SyncLock Me on the form waits
    ''' while a setter is running, and a setter waits for that code in turn.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton2(value As Button)
        ' This is the same remove-then-add order as SetButton1. Buttons 1 to 18 and 20 to 22 all
        ' share HandleOkClick, so that handler can tell them apart only by its sender argument.
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        ' Worked example: Button2 holds button A and SetButton2(B) is called. A loses its Click,
        ' MouseLeave and MouseEnter handlers, Button2 becomes B, and B gains all three. A click on
        ' A afterwards no longer reaches HandleOkClick.
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        Dim current As Button = Button2
        If current IsNot Nothing Then
            RemoveHandler current.Click, clickHandler
            RemoveHandler current.MouseLeave, leaveHandler
            RemoveHandler current.MouseEnter, enterHandler
        End If
        ' Nothing compares value with the old button. Passing the button that is already stored
        ' still runs the full detach and then the reattach.
        Button2 = value
        current = Button2
        If current IsNot Nothing Then
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    ''' <summary>
    ''' GetButton3 and SetButton3 work on the field Button32. Accessor numbers and field names
    ''' differ for several controls, so check which field a pair uses before editing it.
    ''' </summary>
    Friend Function GetButton3() As Button
        ' A caller asking for button 3 gets whatever was last stored in Button32, whether through
        ' SetButton3 or any other assignment to that field.
        Return Button32
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton3(value As Button)
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        ' The handlers come off whichever button Button32 holds, not a field numbered 3. Editing a
        ' Button3 field would leave this pair untouched.
        Dim current As Button = Button32
        If current IsNot Nothing Then
            RemoveHandler current.Click, clickHandler
            RemoveHandler current.MouseLeave, leaveHandler
            RemoveHandler current.MouseEnter, enterHandler
        End If
        ' From here on, GetButton3 returns value, and clicks or hovering on value reach this form
        ' once the AddHandler calls below have run.
        Button32 = value
        current = Button32
        If current IsNot Nothing Then
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    Friend Function GetButton4() As Button
        ' Here the accessor number and the field name match. They also match for 1, 2, 10, 11, 15
        ' to 17, 19, 20, 22 and 23.
        Return Button4
    End Function

    ''' <summary>
    ''' Monitor locks are reentrant. A thread that already holds this form's lock can call another
    ''' setter here without blocking on itself.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton4(value As Button)
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        Dim current As Button = Button4
        If current IsNot Nothing Then
            RemoveHandler current.Click, clickHandler
            RemoveHandler current.MouseLeave, leaveHandler
            RemoveHandler current.MouseEnter, enterHandler
        End If
        Button4 = value
        current = Button4
        If current IsNot Nothing Then
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    ''' <summary>
    ''' GetButton5 and SetButton5 use Button408. Numbers 6 to 9 use Button409 to Button412 in turn.
    ''' </summary>
    Friend Function GetButton5() As Button
        ' Numbers 5 to 9 map to Button408 to Button412 in steps of one, with number n using the
        ' field numbered 403 + n. For example, 5 + 403 gives Button408.
        Return Button408
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton5(value As Button)
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        Dim current As Button = Button408
        If current IsNot Nothing Then
            RemoveHandler current.Click, clickHandler
            RemoveHandler current.MouseLeave, leaveHandler
            RemoveHandler current.MouseEnter, enterHandler
        End If
        ' After this line GetButton5 returns value. Handlers reach this form from value instead of
        ' from the button Button408 held before.
        Button408 = value
        current = Button408
        If current IsNot Nothing Then
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    Friend Function GetButton6() As Button
        ' Number 6 maps to Button409, since 403 + 6 = 409.
        Return Button409
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton6(value As Button)
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        Dim current As Button = Button409
        If current IsNot Nothing Then
            RemoveHandler current.Click, clickHandler
            RemoveHandler current.MouseLeave, leaveHandler
            RemoveHandler current.MouseEnter, enterHandler
        End If
        ' The three handlers were already removed from the previous Button409, so only value is
        ' wired to this form after the block below.
        Button409 = value
        current = Button409
        If current IsNot Nothing Then
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    Friend Function GetButton7() As Button
        ' Number 7 maps to Button410, since 403 + 7 = 410.
        Return Button410
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton7(value As Button)
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        Dim current As Button = Button410
        If current IsNot Nothing Then
            RemoveHandler current.Click, clickHandler
            RemoveHandler current.MouseLeave, leaveHandler
            RemoveHandler current.MouseEnter, enterHandler
        End If
        Button410 = value
        current = Button410
        If current IsNot Nothing Then
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    Friend Function GetButton8() As Button
        ' Number 8 maps to Button411, since 403 + 8 = 411.
        Return Button411
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton8(value As Button)
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        Dim current As Button = Button411
        If current IsNot Nothing Then
            RemoveHandler current.Click, clickHandler
            RemoveHandler current.MouseLeave, leaveHandler
            RemoveHandler current.MouseEnter, enterHandler
        End If
        Button411 = value
        current = Button411
        If current IsNot Nothing Then
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    Friend Function GetButton9() As Button
        ' Number 9 maps to Button412, the last field in the 408 to 412 run.
        Return Button412
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton9(value As Button)
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        Dim current As Button = Button412
        If current IsNot Nothing Then
            RemoveHandler current.Click, clickHandler
            RemoveHandler current.MouseLeave, leaveHandler
            RemoveHandler current.MouseEnter, enterHandler
        End If
        Button412 = value
        current = Button412
        If current IsNot Nothing Then
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    ''' <summary>
    ''' From number 10 the field name matches the accessor number again, up to number 11.
    ''' </summary>
    Friend Function GetButton10() As Button
        Return Button10
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton10(value As Button)
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        Dim current As Button = Button10
        If current IsNot Nothing Then
            RemoveHandler current.Click, clickHandler
            RemoveHandler current.MouseLeave, leaveHandler
            RemoveHandler current.MouseEnter, enterHandler
        End If
        ' Assigning Nothing here leaves Button10 empty with no handlers. Any button that was
        ' stored before has already lost its three handlers.
        Button10 = value
        current = Button10
        If current IsNot Nothing Then
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    Friend Function GetButton11() As Button
        Return Button11
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton11(value As Button)
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        Dim current As Button = Button11
        If current IsNot Nothing Then
            RemoveHandler current.Click, clickHandler
            RemoveHandler current.MouseLeave, leaveHandler
            RemoveHandler current.MouseEnter, enterHandler
        End If
        Button11 = value
        current = Button11
        If current IsNot Nothing Then
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    ''' <summary>
    ''' Number 12 uses Button122. Numbers 13 and 14 use Button132 and Button142.
    ''' </summary>
    Friend Function GetButton12() As Button
        ' For numbers 12, 13 and 14, the field is the accessor number followed by a 2. Numbers 18
        ' and 21 follow the same pattern with Button182 and Button212.
        Return Button122
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton12(value As Button)
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        Dim current As Button = Button122
        If current IsNot Nothing Then
            RemoveHandler current.Click, clickHandler
            RemoveHandler current.MouseLeave, leaveHandler
            RemoveHandler current.MouseEnter, enterHandler
        End If
        ' Worked example: after SetButton12(Nothing), GetButton12 returns Nothing, and the button
        ' Button122 held before no longer reaches HandleOkClick or the hover handlers.
        Button122 = value
        current = Button122
        If current IsNot Nothing Then
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    Friend Function GetButton13() As Button
        ' Returns Button132, not a field numbered 13.
        Return Button132
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton13(value As Button)
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        Dim current As Button = Button132
        If current IsNot Nothing Then
            RemoveHandler current.Click, clickHandler
            RemoveHandler current.MouseLeave, leaveHandler
            RemoveHandler current.MouseEnter, enterHandler
        End If
        Button132 = value
        current = Button132
        If current IsNot Nothing Then
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    Friend Function GetButton14() As Button
        ' Returns Button142, not a field numbered 14.
        Return Button142
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton14(value As Button)
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        Dim current As Button = Button142
        If current IsNot Nothing Then
            RemoveHandler current.Click, clickHandler
            RemoveHandler current.MouseLeave, leaveHandler
            RemoveHandler current.MouseEnter, enterHandler
        End If
        Button142 = value
        current = Button142
        If current IsNot Nothing Then
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    ''' <summary>
    ''' Numbers 15, 16 and 17 each return the field with the matching name.
    ''' </summary>
    Friend Function GetButton15() As Button
        Return Button15
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton15(value As Button)
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        Dim current As Button = Button15
        If current IsNot Nothing Then
            RemoveHandler current.Click, clickHandler
            RemoveHandler current.MouseLeave, leaveHandler
            RemoveHandler current.MouseEnter, enterHandler
        End If
        ' All three handlers, including HandleOkClick, are shared with the other numbered buttons.
        ' The sender argument is therefore the only thing that tells Button15's click apart from
        ' the others.
        Button15 = value
        current = Button15
        If current IsNot Nothing Then
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    Friend Function GetButton16() As Button
        Return Button16
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton16(value As Button)
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        Dim current As Button = Button16
        If current IsNot Nothing Then
            RemoveHandler current.Click, clickHandler
            RemoveHandler current.MouseLeave, leaveHandler
            RemoveHandler current.MouseEnter, enterHandler
        End If
        Button16 = value
        current = Button16
        If current IsNot Nothing Then
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    Friend Function GetButton17() As Button
        Return Button17
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton17(value As Button)
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        Dim current As Button = Button17
        If current IsNot Nothing Then
            RemoveHandler current.Click, clickHandler
            RemoveHandler current.MouseLeave, leaveHandler
            RemoveHandler current.MouseEnter, enterHandler
        End If
        Button17 = value
        current = Button17
        If current IsNot Nothing Then
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    ''' <summary>
    ''' GetButton18 and SetButton18 use the field Button182.
    ''' </summary>
    Friend Function GetButton18() As Button
        Return Button182
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton18(value As Button)
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        Dim current As Button = Button182
        If current IsNot Nothing Then
            RemoveHandler current.Click, clickHandler
            RemoveHandler current.MouseLeave, leaveHandler
            RemoveHandler current.MouseEnter, enterHandler
        End If
        ' Button182 is replaced only after its old handlers are gone, which keeps the
        ' one-of-each-handler rule for the new button.
        Button182 = value
        current = Button182
        If current IsNot Nothing Then
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    ''' <summary>
    ''' Returns the button that SetButton19 wires to OnConfirmResetClick rather than to
    ''' HandleOkClick.
    ''' </summary>
    Friend Function GetButton19() As Button
        Return Button19
    End Function

    ''' <summary>
    ''' Unlike the other buttons, Button19 gets only a Click handler, OnConfirmResetClick. No hover
    ''' handlers are attached to it, so moving the pointer over it never runs them.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton19(value As Button)
        ' Remove and add must name the same method. If this line changes, the RemoveHandler below
        ' no longer matches the handler attached to an earlier Button19, and that button keeps
        ' firing.
        Dim clickHandler As EventHandler = AddressOf OnConfirmResetClick
        Dim current As Button = Button19
        If current IsNot Nothing Then
            ' Only Click is removed, because this setter adds nothing else. If the same Button
            ' object was also stored through another setter, it carries that setter's handlers as
            ' well. One click then runs both HandleOkClick and OnConfirmResetClick.
            RemoveHandler current.Click, clickHandler
        End If
        Button19 = value
        current = Button19
        If current IsNot Nothing Then
            ' This is the only AddHandler in the method, so the new Button19 reacts to clicks
            ' through OnConfirmResetClick and to nothing else wired here.
            AddHandler current.Click, clickHandler
        End If
    End Sub

    ''' <summary>
    ''' GetLabel14 returns Label1, the field SetLabel1 assigns. Label getter and setter names don't
    ''' always share a number.
    ''' </summary>
    Friend Function GetLabel14() As Label
        Return Label1
    End Function

    ''' <summary>
    ''' Label setters only store the reference. Nothing is detached from or attached to either
    ''' label.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetLabel1(value As Label)
        ' Assigning Nothing empties the field, after which GetLabel14 returns Nothing.
        Label1 = value
    End Sub

    Friend Function GetLabel2() As Label
        Return Label2
    End Function

    ''' <summary>
    ''' SetLabel22 assigns Label2, the field GetLabel2 returns.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetLabel22(value As Label)
        Label2 = value
    End Sub

    Friend Function GetLabel3() As Label
        ' Label 3 uses the same number for its getter, its setter and its field.
        Return Label3
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetLabel3(value As Label)
        Label3 = value
    End Sub

    Friend Function GetLabel4() As Label
        Return Label4
    End Function

    ''' <summary>
    ''' SetLabel42 assigns Label4, the field GetLabel4 returns.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetLabel42(value As Label)
        Label4 = value
    End Sub

    ''' <summary>
    ''' GetLabel5 and SetLabel52 both use Label427.
    ''' </summary>
    Friend Function GetLabel5() As Label
        ' Labels 5 to 9 map to Label427 to Label431, with number n using the field numbered 422 +
        ' n. For example, 5 + 422 gives Label427. This run lines up with Button408 to Button412
        ' for the same numbers.
        Return Label427
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetLabel52(value As Label)
        Label427 = value
    End Sub

    ''' <summary>
    ''' GetLabel62 and SetLabel6 both use Label428.
    ''' </summary>
    Friend Function GetLabel62() As Label
        ' Number 6 in the label run is Label428, since 422 + 6 = 428.
        Return Label428
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetLabel6(value As Label)
        Label428 = value
    End Sub

    ''' <summary>
    ''' GetLabel7 and SetLabel7 use Label429.
    ''' </summary>
    Friend Function GetLabel7() As Label
        Return Label429
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetLabel7(value As Label)
        ' As with the other label setters, no lock is needed for handlers here, but the
        ' synchronized attribute still serializes this store with every other setter on the form.
        Label429 = value
    End Sub

    ''' <summary>
    ''' GetLabel82 and SetLabel82 use Label430.
    ''' </summary>
    Friend Function GetLabel82() As Label
        Return Label430
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetLabel82(value As Label)
        Label430 = value
    End Sub

    ''' <summary>
    ''' GetLabel9 and SetLabel9 use Label431.
    ''' </summary>
    Friend Function GetLabel9() As Label
        ' Label431 ends the run. Labels 10 to 13 go back to fields named by their own number.
        Return Label431
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetLabel9(value As Label)
        Label431 = value
    End Sub

    ''' <summary>
    ''' Button20 comes after the label run, and its accessor number and field name match.
    ''' </summary>
    Friend Function GetButton20() As Button
        Return Button20
    End Function

    ''' <summary>
    ''' Button20 gets the same three handlers as Button1. Replacing it detaches them from the old
    ''' button first.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton20(value As Button)
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        Dim current As Button = Button20
        If current IsNot Nothing Then
            RemoveHandler current.Click, clickHandler
            RemoveHandler current.MouseLeave, leaveHandler
            RemoveHandler current.MouseEnter, enterHandler
        End If
        Button20 = value
        current = Button20
        If current IsNot Nothing Then
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    ''' <summary>
    ''' GetButton21 and SetButton21 use the field Button212.
    ''' </summary>
    Friend Function GetButton21() As Button
        Return Button212
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton21(value As Button)
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        Dim current As Button = Button212
        If current IsNot Nothing Then
            RemoveHandler current.Click, clickHandler
            RemoveHandler current.MouseLeave, leaveHandler
            RemoveHandler current.MouseEnter, enterHandler
        End If
        ' After this, GetButton21 returns value, and clicks on value go to HandleOkClick once the
        ' calls below have run.
        Button212 = value
        current = Button212
        If current IsNot Nothing Then
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    Friend Function GetButton22() As Button
        ' Returns Button22, whose name matches the accessor number.
        Return Button22
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetButton22(value As Button)
        Dim clickHandler As EventHandler = AddressOf HandleOkClick
        Dim leaveHandler As EventHandler = AddressOf HandleButtonMouseLeave
        Dim enterHandler As EventHandler = AddressOf HandleButtonMouseEnter
        Dim current As Button = Button22
        If current IsNot Nothing Then
            RemoveHandler current.Click, clickHandler
            RemoveHandler current.MouseLeave, leaveHandler
            RemoveHandler current.MouseEnter, enterHandler
        End If
        ' Replacing Button22 follows the same detach, assign and reattach order, so a button that
        ' leaves this slot stops calling HandleOkClick.
        Button22 = value
        current = Button22
        If current IsNot Nothing Then
            AddHandler current.Click, clickHandler
            AddHandler current.MouseLeave, leaveHandler
            AddHandler current.MouseEnter, enterHandler
        End If
    End Sub

    Friend Function GetLabel10() As Label
        ' Label10 uses the same number for its getter, its setter and its field.
        Return Label10
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetLabel10(value As Label)
        ' Only the reference changes. The old label is not detached, removed or changed by this
        ' line.
        Label10 = value
    End Sub

    Friend Function GetLabel11() As Label
        Return Label11
    End Function

    ''' <summary>
    ''' SetLabel112 assigns Label11, the field GetLabel11 returns.
    ''' </summary>
    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetLabel112(value As Label)
        Label11 = value
    End Sub

    ''' <summary>
    ''' GetLabel122 returns Label12, the field SetLabel12 assigns.
    ''' </summary>
    Friend Function GetLabel122() As Label
        Return Label12
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetLabel12(value As Label)
        Label12 = value
    End Sub

    Friend Function GetLabel13() As Label
        ' Label13 is the last label pair, and its getter, setter and field all share the number
        ' 13.
        Return Label13
    End Function

    <MethodImpl(MethodImplOptions.Synchronized)>
    Friend Sub SetLabel13(value As Label)
        Label13 = value
    End Sub

    ''' <summary>
    ''' None of the setters above assign Button23 or wire handlers to it.
    ''' </summary>
    Friend Function GetButton23() As Button
        ' Returns the field as it stands, so callers must allow for Nothing.
        Return Button23
    End Function

End Class
