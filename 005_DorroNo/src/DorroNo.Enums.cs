/*
 * Declares the numeric codes used across the DorroNo namespace: telephone line, call and handset
 * settings, fax and file-transfer progress, serial-port options, audio play, record and speech
 * states, and the numbers that tell event kinds apart. Each enum carries a GuidAttribute, which
 * gives it a fixed identifier when exposed to COM instead of one generated from its name. Most
 * enums count up from 0, so their default value is the first member. Several start at 1 or give
 * each member its own bit, so they can be or-ed into masks, and their default of 0 names no
 * member.
 */
namespace DorroNo {

    /// <summary>
    /// Each member is a distinct power of two from 1 to 128, so any mix fits in one byte. For
    /// example, STEADY|FLASH is 4|16 = 20, and (20 &amp; 16) != 0 tests for FLASH. The value 0
    /// names no member, and it is what default(TxExtPhoneLampMode) returns.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("3D7EE4DF-F60A-4B8F-BB8A-E10E5777A58C")]
    public enum TxExtPhoneLampMode {
        
        EXTPHONELAMPMODE_DUMMY = 1,
        
        EXTPHONELAMPMODE_OFF = 2,
        
        EXTPHONELAMPMODE_STEADY = 4,
        
        EXTPHONELAMPMODE_WINK = 8,
        
        EXTPHONELAMPMODE_FLASH = 16,
        
        EXTPHONELAMPMODE_FLUTTER = 32,
        
        EXTPHONELAMPMODE_BROKENFLUTTER = 64,
        
        EXTPHONELAMPMODE_UNKNOWN = 128,
    }
    
    /// <summary>
    /// Codes 0 to 3 in declaration order; an unset field of this type reads as tpsDisplay because
    /// that member is 0.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("9658FAF0-FF5C-4422-9CEE-0AD5EFEF0F49")]
    public enum TxExtPhoneState {
        
        tpsDisplay = 0,
        
        tpsLamp = 1,
        
        tpsRingMode = 2,
        
        tpsRingVolume = 3,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("05796D8A-9B32-4022-AE15-9AC3511CFBB9")]
    public enum TxFaxOperation {
        
        foPageReceiving = 0,
        
        foPageSending = 1,
    }
    
    /// <summary>
    /// Codes run 0 to 13 in the order they are declared. fsFaxDone (12) and fsError (13) are
    /// numerically the last two, so state &gt;= fsFaxDone picks out exactly those two.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("AD173130-9819-4DD8-B52F-4BF8C8140855")]
    public enum TxFaxState {
        
        fsInitializing = 0,
        
        fsConnecting = 1,
        
        fsNegotiating = 2,
        
        fsRemoteFaxID = 3,
        
        fsBPSRate = 4,
        
        fsTraining = 5,
        
        fsTrainingFailed = 6,
        
        fsReceivePageBegin = 7,
        
        fsReceivePageDone = 8,
        
        fsWritePageText = 9,
        
        fsSendPageBegin = 10,
        
        fsSendPageDone = 11,
        
        fsFaxDone = 12,
        
        fsError = 13,
    }
    
    /// <summary>
    /// ftcNone is 0, so a default or unset value of this type means no compression rather than any
    /// of the other codings.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("FD323EFC-90D6-4B75-83EC-8BC2824BA95F")]
    public enum TxFaxTIFFCompression {
        
        ftcNone = 0,
        
        ftcMH = 1,
        
        ftcMR = 2,
        
        ftcMMR = 3,
        
        ftcPackbits = 4,
        
        ftcZLib = 5,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("6D1C5999-3A80-4D58-AE11-E939B857A134")]
    public enum TxFileCompOperation {
        
        coCompressing = 0,
        
        coExpanding = 1,
    }
    
    /// <summary>
    /// hfNone is 0 and is the default. The RTS-on variant is a separate code, 1, not a bit added to
    /// hfNone.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("B5866685-D621-4214-A0A9-AD35C8C39BDE")]
    public enum TxHwFlowControl {
        
        hfNone = 0,
        
        hfNoneRTSOn = 1,
        
        hfRTSCTS = 2,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("5ECFDB80-C927-45D7-A169-514B4235A16A")]
    public enum TxIdentifierType {
        
        itCallHandle = 0,
        
        itAddressID = 1,
    }
    
    /// <summary>
    /// Numbering starts at 1, so the default value 0 matches none of the six members. Code that
    /// switches on this type meets 0 only through default or cast values.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("E2EC28A1-D1BA-4D70-9264-DFA5705C18E6")]
    public enum TxInterferenceType {
        
        KDINTERFERENCE_NOISE = 1,
        
        KDINTERFERENCE_NOSIGNAL = 2,
        
        KDINTERFERENCE_TOOLOUD = 3,
        
        KDINTERFERENCE_TOOQUIET = 4,
        
        KDINTERFERENCE_TOOFAST = 5,
        
        KDINTERFERENCE_TOOSLOW = 6,
    }
    
    /// <summary>
    /// Each of the event enums restarts its numbering at 1, so the same number stands for different
    /// events in different enums. For example, 1 is FA_E_OnFaxState here and
    /// FI_E_OnTransferValidateReceivedFile below, so a bare number identifies an event only
    /// together with its enum type.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("93EF0ED3-B74D-4590-8449-DAD84206C3DA")]
    public enum TxKDFaxEvents {
        
        FA_E_OnFaxState = 1,
        
        FA_E_OnPageProgress = 2,
        
        FA_E_OnTiffFaxPageReceived = 3,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("2C4FF076-E9BD-4010-BAAE-196B72F39A46")]
    public enum TxKDFileEvents {
        
        FI_E_OnTransferValidateReceivedFile = 1,
        
        FI_E_OnTransferStateEvent = 2,
        
        FI_E_OnTransferProgress = 3,
        
        FI_E_OnFileCompProgress = 4,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("BB4887A9-52DA-4CE1-896E-A38D9DF77497")]
    public enum TxKDListenEvents {
        
        LI_E_OnRecognition = 1,
        
        LI_E_OnListenState = 2,
        
        LI_E_OnVUMeter = 3,
    }
    
    /// <summary>
    /// Members run contiguously from 1 to 19 with no gaps, so a raw value v is a named member
    /// exactly when 1 &lt;= v &lt;= 19. Zero is the unnamed default.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("1441C1A7-4A6E-4A8F-ACE3-A780F59C5DFD")]
    public enum TxKDPhoneEvents {
        
        PH_E_OnLineState = 1,
        
        PH_E_OnBeforeDisconnect = 2,
        
        PH_E_OnDigitDetected = 3,
        
        PH_E_OnFaxToneDetected = 4,
        
        PH_E_OnCallerID = 5,
        
        PH_E_OnHookState = 6,
        
        PH_E_OnExtDevAuxChanged = 7,
        
        PH_E_OnExtDevHandSetChanged = 8,
        
        PH_E_OnConsultCallState = 9,
        
        PH_E_OnCalledID = 10,
        
        PH_E_OnCallState = 11,
        
        PH_E_OnCallInfo = 12,
        
        PH_E_OnToneDetected = 13,
        
        PH_E_OnExtPhoneChanged = 14,
        
        PH_E_OnRedirectionID = 15,
        
        PH_E_OnRedirectingID = 16,
        
        PH_E_OnConnectedID = 17,
        
        PH_E_OnTAPIEvent = 18,
        
        PH_E_OnCustomCallData = 19,
    }
    
    /// <summary>
    /// Codes 1 to 4 with no member at 0. SP_E_OnReceiveData (2) and SP_E_OnReceiveDataMem (4) are
    /// separate codes, not bit variants of one another.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("40A8C8B4-7AB2-470F-A172-8AA75D23C407")]
    public enum TxKDSerialPortEvents {
        
        SP_E_OnTimer = 1,
        
        SP_E_OnReceiveData = 2,
        
        SP_E_OnPortState = 3,
        
        SP_E_OnReceiveDataMem = 4,
    }
    
    /// <summary>
    /// Contiguous from 1 to 11, so Enum.IsDefined and a 1..11 range check agree for this type.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("8CC29FB5-D1E1-436C-B913-146A12BE8930")]
    public enum TxKDVoiceEvents {
        
        VO_E_OnSoundState = 1,
        
        VO_E_OnTimerPlay = 2,
        
        VO_E_OnTimerRec = 3,
        
        VO_E_OnSilenceDetected = 4,
        
        VO_E_OnVUMeter = 5,
        
        VO_E_OnBeforeFileOpen = 6,
        
        VO_E_OnDTMFDetected = 7,
        
        VO_E_OnCustomToneDetected = 8,
        
        VO_E_OnVoiceDetected = 9,
        
        VO_E_OnAudioDataAfterRead = 10,
        
        VO_E_OnAudioDataBeforeWrite = 11,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("AB5BD24C-E4BC-4EBA-B45C-8020D2A057D1")]
    public enum TxKDWaveEditorEvents {
        
        WE_E_OnPositionChange = 1,
        
        WE_E_OnPositionMinChange = 2,
        
        WE_E_OnPositionMaxChange = 3,
        
        WE_E_OnSelectionChange = 4,
        
        WE_E_OnEditChange = 5,
        
        WE_E_OnAudioDataAfterRead = 6,
    }
    
    /// <summary>
    /// Twenty members, each a single bit from 1 (2^0) to 524288 (2^19), so any mask fits in the low
    /// 20 bits of the int. For example, lcCallerID|lcDigitToneDetect = 2|16 = 18, and testing (18
    /// &amp; lcCalledID) gives 0 because bit 4 is clear.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("5C2B1C91-27E8-408C-8FDF-D7604239A637")]
    public enum TxLineCaps {
        
        lcWavePlayRec = 1,
        
        lcCallerID = 2,
        
        lcCalledID = 4,
        
        lcDigitPulseDetect = 8,
        
        lcDigitToneDetect = 16,
        
        lcExtDevAux = 32,
        
        lcExtDevAuxMicOffSpeakerOff = 64,
        
        lcExtDevAuxMicOnSpeakerOff = 128,
        
        lcExtDevAuxMicOffSpeakerOn = 256,
        
        lcExtDevAuxMicOnSpeakerOn = 512,
        
        lcExtDevAuxMicGain = 1024,
        
        lcExtDevAuxSpeakerVolume = 2048,
        
        lcExtDevHandset = 4096,
        
        lcExtDevHandsetMicOffSpeakerOff = 8192,
        
        lcExtDevHandsetMicOnSpeakerOff = 16384,
        
        lcExtDevHandsetMicOffSpeakerOn = 32768,
        
        lcExtDevHandsetMicOnSpeakerOn = 65536,
        
        lcExtDevHandsetMicGain = 131072,
        
        lcExtDevHandsetSpeakerVolume = 262144,
        
        lcDataDevice = 524288,
    }
    
    /// <summary>
    /// lpOwner is 0 and so is the default privilege of an unset value.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("011130C9-8EC7-4EBD-9960-0AF0A6BF3236")]
    public enum TxLinePrivilege {
        
        lpOwner = 0,
        
        lpMonitor = 1,
    }
    
    /// <summary>
    /// lsActivated is 0, so a default value of this type reads as activated, not as an error or
    /// deactivated state.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("4C45EAC1-E0F3-414B-8B2A-1839760DBB00")]
    public enum TxLineState {
        
        lsActivated = 0,
        
        lsDeactivated = 1,
        
        lsError = 2,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("BF56C5CF-DDC8-4687-899A-71284EA6F2D2")]
    public enum TxListenState {
        
        rtSoundStart = 0,
        
        rtSoundEnd = 1,
        
        rtInterference = 2,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("670F1C53-7D02-454A-AF65-DFED73C12A0F")]
    public enum TxListeningAudioState {
        
        lasIdle = 0,
        
        lasListening = 1,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("4BC69C26-1983-4A84-8721-93ED05C7A4D4")]
    public enum TxListeningState {
        
        spsIdle = 0,
        
        spsDictation = 1,
        
        spsVoiceCommand = 2,
    }
    
    /// <summary>
    /// The numbers are codes, not speeds: lmt9600 is 1 and lmt4800 is 2, so a larger value names a
    /// lower speed. lmtUnlimited is 0, which is also the default, so numeric comparison does not
    /// order the limits.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("88ED694B-1B35-4378-BD75-26061666CF9C")]
    public enum TxMaxSpeedLimit {
        
        lmtUnlimited = 0,
        
        lmt9600 = 1,
        
        lmt4800 = 2,
    }
    
    /// <summary>
    /// mmVoice is 0 and is what an unset value yields; the three modes are exclusive codes, not
    /// bits.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("D3DEB585-653A-49E6-992A-180D7774454D")]
    public enum TxMediaMode {
        
        mmVoice = 0,
        
        mmData = 1,
        
        mmFax = 2,
    }
    
    /// <summary>
    /// The four values read as two bits. Bit 0 set means the microphone is on and bit 1 set means
    /// the speaker is on, so msMicOnSpeakerOn is 1|2 = 3, and (state &amp; 2) != 0 holds for both
    /// speaker-on members.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("E54BCD19-340A-4B39-9588-8BDA6D71C020")]
    public enum TxMicSpeakerState {
        
        msMicOffSpeakerOff = 0,
        
        msMicOnSpeakerOff = 1,
        
        msMicOffSpeakerOn = 2,
        
        msMicOnSpeakerOn = 3,
    }
    
    /// <summary>
    /// smDefault is 4, after the explicit modes, and smOff is 0, so a default value means off
    /// rather than default.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("A85E2B78-EF23-41A7-B47D-831BD8D69DC5")]
    public enum TxModemSpeakerMode {
        
        smOff = 0,
        
        smDial = 1,
        
        smOn = 2,
        
        smCallSetup = 3,
        
        smDefault = 4,
    }
    
    /// <summary>
    /// svLow to svHigh are 0 to 2 in rising order, but svDefault is 3, so value &gt; svMedium is
    /// also true for svDefault, and numeric order stops matching volume after 2.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("1BA78762-C823-4127-AD1D-E2DC9DDB1C04")]
    public enum TxModemSpeakerVolume {
        
        svLow = 0,
        
        svMedium = 1,
        
        svHigh = 2,
        
        svDefault = 3,
    }
    
    /// <summary>
    /// Single-bit values 1, 2, 4, 16, 32, 64 and 128. Bit 8 has no member, so a mask containing it
    /// cannot be shown with member names. For example, OUTBOUND|EXTERNAL is 1|4 = 5. Zero names no
    /// member.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("41DDB559-7CE7-46E1-81F1-64BAA1C7CACB")]
    public enum TxOrigin {
        
        KDCALLORIGIN_OUTBOUND = 1,
        
        KDCALLORIGIN_INTERNAL = 2,
        
        KDCALLORIGIN_EXTERNAL = 4,
        
        KDCALLORIGIN_UNKNOWN = 16,
        
        KDCALLORIGIN_UNAVAIL = 32,
        
        KDCALLORIGIN_CONFERENCE = 64,
        
        KDCALLORIGIN_INBOUND = 128,
    }
    
    /// <summary>
    /// Values 0 to 4 with ptNone as the default. Mark and space are separate codes after odd and
    /// even.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("F1AC5ACE-66B8-4C5C-B48E-EDCA05EB0B11")]
    public enum TxParity {
        
        ptNone = 0,
        
        ptOdd = 1,
        
        ptEven = 2,
        
        ptMark = 3,
        
        ptSpace = 4,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("26B7CA92-A8C3-41F4-9236-B933955E649A")]
    public enum TxPlayingState {
        
        psIdle = 0,
        
        psPlaying = 1,
        
        psPaused = 2,
    }
    
    /// <summary>
    /// Each member's value is its port number minus one. For example, pnCOM1 is 0 and pnCOM5 is 4,
    /// so adding 1 gives the COM index. The range 0 to 15 covers COM1 through COM16, and a default
    /// value means COM1.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("EBCBA0BE-59AF-4F2F-B957-758CC69DA1BF")]
    public enum TxPortNumber {
        
        pnCOM1 = 0,
        
        pnCOM2 = 1,
        
        pnCOM3 = 2,
        
        pnCOM4 = 3,
        
        pnCOM5 = 4,
        
        pnCOM6 = 5,
        
        pnCOM7 = 6,
        
        pnCOM8 = 7,
        
        pnCOM9 = 8,
        
        pnCOM10 = 9,
        
        pnCOM11 = 10,
        
        pnCOM12 = 11,
        
        pnCOM13 = 12,
        
        pnCOM14 = 13,
        
        pnCOM15 = 14,
        
        pnCOM16 = 15,
    }
    
    /// <summary>
    /// psOpened is 0, so an unset value of this type reads as opened.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("07EAED60-4114-45E4-A08A-394D35370DD4")]
    public enum TxPortState {
        
        psOpened = 0,
        
        psClosed = 1,
        
        psError = 2,
    }
    
    /// <summary>
    /// Sixteen single-bit members from 1 to 32768, filling exactly the low 16 bits. For example,
    /// KDCALLREASON_FWDBUSY|KDCALLREASON_FWDNOANSWER is 2|4 = 6, and testing (6 &amp; 8) gives 0,
    /// so FWDUNCOND is not set. Zero names no member.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("2352E23A-7084-4CA4-B1BA-433306EFA41B")]
    public enum TxReason {
        
        KDCALLREASON_DIRECT = 1,
        
        KDCALLREASON_FWDBUSY = 2,
        
        KDCALLREASON_FWDNOANSWER = 4,
        
        KDCALLREASON_FWDUNCOND = 8,
        
        KDCALLREASON_PICKUP = 16,
        
        KDCALLREASON_UNPARK = 32,
        
        KDCALLREASON_REDIRECT = 64,
        
        KDCALLREASON_CALLCOMPLETION = 128,
        
        KDCALLREASON_TRANSFER = 256,
        
        KDCALLREASON_REMINDER = 512,
        
        KDCALLREASON_UNKNOWN = 1024,
        
        KDCALLREASON_UNAVAIL = 2048,
        
        KDCALLREASON_INTRUDE = 4096,
        
        KDCALLREASON_PARKED = 8192,
        
        KDCALLREASON_CAMPEDON = 16384,
        
        KDCALLREASON_ROUTEREQUEST = 32768,
    }
    
    /// <summary>
    /// efCreateWithNewName is 0, so a default value keeps an existing file and writes the received
    /// one under a new name rather than overwriting it.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("3C1FEBF5-B1D5-4C08-B154-69D1C73CADD9")]
    public enum TxReceiveExistingFiles {
        
        efCreateWithNewName = 0,
        
        efOverwrite = 1,
        
        efOverwriteIfNewer = 2,
        
        efSkip = 3,
        
        efResumeTransfer = 4,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("220ADF4E-8724-4E64-B29C-CD3C530932E9")]
    public enum TxReceiveFileDateTime {
        
        dtUseCurrent = 0,
        
        dtUseOriginal = 1,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("BAD108A6-9FA9-4D9C-8E45-E1EAD0BC0471")]
    public enum TxRecordingState {
        
        rsIdle = 0,
        
        rsRecording = 1,
        
        rsPaused = 2,
    }
    
    /// <summary>
    /// These are a compact 0 to 6 index, not the Win32 predefined key values. Casting one straight
    /// to Microsoft.Win32.RegistryHive, whose members carry those larger values, would not select
    /// the matching hive.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("A7A1AAB3-0DB1-49A7-B646-1FFA32334ACE")]
    public enum TxRegistryKeys {
        
        KDHKEY_CLASSES_ROOT = 0,
        
        KDHKEY_CURRENT_USER = 1,
        
        KDHKEY_LOCAL_MACHINE = 2,
        
        KDHKEY_USERS = 3,
        
        KDHKEY_PERFORMANCE_DATA = 4,
        
        KDHKEY_CURRENT_CONFIG = 5,
        
        KDHKEY_DYN_DATA = 6,
    }
    
    /// <summary>
    /// Declaration order is not numeric order. Play codes are 0 to 3 (begin, paused, resumed,
    /// done), record codes are 4 to 7 in the same pattern, then ssError is 8 and the listen pair is
    /// 9 and 10. Enum.GetValues returns them sorted by value, not in the order written here.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("0B689393-6F4E-4379-B246-BF07EA22EFB5")]
    public enum TxSoundState {
        
        ssPlayBegin = 0,
        
        ssPlayDone = 3,
        
        ssRecBegin = 4,
        
        ssRecDone = 7,
        
        ssError = 8,
        
        ssPlayPaused = 1,
        
        ssPlayResumed = 2,
        
        ssRecPaused = 5,
        
        ssRecResumed = 6,
        
        ssListenBegin = 9,
        
        ssListenDone = 10,
    }
    
    /// <summary>
    /// Codes for speech notifications, 0 to 4. spsSpeakStart shares the sps prefix with
    /// TxListeningState.spsIdle, but the enums are distinct, so both being 0 does not make them
    /// interchangeable.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("67A82D62-9BB4-4793-809A-A26AFFEFA3A3")]
    public enum TxSpeakState {
        
        spsSpeakStart = 0,
        
        spsSpeakPaused = 1,
        
        spsSpeakResumed = 2,
        
        spsSpeakEnd = 3,
        
        spsBookmark = 4,
    }
    
    /// <summary>
    /// sptIdle is 0 and is the default speaking state.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("ACC2B0A0-6AF7-4F92-B571-1B26B68E101D")]
    public enum TxSpeakingState {
        
        sptIdle = 0,
        
        sptSpeaking = 1,
        
        sptPaused = 2,
    }
    
    /// <summary>
    /// The numbers are codes, not counts of stop bits. sb1HalfBits is 1 and sb2Bits is 2, so the
    /// value cannot be used directly as a bit count.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("A306FAD6-ECE6-41D9-AD8B-94EE51116233")]
    public enum TxStopBits {
        
        sb1Bits = 0,
        
        sb1HalfBits = 1,
        
        sb2Bits = 2,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("2271C60B-54E1-4DE4-B85B-308D5A38F487")]
    public enum TxSwFlowControl {
        
        sfNone = 0,
        
        sfXONXOFF = 1,
    }
    
    /// <summary>
    /// Six codes 0 to 5. Values 3 to 5 repeat the suffixes of 0 to 2 with an HH prefix, so value %
    /// 3 gives the same suffix position in both groups.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("5E89A3A2-903B-4008-BF78-6EE53F216E3C")]
    public enum TxTimeFormat {
        
        MMSS = 0,
        
        MMSST = 1,
        
        MMSSUU = 2,
        
        HHMMSS = 3,
        
        HHMMSST = 4,
        
        HHMMSSUU = 5,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("E215D837-00A2-4A08-8145-0575DD31804A")]
    public enum TxTransferOperation {
        
        toReceiving = 0,
        
        toSending = 1,
    }
    
    /// <summary>
    /// Codes 0 to 13. Members named Send run from 2 to 7, members named Receive from 8 to 12, and
    /// tsError is 13. tsIdleModeStart is 0, which is also the default.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("42E5F2F0-8DDD-4C12-8CEB-66FCF8BA21BA")]
    public enum TxTransferState {
        
        tsIdleModeStart = 0,
        
        tsListenModeStart = 1,
        
        tsSendModeStart = 2,
        
        tsFileSendBegin = 3,
        
        tsFileSendRemoteSkipped = 4,
        
        tsFileSendResumeAt = 5,
        
        tsFileSendDone = 6,
        
        tsSendModeEnd = 7,
        
        tsReceiveModeStart = 8,
        
        tsFileReceiveBegin = 9,
        
        tsFileReceiveBadPacket = 10,
        
        tsFileReceiveDone = 11,
        
        tsReceiveModeEnd = 12,
        
        tsError = 13,
    }
    
    /// <summary>
    /// Codes 0 to 6, one per dialog kind; tdAddRemoveWord is the default.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("24326F3D-CCFE-4251-B4CC-2583CE0301AE")]
    public enum TxTypeOfDlg {
        
        tdAddRemoveWord = 0,
        
        tdAudioProperties = 1,
        
        tdAudioVolume = 2,
        
        tdEngineProperties = 3,
        
        tdMicTraining = 4,
        
        tdRecoProfileProperties = 5,
        
        tdUserTraining = 6,
    }
    
    /// <summary>
    /// Codes 0 to 3. tiOrigin and tiReason share names with the TxOrigin and TxReason enums, but
    /// their values here are only selectors 2 and 3, not bits from those enums.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("BC4DAB71-D09C-4924-97A7-176FC60426B7")]
    public enum TxTypeOfInfo {
        
        tiDisplayInfo = 0,
        
        tiUserInfo = 1,
        
        tiOrigin = 2,
        
        tiReason = 3,
    }
    
    /// <summary>
    /// tvAnyVoice is 0, so a default value places no restriction on voice type.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("220E993B-4044-4A66-B203-EC9B2487C323")]
    public enum TxTypeOfVoice {
        
        tvAnyVoice = 0,
        
        tvHumanVoice = 1,
        
        tvAnsweringMachineVoice = 2,
    }
    
    /// <summary>
    /// Codes 0 to 2; vcVoiceCmdList is the default.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("16D1E3B7-A9C2-4128-A867-F4D509B5C0E7")]
    public enum TxVoiceCmdSource {
        
        vcVoiceCmdList = 0,
        
        vcVoiceCmdXML = 1,
        
        vcVoiceCmdXMLFile = 2,
    }
    
    /// <summary>
    /// wrTimeOut is 0, so a result that was never set reads as a timeout rather than as a delimiter
    /// found or a size limit reached.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("C4F2823F-7FF0-42DB-89B1-DA82710940CD")]
    public enum TxWaitResult {
        
        wrTimeOut = 0,
        
        wrDelimiterFound = 1,
        
        wrMaxSizeReached = 2,
    }
}
