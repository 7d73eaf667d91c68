Partial Class Device
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'ckGPIOPullUp2
        '
        Me.ckGPIOPullUp2.AutoSize = True
        Me.ckGPIOPullUp2.Location = New System.Drawing.Point(7, 62)
        Me.ckGPIOPullUp2.Name = "ckGPIOPullUp2"
        Me.ckGPIOPullUp2.Size = New System.Drawing.Size(69, 17)
        Me.ckGPIOPullUp2.TabIndex = 2
        Me.ckGPIOPullUp2.Text = "Pull-Up 2"
        Me.ckGPIOPullUp2.UseVisualStyleBackColor = True
        '
        'ckGPIOPullUp1
        '
        Me.ckGPIOPullUp1.AutoSize = True
        Me.ckGPIOPullUp1.Location = New System.Drawing.Point(7, 46)
        Me.ckGPIOPullUp1.Name = "ckGPIOPullUp1"
        Me.ckGPIOPullUp1.Size = New System.Drawing.Size(69, 17)
        Me.ckGPIOPullUp1.TabIndex = 1
        Me.ckGPIOPullUp1.Text = "Pull-Up 1"
        Me.ckGPIOPullUp1.UseVisualStyleBackColor = True
        '
        'ckGPIOPullUp0
        '
        Me.ckGPIOPullUp0.AutoSize = True
        Me.ckGPIOPullUp0.Location = New System.Drawing.Point(7, 30)
        Me.ckGPIOPullUp0.Name = "ckGPIOPullUp0"
        Me.ckGPIOPullUp0.Size = New System.Drawing.Size(69, 17)
        Me.ckGPIOPullUp0.TabIndex = 0
        Me.ckGPIOPullUp0.Text = "Pull-Up 0"
        Me.ckGPIOPullUp0.UseVisualStyleBackColor = True
        '
        'gbxGPIO_Direction
        '
        Me.gbxGPIO_Direction.Controls.Add(Me.ckGPIO_Dir5)
        Me.gbxGPIO_Direction.Controls.Add(Me.ckGPIO_Dir4)
        Me.gbxGPIO_Direction.Controls.Add(Me.ckGPIO_Dir3)
        Me.gbxGPIO_Direction.Controls.Add(Me.ckGPIO_Dir2)
        Me.gbxGPIO_Direction.Controls.Add(Me.ckGPIO_Dir1)
        Me.gbxGPIO_Direction.Controls.Add(Me.ckGPIO_Dir0)
        Me.gbxGPIO_Direction.Location = New System.Drawing.Point(160, 3)
        Me.gbxGPIO_Direction.Name = "gbxGPIO_Direction"
        Me.gbxGPIO_Direction.Size = New System.Drawing.Size(111, 133)
        Me.gbxGPIO_Direction.TabIndex = 84
        Me.gbxGPIO_Direction.TabStop = False
        Me.gbxGPIO_Direction.Text = "GPIO Input Enable"
        '
        'ckGPIO_Dir5
        '
        Me.ckGPIO_Dir5.AutoSize = True
        Me.ckGPIO_Dir5.Location = New System.Drawing.Point(7, 110)
        Me.ckGPIO_Dir5.Name = "ckGPIO_Dir5"
        Me.ckGPIO_Dir5.Size = New System.Drawing.Size(106, 17)
        Me.ckGPIO_Dir5.TabIndex = 5
        Me.ckGPIO_Dir5.Text = "GPIO5 In Enable"
        Me.ckGPIO_Dir5.UseVisualStyleBackColor = True
        '
        'ckGPIO_Dir4
        '
        Me.ckGPIO_Dir4.AutoSize = True
        Me.ckGPIO_Dir4.Location = New System.Drawing.Point(7, 94)
        Me.ckGPIO_Dir4.Name = "ckGPIO_Dir4"
        Me.ckGPIO_Dir4.Size = New System.Drawing.Size(106, 17)
        Me.ckGPIO_Dir4.TabIndex = 4
        Me.ckGPIO_Dir4.Text = "GPIO4 In Enable"
        Me.ckGPIO_Dir4.UseVisualStyleBackColor = True
        '
        'ckGPIO_Dir3
        '
        Me.ckGPIO_Dir3.AutoSize = True
        Me.ckGPIO_Dir3.Location = New System.Drawing.Point(7, 78)
        Me.ckGPIO_Dir3.Name = "ckGPIO_Dir3"
        Me.ckGPIO_Dir3.Size = New System.Drawing.Size(106, 17)
        Me.ckGPIO_Dir3.TabIndex = 3
        Me.ckGPIO_Dir3.Text = "GPIO3 In Enable"
        Me.ckGPIO_Dir3.UseVisualStyleBackColor = True
        '
        'ckGPIO_Dir2
        '
        Me.ckGPIO_Dir2.AutoSize = True
        Me.ckGPIO_Dir2.Location = New System.Drawing.Point(7, 62)
        Me.ckGPIO_Dir2.Name = "ckGPIO_Dir2"
        Me.ckGPIO_Dir2.Size = New System.Drawing.Size(106, 17)
        Me.ckGPIO_Dir2.TabIndex = 2
        Me.ckGPIO_Dir2.Text = "GPIO2 In Enable"
        Me.ckGPIO_Dir2.UseVisualStyleBackColor = True
        '
        'ckGPIO_Dir1
        '
        Me.ckGPIO_Dir1.AutoSize = True
        Me.ckGPIO_Dir1.Location = New System.Drawing.Point(7, 46)
        Me.ckGPIO_Dir1.Name = "ckGPIO_Dir1"
        Me.ckGPIO_Dir1.Size = New System.Drawing.Size(106, 17)
        Me.ckGPIO_Dir1.TabIndex = 1
        Me.ckGPIO_Dir1.Text = "GPIO1 In Enable"
        Me.ckGPIO_Dir1.UseVisualStyleBackColor = True
        '
        'ckGPIO_Dir0
        '
        Me.ckGPIO_Dir0.AutoSize = True
        Me.ckGPIO_Dir0.Location = New System.Drawing.Point(7, 30)
        Me.ckGPIO_Dir0.Name = "ckGPIO_Dir0"
        Me.ckGPIO_Dir0.Size = New System.Drawing.Size(106, 17)
        Me.ckGPIO_Dir0.TabIndex = 0
        Me.ckGPIO_Dir0.Text = "GPIO0 In Enable"
        Me.ckGPIO_Dir0.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label155)
        Me.GroupBox1.Controls.Add(Me.Label154)
        Me.GroupBox1.Controls.Add(Me.Label153)
        Me.GroupBox1.Controls.Add(Me.Label152)
        Me.GroupBox1.Controls.Add(Me.Label151)
        Me.GroupBox1.Controls.Add(Me.Label137)
        Me.GroupBox1.Controls.Add(Me.txtaux7)
        Me.GroupBox1.Controls.Add(Me.txtaux6)
        Me.GroupBox1.Controls.Add(Me.txtaux5)
        Me.GroupBox1.Controls.Add(Me.txtaux4)
        Me.GroupBox1.Controls.Add(Me.txtaux3)
        Me.GroupBox1.Controls.Add(Me.txtaux2)
        Me.GroupBox1.Controls.Add(Me.Label73)
        Me.GroupBox1.Controls.Add(Me.Label72)
        Me.GroupBox1.Controls.Add(Me.txtaux1)
        Me.GroupBox1.Controls.Add(Me.txtaux0)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(143, 183)
        Me.GroupBox1.TabIndex = 83
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Aux Current Value"
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Enabled = False
        Me.Label155.Location = New System.Drawing.Point(85, 159)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(34, 13)
        Me.Label155.TabIndex = 79
        Me.Label155.Text = "Aux 7"
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Enabled = False
        Me.Label154.Location = New System.Drawing.Point(85, 139)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(34, 13)
        Me.Label154.TabIndex = 78
        Me.Label154.Text = "Aux 6"
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Enabled = False
        Me.Label153.Location = New System.Drawing.Point(85, 120)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(34, 13)
        Me.Label153.TabIndex = 77
        Me.Label153.Text = "Aux 5"
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Enabled = False
        Me.Label152.Location = New System.Drawing.Point(85, 101)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(34, 13)
        Me.Label152.TabIndex = 76
        Me.Label152.Text = "Aux 4"
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Enabled = False
        Me.Label151.Location = New System.Drawing.Point(85, 82)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(34, 13)
        Me.Label151.TabIndex = 75
        Me.Label151.Text = "Aux 3"
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.Enabled = False
        Me.Label137.Location = New System.Drawing.Point(85, 63)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(34, 13)
        Me.Label137.TabIndex = 74
        Me.Label137.Text = "Aux 2"
        '
        'txtaux7
        '
        Me.txtaux7.Enabled = False
        Me.txtaux7.Location = New System.Drawing.Point(15, 155)
        Me.txtaux7.Name = "txtaux7"
        Me.txtaux7.Size = New System.Drawing.Size(68, 20)
        Me.txtaux7.TabIndex = 73
        '
        'txtaux6
        '
        Me.txtaux6.Enabled = False
        Me.txtaux6.Location = New System.Drawing.Point(15, 136)
        Me.txtaux6.Name = "txtaux6"
        Me.txtaux6.Size = New System.Drawing.Size(68, 20)
        Me.txtaux6.TabIndex = 72
        '
        'txtaux5
        '
        Me.txtaux5.Enabled = False
        Me.txtaux5.Location = New System.Drawing.Point(15, 117)
        Me.txtaux5.Name = "txtaux5"
        Me.txtaux5.Size = New System.Drawing.Size(68, 20)
        Me.txtaux5.TabIndex = 71
        '
        'txtaux4
        '
        Me.txtaux4.Enabled = False
        Me.txtaux4.Location = New System.Drawing.Point(15, 98)
        Me.txtaux4.Name = "txtaux4"
        Me.txtaux4.Size = New System.Drawing.Size(68, 20)
        Me.txtaux4.TabIndex = 70
        '
        'txtaux3
        '
        Me.txtaux3.Enabled = False
        Me.txtaux3.Location = New System.Drawing.Point(15, 79)
        Me.txtaux3.Name = "txtaux3"
        Me.txtaux3.Size = New System.Drawing.Size(68, 20)
        Me.txtaux3.TabIndex = 69
        '
        'txtaux2
        '
        Me.txtaux2.Enabled = False
        Me.txtaux2.Location = New System.Drawing.Point(15, 60)
        Me.txtaux2.Name = "txtaux2"
        Me.txtaux2.Size = New System.Drawing.Size(68, 20)
        Me.txtaux2.TabIndex = 68
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Enabled = False
        Me.Label73.Location = New System.Drawing.Point(85, 44)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(34, 13)
        Me.Label73.TabIndex = 67
        Me.Label73.Text = "Aux 1"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Enabled = False
        Me.Label72.Location = New System.Drawing.Point(85, 25)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(34, 13)
        Me.Label72.TabIndex = 66
        Me.Label72.Text = "Aux 0"
        '
        'txtaux1
        '
        Me.txtaux1.Enabled = False
        Me.txtaux1.Location = New System.Drawing.Point(15, 41)
        Me.txtaux1.Name = "txtaux1"
        Me.txtaux1.Size = New System.Drawing.Size(68, 20)
        Me.txtaux1.TabIndex = 65
        '
        'txtaux0
        '
        Me.txtaux0.Enabled = False
        Me.txtaux0.Location = New System.Drawing.Point(15, 22)
        Me.txtaux0.Name = "txtaux0"
        Me.txtaux0.Size = New System.Drawing.Size(68, 20)
        Me.txtaux0.TabIndex = 64
        '
        'cmdwritetoEE1
        '
        Me.cmdwritetoEE1.Location = New System.Drawing.Point(675, 50)
        Me.cmdwritetoEE1.Name = "cmdwritetoEE1"
        Me.cmdwritetoEE1.Size = New System.Drawing.Size(75, 40)
        Me.cmdwritetoEE1.TabIndex = 81
        Me.cmdwritetoEE1.Text = "Save All to EEPROM"
        Me.cmdwritetoEE1.UseVisualStyleBackColor = True
        Me.cmdwritetoEE1.Visible = False
        '
        'cmdwriteram1
        '
        Me.cmdwriteram1.Location = New System.Drawing.Point(675, 5)
        Me.cmdwriteram1.Name = "cmdwriteram1"
        Me.cmdwriteram1.Size = New System.Drawing.Size(75, 40)
        Me.cmdwriteram1.TabIndex = 80
        Me.cmdwriteram1.Text = "Write to RAM"
        Me.cmdwriteram1.UseVisualStyleBackColor = True
        Me.cmdwriteram1.Visible = False
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.gbBalanceContinue)
        Me.TabPage10.Controls.Add(Me.btnBroadcastSleepTest)
        Me.TabPage10.Controls.Add(Me.gbxSafetyTests)
        Me.TabPage10.Controls.Add(Me.btnBroadcastWithResponseTest)
        Me.TabPage10.Controls.Add(Me.gbxBalanceTimeout)
        Me.TabPage10.Controls.Add(Me.gbxBalanceEnable)
        Me.TabPage10.Controls.Add(Me.GroupBox3)
        Me.TabPage10.Controls.Add(Me.cmdupdateeeprom4)
        Me.TabPage10.Controls.Add(Me.cmdwriteconfig2)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(757, 199)
        Me.TabPage10.TabIndex = 14
        Me.TabPage10.Text = "Balancing"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'gbBalanceContinue
        '
        Me.gbBalanceContinue.Controls.Add(Me.cbBalanceContinue)
        Me.gbBalanceContinue.Location = New System.Drawing.Point(358, 5)
        Me.gbBalanceContinue.Name = "gbBalanceContinue"
        Me.gbBalanceContinue.Size = New System.Drawing.Size(122, 49)
        Me.gbBalanceContinue.TabIndex = 45
        Me.gbBalanceContinue.TabStop = False
        Me.gbBalanceContinue.Text = "Balance Continue"
        '
        'cbBalanceContinue
        '
        Me.cbBalanceContinue.AutoSize = True
        Me.cbBalanceContinue.Location = New System.Drawing.Point(8, 20)
        Me.cbBalanceContinue.Name = "cbBalanceContinue"
        Me.cbBalanceContinue.Size = New System.Drawing.Size(109, 17)
        Me.cbBalanceContinue.TabIndex = 0
        Me.cbBalanceContinue.Text = "Continue on Fault"
        Me.ToolTips.SetToolTip(Me.cbBalanceContinue, "Balance Continue on Fault.  (Bit 3 of Balance Config Register)")
        Me.cbBalanceContinue.UseVisualStyleBackColor = True
        '
        'btnBroadcastSleepTest
        '
        Me.btnBroadcastSleepTest.Location = New System.Drawing.Point(564, 140)
        Me.btnBroadcastSleepTest.Name = "btnBroadcastSleepTest"
        Me.btnBroadcastSleepTest.Size = New System.Drawing.Size(75, 23)
        Me.btnBroadcastSleepTest.TabIndex = 44
        Me.btnBroadcastSleepTest.Text = "Sleep All"
        Me.btnBroadcastSleepTest.UseVisualStyleBackColor = True
        Me.btnBroadcastSleepTest.Visible = False
        '
        'gbxSafetyTests
        '
        Me.gbxSafetyTests.Controls.Add(Me.cboSafetyTestSelection)
        Me.gbxSafetyTests.Controls.Add(Me.btnSafetyTestRun)
        Me.gbxSafetyTests.Location = New System.Drawing.Point(423, 96)
        Me.gbxSafetyTests.Name = "gbxSafetyTests"
        Me.gbxSafetyTests.Size = New System.Drawing.Size(135, 74)
        Me.gbxSafetyTests.TabIndex = 43
        Me.gbxSafetyTests.TabStop = False
        Me.gbxSafetyTests.Text = "Safety Tests"
        '
        'cboSafetyTestSelection
        '
        Me.cboSafetyTestSelection.FormattingEnabled = True
        Me.cboSafetyTestSelection.Location = New System.Drawing.Point(6, 16)
        Me.cboSafetyTestSelection.Name = "cboSafetyTestSelection"
        Me.cboSafetyTestSelection.Size = New System.Drawing.Size(121, 21)
        Me.cboSafetyTestSelection.TabIndex = 41
        '
        'btnSafetyTestRun
        '
        Me.btnSafetyTestRun.Location = New System.Drawing.Point(6, 44)
        Me.btnSafetyTestRun.Name = "btnSafetyTestRun"
        Me.btnSafetyTestRun.Size = New System.Drawing.Size(121, 23)
        Me.btnSafetyTestRun.TabIndex = 42
        Me.btnSafetyTestRun.Text = "Run Safety Test"
        Me.btnSafetyTestRun.UseVisualStyleBackColor = True
        '
        'btnBroadcastWithResponseTest
        '
        Me.btnBroadcastWithResponseTest.Location = New System.Drawing.Point(246, 94)
        Me.btnBroadcastWithResponseTest.Name = "btnBroadcastWithResponseTest"
        Me.btnBroadcastWithResponseTest.Size = New System.Drawing.Size(75, 56)
        Me.btnBroadcastWithResponseTest.TabIndex = 40
        Me.btnBroadcastWithResponseTest.Text = "Broadcast with Response"
        Me.btnBroadcastWithResponseTest.UseVisualStyleBackColor = True
        Me.btnBroadcastWithResponseTest.Visible = False
        '
        'gbxBalanceTimeout
        '
        Me.gbxBalanceTimeout.Controls.Add(Me.cboBalanceTimeout)
        Me.gbxBalanceTimeout.Location = New System.Drawing.Point(238, 4)
        Me.gbxBalanceTimeout.Name = "gbxBalanceTimeout"
        Me.gbxBalanceTimeout.Size = New System.Drawing.Size(107, 50)
        Me.gbxBalanceTimeout.TabIndex = 39
        Me.gbxBalanceTimeout.TabStop = False
        Me.gbxBalanceTimeout.Text = "Balance Timeout"
        '
        'cboBalanceTimeout
        '
        Me.cboBalanceTimeout.FormattingEnabled = True
        Me.cboBalanceTimeout.Location = New System.Drawing.Point(8, 19)
        Me.cboBalanceTimeout.MaxDropDownItems = 10
        Me.cboBalanceTimeout.Name = "cboBalanceTimeout"
        Me.cboBalanceTimeout.Size = New System.Drawing.Size(88, 21)
        Me.cboBalanceTimeout.TabIndex = 0
        '
        'gbxBalanceEnable
        '
        Me.gbxBalanceEnable.Controls.Add(Me.btnBalanceNone)
        Me.gbxBalanceEnable.Controls.Add(Me.btnBalanceAll)
        Me.gbxBalanceEnable.Controls.Add(Me.ckBal_16)
        Me.gbxBalanceEnable.Controls.Add(Me.ckBal_15)
        Me.gbxBalanceEnable.Controls.Add(Me.ckBal_14)
        Me.gbxBalanceEnable.Controls.Add(Me.ckBal_13)
        Me.gbxBalanceEnable.Controls.Add(Me.ckBal_12)
        Me.gbxBalanceEnable.Controls.Add(Me.ckBal_11)
        Me.gbxBalanceEnable.Controls.Add(Me.ckBal_10)
        Me.gbxBalanceEnable.Controls.Add(Me.ckBal_9)
        Me.gbxBalanceEnable.Controls.Add(Me.ckBal_8)
        Me.gbxBalanceEnable.Controls.Add(Me.ckBal_7)
        Me.gbxBalanceEnable.Controls.Add(Me.ckBal_6)
        Me.gbxBalanceEnable.Controls.Add(Me.ckBal_5)
        Me.gbxBalanceEnable.Controls.Add(Me.ckBal_4)
        Me.gbxBalanceEnable.Controls.Add(Me.ckBal_3)
        Me.gbxBalanceEnable.Controls.Add(Me.ckBal_2)
        Me.gbxBalanceEnable.Controls.Add(Me.ckBal_1)
        Me.gbxBalanceEnable.Location = New System.Drawing.Point(4, 4)
        Me.gbxBalanceEnable.Name = "gbxBalanceEnable"
        Me.gbxBalanceEnable.Size = New System.Drawing.Size(226, 164)
        Me.gbxBalanceEnable.TabIndex = 33
        Me.gbxBalanceEnable.TabStop = False
        Me.gbxBalanceEnable.Text = "Balance Enable"
        '
        'btnBalanceNone
        '
        Me.btnBalanceNone.Location = New System.Drawing.Point(160, 106)
        Me.btnBalanceNone.Name = "btnBalanceNone"
        Me.btnBalanceNone.Size = New System.Drawing.Size(50, 40)
        Me.btnBalanceNone.TabIndex = 32
        Me.btnBalanceNone.Text = "Select None"
        Me.btnBalanceNone.UseVisualStyleBackColor = True
        '
        'btnBalanceAll
        '
        Me.btnBalanceAll.Location = New System.Drawing.Point(160, 50)
        Me.btnBalanceAll.Name = "btnBalanceAll"
        Me.btnBalanceAll.Size = New System.Drawing.Size(50, 40)
        Me.btnBalanceAll.TabIndex = 31
        Me.btnBalanceAll.Text = "Select All"
        Me.btnBalanceAll.UseVisualStyleBackColor = True
        '
        'ckBal_16
        '
        Me.ckBal_16.AutoSize = True
        Me.ckBal_16.Location = New System.Drawing.Point(93, 143)
        Me.ckBal_16.Name = "ckBal_16"
        Me.ckBal_16.Size = New System.Drawing.Size(58, 17)
        Me.ckBal_16.TabIndex = 30
        Me.ckBal_16.Text = "Cell 16"
        Me.ckBal_16.UseVisualStyleBackColor = True
        '
        'ckBal_15
        '
        Me.ckBal_15.AutoSize = True
        Me.ckBal_15.Location = New System.Drawing.Point(93, 125)
        Me.ckBal_15.Name = "ckBal_15"
        Me.ckBal_15.Size = New System.Drawing.Size(58, 17)
        Me.ckBal_15.TabIndex = 29
        Me.ckBal_15.Text = "Cell 15"
        Me.ckBal_15.UseVisualStyleBackColor = True
        '
        'ckBal_14
        '
        Me.ckBal_14.AutoSize = True
        Me.ckBal_14.Location = New System.Drawing.Point(93, 108)
        Me.ckBal_14.Name = "ckBal_14"
        Me.ckBal_14.Size = New System.Drawing.Size(58, 17)
        Me.ckBal_14.TabIndex = 13
        Me.ckBal_14.Text = "Cell 14"
        Me.ckBal_14.UseVisualStyleBackColor = True
        '
        'ckBal_13
        '
        Me.ckBal_13.AutoSize = True
        Me.ckBal_13.Location = New System.Drawing.Point(93, 90)
        Me.ckBal_13.Name = "ckBal_13"
        Me.ckBal_13.Size = New System.Drawing.Size(58, 17)
        Me.ckBal_13.TabIndex = 12
        Me.ckBal_13.Text = "Cell 13"
        Me.ckBal_13.UseVisualStyleBackColor = True
        '
        'ckBal_12
        '
        Me.ckBal_12.AutoSize = True
        Me.ckBal_12.Location = New System.Drawing.Point(93, 71)
        Me.ckBal_12.Name = "ckBal_12"
        Me.ckBal_12.Size = New System.Drawing.Size(58, 17)
        Me.ckBal_12.TabIndex = 11
        Me.ckBal_12.Text = "Cell 12"
        Me.ckBal_12.UseVisualStyleBackColor = True
        '
        'ckBal_11
        '
        Me.ckBal_11.AutoSize = True
        Me.ckBal_11.Location = New System.Drawing.Point(93, 52)
        Me.ckBal_11.Name = "ckBal_11"
        Me.ckBal_11.Size = New System.Drawing.Size(58, 17)
        Me.ckBal_11.TabIndex = 10
        Me.ckBal_11.Text = "Cell 11"
        Me.ckBal_11.UseVisualStyleBackColor = True
        '
        'ckBal_10
        '
        Me.ckBal_10.AutoSize = True
        Me.ckBal_10.Location = New System.Drawing.Point(93, 35)
        Me.ckBal_10.Name = "ckBal_10"
        Me.ckBal_10.Size = New System.Drawing.Size(58, 17)
        Me.ckBal_10.TabIndex = 9
        Me.ckBal_10.Text = "Cell 10"
        Me.ckBal_10.UseVisualStyleBackColor = True
        '
        'ckBal_9
        '
        Me.ckBal_9.AutoSize = True
        Me.ckBal_9.Location = New System.Drawing.Point(93, 17)
        Me.ckBal_9.Name = "ckBal_9"
        Me.ckBal_9.Size = New System.Drawing.Size(52, 17)
        Me.ckBal_9.TabIndex = 8
        Me.ckBal_9.Text = "Cell 9"
        Me.ckBal_9.UseVisualStyleBackColor = True
        '
        'ckBal_8
        '
        Me.ckBal_8.AutoSize = True
        Me.ckBal_8.Location = New System.Drawing.Point(18, 142)
        Me.ckBal_8.Name = "ckBal_8"
        Me.ckBal_8.Size = New System.Drawing.Size(52, 17)
        Me.ckBal_8.TabIndex = 7
        Me.ckBal_8.Text = "Cell 8"
        Me.ckBal_8.UseVisualStyleBackColor = True
        '
        'ckBal_7
        '
        Me.ckBal_7.AutoSize = True
        Me.ckBal_7.Location = New System.Drawing.Point(18, 125)
        Me.ckBal_7.Name = "ckBal_7"
        Me.ckBal_7.Size = New System.Drawing.Size(52, 17)
        Me.ckBal_7.TabIndex = 6
        Me.ckBal_7.Text = "Cell 7"
        Me.ckBal_7.UseVisualStyleBackColor = True
        '
        'ckBal_6
        '
        Me.ckBal_6.AutoSize = True
        Me.ckBal_6.Location = New System.Drawing.Point(18, 107)
        Me.ckBal_6.Name = "ckBal_6"
        Me.ckBal_6.Size = New System.Drawing.Size(52, 17)
        Me.ckBal_6.TabIndex = 5
        Me.ckBal_6.Text = "Cell 6"
        Me.ckBal_6.UseVisualStyleBackColor = True
        '
        'ckBal_5
        '
        Me.ckBal_5.AutoSize = True
        Me.ckBal_5.Location = New System.Drawing.Point(18, 88)
        Me.ckBal_5.Name = "ckBal_5"
        Me.ckBal_5.Size = New System.Drawing.Size(52, 17)
        Me.ckBal_5.TabIndex = 4
        Me.ckBal_5.Text = "Cell 5"
        Me.ckBal_5.UseVisualStyleBackColor = True
        '
        'ckBal_4
        '
        Me.ckBal_4.AutoSize = True
        Me.ckBal_4.Location = New System.Drawing.Point(18, 69)
        Me.ckBal_4.Name = "ckBal_4"
        Me.ckBal_4.Size = New System.Drawing.Size(52, 17)
        Me.ckBal_4.TabIndex = 3
        Me.ckBal_4.Text = "Cell 4"
        Me.ckBal_4.UseVisualStyleBackColor = True
        '
        'ckBal_3
        '
        Me.ckBal_3.AutoSize = True
        Me.ckBal_3.Location = New System.Drawing.Point(18, 52)
        Me.ckBal_3.Name = "ckBal_3"
        Me.ckBal_3.Size = New System.Drawing.Size(52, 17)
        Me.ckBal_3.TabIndex = 2
        Me.ckBal_3.Text = "Cell 3"
        Me.ckBal_3.UseVisualStyleBackColor = True
        '
        'ckBal_2
        '
        Me.ckBal_2.AutoSize = True
        Me.ckBal_2.Location = New System.Drawing.Point(18, 34)
        Me.ckBal_2.Name = "ckBal_2"
        Me.ckBal_2.Size = New System.Drawing.Size(52, 17)
        Me.ckBal_2.TabIndex = 1
        Me.ckBal_2.Text = "Cell 2"
        Me.ckBal_2.UseVisualStyleBackColor = True
        '
        'ckBal_1
        '
        Me.ckBal_1.AutoSize = True
        Me.ckBal_1.Location = New System.Drawing.Point(18, 16)
        Me.ckBal_1.Name = "ckBal_1"
        Me.ckBal_1.Size = New System.Drawing.Size(52, 17)
        Me.ckBal_1.TabIndex = 0
        Me.ckBal_1.Text = "Cell 1"
        Me.ckBal_1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label46)
        Me.GroupBox3.Controls.Add(Me.ckled3)
        Me.GroupBox3.Controls.Add(Me.ckled2)
        Me.GroupBox3.Controls.Add(Me.ckled1)
        Me.GroupBox3.Controls.Add(Me.Ckled0)
        Me.GroupBox3.Location = New System.Drawing.Point(535, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(118, 90)
        Me.GroupBox3.TabIndex = 32
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "GPIO"
        Me.GroupBox3.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(68, 27)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(37, 13)
        Me.Label46.TabIndex = 5
        Me.Label46.Text = "Future"
        '
        'ckled3
        '
        Me.ckled3.AutoSize = True
        Me.ckled3.Location = New System.Drawing.Point(6, 65)
        Me.ckled3.Name = "ckled3"
        Me.ckled3.Size = New System.Drawing.Size(56, 17)
        Me.ckled3.TabIndex = 4
        Me.ckled3.Text = "LED 3"
        Me.ckled3.UseVisualStyleBackColor = True
        '
        'ckled2
        '
        Me.ckled2.AutoSize = True
        Me.ckled2.Location = New System.Drawing.Point(6, 49)
        Me.ckled2.Name = "ckled2"
        Me.ckled2.Size = New System.Drawing.Size(56, 17)
        Me.ckled2.TabIndex = 3
        Me.ckled2.Text = "LED 2"
        Me.ckled2.UseVisualStyleBackColor = True
        '
        'ckled1
        '
        Me.ckled1.AutoSize = True
        Me.ckled1.Location = New System.Drawing.Point(6, 34)
        Me.ckled1.Name = "ckled1"
        Me.ckled1.Size = New System.Drawing.Size(56, 17)
        Me.ckled1.TabIndex = 2
        Me.ckled1.Text = "LED 1"
        Me.ckled1.UseVisualStyleBackColor = True
        '
        'Ckled0
        '
        Me.Ckled0.AutoSize = True
        Me.Ckled0.Location = New System.Drawing.Point(6, 16)
        Me.Ckled0.Name = "Ckled0"
        Me.Ckled0.Size = New System.Drawing.Size(56, 17)
        Me.Ckled0.TabIndex = 1
        Me.Ckled0.Text = "LED 0"
        Me.Ckled0.UseVisualStyleBackColor = True
        '
        'cmdupdateeeprom4
        '
        Me.cmdupdateeeprom4.Location = New System.Drawing.Point(675, 50)
        Me.cmdupdateeeprom4.Name = "cmdupdateeeprom4"
        Me.cmdupdateeeprom4.Size = New System.Drawing.Size(75, 40)
        Me.cmdupdateeeprom4.TabIndex = 28
        Me.cmdupdateeeprom4.Text = "Save all to EEPROM"
        Me.cmdupdateeeprom4.UseVisualStyleBackColor = True
        Me.cmdupdateeeprom4.Visible = False
        '
        'cmdwriteconfig2
        '
        Me.cmdwriteconfig2.Location = New System.Drawing.Point(675, 5)
        Me.cmdwriteconfig2.Name = "cmdwriteconfig2"
        Me.cmdwriteconfig2.Size = New System.Drawing.Size(75, 40)
        Me.cmdwriteconfig2.TabIndex = 7
        Me.cmdwriteconfig2.Text = "Write to RAM"
        Me.cmdwriteconfig2.UseVisualStyleBackColor = True
        Me.cmdwriteconfig2.Visible = False
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.gbxGPIFaultEnable)
        Me.TabPage7.Controls.Add(Me.gbxChipFaultMasks)
        Me.TabPage7.Controls.Add(Me.gbxCommFaultMasks)
        Me.TabPage7.Controls.Add(Me.gbxFaultOutputControl)
        Me.TabPage7.Controls.Add(Me.cboBatteryFileNames)
        Me.TabPage7.Controls.Add(Me.grdbatterySOCData)
        Me.TabPage7.Controls.Add(Me.cmdupdateee6)
        Me.TabPage7.Controls.Add(Me.cmdwriteram6)
        Me.TabPage7.Controls.Add(Me.gbxSystemFaultMasks)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(757, 199)
        Me.TabPage7.TabIndex = 16
        Me.TabPage7.Text = "Fault Mask"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'gbxGPIFaultEnable
        '
        Me.gbxGPIFaultEnable.Controls.Add(Me.Label15)
        Me.gbxGPIFaultEnable.Controls.Add(Me.rbGPIFaultActiveLo)
        Me.gbxGPIFaultEnable.Controls.Add(Me.rbGPIFaultActiveHi)
        Me.gbxGPIFaultEnable.Controls.Add(Me.ckGPIFault5)
        Me.gbxGPIFaultEnable.Controls.Add(Me.ckGPIFault4)
        Me.gbxGPIFaultEnable.Controls.Add(Me.ckGPIFault3)
        Me.gbxGPIFaultEnable.Controls.Add(Me.ckGPIFault2)
        Me.gbxGPIFaultEnable.Controls.Add(Me.ckGPIFault1)
        Me.gbxGPIFaultEnable.Controls.Add(Me.ckGPIFault0)
        Me.gbxGPIFaultEnable.Location = New System.Drawing.Point(597, 4)
        Me.gbxGPIFaultEnable.Name = "gbxGPIFaultEnable"
        Me.gbxGPIFaultEnable.Size = New System.Drawing.Size(155, 128)
        Me.gbxGPIFaultEnable.TabIndex = 87
        Me.gbxGPIFaultEnable.TabStop = False
        Me.gbxGPIFaultEnable.Text = "GPI Faults (check to enable)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(85, 45)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(62, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Fault when:"
        '
        'rbGPIFaultActiveLo
        '
        Me.rbGPIFaultActiveLo.AutoSize = True
        Me.rbGPIFaultActiveLo.Location = New System.Drawing.Point(93, 76)
        Me.rbGPIFaultActiveLo.Name = "rbGPIFaultActiveLo"
        Me.rbGPIFaultActiveLo.Size = New System.Drawing.Size(37, 17)
        Me.rbGPIFaultActiveLo.TabIndex = 7
        Me.rbGPIFaultActiveLo.Text = "Lo"
        Me.rbGPIFaultActiveLo.UseVisualStyleBackColor = True
        '
        'rbGPIFaultActiveHi
        '
        Me.rbGPIFaultActiveHi.AutoSize = True
        Me.rbGPIFaultActiveHi.Location = New System.Drawing.Point(93, 60)
        Me.rbGPIFaultActiveHi.Name = "rbGPIFaultActiveHi"
        Me.rbGPIFaultActiveHi.Size = New System.Drawing.Size(35, 17)
        Me.rbGPIFaultActiveHi.TabIndex = 6
        Me.rbGPIFaultActiveHi.Text = "Hi"
        Me.rbGPIFaultActiveHi.UseVisualStyleBackColor = True
        '
        'ckGPIFault5
        '
        Me.ckGPIFault5.AutoSize = True
        Me.ckGPIFault5.Location = New System.Drawing.Point(7, 108)
        Me.ckGPIFault5.Name = "ckGPIFault5"
        Me.ckGPIFault5.Size = New System.Drawing.Size(79, 17)
        Me.ckGPIFault5.TabIndex = 5
        Me.ckGPIFault5.Text = "GPI Fault 5"
        Me.ckGPIFault5.UseVisualStyleBackColor = True
        '
        'ckGPIFault4
        '
        Me.ckGPIFault4.AutoSize = True
        Me.ckGPIFault4.Location = New System.Drawing.Point(7, 92)
        Me.ckGPIFault4.Name = "ckGPIFault4"
        Me.ckGPIFault4.Size = New System.Drawing.Size(79, 17)
        Me.ckGPIFault4.TabIndex = 4
        Me.ckGPIFault4.Text = "GPI Fault 4"
        Me.ckGPIFault4.UseVisualStyleBackColor = True
        '
        'ckGPIFault3
        '
        Me.ckGPIFault3.AutoSize = True
        Me.ckGPIFault3.Location = New System.Drawing.Point(7, 76)
        Me.ckGPIFault3.Name = "ckGPIFault3"
        Me.ckGPIFault3.Size = New System.Drawing.Size(79, 17)
        Me.ckGPIFault3.TabIndex = 3
        Me.ckGPIFault3.Text = "GPI Fault 3"
        Me.ckGPIFault3.UseVisualStyleBackColor = True
        '
        'ckGPIFault2
        '
        Me.ckGPIFault2.AutoSize = True
        Me.ckGPIFault2.Location = New System.Drawing.Point(7, 60)
        Me.ckGPIFault2.Name = "ckGPIFault2"
        Me.ckGPIFault2.Size = New System.Drawing.Size(79, 17)
        Me.ckGPIFault2.TabIndex = 2
        Me.ckGPIFault2.Text = "GPI Fault 2"
        Me.ckGPIFault2.UseVisualStyleBackColor = True
        '
        'ckGPIFault1
        '
        Me.ckGPIFault1.AutoSize = True
        Me.ckGPIFault1.Location = New System.Drawing.Point(7, 44)
        Me.ckGPIFault1.Name = "ckGPIFault1"
        Me.ckGPIFault1.Size = New System.Drawing.Size(79, 17)
        Me.ckGPIFault1.TabIndex = 1
        Me.ckGPIFault1.Text = "GPI Fault 1"
        Me.ckGPIFault1.UseVisualStyleBackColor = True
        '
        'ckGPIFault0
        '
        Me.ckGPIFault0.AutoSize = True
        Me.ckGPIFault0.Location = New System.Drawing.Point(7, 28)
        Me.ckGPIFault0.Name = "ckGPIFault0"
        Me.ckGPIFault0.Size = New System.Drawing.Size(79, 17)
        Me.ckGPIFault0.TabIndex = 0
        Me.ckGPIFault0.Text = "GPI Fault 0"
        Me.ckGPIFault0.UseVisualStyleBackColor = True
        '
        'gbxChipFaultMasks
        '
        Me.gbxChipFaultMasks.Controls.Add(Me.ckMaskChipFault_FactCksumErr)
        Me.gbxChipFaultMasks.Controls.Add(Me.ckMaskChipFault_HulkFault)
        Me.gbxChipFaultMasks.Controls.Add(Me.ckMaskChipFault_CustCksumErr)
        Me.gbxChipFaultMasks.Location = New System.Drawing.Point(300, 148)
        Me.gbxChipFaultMasks.Name = "gbxChipFaultMasks"
        Me.gbxChipFaultMasks.Size = New System.Drawing.Size(291, 45)
        Me.gbxChipFaultMasks.TabIndex = 86
        Me.gbxChipFaultMasks.TabStop = False
        Me.gbxChipFaultMasks.Text = "Device Fault Masks (check to mask)"
        '
        'ckMaskChipFault_FactCksumErr
        '
        Me.ckMaskChipFault_FactCksumErr.AutoSize = True
        Me.ckMaskChipFault_FactCksumErr.Location = New System.Drawing.Point(152, 12)
        Me.ckMaskChipFault_FactCksumErr.Name = "ckMaskChipFault_FactCksumErr"
        Me.ckMaskChipFault_FactCksumErr.Size = New System.Drawing.Size(126, 17)
        Me.ckMaskChipFault_FactCksumErr.TabIndex = 1
        Me.ckMaskChipFault_FactCksumErr.Text = "FACT_CKSUM_MSK"
        Me.ckMaskChipFault_FactCksumErr.UseVisualStyleBackColor = True
        '
        'ckMaskChipFault_HulkFault
        '
        Me.ckMaskChipFault_HulkFault.AutoSize = True
        Me.ckMaskChipFault_HulkFault.Location = New System.Drawing.Point(8, 28)
        Me.ckMaskChipFault_HulkFault.Name = "ckMaskChipFault_HulkFault"
        Me.ckMaskChipFault_HulkFault.Size = New System.Drawing.Size(119, 17)
        Me.ckMaskChipFault_HulkFault.TabIndex = 2
        Me.ckMaskChipFault_HulkFault.Text = "HULK_FERR_MSK"
        Me.ckMaskChipFault_HulkFault.UseVisualStyleBackColor = True
        '
        'ckMaskChipFault_CustCksumErr
        '
        Me.ckMaskChipFault_CustCksumErr.AutoSize = True
        Me.ckMaskChipFault_CustCksumErr.Location = New System.Drawing.Point(8, 12)
        Me.ckMaskChipFault_CustCksumErr.Name = "ckMaskChipFault_CustCksumErr"
        Me.ckMaskChipFault_CustCksumErr.Size = New System.Drawing.Size(128, 17)
        Me.ckMaskChipFault_CustCksumErr.TabIndex = 0
        Me.ckMaskChipFault_CustCksumErr.Text = "CUST_CKSUM_MSK"
        Me.ckMaskChipFault_CustCksumErr.UseVisualStyleBackColor = True
        '
        'gbxCommFaultMasks
        '
        Me.gbxCommFaultMasks.Controls.Add(Me.ckCommFaultMask_StackFaultErr)
        Me.gbxCommFaultMasks.Controls.Add(Me.ckCommFaultMask_StopErr)
        Me.gbxCommFaultMasks.Controls.Add(Me.ckCommFaultMask_FrameErr)
        Me.gbxCommFaultMasks.Controls.Add(Me.ckCommFaultMask_AbortL)
        Me.gbxCommFaultMasks.Controls.Add(Me.ckCommFaultMask_EdgeErrL)
        Me.gbxCommFaultMasks.Controls.Add(Me.ckCommFaultMask_CompFltL)
        Me.gbxCommFaultMasks.Controls.Add(Me.ckCommFaultMask_CompErrL)
        Me.gbxCommFaultMasks.Controls.Add(Me.ckCommFaultMask_CRCL)
        Me.gbxCommFaultMasks.Controls.Add(Me.ckCommFaultMask_CRCH)
        Me.gbxCommFaultMasks.Controls.Add(Me.ckCommFaultMask_AbortH)
        Me.gbxCommFaultMasks.Controls.Add(Me.ckCommFaultMask_EdgeErrH)
        Me.gbxCommFaultMasks.Controls.Add(Me.ckCommFaultMask_CompFltH)
        Me.gbxCommFaultMasks.Controls.Add(Me.ckCommFaultMask_CompErrH)
        Me.gbxCommFaultMasks.Location = New System.Drawing.Point(300, 4)
        Me.gbxCommFaultMasks.Name = "gbxCommFaultMasks"
        Me.gbxCommFaultMasks.Size = New System.Drawing.Size(291, 128)
        Me.gbxCommFaultMasks.TabIndex = 12
        Me.gbxCommFaultMasks.TabStop = False
        Me.gbxCommFaultMasks.Text = "Comm Fault Masks (check to mask)"
        '
        'ckCommFaultMask_StackFaultErr
        '
        Me.ckCommFaultMask_StackFaultErr.AutoSize = True
        Me.ckCommFaultMask_StackFaultErr.Location = New System.Drawing.Point(8, 108)
        Me.ckCommFaultMask_StackFaultErr.Name = "ckCommFaultMask_StackFaultErr"
        Me.ckCommFaultMask_StackFaultErr.Size = New System.Drawing.Size(145, 17)
        Me.ckCommFaultMask_StackFaultErr.TabIndex = 12
        Me.ckCommFaultMask_StackFaultErr.Text = "STK_FAULT_ERR_MSK"
        Me.ckCommFaultMask_StackFaultErr.UseVisualStyleBackColor = True
        '
        'ckCommFaultMask_StopErr
        '
        Me.ckCommFaultMask_StopErr.AutoSize = True
        Me.ckCommFaultMask_StopErr.Location = New System.Drawing.Point(152, 92)
        Me.ckCommFaultMask_StopErr.Name = "ckCommFaultMask_StopErr"
        Me.ckCommFaultMask_StopErr.Size = New System.Drawing.Size(113, 17)
        Me.ckCommFaultMask_StopErr.TabIndex = 11
        Me.ckCommFaultMask_StopErr.Text = "STOP_ERR_MSK"
        Me.ckCommFaultMask_StopErr.UseVisualStyleBackColor = True
        '
        'ckCommFaultMask_FrameErr
        '
        Me.ckCommFaultMask_FrameErr.AutoSize = True
        Me.ckCommFaultMask_FrameErr.Location = New System.Drawing.Point(8, 92)
        Me.ckCommFaultMask_FrameErr.Name = "ckCommFaultMask_FrameErr"
        Me.ckCommFaultMask_FrameErr.Size = New System.Drawing.Size(121, 17)
        Me.ckCommFaultMask_FrameErr.TabIndex = 10
        Me.ckCommFaultMask_FrameErr.Text = "FRAME_ERR_MSK"
        Me.ckCommFaultMask_FrameErr.UseVisualStyleBackColor = True
        '
        'ckCommFaultMask_AbortL
        '
        Me.ckCommFaultMask_AbortL.AutoSize = True
        Me.ckCommFaultMask_AbortL.Location = New System.Drawing.Point(152, 60)
        Me.ckCommFaultMask_AbortL.Name = "ckCommFaultMask_AbortL"
        Me.ckCommFaultMask_AbortL.Size = New System.Drawing.Size(104, 17)
        Me.ckCommFaultMask_AbortL.TabIndex = 7
        Me.ckCommFaultMask_AbortL.Text = "ABORT_L_MSK"
        Me.ckCommFaultMask_AbortL.UseVisualStyleBackColor = True
        '
        'ckCommFaultMask_EdgeErrL
        '
        Me.ckCommFaultMask_EdgeErrL.AutoSize = True
        Me.ckCommFaultMask_EdgeErrL.Location = New System.Drawing.Point(152, 44)
        Me.ckCommFaultMask_EdgeErrL.Name = "ckCommFaultMask_EdgeErrL"
        Me.ckCommFaultMask_EdgeErrL.Size = New System.Drawing.Size(126, 17)
        Me.ckCommFaultMask_EdgeErrL.TabIndex = 5
        Me.ckCommFaultMask_EdgeErrL.Text = "EDGE_ERR_L_MSK"
        Me.ckCommFaultMask_EdgeErrL.UseVisualStyleBackColor = True
        '
        'ckCommFaultMask_CompFltL
        '
        Me.ckCommFaultMask_CompFltL.AutoSize = True
        Me.ckCommFaultMask_CompFltL.Location = New System.Drawing.Point(152, 28)
        Me.ckCommFaultMask_CompFltL.Name = "ckCommFaultMask_CompFltL"
        Me.ckCommFaultMask_CompFltL.Size = New System.Drawing.Size(123, 17)
        Me.ckCommFaultMask_CompFltL.TabIndex = 3
        Me.ckCommFaultMask_CompFltL.Text = "COMP_FLT_L_MSK"
        Me.ckCommFaultMask_CompFltL.UseVisualStyleBackColor = True
        '
        'ckCommFaultMask_CompErrL
        '
        Me.ckCommFaultMask_CompErrL.AutoSize = True
        Me.ckCommFaultMask_CompErrL.Location = New System.Drawing.Point(152, 12)
        Me.ckCommFaultMask_CompErrL.Name = "ckCommFaultMask_CompErrL"
        Me.ckCommFaultMask_CompErrL.Size = New System.Drawing.Size(127, 17)
        Me.ckCommFaultMask_CompErrL.TabIndex = 1
        Me.ckCommFaultMask_CompErrL.Text = "COMP_ERR_L_MSK"
        Me.ckCommFaultMask_CompErrL.UseVisualStyleBackColor = True
        '
        'ckCommFaultMask_CRCL
        '
        Me.ckCommFaultMask_CRCL.AutoSize = True
        Me.ckCommFaultMask_CRCL.Location = New System.Drawing.Point(152, 76)
        Me.ckCommFaultMask_CRCL.Name = "ckCommFaultMask_CRCL"
        Me.ckCommFaultMask_CRCL.Size = New System.Drawing.Size(129, 17)
        Me.ckCommFaultMask_CRCL.TabIndex = 9
        Me.ckCommFaultMask_CRCL.Text = "CRC_FAULT_L_MSK"
        Me.ckCommFaultMask_CRCL.UseVisualStyleBackColor = True
        '
        'ckCommFaultMask_CRCH
        '
        Me.ckCommFaultMask_CRCH.AutoSize = True
        Me.ckCommFaultMask_CRCH.Location = New System.Drawing.Point(8, 76)
        Me.ckCommFaultMask_CRCH.Name = "ckCommFaultMask_CRCH"
        Me.ckCommFaultMask_CRCH.Size = New System.Drawing.Size(131, 17)
        Me.ckCommFaultMask_CRCH.TabIndex = 8
        Me.ckCommFaultMask_CRCH.Text = "CRC_FAULT_H_MSK"
        Me.ckCommFaultMask_CRCH.UseVisualStyleBackColor = True
        '
        'ckCommFaultMask_AbortH
        '
        Me.ckCommFaultMask_AbortH.AutoSize = True
        Me.ckCommFaultMask_AbortH.Location = New System.Drawing.Point(8, 60)
        Me.ckCommFaultMask_AbortH.Name = "ckCommFaultMask_AbortH"
        Me.ckCommFaultMask_AbortH.Size = New System.Drawing.Size(106, 17)
        Me.ckCommFaultMask_AbortH.TabIndex = 6
        Me.ckCommFaultMask_AbortH.Text = "ABORT_H_MSK"
        Me.ckCommFaultMask_AbortH.UseVisualStyleBackColor = True
        '
        'ckCommFaultMask_EdgeErrH
        '
        Me.ckCommFaultMask_EdgeErrH.AutoSize = True
        Me.ckCommFaultMask_EdgeErrH.Location = New System.Drawing.Point(8, 44)
        Me.ckCommFaultMask_EdgeErrH.Name = "ckCommFaultMask_EdgeErrH"
        Me.ckCommFaultMask_EdgeErrH.Size = New System.Drawing.Size(128, 17)
        Me.ckCommFaultMask_EdgeErrH.TabIndex = 4
        Me.ckCommFaultMask_EdgeErrH.Text = "EDGE_ERR_H_MSK"
        Me.ckCommFaultMask_EdgeErrH.UseVisualStyleBackColor = True
        '
        'ckCommFaultMask_CompFltH
        '
        Me.ckCommFaultMask_CompFltH.AutoSize = True
        Me.ckCommFaultMask_CompFltH.Location = New System.Drawing.Point(8, 28)
        Me.ckCommFaultMask_CompFltH.Name = "ckCommFaultMask_CompFltH"
        Me.ckCommFaultMask_CompFltH.Size = New System.Drawing.Size(125, 17)
        Me.ckCommFaultMask_CompFltH.TabIndex = 2
        Me.ckCommFaultMask_CompFltH.Text = "COMP_FLT_H_MSK"
        Me.ckCommFaultMask_CompFltH.UseVisualStyleBackColor = True
        '
        'ckCommFaultMask_CompErrH
        '
        Me.ckCommFaultMask_CompErrH.AutoSize = True
        Me.ckCommFaultMask_CompErrH.Location = New System.Drawing.Point(8, 12)
        Me.ckCommFaultMask_CompErrH.Name = "ckCommFaultMask_CompErrH"
        Me.ckCommFaultMask_CompErrH.Size = New System.Drawing.Size(129, 17)
        Me.ckCommFaultMask_CompErrH.TabIndex = 0
        Me.ckCommFaultMask_CompErrH.Text = "COMP_ERR_H_MSK"
        Me.ckCommFaultMask_CompErrH.UseVisualStyleBackColor = True
        '
        'gbxFaultOutputControl
        '
        Me.gbxFaultOutputControl.Controls.Add(Me.ckFaultOut_Chip)
        Me.gbxFaultOutputControl.Controls.Add(Me.ckFaultOut_Comm)
        Me.gbxFaultOutputControl.Controls.Add(Me.ckFaultOut_AuxOV)
        Me.gbxFaultOutputControl.Controls.Add(Me.ckFaultOut_Sys)
        Me.gbxFaultOutputControl.Controls.Add(Me.ckFaultOut_UV)
        Me.gbxFaultOutputControl.Controls.Add(Me.ckFaultOut_OV)
        Me.gbxFaultOutputControl.Controls.Add(Me.ckFaultOut_AuxUV)
        Me.gbxFaultOutputControl.Controls.Add(Me.ckFaultOut_CMPUV)
        Me.gbxFaultOutputControl.Controls.Add(Me.ckFaultOut_CMPOV)
        Me.gbxFaultOutputControl.Controls.Add(Me.ckFaultOut_GPI)
        Me.gbxFaultOutputControl.Location = New System.Drawing.Point(4, 4)
        Me.gbxFaultOutputControl.Name = "gbxFaultOutputControl"
        Me.gbxFaultOutputControl.Size = New System.Drawing.Size(289, 95)
        Me.gbxFaultOutputControl.TabIndex = 0
        Me.gbxFaultOutputControl.TabStop = False
        Me.gbxFaultOutputControl.Text = "Fault Output Control (check to enable)"
        '
        'ckFaultOut_Chip
        '
        Me.ckFaultOut_Chip.AutoSize = True
        Me.ckFaultOut_Chip.Location = New System.Drawing.Point(8, 76)
        Me.ckFaultOut_Chip.Name = "ckFaultOut_Chip"
        Me.ckFaultOut_Chip.Size = New System.Drawing.Size(134, 17)
        Me.ckFaultOut_Chip.TabIndex = 8
        Me.ckFaultOut_Chip.Text = "DEVICE_FAULT_OUT"
        Me.ckFaultOut_Chip.UseVisualStyleBackColor = True
        '
        'ckFaultOut_Comm
        '
        Me.ckFaultOut_Comm.AutoSize = True
        Me.ckFaultOut_Comm.Location = New System.Drawing.Point(8, 60)
        Me.ckFaultOut_Comm.Name = "ckFaultOut_Comm"
        Me.ckFaultOut_Comm.Size = New System.Drawing.Size(128, 17)
        Me.ckFaultOut_Comm.TabIndex = 6
        Me.ckFaultOut_Comm.Text = "COMM_FAULT_OUT"
        Me.ckFaultOut_Comm.UseVisualStyleBackColor = True
        '
        'ckFaultOut_AuxOV
        '
        Me.ckFaultOut_AuxOV.AutoSize = True
        Me.ckFaultOut_AuxOV.Location = New System.Drawing.Point(152, 28)
        Me.ckFaultOut_AuxOV.Name = "ckFaultOut_AuxOV"
        Me.ckFaultOut_AuxOV.Size = New System.Drawing.Size(138, 17)
        Me.ckFaultOut_AuxOV.TabIndex = 3
        Me.ckFaultOut_AuxOV.Text = "AUX_OV_FAULT_OUT"
        Me.ckFaultOut_AuxOV.UseVisualStyleBackColor = True
        '
        'ckFaultOut_Sys
        '
        Me.ckFaultOut_Sys.AutoSize = True
        Me.ckFaultOut_Sys.Location = New System.Drawing.Point(152, 60)
        Me.ckFaultOut_Sys.Name = "ckFaultOut_Sys"
        Me.ckFaultOut_Sys.Size = New System.Drawing.Size(116, 17)
        Me.ckFaultOut_Sys.TabIndex = 7
        Me.ckFaultOut_Sys.Text = "SYS_FAULT_OUT"
        Me.ckFaultOut_Sys.UseVisualStyleBackColor = True
        '
        'ckFaultOut_UV
        '
        Me.ckFaultOut_UV.AutoSize = True
        Me.ckFaultOut_UV.Location = New System.Drawing.Point(8, 12)
        Me.ckFaultOut_UV.Name = "ckFaultOut_UV"
        Me.ckFaultOut_UV.Size = New System.Drawing.Size(110, 17)
        Me.ckFaultOut_UV.TabIndex = 0
        Me.ckFaultOut_UV.Text = "UV_FAULT_OUT"
        Me.ckFaultOut_UV.UseVisualStyleBackColor = True
        '
        'ckFaultOut_OV
        '
        Me.ckFaultOut_OV.AutoSize = True
        Me.ckFaultOut_OV.Location = New System.Drawing.Point(152, 12)
        Me.ckFaultOut_OV.Name = "ckFaultOut_OV"
        Me.ckFaultOut_OV.Size = New System.Drawing.Size(110, 17)
        Me.ckFaultOut_OV.TabIndex = 1
        Me.ckFaultOut_OV.Text = "OV_FAULT_OUT"
        Me.ckFaultOut_OV.UseVisualStyleBackColor = True
        '
        'ckFaultOut_AuxUV
        '
        Me.ckFaultOut_AuxUV.AutoSize = True
        Me.ckFaultOut_AuxUV.Location = New System.Drawing.Point(8, 28)
        Me.ckFaultOut_AuxUV.Name = "ckFaultOut_AuxUV"
        Me.ckFaultOut_AuxUV.Size = New System.Drawing.Size(138, 17)
        Me.ckFaultOut_AuxUV.TabIndex = 2
        Me.ckFaultOut_AuxUV.Text = "AUX_UV_FAULT_OUT"
        Me.ckFaultOut_AuxUV.UseVisualStyleBackColor = True
        '
        'ckFaultOut_CMPUV
        '
        Me.ckFaultOut_CMPUV.AutoSize = True
        Me.ckFaultOut_CMPUV.Location = New System.Drawing.Point(8, 44)
        Me.ckFaultOut_CMPUV.Name = "ckFaultOut_CMPUV"
        Me.ckFaultOut_CMPUV.Size = New System.Drawing.Size(133, 17)
        Me.ckFaultOut_CMPUV.TabIndex = 4
        Me.ckFaultOut_CMPUV.Text = "CMPUV_FAULT_OUT"
        Me.ckFaultOut_CMPUV.UseVisualStyleBackColor = True
        '
        'ckFaultOut_CMPOV
        '
        Me.ckFaultOut_CMPOV.AutoSize = True
        Me.ckFaultOut_CMPOV.Location = New System.Drawing.Point(152, 44)
        Me.ckFaultOut_CMPOV.Name = "ckFaultOut_CMPOV"
        Me.ckFaultOut_CMPOV.Size = New System.Drawing.Size(133, 17)
        Me.ckFaultOut_CMPOV.TabIndex = 5
        Me.ckFaultOut_CMPOV.Text = "CMPOV_FAULT_OUT"
        Me.ckFaultOut_CMPOV.UseVisualStyleBackColor = True
        '
        'ckFaultOut_GPI
        '
        Me.ckFaultOut_GPI.AutoSize = True
        Me.ckFaultOut_GPI.Location = New System.Drawing.Point(152, 76)
        Me.ckFaultOut_GPI.Name = "ckFaultOut_GPI"
        Me.ckFaultOut_GPI.Size = New System.Drawing.Size(113, 17)
        Me.ckFaultOut_GPI.TabIndex = 9
        Me.ckFaultOut_GPI.Text = "GPI_FAULT_OUT"
        Me.ckFaultOut_GPI.UseVisualStyleBackColor = True
        '
        'cboBatteryFileNames
        '
        Me.cboBatteryFileNames.FormattingEnabled = True
        Me.cboBatteryFileNames.Location = New System.Drawing.Point(452, 132)
        Me.cboBatteryFileNames.Name = "cboBatteryFileNames"
        Me.cboBatteryFileNames.Size = New System.Drawing.Size(149, 21)
        Me.cboBatteryFileNames.TabIndex = 85
        Me.cboBatteryFileNames.Visible = False
        '
        'grdbatterySOCData
        '
        Me.grdbatterySOCData.AllowUserToAddRows = False
        Me.grdbatterySOCData.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdbatterySOCData.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
    End Sub
End Class
