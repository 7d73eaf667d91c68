Partial Class Device
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        Me.indcompFault__OV_6.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__OV_6.Name = "indcompFault__OV_6"
        Me.indcompFault__OV_6.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__OV_6.TabIndex = 128
        Me.indcompFault__OV_6.Text = "B"
        Me.indcompFault__OV_6.UseVisualStyleBackColor = False
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(254, 32)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(19, 13)
        Me.Label70.TabIndex = 51
        Me.Label70.Text = "15"
        '
        'indcompFault__OV_3
        '
        Me.indcompFault__OV_3.BackColor = System.Drawing.Color.Black
        Me.indcompFault__OV_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__OV_3.Location = New System.Drawing.Point(38, 14)
        Me.indcompFault__OV_3.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__OV_3.Name = "indcompFault__OV_3"
        Me.indcompFault__OV_3.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__OV_3.TabIndex = 125
        Me.indcompFault__OV_3.Text = "B"
        Me.indcompFault__OV_3.UseVisualStyleBackColor = False
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(236, 32)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(19, 13)
        Me.Label77.TabIndex = 50
        Me.Label77.Text = "14"
        '
        'indcompFault__OV_5
        '
        Me.indcompFault__OV_5.BackColor = System.Drawing.Color.Black
        Me.indcompFault__OV_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__OV_5.Location = New System.Drawing.Point(74, 14)
        Me.indcompFault__OV_5.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__OV_5.Name = "indcompFault__OV_5"
        Me.indcompFault__OV_5.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__OV_5.TabIndex = 127
        Me.indcompFault__OV_5.Text = "B"
        Me.indcompFault__OV_5.UseVisualStyleBackColor = False
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(218, 32)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(19, 13)
        Me.Label79.TabIndex = 49
        Me.Label79.Text = "13"
        '
        'indcompFault__OV_4
        '
        Me.indcompFault__OV_4.BackColor = System.Drawing.Color.Black
        Me.indcompFault__OV_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__OV_4.Location = New System.Drawing.Point(56, 14)
        Me.indcompFault__OV_4.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__OV_4.Name = "indcompFault__OV_4"
        Me.indcompFault__OV_4.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__OV_4.TabIndex = 126
        Me.indcompFault__OV_4.Text = "B"
        Me.indcompFault__OV_4.UseVisualStyleBackColor = False
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(200, 32)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(19, 13)
        Me.Label81.TabIndex = 48
        Me.Label81.Text = "12"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(182, 32)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(19, 13)
        Me.Label83.TabIndex = 47
        Me.Label83.Text = "11"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(164, 32)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(19, 13)
        Me.Label85.TabIndex = 46
        Me.Label85.Text = "10"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(150, 32)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(13, 13)
        Me.Label87.TabIndex = 45
        Me.Label87.Text = "9"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(132, 32)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(13, 13)
        Me.Label88.TabIndex = 44
        Me.Label88.Text = "8"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(114, 32)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(13, 13)
        Me.Label90.TabIndex = 43
        Me.Label90.Text = "7"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(96, 32)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(13, 13)
        Me.Label91.TabIndex = 42
        Me.Label91.Text = "6"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(78, 32)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(13, 13)
        Me.Label92.TabIndex = 41
        Me.Label92.Text = "5"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(60, 32)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(13, 13)
        Me.Label93.TabIndex = 40
        Me.Label93.Text = "4"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(42, 32)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(13, 13)
        Me.Label94.TabIndex = 39
        Me.Label94.Text = "3"
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(24, 32)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(13, 13)
        Me.Label115.TabIndex = 38
        Me.Label115.Text = "2"
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(6, 32)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(13, 13)
        Me.Label116.TabIndex = 37
        Me.Label116.Text = "1"
        '
        'gbxSystemFaults
        '
        Me.gbxSystemFaults.Controls.Add(Me.Label146)
        Me.gbxSystemFaults.Controls.Add(Me.Label145)
        Me.gbxSystemFaults.Controls.Add(Me.Label144)
        Me.gbxSystemFaults.Controls.Add(Me.Label142)
        Me.gbxSystemFaults.Controls.Add(Me.Label128)
        Me.gbxSystemFaults.Controls.Add(Me.indsysfault_vpclamp)
        Me.gbxSystemFaults.Controls.Add(Me.indsysfault_vp)
        Me.gbxSystemFaults.Controls.Add(Me.indsysfault_vm)
        Me.gbxSystemFaults.Controls.Add(Me.indsysfault_vdig)
        Me.gbxSystemFaults.Controls.Add(Me.indsysfault_vdigwake)
        Me.gbxSystemFaults.Controls.Add(Me.Label84)
        Me.gbxSystemFaults.Controls.Add(Me.Lbl_sysreset)
        Me.gbxSystemFaults.Controls.Add(Me.indsysfault_sysreset)
        Me.gbxSystemFaults.Controls.Add(Me.indsysfault_Temp)
        Me.gbxSystemFaults.Controls.Add(Me.indsysfault_Comm_Timeout)
        Me.gbxSystemFaults.Controls.Add(Me.Label71)
        Me.gbxSystemFaults.Location = New System.Drawing.Point(4, 3)
        Me.gbxSystemFaults.Name = "gbxSystemFaults"
        Me.gbxSystemFaults.Size = New System.Drawing.Size(101, 193)
        Me.gbxSystemFaults.TabIndex = 26
        Me.gbxSystemFaults.TabStop = False
        Me.gbxSystemFaults.Text = "System Faults"
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Location = New System.Drawing.Point(21, 151)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(53, 13)
        Me.Label146.TabIndex = 134
        Me.Label146.Text = "VP Clamp"
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Location = New System.Drawing.Point(21, 132)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(21, 13)
        Me.Label145.TabIndex = 133
        Me.Label145.Text = "VP"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Location = New System.Drawing.Point(21, 113)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(23, 13)
        Me.Label144.TabIndex = 132
        Me.Label144.Text = "VM"
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Location = New System.Drawing.Point(21, 94)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(33, 13)
        Me.Label142.TabIndex = 131
        Me.Label142.Text = "VDIG"
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(21, 56)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(65, 13)
        Me.Label128.TabIndex = 130
        Me.Label128.Text = "VDIG Wake"
        '
        'indsysfault_vpclamp
        '
        Me.indsysfault_vpclamp.BackColor = System.Drawing.Color.Black
        Me.indsysfault_vpclamp.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indsysfault_vpclamp.Location = New System.Drawing.Point(3, 147)
        Me.indsysfault_vpclamp.Margin = New System.Windows.Forms.Padding(1)
        Me.indsysfault_vpclamp.Name = "indsysfault_vpclamp"
        Me.indsysfault_vpclamp.Size = New System.Drawing.Size(19, 19)
        Me.indsysfault_vpclamp.TabIndex = 129
        Me.indsysfault_vpclamp.UseVisualStyleBackColor = False
        '
        'indsysfault_vp
        '
        Me.indsysfault_vp.BackColor = System.Drawing.Color.Black
        Me.indsysfault_vp.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indsysfault_vp.Location = New System.Drawing.Point(3, 128)
        Me.indsysfault_vp.Margin = New System.Windows.Forms.Padding(1)
        Me.indsysfault_vp.Name = "indsysfault_vp"
        Me.indsysfault_vp.Size = New System.Drawing.Size(19, 19)
        Me.indsysfault_vp.TabIndex = 128
        Me.indsysfault_vp.UseVisualStyleBackColor = False
        '
        'indsysfault_vm
        '
        Me.indsysfault_vm.BackColor = System.Drawing.Color.Black
        Me.indsysfault_vm.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indsysfault_vm.Location = New System.Drawing.Point(3, 109)
        Me.indsysfault_vm.Margin = New System.Windows.Forms.Padding(1)
        Me.indsysfault_vm.Name = "indsysfault_vm"
        Me.indsysfault_vm.Size = New System.Drawing.Size(19, 19)
        Me.indsysfault_vm.TabIndex = 127
        Me.indsysfault_vm.UseVisualStyleBackColor = False
        '
        'indsysfault_vdig
        '
        Me.indsysfault_vdig.BackColor = System.Drawing.Color.Black
        Me.indsysfault_vdig.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indsysfault_vdig.Location = New System.Drawing.Point(3, 90)
        Me.indsysfault_vdig.Margin = New System.Windows.Forms.Padding(1)
        Me.indsysfault_vdig.Name = "indsysfault_vdig"
        Me.indsysfault_vdig.Size = New System.Drawing.Size(19, 19)
        Me.indsysfault_vdig.TabIndex = 126
        Me.indsysfault_vdig.UseVisualStyleBackColor = False
        '
        'indsysfault_vdigwake
        '
        Me.indsysfault_vdigwake.BackColor = System.Drawing.Color.Black
        Me.indsysfault_vdigwake.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indsysfault_vdigwake.Location = New System.Drawing.Point(3, 52)
        Me.indsysfault_vdigwake.Margin = New System.Windows.Forms.Padding(1)
        Me.indsysfault_vdigwake.Name = "indsysfault_vdigwake"
        Me.indsysfault_vdigwake.Size = New System.Drawing.Size(19, 19)
        Me.indsysfault_vdigwake.TabIndex = 124
        Me.indsysfault_vdigwake.UseVisualStyleBackColor = False
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(21, 37)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(77, 13)
        Me.Label84.TabIndex = 63
        Me.Label84.Text = "Comm Timeout"
        '
        'Lbl_sysreset
        '
        Me.Lbl_sysreset.AutoSize = True
        Me.Lbl_sysreset.Location = New System.Drawing.Point(21, 18)
        Me.Lbl_sysreset.Name = "Lbl_sysreset"
        Me.Lbl_sysreset.Size = New System.Drawing.Size(55, 13)
        Me.Lbl_sysreset.TabIndex = 51
        Me.Lbl_sysreset.Text = "Sys Reset"
        '
        'indsysfault_sysreset
        '
        Me.indsysfault_sysreset.BackColor = System.Drawing.Color.Black
        Me.indsysfault_sysreset.FlatAppearance.BorderSize = 0
        Me.indsysfault_sysreset.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indsysfault_sysreset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indsysfault_sysreset.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indsysfault_sysreset.Location = New System.Drawing.Point(3, 14)
        Me.indsysfault_sysreset.Margin = New System.Windows.Forms.Padding(1)
        Me.indsysfault_sysreset.Name = "indsysfault_sysreset"
        Me.indsysfault_sysreset.Size = New System.Drawing.Size(19, 19)
        Me.indsysfault_sysreset.TabIndex = 122
        Me.indsysfault_sysreset.UseVisualStyleBackColor = False
        '
        'indsysfault_Temp
        '
        Me.indsysfault_Temp.BackColor = System.Drawing.Color.Black
        Me.indsysfault_Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indsysfault_Temp.Location = New System.Drawing.Point(3, 71)
        Me.indsysfault_Temp.Margin = New System.Windows.Forms.Padding(1)
        Me.indsysfault_Temp.Name = "indsysfault_Temp"
        Me.indsysfault_Temp.Size = New System.Drawing.Size(19, 19)
        Me.indsysfault_Temp.TabIndex = 127
        Me.indsysfault_Temp.UseVisualStyleBackColor = False
        '
        'indsysfault_Comm_Timeout
        '
        Me.indsysfault_Comm_Timeout.BackColor = System.Drawing.Color.Black
        Me.indsysfault_Comm_Timeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indsysfault_Comm_Timeout.Location = New System.Drawing.Point(3, 33)
        Me.indsysfault_Comm_Timeout.Margin = New System.Windows.Forms.Padding(1)
        Me.indsysfault_Comm_Timeout.Name = "indsysfault_Comm_Timeout"
        Me.indsysfault_Comm_Timeout.Size = New System.Drawing.Size(19, 19)
        Me.indsysfault_Comm_Timeout.TabIndex = 123
        Me.indsysfault_Comm_Timeout.UseVisualStyleBackColor = False
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(21, 75)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(49, 13)
        Me.Label71.TabIndex = 47
        Me.Label71.Text = "Int Temp"
        '
        'cmdreadallfaults
        '
        Me.cmdreadallfaults.Location = New System.Drawing.Point(673, 11)
        Me.cmdreadallfaults.Name = "cmdreadallfaults"
        Me.cmdreadallfaults.Size = New System.Drawing.Size(75, 30)
        Me.cmdreadallfaults.TabIndex = 0
        Me.cmdreadallfaults.Text = "Query All"
        Me.cmdreadallfaults.UseVisualStyleBackColor = True
        '
        'Lbl_Conv
        '
        Me.Lbl_Conv.AutoSize = True
        Me.Lbl_Conv.Location = New System.Drawing.Point(270, 157)
        Me.Lbl_Conv.Name = "Lbl_Conv"
        Me.Lbl_Conv.Size = New System.Drawing.Size(35, 13)
        Me.Lbl_Conv.TabIndex = 49
        Me.Lbl_Conv.Text = "Conv "
        Me.Lbl_Conv.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ckLogAllBrds)
        Me.TabPage2.Controls.Add(Me.Label167)
        Me.TabPage2.Controls.Add(Me.Label166)
        Me.TabPage2.Controls.Add(Me.Label165)
        Me.TabPage2.Controls.Add(Me.Label164)
        Me.TabPage2.Controls.Add(Me.txtnotes)
        Me.TabPage2.Controls.Add(Me.txtboardnumber)
        Me.TabPage2.Controls.Add(Me.txtchipnumber)
        Me.TabPage2.Controls.Add(Me.cmdmanualtsvfilename)
        Me.TabPage2.Controls.Add(Me.txttsvfilename)
        Me.TabPage2.Controls.Add(Me.ckenableFileWrite)
        Me.TabPage2.Controls.Add(Me.ckautofilename)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(757, 199)
        Me.TabPage2.TabIndex = 5
        Me.TabPage2.Text = "Logging"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ckLogAllBrds
        '
        Me.ckLogAllBrds.AutoSize = True
        Me.ckLogAllBrds.Location = New System.Drawing.Point(73, 59)
        Me.ckLogAllBrds.Name = "ckLogAllBrds"
        Me.ckLogAllBrds.Size = New System.Drawing.Size(94, 17)
        Me.ckLogAllBrds.TabIndex = 18
        Me.ckLogAllBrds.Text = "Log All Boards"
        Me.ckLogAllBrds.UseVisualStyleBackColor = True
        Me.ckLogAllBrds.Visible = False
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Location = New System.Drawing.Point(165, 4)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(121, 13)
        Me.Label167.TabIndex = 17
        Me.Label167.Text = "Log File Path and Name"
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Location = New System.Drawing.Point(165, 87)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(38, 13)
        Me.Label166.TabIndex = 16
        Me.Label166.Text = "Notes:"
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Location = New System.Drawing.Point(7, 160)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(45, 13)
        Me.Label165.TabIndex = 15
        Me.Label165.Text = "Board #"
        Me.Label165.Visible = False
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Location = New System.Drawing.Point(7, 136)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(38, 13)
        Me.Label164.TabIndex = 14
        Me.Label164.Text = "Chip #"
        Me.Label164.Visible = False
        '
        'txtnotes
        '
        Me.txtnotes.Location = New System.Drawing.Point(210, 85)
        Me.txtnotes.Multiline = True
        Me.txtnotes.Name = "txtnotes"
        Me.txtnotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtnotes.Size = New System.Drawing.Size(476, 100)
        Me.txtnotes.TabIndex = 13
        '
        'txtboardnumber
        '
        Me.txtboardnumber.Location = New System.Drawing.Point(58, 159)
        Me.txtboardnumber.Name = "txtboardnumber"
        Me.txtboardnumber.Size = New System.Drawing.Size(66, 20)
        Me.txtboardnumber.TabIndex = 12
        Me.txtboardnumber.Visible = False
        '
        'txtchipnumber
        '
        Me.txtchipnumber.Location = New System.Drawing.Point(58, 133)
        Me.txtchipnumber.Name = "txtchipnumber"
        Me.txtchipnumber.Size = New System.Drawing.Size(66, 20)
        Me.txtchipnumber.TabIndex = 11
        Me.txtchipnumber.Visible = False
        '
        'cmdmanualtsvfilename
        '
        Me.cmdmanualtsvfilename.Enabled = False
        Me.cmdmanualtsvfilename.Location = New System.Drawing.Point(18, 88)
        Me.cmdmanualtsvfilename.Name = "cmdmanualtsvfilename"
        Me.cmdmanualtsvfilename.Size = New System.Drawing.Size(105, 39)
        Me.cmdmanualtsvfilename.TabIndex = 9
        Me.cmdmanualtsvfilename.Text = "Specifiy TSV File"
        Me.cmdmanualtsvfilename.UseVisualStyleBackColor = True
        '
        'txttsvfilename
        '
        Me.txttsvfilename.Enabled = False
        Me.txttsvfilename.Location = New System.Drawing.Point(165, 20)
        Me.txttsvfilename.Name = "txttsvfilename"
        Me.txttsvfilename.Size = New System.Drawing.Size(521, 20)
        Me.txttsvfilename.TabIndex = 8
        '
        'ckenableFileWrite
        '
        Me.ckenableFileWrite.AutoSize = True
        Me.ckenableFileWrite.Checked = True
        Me.ckenableFileWrite.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckenableFileWrite.Location = New System.Drawing.Point(18, 36)
        Me.ckenableFileWrite.Name = "ckenableFileWrite"
        Me.ckenableFileWrite.Size = New System.Drawing.Size(106, 17)
        Me.ckenableFileWrite.TabIndex = 7
        Me.ckenableFileWrite.Text = "Enable File Write"
        Me.ckenableFileWrite.UseVisualStyleBackColor = True
        '
        'ckautofilename
        '
        Me.ckautofilename.AutoSize = True
        Me.ckautofilename.Checked = True
        Me.ckautofilename.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckautofilename.Location = New System.Drawing.Point(18, 15)
        Me.ckautofilename.Name = "ckautofilename"
        Me.ckautofilename.Size = New System.Drawing.Size(98, 17)
        Me.ckautofilename.TabIndex = 6
        Me.ckautofilename.Text = "Auto File Name"
        Me.ckautofilename.UseVisualStyleBackColor = True
        '
        'txttemperature
        '
        Me.txttemperature.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txttemperature.Location = New System.Drawing.Point(788, 229)
        Me.txttemperature.Name = "txttemperature"
        Me.txttemperature.ReadOnly = True
        Me.txttemperature.Size = New System.Drawing.Size(55, 20)
        Me.txttemperature.TabIndex = 100
        Me.txttemperature.Text = "0"
        Me.txttemperature.Visible = False
        '
        'ckcell16
        '
        Me.ckcell16.AutoSize = True
        Me.ckcell16.Checked = True
        Me.ckcell16.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckcell16.ForeColor = System.Drawing.Color.DarkViolet
        Me.ckcell16.Location = New System.Drawing.Point(687, 501)
        Me.ckcell16.Margin = New System.Windows.Forms.Padding(1)
        Me.ckcell16.Name = "ckcell16"
        Me.ckcell16.Size = New System.Drawing.Size(58, 17)
        Me.ckcell16.TabIndex = 99
        Me.ckcell16.Text = "Cell 16"
        Me.ckcell16.UseVisualStyleBackColor = True
        Me.ckcell16.Visible = False
        '
        'ckcell15
        '
        Me.ckcell15.AutoSize = True
        Me.ckcell15.Checked = True
        Me.ckcell15.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckcell15.ForeColor = System.Drawing.Color.DeepPink
        Me.ckcell15.Location = New System.Drawing.Point(687, 484)
        Me.ckcell15.Margin = New System.Windows.Forms.Padding(1)
        Me.ckcell15.Name = "ckcell15"
        Me.ckcell15.Size = New System.Drawing.Size(58, 17)
        Me.ckcell15.TabIndex = 98
        Me.ckcell15.Text = "Cell 15"
        Me.ckcell15.UseVisualStyleBackColor = True
        Me.ckcell15.Visible = False
        '
        'Label121
        '
        Me.Label121.Location = New System.Drawing.Point(515, 539)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(70, 18)
        Me.Label121.TabIndex = 97
        Me.Label121.Text = "Window Size"
        '
        'Label120
        '
        Me.Label120.Location = New System.Drawing.Point(150, 541)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(68, 18)
        Me.Label120.TabIndex = 96
        Me.Label120.Text = "Report Rate"
        '
        'cbosamplerate
        '
        Me.cbosamplerate.FormattingEnabled = True
        Me.cbosamplerate.Location = New System.Drawing.Point(216, 539)
        Me.cbosamplerate.Name = "cbosamplerate"
        Me.cbosamplerate.Size = New System.Drawing.Size(77, 21)
        Me.cbosamplerate.TabIndex = 95
        '
        'combgraphXaxisselect
        '
        Me.combgraphXaxisselect.FormattingEnabled = True
        Me.combgraphXaxisselect.Location = New System.Drawing.Point(585, 537)
        Me.combgraphXaxisselect.Name = "combgraphXaxisselect"
        Me.combgraphXaxisselect.Size = New System.Drawing.Size(92, 21)
        Me.combgraphXaxisselect.TabIndex = 94
        '
        'ckgraphsoc
        '
        Me.ckgraphsoc.AutoSize = True
        Me.ckgraphsoc.Location = New System.Drawing.Point(11, 535)
        Me.ckgraphsoc.Name = "ckgraphsoc"
        Me.ckgraphsoc.Size = New System.Drawing.Size(116, 17)
        Me.ckgraphsoc.TabIndex = 93
        Me.ckgraphsoc.Text = "Enable SOC Graph"
        Me.ckgraphsoc.UseVisualStyleBackColor = True
        Me.ckgraphsoc.Visible = False
        '
        'ckshowaverage
        '
        Me.ckshowaverage.AutoSize = True
        Me.ckshowaverage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckshowaverage.ForeColor = System.Drawing.Color.Gray
        Me.ckshowaverage.Location = New System.Drawing.Point(687, 229)
        Me.ckshowaverage.Margin = New System.Windows.Forms.Padding(1)
        Me.ckshowaverage.Name = "ckshowaverage"
        Me.ckshowaverage.Size = New System.Drawing.Size(48, 17)
        Me.ckshowaverage.TabIndex = 89
        Me.ckshowaverage.Text = "Ave"
        Me.ckshowaverage.UseVisualStyleBackColor = True
        '
        'lbltimewindowinfo
        '
        Me.lbltimewindowinfo.AutoSize = True
        Me.lbltimewindowinfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltimewindowinfo.Location = New System.Drawing.Point(299, 540)
        Me.lbltimewindowinfo.Name = "lbltimewindowinfo"
        Me.lbltimewindowinfo.Size = New System.Drawing.Size(160, 13)
        Me.lbltimewindowinfo.TabIndex = 88
        Me.lbltimewindowinfo.Text = "Time Window = 10 Minutes"
        '
        'ckoffset
        '
        Me.ckoffset.AutoSize = True
        Me.ckoffset.Location = New System.Drawing.Point(83, 234)
        Me.ckoffset.Name = "ckoffset"
        Me.ckoffset.Size = New System.Drawing.Size(54, 17)
        Me.ckoffset.TabIndex = 87
        Me.ckoffset.Text = "Offset"
        Me.ckoffset.UseVisualStyleBackColor = True
        Me.ckoffset.Visible = False
        '
        'ckcell14
        '
        Me.ckcell14.AutoSize = True
        Me.ckcell14.Checked = True
        Me.ckcell14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckcell14.ForeColor = System.Drawing.Color.DarkOrange
        Me.ckcell14.Location = New System.Drawing.Point(687, 467)
        Me.ckcell14.Margin = New System.Windows.Forms.Padding(1)
        Me.ckcell14.Name = "ckcell14"
        Me.ckcell14.Size = New System.Drawing.Size(58, 17)
        Me.ckcell14.TabIndex = 86
        Me.ckcell14.Text = "Cell 14"
        Me.ckcell14.UseVisualStyleBackColor = True
        Me.ckcell14.Visible = False
        '
        'ckcell13
        '
        Me.ckcell13.AutoSize = True
        Me.ckcell13.Checked = True
        Me.ckcell13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckcell13.ForeColor = System.Drawing.Color.DarkMagenta
        Me.ckcell13.Location = New System.Drawing.Point(687, 450)
        Me.ckcell13.Margin = New System.Windows.Forms.Padding(1)
        Me.ckcell13.Name = "ckcell13"
        Me.ckcell13.Size = New System.Drawing.Size(58, 17)
        Me.ckcell13.TabIndex = 85
        Me.ckcell13.Text = "Cell 13"
        Me.ckcell13.UseVisualStyleBackColor = True
        Me.ckcell13.Visible = False
        '
        'ckcell12
        '
        Me.ckcell12.AutoSize = True
        Me.ckcell12.Checked = True
        Me.ckcell12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckcell12.ForeColor = System.Drawing.Color.DarkCyan
        Me.ckcell12.Location = New System.Drawing.Point(687, 433)
        Me.ckcell12.Margin = New System.Windows.Forms.Padding(1)
        Me.ckcell12.Name = "ckcell12"
        Me.ckcell12.Size = New System.Drawing.Size(58, 17)
        Me.ckcell12.TabIndex = 84
        Me.ckcell12.Text = "Cell 12"
        Me.ckcell12.UseVisualStyleBackColor = True
        Me.ckcell12.Visible = False
        '
        'ckcell11
        '
        Me.ckcell11.AutoSize = True
        Me.ckcell11.Checked = True
        Me.ckcell11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckcell11.ForeColor = System.Drawing.Color.DarkGoldenrod
        Me.ckcell11.Location = New System.Drawing.Point(687, 416)
        Me.ckcell11.Margin = New System.Windows.Forms.Padding(1)
        Me.ckcell11.Name = "ckcell11"
        Me.ckcell11.Size = New System.Drawing.Size(58, 17)
        Me.ckcell11.TabIndex = 83
        Me.ckcell11.Text = "Cell 11"
        Me.ckcell11.UseVisualStyleBackColor = True
        Me.ckcell11.Visible = False
        '
        'ckcell10
        '
        Me.ckcell10.AutoSize = True
        Me.ckcell10.Checked = True
        Me.ckcell10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckcell10.ForeColor = System.Drawing.Color.Violet
        Me.ckcell10.Location = New System.Drawing.Point(687, 399)
        Me.ckcell10.Margin = New System.Windows.Forms.Padding(1)
        Me.ckcell10.Name = "ckcell10"
        Me.ckcell10.Size = New System.Drawing.Size(58, 17)
        Me.ckcell10.TabIndex = 82
        Me.ckcell10.Text = "Cell 10"
        Me.ckcell10.UseVisualStyleBackColor = True
        Me.ckcell10.Visible = False
        '
        'ckcell9
        '
        Me.ckcell9.AutoSize = True
        Me.ckcell9.Checked = True
        Me.ckcell9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckcell9.ForeColor = System.Drawing.Color.Green
        Me.ckcell9.Location = New System.Drawing.Point(687, 382)
        Me.ckcell9.Margin = New System.Windows.Forms.Padding(1)
        Me.ckcell9.Name = "ckcell9"
        Me.ckcell9.Size = New System.Drawing.Size(52, 17)
        Me.ckcell9.TabIndex = 81
        Me.ckcell9.Text = "Cell 9"
        Me.ckcell9.UseVisualStyleBackColor = True
        Me.ckcell9.Visible = False
        '
        'ckcell8
        '
        Me.ckcell8.AutoSize = True
        Me.ckcell8.BackColor = System.Drawing.SystemColors.Control
        Me.ckcell8.Checked = True
        Me.ckcell8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckcell8.ForeColor = System.Drawing.Color.DarkBlue
        Me.ckcell8.Location = New System.Drawing.Point(687, 365)
        Me.ckcell8.Margin = New System.Windows.Forms.Padding(1)
        Me.ckcell8.Name = "ckcell8"
        Me.ckcell8.Size = New System.Drawing.Size(52, 17)
        Me.ckcell8.TabIndex = 80
        Me.ckcell8.Text = "Cell 8"
        Me.ckcell8.UseVisualStyleBackColor = False
        Me.ckcell8.Visible = False
        '
        'ckcell7
        '
        Me.ckcell7.AutoSize = True
        Me.ckcell7.Checked = True
        Me.ckcell7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckcell7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ckcell7.Location = New System.Drawing.Point(687, 348)
        Me.ckcell7.Margin = New System.Windows.Forms.Padding(1)
        Me.ckcell7.Name = "ckcell7"
        Me.ckcell7.Size = New System.Drawing.Size(52, 17)
        Me.ckcell7.TabIndex = 79
        Me.ckcell7.Text = "Cell 7"
        Me.ckcell7.UseVisualStyleBackColor = True
        Me.ckcell7.Visible = False
        '
        'ckcell6
        '
        Me.ckcell6.AutoSize = True
        Me.ckcell6.Checked = True
        Me.ckcell6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckcell6.ForeColor = System.Drawing.Color.Fuchsia
        Me.ckcell6.Location = New System.Drawing.Point(687, 331)
        Me.ckcell6.Margin = New System.Windows.Forms.Padding(1)
        Me.ckcell6.Name = "ckcell6"
        Me.ckcell6.Size = New System.Drawing.Size(52, 17)
        Me.ckcell6.TabIndex = 78
        Me.ckcell6.Text = "Cell 6"
        Me.ckcell6.UseVisualStyleBackColor = True
        Me.ckcell6.Visible = False
        '
        'ckcell5
        '
        Me.ckcell5.AutoSize = True
        Me.ckcell5.Checked = True
        Me.ckcell5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckcell5.ForeColor = System.Drawing.Color.Gold
        Me.ckcell5.Location = New System.Drawing.Point(687, 314)
        Me.ckcell5.Margin = New System.Windows.Forms.Padding(1)
        Me.ckcell5.Name = "ckcell5"
        Me.ckcell5.Size = New System.Drawing.Size(52, 17)
        Me.ckcell5.TabIndex = 77
        Me.ckcell5.Text = "Cell 5"
        Me.ckcell5.UseVisualStyleBackColor = True
        Me.ckcell5.Visible = False
        '
        'ckcell4
        '
        Me.ckcell4.AutoSize = True
        Me.ckcell4.Checked = True
        Me.ckcell4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckcell4.ForeColor = System.Drawing.Color.Cyan
        Me.ckcell4.Location = New System.Drawing.Point(687, 297)
        Me.ckcell4.Margin = New System.Windows.Forms.Padding(1)
        Me.ckcell4.Name = "ckcell4"
        Me.ckcell4.Size = New System.Drawing.Size(52, 17)
        Me.ckcell4.TabIndex = 76
        Me.ckcell4.Text = "Cell 4"
        Me.ckcell4.UseVisualStyleBackColor = True
        Me.ckcell4.Visible = False
        '
        'ckcell3
        '
        Me.ckcell3.AutoSize = True
        Me.ckcell3.Checked = True
        Me.ckcell3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckcell3.ForeColor = System.Drawing.Color.Blue
        Me.ckcell3.Location = New System.Drawing.Point(687, 280)
        Me.ckcell3.Margin = New System.Windows.Forms.Padding(1)
        Me.ckcell3.Name = "ckcell3"
        Me.ckcell3.Size = New System.Drawing.Size(52, 17)
        Me.ckcell3.TabIndex = 75
        Me.ckcell3.Text = "Cell 3"
        Me.ckcell3.UseVisualStyleBackColor = True
        Me.ckcell3.Visible = False
        '
        'ckcell2
        '
        Me.ckcell2.AutoSize = True
        Me.ckcell2.Checked = True
        Me.ckcell2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckcell2.ForeColor = System.Drawing.Color.Red
        Me.ckcell2.Location = New System.Drawing.Point(687, 263)
        Me.ckcell2.Margin = New System.Windows.Forms.Padding(1)
        Me.ckcell2.Name = "ckcell2"
        Me.ckcell2.Size = New System.Drawing.Size(52, 17)
        Me.ckcell2.TabIndex = 74
        Me.ckcell2.Text = "Cell 2"
        Me.ckcell2.UseVisualStyleBackColor = True
        Me.ckcell2.Visible = False
        '
        'ckcell1
        '
        Me.ckcell1.AutoSize = True
        Me.ckcell1.Checked = True
        Me.ckcell1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckcell1.ForeColor = System.Drawing.Color.Lime
        Me.ckcell1.Location = New System.Drawing.Point(687, 246)
        Me.ckcell1.Margin = New System.Windows.Forms.Padding(1)
        Me.ckcell1.Name = "ckcell1"
        Me.ckcell1.Size = New System.Drawing.Size(52, 17)
        Me.ckcell1.TabIndex = 73
        Me.ckcell1.Text = "Cell 1"
        Me.ckcell1.UseVisualStyleBackColor = True
        Me.ckcell1.Visible = False
        '
        'lbltempcounts
        '
        Me.lbltempcounts.AutoSize = True
        Me.lbltempcounts.Location = New System.Drawing.Point(844, 232)
        Me.lbltempcounts.Name = "lbltempcounts"
        Me.lbltempcounts.Size = New System.Drawing.Size(120, 13)
        Me.lbltempcounts.TabIndex = 101
        Me.lbltempcounts.Text = "Int Digital Die Temp (°C)"
        Me.lbltempcounts.Visible = False
        '
        'cmdcknone
        '
        Me.cmdcknone.Location = New System.Drawing.Point(685, 538)
        Me.cmdcknone.Margin = New System.Windows.Forms.Padding(1, 3, 1, 3)
        Me.cmdcknone.Name = "cmdcknone"
        Me.cmdcknone.Size = New System.Drawing.Size(74, 20)
        Me.cmdcknone.TabIndex = 103
        Me.cmdcknone.Text = "Select None"
        Me.cmdcknone.UseVisualStyleBackColor = True
        '
        'cmdckall
        '
        Me.cmdckall.Location = New System.Drawing.Point(685, 518)
        Me.cmdckall.Name = "cmdckall"
        Me.cmdckall.Size = New System.Drawing.Size(74, 20)
        Me.cmdckall.TabIndex = 102
        Me.cmdckall.Text = "Select All"
        Me.cmdckall.UseVisualStyleBackColor = True
        '
        'PowerButton
        '
        Me.PowerButton.BackColor = System.Drawing.Color.Lime
        Me.PowerButton.Location = New System.Drawing.Point(885, 485)
        Me.PowerButton.Name = "PowerButton"
        Me.PowerButton.Size = New System.Drawing.Size(85, 37)
        Me.PowerButton.TabIndex = 119
        Me.PowerButton.Text = "Power Down"
        Me.PowerButton.UseVisualStyleBackColor = False
        '
        'lblfirmwareversion
        '
        Me.lblfirmwareversion.AutoSize = True
        Me.lblfirmwareversion.Location = New System.Drawing.Point(942, 350)
        Me.lblfirmwareversion.Name = "lblfirmwareversion"
        Me.lblfirmwareversion.Size = New System.Drawing.Size(16, 13)
        Me.lblfirmwareversion.TabIndex = 113
        Me.lblfirmwareversion.Text = "..."
        Me.lblfirmwareversion.Visible = False
        '
        'txtbatteryfileinuse
        '
        Me.txtbatteryfileinuse.Enabled = False
        Me.txtbatteryfileinuse.Location = New System.Drawing.Point(792, 290)
        Me.txtbatteryfileinuse.Name = "txtbatteryfileinuse"
        Me.txtbatteryfileinuse.Size = New System.Drawing.Size(165, 20)
        Me.txtbatteryfileinuse.TabIndex = 118
        Me.txtbatteryfileinuse.Visible = False
        '
        'txtreportfilename
        '
        Me.txtreportfilename.Enabled = False
        Me.txtreportfilename.Location = New System.Drawing.Point(792, 330)
        Me.txtreportfilename.Name = "txtreportfilename"
        Me.txtreportfilename.Size = New System.Drawing.Size(165, 20)
        Me.txtreportfilename.TabIndex = 117
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(792, 315)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(78, 13)
        Me.Label118.TabIndex = 116
        Me.Label118.Text = "TSV File Name"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(792, 275)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(79, 13)
        Me.Label52.TabIndex = 106
        Me.Label52.Text = "OVC Curve File"
        Me.Label52.Visible = False
        '
        'lblcellspermodule
        '
        Me.lblcellspermodule.AutoSize = True
        Me.lblcellspermodule.Location = New System.Drawing.Point(887, 353)
        Me.lblcellspermodule.Name = "lblcellspermodule"
        Me.lblcellspermodule.Size = New System.Drawing.Size(25, 13)
        Me.lblcellspermodule.TabIndex = 115
        Me.lblcellspermodule.Text = "000"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(796, 353)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(85, 13)
        Me.Label53.TabIndex = 114
        Me.Label53.Text = "Cells per Module"
        '
        'cmdexit
        '
        Me.cmdexit.Location = New System.Drawing.Point(885, 522)
        Me.cmdexit.Name = "cmdexit"
        Me.cmdexit.Size = New System.Drawing.Size(85, 34)
        Me.cmdexit.TabIndex = 105
        Me.cmdexit.Text = "Exit"
        Me.cmdexit.UseVisualStyleBackColor = True
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(831, 536)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(42, 13)
        Me.Label62.TabIndex = 112
        Me.Label62.Text = "Ave (V)"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(831, 517)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(40, 13)
        Me.Label61.TabIndex = 111
        Me.Label61.Text = "Min (V)"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnStopBalance)
        Me.GroupBox4.Controls.Add(Me.btnStartBalance)
        Me.GroupBox4.Controls.Add(Me.Button3)
        Me.GroupBox4.Controls.Add(Me.lblelapsedtime)
        Me.GroupBox4.Controls.Add(Me.PollStop)
        Me.GroupBox4.Controls.Add(Me.PollStart)
        Me.GroupBox4.Location = New System.Drawing.Point(779, 365)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(190, 117)
        Me.GroupBox4.TabIndex = 104
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Poll"
        '
        'btnStopBalance
        '
        Me.btnStopBalance.Enabled = False
        Me.btnStopBalance.Location = New System.Drawing.Point(98, 54)
        Me.btnStopBalance.Name = "btnStopBalance"
        Me.btnStopBalance.Size = New System.Drawing.Size(85, 36)
        Me.btnStopBalance.TabIndex = 5
        Me.btnStopBalance.Text = "Balance OFF"
        Me.btnStopBalance.UseVisualStyleBackColor = True
        '
        'btnStartBalance
        '
        Me.btnStartBalance.Enabled = False
        Me.btnStartBalance.Location = New System.Drawing.Point(9, 54)
        Me.btnStartBalance.Name = "btnStartBalance"
        Me.btnStartBalance.Size = New System.Drawing.Size(85, 36)
        Me.btnStartBalance.TabIndex = 4
        Me.btnStartBalance.Text = "Balance ON"
        Me.btnStartBalance.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(117, 93)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(65, 20)
        Me.Button3.TabIndex = 70
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'lblelapsedtime
        '
        Me.lblelapsedtime.AutoSize = True
        Me.lblelapsedtime.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblelapsedtime.Location = New System.Drawing.Point(7, 95)
        Me.lblelapsedtime.Name = "lblelapsedtime"
        Me.lblelapsedtime.Size = New System.Drawing.Size(84, 17)
        Me.lblelapsedtime.TabIndex = 3
        Me.lblelapsedtime.Text = "0 Seconds"
        '
        'PollStop
        '
        Me.PollStop.BackColor = System.Drawing.Color.Red
        Me.PollStop.Enabled = False
        Me.PollStop.Location = New System.Drawing.Point(98, 13)
        Me.PollStop.Name = "PollStop"
        Me.PollStop.Size = New System.Drawing.Size(85, 36)
        Me.PollStop.TabIndex = 1
        Me.PollStop.Text = "Poll Stop"
        Me.PollStop.UseVisualStyleBackColor = False
        '
        'PollStart
        '
        Me.PollStart.BackColor = System.Drawing.Color.Lime
        Me.PollStart.Location = New System.Drawing.Point(9, 13)
        Me.PollStart.Name = "PollStart"
        Me.PollStart.Size = New System.Drawing.Size(85, 36)
        Me.PollStart.TabIndex = 0
        Me.PollStart.Text = "Poll Start"
        Me.PollStart.UseVisualStyleBackColor = False
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(831, 498)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(43, 13)
        Me.Label57.TabIndex = 110
        Me.Label57.Text = "Max (V)"
        '
        'txtave
        '
        Me.txtave.Location = New System.Drawing.Point(779, 532)
        Me.txtave.Name = "txtave"
        Me.txtave.Size = New System.Drawing.Size(50, 20)
        Me.txtave.TabIndex = 109
        '
        'txtmax
        '
        Me.txtmax.Location = New System.Drawing.Point(779, 494)
        Me.txtmax.Name = "txtmax"
        Me.txtmax.Size = New System.Drawing.Size(50, 20)
        Me.txtmax.TabIndex = 108
        '
        'txtmin
        '
        Me.txtmin.Location = New System.Drawing.Point(779, 513)
        Me.txtmin.Name = "txtmin"
        Me.txtmin.Size = New System.Drawing.Size(50, 20)
        Me.txtmin.TabIndex = 107
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.Label103)
        Me.GroupBox19.Controls.Add(Me.indFault_GPI)
        Me.GroupBox19.Controls.Add(Me.indFault_comm)
        Me.GroupBox19.Controls.Add(Me.Label97)
        Me.GroupBox19.Controls.Add(Me.indFault_auxov)
        Me.GroupBox19.Controls.Add(Me.indFault_chip)
        Me.GroupBox19.Controls.Add(Me.Label56)
        Me.GroupBox19.Controls.Add(Me.indFault_uv)
        Me.GroupBox19.Controls.Add(Me.Label19)
        Me.GroupBox19.Controls.Add(Me.indFault_ov)
        Me.GroupBox19.Controls.Add(Me.Label51)
        Me.GroupBox19.Controls.Add(Me.indFault_auxuv)
        Me.GroupBox19.Controls.Add(Me.Label50)
        Me.GroupBox19.Controls.Add(Me.indFault_sys)
        Me.GroupBox19.Controls.Add(Me.indFault_cmpuv)
        Me.GroupBox19.Controls.Add(Me.Label49)
        Me.GroupBox19.Controls.Add(Me.Label48)
        Me.GroupBox19.Controls.Add(Me.indFault_cmpov)
        Me.GroupBox19.Controls.Add(Me.Label47)
        Me.GroupBox19.Controls.Add(Me.Label45)
        Me.GroupBox19.Location = New System.Drawing.Point(880, 22)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(90, 198)
        Me.GroupBox19.TabIndex = 121
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Summary"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(28, 126)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(36, 13)
        Me.Label103.TabIndex = 143
        Me.Label103.Text = "Comm"
        '
        'indFault_GPI
        '
        Me.indFault_GPI.BackColor = System.Drawing.Color.Black
        Me.indFault_GPI.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indFault_GPI.Location = New System.Drawing.Point(10, 177)
        Me.indFault_GPI.Margin = New System.Windows.Forms.Padding(1)
        Me.indFault_GPI.Name = "indFault_GPI"
        Me.indFault_GPI.Size = New System.Drawing.Size(19, 19)
        Me.indFault_GPI.TabIndex = 138
        Me.indFault_GPI.Text = "B"
        Me.indFault_GPI.UseVisualStyleBackColor = False
        '
        'indFault_comm
        '
        Me.indFault_comm.BackColor = System.Drawing.Color.Black
        Me.indFault_comm.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indFault_comm.Location = New System.Drawing.Point(10, 123)
        Me.indFault_comm.Margin = New System.Windows.Forms.Padding(1)
        Me.indFault_comm.Name = "indFault_comm"
        Me.indFault_comm.Size = New System.Drawing.Size(19, 19)
        Me.indFault_comm.TabIndex = 142
        Me.indFault_comm.Text = "B"
        Me.indFault_comm.UseVisualStyleBackColor = False
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(28, 54)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(47, 13)
        Me.Label97.TabIndex = 141
        Me.Label97.Text = "AUX OV"
        '
        'indFault_auxov
        '
        Me.indFault_auxov.BackColor = System.Drawing.Color.Black
    End Sub
End Class
