''' <summary>
''' The three interop libraries as their callers meet them: an event the control fires reaches the
''' caller's handler through the library's own sink and provider.
''' </summary>
Public Class InteropLibrariesTests

    ''' <summary>
    ''' Stands in for the control's connection point container and its one connection point: it
    ''' records the interface id asked for and keeps the sink that is advised.
    ''' </summary>
    Private Class ConnectionPoint
        Implements System.Runtime.InteropServices.ComTypes.IConnectionPointContainer, System.Runtime.InteropServices.ComTypes.IConnectionPoint

        Public Asked As Guid
        Public Sink As Object

        Public Sub FindConnectionPoint(ByRef riid As Guid, ByRef ppCP As System.Runtime.InteropServices.ComTypes.IConnectionPoint) Implements System.Runtime.InteropServices.ComTypes.IConnectionPointContainer.FindConnectionPoint
            Asked = riid
            ppCP = Me
        End Sub

        Public Sub Advise(pUnkSink As Object, ByRef pdwCookie As Integer) Implements System.Runtime.InteropServices.ComTypes.IConnectionPoint.Advise
            Sink = pUnkSink
            pdwCookie = 1
        End Sub

        Public Sub EnumConnectionPoints(ByRef ppEnum As System.Runtime.InteropServices.ComTypes.IEnumConnectionPoints) Implements System.Runtime.InteropServices.ComTypes.IConnectionPointContainer.EnumConnectionPoints
        End Sub
        Public Sub GetConnectionInterface(ByRef pIID As Guid) Implements System.Runtime.InteropServices.ComTypes.IConnectionPoint.GetConnectionInterface
        End Sub
        Public Sub GetConnectionPointContainer(ByRef ppCPC As System.Runtime.InteropServices.ComTypes.IConnectionPointContainer) Implements System.Runtime.InteropServices.ComTypes.IConnectionPoint.GetConnectionPointContainer
        End Sub
        Public Sub Unadvise(dwCookie As Integer) Implements System.Runtime.InteropServices.ComTypes.IConnectionPoint.Unadvise
        End Sub
        Public Sub EnumConnections(ByRef ppEnum As System.Runtime.InteropServices.ComTypes.IEnumConnections) Implements System.Runtime.InteropServices.ComTypes.IConnectionPoint.EnumConnections
        End Sub
    End Class

    ''' <summary>
    ''' The provider the runtime makes for an event interface: the one its ComEventInterface names.
    ''' </summary>
    Private Shared Function Provider(Of T)(point As ConnectionPoint) As T
        Dim names = CType(Attribute.GetCustomAttribute(GetType(T), GetType(System.Runtime.InteropServices.ComEventInterfaceAttribute)), System.Runtime.InteropServices.ComEventInterfaceAttribute)
        Return CType(Activator.CreateInstance(names.EventProvider, point), T)
    End Function

    <Xunit.Fact>
    Public Sub DorroNoPhoneEventsBringCallerIdToHandler()
        Dim point As New ConnectionPoint
        Dim events = Provider(Of DorroNo.IKDPhoneEvents_Event)(point)
        Dim number As String = Nothing
        AddHandler events.OnCallerID, Sub(errorCode, callerNumber, callerName, callHandle) number = callerNumber

        CType(point.Sink, DorroNo.IKDPhoneEvents).OnCallerID(0, "5551234", "Caller", 7)

        Xunit.Assert.Equal(GetType(DorroNo.IKDPhoneEvents).GUID, point.Asked)
        Xunit.Assert.Equal("5551234", number)
    End Sub

    <Xunit.Fact>
    Public Sub VelteVikImageEventsBringMouseDownToHandler()
        Dim point As New ConnectionPoint
        Dim events = Provider(Of VelteVik.IKDImageEvents_Event)(point)
        Dim where As Point
        AddHandler events.OnImageMouseDown, Sub(button, shift, x, y) where = New Point(x, y)

        CType(point.Sink, VelteVik.IKDImageEvents).OnImageMouseDown(0, 0, 12, 34)

        Xunit.Assert.Equal(GetType(VelteVik.IKDImageEvents).GUID, point.Asked)
        Xunit.Assert.Equal(New Point(12, 34), where)
    End Sub

    <Xunit.Fact>
    Public Sub HHCtrlSinkBringsClickToHandler()
        Dim sink = CType(Activator.CreateInstance(GetType(HHCTRLLib._HHCtrlEvents_SinkHelper), True), HHCTRLLib._HHCtrlEvents_SinkHelper)
        Dim clicked As String = Nothing
        sink.m_ClickDelegate = Sub(param) clicked = param

        CType(sink, HHCTRLLib._HHCtrlEvents).Click("topic.htm")

        Xunit.Assert.Equal("topic.htm", clicked)
    End Sub

End Class
