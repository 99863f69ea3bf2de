''' <summary>
''' Declares the native entry points of Ai7280drv.dll and the enumerations whose values are handed
''' to them as Integer codes. A caller opens a unit with Open_Device, which takes deviceid ByRef,
''' passes that handle ByVal to the device-level calls, and finally hands it to Close_Device.
''' Several groups take no handle at all: version and USB enumeration, Get_ErrorDesc, the script
''' memory queries and the SMS and CID setup calls. In the SMS and CID groups only the send, load
''' and receive calls name a device. Every declared function returns an Integer, and with no Ansi,
''' Unicode or Auto keyword each Declare uses the Ansi character set, so String arguments cross as
''' narrow strings.
''' </summary>
Module AI7280DRV
	
	''' <summary>
	''' Selects the signal sequence passed as CID_Send's Integer SignalType. Only LoadDataOnly has
	''' an explicit value, so each later member is one more than the one before: SendData = 1,
	''' Ring_Data = 2, up to Rev_OffHk_Data = 9. Inserting or reordering a member therefore changes
	''' the code sent for every member below it.
	''' </summary>
	Public Enum e_CID_SigType
        LoadDataOnly = 0
        SendData
        Ring_Data
        OSI_Data
        DTAS_Data
        Sig_Rev_Data
        Rev_DTAS_Data
        RPAS_Data
        DTAS_ACK_Data
        ''' <summary>
        ''' As the last implicit member this is 9, and a member added after it becomes 10 without
        ''' shifting any earlier code.
        ''' </summary>
        Rev_OffHk_Data
	End Enum
	
	
	''' <summary>
	''' Every member has an explicit value, so reordering the lines is harmless but editing a number
	''' changes what reaches the DLL. In decimal the MDMF codes are 128 (&amp;H80), 130, 134 and 137
	''' (&amp;H89), and the two SDMF codes are 4 and 6. The Integer MessageType of
	''' CID_MDMF_Set_MessageType is the parameter in this module of the same kind.
	''' </summary>
	Public Enum e_CID_MsgType
        SDMF_CND = 4 'sdmf message containing calling number
        SDMF_VMWI = 6 'sdmf visual message waiting message
        MDMF_CS = &H80 'MDMF message containing channel seizure
        MDMF_MWI = &H82 'MDMF message containing message waiting
        MDMF_AC = &H86 'MDMF message containing advice of charge
        MDMF_SMS = &H89 'MDMF message containing SMS
	End Enum
	
	''' <summary>
	''' Parity selector for CID_Set_MessageParity's Integer MsgParity. Even and Odd follow None = 0
	''' implicitly, so they are 1 and 2.
	''' </summary>
	Public Enum e_CID_MsgParity
        None = 0    'no parity
        Even
        Odd
	End Enum
	
	''' <summary>
	''' Parameter type codes for the Integer ParamType of CID_MDMF_Add_Parameter. The values are
	''' explicit and not contiguous: &amp;H4 is followed by &amp;H7, and &amp;H23 jumps to &amp;H30.
	''' Code must not loop over a numeric range expecting every integer in it to be a member.
	''' [Enum].IsDefined tells whether a raw number matches one of these names.
	''' </summary>
	Public Enum e_MDMF_Parameter
        ''' <summary>
        ''' Only a few codes here share a name with an Add helper further down, such as
        ''' CID_MDMF_Add_DateTime or CID_MDMF_Add_CallingName. Codes without one, such as CallType
        ''' or Charge, have no route in this module other than CID_MDMF_Add_Parameter with raw
        ''' bytes.
        ''' </summary>
        DateTime = &H1
        CallingNumber = &H2
        CalledLine = &H3
        NumberAbsence = &H4
        CallingName = &H7
        NameAbsence = &H8
        VisualIndicator = &HB
        MessageIdent = &HD
        LastMsgCLI = &HE
        CompDateTime = &HF
        CompCallingLine = &H10
        CallType = &H11
        FirstCalledLine = &H12
        NumberMessages = &H13
        TypeOfForward = &H15
        TypeOfUser = &H16
        RedirectingNumber = &H1A
        Charge = &H20
        AdditionalCharge = &H21
        CallDuration = &H23
        ProviderIdent = &H30
        CarrierIdent = &H31
        TerminalFunc = &H40
        DisplayInfo = &H50
        ServiceInfo = &H55
        ''' <summary>
        ''' At &amp;HE0 (224) this is the largest code, so every member still fits a byte-sized
        ''' value if one is ever needed.
        ''' </summary>
        ExtNetwork = &HE0
	End Enum
	
	''' <summary>
	''' Chooses which variable space VarNum indexes in Get_ScriptVariable, Put_ScriptVariable,
	''' Get_GlobalProgramVariable and Put_GlobalProgramVariable. Implicit numbering makes Data_Pool
	''' 0, Global_Pool 1 and Register 2.
	''' </summary>
	Public Enum e_VariableType
        Data_Pool = 0
        Global_Pool
        Register
	End Enum
	
	''' <summary>
	''' Action codes for Control_Script: script_stop = 0, script_halt = 1, script_resume = 2,
	''' script_single = 3. The numbering is implicit, so inserting a member would silently change
	''' the code sent for every member after it.
	''' </summary>
	Public Enum e_ScriptAction
        script_stop = 0
        script_halt
        script_resume
        script_single
	End Enum
	
	''' <summary>
	''' Numbered Stopped = 0 through Interrupt = 4. Being Private, the enum is visible only inside
	''' this module, so code elsewhere sees the ScriptStatus results of Get_ScriptStatus and
	''' Get_GlobalProgramStatus only as raw Integers.
	''' </summary>
	Private Enum e_ScriptStatus
        Stopped = 0
        Running
        Halted
        SingleStepping
        Interrupt
	End Enum
	
	'device functions
	Public Declare Function Open_Device Lib "Ai7280drv.dll" (ByRef deviceid As Integer, ByVal PortNumber As Integer, ByVal serial As String) As Integer
	''' <summary>
	''' Close_Device takes deviceid ByRef, like Open_Device above it, so the DLL receives the
	''' address of the caller's variable and can write back into it. Open_Device's ByRef deviceid is
	''' the place the handle comes from, and every ByVal deviceid parameter below expects that
	''' value. Its PortNumber and serial arguments choose the unit.
	''' </summary>
	Public Declare Function Close_Device Lib "Ai7280drv.dll" (ByRef deviceid As Integer) As Integer
	''' <summary>
	''' The major and minor parts return through two ByRef Integers. No handle is taken, so this can
	''' be called before any Open_Device.
	''' </summary>
	Public Declare Function Get_DLLVer Lib "Ai7280drv.dll" (ByRef DLLMajor As Integer, ByRef DLLMinor As Integer) As Integer
	''' <summary>
	''' SoftVersion, HardVersion, serial and UnitID are four ByVal String parameters, each
	''' marshalled as an Ansi string under the Declare default. The handle comes first, as in every
	''' device call in this module.
	''' </summary>
	Public Declare Function Get_DeviceVer Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal SoftVersion As String, ByVal HardVersion As String, ByVal serial As String, ByVal UnitID As String) As Integer
	''' <summary>
	''' Reports a device count through NumDevices without a handle. Together with Get_USBSerial it
	''' can run before Open_Device, whose serial parameter is the same kind of String.
	''' </summary>
	Public Declare Function Get_NumUSBDevices Lib "Ai7280drv.dll" (ByRef NumDevices As Integer) As Integer
	''' <summary>
	''' devicenum is a plain Integer position, not a handle returned by Open_Device, so it must not
	''' be mixed up with deviceid.
	''' </summary>
	Public Declare Function Get_USBSerial Lib "Ai7280drv.dll" (ByVal devicenum As Integer, ByVal serial As String) As Integer
	''' <summary>
	''' Converts an Integer ErrorCode, such as the one Get_Error writes back for a device, into text
	''' in Description. It needs no open unit.
	''' </summary>
	Public Declare Function Get_ErrorDesc Lib "Ai7280drv.dll" (ByVal ErrorCode As Integer, ByVal Description As String) As Integer
	
	'timer control
	Public Declare Function Set_Timer Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Time As Single) As Integer
	''' <summary>
	''' Set_Timer sends a Single, and Get_Timer returns one through ByRef Time, so a value written
	''' and then read keeps Single precision.
	''' </summary>
	Public Declare Function Get_Timer Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef Time As Single) As Integer
	''' <summary>
	''' Takes no handle and only an Integer count. It is the sole timing call here that does not
	''' address a unit.
	''' </summary>
	Public Declare Function Waitms Lib "Ai7280drv.dll" (ByVal Msec As Integer) As Integer
	''' <summary>
	''' Writes the unit's error code into ErrorCode by reference. That Integer is what Get_ErrorDesc
	''' above accepts.
	''' </summary>
	Public Declare Function Get_Error Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef ErrorCode As Integer) As Integer
	
	' telephone interface
	Public Declare Function Set_TelIntFeed Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Voltage As Single, ByVal Current As Single, ByVal IsVoltFeedMode As Integer) As Integer
	''' <summary>
	''' impedance and Balance are Integer codes, unlike the Single voltage and current of
	''' Set_TelIntFeed. Set_TelIntFeed's IsVoltFeedMode, IsReversed on the next line and Disconnect
	''' after it are Integer flags, so a VB Boolean converted with CInt arrives as -1 for True and 0
	''' for False.
	''' </summary>
	Public Declare Function Set_TelIntImped Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal impedance As Integer, ByVal Balance As Integer) As Integer
	Public Declare Function Set_TelIntPolarity Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal IsReversed As Integer) As Integer
	Public Declare Function Set_TelIntDisconnect Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Disconnect As Integer) As Integer
	''' <summary>
	''' Three Integer selectors go in one call, so changing the measurement range alone still means
	''' passing the current point and speed again.
	''' </summary>
	Public Declare Function Set_TelIntMeasPoint Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal measpoint As Integer, ByVal measrange As Integer, ByVal dcspeed As Integer) As Integer
	''' <summary>
	''' OffHook and IsUnbalanced both return by reference, so one call reads the two hook results at
	''' the same instant.
	''' </summary>
	Public Declare Function Get_TelIntHookStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef OffHook As Integer, ByRef IsUnbalanced As Integer) As Integer
	''' <summary>
	''' Takes a destination voltage and rate as Single plus an Integer Wait. The same Wait parameter
	''' recurs on Start_Ring, Start_Tone, Start_FSKGen, Send_DTMF, Send_MF and SMS_Send.
	''' </summary>
	Public Declare Function Ramp_TelIntVoltage Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal DestVoltage As Single, ByVal RampRate As Single, ByVal Wait As Integer) As Integer
	Public Declare Function Set_TelIntHookThreshold Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal hookthresh As Single) As Integer
	''' <summary>
	''' Returns both hook timestamps by reference. Set_OnHookTime and Set_OffHookTime on the next
	''' lines each take one of the same values as a Single.
	''' </summary>
	Public Declare Function Get_TimeStamps Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef onhooktime As Single, ByRef offhooktime As Single) As Integer
	Public Declare Function Set_OnHookTime Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal onhooktime As Single) As Integer
	Public Declare Function Set_OffHookTime Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal offhooktime As Single) As Integer
	''' <summary>
	''' Get_TelIntLineVoltage, Get_TelIntLoopCurrent and Get_TelIntUnbalCurrent each return one
	''' Single reading through ByRef.
	''' </summary>
	Public Declare Function Get_TelIntLineVoltage Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef Voltage As Single) As Integer
	Public Declare Function Get_TelIntLoopCurrent Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef Current As Single) As Integer
	Public Declare Function Get_TelIntUnbalCurrent Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef UnbalCurrent As Single) As Integer
	''' <summary>
	''' MaxTime here is an Integer while most times in this module are Single. The outcome comes
	''' back in ByRef IsChanged, separate from the Integer return.
	''' </summary>
	Public Declare Function Wait_For_HookState Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal MaxTime As Integer, ByVal ExpectedHookState As Integer, ByRef IsChanged As Integer) As Integer
	
	' sig analyze
	Public Declare Function Set_MeterSource Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal source As Integer) As Integer
	''' <summary>
	''' Set_MeterSource, Set_AnalyzerSource and Set_BNCOutSource each take one Integer source code,
	''' so routing the meter, the analyzer and the BNC output are three separate calls.
	''' </summary>
	Public Declare Function Set_AnalyzerSource Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal source As Integer) As Integer
	Public Declare Function Set_BNCOutSource Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal source As Integer) As Integer
	Public Declare Function Set_TelIntGenGain Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal GenGain As Single) As Integer
	Public Declare Function Set_BNCInGain Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal BNCInGain As Single) As Integer
	''' <summary>
	''' Level and frequency come back together by reference from a single reading.
	''' </summary>
	Public Declare Function Get_MeterReading Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef level As Single, ByRef freq As Single) As Integer
	Public Declare Function Set_MeterSpeed Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Speed As Integer) As Integer
	Public Declare Function Get_THDReading Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef THD As Single) As Integer
	''' <summary>
	''' FilterType is an Integer code, while the two band edges are Singles.
	''' </summary>
	Public Declare Function Set_Filter Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal FilterType As Integer, ByVal lfreq As Single, ByVal hfreq As Single) As Integer
	''' <summary>
	''' The signature has exactly two frequency slots, so one call can describe at most two notches.
	''' Freq2 must still be supplied when NumNotch asks for fewer.
	''' </summary>
	Public Declare Function Set_NotchFilter Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal NumNotch As Integer, ByVal Freq1 As Single, ByVal Freq2 As Single) As Integer
	''' <summary>
	''' Set_Echo and Get_Echo address one tap per call by TapIndex. Get_Echo returns that tap's
	''' Delay and Gain by reference.
	''' </summary>
	Public Declare Function Set_Echo Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal TapIndex As Integer, ByVal Delay As Single, ByVal Gain As Single) As Integer
	Public Declare Function Get_Echo Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal TapIndex As Integer, ByRef Delay As Single, ByRef Gain As Single) As Integer
	Public Declare Function Set_EchoRingDisable Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Value As Integer) As Integer
	Public Declare Function Get_EchoRingDisable Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef Value As Integer) As Integer
	Public Declare Function Clear_FSKDropOut Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	''' <summary>
	''' Clear_FSKDropOut takes only the handle. Set_FSKDropout then defines one entry per Index, and
	''' Get_FSKDropout reads an entry back through ByRef BitIndex and Gain.
	''' </summary>
	Public Declare Function Set_FSKDropout Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Index As Integer, ByVal BitIndex As Integer, ByVal Gain As Single) As Integer
	Public Declare Function Get_FSKDropout Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Index As Integer, ByRef BitIndex As Integer, ByRef Gain As Single) As Integer
	''' <summary>
	''' Set_MeterPulse stores frequency, level, duration and repeat. Start_MeterPulse or
	''' Start_MeterPulseWithCount starts pulses, Get_MeterPulseCount reads a count back, and
	''' Stop_MeterPulse ends them.
	''' </summary>
	Public Declare Function Set_MeterPulse Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal freq As Single, ByVal level As Single, ByVal Duration As Single, ByVal Repeat As Single) As Integer
	Public Declare Function Get_MeterPulse Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef freq As Single, ByRef level As Single, ByRef Duration As Single, ByRef Repeat As Single) As Integer
	Public Declare Function Start_MeterPulse Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	Public Declare Function Start_MeterPulseWithCount Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Count As Integer) As Integer
	Public Declare Function Get_MeterPulseCount Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef Count As Integer) As Integer
	Public Declare Function Stop_MeterPulse Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	''' <summary>
	''' Set_DoutA, Set_DoutB and Set_DoutC each set one Integer output value. Get_Din returns the
	''' two input values, DinA and DinB, in one call.
	''' </summary>
	Public Declare Function Set_DoutA Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Value As Integer) As Integer
	Public Declare Function Set_DoutB Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Value As Integer) As Integer
	Public Declare Function Set_DoutC Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Value As Integer) As Integer
	Public Declare Function Get_Din Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef DinA As Integer, ByRef DinB As Integer) As Integer
	
	' noise
	Public Declare Function Set_Noise Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal NoiseLevel As Single) As Integer
	''' <summary>
	''' Start_Noise and Stop_Noise take only the handle, so the level comes from the separate
	''' Set_Noise call before them.
	''' </summary>
	Public Declare Function Start_Noise Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	Public Declare Function Stop_Noise Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	
	'signal generation and controls
	Public Declare Function Set_Ring Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal level As Single, ByVal freq As Single, ByVal DC As Single) As Integer
	''' <summary>
	''' Reports level, frequency and an Integer enabled flag by reference in one call.
	''' </summary>
	Public Declare Function Get_RingStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef level As Single, ByRef freq As Single, ByRef enabled As Integer) As Integer
	''' <summary>
	''' Set_RingPattern takes one on/off pair, while Set_RingCadence on the next line takes three.
	''' Its signature always carries all three pairs whatever Pulses is, so unused pairs still need
	''' values.
	''' </summary>
	Public Declare Function Set_RingPattern Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal ontime As Single, ByVal offtime As Single, ByVal Cycles As Integer) As Integer
	Public Declare Function Set_RingCadence Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Pulses As Integer, ByVal OnTime1 As Single, ByVal OffTime1 As Single, ByVal OnTime2 As Single, ByVal OffTime2 As Single, ByVal OnTime3 As Single, ByVal OffTime3 As Single, ByVal Cycles As Integer) As Integer
	''' <summary>
	''' shape is an Integer code. Set_ToneShape, Set_FSKGenWaveShape, CID_Set_RPAS and CID_Set_Ring
	''' also take a shape as an Integer.
	''' </summary>
	Public Declare Function Set_RingShape Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal shape As Integer) As Integer
	Public Declare Function Start_Ring Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal UsePattern As Integer, ByVal Duration As Single, ByVal StartPhase As Single, ByVal Wait As Integer) As Integer
	Public Declare Function Stop_Ring Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	''' <summary>
	''' Every tone call takes the same Integer ToneMask, so set, start, stop and status must all be
	''' given the same mask value to address the same tone.
	''' </summary>
	Public Declare Function Set_Tone Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal ToneMask As Integer, ByVal level As Single, ByVal freq As Single, ByVal StartPhase As Single) As Integer
	Public Declare Function Set_TonePattern Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal ontime As Single, ByVal offtime As Single, ByVal Cycles As Integer) As Integer
	Public Declare Function Set_ToneShape Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal ToneMask As Integer, ByVal shape As Integer) As Integer
	Public Declare Function Start_Tone Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal ToneMask As Integer, ByVal UsePattern As Integer, ByVal Duration As Single, ByVal Wait As Integer) As Integer
	Public Declare Function Stop_Tone Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal ToneMask As Integer) As Integer
	Public Declare Function Get_ToneStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal ToneMask As Integer, ByRef level As Single, ByRef freq As Single, ByRef enabled As Integer) As Integer
	''' <summary>
	''' The argument order here is MarkLevel, SpaceLevel, MarkFreq, SpaceFreq, followed by the two
	''' bit times. SMS_Set_FSK and CID_Set_FSK instead use MarkLevel, MarkFreq, SpaceLevel,
	''' SpaceFreq, so copying a call between them without reordering swaps a level and a frequency.
	''' </summary>
	Public Declare Function Set_FSKGen Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal MarkLevel As Single, ByVal SpaceLevel As Single, ByVal MarkFreq As Single, ByVal SpaceFreq As Single, ByVal MarkTime As Single, ByVal SpaceTime As Single) As Integer
	''' <summary>
	''' Clear_FSKGen takes only the handle. The Add_ calls after it take a count, a byte or a string
	''' but no position.
	''' </summary>
	Public Declare Function Clear_FSKGen Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	Public Declare Function Add_FSKMarkBits Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal NumBits As Integer) As Integer
	Public Declare Function Add_FSKSpaceBits Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal NumBits As Integer) As Integer
	Public Declare Function Add_FSKAltBits Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal NumBits As Integer) As Integer
	Public Declare Function Add_FSKByte Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal ByteValue As Integer) As Integer
	''' <summary>
	''' Words is a single ByRef Integer, so passing an array's first element, for example words(0),
	''' gives the DLL that element's address. NumBits counts bits, not array elements.
	''' </summary>
	Public Declare Function Put_FSKBinaryData Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal NumBits As Integer, ByRef Words As Integer) As Integer
	Public Declare Function Add_FSKString Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal StringValue As String) As Integer
	''' <summary>
	''' Add_FSKString and Add_FSKHexString both take an Ansi String. Add_FSKXSum takes only the
	''' handle.
	''' </summary>
	Public Declare Function Add_FSKHexString Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal HexStringValue As String) As Integer
	Public Declare Function Add_FSKXSum Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	''' <summary>
	''' Parity, stop bits, checksum type and checksum enable are all Integers in one call.
	''' Set_FSKXSum and Get_FSKXSum read and write the checksum value itself.
	''' </summary>
	Public Declare Function Set_FSKFormat Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal FSKParity As Integer, ByVal StopBits As Integer, ByVal XSumType As Integer, ByVal XSumEnable As Integer) As Integer
	Public Declare Function Set_FSKXSum Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal XSumValue As Integer) As Integer
	Public Declare Function Get_FSKXSum Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef XSumValue As Integer) As Integer
	Public Declare Function Start_FSKGen Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal FSKMode As Integer, ByVal BitIndex As Integer, ByVal StartPhase As Single, ByVal Wait As Integer) As Integer
	''' <summary>
	''' Identical to Start_FSKGen except for the extra Single StartTime placed before Wait.
	''' </summary>
	Public Declare Function Start_FSKGenAtTime Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal FSKMode As Integer, ByVal BitIndex As Integer, ByVal StartPhase As Single, ByVal StartTime As Single, ByVal Wait As Integer) As Integer
	Public Declare Function Set_FSKGenWaveShape Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal shape As Integer) As Integer
	Public Declare Function Stop_FSKGen Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	''' <summary>
	''' IsActive and BitIndex return together, so a caller polling progress reads both from one
	''' call.
	''' </summary>
	Public Declare Function Get_FSKGenStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef IsActive As Integer, ByRef BitIndex As Integer) As Integer
	''' <summary>
	''' Carrier shape and modulation shape are Integer codes. The levels, frequencies and Depth are
	''' Single.
	''' </summary>
	Public Declare Function Set_AMMod Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal CarrierLevel As Single, ByVal CarrierFreq As Single, ByVal CarrierShape As Integer, ByVal ModFreq As Single, ByVal ModShape As Integer, ByVal Depth As Single) As Integer
	Public Declare Function Start_AMMod Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	Public Declare Function Stop_AMMod Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	Public Declare Function Get_AMModStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef IsActive As Integer) As Integer
	
	'signal detection
	Public Declare Function Clear_FSKDecoder Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	''' <summary>
	''' Clear_FSKDecoder and Start_FSKDecoder each take only the handle, and Set_FSKDecThreshold
	''' sets a Single threshold.
	''' </summary>
	Public Declare Function Set_FSKDecThreshold Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Threshold As Single) As Integer
	Public Declare Function Get_FSKDecMarkTime Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef MarkTime As Single) As Integer
	''' <summary>
	''' Get_FSKDecNumBytes gives a count, and Get_FSKDecByte reads one byte by Index with its value
	''' and an Integer ByteStatus returned by reference.
	''' </summary>
	Public Declare Function Get_FSKDecNumBytes Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef NumBytes As Integer) As Integer
	Public Declare Function Get_FSKDecByte Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Index As Integer, ByRef ByteVal As Integer, ByRef ByteStatus As Integer) As Integer
	Public Declare Function Start_FSKDecoder Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	Public Declare Function Stop_FSKDecoder Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	
	'dtmf generation and detection
	Public Declare Function Set_DTMF Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal LoLevel As Single, ByVal HiLevel As Single, ByVal FreqAdjust As Single, ByVal ontime As Single, ByVal offtime As Single) As Integer
	''' <summary>
	''' Send_DTMF takes the symbols as one Ansi String plus Wait. Its settings come from Set_DTMF,
	''' whose order is LoLevel, HiLevel, FreqAdjust, ontime, offtime.
	''' </summary>
	Public Declare Function Send_DTMF Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Symb As String, ByVal Wait As Integer) As Integer
	Public Declare Function Stop_DTMF Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	Public Declare Function Get_DTMFStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef DTMFStatus As Integer) As Integer
	''' <summary>
	''' Each call defines one symbol with Level1, Level2, Freq1, Freq2 and ontime. The off time is
	''' set separately by Set_MFOffTime, and Send_MF takes a String of symbols.
	''' </summary>
	Public Declare Function Set_MFSymbol Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Symb As String, ByVal Level1 As Single, ByVal Level2 As Single, ByVal Freq1 As Single, ByVal Freq2 As Single, ByVal ontime As Single) As Integer
	Public Declare Function Set_MFOffTime Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal offtime As Single) As Integer
	Public Declare Function Stop_MF Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	Public Declare Function Send_MF Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Symb As String, ByVal Wait As Integer) As Integer
	Public Declare Function Get_MFStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef MFStatus As Integer) As Integer
	Public Declare Function Set_DTMFDet Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal FreqToll As Single, ByVal MinLevel As Single) As Integer
	''' <summary>
	''' Returns one digit with its two frequencies and levels. Get_DTMFDetDigit on its line adds an
	''' Index and the digit's StartTime and StopTime.
	''' </summary>
	Public Declare Function Get_DTMFDet Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef LoFreq As Single, ByRef LoLevel As Single, ByRef HiFreq As Single, ByRef HiLevel As Single, ByRef Digit As Integer) As Integer
	Public Declare Function Start_DTMFDet Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	Public Declare Function Stop_DTMFDet Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	''' <summary>
	''' Get_DTMFDetNumDigits gives the count. Wait_For_DTMF takes an Integer MaxTime and returns a
	''' DigitCode by reference.
	''' </summary>
	Public Declare Function Get_DTMFDetNumDigits Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef NumDigits As Integer) As Integer
	Public Declare Function Wait_For_DTMF Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal MaxTime As Integer, ByRef DigitCode As Integer) As Integer
	Public Declare Function Get_DTMFDetDigit Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Index As Integer, ByRef LoFreq As Single, ByRef LoLevel As Single, ByRef HiFreq As Single, ByRef HiLevel As Single, ByRef StartTime As Single, ByRef StopTime As Single, ByRef Digit As Integer) As Integer
	''' <summary>
	''' Takes only a NumDigits count, not an index.
	''' </summary>
	Public Declare Function Delete_DTMFDetDigits Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal NumDigits As Integer) As Integer
	
	' capture and playback of AC and DC signals
	Public Declare Function Start_ACCap Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal mode As Integer, ByVal StartIndex As Integer, ByVal NumSamples As Integer) As Integer
	''' <summary>
	''' The status calls report SamplesLeft by reference. Start_ACCap, given just before them, takes
	''' a mode plus StartIndex and NumSamples.
	''' </summary>
	Public Declare Function Get_ACCapStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef SamplesLeft As Integer) As Integer
	Public Declare Function Get_DCCapStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef SamplesLeft As Integer) As Integer
	Public Declare Function Stop_ACCap Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	''' <summary>
	''' Unlike Start_ACCap, this takes no mode argument, only StartIndex and NumSamples.
	''' </summary>
	Public Declare Function Start_DCCap Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal StartIndex As Integer, ByVal NumSamples As Integer) As Integer
	Public Declare Function Stop_DCCap Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	Public Declare Function Get_ACCapIndex Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef Index As Integer) As Integer
	Public Declare Function Get_DCCapIndex Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef Index As Integer) As Integer
	''' <summary>
	''' Samples is one ByRef Single, so callers pass an array's first element. For NumSamples =
	''' 1000, Dim buf(999) As Single yields exactly 1000 elements, because VB array bounds are
	''' inclusive.
	''' </summary>
	Public Declare Function Get_ACCapSamples Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal StartIndex As Integer, ByVal NumSamples As Integer, ByRef Samples As Single) As Integer
	''' <summary>
	''' Play_ACCap replays a StartIndex and NumSamples range. Get_PlaybackStatus and Stop_Playback
	''' track and end that playback.
	''' </summary>
	Public Declare Function Play_ACCap Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal StartIndex As Integer, ByVal NumSamples As Integer) As Integer
	Public Declare Function Get_PlaybackStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef SamplesLeft As Integer) As Integer
	Public Declare Function Stop_Playback Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	''' <summary>
	''' Mirrors Get_ACCapSamples with the same StartIndex, NumSamples and first-element buffer
	''' convention, this time carrying samples to the DLL.
	''' </summary>
	Public Declare Function Put_ACCapSamples Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal StartIndex As Integer, ByVal NumSamples As Integer, ByRef Samples As Single) As Integer
	''' <summary>
	''' Voltage and Current are two separate ByRef Singles, so the caller supplies two buffers, each
	''' sized for NumSamples, passed by their first elements.
	''' </summary>
	Public Declare Function Get_DCCapSamples Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal StartIndex As Integer, ByVal NumSamples As Integer, ByRef Voltage As Single, ByRef Current As Single) As Integer
	
	'generic control
	Public Declare Function Load_UserWaveShape Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal NumSamples As Integer, ByRef Samples As Single) As Integer
	''' <summary>
	''' Command and Response are both Ansi Strings. ExpectResponse is an Integer flag, and
	''' Load_UserWaveShape takes a first-element Single buffer with its NumSamples.
	''' </summary>
	Public Declare Function Send_TextCommand Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Command As String, ByVal ExpectResponse As Integer, ByVal Response As String) As Integer
	
	'global variables
	Public Declare Function Get_ScriptMemAvail Lib "Ai7280drv.dll" (ByRef TotalBytes As Integer) As Integer
	''' <summary>
	''' Neither of these two queries takes a handle. Each returns one Integer by reference.
	''' </summary>
	Public Declare Function Get_FirstAvailGlobalReg Lib "Ai7280drv.dll" (ByRef FirstLocation As Integer) As Integer
	
	'user scripts
	Public Declare Function Run_UserScript Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal UserScript As String) As Integer
	''' <summary>
	''' Action carries an e_ScriptAction value as an Integer, for example 3 for script_single.
	''' </summary>
	Public Declare Function Control_Script Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Action As Integer) As Integer
	Public Declare Function Get_ScriptStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef ScriptStatus As Integer) As Integer
	''' <summary>
	''' Value is a String whether or not IsString is set. VariableType carries an e_VariableType
	''' value, where 2 selects Register.
	''' </summary>
	Public Declare Function Get_ScriptVariable Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal VarNum As Integer, ByVal VariableType As Integer, ByVal IsString As Integer, ByVal Value As String) As Integer
	Public Declare Function Put_ScriptVariable Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal VarNum As Integer, ByVal VariableType As Integer, ByVal IsString As Integer, ByVal Value As String) As Integer
	
	'global programs
	Public Declare Function Run_GlobalProgram Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal VTP As Integer, ByVal UserScript As String) As Integer
	''' <summary>
	''' The global program calls add an Integer VTP after the handle, except Halt_GlobalProgram,
	''' which takes only the handle.
	''' </summary>
	Public Declare Function Run_GlobalFlashProgram Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal VTP As Integer, ByVal ProgramNum As Integer) As Integer
	Public Declare Function Halt_GlobalProgram Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	Public Declare Function Get_GlobalProgramStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal VTP As Integer, ByRef ScriptStatus As Integer) As Integer
	''' <summary>
	''' Same VarNum, VariableType, IsString and String Value layout as the script variable calls,
	''' with VTP inserted second.
	''' </summary>
	Public Declare Function Get_GlobalProgramVariable Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal VTP As Integer, ByVal VarNum As Integer, ByVal VariableType As Integer, ByVal IsString As Integer, ByVal Value As String) As Integer
	Public Declare Function Put_GlobalProgramVariable Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal VTP As Integer, ByVal VarNum As Integer, ByVal VariableType As Integer, ByVal IsString As Integer, ByVal Value As String) As Integer
	
	
	' SMS functions
	Public Declare Function SMS_Reset_Timer Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	''' <summary>
	''' No handle is taken. The order is MarkLevel, MarkFreq, SpaceLevel, SpaceFreq, FSKBaud, the
	''' same as CID_Set_FSK and different from Set_FSKGen.
	''' </summary>
	Public Declare Function SMS_Set_FSK Lib "Ai7280drv.dll" (ByVal MarkLevel As Single, ByVal MarkFreq As Single, ByVal SpaceLevel As Single, ByVal SpaceFreq As Single, ByVal FSKBaud As Single) As Integer
	''' <summary>
	''' Four Integer bit counts, in the same order as CID_Set_MessageFormat.
	''' </summary>
	Public Declare Function SMS_Set_TXMessageFormat Lib "Ai7280drv.dll" (ByVal CSBits As Integer, ByVal MarkBits As Integer, ByVal MarkOutBits As Integer, ByVal StopBits As Integer) As Integer
	Public Declare Function SMS_Set_RXProtocol Lib "Ai7280drv.dll" (ByVal Protocol As Integer) As Integer
	''' <summary>
	''' TLData is a single ByRef Byte, so a byte array is passed by its first element with
	''' NumTLBytes giving the length.
	''' </summary>
	Public Declare Function SMS_Set_TXMessage Lib "Ai7280drv.dll" (ByVal DLLMsgType As Integer, ByRef TLData As Byte, ByVal NumTLBytes As Integer) As Integer
	Public Declare Function SMS_Get_NumTXMessageBytes Lib "Ai7280drv.dll" (ByRef NumBytes As Integer) As Integer
	''' <summary>
	''' SMS_Get_TXMessageByte and SMS_Set_TXMessageByte address one byte by Index, while
	''' SMS_Get_TXDLLXSum and SMS_Set_TXDLLXSum handle the checksum as a separate Integer.
	''' </summary>
	Public Declare Function SMS_Get_TXMessageByte Lib "Ai7280drv.dll" (ByVal Index As Integer, ByRef ByteValue As Integer) As Integer
	Public Declare Function SMS_Set_TXMessageByte Lib "Ai7280drv.dll" (ByVal Index As Integer, ByVal Value As Integer) As Integer
	Public Declare Function SMS_Get_TXDLLXSum Lib "Ai7280drv.dll" (ByRef XSum As Integer) As Integer
	Public Declare Function SMS_Set_TXDLLXSum Lib "Ai7280drv.dll" (ByVal XSum As Integer) As Integer
	''' <summary>
	''' The first SMS call here to take a handle, with a Single delay and the Integer Wait.
	''' </summary>
	Public Declare Function SMS_Send Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal RelativeTimeDelay As Single, ByVal Wait As Integer) As Integer
	Public Declare Function SMS_Set_MinFSKLevel Lib "Ai7280drv.dll" (ByVal MinFSKLevel As Single) As Integer
	Public Declare Function SMS_Get_RXStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef IsActive As Integer, ByRef MsgReceived As Integer, ByRef TimedOut As Integer) As Integer
	''' <summary>
	''' Returns MsgReceived and TimedOut by reference. SMS_Get_RXStatus returns the same two flags
	''' plus IsActive.
	''' </summary>
	Public Declare Function SMS_Receive Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal RXTimeout As Single, ByVal Wait As Integer, ByRef MsgReceived As Integer, ByRef TimedOut As Integer) As Integer
	Public Declare Function SMS_Stop_Receive Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	Public Declare Function SMS_Get_RXMessageInfo Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef CSDetected As Integer, ByRef TotalBytes As Integer, ByRef NumTLDataBytes As Integer, ByRef FSKLevel As Single, ByRef StartTime As Single, ByRef StopTime As Single) As Integer
	''' <summary>
	''' BytesCopied is Optional, so a call that omits it passes the address of a temporary holding
	''' 0, and whatever the DLL writes there is discarded. TLBytes uses the first-element Byte
	''' buffer convention with BytesToCopy as its size.
	''' </summary>
	Public Declare Function SMS_Get_RXData Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef DLLMsgType As Integer, ByRef DLLMsgLength As Integer, ByRef DLLXSum As Integer, ByRef XSumOK As Integer, ByRef NumFrameErrs As Integer, ByRef TLBytes As Byte, ByVal BytesToCopy As Integer, Optional ByRef BytesCopied As Integer = 0) As Integer
	Public Declare Function SMS_Get_RXAllBytes Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef ByteValues As Byte, ByVal NumBytesToCopy As Integer, ByRef BytesCopied As Integer) As Integer
	''' <summary>
	''' SMS_Get_RXAllBytes and SMS_Get_RXByteStatus share one signature shape: a first-element Byte
	''' buffer, its size and a BytesCopied result.
	''' </summary>
	Public Declare Function SMS_Get_RXByteStatus Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef ByteStats As Byte, ByVal NumBytesToCopy As Integer, ByRef BytesCopied As Integer) As Integer
	
	' CID functions
	Public Declare Function CID_Set_FSK Lib "Ai7280drv.dll" (ByVal MarkLevel As Single, ByVal MarkFreq As Single, ByVal SpaceLevel As Single, ByVal SpaceFreq As Single, ByVal FSKBaud As Single) As Integer
	''' <summary>
	''' The order is Freq1, Freq2, Level1, Level2, ontime. Set_MFSymbol puts levels before
	''' frequencies, so values copied between the two must be reordered.
	''' </summary>
	Public Declare Function CID_Set_DTAS Lib "Ai7280drv.dll" (ByVal Freq1 As Single, ByVal Freq2 As Single, ByVal Level1 As Single, ByVal Level2 As Single, ByVal ontime As Single) As Integer
	Public Declare Function CID_Set_RPAS Lib "Ai7280drv.dll" (ByVal freq As Single, ByVal level As Single, ByVal DC As Single, ByVal ontime As Single, ByVal WaveShape As Integer, ByVal StartPhase As Single) As Integer
	Public Declare Function CID_Set_Ring Lib "Ai7280drv.dll" (ByVal freq As Single, ByVal level As Single, ByVal DC As Single, ByVal WaveShape As Integer, ByVal StartPhase As Single) As Integer
	''' <summary>
	''' Like Set_RingCadence it carries three fixed on/off pairs, but it takes no handle and no
	''' Cycles. The ring count is set by CID_Set_NumRings instead.
	''' </summary>
	Public Declare Function CID_Set_RingCadence Lib "Ai7280drv.dll" (ByVal NumPulses As Integer, ByVal OnTime1 As Single, ByVal OffTime1 As Single, ByVal OnTime2 As Single, ByVal OffTime2 As Single, ByVal OnTime3 As Single, ByVal OffTime3 As Single) As Integer
	Public Declare Function CID_Set_NumRings Lib "Ai7280drv.dll" (ByVal NumRings As Integer) As Integer
	''' <summary>
	''' The order is RowLevel, ColumnLevel, ontime, offtime, FreqOffSet. In Set_DTMF the frequency
	''' adjustment comes before the times.
	''' </summary>
	Public Declare Function CID_Set_DTMF Lib "Ai7280drv.dll" (ByVal RowLevel As Single, ByVal ColumnLevel As Single, ByVal ontime As Single, ByVal offtime As Single, ByVal FreqOffSet As Single) As Integer
	Public Declare Function CID_Set_MessageFormat Lib "Ai7280drv.dll" (ByVal CSBits As Integer, ByVal MarkBits As Integer, ByVal MarkOutBits As Integer, ByVal StopBits As Integer) As Integer
	Public Declare Function CID_Set_MessageParity Lib "Ai7280drv.dll" (ByVal MsgParity As Integer) As Integer
	''' <summary>
	''' CID_Set_TimingToRing, CID_Set_TimingToData, CID_Set_TimingToDTAS and
	''' CID_Set_TimingToLineReverse each take one Single. None takes a handle.
	''' </summary>
	Public Declare Function CID_Set_TimingToRing Lib "Ai7280drv.dll" (ByVal ms As Single) As Integer
	Public Declare Function CID_Set_TimingToData Lib "Ai7280drv.dll" (ByVal ms As Single) As Integer
	Public Declare Function CID_Set_TimingToDTAS Lib "Ai7280drv.dll" (ByVal ms As Single) As Integer
	Public Declare Function CID_Set_TimingToLineReverse Lib "Ai7280drv.dll" (ByVal ms As Single) As Integer
	''' <summary>
	''' ACKTimeout is an Integer, while MinLevel and FreqTol are Singles. ACKDigits is an Ansi
	''' String.
	''' </summary>
	Public Declare Function CID_Set_ACKDetector Lib "Ai7280drv.dll" (ByVal ACKTimeout As Integer, ByVal ACKDigits As String, ByVal MinLevel As Single, ByVal FreqTol As Single) As Integer
	Public Declare Function CID_Set_HookTimeout Lib "Ai7280drv.dll" (ByVal HookTimeout As Single) As Integer
	Public Declare Function CID_Set_OSI_Duration Lib "Ai7280drv.dll" (ByVal Duration As Single) As Integer
	''' <summary>
	''' Takes no arguments at all. The SDMF and MDMF builders that follow also take no handle.
	''' </summary>
	Public Declare Function CID_ClearMessage Lib "Ai7280drv.dll" () As Integer
	Public Declare Function CID_SDMF_Number Lib "Ai7280drv.dll" (ByVal DayTime As String, ByVal CallingNumber As String) As Integer
	Public Declare Function CID_SDMF_Absence Lib "Ai7280drv.dll" (ByVal DayTime As String, ByVal Reason As String) As Integer
	Public Declare Function CID_SDMF_VMWI Lib "Ai7280drv.dll" (ByVal Activate As Integer) As Integer
	Public Declare Function CID_MDMF_Set_MessageType Lib "Ai7280drv.dll" (ByVal MessageType As Integer) As Integer
	''' <summary>
	''' Contents is a first-element Byte buffer of NumBytes length. ParamType carries an
	''' e_MDMF_Parameter value, for example 2 for CallingNumber.
	''' </summary>
	Public Declare Function CID_MDMF_Add_Parameter Lib "Ai7280drv.dll" (ByVal ParamType As Integer, ByRef Contents As Byte, ByVal NumBytes As Integer) As Integer
	Public Declare Function CID_MDMF_Add_DateTime Lib "Ai7280drv.dll" (ByVal DateTime As String) As Integer
	Public Declare Function CID_MDMF_Add_CallingNum Lib "Ai7280drv.dll" (ByVal LineIdent As String) As Integer
	Public Declare Function CID_MDMF_Add_NumAbsence Lib "Ai7280drv.dll" (ByVal Reason As String) As Integer
	Public Declare Function CID_MDMF_Add_CallingName Lib "Ai7280drv.dll" (ByVal CallingName As String) As Integer
	Public Declare Function CID_MDMF_Add_NameAbsence Lib "Ai7280drv.dll" (ByVal Reason As String) As Integer
	Public Declare Function CID_MDMF_Add_VisualInd Lib "Ai7280drv.dll" (ByVal Activate As Integer) As Integer
	''' <summary>
	''' The first CID call to take a handle. CID_Send next also takes SignalType, an e_CID_SigType
	''' value such as 0 for LoadDataOnly.
	''' </summary>
	Public Declare Function CID_LoadFSKData Lib "Ai7280drv.dll" (ByVal deviceid As Integer) As Integer
	''' <summary>
	''' DataSent is Optional ByRef, so omitting it passes a temporary 0 whose written result is
	''' lost.
	''' </summary>
	Public Declare Function CID_Send Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal SignalType As Integer, Optional ByRef DataSent As Integer = 0) As Integer
	''' <summary>
	''' DetectedDigit is a ByVal Ansi String. The frequencies, levels and times come back by
	''' reference.
	''' </summary>
	Public Declare Function CID_Get_ACK_Info Lib "Ai7280drv.dll" (ByVal DetectedDigit As String, ByRef RowFreq As Single, ByRef ColumnFreq As Single, ByRef RowLevel As Single, ByRef ColumnLevel As Single, ByRef StartTime As Single, ByRef StopTime As Single) As Integer
	Public Declare Function CID_Get_NumMessageBytes Lib "Ai7280drv.dll" (ByRef NumBytes As Integer) As Integer
	''' <summary>
	''' CID_Get_MessageByte and CID_Set_MessageByte address bytes by Index, bounded by
	''' CID_Get_NumMessageBytes. The checksum is read and written separately through
	''' CID_Get_CheckSum and CID_Set_CheckSum.
	''' </summary>
	Public Declare Function CID_Get_MessageByte Lib "Ai7280drv.dll" (ByVal Index As Integer, ByRef Value As Integer) As Integer
	Public Declare Function CID_Set_MessageByte Lib "Ai7280drv.dll" (ByVal Index As Integer, ByVal Value As Integer) As Integer
	Public Declare Function CID_Get_CheckSum Lib "Ai7280drv.dll" (ByRef Value As Integer) As Integer
	Public Declare Function CID_Set_CheckSum Lib "Ai7280drv.dll" (ByVal Value As Integer) As Integer
	Public Declare Function CID_DTMF_Set_StopCode Lib "Ai7280drv.dll" (ByVal StopCode As String) As Integer
	''' <summary>
	''' Takes a StartCode and a Param String per call, with CID_DTMF_Set_StopCode setting the stop
	''' code separately.
	''' </summary>
	Public Declare Function CID_DTMF_AddParameter Lib "Ai7280drv.dll" (ByVal StartCode As String, ByVal Param As String) As Integer
	
	'pulse dialing
	Public Declare Function Wait_For_PulseDial Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal MaxTime As Integer, ByVal MaxBreakTime As Integer, ByVal MaxMakeTime As Integer, ByRef NumPulses As Integer, ByRef StartTime As Single, ByRef StopTime As Single) As Integer
	''' <summary>
	''' Get_PulseDial_Stats returns the pulse count plus the average, maximum and minimum of both
	''' break and make by reference. Wait_For_PulseDial takes Integer limits and returns NumPulses
	''' and Single start and stop times.
	''' </summary>
	Public Declare Function Get_PulseDial_Stats Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByRef NumPulses As Integer, ByRef AvgBreak As Single, ByRef MaxBreak As Single, ByRef MinBreak As Single, ByRef AvgMake As Single, ByRef MaxMake As Single, ByRef MinMake As Single) As Integer
	
	'osi generation and detecion
	Public Declare Function Create_OSI Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal Duration As Integer) As Integer
	''' <summary>
	''' MaxWait, MinDuration and MaxDuration are Integers. Detected, StartTime and StopTime come
	''' back by reference, and Create_OSI likewise takes an Integer Duration.
	''' </summary>
	Public Declare Function Wait_For_LineFlash Lib "Ai7280drv.dll" (ByVal deviceid As Integer, ByVal MaxWait As Integer, ByVal MinDuration As Integer, ByVal MaxDuration As Integer, ByRef Detected As Integer, ByRef StartTime As Single, ByRef StopTime As Single) As Integer
	
	
End Module
