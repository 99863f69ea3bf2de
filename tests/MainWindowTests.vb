<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test drives frmMain as a user does, with the stand-in driver from stubs/: the phone's
' events come from a line file, and what the unit sent is read from its log file.
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own empty temp files, because xUnit builds a new instance of the class
    ''' for every test, so no test sees another's line events or log.
    ''' </summary>
    Private ReadOnly LogFile As String = Path.GetTempFileName()
    Private ReadOnly LineFile As String = Path.GetTempFileName()
    ''' <summary>
    ''' Field initializers run before the constructor body, so the window is built before the
    ''' environment variables are set; only Show, and the driver calls it leads to, come after them.
    ''' </summary>
    Private ReadOnly Window As New frmMain

    Public Sub New()
        ' Environment variables are process-wide, and the assembly attribute turns off parallel
        ' runs, so no other test can repoint these paths while this one runs.
        Environment.SetEnvironmentVariable("AI7280_LOG", LogFile)
        Environment.SetEnvironmentVariable("AI7280_LINE", LineFile)
        Window.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Close comes before Dispose so the form's own closing logic runs;
        ' ClosingTheWindow_ClosesTheDevice depends on that logic sending Close_Device.
        Window.Close()
        Window.Dispose()
        File.Delete(LogFile)
        File.Delete(LineFile)
    End Sub

    ' Writes what the phone will do, then clicks Connect on port 0.
    Private Sub Connect(ByVal ParamArray LineEvents() As String)
        ' With no arguments this writes an empty line file, so the phone produces no events at
        ' all.
        File.WriteAllLines(LineFile, LineEvents)
        ' A message box from Connect means the open failed, and this assertion stops the test
        ' there.
        Assert.Empty(Click(Window.btnConnect))
    End Sub

    ' Clicks the button and gives the text of each message box that it shows, closing each.
    Private Function Click(ByVal Target As Button) As List(Of String)
        Dim Texts As New List(Of String)
        ' MessageBox.Show blocks the click until its box closes, so the boxes are found through
        ' the private MessageBoxForm type of the loaded Windows Forms assembly, and their text is
        ' read from its msgbox_text field.
        Dim TextField = GetType(Form).Assembly.GetType("System.Windows.Forms.MessageBox+MessageBoxForm").GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' A Windows Forms timer ticks through the message loop that a modal box runs, so the tick
        ' fires while PerformClick is still inside MessageBox.Show; every 50 ms it records and
        ' closes whatever boxes are open, keeping the order they appeared in.
        Using BoxCloser As New Timer With {.Interval = 50}
            AddHandler BoxCloser.Tick, Sub()
                                           ' ToList copies the open forms before any box is
                                           ' closed, since closing one changes
                                           ' Application.OpenForms during the loop.
                                           For Each Box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) TextField.DeclaringType.IsInstanceOfType(f)).ToList()
                                               Texts.Add(CStr(TextField.GetValue(Box)))
                                               Box.Close()
                                           Next
                                       End Sub
            BoxCloser.Start()
            ' PerformClick returns only after the handler and every box it showed have finished;
            ' leaving Using then disposes and stops the timer.
            Target.PerformClick()
        End Using
        Return Texts
    End Function

    ' The lines that the unit printed after Open_Device.
    Private Function Sent() As String()
        ' This assumes Connect, or a direct Open_Device call, wrote exactly one line first;
        ' Connect_OnAPortWithNoUnit reads the raw file instead, since there nothing may be
        ' written.
        Return File.ReadAllLines(LogFile).Skip(1).ToArray()
    End Function

    <Fact>
    Public Sub Start_ShowsDriverVersionAndEnablesConnect()
        ' Before any connect, only btnConnect is usable and the command panel stays off.
        Assert.Equal("AI-7280 DLL VB.net 2005 Express Example (DLL Version 1.0)", Window.Text)
        Assert.True(Window.btnConnect.Enabled)
        Assert.False(Window.panel_Buttons.Enabled)
    End Sub

    <Fact>
    Public Sub Connect_FillsUnitInfoAndEnablesTheButtons()
        Connect()
        Assert.Equal("Serial Number: STANDIN-0001" & vbCrLf & "Hardware Version: stand-in" & vbCrLf & "Software Version: 1.0 stand-in" & vbCrLf & "Unit ID:1" & vbCrLf, Window.txt_UnitInfo.Text)
        Assert.True(Window.panel_Buttons.Enabled)
        Assert.True(Window.btn_Disconnect.Enabled)
        Assert.False(Window.btnConnect.Enabled)
    End Sub

    <Fact>
    Public Sub Connect_OnAPortWithNoUnit_ShowsTheDriverError()
        ' Click is used directly rather than Connect, because Connect asserts that no box appears;
        ' the failed open must leave the log file empty.
        Window.txt_Port.Text = "5"
        Assert.Equal({"Error connecting to AI-7280: No unit answers on this port"}, Click(Window.btnConnect))
        Assert.True(Window.btnConnect.Enabled)
        Assert.False(Window.panel_Buttons.Enabled)
        Assert.Empty(File.ReadAllLines(LogFile))
    End Sub

    ' Module1 declares the same driver calls: they take the id back as the window holds it.
    <Fact>
    Public Sub Connect_ThroughModule1_GivesTheDeviceIdAsTheWindowDoes()
        ' DeviceId starts at -1, so finding 1 afterwards shows the call wrote the id back into the
        ' variable.
        Dim DeviceId As Long = -1
        Assert.Equal(0L, Module1.Open_Device(DeviceId, 0, ""))
        Assert.Equal(1L, DeviceId)
        Assert.Equal(0L, Module1.Close_Device(DeviceId))
        Assert.Equal({"Close_Device 1"}, Sent())
    End Sub

    <Fact>
    Public Sub Disconnect_ClosesTheDeviceAndClearsUnitInfo()
        Connect()
        ' Disconnect's boxes, if any, are closed by Click but not checked.
        Click(Window.btn_Disconnect)
        Assert.Equal({"Close_Device 1"}, Sent())
        Assert.Equal("", Window.txt_UnitInfo.Text)
        Assert.False(Window.panel_Buttons.Enabled)
        Assert.False(Window.btn_Disconnect.Enabled)
        Assert.True(Window.btnConnect.Enabled)
    End Sub

    <Fact>
    Public Sub SDMFNumber_SendsDateTimeAndNumberWithTheChosenSignalling()
        Connect()
        ' The chosen index decides the signalling, which shows as the Sig_Rev_Data label in the
        ' log.
        Window.cbo_SignalType.SelectedIndex = 5
        Assert.Empty(Click(Window.btn_SDMF_Number))
        Assert.Equal({"CID_Send 1 Sig_Rev_Data: 04 0F 30 31 30 31 30 31 30 31 35 35 35 31 32 33 34 00"}, Sent())
    End Sub

    <Fact>
    Public Sub SDMFNumber_WithNoDateTime_ShowsTheDriverError()
        Connect()
        ' With the date field empty, the driver rejects the data with error 3 and nothing is sent.
        Window.txt_DateTime.Text = ""
        Assert.Equal({"DLL Error [3] occured: Date and time must be 8 digits (MMDDhhmm)"}, Click(Window.btn_SDMF_Number))
        Assert.Empty(Sent())
    End Sub

    <Fact>
    Public Sub SDMFAbsence_SendsTheReasonOfTheCheckedBoxWithRing()
        Connect()
        ' The first click uses the form's starting checkbox state, the second uses
        ' chk_NumberUnavail; the two messages differ only in their last two bytes.
        Click(Window.btn_SDMF_Absence)
        Window.chk_NumberUnavail.Checked = True
        Click(Window.btn_SDMF_Absence)
        Assert.Equal({"CID_Send 1 Ring_Data: 04 09 30 31 30 31 30 31 30 31 50 1F",
                      "CID_Send 1 Ring_Data: 04 09 30 31 30 31 30 31 30 31 4F 20"}, Sent())
    End Sub

    <Fact>
    Public Sub SDMFVMWI_SendsOnOrOffAsActivateIsChecked()
        Connect()
        Window.chkActivate.Checked = True
        Click(Window.btn_SDMF_VMWI)
        Window.chkActivate.Checked = False
        Click(Window.btn_SDMF_VMWI)
        Assert.Equal({"CID_Send 1 Rev_DTAS_Data: 06 03 42 42 42 31",
                      "CID_Send 1 Rev_DTAS_Data: 06 03 6F 6F 6F AA"}, Sent())
    End Sub

    <Fact>
    Public Sub MDMFNameNum_SendsDateTimeNumberAndNameAfterOSI()
        Connect()
        Click(Window.btn_MDMF_NameNum)
        Assert.Equal({"CID_Send 1 OSI_Data: 80 1D 01 08 30 31 30 31 30 31 30 31 02 07 35 35 35 31 32 33 34 07 08 4A 6F 68 6E 20 44 6F 65 8E"}, Sent())
    End Sub

    <Fact>
    Public Sub MDMFBadXSum_ShowsBothChecksumsAndSendsTheBadMessage()
        Connect()
        ' The boxes come in display order: the checksum before and after the change, then both
        ' messages. Only the altered message reaches the log.
        Assert.Equal({"Old Checksum = 6F", "New Checksum = 79", "Good Msg: 82030B01006F" & vbCrLf & "Bad Msg: 82030B010079"},
                     Click(Window.btn_MDMF_BadXSum))
        Assert.Equal({"CID_Send 1 SendData: 82 03 0B 01 00 79"}, Sent())
    End Sub

    <Fact>
    Public Sub MDMFAbsence_ReportsTheACKDigitOrItsAbsence()
        ' The line file holds a single ack event, and the expectations show it answers only the
        ' first send; the second click reports both failures.
        Connect("ack D")
        Assert.Equal({"Data sent OK", "Digit D detected!"}, Click(Window.btn_MDMF_Absence))
        Assert.Equal({"Data was not transmitted", "No ACK Detected!"}, Click(Window.btn_MDMF_Absence))
        Assert.Equal("CID_Send 1 DTAS_ACK_Data: 80 10 01 08 30 31 30 31 30 31 30 31 04 01 50 08 01 50 35", Sent()(0))
    End Sub

    <Fact>
    Public Sub DTMFCallerID_SendsTheDigitsAfterRPAS()
        Connect()
        Assert.Empty(Click(Window.btn_DTMF_CID))
        Assert.Equal({"CID_Send 1 RPAS_Data: A5550123C"}, Sent())
    End Sub

    <Fact>
    Public Sub SMS_SendsTheInterceptMessageThenAnEmptyDataMessage()
        ' Events are listed in the order the sequence reads them: off hook, then one reply after
        ' each of its two sends.
        Connect("offhook", "sms 93 00 6D", "sms 95 00 6B")
        Assert.Empty(Click(Window.btn_SMS_Sequence))
        Assert.Equal({"CID_Send 1 RPAS_Data: 80 13 01 08 30 31 30 31 30 31 30 31 02 07 35 35 35 31 32 33 34 6E",
                      "SMS_Send 1: 91 1E 04 0B 91 80 00 11 10 32 F4 00 F0 20 20 50 81 90 62 00 0C C8 32 9B FD 06 5D DF 72 36 39 04 32",
                      "SMS_Send 1: 94 00 6C"}, Sent())
    End Sub

    <Theory>
    <InlineData("onhook", "Phone didn't go off hook")>
    <InlineData("offhook", "No Establish message received")>
    <InlineData("offhook|sms 93 00 6C", "Invalid Establish Message, aborting")>
    <InlineData("offhook|sms 93 00 6D", "No ACK message received")>
    Public Sub SMS_StopsWithItsOwnMessageWhereThePhoneFails(ByVal LineEvents As String, ByVal Message As String)
        ' InlineData takes one string, so "|" separates the events; each case lets the sequence
        ' get one step further before it stops with its own message.
        Connect(LineEvents.Split("|"c))
        Assert.Equal({Message}, Click(Window.btn_SMS_Sequence))
    End Sub

    <Fact>
    Public Sub GlobalProgram_RunsUntilHangUpThenRestoresTheFeed()
        ' The hang-up ends the global program, and the trailing ack event stays unread, which the
        ' last MDMF click confirms.
        Connect("offhook", "onhook", "ack D")
        Assert.Empty(Click(Window.btn_Global_Program))
        Assert.Equal({"Set_TelIntFeed 1: 55 V, 26 mA, voltage feed 0", "Set_TelIntDisconnect 1: 1", "Set_TelIntDisconnect 1: 0",
                      "Run_GlobalProgram 1: VTP 2, 2248 characters", "Halt_GlobalProgram 1",
                      "Set_TelIntDisconnect 1: 1", "Set_TelIntDisconnect 1: 0", "Set_TelIntFeed 1: 48 V, 26 mA, voltage feed 0"}, Sent())
        ' The program polled up to the hang-up and no further.
        Assert.Equal({"Data sent OK", "Digit D detected!"}, Click(Window.btn_MDMF_Absence))
    End Sub

    <Fact>
    Public Sub PrivateAndUnavailable_StayOpposite()
        ' No Connect is needed, because the checkbox coupling works on the form alone. Checking an
        ' Unavail box clears its Private partner, unchecking it sets the partner, and the name
        ' pair does not follow the number pair.
        Window.chk_NumberUnavail.Checked = True
        Window.chk_NameUnavail.Checked = True
        Assert.False(Window.chk_NumberPrivate.Checked)
        Assert.False(Window.chk_NamePrivate.Checked)
        Window.chk_NumberUnavail.Checked = False
        Assert.True(Window.chk_NumberPrivate.Checked)
        Assert.True(Window.chk_NameUnavail.Checked)
    End Sub

    <Fact>
    Public Sub ClosingTheWindow_ClosesTheDevice()
        Connect()
        ' Closing alone must close the device, with no Disconnect click first.
        Window.Close()
        Assert.Equal({"Close_Device 1"}, Sent())
    End Sub
End Class
