/*
 * Two event sink classes take callbacks through the file-transfer and wave-editor event interfaces
 * and pass each one to a matching public delegate field. A callback does nothing when its field is
 * null, so an event with no handler attached is dropped. Code in the same assembly creates a sink
 * through the internal constructor, assigns delegates to the fields it needs and keeps the integer
 * cookie field with it; the classes themselves never read that cookie. Parameters passed by ref
 * reach the handler by reference, so values it writes go back to the event's caller.
 */
namespace DorroNo
{
    using System;
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// Exposing no class interface means COM callers see only the implemented event interface, and
    /// the hidden flag keeps the type out of type-library browsers.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IKDFileEvents_SinkHelper : IKDFileEvents
    {
        
        /// <summary>
        /// Each delegate field holds the whole handler for one event, so assigning a new delegate
        /// replaces the earlier one, though a combined multicast delegate still runs all of its
        /// targets.
        /// </summary>
        public IKDFileEvents_OnTransferValidateReceivedFileEventHandler m_OnTransferValidateReceivedFileDelegate;
        
        public IKDFileEvents_OnTransferStateEventEventHandler m_OnTransferStateEventDelegate;
        
        public IKDFileEvents_OnTransferProgressEventHandler m_OnTransferProgressDelegate;
        
        public IKDFileEvents_OnFileCompProgressEventHandler m_OnFileCompProgressDelegate;
        
        public IKDFileEvents_OnControlEventsEventHandler m_OnControlEventsDelegate;
        
        /// <summary>
        /// Starts at zero and is not read or changed by anything in this class.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// A handler may change a, b and d, and those changes reach the caller because all three
        /// are ref; with no handler they return exactly as passed, so d keeps the caller's own
        /// value.
        /// </summary>
        public void OnTransferValidateReceivedFile(ref string a, ref System.DateTime b, int c, ref bool d)
        {
            if ((this.m_OnTransferValidateReceivedFileDelegate != null))
            {
                this.m_OnTransferValidateReceivedFileDelegate(ref a, ref b, c, ref d);
                return;
            }
        }
        
        /// <summary>
        /// The state, text and integer arrive by value, so nothing the handler does to them returns
        /// to the caller.
        /// </summary>
        public void OnTransferStateEvent(DorroNo.TxTransferState a, string b, int c)
        {
            if ((this.m_OnTransferStateEventDelegate != null))
            {
                this.m_OnTransferStateEventDelegate(a, b, c);
                return;
            }
        }
        
        public void OnTransferProgress(DorroNo.TxTransferOperation a, string b, int c, int d, int e, int f, int g)
        {
            if ((this.m_OnTransferProgressDelegate != null))
            {
                this.m_OnTransferProgressDelegate(a, b, c, d, e, f, g);
                return;
            }
        }
        
        public void OnFileCompProgress(DorroNo.TxFileCompOperation a, int b)
        {
            if ((this.m_OnFileCompProgressDelegate != null))
            {
                this.m_OnFileCompProgressDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Of the ten arguments only h, i and j are ref, so only they can carry a handler's changes
        /// back; the seven ints are copies.
        /// </summary>
        public void OnControlEvents(int a, int b, int c, int d, int e, int f, int g, ref System.DateTime h, ref string i, ref bool j)
        {
            if ((this.m_OnControlEventsDelegate != null))
            {
                this.m_OnControlEventsDelegate(a, b, c, d, e, f, g, ref h, ref i, ref j);
                return;
            }
        }
        
        /// <summary>
        /// Being internal, only code in this assembly can build a sink; every delegate starts null,
        /// so every callback is a no-op until a handler is assigned.
        /// </summary>
        internal IKDFileEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            m_OnTransferValidateReceivedFileDelegate = null;
            m_OnTransferStateEventDelegate = null;
            m_OnTransferProgressDelegate = null;
            m_OnFileCompProgressDelegate = null;
            m_OnControlEventsDelegate = null;
        }
    }
    
    /// <summary>
    /// Same forwarding pattern as the file sink, for wave-editor events; every argument here is
    /// passed by value, so no handler can send data back through them.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IKDWaveEditorEvents_SinkHelper : IKDWaveEditorEvents
    {
        
        public IKDWaveEditorEvents_OnPositionChangeEventHandler m_OnPositionChangeDelegate;
        
        public IKDWaveEditorEvents_OnPositionMinChangeEventHandler m_OnPositionMinChangeDelegate;
        
        public IKDWaveEditorEvents_OnPositionMaxChangeEventHandler m_OnPositionMaxChangeDelegate;
        
        public IKDWaveEditorEvents_OnSelectionChangeEventHandler m_OnSelectionChangeDelegate;
        
        public IKDWaveEditorEvents_OnEditChangeEventHandler m_OnEditChangeDelegate;
        
        public IKDWaveEditorEvents_OnControlEventsEventHandler m_OnControlEventsDelegate;
        
        public IKDWaveEditorEvents_OnAudioDataAfterReadEventHandler m_OnAudioDataAfterReadDelegate;
        
        /// <summary>
        /// Like the file sink's cookie, zero at start and untouched by this class.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// The five position, selection and edit callbacks take no arguments, so a handler learns
        /// only that the event fired.
        /// </summary>
        public void OnPositionChange()
        {
            if ((this.m_OnPositionChangeDelegate != null))
            {
                this.m_OnPositionChangeDelegate();
                return;
            }
        }
        
        public void OnPositionMinChange()
        {
            if ((this.m_OnPositionMinChangeDelegate != null))
            {
                this.m_OnPositionMinChangeDelegate();
                return;
            }
        }
        
        public void OnPositionMaxChange()
        {
            if ((this.m_OnPositionMaxChangeDelegate != null))
            {
                this.m_OnPositionMaxChangeDelegate();
                return;
            }
        }
        
        public void OnSelectionChange()
        {
            if ((this.m_OnSelectionChangeDelegate != null))
            {
                this.m_OnSelectionChangeDelegate();
                return;
            }
        }
        
        public void OnEditChange()
        {
            if ((this.m_OnEditChangeDelegate != null))
            {
                this.m_OnEditChangeDelegate();
                return;
            }
        }
        
        /// <summary>
        /// Unlike the file sink's ten-argument version of this callback, this one passes just three
        /// ints by value.
        /// </summary>
        public void OnControlEvents(int a, int b, int c)
        {
            if ((this.m_OnControlEventsDelegate != null))
            {
                this.m_OnControlEventsDelegate(a, b, c);
                return;
            }
        }
        
        public void OnAudioDataAfterRead(int a, int b)
        {
            if ((this.m_OnAudioDataAfterReadDelegate != null))
            {
                this.m_OnAudioDataAfterReadDelegate(a, b);
                return;
            }
        }
        
        /// <summary>
        /// Mirrors the file sink constructor: cookie zero and all seven delegates null.
        /// </summary>
        internal IKDWaveEditorEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            m_OnPositionChangeDelegate = null;
            m_OnPositionMinChangeDelegate = null;
            m_OnPositionMaxChangeDelegate = null;
            m_OnSelectionChangeDelegate = null;
            m_OnEditChangeDelegate = null;
            m_OnControlEventsDelegate = null;
            m_OnAudioDataAfterReadDelegate = null;
        }
    }
}
