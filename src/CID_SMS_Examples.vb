Module CID_SMS_Examples
    ' IMPORTANT THINGS TO NOTE
    ' 1. Do not call "CID_Reset" in these functions
    ' 2. If the function name has "Absence" in it, make sure you set the Absence
    '    mode on the 7002 by calling CID_Set_Absence with Absence = True
    ' 3. All of these functions will work on the 7002 card too.


    ' Function to send an SDMF Message (Calling Num). Note DateTime is used here
    ' We also need to specify the signalType.
    ' Note that this function returns a 0 on success
    Function Send_SDMF_Num(ByVal deviceid As Long, ByVal DateTime As String, ByVal CallingNum As String, _
                                                     ByVal SignalType As e_CID_SigType) As Long

        Send_SDMF_Num = AI7280DRV.CID_ClearMessage()
        If Send_SDMF_Num <> 0 Then Exit Function

        Send_SDMF_Num = AI7280DRV.CID_SDMF_Number(DateTime, CallingNum)
        If Send_SDMF_Num <> 0 Then Exit Function

        Send_SDMF_Num = AI7280DRV.CID_Send(deviceid, SignalType)
        If Send_SDMF_Num <> 0 Then Exit Function
    End Function

    ' Function to send and SDMF Absence Message. Note DateTime is used here.
    Function Send_SDMF_Absence_withRing(ByVal deviceid As Long, ByVal DateTime As String, ByVal Reason As String) As Long

        Send_SDMF_Absence_withRing = AI7280DRV.CID_ClearMessage()
        If Send_SDMF_Absence_withRing <> 0 Then Exit Function

        Send_SDMF_Absence_withRing = AI7280DRV.CID_Set_FSK(1, 1200, 1, 2200, 1200)
        If Send_SDMF_Absence_withRing <> 0 Then Exit Function

        Send_SDMF_Absence_withRing = AI7280DRV.CID_Set_Ring(22, 60, 48, 0, 0)
        If Send_SDMF_Absence_withRing <> 0 Then Exit Function

        Send_SDMF_Absence_withRing = AI7280DRV.CID_Set_RingCadence(1, 2000, 4000, 1, 1, 1, 1)
        If Send_SDMF_Absence_withRing <> 0 Then Exit Function


        Send_SDMF_Absence_withRing = AI7280DRV.CID_Set_TimingToData(500)
        If Send_SDMF_Absence_withRing <> 0 Then Exit Function

        Send_SDMF_Absence_withRing = AI7280DRV.CID_Set_TimingToRing(3000)
        If Send_SDMF_Absence_withRing <> 0 Then Exit Function

        Send_SDMF_Absence_withRing = AI7280DRV.CID_Set_NumRings(3)
        If Send_SDMF_Absence_withRing <> 0 Then Exit Function

        Send_SDMF_Absence_withRing = AI7280DRV.CID_SDMF_Absence(DateTime, Reason)
        If Send_SDMF_Absence_withRing <> 0 Then Exit Function

        Send_SDMF_Absence_withRing = AI7280DRV.CID_Send(deviceid, 2)
        If Send_SDMF_Absence_withRing <> 0 Then Exit Function
    End Function


    ' Function to send and SDMF VMWI. This will send on or off depending on
    ' whether "Activate" is true or false
    Function Send_SDMF_VMWI_with_LR_DTAS(ByVal deviceid As Long, ByVal Activate As Boolean) As Long

        Send_SDMF_VMWI_with_LR_DTAS = AI7280DRV.CID_ClearMessage()
        If Send_SDMF_VMWI_with_LR_DTAS <> 0 Then Exit Function

        Send_SDMF_VMWI_with_LR_DTAS = AI7280DRV.CID_Set_FSK(0.5, 1200, 0.5, 2200, 1200)
        If Send_SDMF_VMWI_with_LR_DTAS <> 0 Then Exit Function

        Send_SDMF_VMWI_with_LR_DTAS = AI7280DRV.CID_Set_DTAS(2130, 2750, 0.2, 0.2, 80)
        If Send_SDMF_VMWI_with_LR_DTAS <> 0 Then Exit Function

        Send_SDMF_VMWI_with_LR_DTAS = AI7280DRV.CID_Set_TimingToDTAS(700)  ' onhook to DTAS is 700ms
        If Send_SDMF_VMWI_with_LR_DTAS <> 0 Then Exit Function

        Send_SDMF_VMWI_with_LR_DTAS = AI7280DRV.CID_Set_TimingToData(100) ' Set LR to data to be 100ms
        If Send_SDMF_VMWI_with_LR_DTAS <> 0 Then Exit Function

        Send_SDMF_VMWI_with_LR_DTAS = AI7280DRV.CID_Set_TimingToLineReverse(200) ' Set timing to line reversal to be 200ms
        If Send_SDMF_VMWI_with_LR_DTAS <> 0 Then Exit Function


        Send_SDMF_VMWI_with_LR_DTAS = AI7280DRV.CID_Set_NumRings(0)
        If Send_SDMF_VMWI_with_LR_DTAS <> 0 Then Exit Function

        Send_SDMF_VMWI_with_LR_DTAS = AI7280DRV.CID_SDMF_VMWI(Activate)
        If Send_SDMF_VMWI_with_LR_DTAS <> 0 Then Exit Function

        Send_SDMF_VMWI_with_LR_DTAS = AI7280DRV.CID_Send(deviceid, 6)
        If Send_SDMF_VMWI_with_LR_DTAS <> 0 Then Exit Function
    End Function

    ' Function to Send and MDMF Message (Calling Num and Calling Name)
    ' Note that DateTime, CallingNum and CallingName are used here
    Function Send_MDMF_CallingNameNum(ByVal deviceid As Long, ByVal DateTime As String, ByVal CallingNum As String, ByVal CallingName As String) As Long

        Send_MDMF_CallingNameNum = AI7280DRV.CID_ClearMessage()
        If Send_MDMF_CallingNameNum <> 0 Then Exit Function

        Send_MDMF_CallingNameNum = AI7280DRV.CID_Set_FSK(1, 1300, 1, 2100, 1200)
        If Send_MDMF_CallingNameNum <> 0 Then Exit Function

        Send_MDMF_CallingNameNum = AI7280DRV.CID_MDMF_Set_MessageType(&H80)
        If Send_MDMF_CallingNameNum <> 0 Then Exit Function

        Send_MDMF_CallingNameNum = AI7280DRV.CID_MDMF_Add_DateTime(DateTime)
        If Send_MDMF_CallingNameNum <> 0 Then Exit Function

        Send_MDMF_CallingNameNum = AI7280DRV.CID_MDMF_Add_CallingNum(CallingNum)
        If Send_MDMF_CallingNameNum <> 0 Then Exit Function

        Send_MDMF_CallingNameNum = AI7280DRV.CID_MDMF_Add_CallingName(CallingName)
        If Send_MDMF_CallingNameNum <> 0 Then Exit Function

        Send_MDMF_CallingNameNum = AI7280DRV.CID_Set_OSI_Duration(300)  ' 300ms for OSI duration
        If Send_MDMF_CallingNameNum <> 0 Then Exit Function

        Send_MDMF_CallingNameNum = AI7280DRV.CID_Set_TimingToData(500)
        If Send_MDMF_CallingNameNum <> 0 Then Exit Function

        Send_MDMF_CallingNameNum = AI7280DRV.CID_Send(deviceid, 3)
        If Send_MDMF_CallingNameNum <> 0 Then Exit Function
    End Function


    Function Send_MDMF_MWI_BadCheckSum(ByVal deviceid As Long, ByVal Activate As Boolean) As Long

        Send_MDMF_MWI_BadCheckSum = AI7280DRV.CID_ClearMessage()
        If Send_MDMF_MWI_BadCheckSum <> 0 Then Exit Function

        Send_MDMF_MWI_BadCheckSum = AI7280DRV.CID_Set_FSK(1, 1300, 1, 2100, 1200)
        If Send_MDMF_MWI_BadCheckSum <> 0 Then Exit Function

        Send_MDMF_MWI_BadCheckSum = AI7280DRV.CID_MDMF_Set_MessageType(&H82)
        If Send_MDMF_MWI_BadCheckSum <> 0 Then Exit Function

        Send_MDMF_MWI_BadCheckSum = AI7280DRV.CID_MDMF_Add_VisualInd(Activate)
        If Send_MDMF_MWI_BadCheckSum <> 0 Then Exit Function

        ' Now get the value of the checksum for the existing message
        ' So first, get the value of the data in the message
        Dim i As Long
        Dim NumMessageBytes As Long
        Dim CheckSumVal As Long

        Dim GoodMsg As String
        Dim Badmsg As String
        GoodMsg = ""
        AI7280DRV.CID_Get_NumMessageBytes(NumMessageBytes)

        For i = 1 To NumMessageBytes
            Send_MDMF_MWI_BadCheckSum = AI7280DRV.CID_Get_MessageByte(i, CheckSumVal)
            If Send_MDMF_MWI_BadCheckSum <> 0 Then Exit Function

            ' Add data to string for display purposes
            GoodMsg = GoodMsg & Right("00" & Hex(CheckSumVal), 2)
        Next

        ' Now get the old checksum and add 10 to it
        Send_MDMF_MWI_BadCheckSum = AI7280DRV.CID_Get_CheckSum(CheckSumVal)
        If Send_MDMF_MWI_BadCheckSum <> 0 Then Exit Function
        MsgBox("Old Checksum = " & Right("00" & Hex(CheckSumVal), 2))
        CheckSumVal = (CheckSumVal + 10) And &HFF
        MsgBox("New Checksum = " & Right("00" & Hex(CheckSumVal), 2))

        ' Set Bad Checksum (BadCheckSumVal = checkSumVal + 10)
        Send_MDMF_MWI_BadCheckSum = AI7280DRV.CID_Set_CheckSum(CheckSumVal)
        If Send_MDMF_MWI_BadCheckSum <> 0 Then Exit Function

        Badmsg = ""
        For i = 1 To NumMessageBytes
            Send_MDMF_MWI_BadCheckSum = AI7280DRV.CID_Get_MessageByte(i, CheckSumVal)
            If Send_MDMF_MWI_BadCheckSum <> 0 Then Exit Function

            Badmsg = Badmsg & Right("00" & Hex(CheckSumVal), 2)

        Next
        MsgBox("Good Msg: " & GoodMsg & vbCrLf & "Bad Msg: " & Badmsg)

        Send_MDMF_MWI_BadCheckSum = AI7280DRV.CID_Send(deviceid, 1)
        If Send_MDMF_MWI_BadCheckSum <> 0 Then Exit Function

        Return Send_MDMF_MWI_BadCheckSum
    End Function


    ' Function to send an MDMF Absence Message. Note DateTime and NumberReason and
    ' NameReason are paramters here.
    Function Send_MDMF_Absence(ByVal deviceid As Long, ByVal DateTime As String, ByVal NumberReason As String, ByVal NameReason As String) As Long

        Dim DataSent As Long

        Send_MDMF_Absence = AI7280DRV.CID_ClearMessage()
        If Send_MDMF_Absence <> 0 Then Exit Function

        Send_MDMF_Absence = AI7280DRV.CID_Set_FSK(1, 1300, 1, 2100, 1200)
        If Send_MDMF_Absence <> 0 Then Exit Function

        ' Only MarkIdles or Flags before Sync Signal, 10 Idles or Flags after Message Checksum
        ' 1 required Mark Idle or Flag before the start of message

        Send_MDMF_Absence = AI7280DRV.CID_Set_MessageFormat(180, 180, 10, 1)
        If Send_MDMF_Absence <> 0 Then Exit Function

        Send_MDMF_Absence = AI7280DRV.CID_MDMF_Set_MessageType(&H80)
        If Send_MDMF_Absence <> 0 Then Exit Function

        Send_MDMF_Absence = AI7280DRV.CID_MDMF_Add_DateTime(DateTime)
        If Send_MDMF_Absence <> 0 Then Exit Function

        Send_MDMF_Absence = AI7280DRV.CID_MDMF_Add_NumAbsence(NumberReason)
        If Send_MDMF_Absence <> 0 Then Exit Function


        Send_MDMF_Absence = AI7280DRV.CID_Set_DTAS(2130, 2750, 1, 1, 80)
        If Send_MDMF_Absence <> 0 Then Exit Function

        Send_MDMF_Absence = AI7280DRV.CID_MDMF_Add_NameAbsence(NameReason)
        If Send_MDMF_Absence <> 0 Then Exit Function

        Send_MDMF_Absence = AI7280DRV.CID_Set_ACKDetector(500, "AD", 0.02, 2)
        If Send_MDMF_Absence <> 0 Then Exit Function

        Send_MDMF_Absence = AI7280DRV.CID_Set_TimingToData(250)
        If Send_MDMF_Absence <> 0 Then Exit Function

        Send_MDMF_Absence = AI7280DRV.CID_Send(deviceid, 8, DataSent)
        If Send_MDMF_Absence <> 0 Then Exit Function

        If DataSent <> 0 Then
            MsgBox("Data sent OK")
        Else
            MsgBox("Data was not transmitted")
        End If

        ' Check to see whether an ACK was detected
        Dim ACKKey As String        ' Stores the key detected
        Dim ACKFreq1 As Single      ' Stores the freq detected
        Dim ACKLevel1 As Single     ' Stores the level detected
        Dim ACKFreq2 As Single      ' As above, but 2nd freq
        Dim ACKLevel2 As Single
        Dim StartTime As Single
        Dim StopTime As Single
        ACKKey = Space(1)

        Send_MDMF_Absence = AI7280DRV.CID_Get_ACK_Info(ACKKey, ACKFreq1, ACKFreq2, ACKLevel1, ACKLevel2, StartTime, StopTime)
        If Send_MDMF_Absence <> 0 Then Exit Function

        If Len(ACKKey) > 0 And ACKKey <> " " Then
            MsgBox("Digit " & ACKKey & " detected!")
        Else
            MsgBox("No ACK Detected!")
        End If

        Return Send_MDMF_Absence

    End Function


    ' Function to send the DTMF Caller ID
    Function Send_DTMF_CallerID(ByVal deviceid As Long) As Long

        Send_DTMF_CallerID = AI7280DRV.CID_ClearMessage()
        If Send_DTMF_CallerID <> 0 Then Exit Function

        Send_DTMF_CallerID = AI7280DRV.CID_Set_RPAS(100, 80, 48, 300, 0, 0)
        If Send_DTMF_CallerID <> 0 Then Exit Function

        Send_DTMF_CallerID = AI7280DRV.CID_Set_Ring(22, 60, 48, 0, 0)
        If Send_DTMF_CallerID <> 0 Then Exit Function

        Send_DTMF_CallerID = AI7280DRV.CID_Set_NumRings(2)
        If Send_DTMF_CallerID <> 0 Then Exit Function

        Send_DTMF_CallerID = AI7280DRV.CID_Set_RingCadence(1, 2000, 4000, 1, 1, 1, 1)
        If Send_DTMF_CallerID <> 0 Then Exit Function

        Send_DTMF_CallerID = AI7280DRV.CID_Set_DTMF(1, 1, 75, 75, 0)
        If Send_DTMF_CallerID <> 0 Then Exit Function

        ' set DTMF StopCode to C
        Send_DTMF_CallerID = AI7280DRV.CID_DTMF_Set_StopCode("C")
        If Send_DTMF_CallerID <> 0 Then Exit Function

        Send_DTMF_CallerID = AI7280DRV.CID_DTMF_AddParameter("A", "5550123")
        If Send_DTMF_CallerID <> 0 Then Exit Function

        Send_DTMF_CallerID = AI7280DRV.CID_Set_TimingToData(500)
        If Send_DTMF_CallerID <> 0 Then Exit Function

        Send_DTMF_CallerID = AI7280DRV.CID_Set_TimingToRing(800)
        If Send_DTMF_CallerID <> 0 Then Exit Function

        Send_DTMF_CallerID = AI7280DRV.CID_Send(deviceid, 7)
        If Send_DTMF_CallerID <> 0 Then Exit Function

    End Function


    ' Function to set up the SMS Protocol and send a message.
    Function Execute_Standard_SMS_Sequence(ByVal deviceid As Long, ByVal DateTime As String, ByVal CallingNum As String) As Long

        Dim TimedOut As Long
        Dim MsgReceived As Long
        Dim FoundOffHook As Long
        Dim CSDetected As Long
        Dim NumTLDataBytes As Long
        Dim DLLMsgLength As Long
        Dim TotalBytes As Long
        Dim DLLXSum As Long
        Dim Data() As Byte
        Dim DLLMsgType As Long
        Dim XSumOK As Long
        Dim NumFrameErrs As Long

        Dim FSKLevel As Single
        Dim StartTime As Single
        Dim StopTime As Single

        ' Our message
        Dim EstablishMessage() As Byte

        ' To set up DTMF Receiver constantly running, call the following function
        Execute_Standard_SMS_Sequence = AI7280DRV.CID_Set_RPAS(100, 80, 48, 300, 0, 0)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        ' This means no ring is transmitted in response to a CID_Send function
        Execute_Standard_SMS_Sequence = AI7280DRV.CID_Set_NumRings(0)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        ' This says that if we're sending a Caller ID message we'll be doing MDMF style
        Execute_Standard_SMS_Sequence = AI7280DRV.CID_ClearMessage()
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        Execute_Standard_SMS_Sequence = AI7280DRV.CID_Set_FSK(1, 1300, 1, 2100, 1200)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        Execute_Standard_SMS_Sequence = AI7280DRV.CID_MDMF_Set_MessageType(&H80)    ' set message type to MDMF
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        Execute_Standard_SMS_Sequence = AI7280DRV.CID_MDMF_Add_DateTime(DateTime)   ' add date/time to message
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        Execute_Standard_SMS_Sequence = AI7280DRV.CID_MDMF_Add_CallingNum(CallingNum) ' add number to message
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        ' Wait 200ms after CID_Send before sending V.23 tones
        Execute_Standard_SMS_Sequence = AI7280DRV.CID_Set_TimingToData(200)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        ' Now set up the SMS Protocol
        Execute_Standard_SMS_Sequence = AI7280DRV.SMS_Reset_Timer(deviceid)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        Execute_Standard_SMS_Sequence = AI7280DRV.SMS_Set_RXProtocol(1)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        Execute_Standard_SMS_Sequence = AI7280DRV.SMS_Set_TXMessageFormat(0, 80, 10, 1)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        Execute_Standard_SMS_Sequence = AI7280DRV.SMS_Set_FSK(1, 1300, 1, 2100, 1200)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        Execute_Standard_SMS_Sequence = AI7280DRV.SMS_Set_MinFSKLevel(0.08)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        ' Now send the Calling Num and sequence
        Execute_Standard_SMS_Sequence = AI7280DRV.CID_Send(deviceid, 7)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        ' Wait for the phone to go off hook
        Execute_Standard_SMS_Sequence = AI7280DRV.Wait_For_HookState(deviceid, 3000, 1, FoundOffHook)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        If FoundOffHook = 0 Then
            MsgBox("Phone didn't go off hook")
            Exit Function
        End If

        ' Now receive some data (Do we get an Establish Message)
        Execute_Standard_SMS_Sequence = AI7280DRV.SMS_Receive(deviceid, 5000, 1, MsgReceived, TimedOut)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        If MsgReceived = 0 Then
            MsgBox("No Establish message received")
            Exit Function
        End If

        ' Info about the Data Message
        Execute_Standard_SMS_Sequence = AI7280DRV.SMS_Get_RXMessageInfo(deviceid, CSDetected, TotalBytes, NumTLDataBytes, FSKLevel, StartTime, StopTime)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function
        If TotalBytes < 3 Then
            MsgBox("Fewer than three bytes in Establish message, aborting")
            Exit Function
        End If

        ' Set length of buffer so that us or the SMS_Get_RXData func doesn't cock up
        If NumTLDataBytes > 0 Then
            ReDim Data(0 To NumTLDataBytes - 1)
        Else
            ReDim Data(0)
        End If

        Execute_Standard_SMS_Sequence = AI7280DRV.SMS_Get_RXData(deviceid, DLLMsgType, DLLMsgLength, DLLXSum, XSumOK, NumFrameErrs, Data(0), NumTLDataBytes, 0)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        If DLLMsgType <> &H93 Or XSumOK = 0 Or NumFrameErrs <> 0 Then
            MsgBox("Invalid Establish Message, aborting")
            Exit Function
        End If

        ' So now we've successfully sent a request and received an establish message, let's send
        ' the lawful intercept message, wait for the ACK and then finish
        ReDim EstablishMessage(29)

        EstablishMessage(0) = &H4                         '  4   start of IRI header
        EstablishMessage(1) = &HB                         ' 11   length of IRI
        EstablishMessage(2) = &H91                        ' 145  IRI type is warrant information
        '    ==== Begin Warrant Information Parameters ====
        EstablishMessage(3) = &H80                        ' 128  parameter 0 begin warrant information parameters
        EstablishMessage(4) = &H0                         '  0   parameter 1 length of warrant information parameters
        EstablishMessage(5) = &H11                        ' 17   parameter 2 version
        '    ==== Begin Lawful Intercept Parameters ====
        EstablishMessage(6) = &H10                        ' 16   parameter 0 begin lawful intercept parameters
        EstablishMessage(7) = &H32                        ' 50   parameter 1 length of lawful intercept parameters
        EstablishMessage(8) = CByte(15 * 16 + 4)          ' 244  parameter 2 length of warrant ID char 1 and 2
        EstablishMessage(9) = &H0                         ' 0    parameter 3 option
        EstablishMessage(10) = &HF0                       ' 240  parameter 4 lawful intercept state
        EstablishMessage(11) = &H20                       ' 32   parameter 5 warrant ID char 1
        EstablishMessage(12) = &H20                       ' 32   parameter 6 warrant ID char 2

        EstablishMessage(13) = CByte(5 * 16 + 0)          '  80   Target ID parameter 0 begin target ID parameters
        EstablishMessage(14) = CByte(8 * 16 + 1)          ' (129) Target ID parameter 1 length of target ID parameters
        EstablishMessage(15) = CByte(9 * 16 + 0)          ' (144) Target ID parameter 2 Type 0    CO line information
        EstablishMessage(16) = CByte(6 * 16 + 2)          ' (98) Target ID parameter 3 Length of CO line information
        EstablishMessage(17) = CByte(0 * 16 + 0)          ' 0
        EstablishMessage(18) = CByte(0 * 16 + 12)         ' 12
        EstablishMessage(19) = CByte(12 * 16 + 8)         ' (200) Target ID parameter 4 numberOfDigits
        EstablishMessage(20) = CByte(3 * 16 + 2)          ' (50)  Target ID parameter 5 switchType
        EstablishMessage(21) = CByte(9 * 16 + 11)         ' (155) Target ID parameter 5 switchNum
        EstablishMessage(22) = CByte(15 * 16 + 13)        ' (253) Target ID parameter 5 lineNum
        EstablishMessage(23) = CByte(0 * 16 + 6)          '  6  Target ID parameter 5 switchState
        EstablishMessage(24) = CByte(5 * 16 + 13)         ' (93)  Target ID parameter 3 Length of CO line information
        EstablishMessage(25) = CByte(13 * 16 + 15)        ' (223) Target ID parameter 4 CO phone num dig 1 2
        EstablishMessage(26) = CByte(7 * 16 + 2)          ' (114) Target ID parameter 5 CO phone num dig 3 4
        EstablishMessage(27) = CByte(3 * 16 + 6)          ' (54)  Target ID parameter 5 CO phone num dig 5 6
        EstablishMessage(28) = CByte(3 * 16 + 9)          ' (57)  Target ID parameter 5 CO phone num dig 7 8
        EstablishMessage(29) = CByte(0 * 16 + 4)          ' 4     Target ID parameter 5 CO phone num dig 9 10

        Execute_Standard_SMS_Sequence = AI7280DRV.SMS_Set_TXMessage(&H91, EstablishMessage(0), UBound(EstablishMessage) + 1)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        ' Send message, wait 200ms for turnaround and always leave line in On-hook state
        Execute_Standard_SMS_Sequence = AI7280DRV.SMS_Send(deviceid, 200, 1)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        ' Now receive some data (Do we get an ACK Message)
        Execute_Standard_SMS_Sequence = AI7280DRV.SMS_Receive(deviceid, 5000, 1, MsgReceived, TimedOut)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        If MsgReceived = 0 Then
            MsgBox("No ACK message received")
            Exit Function
        End If

        ' Info about the Data Message
        Execute_Standard_SMS_Sequence = AI7280DRV.SMS_Get_RXMessageInfo(deviceid, CSDetected, TotalBytes, NumTLDataBytes, FSKLevel, StartTime, StopTime)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function
        If TotalBytes < 3 Then
            MsgBox("Fewer than three bytes in ACK message, aborting")
            Exit Function
        End If

        ' Set length of buffer so that us or the SMS_Get_RXData func doesn't cock up
        If NumTLDataBytes > 0 Then
            ReDim Data(0 To NumTLDataBytes - 1)
        Else
            ReDim Data(0)
        End If

        Execute_Standard_SMS_Sequence = AI7280DRV.SMS_Get_RXData(deviceid, DLLMsgType, DLLMsgLength, DLLXSum, XSumOK, NumFrameErrs, Data(0), NumTLDataBytes)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        ' See if we got an ACK back
        If DLLMsgType <> &H95 Or XSumOK = 0 Or NumFrameErrs <> 0 Then
            MsgBox("Invalid ACK Message, aborting")
            Exit Function
        End If

        ' Let's send an empty Data message.
        ReDim EstablishMessage(0)
        Execute_Standard_SMS_Sequence = AI7280DRV.SMS_Set_TXMessage(&H94, EstablishMessage(0), 0)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function

        ' 300ms pause after previous message and leave line in On-hook state
        Execute_Standard_SMS_Sequence = AI7280DRV.SMS_Send(deviceid, 300, 1)
        If Execute_Standard_SMS_Sequence <> 0 Then Exit Function


    End Function

    ' Setup and run a global program on the 7280
    Function Run_GlobalProgramOn7280(ByVal deviceid As Long) As Long
        ' This function runs a global program on the 7280 and waits until it is done.

        Dim Opcodes As String
        Dim ProgStatus As Long

        Opcodes = ""
        Opcodes = Opcodes & "BUF1X1"
        Opcodes = Opcodes & "TIN1HN196" '(I/O2=1)
        Opcodes = Opcodes & "TIN1HN197" ' (I/O7=1 (Green on))
        Opcodes = Opcodes & "TIN24HN198"
        Opcodes = Opcodes & "TIN0.001HN199"

        Opcodes = Opcodes & "TIN2HN197"
        Opcodes = Opcodes & "TIN36HN198"
        Opcodes = Opcodes & "TIN1000HN199"

        Opcodes = Opcodes & "TIN0.4093GN10011"
        Opcodes = Opcodes & "TIN0.4093GN10012"

        Opcodes = Opcodes & "TIN2100GN10013" ' R3 = 2100: OffHook Freq
        Opcodes = Opcodes & "TIN1300GN10014" ' R4 = 1300: OffHook Freq
        Opcodes = Opcodes & "TIN0.000833GN10015" ' R5 = 0.000833: Click delay
        Opcodes = Opcodes & "TIN0.000833GN10016" ' R6 = 0.000833: Click delay

        Opcodes = Opcodes & "TIN60GN10017"
        Opcodes = Opcodes & "TIN22GN10018"
        Opcodes = Opcodes & "TIN0GN10019"
        Opcodes = Opcodes & "TIN60GN10020"
        Opcodes = Opcodes & "TIN22GN10021"
        Opcodes = Opcodes & "TIN0GN10022"
        Opcodes = Opcodes & "TIN0.25GN10023"
        Opcodes = Opcodes & "TIN0GN10024"
        Opcodes = Opcodes & "TIN440GN10025" ' 440Hz freq
        Opcodes = Opcodes & "TIN350GN10026" ' 350Hz freq
        Opcodes = Opcodes & "TIN0.25GN10027"
        Opcodes = Opcodes & "TIN0.25GN10028"
        Opcodes = Opcodes & "TIN2130GN10029"
        Opcodes = Opcodes & "TIN2750GN10030"
        Opcodes = Opcodes & "TIN0.2GN10031"
        Opcodes = Opcodes & "TIN2GN10032"
        Opcodes = Opcodes & "TIN17GN10033"

        Opcodes = Opcodes & "TIN1HN119"
        Opcodes = Opcodes & "TIN1HN121"
        Opcodes = Opcodes & "TIN0HN120"
        Opcodes = Opcodes & "TIN0HN130"
        Opcodes = Opcodes & "TIN0HN131"


        Opcodes = Opcodes & "TIN1HN129"


        ' RINGING PORTION
        Opcodes = Opcodes & "THN54"
        Opcodes = Opcodes & "VN6AEIN0JFIN00474"

        Opcodes = Opcodes & "TIN300HN124" '(Wait 300mS to reduce false rings)
        Opcodes = Opcodes & "THN54"
        Opcodes = Opcodes & "VN6JFIN00500"

        Opcodes = Opcodes & "TIN0HN124"

        Opcodes = Opcodes & "THN54"

        Opcodes = Opcodes & "VN6AEIN0JFIN00533"

        Opcodes = Opcodes & "TIN180HN122"
        Opcodes = Opcodes & "THN54"
        Opcodes = Opcodes & "VN6JFIN00560"

        Opcodes = Opcodes & "TIN80HN122"

        Opcodes = Opcodes & "TIN128HN125"

        Opcodes = Opcodes & "TIN33HN125"
        Opcodes = Opcodes & "TIN1HN125"
        Opcodes = Opcodes & "TIN8HN125"
        Opcodes = Opcodes & "TIS""02051613""HS127" '(Transmit Data)

        Opcodes = Opcodes & "TIN2HN125"
        Opcodes = Opcodes & "TIN11HN125"
        Opcodes = Opcodes & "TIS""0456-789123""HS127" '(Transmit Data)

        Opcodes = Opcodes & "TIN7HN125"

        Opcodes = Opcodes & "TIN8HN125"
        Opcodes = Opcodes & "TIS""A.Caller""HS127" '(Transmit Data)

        Opcodes = Opcodes & "TIN1HN128"

        Opcodes = Opcodes & "TIN10HN122"

        Opcodes = Opcodes & "SJIN15"
        Opcodes = Opcodes & "JUIN00733"
        Opcodes = Opcodes & "ZS0ZS0THN54"

        Opcodes = Opcodes & "GN10091"
        Opcodes = Opcodes & "TGN10091"
        Opcodes = Opcodes & "VN6AEIN0JFIN00778"

        Opcodes = Opcodes & "TIN0HN44"
        Opcodes = Opcodes & "THN44"
        Opcodes = Opcodes & "GN10090"
        Opcodes = Opcodes & "TIN-1HN46"
        Opcodes = Opcodes & "TIN-1HN47"
        Opcodes = Opcodes & "TIN-1GN10092"
        Opcodes = Opcodes & "TIN-1GN10093"
        Opcodes = Opcodes & "TIN-1GN10094"
        Opcodes = Opcodes & "TIN-1GN10095"
        Opcodes = Opcodes & "TIN-1GN10100"
        Opcodes = Opcodes & "TIN-1GN10101"
        Opcodes = Opcodes & "TIN-1GN10102"
        Opcodes = Opcodes & "TIN-1GN10103"
        Opcodes = Opcodes & "TIN-1GN10104"
        Opcodes = Opcodes & "TIN-1GN10105"
        Opcodes = Opcodes & "TIN0GN3"
        Opcodes = Opcodes & "THN147GN4"
        Opcodes = Opcodes & "THN151GN5"
        Opcodes = Opcodes & "THN149GN6"
        Opcodes = Opcodes & "TIN0HN147"
        Opcodes = Opcodes & "TIN0HN43"

        Opcodes = Opcodes & "TIN1GN10010"
        Opcodes = Opcodes & "ZL3L2THN54"
        Opcodes = Opcodes & "VN6JFIN01033"
        Opcodes = Opcodes & "ZS3TIN0HN111"
        Opcodes = Opcodes & "JUIN01730"
        Opcodes = Opcodes & "TVN303GN1TGN1VN6AEIN1JFIN01072JUIN00995"
        Opcodes = Opcodes & "TIN0HN111"
        Opcodes = Opcodes & "TIN2GN10010"
        Opcodes = Opcodes & "TIN0VN6TIN200VN6WVN6"
        Opcodes = Opcodes & "TIN1.9379HN87"
        Opcodes = Opcodes & "TIN100HN86"
        Opcodes = Opcodes & "TIN0HN89"
        Opcodes = Opcodes & "TIN0HN88"
        Opcodes = Opcodes & "TIN1HN85"
        Opcodes = Opcodes & "TIN0VN6TIN499VN6WVN6"

        Opcodes = Opcodes & "TIN3GN10010"
        Opcodes = Opcodes & "TIN0HN95"
        Opcodes = Opcodes & "TIN0HN109"
        Opcodes = Opcodes & "TGN10011HN98"
        Opcodes = Opcodes & "TGN10012HN99"
        Opcodes = Opcodes & "TGN10013HN96"
        Opcodes = Opcodes & "TGN10014HN97"
        Opcodes = Opcodes & "TGN10015HN100"
        Opcodes = Opcodes & "TGN10016HN101"
        Opcodes = Opcodes & "TIN0HN102"
        Opcodes = Opcodes & "TIN0HN104"
        Opcodes = Opcodes & "TIN0HN105"
        Opcodes = Opcodes & "TIN1HN106"

        Opcodes = Opcodes & "TIN1HN95"
        Opcodes = Opcodes & "THN44GN10102"
        Opcodes = Opcodes & "TIN1VN6SJIN0SATHN108"
        Opcodes = Opcodes & "VN6AEIN0JFIN01392"
        Opcodes = Opcodes & "THN44GN10103SOBUF4SOSRX4SQ"
        Opcodes = Opcodes & "TIN0HN95"
        Opcodes = Opcodes & "TIN0HN106"
        Opcodes = Opcodes & "TIN4GN10010"
        Opcodes = Opcodes & "TIN0HN45"
        Opcodes = Opcodes & "THN54"

        Opcodes = Opcodes & "VN6JFIN01470"
        Opcodes = Opcodes & "TIN0HN85"
        Opcodes = Opcodes & "JUIN01765"
        Opcodes = Opcodes & "THN45"
        Opcodes = Opcodes & "VN6ALIN0.3JFIN01503"

        Opcodes = Opcodes & "JUIN01436"

        Opcodes = Opcodes & "TIN0HN85"
        Opcodes = Opcodes & "TIN0HN45"
        Opcodes = Opcodes & "THN54"

        Opcodes = Opcodes & "VN6JFIN01553"
        Opcodes = Opcodes & "TIN0HN85"
        Opcodes = Opcodes & "JUIN01765"
        Opcodes = Opcodes & "THN45"
        Opcodes = Opcodes & "VN6ALIN0.3JFIN01586"
        Opcodes = Opcodes & "JUIN01519"

        Opcodes = Opcodes & "TIN5GN10010"
        Opcodes = Opcodes & "ZL3L3THN54"
        Opcodes = Opcodes & "VN6JFIN01640"
        Opcodes = Opcodes & "ZS3TIN0HN111"
        Opcodes = Opcodes & "JUIN01778"
        Opcodes = Opcodes & "TVN303GN1TGN1VN6AEIN1JFIN01679"
        Opcodes = Opcodes & "JUIN01602"

        Opcodes = Opcodes & "TIN0HN111"

        Opcodes = Opcodes & "TIN6GN10010"

        Opcodes = Opcodes & "JUIN01827JUIN01827TIN101GN10010TIN102GN10010JUIN01827TIN104GN10010TIN105GN10010TIN106GN10010JUIN01827JUIN01827JUIN01827JUIN01827"
        Opcodes = Opcodes & "THN46GN10092THN47GN10093"
        Opcodes = Opcodes & "THN44GN10104"

        Opcodes = Opcodes & "TGN10100VN6AGIN0JFIN01901"

        ' HookOff:
        Opcodes = Opcodes & "THN182GN10101TIN99HN174TGN10050VN6AEIN4JFIN01956TIN2GN10050JUIN01975TIN0HN46TIN1GN10005TGN4HN147TGN5HN151TGN6HN149TIN1HN196TGN3VN6JFIN02036"
        Opcodes = Opcodes & "JUIN02036"


        ' HookOn
        Opcodes = Opcodes & "ZS0ZR1"
        Opcodes = Opcodes & "ZS0SRX2"
        Opcodes = Opcodes & "TIN0HN111TGN10021HN112TGN10020HN113TGN10022HN115TIN1HN111TIN0VN6TIN250VN6WVN6TIN0HN111ZS0X3TIN0HN111TGN10018HN112TGN10017HN113TGN10019HN115TIN1HN111TIN0VN6TIN2000VN6WVN6TIN0HN111TIN0VN6TIN1VN6WVN6"
        Opcodes = Opcodes & "ZS0"

        Run_GlobalProgramOn7280 = AI7280DRV.Set_TelIntFeed(deviceid, 55, 26, 0)
        If Run_GlobalProgramOn7280 <> 0 Then Exit Function
        AI7280DRV.Waitms(500)
        Run_GlobalProgramOn7280 = AI7280DRV.Set_TelIntDisconnect(deviceid, 1)
        If Run_GlobalProgramOn7280 <> 0 Then Exit Function
        AI7280DRV.Waitms(300)
        Run_GlobalProgramOn7280 = AI7280DRV.Set_TelIntDisconnect(deviceid, 0)
        If Run_GlobalProgramOn7280 <> 0 Then Exit Function
        AI7280DRV.Waitms(200)

        Run_GlobalProgramOn7280 = AI7280DRV.Run_GlobalProgram(deviceid, 2, Opcodes)
        If Run_GlobalProgramOn7280 <> 0 Then Exit Function

        ' Wait for thing to end
        Run_GlobalProgramOn7280 = AI7280DRV.Get_GlobalProgramStatus(deviceid, 2, ProgStatus)
        If Run_GlobalProgramOn7280 <> 0 Then Exit Function

        Do While ProgStatus <> 0
            Run_GlobalProgramOn7280 = AI7280DRV.Get_GlobalProgramStatus(deviceid, 2, ProgStatus)
            If Run_GlobalProgramOn7280 <> 0 Then Exit Function
            AI7280DRV.Waitms(400)
        Loop

        Run_GlobalProgramOn7280 = AI7280DRV.Halt_GlobalProgram(deviceid)
        If Run_GlobalProgramOn7280 <> 0 Then Exit Function

        Run_GlobalProgramOn7280 = AI7280DRV.Set_TelIntDisconnect(deviceid, 1)
        If Run_GlobalProgramOn7280 <> 0 Then Exit Function
        AI7280DRV.Waitms(200)
        Run_GlobalProgramOn7280 = AI7280DRV.Set_TelIntDisconnect(deviceid, 0)
        If Run_GlobalProgramOn7280 <> 0 Then Exit Function
        AI7280DRV.Waitms(200)
        Run_GlobalProgramOn7280 = AI7280DRV.Set_TelIntFeed(deviceid, 48, 26, 0)
        If Run_GlobalProgramOn7280 <> 0 Then Exit Function
    End Function
End Module
