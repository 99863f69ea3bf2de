''' <summary>
''' A Windows form connects to an AI-7280 through AI7280DRV on a user-entered COM port, shows the
''' unit's version details, and lets buttons send caller-ID and SMS example sequences through
''' CID_SMS_Examples. The device handle mDeviceId is shared by every handler, and -1 marks no open
''' device. A successful connect enables the button panel, while disconnecting or closing the form
''' closes the device and resets the handle. Each send button passes its integer result to ECode,
''' which reports nonzero codes. Strings returned by the DLL are written into space-filled buffers
''' and then cut at the first null character.
''' </summary>
Public Class frmMain
    Dim mDeviceId As Long = -1

    ''' <summary>
    ''' Truncates the string just before the first null character, so "AB" &amp; vbNullChar &amp; "
    ''' " becomes "AB". A null at index 2 gives Mid$(Dirty, 1, 2), because Mid$ is 1-based. A string
    ''' with no null is left unchanged.
    ''' </summary>
    Private Sub CleanString(ByRef Dirty As String)
        Dim lStr As Long
        lStr = Dirty.IndexOf(vbNullChar)

        If lStr >= 0 Then
            Dirty = Mid$(Dirty, 1, lStr)
        End If
    End Sub


    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Close Device before exiting...
        If mDeviceId > 0 Then
            AI7280DRV.Close_Device(mDeviceId)
            mDeviceId = -1
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim nDLLMajor As Integer
        Dim nDLLminor As Integer

        ' Index 1 is the default signal type, which is later passed unchanged to Send_SDMF_Num.
        cbo_SignalType.SelectedIndex = 1

        ' Any failure, including the DLL not loading on its first call, jumps to vbErr. The line
        ' that enables btnConnect is then skipped.
        On Error GoTo vbErr

        AI7280DRV.Get_DLLVer(nDLLMajor, nDLLminor)
        Me.Text = "AI-7280 DLL VB.net 2005 Express Example (DLL Version " & Format(nDLLMajor) & "." & Format(nDLLminor) & ")"

        btnConnect.Enabled = True

        Exit Sub
vbErr:
        MsgBox("Error: AI7280DRV.dll could not be located!  Make sure this file is in the Windows System32 directory (or the application path) and try again", MsgBoxStyle.Critical)
    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        Dim err As Integer
        Dim ComPort As Integer
        Dim sError As String
        Dim Version As String
        Dim HWVersion As String
        Dim SerialNumber As String
        Dim UnitID As String

        ' Val returns 0 for text that does not start with a number.
        ComPort = Val(txt_Port.Text)

        ' A return value of zero means the device opened, and any other value is an error code.
        err = AI7280DRV.Open_Device(mDeviceId, ComPort, "")

        If err <> 0 Then
            'device failed to open!
            sError = Space(300)
            AI7280DRV.Get_ErrorDesc(err, sError)
            CleanString(sError)

            MsgBox("Error connecting to AI-7280: " & sError, MsgBoxStyle.OkOnly)
            ' Resetting the handle stops later calls and the closing handler from using a failed
            ' handle.
            mDeviceId = -1
        Else
            ' Each buffer is 200 characters and is filled in by Get_DeviceVer.
            Version = Space(200)
            HWVersion = Space(200)
            SerialNumber = Space(200)
            UnitID = Space(200)

            Me.txt_UnitInfo.Text = ""
            ' If this call fails, only a message is shown, and the device stays connected with its
            ' buttons enabled.
            err = AI7280DRV.Get_DeviceVer(mDeviceId, Version, HWVersion, SerialNumber, UnitID)
            If err <> 0 Then
                MsgBox("Error [" & Format(err) & "] in Get_DeviceVer")
            Else
                CleanString(Version)
                CleanString(HWVersion)
                CleanString(SerialNumber)
                CleanString(UnitID)
                Me.txt_UnitInfo.Text = "Serial Number: " & SerialNumber & ControlChars.NewLine & _
                "Hardware Version: " & HWVersion & ControlChars.NewLine & _
                "Software Version: " & Version & ControlChars.NewLine & _
                "Unit ID:" & UnitID & ControlChars.NewLine
            End If

            ' The send buttons become usable only after Open_Device has succeeded.
            panel_Buttons.Enabled = True
            btn_Disconnect.Enabled = True
            btnConnect.Enabled = False
        End If
    End Sub

    Private Sub btn_Disconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Disconnect.Click
        AI7280DRV.Close_Device(mDeviceId)
        mDeviceId = -1
        btnConnect.Enabled = True
        btn_Disconnect.Enabled = False
        panel_Buttons.Enabled = False
        txt_UnitInfo.Text = ""
    End Sub


    ''' <summary>
    ''' Zero means success and shows nothing. Any other code is looked up with Get_ErrorDesc and
    ''' shown together with its number.
    ''' </summary>
    Private Sub ECode(ByVal Errorcode As Integer)
        Dim sError As String

        If Errorcode <> 0 Then
            sError = Space(300)
            AI7280DRV.Get_ErrorDesc(Errorcode, sError)
            CleanString(sError)
            MsgBox("DLL Error [" & Format(Errorcode) & "] occured: " & sError, MsgBoxStyle.OkOnly)
        End If
    End Sub

    Private Sub btn_SDMF_Number_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SDMF_Number.Click
        ECode(CID_SMS_Examples.Send_SDMF_Num(mDeviceId, txt_DateTime.Text, txt_CallingNum.Text, cbo_SignalType.SelectedIndex))
    End Sub

    ''' <summary>
    ''' Each pair of checkboxes is kept opposite. Setting the partner fires its handler, which
    ''' assigns this box the value it already has, so the chain of events stops.
    ''' </summary>
    Private Sub chk_NumberPrivate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_NumberPrivate.CheckedChanged
        chk_NumberUnavail.Checked = Not chk_NumberPrivate.Checked
    End Sub

    Private Sub chk_NumberUnavail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_NumberUnavail.CheckedChanged
        chk_NumberPrivate.Checked = Not chk_NumberUnavail.Checked
    End Sub

    Private Sub chk_NamePrivate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_NamePrivate.CheckedChanged
        chk_NameUnavail.Checked = Not chk_NamePrivate.Checked
    End Sub

    Private Sub chk_NameUnavail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_NameUnavail.CheckedChanged
        chk_NamePrivate.Checked = Not chk_NameUnavail.Checked
    End Sub

    Private Sub btn_SDMF_Absence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SDMF_Absence.Click
        ' Sends "P" when the number is marked private and "O" otherwise.
        ECode(CID_SMS_Examples.Send_SDMF_Absence_withRing(mDeviceId, txt_DateTime.Text, IIf(chk_NumberPrivate.Checked, "P", "O")))
    End Sub

    Private Sub btn_SDMF_VMWI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SDMF_VMWI.Click
        ' chkActivate decides whether the message-waiting indication is turned on or off.
        ECode(CID_SMS_Examples.Send_SDMF_VMWI_with_LR_DTAS(mDeviceId, chkActivate.Checked))
    End Sub

    Private Sub btn_MDMF_NameNum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_MDMF_NameNum.Click
        ECode(CID_SMS_Examples.Send_MDMF_CallingNameNum(mDeviceId, txt_DateTime.Text, txt_CallingNum.Text, txt_CallingName.Text))
    End Sub

    Private Sub btn_MDMF_BadXSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_MDMF_BadXSum.Click
        ECode(CID_SMS_Examples.Send_MDMF_MWI_BadCheckSum(mDeviceId, chkActivate.Checked))
    End Sub

    Private Sub btn_MDMF_Absence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_MDMF_Absence.Click
        ' The number and name each get their own "P" or "O" flag from their private checkboxes.
        ECode(CID_SMS_Examples.Send_MDMF_Absence(mDeviceId, txt_DateTime.Text, IIf(chk_NumberPrivate.Checked, "P", "O"), IIf(chk_NamePrivate.Checked, "P", "O")))
    End Sub

    Private Sub btn_DTMF_CID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DTMF_CID.Click
        ECode(CID_SMS_Examples.Send_DTMF_CallerID(mDeviceId))
    End Sub

    Private Sub btn_SMS_Sequence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SMS_Sequence.Click
        ECode(CID_SMS_Examples.Execute_Standard_SMS_Sequence(mDeviceId, txt_DateTime.Text, txt_CallingNum.Text))
    End Sub

    Private Sub btn_Global_Program_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Global_Program.Click
        ' Like every other send button, this passes only the current handle and reports the result
        ' through ECode.
        ECode(CID_SMS_Examples.Run_GlobalProgramOn7280(mDeviceId))
    End Sub

End Class
