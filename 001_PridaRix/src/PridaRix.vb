' Form positions are stored in and read back from modUserPreferences under keys made of the
' StringDecoder.qj(-98386251) value followed by a form name, so SaveWindowPosition,
' LoadWindowPosition and ApplyWindowLayout must all use the same prefix. Loading checks the stored
' point against the screen's working area, then either clamps it into view or moves it far off
' screen when AppUtilities.ght is set. ApplyWindowLayout writes fixed sizes, resets eighteen
' stored positions to the origin, saves once, and moves the windows currently held by
' AppUtilities.AutomationFactory to that origin. The classes below are small holders: hot-key
' event data, a flagged tree node, a key deriver with a fallback, and a string value.
Imports System.Security.Cryptography

Friend Module WindowLayout
    ''' <summary>
    ''' Saves a Form's last position for the next time it shows.
    ''' </summary>
    ''' <param name="oForm">Form to save position for.</param>
    ''' <remarks>Saves the UserPref for a specific form to be used when the form is shown again.</remarks>
    Friend Sub SaveWindowPosition(ByRef oForm As String, ByVal pPos As Drawing.Point)
        Try
            ' The key is the prefix plus the form name, which is the same key LoadWindowPosition
            ' builds, so a saved point is found only when the same form name is passed to both.
            Dim sKey As String = StringDecoder.qj(-98386251) + oForm
            modUserPreferences.SetPreference(sKey, pPos, True)
            ' The store is saved on every call, so each position change leads to its own save.
            modUserPreferences.SavePreferences(String.Empty)
        Catch ex As Exception
            ' Failures are logged and swallowed, so the caller gets no sign that the position was
            ' not stored.
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.qj(-98506715) & ex.Message, True, False)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a Form's last position for the next time it shows.
    ''' </summary>
    ''' <param name="oForm">Form to load position for.</param>
    ''' <returns>The Point for the requested form.</returns>
    ''' <remarks>Loads the last UserPref for a specific form to be used when the form is shown again.</remarks>
    Friend Function LoadWindowPosition(ByRef oForm As String) As Drawing.Point
        Dim sKey As String
        Dim pPos As Drawing.Point
        Dim pDefault As Drawing.Point
        ' (0,0) is both the fallback when no preference exists and the value returned if anything
        ' in the Try block throws.
        pDefault.X = 0
        pDefault.Y = 0

        Try
            'Assume this is called from the form getting its preferences
            sKey = StringDecoder.qj(-98386251) + oForm
            ' CType throws if the stored value is not a Point, and the Catch then returns the
            ' (0,0) default.
            pPos = CType(modUserPreferences.GetPreference(sKey, pDefault), Drawing.Point)

            'check that the point is on a screen
            Dim scnRect As Drawing.Rectangle

            ' scnRect is still an empty rectangle at the origin here, so this takes the working
            ' area of the display that contains that point.
            scnRect = Screen.GetWorkingArea(scnRect)
            Dim sy = scnRect.Height
            Dim sx = scnRect.Width

            ' Only width and height are compared, and the test is strict: with a 1920-wide area, X
            ' = 1920 is kept, while X = 2500 becomes Int(1920 / 2) = 960.
            If pPos.X > sx Then
                'form starts past the right edge of the screen
                pPos.X = CInt(Int(sx / 2))
            End If
            ' The same rule applies vertically: for a height of 1041, a stored Y of 1200 becomes
            ' Int(520.5) = 520.
            If pPos.Y > sy Then
                'form starts past the bottom edge of the screen
                pPos.Y = CInt(Int(sy / 2))
            End If

            ' When the flag is set, the checked position is discarded and (-5000,-5000) is
            ' returned, which places the form outside any normal display area.
            If AppUtilities.ght Then
                'Shunt the window off the visible screen.
                pPos = New Drawing.Point(-5000, -5000)
            Else
                ' Negative values are raised to zero only in this branch, so a stored point of
                ' (-30, 200) comes back as (0, 200).
                If pPos.X < 0 Then pPos.X = 0
                If pPos.Y < 0 Then pPos.Y = 0
            End If
        Catch ex As Exception
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.qj(-98506715) & ex.Message, True, False)
            ' If an exception occurs, any partly adjusted point is replaced by (0,0).
            pPos = pDefault
        End Try

        Return pPos
    End Function

    ''' <summary>
    ''' Stores default window sizes, resets stored positions to (0,0), saves once, then moves each
    ''' open window to (0,0).
    ''' </summary>
    Friend Sub ApplyWindowLayout()
        Try

            Dim target As New Size
            target.Height = 600
            target.Width = 726
            Dim Poss As New Drawing.Point
            ' Three fixed sizes are stored: 726x600, 560-high by 760-wide, and 566x566, each under
            ' its own key.
            modUserPreferences.SetPreference(StringDecoder.qj(-98386267), target, True)

            target.Height = 560
            target.Width = 760
            modUserPreferences.SetPreference(StringDecoder.qj(-98386595), target, True)

            target.Height = 566
            target.Width = 566
            modUserPreferences.SetPreference(StringDecoder.qj(-98386613), target, True)

            Poss.X = 0
            Poss.Y = 0 ' At top.
            ' s(18) has indices 0 to 18; index 0 stays Nothing and the loop starts at 1, so
            ' exactly 18 form names get a reset position.
            Dim s(18) As String
            s(1) = StringDecoder.qj(-98501771)
            s(2) = StringDecoder.qj(-98518935)
            s(3) = StringDecoder.qj(-98466110)
            s(4) = StringDecoder.qj(-98529751)
            s(5) = StringDecoder.qj(-98539261)
            s(6) = StringDecoder.qj(-98547933)
            s(7) = StringDecoder.qj(-98554298)
            s(8) = StringDecoder.qj(-98386580)
            s(9) = StringDecoder.qj(-98453682)
            s(10) = StringDecoder.qj(-98451715)
            s(11) = StringDecoder.qj(-98452508)
            s(12) = StringDecoder.qj(-98487598)
            s(13) = StringDecoder.qj(-98390978)
            s(14) = StringDecoder.qj(-98389584)
            s(15) = StringDecoder.qj(-98389064)
            s(16) = StringDecoder.qj(-98521179)
            s(17) = StringDecoder.qj(-98522030)
            s(18) = StringDecoder.qj(-98565560)
            For i As Int16 = 1 To CShort(s.Length - 1)
                ' These keys use the same prefix as LoadWindowPosition, so every listed form reads
                ' (0,0) the next time it loads its position.
                modUserPreferences.SetPreference(StringDecoder.qj(-98386251) & s(i), Poss, True)
            Next
            ' A single save after all 21 entries are set, not one save per entry.
            modUserPreferences.SavePreferences(String.Empty)

            ' Each window is moved only if it exists and is not disposed, because any exception
            ' jumps to the Catch and leaves all later windows where they are.
            If Not AppUtilities.AutomationFactory.hvu Is Nothing AndAlso Not AppUtilities.AutomationFactory.hvu.IsDisposed Then
                AppUtilities.AutomationFactory.hvu.Location = Poss
            End If
            If Not AppUtilities.AutomationFactory.hvs Is Nothing AndAlso Not AppUtilities.AutomationFactory.hvs.IsDisposed Then
                AppUtilities.AutomationFactory.hvs.Location = Poss
            End If
            If Not AppUtilities.AutomationFactory.hvt Is Nothing AndAlso Not AppUtilities.AutomationFactory.hvt.IsDisposed Then
                AppUtilities.AutomationFactory.hvt.Location = Poss
            End If
            ' For late-bound objects, the null test comes first so that CallByName never runs on
            ' Nothing; the object is moved only when the property read through Get converts to
            ' False.
            If Not (AppUtilities.AutomationFactory.hwf Is Nothing OrElse CBool(CallByName(AppUtilities.AutomationFactory.hwf, StringDecoder.qj(-98386670), CallType.Get))) Then
                CallByName(AppUtilities.AutomationFactory.hwf, StringDecoder.qj(-98386683), CallType.Let, Poss)
            End If
            If Not (AppUtilities.AutomationFactory.hwj Is Nothing OrElse CBool(CallByName(AppUtilities.AutomationFactory.hwj, StringDecoder.qj(-98386680), CallType.Get))) Then
                CallByName(AppUtilities.AutomationFactory.hwj, StringDecoder.qj(-98386637), CallType.Let, Poss)
            End If
            If Not AppUtilities.AutomationFactory.hwc Is Nothing AndAlso Not AppUtilities.AutomationFactory.hwc.IsDisposed Then
                AppUtilities.AutomationFactory.hwc.Location = Poss
            End If
            If Not (AppUtilities.AutomationFactory.hwk Is Nothing OrElse CBool(CallByName(AppUtilities.AutomationFactory.hwk, StringDecoder.qj(-98386650), CallType.Get))) Then
                CallByName(AppUtilities.AutomationFactory.hwk, StringDecoder.qj(-98386647), CallType.Let, Poss)
            End If
            If Not (AppUtilities.AutomationFactory.hvr Is Nothing OrElse CBool(CallByName(AppUtilities.AutomationFactory.hvr, StringDecoder.qj(-98386468), CallType.Get))) Then
                CallByName(AppUtilities.AutomationFactory.hvr, StringDecoder.qj(-98386489), CallType.Let, Poss)
            End If
            If Not AppUtilities.AutomationFactory.SearchDialogForm Is Nothing AndAlso Not AppUtilities.AutomationFactory.SearchDialogForm.IsDisposed Then
                AppUtilities.AutomationFactory.SearchDialogForm.Location = Poss
            End If
            ' This object is checked only for Nothing, with no state property read before its
            ' position is set.
            If Not AppUtilities.AutomationFactory.hwg Is Nothing Then
                CallByName(AppUtilities.AutomationFactory.hwg, StringDecoder.qj(-98386486), CallType.Let, Poss)
            End If
            If Not AppUtilities.AutomationFactory.hvw Is Nothing AndAlso Not AppUtilities.AutomationFactory.hvw.IsDisposed Then
                AppUtilities.AutomationFactory.hvw.Location = Poss
            End If
            If Not (AppUtilities.AutomationFactory.hvx Is Nothing OrElse CBool(CallByName(AppUtilities.AutomationFactory.hvx, StringDecoder.qj(-98386435), CallType.Get))) Then
                CallByName(AppUtilities.AutomationFactory.hvx, StringDecoder.qj(-98386464), CallType.Let, Poss)
            End If
            If Not AppUtilities.AutomationFactory.hwa Is Nothing AndAlso Not AppUtilities.AutomationFactory.hwa.IsDisposed Then
                AppUtilities.AutomationFactory.hwa.Location = Poss
            End If
            If Not (AppUtilities.AutomationFactory.hwh Is Nothing OrElse CBool(CallByName(AppUtilities.AutomationFactory.hwh, StringDecoder.qj(-98386453), CallType.Get))) Then
                CallByName(AppUtilities.AutomationFactory.hwh, StringDecoder.qj(-98386530), CallType.Let, Poss)
            End If
            If Not AppUtilities.AutomationFactory.hwb Is Nothing AndAlso Not AppUtilities.AutomationFactory.hwb.IsDisposed Then
                AppUtilities.AutomationFactory.hwb.Location = Poss
            End If
            If Not AppUtilities.AutomationFactory.hwe Is Nothing AndAlso Not AppUtilities.AutomationFactory.hwe.IsDisposed Then
                AppUtilities.AutomationFactory.hwe.Location = Poss
            End If
            If Not (AppUtilities.AutomationFactory.hwi Is Nothing OrElse CBool(CallByName(AppUtilities.AutomationFactory.hwi, StringDecoder.qj(-98386559), CallType.Get))) Then
                CallByName(AppUtilities.AutomationFactory.hwi, StringDecoder.qj(-98386510), CallType.Let, Poss)
            End If
            If Not (AppUtilities.AutomationFactory.hwl Is Nothing OrElse CBool(CallByName(AppUtilities.AutomationFactory.hwl, StringDecoder.qj(-98386527), CallType.Get))) Then
                CallByName(AppUtilities.AutomationFactory.hwl, StringDecoder.qj(-98386860), CallType.Let, Poss)
            End If
        Catch ex As Exception
            ' As in the other methods, an error here is only logged; preferences already set
            ' before the failure are kept.
            AppUtilities.WriteLog(AppUtilities.ErrorPrefix & ex.TargetSite.Name & StringDecoder.qj(-98506715) & ex.Message, True, False)
        End Try
    End Sub
End Module

''' <summary>
''' The event data holds a HotKeyBinding but GetPayload returns it as Object, so handlers have to
''' cast it back.
''' </summary>
Public NotInheritable Class ObjectEventArgs
    Inherits EventArgs

    Private _payload As HotKeyBinding
    Friend Sub New(ByVal oMsgRecip As HotKeyBinding)
        Me._payload = oMsgRecip
    End Sub

    Public Function GetPayload() As Object
        Return _payload
    End Function

End Class

''' <summary>
''' Holds a flag byte, a label and links to ContentElement objects; the setters store arrays by
''' reference, so later changes to a caller's array show up in the node.
''' </summary>
Friend NotInheritable Class TreeNode
    Inherits ByteProducer

    Private _flags As Byte
    Private _primary As ContentElement
    Private _label As String
    Private _children As ContentElement()
    Private _items As ContentElement()
    Private _next As ContentElement

    Public Function GetFlags() As Byte
        Return Me._flags
    End Function

    Public Sub SetFlags(ByVal value As Byte)
        Me._flags = value
    End Sub

    Public Function HasFlagOne() As Boolean
        ' Bit 1 is tested here and bit 2 in HasFlagTwo: flags = 3 makes both True, flags = 2 makes
        ' only HasFlagTwo True.
        Return (Me.GetFlags() And 1) <> 0
    End Function

    Public Function HasFlagTwo() As Boolean
        Return (Me.GetFlags() And 2) <> 0
    End Function

    Public Function GetPrimary() As ContentElement
        Return Me._primary
    End Function

    Public Sub SetPrimary(ByVal value As ContentElement)
        Me._primary = value
    End Sub

    Public Function GetLabel() As String
        Return Me._label
    End Function

    Public Sub SetLabel(ByVal value As String)
        Me._label = value
    End Sub

    Public Function GetChildren() As ContentElement()
        Return Me._children
    End Function

    Public Sub SetChildren(ByVal value As ContentElement())
        Me._children = value
    End Sub

    Public Function GetItems() As ContentElement()
        Return Me._items
    End Function

    Public Sub SetItems(ByVal value As ContentElement())
        Me._items = value
    End Sub

    Public Function GetNext() As ContentElement
        Return Me._next
    End Function

    Public Sub SetNext(ByVal value As ContentElement)
        Me._next = value
    End Sub

    ''' <summary>
    ''' Always returns 0, whatever the node's fields contain.
    ''' </summary>
    Public Overrides Function NextByte() As Byte
        Return 0
    End Function
End Class

Friend NotInheritable Class PasswordKeyDeriver
    Inherits DeriveBytes


    ''' <summary>
    ''' Shared by all instances, so after one failure every instance created later in the process
    ''' skips Rfc2898DeriveBytes and goes straight to ManagedDeriveBytes.
    ''' </summary>
    Private Shared _rfc3962Broken As Boolean
    Private wrapped As DeriveBytes
    ''' <summary>
    ''' Password, salt and iteration count are kept so that GetBytes can build an equivalent
    ''' ManagedDeriveBytes if the wrapped deriver fails later.
    ''' </summary>
    Private ReadOnly _password As Byte()
    Private ReadOnly _salt As Byte()
    Private ReadOnly _iterations As Integer


    Public Sub New(ByVal password As Byte(), ByVal salt As Byte(), ByVal iterations As Integer)
        _password = password
        _salt = salt
        _iterations = iterations

        ' If constructing Rfc2898DeriveBytes throws, the flag is set and wrapped stays Nothing,
        ' which leads to the fallback just below.
        If Not _rfc3962Broken Then
            Try
                wrapped = New Rfc2898DeriveBytes(password, salt, iterations)
            Catch
                'if the above code raises an exception, deduce this is the "special", old ..NET implementation
                _rfc3962Broken = True
            End Try
        End If

        If wrapped Is Nothing Then
            wrapped = New ManagedDeriveBytes(password, salt, iterations)
        End If
    End Sub

    ''' <summary>
    ''' Asks the wrapped deriver first; a request for 32 bytes returns its 32 bytes unless that call
    ''' throws, in which case the fallback answers.
    ''' </summary>
    Public Overrides Function GetBytes(ByVal byteCount As Integer) As Byte()
        Dim value As Byte() = Nothing

        If Not _rfc3962Broken Then
            Try
                ' An exception here both sets the shared flag and leaves value as Nothing, which
                ' sends control into the fallback block.
                value = wrapped.GetBytes(byteCount)
            Catch
                'if the above code raises an exception, deduce this is the "special", old ..NET implementation
                _rfc3962Broken = True
            End Try
        End If

        ' Once the flag is set, a ManagedDeriveBytes is built from the stored password, salt and
        ' iteration count if this instance does not hold one yet, and is reused after that.
        If value Is Nothing Then
            If Not TypeOf wrapped Is ManagedDeriveBytes Then
                wrapped = New ManagedDeriveBytes(_password, _salt, _iterations)
            End If
            value = wrapped.GetBytes(byteCount)
        End If


        Return value
    End Function

    ''' <summary>
    ''' Restarting the byte stream is not supported; a new instance with the same inputs is needed
    ''' instead.
    ''' </summary>
    Public Overrides Sub Reset()
        Throw New NotSupportedException()
    End Sub
End Class

Friend NotInheritable Class TextNode
    Inherits ValueBase

    Private _text As String


    Public Function GetText() As String
        Return Me._text
    End Function


    Public Sub SetText(ByVal value As String)
        Me._text = value
    End Sub


    ''' <summary>
    ''' GetValue and SetValue expose the text as Object; SetValue throws InvalidCastException for
    ''' anything that is not a String, while Nothing is stored as is.
    ''' </summary>
    Public Overrides Function GetValue() As Object
        Return Me.GetText()
    End Function


    Public Overrides Sub SetValue(ByVal value As Object)
        Me.SetText(DirectCast(value, String))
    End Sub

    ''' <summary>
    ''' Despite its name, [to] is the source. The tag is copied before the type check, so an
    ''' unsupported kind throws after that value has already changed.
    ''' </summary>
    Public Overrides Function CopyFrom(ByVal [to] As ValueBase) As ValueBase
        Me.SetTag([to].GetTag())
        ' Kind 2 is read as another TextNode and kind 7 as a BigIntegerValue; any other kind
        ' throws.
        Select Case [to].GetKind()
            Case 2
                Me.SetText(DirectCast([to], TextNode).GetText())
            Case 7
                ' Kind 7 is taken from BigIntegerValue.GetValue, which must yield a String.
                Me.SetText(DirectCast(DirectCast([to], BigIntegerValue).GetValue(), String))
            Case Else
                Throw New ArgumentOutOfRangeException()
        End Select

        ' Returns itself, so the result can be used directly, like the new node that Clone
        ' returns.
        Return Me
    End Function

    Public Overrides Function Clone() As ValueBase

        Dim result As TextNode = New TextNode()

        result.SetText(Me._text)
        ' The clone carries both the text and the tag.
        result.SetTag(Me.GetTag())
        Return result
    End Function
End Class
