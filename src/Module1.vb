''' <summary>
''' Binds the functions of one native driver library to Visual Basic through Declare statements, and
''' supplies enumerations whose values match integer codes that several of those functions take.
''' Open_Device writes a device id through its ByRef argument, hardware calls take that id as their
''' first argument, and Close_Device receives it again by reference. The caller-ID and SMS
''' message-building calls carry no device id, so whatever they set stays inside the library until a
''' call that does take one, such as CID_LoadFSKData, CID_Send or SMS_Send, is made. Results come
''' back through ByRef arguments or through string buffers that the library writes into.
''' </summary>
Module Module1
    ''' <summary>
    ''' Message type codes for caller-ID data. Both SDMF values lie below &amp;H80 and all four MDMF
    ''' values are &amp;H80 or above, so among these members the top bit of the code separates the
    ''' two formats.
    ''' </summary>
    Public Enum e_CID_MType As Integer
        'C.I.D.-SDMF Message Types
        CID_MType_SDMF_CND = &H4 'Calling Number/Name
        ''' <summary>
        ''' The SDMF calls declared further down take no message type argument. Only
        ''' CID_MDMF_Set_MessageType accepts one, so these SDMF members are not passed to any call
        ''' shown here.
        ''' </summary>
        CID_MType_SDMF_VMWI = &H6 'Voice Mail Msg. Waiting Indicator

        'C.I.D.-MDMF Message Types
        CID_MType_MDMF_CS = &H80  'Call Setup
        CID_MType_MDMF_MWI = &H82  'Message Waiting Indicator
        CID_MType_MDMF_AC = &H86  'Advice of Charge
        ''' <summary>
        ''' &amp;H89 is the largest code in the enum, so every member fits in one byte even though
        ''' the base type is Integer.
        ''' </summary>
        CID_MType_MDMF_SMS = &H89  'Short Message Service
    End Enum

    ''' <summary>
    ''' Parameter type codes for MDMF messages, running from &amp;H1 to &amp;HE0 with gaps: there is
    ''' nothing at &amp;H5, &amp;H6 or &amp;H9, for example. A loop over a numeric range will
    ''' therefore pass through codes that are not members. The base type defaults to Integer, which
    ''' is the type of the ParamType argument of CID_MDMF_Add_Parameter.
    ''' </summary>
    Public Enum e_MDMF_Param
        MDMF_DateTime = &H1
        MDMF_CallingNumber = &H2
        MDMF_CalledLine = &H3
        MDMF_NumberAbsence = &H4
        MDMF_CallingName = &H7
        MDMF_NameAbsence = &H8
        MDMF_VisualIndicator = &HB
        MDMF_MessageIdent = &HD
        MDMF_LastMsgCLI = &HE
        MDMF_CompDateTime = &HF
        MDMF_CompCallingLine = &H10
        MDMF_CallType = &H11
        MDMF_FirstCalledLine = &H12
        MDMF_NumberMessages = &H13
        MDMF_TypeOfForward = &H15
        MDMF_TypeOfUser = &H16
        MDMF_RedirectingNumber = &H1A
        MDMF_Charge = &H20
        MDMF_AdditionalCharge = &H21
        MDMF_CallDuration = &H23
        MDMF_ProviderIdent = &H30
        MDMF_CarrierIdent = &H31
        MDMF_TerminalFunc = &H40
        MDMF_DisplayInfo = &H50
        MDMF_ServiceInfo = &H55
        ''' <summary>
        ''' &amp;HE0 stands far above the rest of the members, which stop at &amp;H55. It is still
        ''' below &amp;H100, so it fits in a single byte.
        ''' </summary>
        MDMF_ExtNetwork = &HE0    'Vendor Specific Information
    End Enum

    ''' <summary>
    ''' The values run from 0 to 9 with no gaps. The enum is Integer, and CID_Send takes its
    ''' SignalType as Integer, so the value passes unchanged.
    ''' </summary>
    Public Enum e_SigType As Integer

        'Maps to AiCompact "Caller ID Outgoing Signal Sequences"

        CID_Sig_LoadDataOnly = &H0
        ''' <summary>
        ''' The DTAS, RPAS, OSI, Ring, Rev and ACK parts of these member names also appear in
        ''' CID_Set_DTAS, CID_Set_RPAS, CID_Set_OSI_Duration, CID_Set_Ring,
        ''' CID_Set_TimingToLineReverse and CID_Set_ACKDetector. Those are the settings to look at
        ''' when choosing one of these values for CID_Send.
        ''' </summary>
        CID_Sig_SendData = &H1
        CID_Sig_Ring_Data = &H2
        CID_Sig_OSI_Data = &H3
        CID_Sig_DTAS_Data = &H4
        CID_Sig_Rev_Data = &H5
        CID_Sig_Rev_DTAS_Data = &H6
        CID_Sig_RPAS_Data = &H7
        CID_Sig_DTAS_ACK_Data = &H8
        ''' <summary>
        ''' Value 9 is the last member. An Integer above 9 handed to CID_Send's SignalType matches
        ''' no member of this enum.
        ''' </summary>
        CID_Sig_Rev_OffHk_Data = &H9

    End Enum

    ''' <summary>
    ''' These three values are meant for CID_Set_MessageParity, which takes an Integer. Values outside 0
    ''' to 2 are not members.
    ''' </summary>
    Public Enum e_MsgParity As Integer
        ''' <summary>
        ''' Members start at 0, so an Integer left at its default value of zero equals
        ''' CID_Parity_None.
        ''' </summary>
        CID_Parity_None = 0
        CID_Parity_Even = 1
        CID_Parity_Odd = 2
    End Enum

    'Program Control
    Private Enum e_ScriptAction
        ''' <summary>
        ''' Codes run from 0 to 3 and are meant for Control_Script's Integer Action. Note that
        ''' progctrl_halt is 1 while progstat_halt below is 2, so an action value cannot be compared
        ''' directly with a status value of the same name.
        ''' </summary>
        progctrl_stop = 0
        progctrl_halt = 1
        progctrl_resume = 2
        progctrl_single = 3
    End Enum

    'Program status
    Private Enum e_ScriptStatus
        ''' <summary>
        ''' Status codes run from 0 to 4. Get_ScriptStatus and Get_GlobalProgramStatus both return a
        ''' status through a ByRef Integer that can be compared with these members. progstat_int at
        ''' 4 has no counterpart among the action codes.
        ''' </summary>
        progstat_stop = 0
        progstat_run = 1
        progstat_halt = 2
        progstat_single = 3
        ''' <summary>
        ''' progstat_int is the only status without a matching action name, so code that maps each
        ''' status back to an action needs a separate branch for it.
        ''' </summary>
        progstat_int = 4
    End Enum

    'This enumeration indicates the type of variable being queried.
    Private Enum e_VariableType
        ''' <summary>
        ''' This value is passed as the VariableType argument (an Integer) of the script and global
        ''' program variable calls.
        ''' </summary>
        Data_Pool = 0
        ''' <summary>
        ''' The calls that take VariableType also take a separate IsString flag. The pool is
        ''' therefore chosen by this value and the string-or-number choice by that flag,
        ''' independently of each other.
        ''' </summary>
        Global_Pool = 1
        Register = 2
    End Enum

    'Basics
    Public Declare Function Open_Device Lib "Ai7280drv.dll" (ByRef deviceid As Integer, ByVal PortNumber As Integer, ByVal serial As String) As Integer
    ''' <summary>
    ''' Close_Device takes deviceid ByRef, like Open_Device and unlike the hardware calls. This lets
    ''' the library write back to the caller's variable when the device is closed.
    ''' </summary>
    Public Declare Function Close_Device Lib "Ai7280drv.dll" (ByRef deviceid As Integer) As Integer
    ''' <summary>
    ''' Takes no device id. The major and minor parts come back through the two ByRef Integers, and
    ''' the function's return value is kept apart from them.
    ''' </summary>
    Public Declare Function Get_DLLVer Lib "Ai7280drv.dll" (ByRef DLLMajor As Integer, ByRef DLLMinor As Integer) As Integer
    ''' <summary>
    ''' Under Declare, each ByVal String is marshalled as an ANSI buffer, and text the library
    ''' writes into it is copied back into the Visual Basic string. All four text results arrive
    ''' this way, so each string must already hold enough characters for what is written.
    ''' </summary>
    Public Declare Function Get_DeviceVer Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal SoftVersion As String, ByVal HardVersion As String, ByVal serial As String, ByVal UnitID As String) As Integer
    ''' <summary>
    ''' Gives the count of attached devices through NumDevices. The devicenum passed to
    ''' Get_USBSerial is meant to stay within that count.
    ''' </summary>
    Public Declare Function Get_NumUSBDevices Lib "Ai7280drv.dll" (ByRef NumDevices As Integer) As Integer
    ''' <summary>
    ''' The serial text is written into the ByVal String buffer, which makes it the same kind of
    ''' value as the serial argument that Open_Device takes.
    ''' </summary>
    Public Declare Function Get_USBSerial Lib "Ai7280drv.dll" (ByVal devicenum As Integer, ByVal serial As String) As Integer
    ''' <summary>
    ''' Takes no device id, only a code. That code can come from Get_Error on a particular device,
    ''' and the text is written into the Description buffer.
    ''' </summary>
    Public Declare Function Get_ErrorDesc Lib "Ai7280drv.dll" (ByVal ErrorCode As Integer, ByVal Description As String) As Integer
    ''' <summary>
    ''' The time is a Single here, but Wait_For_HookState and the other Wait_For_ calls take their
    ''' limits as whole numbers.
    ''' </summary>
    Public Declare Function Set_Timer Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Time As Single) As Integer
    ''' <summary>
    ''' Reads the timer back as a Single, the same type that Set_Timer writes.
    ''' </summary>
    Public Declare Function Get_Timer Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef Time As Single) As Integer
    ''' <summary>
    ''' Takes no device id, so the pause it makes is not tied to any one opened device.
    ''' </summary>
    Public Declare Function Waitms Lib "Ai7280drv.dll" (ByVal Msec As Integer) As Integer
    ''' <summary>
    ''' Writes the device's error code through ByRef. That code is the input Get_ErrorDesc needs to
    ''' produce text.
    ''' </summary>
    Public Declare Function Get_Error Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef ErrorCode As Integer) As Integer

    'Telephone Interface
    Public Declare Function Set_TelIntFeed Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Voltage As Single, ByVal Current As Single, ByVal IsVoltFeedMode As Integer) As Integer
    Public Declare Function Set_TelIntImped Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal impedance As Integer, ByVal Balance As Integer) As Integer
    ''' <summary>
    ''' IsReversed is an Integer flag rather than a Boolean, as are the other on/off arguments of
    ''' the telephone interface calls.
    ''' </summary>
    Public Declare Function Set_TelIntPolarity Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal IsReversed As Integer) As Integer
    Public Declare Function Set_TelIntDisconnect Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Disconnect As Integer) As Integer
    ''' <summary>
    ''' measpoint, measrange and dcspeed are plain Integer codes. No enumeration in this module
    ''' defines their values.
    ''' </summary>
    Public Declare Function Set_TelIntMeasPoint Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal measpoint As Integer, ByVal measrange As Integer, ByVal dcspeed As Integer) As Integer
    ''' <summary>
    ''' Both results come back through ByRef Integer variables. The function's own return value is
    ''' separate from the hook state.
    ''' </summary>
    Public Declare Function Get_TelIntHookStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef OffHook As Integer, ByRef IsUnbalanced As Integer) As Integer
    ''' <summary>
    ''' Wait is an Integer flag, and DestVoltage and RampRate are Singles like the feed values given
    ''' to Set_TelIntFeed.
    ''' </summary>
    Public Declare Function Ramp_TelIntVoltage Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal DestVoltage As Single, ByVal RampRate As Single, ByVal Wait As Integer) As Integer
    Public Declare Function Set_TelIntHookThreshold Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal hookthresh As Single) As Integer
    ''' <summary>
    ''' Both times come back ByRef in one call. Set_OnHookTime and Set_OffHookTime write the same
    ''' two quantities one at a time.
    ''' </summary>
    Public Declare Function Get_TimeStamps Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef onhooktime As Single, ByRef offhooktime As Single) As Integer
    Public Declare Function Set_OnHookTime Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal onhooktime As Single) As Integer
    Public Declare Function Set_OffHookTime Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal offhooktime As Single) As Integer
    ''' <summary>
    ''' The line voltage, loop current and unbalance current readers each return one Single through
    ''' ByRef.
    ''' </summary>
    Public Declare Function Get_TelIntLineVoltage Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef Voltage As Single) As Integer
    Public Declare Function Get_TelIntLoopCurrent Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef Current As Single) As Integer
    Public Declare Function Get_TelIntUnbalCurrent Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef UnbalCurrent As Single) As Integer
    ''' <summary>
    ''' IsChanged is written through ByRef. MaxTime is an Integer, unlike the Single times used by the
    ''' generators.
    ''' </summary>
    Public Declare Function Wait_For_HookState Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal MaxTime As Integer, ByVal ExpectedHookState As Integer, ByRef IsChanged As Integer) As Integer

    'Metering and Extended Audio Functions
    Public Declare Function Set_MeterSource Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal source As Long) As Long
    ''' <summary>
    ''' Set_AnalyzerSource and Set_BNCOutSource take the same single source argument as
    ''' Set_MeterSource. None of the three has its codes defined by an enumeration here.
    ''' </summary>
    Public Declare Function Set_AnalyzerSource Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal source As Long) As Long
    Public Declare Function Set_BNCOutSource Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal source As Long) As Long
    Public Declare Function Set_TelIntGenGain Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal GenGain As Single) As Long
    Public Declare Function Set_BNCInGain Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal BNCInGain As Single) As Long
    ''' <summary>
    ''' Level and frequency both come back ByRef from the same call. Set_MeterSpeed is the matching
    ''' setting, passed as a plain code.
    ''' </summary>
    Public Declare Function Get_MeterReading Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByRef level As Single, ByRef freq As Single) As Long
    Public Declare Function Set_MeterSpeed Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal Speed As Long) As Long
    Public Declare Function Get_THDReading Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByRef THD As Single) As Long
    ''' <summary>
    ''' One FilterType code comes with a lower and an upper frequency. Set_NotchFilter likewise
    ''' takes a count alongside two frequencies.
    ''' </summary>
    Public Declare Function Set_Filter Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal FilterType As Long, ByVal lfreq As Single, ByVal hfreq As Single) As Long
    Public Declare Function Set_NotchFilter Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal NumNotch As Long, ByVal Freq1 As Single, ByVal Freq2 As Single) As Long
    ''' <summary>
    ''' Echo taps are addressed by TapIndex. Get_Echo takes the same index and reads back the Delay
    ''' and Gain that were set for it.
    ''' </summary>
    Public Declare Function Set_Echo Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal TapIndex As Long, ByVal Delay As Single, ByVal Gain As Single) As Long
    Public Declare Function Get_Echo Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal TapIndex As Long, ByRef Delay As Single, ByRef Gain As Single) As Long
    ''' <summary>
    ''' Set_EchoRingDisable and Get_EchoRingDisable form a set/read pair over one Value, with the
    ''' read returned through ByRef.
    ''' </summary>
    Public Declare Function Set_EchoRingDisable Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal Value As Long) As Long
    Public Declare Function Get_EchoRingDisable Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByRef Value As Long) As Long
    ''' <summary>
    ''' Clear_FSKDropOut takes only the device. Set_FSKDropout then fills entries by Index, and
    ''' Get_FSKDropout reads an entry back by the same Index.
    ''' </summary>
    Public Declare Function Clear_FSKDropOut Lib "Ai7280drv.dll" (ByVal deviceid As Long) As Long
    Public Declare Function Set_FSKDropout Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal Index As Long, ByVal BitIndex As Long, ByVal Gain As Single) As Long
    Public Declare Function Get_FSKDropout Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal Index As Long, ByRef BitIndex As Long, ByRef Gain As Single) As Long

    'Meter Pulse Generator
    Public Declare Function Set_MeterPulse Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal freq As Single, ByVal level As Single, ByVal Duration As Single, ByVal Repeat As Single) As Long
    ''' <summary>
    ''' Reads back the four values that Set_MeterPulse writes. All of them are Single, including
    ''' Repeat.
    ''' </summary>
    Public Declare Function Get_MeterPulse Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByRef freq As Single, ByRef level As Single, ByRef Duration As Single, ByRef Repeat As Single) As Long
    Public Declare Function Start_MeterPulse Lib "Ai7280drv.dll" (ByVal deviceid As Long) As Long
    ''' <summary>
    ''' The counted start differs from Start_MeterPulse only by its Count argument.
    ''' Get_MeterPulseCount reports a count through ByRef, and Stop_MeterPulse ends either kind of
    ''' start.
    ''' </summary>
    Public Declare Function Start_MeterPulseWithCount Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal Count As Long) As Long
    Public Declare Function Get_MeterPulseCount Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByRef Count As Long) As Long
    Public Declare Function Stop_MeterPulse Lib "Ai7280drv.dll" (ByVal deviceid As Long) As Long

    'Digital inputs and outputs.
    Public Declare Function Set_DoutA Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal Value As Long) As Long
    ''' <summary>
    ''' There are three separate outputs, A, B and C, each set by its own call. Get_Din reads both
    ''' inputs, A and B, together in one call.
    ''' </summary>
    Public Declare Function Set_DoutB Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal Value As Long) As Long
    Public Declare Function Set_DoutC Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal Value As Long) As Long
    Public Declare Function Get_Din Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByRef DinA As Long, ByRef DinB As Long) As Long

    'Noise Generator
    Public Declare Function Set_Noise Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal NoiseLevel As Single) As Long
    ''' <summary>
    ''' Start_Noise and Stop_Noise take only the device, so the level must already have been given
    ''' through Set_Noise.
    ''' </summary>
    Public Declare Function Start_Noise Lib "Ai7280drv.dll" (ByVal deviceid As Long) As Long
    Public Declare Function Stop_Noise Lib "Ai7280drv.dll" (ByVal deviceid As Long) As Long

    'Ring Generator
    Public Declare Function Set_Ring Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal level As Single, ByVal freq As Single, ByVal DC As Single) As Long
    Public Declare Function Get_RingStatus Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByRef level As Single, ByRef freq As Single, ByRef enabled As Long) As Long
    ''' <summary>
    ''' Set_RingPattern holds a single on/off pair plus a cycle count. Set_RingCadence holds up to
    ''' three pairs, chosen by Pulses, plus its own Cycles.
    ''' </summary>
    Public Declare Function Set_RingPattern Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal ontime As Single, ByVal offtime As Single, ByVal Cycles As Long) As Long
    Public Declare Function Set_RingCadence Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal Pulses As Long, ByVal OnTime1 As Single, ByVal OffTime1 As Single, ByVal OnTime2 As Single, ByVal OffTime2 As Single, ByVal OnTime3 As Single, ByVal OffTime3 As Single, ByVal Cycles As Long) As Long
    Public Declare Function Set_RingShape Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal shape As Long) As Long
    ''' <summary>
    ''' The UsePattern flag passes alongside Duration, StartPhase and a Wait flag. Get_RingStatus
    ''' reports level, frequency and an enabled value through ByRef.
    ''' </summary>
    Public Declare Function Start_Ring Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal UsePattern As Long, ByVal Duration As Single, ByVal StartPhase As Single, ByVal Wait As Long) As Long
    Public Declare Function Stop_Ring Lib "Ai7280drv.dll" (ByVal deviceid As Long) As Long

    'Tone Generator
    Public Declare Function Set_Tone Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal ToneMask As Long, ByVal level As Single, ByVal freq As Single, ByVal StartPhase As Single) As Long
    ''' <summary>
    ''' Set_TonePattern takes no ToneMask, unlike the other tone calls, so one pattern setting
    ''' serves whatever mask Start_Tone later uses.
    ''' </summary>
    Public Declare Function Set_TonePattern Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal ontime As Single, ByVal offtime As Single, ByVal Cycles As Long) As Long
    Public Declare Function Set_ToneShape Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal ToneMask As Long, ByVal shape As Long) As Long
    Public Declare Function Start_Tone Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal ToneMask As Long, ByVal UsePattern As Long, ByVal Duration As Single, ByVal Wait As Long) As Long
    Public Declare Function Stop_Tone Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal ToneMask As Long) As Long
    Public Declare Function Get_ToneStatus Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal ToneMask As Long, ByRef level As Single, ByRef freq As Single, ByRef enabled As Long) As Long

    'FSK Generator
    Public Declare Function Set_FSKGen Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal MarkLevel As Single, ByVal SpaceLevel As Single, ByVal MarkFreq As Single, ByVal SpaceFreq As Single, ByVal MarkTime As Single, ByVal SpaceTime As Single) As Long
    Public Declare Function Clear_FSKGen Lib "Ai7280drv.dll" (ByVal deviceid As Long) As Long
    Public Declare Function Add_FSKMarkBits Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal NumBits As Long) As Long
    Public Declare Function Add_FSKSpaceBits Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal NumBits As Long) As Long
    Public Declare Function Add_FSKAltBits Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal NumBits As Long) As Long
    Public Declare Function Add_FSKByte Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal ByteValue As Long) As Long
    ''' <summary>
    ''' Words is one ByRef Long, so only the address of one value crosses the call. The number of
    ''' bits travels separately in NumBits.
    ''' </summary>
    Public Declare Function Put_FSKBinaryData Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal NumBits As Long, ByRef Words As Long) As Long
    Public Declare Function Add_FSKString Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal StringValue As String) As Long
    Public Declare Function Add_FSKHexString Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal HexStringValue As String) As Long
    ''' <summary>
    ''' Add_FSKXSum takes only the device. Set_FSKXSum and Get_FSKXSum let the checksum value be
    ''' written or read directly.
    ''' </summary>
    Public Declare Function Add_FSKXSum Lib "Ai7280drv.dll" (ByVal deviceid As Long) As Long
    ''' <summary>
    ''' Parity, stop bits, checksum type and a checksum enable flag are set together as plain Long
    ''' codes.
    ''' </summary>
    Public Declare Function Set_FSKFormat Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal FSKParity As Long, ByVal StopBits As Long, ByVal XSumType As Long, ByVal XSumEnable As Long) As Long
    Public Declare Function Set_FSKXSum Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal XSumValue As Long) As Long
    Public Declare Function Get_FSKXSum Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByRef XSumValue As Long) As Long
    ''' <summary>
    ''' BitIndex is an input here, and Get_FSKGenStatus returns a BitIndex together with IsActive.
    ''' Start_FSKGenAtTime adds only a StartTime to the same argument list.
    ''' </summary>
    Public Declare Function Start_FSKGen Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal FSKMode As Long, ByVal BitIndex As Long, ByVal StartPhase As Single, ByVal Wait As Long) As Long
    Public Declare Function Start_FSKGenAtTime Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal FSKMode As Long, ByVal BitIndex As Long, ByVal StartPhase As Single, ByVal StartTime As Single, ByVal Wait As Long) As Long
    Public Declare Function Set_FSKGenWaveShape Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal shape As Long) As Long
    Public Declare Function Stop_FSKGen Lib "Ai7280drv.dll" (ByVal deviceid As Long) As Long
    Public Declare Function Get_FSKGenStatus Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByRef IsActive As Long, ByRef BitIndex As Long) As Long

    'AMMod
    Public Declare Function Set_AMMod Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal CarrierLevel As Single, ByVal CarrierFreq As Single, ByVal CarrierShape As Long, ByVal ModFreq As Single, ByVal ModShape As Long, ByVal Depth As Single) As Long
    Public Declare Function Start_AMMod Lib "Ai7280drv.dll" (ByVal deviceid As Long) As Long
    Public Declare Function Stop_AMMod Lib "Ai7280drv.dll" (ByVal deviceid As Long) As Long
    Public Declare Function Get_AMModStatus Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByRef IsActive As Long) As Long

    'FSK Decoder
    Public Declare Function Clear_FSKDecoder Lib "Ai7280drv.dll" (ByVal deviceid As Long) As Long
    Public Declare Function Set_FSKDecThreshold Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal Threshold As Single) As Long
    Public Declare Function Get_FSKDecMarkTime Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByRef MarkTime As Single) As Long
    Public Declare Function Get_FSKDecNumBytes Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByRef NumBytes As Long) As Long
    ''' <summary>
    ''' Each byte comes with a ByteStatus, both returned ByRef, so the status is read per byte and
    ''' not once for the whole message.
    ''' </summary>
    Public Declare Function Get_FSKDecByte Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal Index As Long, ByRef ByteVal As Long, ByRef ByteStatus As Long) As Long
    Public Declare Function Start_FSKDecoder Lib "Ai7280drv.dll" (ByVal deviceid As Long) As Long
    Public Declare Function Stop_FSKDecoder Lib "Ai7280drv.dll" (ByVal deviceid As Long) As Long

    'DTMF and Multi-Frequency Generators
    Public Declare Function Set_DTMF Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal LoLevel As Single, ByVal HiLevel As Single, ByVal FreqAdjust As Single, ByVal ontime As Single, ByVal offtime As Single) As Integer
    ''' <summary>
    ''' The digits travel as one ANSI string in Symb, and Wait is an Integer flag.
    ''' </summary>
    Public Declare Function Send_DTMF Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Symb As String, ByVal Wait As Integer) As Integer
    Public Declare Function Stop_DTMF Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
    Public Declare Function Get_DTMFStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef DTMFStatus As Integer) As Integer
    ''' <summary>
    ''' Set_MFSymbol gives one symbol its two levels, two frequencies and an on time. Set_MFOffTime
    ''' sets a single off time separately, and Send_MF then sends a string of symbols.
    ''' </summary>
    Public Declare Function Set_MFSymbol Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Symb As String, ByVal Level1 As Single, ByVal Level2 As Single, ByVal Freq1 As Single, ByVal Freq2 As Single, ByVal ontime As Single) As Integer
    Public Declare Function Set_MFOffTime Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal offtime As Single) As Integer
    Public Declare Function Stop_MF Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
    Public Declare Function Send_MF Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Symb As String, ByVal Wait As Integer) As Integer
    Public Declare Function Get_MFStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef MFStatus As Integer) As Integer

    'DTMF Detector
    Public Declare Function Set_DTMFDet Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal FreqToll As Single, ByVal MinLevel As Single) As Long
    ''' <summary>
    ''' Returns both frequency/level pairs and the digit code through ByRef from one call.
    ''' </summary>
    Public Declare Function Get_DTMFDet Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByRef LoFreq As Single, ByRef LoLevel As Single, ByRef HiFreq As Single, ByRef HiLevel As Single, ByRef Digit As Long) As Long
    Public Declare Function Start_DTMFDet Lib "Ai7280drv.dll" (ByVal deviceid As Long) As Long
    Public Declare Function Stop_DTMFDet Lib "Ai7280drv.dll" (ByVal deviceid As Long) As Long
    ''' <summary>
    ''' The digit count bounds the Index given to Get_DTMFDetDigit. Delete_DTMFDetDigits takes a
    ''' NumDigits argument for how many digits to remove.
    ''' </summary>
    Public Declare Function Get_DTMFDetNumDigits Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByRef NumDigits As Long) As Long
    ''' <summary>
    ''' MaxTime is a whole number, as in the other Wait_For_ calls, and the digit comes back in
    ''' DigitCode.
    ''' </summary>
    Public Declare Function Wait_For_DTMF Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal MaxTime As Long, ByRef DigitCode As Long) As Long
    ''' <summary>
    ''' Besides the two frequency/level pairs, each stored digit also reports a start and stop time,
    ''' all returned through ByRef.
    ''' </summary>
    Public Declare Function Get_DTMFDetDigit Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal Index As Long, ByRef LoFreq As Single, ByRef LoLevel As Single, ByRef HiFreq As Single, ByRef HiLevel As Single, ByRef StartTime As Single, ByRef StopTime As Single, ByRef Digit As Long) As Long
    Public Declare Function Delete_DTMFDetDigits Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal NumDigits As Long) As Long

    'AC and DC Capture Commands.
    Public Declare Function Start_ACCap Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal mode As Long, ByVal StartIndex As Long, ByVal NumSamples As Long) As Long
    ''' <summary>
    ''' AC and DC capture each have their own status and index readers, which report SamplesLeft or
    ''' a current Index through ByRef.
    ''' </summary>
    Public Declare Function Get_ACCapStatus Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByRef SamplesLeft As Long) As Long
    Public Declare Function Get_DCCapStatus Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByRef SamplesLeft As Long) As Long
    Public Declare Function Stop_ACCap Lib "Ai7280drv.dll" (ByVal deviceid As Long) As Long
    Public Declare Function Start_DCCap Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal StartIndex As Long, ByVal NumSamples As Long) As Long
    Public Declare Function Stop_DCCap Lib "Ai7280drv.dll" (ByVal deviceid As Long) As Long
    Public Declare Function Get_ACCapIndex Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByRef Index As Long) As Long
    Public Declare Function Get_DCCapIndex Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByRef Index As Long) As Long
    ''' <summary>
    ''' Samples is one ByRef Single, so only one value's address crosses the call. The count travels
    ''' in NumSamples, and the buffer the caller passes must have room for that many values.
    ''' </summary>
    Public Declare Function Get_ACCapSamples Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal StartIndex As Long, ByVal NumSamples As Long, ByRef Samples As Single) As Long
    ''' <summary>
    ''' Play_ACCap uses the same StartIndex and NumSamples pair as the capture calls.
    ''' Get_PlaybackStatus and Stop_Playback follow it the way the capture status and stop calls
    ''' follow a capture.
    ''' </summary>
    Public Declare Function Play_ACCap Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal StartIndex As Long, ByVal NumSamples As Long) As Long
    Public Declare Function Get_PlaybackStatus Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByRef SamplesLeft As Long) As Long
    Public Declare Function Stop_Playback Lib "Ai7280drv.dll" (ByVal deviceid As Long) As Long
    ''' <summary>
    ''' Put_ACCapSamples is the write counterpart of Get_ACCapSamples and has the same argument
    ''' shape.
    ''' </summary>
    Public Declare Function Put_ACCapSamples Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal StartIndex As Long, ByVal NumSamples As Long, ByRef Samples As Single) As Long
    ''' <summary>
    ''' Voltage and Current are each one ByRef Single, so two separate buffers, each sized for
    ''' NumSamples, are needed.
    ''' </summary>
    Public Declare Function Get_DCCapSamples Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal StartIndex As Long, ByVal NumSamples As Long, ByRef Voltage As Single, ByRef Current As Single) As Long
    ''' <summary>
    ''' Like the capture transfers, the samples pass as one ByRef Single with the count in
    ''' NumSamples.
    ''' </summary>
    Public Declare Function Load_UserWaveShape Lib "Ai7280drv.dll" (ByVal deviceid As Long, ByVal NumSamples As Long, ByRef Samples As Single) As Long

    'Development and Text Script Commands.
    Public Declare Function Send_TextCommand Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Command As String, ByVal ExpectResponse As Integer, ByVal Response As String) As Integer
    ''' <summary>
    ''' Neither call takes a device id. Both return their value through one ByRef Integer.
    ''' </summary>
    Public Declare Function Get_ScriptMemAvail Lib "Ai7280drv.dll" (ByRef TotalBytes As Integer) As Integer
    Public Declare Function Get_FirstAvailGlobalReg Lib "Ai7280drv.dll" (ByRef FirstLocation As Integer) As Integer
    ''' <summary>
    ''' The script is passed as text. Control_Script and Get_ScriptStatus then act on it through
    ''' plain Integer codes such as those in the private script enumerations.
    ''' </summary>
    Public Declare Function Run_UserScript Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal UserScript As String) As Integer
    Public Declare Function Control_Script Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Action As Integer) As Integer
    Public Declare Function Get_ScriptStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef ScriptStatus As Integer) As Integer
    ''' <summary>
    ''' Value is a ByVal String buffer that is read from when putting and written into when getting.
    ''' IsString selects text or number, and VariableType selects the pool.
    ''' </summary>
    Public Declare Function Get_ScriptVariable Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal VarNum As Integer, ByVal VariableType As Integer, ByVal IsString As Integer, ByVal Value As String) As Integer
    Public Declare Function Put_ScriptVariable Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal VarNum As Integer, ByVal VariableType As Integer, ByVal IsString As Integer, ByVal Value As String) As Integer
    ''' <summary>
    ''' VTP is passed as a plain Integer, and the global program calls below take the same VTP
    ''' argument.
    ''' </summary>
    Public Declare Function Run_GlobalProgram Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal VTP As Integer, ByVal UserScript As String) As Integer
    ''' <summary>
    ''' Runs a stored program chosen by number, whereas Run_GlobalProgram passes the program text
    ''' itself.
    ''' </summary>
    Public Declare Function Run_GlobalFlashProgram Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal VTP As Integer, ByVal ProgramNum As Integer) As Integer
    ''' <summary>
    ''' Halt_GlobalProgram takes no VTP, unlike the other global program calls.
    ''' </summary>
    Public Declare Function Halt_GlobalProgram Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
    Public Declare Function Get_GlobalProgramStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal VTP As Integer, ByRef ScriptStatus As Integer) As Integer
    Public Declare Function Get_GlobalProgramVariable Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal VTP As Integer, ByVal VarNum As Integer, ByVal VariableType As Integer, ByVal IsString As Integer, ByVal Value As String) As Integer
    Public Declare Function Put_GlobalProgramVariable Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal VTP As Integer, ByVal VarNum As Integer, ByVal VariableType As Integer, ByVal IsString As Integer, ByVal Value As String) As Integer

    'Short Message Service Functions
    Public Declare Function SMS_Reset_Timer Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
    ''' <summary>
    ''' The SMS setup calls up to SMS_Set_TXDLLXSum take no device id. Their settings therefore wait
    ''' in the library until SMS_Send, which takes one.
    ''' </summary>
    Public Declare Function SMS_Set_FSK Lib "Ai7280drv.dll" (ByVal MarkLevel As Single, ByVal MarkFreq As Single, ByVal SpaceLevel As Single, ByVal SpaceFreq As Single, ByVal FSKBaud As Single) As Integer
    Public Declare Function SMS_Set_TXMessageFormat Lib "Ai7280drv.dll" (ByVal CSBits As Integer, ByVal MarkBits As Integer, ByVal MarkOutBits As Integer, ByVal StopBits As Integer) As Integer
    Public Declare Function SMS_Set_RXProtocol Lib "Ai7280drv.dll" (ByVal Protocol As Integer) As Integer
    ''' <summary>
    ''' TLData is one ByRef Byte, so the address of one byte crosses the call and NumTLBytes gives
    ''' the length.
    ''' </summary>
    Public Declare Function SMS_Set_TXMessage Lib "Ai7280drv.dll" (ByVal DLLMsgType As Integer, ByRef TLData As Byte, ByVal NumTLBytes As Integer) As Integer
    ''' <summary>
    ''' After a message is set, the byte count bounds the Index used by SMS_Get_TXMessageByte and
    ''' SMS_Set_TXMessageByte. These allow single bytes to be changed before sending.
    ''' </summary>
    Public Declare Function SMS_Get_NumTXMessageBytes Lib "Ai7280drv.dll" (ByRef NumBytes As Integer) As Integer
    Public Declare Function SMS_Get_TXMessageByte Lib "Ai7280drv.dll" (ByVal Index As Integer, ByRef ByteValue As Integer) As Integer
    Public Declare Function SMS_Set_TXMessageByte Lib "Ai7280drv.dll" (ByVal Index As Integer, ByVal Value As Integer) As Integer
    Public Declare Function SMS_Get_TXDLLXSum Lib "Ai7280drv.dll" (ByRef XSum As Integer) As Integer
    ''' <summary>
    ''' SMS_Set_TXDLLXSum writes the checksum value directly, and SMS_Get_TXDLLXSum reads it.
    ''' </summary>
    Public Declare Function SMS_Set_TXDLLXSum Lib "Ai7280drv.dll" (ByVal XSum As Integer) As Integer
    ''' <summary>
    ''' RelativeTimeDelay is a Single, and Wait is an Integer flag.
    ''' </summary>
    Public Declare Function SMS_Send Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal RelativeTimeDelay As Single, ByVal Wait As Integer) As Integer
    Public Declare Function SMS_Set_MinFSKLevel Lib "Ai7280drv.dll" (ByVal MinFSKLevel As Single) As Integer
    ''' <summary>
    ''' Polls the state of a receive through three ByRef Integers. SMS_Receive returns the same
    ''' MsgReceived and TimedOut values and also takes the timeout and a Wait flag.
    ''' </summary>
    Public Declare Function SMS_Get_RXStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef IsActive As Integer, ByRef MsgReceived As Integer, ByRef TimedOut As Integer) As Integer
    Public Declare Function SMS_Receive Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal RXTimeout As Single, ByVal Wait As Integer, ByRef MsgReceived As Integer, ByRef TimedOut As Integer) As Integer
    Public Declare Function SMS_Stop_Receive Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
    ''' <summary>
    ''' Returns detection, byte counts, level and timing after a receive. NumTLDataBytes indicates
    ''' how large a buffer to pass to SMS_Get_RXData.
    ''' </summary>
    Public Declare Function SMS_Get_RXMessageInfo Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef CSDetected As Integer, ByRef TotalBytes As Integer, ByRef NumTLDataBytes As Integer, ByRef FSKLevel As Single, ByRef StartTime As Single, ByRef StopTime As Single) As Integer
    ''' <summary>
    ''' BytesCopied is Optional ByRef. When it is left out, Visual Basic passes a temporary holding
    ''' 0 and the copied count is lost. TLBytes is one ByRef Byte, limited by BytesToCopy.
    ''' </summary>
    Public Declare Function SMS_Get_RXData Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef DLLMsgType As Integer, ByRef DLLMsgLength As Integer, ByRef DLLXSum As Integer, ByRef XSumOK As Integer, ByRef NumFrameErrs As Integer, ByRef TLBytes As Byte, ByVal BytesToCopy As Integer, Optional ByRef BytesCopied As Integer = 0) As Integer
    Public Declare Function SMS_Get_RXAllBytes Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef ByteValues As Byte, ByVal NumBytesToCopy As Integer, ByRef BytesCopied As Integer) As Integer
    ''' <summary>
    ''' SMS_Get_RXAllBytes and SMS_Get_RXByteStatus have the same shape, so each needs its own byte
    ''' buffer of NumBytesToCopy, and each reports BytesCopied separately.
    ''' </summary>
    Public Declare Function SMS_Get_RXByteStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef ByteStats As Byte, ByVal NumBytesToCopy As Integer, ByRef BytesCopied As Integer) As Integer

'************************************************************************************************************************
'*											C.I.D. Specific Functions											   		*
'************************************************************************************************************************

    Public Declare Function CID_Set_FSK Lib "Ai7280drv.dll" (ByVal MarkLevel As Single, ByVal MarkFreq As Single, ByVal SpaceLevel As Single, ByVal SpaceFreq As Single, ByVal FSKBaud As Single) As Integer
    ''' <summary>
    ''' CID_Set_DTAS takes two frequencies and two levels with one on time, much like a DTMF pair.
    ''' CID_Set_RPAS adds a DC offset, a wave shape code and a start phase.
    ''' </summary>
    Public Declare Function CID_Set_DTAS Lib "Ai7280drv.dll" (ByVal Freq1 As Single, ByVal Freq2 As Single, ByVal Level1 As Single, ByVal Level2 As Single, ByVal ontime As Single) As Integer
    Public Declare Function CID_Set_RPAS Lib "Ai7280drv.dll" (ByVal freq As Single, ByVal level As Single, ByVal DC As Single, ByVal ontime As Single, ByVal WaveShape As Integer, ByVal StartPhase As Single) As Integer
    Public Declare Function CID_Set_Ring Lib "Ai7280drv.dll" (ByVal freq As Single, ByVal level As Single, ByVal DC As Single, ByVal WaveShape As Integer, ByVal StartPhase As Single) As Integer
    ''' <summary>
    ''' CID_Set_RingCadence has no cycle count, unlike Set_RingCadence above. The number of rings is
    ''' given separately through CID_Set_NumRings.
    ''' </summary>
    Public Declare Function CID_Set_RingCadence Lib "Ai7280drv.dll" (ByVal NumPulses As Integer, ByVal OnTime1 As Single, ByVal OffTime1 As Single, ByVal OnTime2 As Single, ByVal OffTime2 As Single, ByVal OnTime3 As Single, ByVal OffTime3 As Single) As Integer
    ''' <summary>
    ''' NumRings is an Integer count. The ring and cadence levels and times above are Single.
    ''' </summary>
    Public Declare Function CID_Set_NumRings Lib "Ai7280drv.dll" (ByVal NumRings As Integer) As Integer
    Public Declare Function CID_Set_DTMF Lib "Ai7280drv.dll" (ByVal RowLevel As Single, ByVal ColumnLevel As Single, ByVal ontime As Single, ByVal offtime As Single, ByVal FreqOffSet As Single) As Integer
    ''' <summary>
    ''' Takes the same four Integer fields as SMS_Set_TXMessageFormat, but sets them for caller-ID
    ''' messages.
    ''' </summary>
    Public Declare Function CID_Set_MessageFormat Lib "Ai7280drv.dll" (ByVal CSBits As Integer, ByVal MarkBits As Integer, ByVal MarkOutBits As Integer, ByVal StopBits As Integer) As Integer
    ''' <summary>
    ''' An e_MsgParity member converts to this Integer argument without a cast.
    ''' </summary>
    Public Declare Function CID_Set_MessageParity Lib "Ai7280drv.dll" (ByVal MsgParity As Integer) As Integer
    ''' <summary>
    ''' The timing values are Singles named ms. They are not the whole-number MaxTime values used by the
    ''' Wait_For_ calls.
    ''' </summary>
    Public Declare Function CID_Set_TimingToRing Lib "Ai7280drv.dll" (ByVal ms As Single) As Integer
    Public Declare Function CID_Set_TimingToData Lib "Ai7280drv.dll" (ByVal ms As Single) As Integer
    Public Declare Function CID_Set_TimingToDTAS Lib "Ai7280drv.dll" (ByVal ms As Single) As Integer
    Public Declare Function CID_Set_TimingToLineReverse Lib "Ai7280drv.dll" (ByVal ms As Single) As Integer
    ''' <summary>
    ''' ACKTimeout is an Integer, unlike the Single timing calls above. ACKDigits is an ANSI string.
    ''' </summary>
    Public Declare Function CID_Set_ACKDetector Lib "Ai7280drv.dll" (ByVal ACKTimeout As Integer, ByVal ACKDigits As String, ByVal MinLevel As Single, ByVal FreqTol As Single) As Integer
    ''' <summary>
    ''' CID_Set_HookTimeout and CID_Set_OSI_Duration take Singles, like the CID timing calls above.
    ''' </summary>
    Public Declare Function CID_Set_HookTimeout Lib "Ai7280drv.dll" (ByVal HookTimeout As Single) As Integer
    Public Declare Function CID_Set_OSI_Duration Lib "Ai7280drv.dll" (ByVal Duration As Single) As Integer
    ''' <summary>
    ''' Takes no arguments at all. It is the call that starts a new caller-ID message before the
    ''' SDMF, MDMF or DTMF builders add content.
    ''' </summary>
    Public Declare Function CID_ClearMessage Lib "Ai7280drv.dll" () As Integer

    ''' <summary>
    ''' DayTime and the number or reason pass as ANSI strings. CID_SDMF_VMWI takes only an Integer
    ''' Activate flag.
    ''' </summary>
    Public Declare Function CID_SDMF_Number Lib "Ai7280drv.dll" (ByVal DayTime As String, ByVal CallingNumber As String) As Integer
    Public Declare Function CID_SDMF_Absence Lib "Ai7280drv.dll" (ByVal DayTime As String, ByVal Reason As String) As Integer
    Public Declare Function CID_SDMF_VMWI Lib "Ai7280drv.dll" (ByVal Activate As Integer) As Integer

    ''' <summary>
    ''' MessageType is an Integer, as is an e_CID_MType value.
    ''' </summary>
    Public Declare Function CID_MDMF_Set_MessageType Lib "Ai7280drv.dll" (ByVal MessageType As Integer) As Integer
    ''' <summary>
    ''' Contents is one ByRef Byte, so only the address of the first byte crosses the call, and
    ''' NumBytes gives the length. An e_MDMF_Param member fits ParamType.
    ''' </summary>
    Public Declare Function CID_MDMF_Add_Parameter Lib "Ai7280drv.dll" (ByVal ParamType As Integer, ByRef Contents As Byte, ByVal NumBytes As Integer) As Integer
    ''' <summary>
    ''' None of these single-purpose adders carries a type code. Each takes one string or, for
    ''' CID_MDMF_Add_VisualInd, an Integer flag.
    ''' </summary>
    Public Declare Function CID_MDMF_Add_DateTime Lib "Ai7280drv.dll" (ByVal DateTime As String) As Integer
    Public Declare Function CID_MDMF_Add_CallingNum Lib "Ai7280drv.dll" (ByVal LineIdent As String) As Integer
    Public Declare Function CID_MDMF_Add_NumAbsence Lib "Ai7280drv.dll" (ByVal Reason As String) As Integer
    Public Declare Function CID_MDMF_Add_CallingName Lib "Ai7280drv.dll" (ByVal CallingName As String) As Integer
    Public Declare Function CID_MDMF_Add_NameAbsence Lib "Ai7280drv.dll" (ByVal Reason As String) As Integer
    Public Declare Function CID_MDMF_Add_VisualInd Lib "Ai7280drv.dll" (ByVal Activate As Integer) As Integer

    ''' <summary>
    ''' CID_LoadFSKData and CID_Send are the calls here that take a device id, so this is where the
    ''' message built by the calls above reaches a device.
    ''' </summary>
    Public Declare Function CID_LoadFSKData Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
    ''' <summary>
    ''' SignalType takes an e_SigType value. DataSent is Optional ByRef, so when it is left out a
    ''' temporary holding 0 is passed and nothing is reported back.
    ''' </summary>
    Public Declare Function CID_Send Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal SignalType As Integer, Optional ByRef DataSent As Integer = 0) As Integer
    ''' <summary>
    ''' DetectedDigit is an ANSI buffer that the library can write into. The frequencies, levels and
    ''' times come back through ByRef Singles.
    ''' </summary>
    Public Declare Function CID_Get_ACK_Info Lib "Ai7280drv.dll" (ByVal DetectedDigit As String, ByRef RowFreq As Single, ByRef ColumnFreq As Single, ByRef RowLevel As Single, ByRef ColumnLevel As Single, ByRef StartTime As Single, ByRef StopTime As Single) As Integer

    ''' <summary>
    ''' After a message is built, the byte count bounds the Index given to CID_Get_MessageByte and
    ''' CID_Set_MessageByte. CID_Set_CheckSum then lets the checksum be written directly.
    ''' </summary>
    Public Declare Function CID_Get_NumMessageBytes Lib "Ai7280drv.dll" (ByRef NumBytes As Integer) As Integer
    Public Declare Function CID_Get_MessageByte Lib "Ai7280drv.dll" (ByVal Index As Integer, ByRef Value As Integer) As Integer
    Public Declare Function CID_Set_MessageByte Lib "Ai7280drv.dll" (ByVal Index As Integer, ByVal Value As Integer) As Integer
    Public Declare Function CID_Get_CheckSum Lib "Ai7280drv.dll" (ByRef Value As Integer) As Integer
    Public Declare Function CID_Set_CheckSum Lib "Ai7280drv.dll" (ByVal Value As Integer) As Integer

    ''' <summary>
    ''' DTMF caller-ID content is added as a StartCode with a Param string for each entry. A stop
    ''' code is set once through CID_DTMF_Set_StopCode.
    ''' </summary>
    Public Declare Function CID_DTMF_Set_StopCode Lib "Ai7280drv.dll" (ByVal StopCode As String) As Integer
    Public Declare Function CID_DTMF_AddParameter Lib "Ai7280drv.dll" (ByVal StartCode As String, ByVal Param As String) As Integer

    'Pulse Dialing
    Public Declare Function Wait_For_PulseDial Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal MaxTime As Integer, ByVal MaxBreakTime As Integer, ByVal MaxMakeTime As Integer, ByRef NumPulses As Integer, ByRef StartTime As Single, ByRef StopTime As Single) As Integer
    ''' <summary>
    ''' All eight outputs are ByRef. NumPulses is an Integer while the break and make times are Single.
    ''' </summary>
    Public Declare Function Get_PulseDial_Stats Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef NumPulses As Integer, ByRef AvgBreak As Single, ByRef MaxBreak As Single, ByRef MinBreak As Single, ByRef AvgMake As Single, ByRef MaxMake As Single, ByRef MinMake As Single) As Integer
    ''' <summary>
    ''' Duration is an Integer here, while CID_Set_OSI_Duration takes a Single.
    ''' </summary>
    Public Declare Function Create_OSI Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Duration As Integer) As Integer
    ''' <summary>
    ''' MaxWait, MinDuration and MaxDuration are Integers. Detected and both times are returned ByRef.
    ''' </summary>
    Public Declare Function Wait_For_LineFlash Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal MaxWait As Integer, ByVal MinDuration As Integer, ByVal MaxDuration As Integer, ByRef Detected As Integer, ByRef StartTime As Single, ByRef StopTime As Single) As Integer
End Module
