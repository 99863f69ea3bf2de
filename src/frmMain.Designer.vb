<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnConnect = New System.Windows.Forms.Button
        Me.txt_Port = New System.Windows.Forms.TextBox
        Me.lbl_Label = New System.Windows.Forms.Label
        Me.btn_Disconnect = New System.Windows.Forms.Button
        Me.txt_UnitInfo = New System.Windows.Forms.TextBox
        Me.gb_CallerIDVars = New System.Windows.Forms.GroupBox
        Me.chk_NameUnavail = New System.Windows.Forms.CheckBox
        Me.chk_NamePrivate = New System.Windows.Forms.CheckBox
        Me.chk_NumberUnavail = New System.Windows.Forms.CheckBox
        Me.chk_NumberPrivate = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cbo_SignalType = New System.Windows.Forms.ComboBox
        Me.chkActivate = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_CallingName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txt_CallingNum = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_DateTime = New System.Windows.Forms.TextBox
        Me.lblDateTime = New System.Windows.Forms.Label
        Me.panel_Buttons = New System.Windows.Forms.Panel
        Me.btn_DTMF_CID = New System.Windows.Forms.Button
        Me.btn_MDMF_Absence = New System.Windows.Forms.Button
        Me.btn_MDMF_BadXSum = New System.Windows.Forms.Button
        Me.btn_MDMF_NameNum = New System.Windows.Forms.Button
        Me.btn_SDMF_VMWI = New System.Windows.Forms.Button
        Me.btn_SDMF_Absence = New System.Windows.Forms.Button
        Me.btn_SDMF_Number = New System.Windows.Forms.Button
        Me.btn_SMS_Sequence = New System.Windows.Forms.Button
        Me.btn_Global_Program = New System.Windows.Forms.Button
        Me.gb_CallerIDVars.SuspendLayout()
        Me.panel_Buttons.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnConnect
        '
        Me.btnConnect.Enabled = False
        Me.btnConnect.Location = New System.Drawing.Point(12, 12)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(109, 23)
        Me.btnConnect.TabIndex = 2
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = True
        '
        'txt_Port
        '
        Me.txt_Port.Location = New System.Drawing.Point(170, 14)
        Me.txt_Port.Name = "txt_Port"
        Me.txt_Port.Size = New System.Drawing.Size(25, 20)
        Me.txt_Port.TabIndex = 3
        Me.txt_Port.Text = "0"
        '
        'lbl_Label
        '
        Me.lbl_Label.AutoSize = True
        Me.lbl_Label.Location = New System.Drawing.Point(124, 17)
        Me.lbl_Label.Name = "lbl_Label"
        Me.lbl_Label.Size = New System.Drawing.Size(40, 13)
        Me.lbl_Label.TabIndex = 4
        Me.lbl_Label.Text = "on port"
        '
        'btn_Disconnect
        '
        Me.btn_Disconnect.Enabled = False
        Me.btn_Disconnect.Location = New System.Drawing.Point(12, 36)
        Me.btn_Disconnect.Name = "btn_Disconnect"
        Me.btn_Disconnect.Size = New System.Drawing.Size(109, 22)
        Me.btn_Disconnect.TabIndex = 5
        Me.btn_Disconnect.Text = "Disconnect"
        Me.btn_Disconnect.UseVisualStyleBackColor = True
        '
        'txt_UnitInfo
        '
        Me.txt_UnitInfo.Location = New System.Drawing.Point(201, 12)
        Me.txt_UnitInfo.Multiline = True
        Me.txt_UnitInfo.Name = "txt_UnitInfo"
        Me.txt_UnitInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_UnitInfo.Size = New System.Drawing.Size(335, 69)
        Me.txt_UnitInfo.TabIndex = 6
        '
        'gb_CallerIDVars
        '
        Me.gb_CallerIDVars.Controls.Add(Me.chk_NameUnavail)
        Me.gb_CallerIDVars.Controls.Add(Me.chk_NamePrivate)
        Me.gb_CallerIDVars.Controls.Add(Me.chk_NumberUnavail)
        Me.gb_CallerIDVars.Controls.Add(Me.chk_NumberPrivate)
        Me.gb_CallerIDVars.Controls.Add(Me.Label4)
        Me.gb_CallerIDVars.Controls.Add(Me.cbo_SignalType)
        Me.gb_CallerIDVars.Controls.Add(Me.chkActivate)
        Me.gb_CallerIDVars.Controls.Add(Me.Label3)
        Me.gb_CallerIDVars.Controls.Add(Me.txt_CallingName)
        Me.gb_CallerIDVars.Controls.Add(Me.Label2)
        Me.gb_CallerIDVars.Controls.Add(Me.txt_CallingNum)
        Me.gb_CallerIDVars.Controls.Add(Me.Label1)
        Me.gb_CallerIDVars.Controls.Add(Me.txt_DateTime)
        Me.gb_CallerIDVars.Controls.Add(Me.lblDateTime)
        Me.gb_CallerIDVars.Location = New System.Drawing.Point(170, 87)
        Me.gb_CallerIDVars.Name = "gb_CallerIDVars"
        Me.gb_CallerIDVars.Size = New System.Drawing.Size(409, 208)
        Me.gb_CallerIDVars.TabIndex = 8
        Me.gb_CallerIDVars.TabStop = False
        Me.gb_CallerIDVars.Text = "CallerID Variables"
        '
        'chk_NameUnavail
        '
        Me.chk_NameUnavail.AutoSize = True
        Me.chk_NameUnavail.Location = New System.Drawing.Point(288, 79)
        Me.chk_NameUnavail.Name = "chk_NameUnavail"
        Me.chk_NameUnavail.Size = New System.Drawing.Size(82, 17)
        Me.chk_NameUnavail.TabIndex = 28
        Me.chk_NameUnavail.Text = "Unavailable"
        Me.chk_NameUnavail.UseVisualStyleBackColor = True
        '
        'chk_NamePrivate
        '
        Me.chk_NamePrivate.AutoSize = True
        Me.chk_NamePrivate.Checked = True
        Me.chk_NamePrivate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_NamePrivate.Location = New System.Drawing.Point(223, 79)
        Me.chk_NamePrivate.Name = "chk_NamePrivate"
        Me.chk_NamePrivate.Size = New System.Drawing.Size(59, 17)
        Me.chk_NamePrivate.TabIndex = 27
        Me.chk_NamePrivate.Text = "Private"
        Me.chk_NamePrivate.UseVisualStyleBackColor = True
        '
        'chk_NumberUnavail
        '
        Me.chk_NumberUnavail.AutoSize = True
        Me.chk_NumberUnavail.Location = New System.Drawing.Point(288, 53)
        Me.chk_NumberUnavail.Name = "chk_NumberUnavail"
        Me.chk_NumberUnavail.Size = New System.Drawing.Size(82, 17)
        Me.chk_NumberUnavail.TabIndex = 26
        Me.chk_NumberUnavail.Text = "Unavailable"
        Me.chk_NumberUnavail.UseVisualStyleBackColor = True
        '
        'chk_NumberPrivate
        '
        Me.chk_NumberPrivate.AutoSize = True
        Me.chk_NumberPrivate.Checked = True
        Me.chk_NumberPrivate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_NumberPrivate.Location = New System.Drawing.Point(223, 53)
        Me.chk_NumberPrivate.Name = "chk_NumberPrivate"
        Me.chk_NumberPrivate.Size = New System.Drawing.Size(59, 17)
        Me.chk_NumberPrivate.TabIndex = 25
        Me.chk_NumberPrivate.Text = "Private"
        Me.chk_NumberPrivate.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 131)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Signalling Type"
        '
        'cbo_SignalType
        '
        Me.cbo_SignalType.FormattingEnabled = True
        Me.cbo_SignalType.Items.AddRange(New Object() {"0 = Load Data Only", "1 = Send Data", "2 = Send Ring, Data", "3 = Send OSI, Data", "4 = Send DTAS, Data", "5 = Send Rev, Data", "6 = Send Rev, DTAS, Data", "7 = Send RPAS, Data", "8 = Send DTAS, wait for ACK, Data", "9 = Send Rev, wait for off-hook, Data"})
        Me.cbo_SignalType.Location = New System.Drawing.Point(108, 128)
        Me.cbo_SignalType.Name = "cbo_SignalType"
        Me.cbo_SignalType.Size = New System.Drawing.Size(279, 21)
        Me.cbo_SignalType.TabIndex = 23
        '
        'chkActivate
        '
        Me.chkActivate.AutoSize = True
        Me.chkActivate.Location = New System.Drawing.Point(108, 105)
        Me.chkActivate.Name = "chkActivate"
        Me.chkActivate.Size = New System.Drawing.Size(122, 17)
        Me.chkActivate.TabIndex = 22
        Me.chkActivate.Text = "Activate/Deactivate"
        Me.chkActivate.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "VMWI"
        '
        'txt_CallingName
        '
        Me.txt_CallingName.Location = New System.Drawing.Point(108, 77)
        Me.txt_CallingName.Name = "txt_CallingName"
        Me.txt_CallingName.Size = New System.Drawing.Size(109, 20)
        Me.txt_CallingName.TabIndex = 20
        Me.txt_CallingName.Text = "John Doe"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Calling Name"
        '
        'txt_CallingNum
        '
        Me.txt_CallingNum.Location = New System.Drawing.Point(108, 51)
        Me.txt_CallingNum.Name = "txt_CallingNum"
        Me.txt_CallingNum.Size = New System.Drawing.Size(109, 20)
        Me.txt_CallingNum.TabIndex = 18
        Me.txt_CallingNum.Text = "5551234"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Calling Number"
        '
        'txt_DateTime
        '
        Me.txt_DateTime.Location = New System.Drawing.Point(108, 25)
        Me.txt_DateTime.Name = "txt_DateTime"
        Me.txt_DateTime.Size = New System.Drawing.Size(109, 20)
        Me.txt_DateTime.TabIndex = 16
        Me.txt_DateTime.Text = "01010101"
        '
        'lblDateTime
        '
        Me.lblDateTime.AutoSize = True
        Me.lblDateTime.Location = New System.Drawing.Point(16, 28)
        Me.lblDateTime.Name = "lblDateTime"
        Me.lblDateTime.Size = New System.Drawing.Size(59, 13)
        Me.lblDateTime.TabIndex = 15
        Me.lblDateTime.Text = "Date+Time"
        '
        'panel_Buttons
        '
        Me.panel_Buttons.Controls.Add(Me.btn_Global_Program)
        Me.panel_Buttons.Controls.Add(Me.btn_SMS_Sequence)
        Me.panel_Buttons.Controls.Add(Me.btn_DTMF_CID)
        Me.panel_Buttons.Controls.Add(Me.btn_MDMF_Absence)
        Me.panel_Buttons.Controls.Add(Me.btn_MDMF_BadXSum)
        Me.panel_Buttons.Controls.Add(Me.btn_MDMF_NameNum)
        Me.panel_Buttons.Controls.Add(Me.btn_SDMF_VMWI)
        Me.panel_Buttons.Controls.Add(Me.btn_SDMF_Absence)
        Me.panel_Buttons.Controls.Add(Me.btn_SDMF_Number)
        Me.panel_Buttons.Enabled = False
        Me.panel_Buttons.Location = New System.Drawing.Point(9, 84)
        Me.panel_Buttons.Name = "panel_Buttons"
        Me.panel_Buttons.Size = New System.Drawing.Size(154, 297)
        Me.panel_Buttons.TabIndex = 10
        '
        'btn_DTMF_CID
        '
        Me.btn_DTMF_CID.Location = New System.Drawing.Point(0, 158)
        Me.btn_DTMF_CID.Name = "btn_DTMF_CID"
        Me.btn_DTMF_CID.Size = New System.Drawing.Size(154, 25)
        Me.btn_DTMF_CID.TabIndex = 16
        Me.btn_DTMF_CID.Text = "DTMF CallerID"
        Me.btn_DTMF_CID.UseVisualStyleBackColor = True
        '
        'btn_MDMF_Absence
        '
        Me.btn_MDMF_Absence.Location = New System.Drawing.Point(1, 127)
        Me.btn_MDMF_Absence.Name = "btn_MDMF_Absence"
        Me.btn_MDMF_Absence.Size = New System.Drawing.Size(154, 25)
        Me.btn_MDMF_Absence.TabIndex = 15
        Me.btn_MDMF_Absence.Text = "MDMF Absence (DTAS,ACK)"
        Me.btn_MDMF_Absence.UseVisualStyleBackColor = True
        '
        'btn_MDMF_BadXSum
        '
        Me.btn_MDMF_BadXSum.Location = New System.Drawing.Point(0, 103)
        Me.btn_MDMF_BadXSum.Name = "btn_MDMF_BadXSum"
        Me.btn_MDMF_BadXSum.Size = New System.Drawing.Size(154, 25)
        Me.btn_MDMF_BadXSum.TabIndex = 14
        Me.btn_MDMF_BadXSum.Text = "MDMF MWI (bad xsum)"
        Me.btn_MDMF_BadXSum.UseVisualStyleBackColor = True
        '
        'btn_MDMF_NameNum
        '
        Me.btn_MDMF_NameNum.Location = New System.Drawing.Point(0, 80)
        Me.btn_MDMF_NameNum.Name = "btn_MDMF_NameNum"
        Me.btn_MDMF_NameNum.Size = New System.Drawing.Size(154, 25)
        Me.btn_MDMF_NameNum.TabIndex = 13
        Me.btn_MDMF_NameNum.Text = "MDMF Name+Num (OSI)"
        Me.btn_MDMF_NameNum.UseVisualStyleBackColor = True
        '
        'btn_SDMF_VMWI
        '
        Me.btn_SDMF_VMWI.Location = New System.Drawing.Point(0, 45)
        Me.btn_SDMF_VMWI.Name = "btn_SDMF_VMWI"
        Me.btn_SDMF_VMWI.Size = New System.Drawing.Size(154, 25)
        Me.btn_SDMF_VMWI.TabIndex = 12
        Me.btn_SDMF_VMWI.Text = "SDMF VMWI (Rev/DTAS)"
        Me.btn_SDMF_VMWI.UseVisualStyleBackColor = True
        '
        'btn_SDMF_Absence
        '
        Me.btn_SDMF_Absence.Location = New System.Drawing.Point(0, 23)
        Me.btn_SDMF_Absence.Name = "btn_SDMF_Absence"
        Me.btn_SDMF_Absence.Size = New System.Drawing.Size(154, 25)
        Me.btn_SDMF_Absence.TabIndex = 11
        Me.btn_SDMF_Absence.Text = "SDMF Absence w. Ring"
        Me.btn_SDMF_Absence.UseVisualStyleBackColor = True
        '
        'btn_SDMF_Number
        '
        Me.btn_SDMF_Number.Location = New System.Drawing.Point(0, 0)
        Me.btn_SDMF_Number.Name = "btn_SDMF_Number"
        Me.btn_SDMF_Number.Size = New System.Drawing.Size(154, 25)
        Me.btn_SDMF_Number.TabIndex = 10
        Me.btn_SDMF_Number.Text = "SDMF Number"
        Me.btn_SDMF_Number.UseVisualStyleBackColor = True
        '
        'btn_SMS_Sequence
        '
        Me.btn_SMS_Sequence.Location = New System.Drawing.Point(0, 189)
        Me.btn_SMS_Sequence.Name = "btn_SMS_Sequence"
        Me.btn_SMS_Sequence.Size = New System.Drawing.Size(154, 25)
        Me.btn_SMS_Sequence.TabIndex = 17
        Me.btn_SMS_Sequence.Text = "SMS"
        Me.btn_SMS_Sequence.UseVisualStyleBackColor = True
        '
        'btn_Global_Program
        '
        Me.btn_Global_Program.Location = New System.Drawing.Point(0, 220)
        Me.btn_Global_Program.Name = "btn_Global_Program"
        Me.btn_Global_Program.Size = New System.Drawing.Size(154, 25)
        Me.btn_Global_Program.TabIndex = 18
        Me.btn_Global_Program.Text = "Run Global Program"
        Me.btn_Global_Program.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(630, 545)
        Me.Controls.Add(Me.panel_Buttons)
        Me.Controls.Add(Me.gb_CallerIDVars)
        Me.Controls.Add(Me.txt_UnitInfo)
        Me.Controls.Add(Me.btn_Disconnect)
        Me.Controls.Add(Me.lbl_Label)
        Me.Controls.Add(Me.txt_Port)
        Me.Controls.Add(Me.btnConnect)
        Me.Name = "frmMain"
        Me.Text = "AI-7280 DLL VB.net Express Example"
        Me.gb_CallerIDVars.ResumeLayout(False)
        Me.gb_CallerIDVars.PerformLayout()
        Me.panel_Buttons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents txt_Port As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Label As System.Windows.Forms.Label
    Friend WithEvents btn_Disconnect As System.Windows.Forms.Button
    Friend WithEvents txt_UnitInfo As System.Windows.Forms.TextBox
    Friend WithEvents gb_CallerIDVars As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbo_SignalType As System.Windows.Forms.ComboBox
    Friend WithEvents chkActivate As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_CallingName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_CallingNum As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_DateTime As System.Windows.Forms.TextBox
    Friend WithEvents lblDateTime As System.Windows.Forms.Label
    Friend WithEvents panel_Buttons As System.Windows.Forms.Panel
    Friend WithEvents btn_SDMF_Number As System.Windows.Forms.Button
    Friend WithEvents chk_NameUnavail As System.Windows.Forms.CheckBox
    Friend WithEvents chk_NamePrivate As System.Windows.Forms.CheckBox
    Friend WithEvents chk_NumberUnavail As System.Windows.Forms.CheckBox
    Friend WithEvents chk_NumberPrivate As System.Windows.Forms.CheckBox
    Friend WithEvents btn_SDMF_Absence As System.Windows.Forms.Button
    Friend WithEvents btn_SDMF_VMWI As System.Windows.Forms.Button
    Friend WithEvents btn_MDMF_NameNum As System.Windows.Forms.Button
    Friend WithEvents btn_MDMF_BadXSum As System.Windows.Forms.Button
    Friend WithEvents btn_MDMF_Absence As System.Windows.Forms.Button
    Friend WithEvents btn_DTMF_CID As System.Windows.Forms.Button
    Friend WithEvents btn_SMS_Sequence As System.Windows.Forms.Button
    Friend WithEvents btn_Global_Program As System.Windows.Forms.Button

End Class
