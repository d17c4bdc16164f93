/*
 * Two COM event-sink classes receive callbacks through the IKDVoiceEvents and IKDSpeakEvents
 * interfaces and forward each one to a matching public delegate field. Control goes from the
 * caller of an interface method, through a null check, to that field's handler. Each callback has
 * its own field, so handlers are set one event at a time. A sink forwards nothing until outside
 * code assigns delegates to its fields.
 */
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace DorroNo
{
	/// <summary>
	/// ClassInterfaceType.None means no class interface is generated, so COM callers reach this
	/// object only through IKDVoiceEvents. FHidden marks the type as hidden in the type library.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
	public sealed class IKDVoiceEvents_SinkHelper : DorroNo.IKDVoiceEvents
	{
		/// <summary>
		/// Each field holds the handler for one event method below. Null, the constructor's value,
		/// means that event is dropped.
		/// </summary>
		public DorroNo.IKDVoiceEvents_OnSoundStateEventHandler m_OnSoundStateDelegate;
		public DorroNo.IKDVoiceEvents_OnTimerPlayEventHandler m_OnTimerPlayDelegate;
		public DorroNo.IKDVoiceEvents_OnTimerRecEventHandler m_OnTimerRecDelegate;
		public DorroNo.IKDVoiceEvents_OnSilenceDetectedEventHandler m_OnSilenceDetectedDelegate;
		public DorroNo.IKDVoiceEvents_OnVUMeterEventHandler m_OnVUMeterDelegate;
		public DorroNo.IKDVoiceEvents_OnControlEventsEventHandler m_OnControlEventsDelegate;
		public DorroNo.IKDVoiceEvents_OnBeforeFileOpenEventHandler m_OnBeforeFileOpenDelegate;
		public DorroNo.IKDVoiceEvents_OnDTMFDetectedEventHandler m_OnDTMFDetectedDelegate;
		public DorroNo.IKDVoiceEvents_OnCustomToneDetectedEventHandler m_OnCustomToneDetectedDelegate;
		public DorroNo.IKDVoiceEvents_OnVoiceDetectedEventHandler m_OnVoiceDetectedDelegate;
		public DorroNo.IKDVoiceEvents_OnAudioDataAfterReadEventHandler m_OnAudioDataAfterReadDelegate;
		public DorroNo.IKDVoiceEvents_OnAudioDataBeforeWriteEventHandler m_OnAudioDataBeforeWriteDelegate;

		/// <summary>
		/// The class itself only ever sets this to 0. Any other value comes from outside code
		/// writing the public field.
		/// </summary>
		public int m_dwCookie;

		/// <summary>
		/// The constructor is internal, so only code in this assembly can create a sink. Every
		/// event stays silent until a delegate is assigned.
		/// </summary>
		internal IKDVoiceEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_OnSoundStateDelegate = null;
			m_OnTimerPlayDelegate = null;
			m_OnTimerRecDelegate = null;
			m_OnSilenceDetectedDelegate = null;
			m_OnVUMeterDelegate = null;
			m_OnControlEventsDelegate = null;
			m_OnBeforeFileOpenDelegate = null;
			m_OnDTMFDetectedDelegate = null;
			m_OnCustomToneDetectedDelegate = null;
			m_OnVoiceDetectedDelegate = null;
			m_OnAudioDataAfterReadDelegate = null;
			m_OnAudioDataBeforeWriteDelegate = null;
		}

		/// <summary>
		/// The same pattern holds for every event method here. Arguments pass through unchanged and
		/// in order, and the method returns without effect when no handler is set.
		/// </summary>
		public void OnSoundState(DorroNo.TxSoundState state, int param1, int param2)
		{
			if (m_OnSoundStateDelegate != null)
				m_OnSoundStateDelegate(state, param1, param2);
		}

		public void OnTimerPlay(int time)
		{
			if (m_OnTimerPlayDelegate != null)
				m_OnTimerPlayDelegate(time);
		}

		public void OnTimerRec(int time)
		{
			if (m_OnTimerRecDelegate != null)
				m_OnTimerRecDelegate(time);
		}

		public void OnSilenceDetected()
		{
			if (m_OnSilenceDetectedDelegate != null)
				m_OnSilenceDetectedDelegate();
		}

		public void OnVUMeter(int level)
		{
			if (m_OnVUMeterDelegate != null)
				m_OnVUMeterDelegate(level);
		}

		public void OnControlEvents(int eventId, int param1, int param2, int param3, string text)
		{
			if (m_OnControlEventsDelegate != null)
				m_OnControlEventsDelegate(eventId, param1, param2, param3, text);
		}

		public void OnBeforeFileOpen(string fileName, int mode)
		{
			if (m_OnBeforeFileOpenDelegate != null)
				m_OnBeforeFileOpenDelegate(fileName, mode);
		}

		public void OnDTMFDetected(string digits, int param)
		{
			if (m_OnDTMFDetectedDelegate != null)
				m_OnDTMFDetectedDelegate(digits, param);
		}

		public void OnCustomToneDetected(int toneId, string toneName, int param1, int param2)
		{
			if (m_OnCustomToneDetectedDelegate != null)
				m_OnCustomToneDetectedDelegate(toneId, toneName, param1, param2);
		}

		public void OnVoiceDetected(DorroNo.TxTypeOfVoice voiceType)
		{
			if (m_OnVoiceDetectedDelegate != null)
				m_OnVoiceDetectedDelegate(voiceType);
		}

		/// <summary>
		/// Data and size are handed over as plain ints, with no check or conversion on the way.
		/// </summary>
		public void OnAudioDataAfterRead(int data, int size)
		{
			if (m_OnAudioDataAfterReadDelegate != null)
				m_OnAudioDataAfterReadDelegate(data, size);
		}

		public void OnAudioDataBeforeWrite(int data, int size)
		{
			if (m_OnAudioDataBeforeWriteDelegate != null)
				m_OnAudioDataBeforeWriteDelegate(data, size);
		}
	}

	[TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
	public sealed class IKDSpeakEvents_SinkHelper : DorroNo.IKDSpeakEvents
	{
		public DorroNo.IKDSpeakEvents_OnSpeakStateEventHandler m_OnSpeakStateDelegate;

		/// <summary>
		/// As in the voice sink, this starts at 0 and is only changed from outside.
		/// </summary>
		public int m_dwCookie;

		internal IKDSpeakEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_OnSpeakStateDelegate = null;
		}

		/// <summary>
		/// State and text go to the handler unchanged. With no handler assigned, the speak-state
		/// event is lost.
		/// </summary>
		public void OnSpeakState(DorroNo.TxSpeakState state, string text)
		{
			if (m_OnSpeakStateDelegate != null)
				m_OnSpeakStateDelegate(state, text);
		}
	}
}
