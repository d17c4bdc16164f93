/*
 * Receives the phone events declared by IKDPhoneEvents and hands each one to a delegate held in a
 * public field of IKDPhoneEvents_SinkHelper. Each interface method checks only its own field and,
 * when a handler is set, calls it with the same arguments in the same order; when none is set the
 * event is dropped without error or return value. Any code can assign the fields, but only code in
 * this assembly can create the helper. The fields, m_dwCookie included, are the only state, and no
 * callback reads another callback's field.
 */
namespace DorroNo
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// With ClassInterfaceType.None no class interface is exposed to COM, so COM callers reach this
    /// object only through the interfaces it implements, here IKDPhoneEvents; FHidden marks the
    /// type as hidden in the type library.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IKDPhoneEvents_SinkHelper : IKDPhoneEvents
    {
        /// <summary>
        /// Each handler field serves exactly one interface method with a matching signature. A
        /// field may hold a combined delegate: then every handler in its invocation list runs in
        /// order, and an exception from one stops the rest and propagates out of the sink method to
        /// whoever raised the event.
        /// </summary>
        public IKDPhoneEvents_OnLineStateEventHandler m_OnLineStateDelegate;
        public IKDPhoneEvents_OnBeforeDisconnectEventHandler m_OnBeforeDisconnectDelegate;
        public IKDPhoneEvents_OnDigitDetectedEventHandler m_OnDigitDetectedDelegate;
        public IKDPhoneEvents_OnFaxToneDetectedEventHandler m_OnFaxToneDetectedDelegate;
        public IKDPhoneEvents_OnCallerIDEventHandler m_OnCallerIDDelegate;
        public IKDPhoneEvents_OnHookStateEventHandler m_OnHookStateDelegate;
        public IKDPhoneEvents_OnExtDevAuxChangedEventHandler m_OnExtDevAuxChangedDelegate;
        public IKDPhoneEvents_OnExtDevHandSetChangedEventHandler m_OnExtDevHandSetChangedDelegate;
        public IKDPhoneEvents_OnConsultCallStateEventHandler m_OnConsultCallStateDelegate;
        public IKDPhoneEvents_OnCalledIDEventHandler m_OnCalledIDDelegate;
        public IKDPhoneEvents_OnCallStateEventHandler m_OnCallStateDelegate;
        public IKDPhoneEvents_OnCallInfoEventHandler m_OnCallInfoDelegate;
        public IKDPhoneEvents_OnToneDetectedEventHandler m_OnToneDetectedDelegate;
        public IKDPhoneEvents_OnExtPhoneChangedEventHandler m_OnExtPhoneChangedDelegate;
        public IKDPhoneEvents_OnRedirectionIDEventHandler m_OnRedirectionIDDelegate;
        public IKDPhoneEvents_OnRedirectingIDEventHandler m_OnRedirectingIDDelegate;
        public IKDPhoneEvents_OnConnectedIDEventHandler m_OnConnectedIDDelegate;
        public IKDPhoneEvents_OnTAPIEventEventHandler m_OnTAPIEventDelegate;
        public IKDPhoneEvents_OnControlEventsEventHandler m_OnControlEventsDelegate;
        public IKDPhoneEvents_OnCustomCallDataEventHandler m_OnCustomCallDataDelegate;
        /// <summary>
        /// Starts at 0 and is kept alongside the handlers; no method in this class reads or changes
        /// it.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Leaves every handler unset, so each callback is a no-op until code assigns the matching
        /// field.
        /// </summary>
        internal IKDPhoneEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_OnLineStateDelegate = null;
            m_OnBeforeDisconnectDelegate = null;
            m_OnDigitDetectedDelegate = null;
            m_OnFaxToneDetectedDelegate = null;
            m_OnCallerIDDelegate = null;
            m_OnHookStateDelegate = null;
            m_OnExtDevAuxChangedDelegate = null;
            m_OnExtDevHandSetChangedDelegate = null;
            m_OnConsultCallStateDelegate = null;
            m_OnCalledIDDelegate = null;
            m_OnCallStateDelegate = null;
            m_OnCallInfoDelegate = null;
            m_OnToneDetectedDelegate = null;
            m_OnExtPhoneChangedDelegate = null;
            m_OnRedirectionIDDelegate = null;
            m_OnRedirectingIDDelegate = null;
            m_OnConnectedIDDelegate = null;
            m_OnTAPIEventDelegate = null;
            m_OnControlEventsDelegate = null;
            m_OnCustomCallDataDelegate = null;
        }

        /// <summary>
        /// The null test is what makes an unset handler harmless; calling a null delegate would
        /// throw NullReferenceException back to the event's source.
        /// </summary>
        public void OnLineState(TxLineState state, int data)
        {
            if (m_OnLineStateDelegate != null)
                m_OnLineStateDelegate(state, data);
        }

        public void OnBeforeDisconnect(int data)
        {
            if (m_OnBeforeDisconnectDelegate != null)
                m_OnBeforeDisconnectDelegate(data);
        }

        /// <summary>
        /// The digit arrives as a string and is passed on untouched, so a handler must cope with
        /// whatever the source sends, including null or empty.
        /// </summary>
        public void OnDigitDetected(string digit, int data)
        {
            if (m_OnDigitDetectedDelegate != null)
                m_OnDigitDetectedDelegate(digit, data);
        }

        public void OnFaxToneDetected(int data)
        {
            if (m_OnFaxToneDetectedDelegate != null)
                m_OnFaxToneDetectedDelegate(data);
        }

        /// <summary>
        /// OnCallerID, OnCalledID, OnRedirectionID, OnRedirectingID and OnConnectedID share the
        /// (flags, number, name, data) shape, yet each routes to its own field, so setting one
        /// handler does not cover the other four.
        /// </summary>
        public void OnCallerID(int flags, string number, string name, int data)
        {
            if (m_OnCallerIDDelegate != null)
                m_OnCallerIDDelegate(flags, number, name, data);
        }

        public void OnHookState(bool offHook)
        {
            if (m_OnHookStateDelegate != null)
                m_OnHookStateDelegate(offHook);
        }

        /// <summary>
        /// Carries no arguments; the handler learns only that the change happened and must query
        /// any details elsewhere.
        /// </summary>
        public void OnExtDevAuxChanged()
        {
            if (m_OnExtDevAuxChangedDelegate != null)
                m_OnExtDevAuxChangedDelegate();
        }

        public void OnExtDevHandSetChanged()
        {
            if (m_OnExtDevHandSetChangedDelegate != null)
                m_OnExtDevHandSetChangedDelegate();
        }

        /// <summary>
        /// param1 and param2 are forwarded as raw ints; this class gives them no meaning and does
        /// no range checks.
        /// </summary>
        public void OnConsultCallState(TxConsultCallState state, int param1, int param2, int data)
        {
            if (m_OnConsultCallStateDelegate != null)
                m_OnConsultCallStateDelegate(state, param1, param2, data);
        }

        public void OnCalledID(int flags, string number, string name, int data)
        {
            if (m_OnCalledIDDelegate != null)
                m_OnCalledIDDelegate(flags, number, name, data);
        }

        public void OnCallState(TxCallState state, int param1, int param2, int data)
        {
            if (m_OnCallStateDelegate != null)
                m_OnCallStateDelegate(state, param1, param2, data);
        }

        /// <summary>
        /// infoType tells the handler how to read info and param; the sink passes all three through
        /// without inspecting them.
        /// </summary>
        public void OnCallInfo(TxTypeOfInfo infoType, string info, int param, int data)
        {
            if (m_OnCallInfoDelegate != null)
                m_OnCallInfoDelegate(infoType, info, param, data);
        }

        public void OnToneDetected(int tone, int data)
        {
            if (m_OnToneDetectedDelegate != null)
                m_OnToneDetectedDelegate(tone, data);
        }

        public void OnExtPhoneChanged(TxExtPhoneState state)
        {
            if (m_OnExtPhoneChangedDelegate != null)
                m_OnExtPhoneChangedDelegate(state);
        }

        public void OnRedirectionID(int flags, string number, string name, int data)
        {
            if (m_OnRedirectionIDDelegate != null)
                m_OnRedirectionIDDelegate(flags, number, name, data);
        }

        public void OnRedirectingID(int flags, string number, string name, int data)
        {
            if (m_OnRedirectingIDDelegate != null)
                m_OnRedirectingIDDelegate(flags, number, name, data);
        }

        public void OnConnectedID(int flags, string number, string name, int data)
        {
            if (m_OnConnectedIDDelegate != null)
                m_OnConnectedIDDelegate(flags, number, name, data);
        }

        /// <summary>
        /// All five ints are forwarded positionally, so their meaning is fixed entirely by the
        /// delegate type and the event's source.
        /// </summary>
        public void OnTAPIEvent(int device, int message, int param1, int param2, int param3)
        {
            if (m_OnTAPIEventDelegate != null)
                m_OnTAPIEventDelegate(device, message, param1, param2, param3);
        }

        /// <summary>
        /// Eight arguments pass through unchanged and in declaration order, including both strings,
        /// which may be null.
        /// </summary>
        public void OnControlEvents(int eventId, int param1, int param2, int param3, int param4, string text1, string text2, bool flag)
        {
            if (m_OnControlEventsDelegate != null)
                m_OnControlEventsDelegate(eventId, param1, param2, param3, param4, text1, text2, flag);
        }

        /// <summary>
        /// Same pattern as the rest: callData is forwarded as given, and nothing happens when no
        /// handler is assigned.
        /// </summary>
        public void OnCustomCallData(string callData, int param1, int param2, int data)
        {
            if (m_OnCustomCallDataDelegate != null)
                m_OnCustomCallDataDelegate(callData, param1, param2, data);
        }
    }
}
