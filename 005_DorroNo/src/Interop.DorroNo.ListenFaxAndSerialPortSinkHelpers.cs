/*
 * Receives callbacks from three event interfaces (listen, fax and serial port) and passes each one
 * on to a managed delegate. Each helper class implements one interface and holds one public
 * delegate field per callback. Outside code assigns or combines delegates on those fields. When
 * the interface method runs, it forwards its arguments to the field's current delegate. Each
 * helper also keeps an integer cookie field that starts at zero, so outside code can track the
 * helper.
 */
namespace DorroNo
{

    /// <summary>
    /// FHidden marks the type as hidden in type library browsers. ClassInterfaceType.None means no
    /// class interface is generated, so the type is exposed only through the event interface it
    /// implements.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
	public sealed class IKDListenEvents_SinkHelper : IKDListenEvents
    {
        /// <summary>
        /// One delegate per listen callback. Null means no subscriber, and while a field is null
        /// its matching callback does nothing.
        /// </summary>
        public IKDListenEvents_OnRecognitionEventHandler m_OnRecognitionDelegate = null;
        public IKDListenEvents_OnListenStateEventHandler m_OnListenStateDelegate = null;
        public IKDListenEvents_OnVUMeterEventHandler m_OnVUMeterDelegate = null;
        public IKDListenEvents_OnControlEventsEventHandler m_OnControlEventsDelegate = null;

        /// <summary>
        /// Each callback method follows the same shape: check its field, then invoke it with the
        /// arguments unchanged. This avoids a NullReferenceException when nobody has subscribed.
        /// </summary>
        public void OnRecognition(string a)
        {
            if ((m_OnRecognitionDelegate != null))
                m_OnRecognitionDelegate(a);

        }
        public void OnListenState(TxListenState a, int b)
        {
            if ((m_OnListenStateDelegate != null))
                m_OnListenStateDelegate(a, b);

        }
        public void OnVUMeter(int a)
        {
            if ((m_OnVUMeterDelegate != null))
                m_OnVUMeterDelegate(a);

        }
        public void OnControlEvents(int a, int b, int c , string d)
        {
            if ((m_OnControlEventsDelegate != null))
                m_OnControlEventsDelegate(a, b, c, d);

        }

        /// <summary>
        /// Internal, so only code in this assembly can create a helper. The constructor sets the
        /// cookie to zero and leaves every delegate null, so a new helper forwards nothing until a
        /// field is assigned.
        /// </summary>
        internal IKDListenEvents_SinkHelper()
            : base()
        {
            this.m_dwCookie = 0;
            m_OnRecognitionDelegate = null;
            m_OnListenStateDelegate = null;
            m_OnVUMeterDelegate = null;
            m_OnControlEventsDelegate = null;
        }

        /// <summary>
        /// This class never reads or changes the cookie after the constructor, so any nonzero value
        /// comes from outside code.
        /// </summary>
        public int m_dwCookie;
    }

	/// <summary>
	/// The fax counterpart works the same way: four callbacks, each forwarded only when its
	/// delegate field is non-null.
	/// </summary>
	[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
	public sealed class IKDFaxEvents_SinkHelper : IKDFaxEvents
    {
        public IKDFaxEvents_OnFaxStateEventHandler m_OnFaxStateDelegate = null;
        public IKDFaxEvents_OnPageProgressEventHandler m_OnPageProgressDelegate = null;
        public IKDFaxEvents_OnControlEventsEventHandler m_OnControlEventsDelegate = null;
        public IKDFaxEvents_OnTiffFaxPageReceivedEventHandler m_OnTiffFaxPageReceivedDelegate = null;

        public void OnFaxState(TxFaxState a, int b, string c)
        {
            if ((m_OnFaxStateDelegate != null))
                m_OnFaxStateDelegate(a, b, c);

        }
        public void OnPageProgress(TxFaxOperation a, int b, int c, int d)
        {
            if ((m_OnPageProgressDelegate != null))
                m_OnPageProgressDelegate(a, b, c, d);

        }
        /// <summary>
        /// Six arguments are forwarded in their original order. A handler whose parameters are
        /// swapped would silently receive the wrong values.
        /// </summary>
        public void OnControlEvents(int a, int b, int c, int d, int e, string f)
        {
            if ((m_OnControlEventsDelegate != null))
                m_OnControlEventsDelegate(a, b, c, d, e, f);

        }
        public void OnTiffFaxPageReceived(int a, int b, int c)
        {
            if ((m_OnTiffFaxPageReceivedDelegate != null))
                m_OnTiffFaxPageReceivedDelegate(a, b, c);

        }

        internal IKDFaxEvents_SinkHelper()
            : base()
        {
            this.m_dwCookie = 0;
            m_OnFaxStateDelegate = null;
            m_OnPageProgressDelegate = null;
            m_OnControlEventsDelegate = null;
            m_OnTiffFaxPageReceivedDelegate = null;
        }

        public int m_dwCookie;
    }

	/// <summary>
	/// The serial port counterpart has five callbacks, and two of them pass a value by reference.
	/// </summary>
	[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
	public sealed class IKDSerialPortEvents_SinkHelper : IKDSerialPortEvents
    {
        public IKDSerialPortEvents_OnTimerEventHandler m_OnTimerDelegate = null;
        public IKDSerialPortEvents_OnReceiveDataEventHandler m_OnReceiveDataDelegate = null;
        public IKDSerialPortEvents_OnPortStateEventHandler m_OnPortStateDelegate = null;
        public IKDSerialPortEvents_OnReceiveDataMemEventHandler m_OnReceiveDataMemDelegate = null;
        public IKDSerialPortEvents_OnControlEventsEventHandler m_OnControlEventsDelegate = null;

        /// <summary>
        /// OnTimer carries no data, so a subscriber learns only that the timer fired.
        /// </summary>
        public void OnTimer()
        {
            if ((m_OnTimerDelegate != null))
                m_OnTimerDelegate();

        }
        /// <summary>
        /// Because c is passed by ref, a handler can change it and the caller sees the new value.
        /// With no handler, c comes back unchanged.
        /// </summary>
        public void OnReceiveData(object a, int b, ref int c)
        {
            if ((m_OnReceiveDataDelegate != null))
                m_OnReceiveDataDelegate(a, b, ref c);

        }
        public void OnPortState(TxPortState a, int b)
        {
            if ((m_OnPortStateDelegate != null))
                m_OnPortStateDelegate(a, b);

        }
        public void OnReceiveDataMem(int a, int b)
        {
            if ((m_OnReceiveDataMemDelegate != null))
                m_OnReceiveDataMemDelegate(a, b);

        }
        /// <summary>
        /// As with OnReceiveData, any change a handler makes to c reaches the caller. If no
        /// delegate is set, c returns as it was passed in.
        /// </summary>
        public void OnControlEvents(int a, int b, ref int c, object d)
        {
            if ((m_OnControlEventsDelegate != null))
                m_OnControlEventsDelegate(a, b, ref c, d);

        }

        internal IKDSerialPortEvents_SinkHelper()
            : base()
        {
            this.m_dwCookie = 0;
            m_OnTimerDelegate = null;
            m_OnReceiveDataDelegate = null;
            m_OnPortStateDelegate = null;
            m_OnReceiveDataMemDelegate = null;
            m_OnControlEventsDelegate = null;
        }

        /// <summary>
        /// Starts at zero in the constructor and is not touched by the callbacks.
        /// </summary>
        public int m_dwCookie;
    }
}
