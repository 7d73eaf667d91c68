Partial Class Device
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        'GrpBox_BrdErr
        Me.GrpBox_BrdErr.Location = New System.Drawing.Point(454, 2)
        Me.GrpBox_BrdErr.Name = "GrpBox_BrdErr"
        Me.GrpBox_BrdErr.Size = New System.Drawing.Size(141, 170)
        Me.GrpBox_BrdErr.TabIndex = 48
        Me.GrpBox_BrdErr.TabStop = False
        Me.GrpBox_BrdErr.Text = "Board Error"
        Me.GrpBox_BrdErr.Visible = False
        'butClrBrdFlts
        Me.butClrBrdFlts.Location = New System.Drawing.Point(49, 135)
        Me.butClrBrdFlts.Name = "butClrBrdFlts"
        Me.butClrBrdFlts.Size = New System.Drawing.Size(84, 29)
        Me.butClrBrdFlts.TabIndex = 47
        Me.butClrBrdFlts.Text = "Clr All Faults"
        Me.butClrBrdFlts.UseVisualStyleBackColor = True
        'ButBrd0
        Me.ButBrd0.Location = New System.Drawing.Point(3, 14)
        Me.ButBrd0.Margin = New System.Windows.Forms.Padding(0)
        Me.ButBrd0.Name = "ButBrd0"
        Me.ButBrd0.Size = New System.Drawing.Size(43, 20)
        Me.ButBrd0.TabIndex = 0
        Me.ButBrd0.Text = "Brd0"
        Me.ButBrd0.UseVisualStyleBackColor = True
        Me.ButBrd0.Visible = False
        'ButBrd14
        Me.ButBrd14.Location = New System.Drawing.Point(93, 102)
        Me.ButBrd14.Margin = New System.Windows.Forms.Padding(0)
        Me.ButBrd14.Name = "ButBrd14"
        Me.ButBrd14.Size = New System.Drawing.Size(43, 20)
        Me.ButBrd14.TabIndex = 14
        Me.ButBrd14.Text = "Brd14"
        Me.ButBrd14.UseVisualStyleBackColor = True
        Me.ButBrd14.Visible = False
        'ButBrd7
        Me.ButBrd7.Location = New System.Drawing.Point(48, 58)
        Me.ButBrd7.Margin = New System.Windows.Forms.Padding(0)
        Me.ButBrd7.Name = "ButBrd7"
        Me.ButBrd7.Size = New System.Drawing.Size(43, 20)
        Me.ButBrd7.TabIndex = 7
        Me.ButBrd7.Text = "Brd7"
        Me.ButBrd7.UseVisualStyleBackColor = True
        Me.ButBrd7.Visible = False
        'ButBrd13
        Me.ButBrd13.Location = New System.Drawing.Point(48, 102)
        Me.ButBrd13.Margin = New System.Windows.Forms.Padding(0)
        Me.ButBrd13.Name = "ButBrd13"
        Me.ButBrd13.Size = New System.Drawing.Size(43, 20)
        Me.ButBrd13.TabIndex = 13
        Me.ButBrd13.Text = "Brd13"
        Me.ButBrd13.UseVisualStyleBackColor = True
        Me.ButBrd13.Visible = False
        'ButBrd12
        Me.ButBrd12.Location = New System.Drawing.Point(3, 102)
        Me.ButBrd12.Margin = New System.Windows.Forms.Padding(0)
        Me.ButBrd12.Name = "ButBrd12"
        Me.ButBrd12.Size = New System.Drawing.Size(43, 20)
        Me.ButBrd12.TabIndex = 12
        Me.ButBrd12.Text = "Brd12"
        Me.ButBrd12.UseVisualStyleBackColor = True
        Me.ButBrd12.Visible = False
        'ButBrd6
        Me.ButBrd6.Location = New System.Drawing.Point(3, 58)
        Me.ButBrd6.Margin = New System.Windows.Forms.Padding(0)
        Me.ButBrd6.Name = "ButBrd6"
        Me.ButBrd6.Size = New System.Drawing.Size(43, 20)
        Me.ButBrd6.TabIndex = 6
        Me.ButBrd6.Text = "Brd6"
        Me.ButBrd6.UseVisualStyleBackColor = True
        Me.ButBrd6.Visible = False
        'ButBrd5
        Me.ButBrd5.Location = New System.Drawing.Point(93, 36)
        Me.ButBrd5.Margin = New System.Windows.Forms.Padding(0)
        Me.ButBrd5.Name = "ButBrd5"
        Me.ButBrd5.Size = New System.Drawing.Size(43, 20)
        Me.ButBrd5.TabIndex = 5
        Me.ButBrd5.Text = "Brd5"
        Me.ButBrd5.UseVisualStyleBackColor = True
        Me.ButBrd5.Visible = False
        'ButBrd11
        Me.ButBrd11.Location = New System.Drawing.Point(93, 80)
        Me.ButBrd11.Margin = New System.Windows.Forms.Padding(0)
        Me.ButBrd11.Name = "ButBrd11"
        Me.ButBrd11.Size = New System.Drawing.Size(43, 20)
        Me.ButBrd11.TabIndex = 11
        Me.ButBrd11.Text = "Brd11"
        Me.ButBrd11.UseVisualStyleBackColor = True
        Me.ButBrd11.Visible = False
        'ButBrd15
        Me.ButBrd15.Location = New System.Drawing.Point(3, 124)
        Me.ButBrd15.Margin = New System.Windows.Forms.Padding(0)
        Me.ButBrd15.Name = "ButBrd15"
        Me.ButBrd15.Size = New System.Drawing.Size(43, 20)
        Me.ButBrd15.TabIndex = 15
        Me.ButBrd15.Text = "Brd15"
        Me.ButBrd15.UseVisualStyleBackColor = True
        Me.ButBrd15.Visible = False
        'ButBrd10
        Me.ButBrd10.Location = New System.Drawing.Point(48, 80)
        Me.ButBrd10.Margin = New System.Windows.Forms.Padding(0)
        Me.ButBrd10.Name = "ButBrd10"
        Me.ButBrd10.Size = New System.Drawing.Size(43, 20)
        Me.ButBrd10.TabIndex = 10
        Me.ButBrd10.Text = "Brd10"
        Me.ButBrd10.UseVisualStyleBackColor = True
        Me.ButBrd10.Visible = False
        'ButBrd4
        Me.ButBrd4.Location = New System.Drawing.Point(48, 36)
        Me.ButBrd4.Margin = New System.Windows.Forms.Padding(0)
        Me.ButBrd4.Name = "ButBrd4"
        Me.ButBrd4.Size = New System.Drawing.Size(43, 20)
        Me.ButBrd4.TabIndex = 4
        Me.ButBrd4.Text = "Brd4"
        Me.ButBrd4.UseVisualStyleBackColor = True
        Me.ButBrd4.Visible = False
        'ButBrd9
        Me.ButBrd9.Location = New System.Drawing.Point(3, 80)
        Me.ButBrd9.Margin = New System.Windows.Forms.Padding(0)
        Me.ButBrd9.Name = "ButBrd9"
        Me.ButBrd9.Size = New System.Drawing.Size(43, 20)
        Me.ButBrd9.TabIndex = 9
        Me.ButBrd9.Text = "Brd9"
        Me.ButBrd9.UseVisualStyleBackColor = True
        Me.ButBrd9.Visible = False
        'ButBrd8
        Me.ButBrd8.Location = New System.Drawing.Point(93, 58)
        Me.ButBrd8.Margin = New System.Windows.Forms.Padding(0)
        Me.ButBrd8.Name = "ButBrd8"
        Me.ButBrd8.Size = New System.Drawing.Size(43, 20)
        Me.ButBrd8.TabIndex = 8
        Me.ButBrd8.Text = "Brd8"
        Me.ButBrd8.UseVisualStyleBackColor = True
        Me.ButBrd8.Visible = False
        'ButBrd3
        Me.ButBrd3.Location = New System.Drawing.Point(3, 36)
        Me.ButBrd3.Margin = New System.Windows.Forms.Padding(0)
        Me.ButBrd3.Name = "ButBrd3"
        Me.ButBrd3.Size = New System.Drawing.Size(43, 20)
        Me.ButBrd3.TabIndex = 3
        Me.ButBrd3.Text = "Brd3"
        Me.ButBrd3.UseVisualStyleBackColor = True
        Me.ButBrd3.Visible = False
        'ButBrd2
        Me.ButBrd2.Location = New System.Drawing.Point(93, 14)
        Me.ButBrd2.Margin = New System.Windows.Forms.Padding(0)
        Me.ButBrd2.Name = "ButBrd2"
        Me.ButBrd2.Size = New System.Drawing.Size(43, 20)
        Me.ButBrd2.TabIndex = 2
        Me.ButBrd2.Text = "Brd2"
        Me.ButBrd2.UseVisualStyleBackColor = True
        Me.ButBrd2.Visible = False
        'ButBrd1
        Me.ButBrd1.Location = New System.Drawing.Point(48, 14)
        Me.ButBrd1.Margin = New System.Windows.Forms.Padding(0)
        Me.ButBrd1.Name = "ButBrd1"
        Me.ButBrd1.Size = New System.Drawing.Size(43, 20)
        Me.ButBrd1.TabIndex = 1
        Me.ButBrd1.Text = "Brd1"
        Me.ButBrd1.UseVisualStyleBackColor = True
        Me.ButBrd1.Visible = False
        'autoAddress
        Me.autoAddress.Location = New System.Drawing.Point(595, 150)
        Me.autoAddress.Name = "autoAddress"
        Me.autoAddress.Size = New System.Drawing.Size(75, 40)
        Me.autoAddress.TabIndex = 40
        Me.autoAddress.Text = "Do Auto Addressing"
        Me.autoAddress.UseVisualStyleBackColor = True
        'cmdshowrevisions
        Me.cmdshowrevisions.Location = New System.Drawing.Point(595, 115)
        Me.cmdshowrevisions.Name = "cmdshowrevisions"
        Me.cmdshowrevisions.Size = New System.Drawing.Size(155, 29)
        Me.cmdshowrevisions.TabIndex = 34
        Me.cmdshowrevisions.Text = "Show Revisions"
        Me.cmdshowrevisions.UseVisualStyleBackColor = True
        'cmdGetStngFromFile
        Me.cmdGetStngFromFile.Location = New System.Drawing.Point(595, 48)
        Me.cmdGetStngFromFile.Name = "cmdGetStngFromFile"
        Me.cmdGetStngFromFile.Size = New System.Drawing.Size(155, 30)
        Me.cmdGetStngFromFile.TabIndex = 39
        Me.cmdGetStngFromFile.Text = "Load Settings from File"
        Me.cmdGetStngFromFile.UseVisualStyleBackColor = True
        'cmdSaveStngToFile
        Me.cmdSaveStngToFile.Location = New System.Drawing.Point(595, 82)
        Me.cmdSaveStngToFile.Name = "cmdSaveStngToFile"
        Me.cmdSaveStngToFile.Size = New System.Drawing.Size(155, 30)
        Me.cmdSaveStngToFile.TabIndex = 38
        Me.cmdSaveStngToFile.Text = "Save Settings to File"
        Me.cmdSaveStngToFile.UseVisualStyleBackColor = True
        'GroupBox27
        Me.GroupBox27.Controls.Add(Me.cmdclrallaux)
        Me.GroupBox27.Controls.Add(Me.cmdsetallAUX)
        Me.GroupBox27.Controls.Add(Me.ckcmd_chan_Aux0)
        Me.GroupBox27.Controls.Add(Me.ckcmd_chan_Aux1)
        Me.GroupBox27.Controls.Add(Me.ckcmd_chan_Aux2)
        Me.GroupBox27.Controls.Add(Me.ckcmd_chan_Aux3)
        Me.GroupBox27.Controls.Add(Me.ckcmd_chan_Aux4)
        Me.GroupBox27.Controls.Add(Me.ckcmd_chan_Aux5)
        Me.GroupBox27.Controls.Add(Me.ckcmd_chan_Aux6)
        Me.GroupBox27.Controls.Add(Me.ckcmd_chan_Aux7)

        Me.GroupBox27.Location = New System.Drawing.Point(214, 2)
        Me.GroupBox27.Name = "GroupBox27"
        Me.GroupBox27.Size = New System.Drawing.Size(128, 180)
        Me.GroupBox27.TabIndex = 37
        Me.GroupBox27.TabStop = False
        Me.GroupBox27.Text = "Aux Channels to Poll"
        'cmdclrallaux
        Me.cmdclrallaux.Location = New System.Drawing.Point(74, 98)
        Me.cmdclrallaux.Name = "cmdclrallaux"
        Me.cmdclrallaux.Size = New System.Drawing.Size(50, 40)
        Me.cmdclrallaux.TabIndex = 46
        Me.cmdclrallaux.Text = "Clr All Aux"
        Me.cmdclrallaux.UseVisualStyleBackColor = True
        'cmdsetallAUX
        Me.cmdsetallAUX.Location = New System.Drawing.Point(74, 55)
        Me.cmdsetallAUX.Name = "cmdsetallAUX"
        Me.cmdsetallAUX.Size = New System.Drawing.Size(50, 40)
        Me.cmdsetallAUX.TabIndex = 37
        Me.cmdsetallAUX.Text = "Sel All Aux"
        Me.cmdsetallAUX.UseVisualStyleBackColor = True
        'ckcmd_chan_Aux0
        Me.ckcmd_chan_Aux0.AutoSize = True
        Me.ckcmd_chan_Aux0.Location = New System.Drawing.Point(5, 17)
        Me.ckcmd_chan_Aux0.Name = "ckcmd_chan_Aux0"
        Me.ckcmd_chan_Aux0.Size = New System.Drawing.Size(53, 17)
        Me.ckcmd_chan_Aux0.TabIndex = 23
        Me.ckcmd_chan_Aux0.Text = "Aux 0"
        Me.ckcmd_chan_Aux0.UseVisualStyleBackColor = True
        'ckcmd_chan_Aux1
        Me.ckcmd_chan_Aux1.AutoSize = True
        Me.ckcmd_chan_Aux1.Location = New System.Drawing.Point(5, 37)
        Me.ckcmd_chan_Aux1.Name = "ckcmd_chan_Aux1"
        Me.ckcmd_chan_Aux1.Size = New System.Drawing.Size(53, 17)
        Me.ckcmd_chan_Aux1.TabIndex = 24
        Me.ckcmd_chan_Aux1.Text = "Aux 1"
        Me.ckcmd_chan_Aux1.UseVisualStyleBackColor = True
        'ckcmd_chan_Aux2
        Me.ckcmd_chan_Aux2.AutoSize = True
        Me.ckcmd_chan_Aux2.Location = New System.Drawing.Point(5, 57)
        Me.ckcmd_chan_Aux2.Name = "ckcmd_chan_Aux2"
        Me.ckcmd_chan_Aux2.Size = New System.Drawing.Size(53, 17)
        Me.ckcmd_chan_Aux2.TabIndex = 39
        Me.ckcmd_chan_Aux2.Text = "Aux 2"
        Me.ckcmd_chan_Aux2.UseVisualStyleBackColor = True
        'ckcmd_chan_Aux3
        Me.ckcmd_chan_Aux3.AutoSize = True
        Me.ckcmd_chan_Aux3.Location = New System.Drawing.Point(5, 77)
        Me.ckcmd_chan_Aux3.Name = "ckcmd_chan_Aux3"
        Me.ckcmd_chan_Aux3.Size = New System.Drawing.Size(53, 17)
        Me.ckcmd_chan_Aux3.TabIndex = 40
        Me.ckcmd_chan_Aux3.Text = "Aux 3"
        Me.ckcmd_chan_Aux3.UseVisualStyleBackColor = True
        'ckcmd_chan_Aux4
        Me.ckcmd_chan_Aux4.AutoSize = True
        Me.ckcmd_chan_Aux4.Location = New System.Drawing.Point(5, 97)
        Me.ckcmd_chan_Aux4.Name = "ckcmd_chan_Aux4"
        Me.ckcmd_chan_Aux4.Size = New System.Drawing.Size(53, 17)
        Me.ckcmd_chan_Aux4.TabIndex = 41
        Me.ckcmd_chan_Aux4.Text = "Aux 4"
        Me.ckcmd_chan_Aux4.UseVisualStyleBackColor = True
        'ckcmd_chan_Aux5
        Me.ckcmd_chan_Aux5.AutoSize = True
        Me.ckcmd_chan_Aux5.Location = New System.Drawing.Point(5, 117)
        Me.ckcmd_chan_Aux5.Name = "ckcmd_chan_Aux5"
        Me.ckcmd_chan_Aux5.Size = New System.Drawing.Size(53, 17)
        Me.ckcmd_chan_Aux5.TabIndex = 42
        Me.ckcmd_chan_Aux5.Text = "Aux 5"
        Me.ckcmd_chan_Aux5.UseVisualStyleBackColor = True
        'ckcmd_chan_Aux6
        Me.ckcmd_chan_Aux6.AutoSize = True
        Me.ckcmd_chan_Aux6.Location = New System.Drawing.Point(5, 137)
        Me.ckcmd_chan_Aux6.Name = "ckcmd_chan_Aux6"
        Me.ckcmd_chan_Aux6.Size = New System.Drawing.Size(53, 17)
        Me.ckcmd_chan_Aux6.TabIndex = 43
        Me.ckcmd_chan_Aux6.Text = "Aux 6"
        Me.ckcmd_chan_Aux6.UseVisualStyleBackColor = True
        'ckcmd_chan_Aux7
        Me.ckcmd_chan_Aux7.AutoSize = True
        Me.ckcmd_chan_Aux7.Location = New System.Drawing.Point(5, 157)
        Me.ckcmd_chan_Aux7.Name = "ckcmd_chan_Aux7"
        Me.ckcmd_chan_Aux7.Size = New System.Drawing.Size(53, 17)
        Me.ckcmd_chan_Aux7.TabIndex = 44
        Me.ckcmd_chan_Aux7.Text = "Aux 7"
        Me.ckcmd_chan_Aux7.UseVisualStyleBackColor = True
        'cmdshowgrids
        Me.cmdshowgrids.Location = New System.Drawing.Point(595, 5)
        Me.cmdshowgrids.Name = "cmdshowgrids"
        Me.cmdshowgrids.Size = New System.Drawing.Size(75, 40)
        Me.cmdshowgrids.TabIndex = 35
        Me.cmdshowgrids.Text = "Show Registers"
        Me.cmdshowgrids.UseVisualStyleBackColor = True
        'GroupBox24
        Me.GroupBox24.Controls.Add(Me.ComboNumBrdAdd)


        Me.GroupBox24.Location = New System.Drawing.Point(350, 2)
        Me.GroupBox24.Name = "GroupBox24"
        Me.GroupBox24.Size = New System.Drawing.Size(91, 40)
        Me.GroupBox24.TabIndex = 30
        Me.GroupBox24.TabStop = False
        Me.GroupBox24.Text = "Board Address"
        'ComboNumBrdAdd
        Me.ComboNumBrdAdd.FormattingEnabled = True
        Me.ComboNumBrdAdd.Location = New System.Drawing.Point(10, 15)
        Me.ComboNumBrdAdd.Name = "ComboNumBrdAdd"
        Me.ComboNumBrdAdd.Size = New System.Drawing.Size(65, 21)
        Me.ComboNumBrdAdd.TabIndex = 1
        'cmdrestoreUI
        Me.cmdrestoreUI.BackColor = System.Drawing.Color.Yellow
        Me.cmdrestoreUI.Location = New System.Drawing.Point(341, 175)
        Me.cmdrestoreUI.Name = "cmdrestoreUI"
        Me.cmdrestoreUI.Size = New System.Drawing.Size(140, 23)
        Me.cmdrestoreUI.TabIndex = 29
        Me.cmdrestoreUI.Text = "Restore UI from EEPROM"
        Me.cmdrestoreUI.UseVisualStyleBackColor = False
        Me.cmdrestoreUI.Visible = False
        'cmdsofreset
        Me.cmdsofreset.Location = New System.Drawing.Point(675, 150)
        Me.cmdsofreset.Name = "cmdsofreset"
        Me.cmdsofreset.Size = New System.Drawing.Size(75, 40)
        Me.cmdsofreset.TabIndex = 28
        Me.cmdsofreset.Text = "Soft Reset"
        Me.cmdsofreset.UseVisualStyleBackColor = True
        'cmdsavealltoEEPROM
        Me.cmdsavealltoEEPROM.Location = New System.Drawing.Point(478, 175)
        Me.cmdsavealltoEEPROM.Name = "cmdsavealltoEEPROM"
        Me.cmdsavealltoEEPROM.Size = New System.Drawing.Size(117, 23)
        Me.cmdsavealltoEEPROM.TabIndex = 27
        Me.cmdsavealltoEEPROM.Text = "Save all to EEPROM"
        Me.cmdsavealltoEEPROM.UseVisualStyleBackColor = True
        Me.cmdsavealltoEEPROM.Visible = False
        'cmdwritecommdsetup
        Me.cmdwritecommdsetup.Location = New System.Drawing.Point(675, 5)
        Me.cmdwritecommdsetup.Name = "cmdwritecommdsetup"
        Me.cmdwritecommdsetup.Size = New System.Drawing.Size(75, 40)
        Me.cmdwritecommdsetup.TabIndex = 26
        Me.cmdwritecommdsetup.Text = "Write to RAM"
        Me.cmdwritecommdsetup.UseVisualStyleBackColor = True
        'GroupBox11
        Me.GroupBox11.Controls.Add(Me.ckdevconfig_monitor_enable)
        Me.GroupBox11.Controls.Add(Me.ckdevconfig_comp_enable)
        Me.GroupBox11.Controls.Add(Me.ckdevconfig_fault_Enable)
        Me.GroupBox11.Controls.Add(Me.ckdevconfig_faultenable)
        Me.GroupBox11.Controls.Add(Me.ckdevconfig_addsel)
        Me.GroupBox11.Controls.Add(Me.ckdevconfig_regenable)

        Me.GroupBox11.Location = New System.Drawing.Point(350, 48)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(95, 116)
        Me.GroupBox11.TabIndex = 24
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Dev Config"
        Me.GroupBox11.Visible = False
        'ckdevconfig_monitor_enable
        Me.ckdevconfig_monitor_enable.AutoSize = True
        Me.ckdevconfig_monitor_enable.Location = New System.Drawing.Point(4, 98)
        Me.ckdevconfig_monitor_enable.Name = "ckdevconfig_monitor_enable"
        Me.ckdevconfig_monitor_enable.Size = New System.Drawing.Size(77, 17)
        Me.ckdevconfig_monitor_enable.TabIndex = 11
        Me.ckdevconfig_monitor_enable.Text = "Mtr Enable"
        Me.ckdevconfig_monitor_enable.UseVisualStyleBackColor = True
        'ckdevconfig_comp_enable
        Me.ckdevconfig_comp_enable.AutoSize = True
        Me.ckdevconfig_comp_enable.Checked = True
        Me.ckdevconfig_comp_enable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckdevconfig_comp_enable.Location = New System.Drawing.Point(4, 80)
        Me.ckdevconfig_comp_enable.Name = "ckdevconfig_comp_enable"
        Me.ckdevconfig_comp_enable.Size = New System.Drawing.Size(89, 17)
        Me.ckdevconfig_comp_enable.TabIndex = 10
        Me.ckdevconfig_comp_enable.Text = "Comp Enable"
        Me.ckdevconfig_comp_enable.UseVisualStyleBackColor = True
        'ckdevconfig_fault_Enable
        Me.ckdevconfig_fault_Enable.AutoSize = True
        Me.ckdevconfig_fault_Enable.Checked = True
        Me.ckdevconfig_fault_Enable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckdevconfig_fault_Enable.Location = New System.Drawing.Point(4, 63)
        Me.ckdevconfig_fault_Enable.Name = "ckdevconfig_fault_Enable"
        Me.ckdevconfig_fault_Enable.Size = New System.Drawing.Size(85, 17)
        Me.ckdevconfig_fault_Enable.TabIndex = 9
        Me.ckdevconfig_fault_Enable.Text = "Fault Enable"
        Me.ckdevconfig_fault_Enable.UseVisualStyleBackColor = True
        'ckdevconfig_faultenable
        Me.ckdevconfig_faultenable.AutoSize = True
        Me.ckdevconfig_faultenable.Enabled = False
        Me.ckdevconfig_faultenable.Location = New System.Drawing.Point(4, 47)
        Me.ckdevconfig_faultenable.Name = "ckdevconfig_faultenable"
        Me.ckdevconfig_faultenable.Size = New System.Drawing.Size(97, 17)
        Me.ckdevconfig_faultenable.TabIndex = 8
        Me.ckdevconfig_faultenable.Text = "Fault In Enable"
        Me.ckdevconfig_faultenable.UseVisualStyleBackColor = True
        'ckdevconfig_addsel
        Me.ckdevconfig_addsel.AutoSize = True
        Me.ckdevconfig_addsel.Enabled = False
        Me.ckdevconfig_addsel.Location = New System.Drawing.Point(4, 30)
        Me.ckdevconfig_addsel.Name = "ckdevconfig_addsel"
        Me.ckdevconfig_addsel.Size = New System.Drawing.Size(66, 17)
        Me.ckdevconfig_addsel.TabIndex = 7
        Me.ckdevconfig_addsel.Text = "Addr Sel"
        Me.ckdevconfig_addsel.UseVisualStyleBackColor = True
        'ckdevconfig_regenable
        Me.ckdevconfig_regenable.AutoSize = True
        Me.ckdevconfig_regenable.Checked = True
        Me.ckdevconfig_regenable.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckdevconfig_regenable.Location = New System.Drawing.Point(4, 14)
        Me.ckdevconfig_regenable.Name = "ckdevconfig_regenable"
        Me.ckdevconfig_regenable.Size = New System.Drawing.Size(82, 17)
        Me.ckdevconfig_regenable.TabIndex = 6
        Me.ckdevconfig_regenable.Text = "Reg Enable"
        Me.ckdevconfig_regenable.UseVisualStyleBackColor = True
        'GroupBox5
        Me.GroupBox5.Controls.Add(Me.ckPollHulkTemp)
        Me.GroupBox5.Controls.Add(Me.NumCellLabel)
        Me.GroupBox5.Controls.Add(Me.numCellsTotal)
        Me.GroupBox5.Controls.Add(Me.cmdclrallpoll)
        Me.GroupBox5.Controls.Add(Me.ckCmdcell16)
        Me.GroupBox5.Controls.Add(Me.ckPollGerboTemp)
        Me.GroupBox5.Controls.Add(Me.ckCmdcell15)
        Me.GroupBox5.Controls.Add(Me.cmdselallpoll)
        Me.GroupBox5.Controls.Add(Me.ckCmdcell14)
        Me.GroupBox5.Controls.Add(Me.ckCmdcell13)
        Me.GroupBox5.Controls.Add(Me.ckCmdcell12)
        Me.GroupBox5.Controls.Add(Me.ckCmdcell11)
        Me.GroupBox5.Controls.Add(Me.ckCmdcell10)
        Me.GroupBox5.Controls.Add(Me.ckCmdcell9)
        Me.GroupBox5.Controls.Add(Me.ckCmdcell8)
        Me.GroupBox5.Controls.Add(Me.ckCmdcell7)
        Me.GroupBox5.Controls.Add(Me.ckCmdcell6)
        Me.GroupBox5.Controls.Add(Me.ckCmdcell5)
        Me.GroupBox5.Controls.Add(Me.ckCmdcell4)
        Me.GroupBox5.Controls.Add(Me.ckCmdcell3)
        Me.GroupBox5.Controls.Add(Me.ckCmdcell2)
        Me.GroupBox5.Controls.Add(Me.ckCmdcell1)

        Me.GroupBox5.Location = New System.Drawing.Point(9, 2)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(198, 180)
        Me.GroupBox5.TabIndex = 22
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Cells to Poll"
        'ckPollHulkTemp
        Me.ckPollHulkTemp.AutoSize = True
        Me.ckPollHulkTemp.Location = New System.Drawing.Point(110, 37)
        Me.ckPollHulkTemp.Name = "ckPollHulkTemp"
        Me.ckPollHulkTemp.Size = New System.Drawing.Size(89, 17)
        Me.ckPollHulkTemp.TabIndex = 51
        Me.ckPollHulkTemp.Text = "Analog Temp"
        Me.ckPollHulkTemp.UseVisualStyleBackColor = True
        'NumCellLabel
        Me.NumCellLabel.AutoSize = True
        Me.NumCellLabel.Location = New System.Drawing.Point(116, 141)
        Me.NumCellLabel.Name = "NumCellLabel"
        Me.NumCellLabel.Size = New System.Drawing.Size(69, 13)
        Me.NumCellLabel.TabIndex = 50
        Me.NumCellLabel.Text = "Cells/Module"
        'numCellsTotal
        Me.numCellsTotal.Location = New System.Drawing.Point(127, 157)
        Me.numCellsTotal.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.numCellsTotal.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.numCellsTotal.Name = "numCellsTotal"
        Me.numCellsTotal.Size = New System.Drawing.Size(47, 20)
        Me.numCellsTotal.TabIndex = 31
        Me.numCellsTotal.Value = New Decimal(New Integer() {16, 0, 0, 0})
        'cmdclrallpoll
        Me.cmdclrallpoll.Location = New System.Drawing.Point(125, 98)
        Me.cmdclrallpoll.Name = "cmdclrallpoll"
        Me.cmdclrallpoll.Size = New System.Drawing.Size(50, 40)
        Me.cmdclrallpoll.TabIndex = 45
        Me.cmdclrallpoll.Text = "Select None"
        Me.cmdclrallpoll.UseVisualStyleBackColor = True
        'ckCmdcell16
        Me.ckCmdcell16.AutoSize = True
        Me.ckCmdcell16.Location = New System.Drawing.Point(55, 157)
        Me.ckCmdcell16.Name = "ckCmdcell16"
        Me.ckCmdcell16.Size = New System.Drawing.Size(58, 17)
        Me.ckCmdcell16.TabIndex = 30
        Me.ckCmdcell16.Text = "Cell 16"
        Me.ckCmdcell16.UseVisualStyleBackColor = True
        'ckPollGerboTemp
        Me.ckPollGerboTemp.AutoSize = True
        Me.ckPollGerboTemp.Location = New System.Drawing.Point(110, 17)
        Me.ckPollGerboTemp.Name = "ckPollGerboTemp"
        Me.ckPollGerboTemp.Size = New System.Drawing.Size(85, 17)
        Me.ckPollGerboTemp.TabIndex = 49
        Me.ckPollGerboTemp.Text = "Digital Temp"
        Me.ckPollGerboTemp.UseVisualStyleBackColor = True
        'ckCmdcell15
        Me.ckCmdcell15.AutoSize = True
        Me.ckCmdcell15.Location = New System.Drawing.Point(55, 137)
        Me.ckCmdcell15.Name = "ckCmdcell15"
        Me.ckCmdcell15.Size = New System.Drawing.Size(58, 17)
        Me.ckCmdcell15.TabIndex = 29
        Me.ckCmdcell15.Text = "Cell 15"
        Me.ckCmdcell15.UseVisualStyleBackColor = True
        'cmdselallpoll
        Me.cmdselallpoll.Location = New System.Drawing.Point(125, 55)
        Me.cmdselallpoll.Name = "cmdselallpoll"
        Me.cmdselallpoll.Size = New System.Drawing.Size(50, 40)
        Me.cmdselallpoll.TabIndex = 25
        Me.cmdselallpoll.Text = "Select All"
        Me.cmdselallpoll.UseVisualStyleBackColor = True
        'ckCmdcell14
        Me.ckCmdcell14.AutoSize = True
        Me.ckCmdcell14.Location = New System.Drawing.Point(55, 117)
        Me.ckCmdcell14.Name = "ckCmdcell14"
        Me.ckCmdcell14.Size = New System.Drawing.Size(58, 17)
        Me.ckCmdcell14.TabIndex = 13
        Me.ckCmdcell14.Text = "Cell 14"
        Me.ckCmdcell14.UseVisualStyleBackColor = True
        'ckCmdcell13
        Me.ckCmdcell13.AutoSize = True
        Me.ckCmdcell13.Location = New System.Drawing.Point(55, 97)
        Me.ckCmdcell13.Name = "ckCmdcell13"
        Me.ckCmdcell13.Size = New System.Drawing.Size(58, 17)
        Me.ckCmdcell13.TabIndex = 12
        Me.ckCmdcell13.Text = "Cell 13"
        Me.ckCmdcell13.UseVisualStyleBackColor = True
        'ckCmdcell12
        Me.ckCmdcell12.AutoSize = True
        Me.ckCmdcell12.Location = New System.Drawing.Point(55, 77)
        Me.ckCmdcell12.Name = "ckCmdcell12"
        Me.ckCmdcell12.Size = New System.Drawing.Size(58, 17)
        Me.ckCmdcell12.TabIndex = 11
        Me.ckCmdcell12.Text = "Cell 12"
        Me.ckCmdcell12.UseVisualStyleBackColor = True
        'ckCmdcell11
        Me.ckCmdcell11.AutoSize = True
        Me.ckCmdcell11.Location = New System.Drawing.Point(55, 57)
        Me.ckCmdcell11.Name = "ckCmdcell11"
        Me.ckCmdcell11.Size = New System.Drawing.Size(58, 17)
        Me.ckCmdcell11.TabIndex = 10
        Me.ckCmdcell11.Text = "Cell 11"
        Me.ckCmdcell11.UseVisualStyleBackColor = True
        'ckCmdcell10
        Me.ckCmdcell10.AutoSize = True
        Me.ckCmdcell10.Location = New System.Drawing.Point(55, 37)
        Me.ckCmdcell10.Name = "ckCmdcell10"
        Me.ckCmdcell10.Size = New System.Drawing.Size(58, 17)
        Me.ckCmdcell10.TabIndex = 9
        Me.ckCmdcell10.Text = "Cell 10"
        Me.ckCmdcell10.UseVisualStyleBackColor = True
        'ckCmdcell9
        Me.ckCmdcell9.AutoSize = True
        Me.ckCmdcell9.Location = New System.Drawing.Point(56, 17)
        Me.ckCmdcell9.Name = "ckCmdcell9"
        Me.ckCmdcell9.Size = New System.Drawing.Size(52, 17)
        Me.ckCmdcell9.TabIndex = 8
        Me.ckCmdcell9.Text = "Cell 9"
        Me.ckCmdcell9.UseVisualStyleBackColor = True
        'ckCmdcell8
        Me.ckCmdcell8.AutoSize = True
        Me.ckCmdcell8.Location = New System.Drawing.Point(5, 157)
        Me.ckCmdcell8.Name = "ckCmdcell8"
        Me.ckCmdcell8.Size = New System.Drawing.Size(52, 17)
        Me.ckCmdcell8.TabIndex = 7
        Me.ckCmdcell8.Text = "Cell 8"
        Me.ckCmdcell8.UseVisualStyleBackColor = True
        'ckCmdcell7
        Me.ckCmdcell7.AutoSize = True
        Me.ckCmdcell7.Location = New System.Drawing.Point(5, 137)
        Me.ckCmdcell7.Name = "ckCmdcell7"
        Me.ckCmdcell7.Size = New System.Drawing.Size(52, 17)
        Me.ckCmdcell7.TabIndex = 6
        Me.ckCmdcell7.Text = "Cell 7"
        Me.ckCmdcell7.UseVisualStyleBackColor = True
        'ckCmdcell6
        Me.ckCmdcell6.AutoSize = True
        Me.ckCmdcell6.Location = New System.Drawing.Point(5, 117)
        Me.ckCmdcell6.Name = "ckCmdcell6"
        Me.ckCmdcell6.Size = New System.Drawing.Size(52, 17)
        Me.ckCmdcell6.TabIndex = 5
        Me.ckCmdcell6.Text = "Cell 6"
        Me.ckCmdcell6.UseVisualStyleBackColor = True
        'ckCmdcell5
        Me.ckCmdcell5.AutoSize = True
        Me.ckCmdcell5.Location = New System.Drawing.Point(5, 97)
        Me.ckCmdcell5.Name = "ckCmdcell5"
        Me.ckCmdcell5.Size = New System.Drawing.Size(52, 17)
        Me.ckCmdcell5.TabIndex = 4
        Me.ckCmdcell5.Text = "Cell 5"
        Me.ckCmdcell5.UseVisualStyleBackColor = True
        'ckCmdcell4
        Me.ckCmdcell4.AutoSize = True
        Me.ckCmdcell4.Location = New System.Drawing.Point(5, 77)
        Me.ckCmdcell4.Name = "ckCmdcell4"
        Me.ckCmdcell4.Size = New System.Drawing.Size(52, 17)
        Me.ckCmdcell4.TabIndex = 3
        Me.ckCmdcell4.Text = "Cell 4"
        Me.ckCmdcell4.UseVisualStyleBackColor = True
        'ckCmdcell3
        Me.ckCmdcell3.AutoSize = True
        Me.ckCmdcell3.Location = New System.Drawing.Point(5, 57)
        Me.ckCmdcell3.Name = "ckCmdcell3"
        Me.ckCmdcell3.Size = New System.Drawing.Size(52, 17)
        Me.ckCmdcell3.TabIndex = 2
        Me.ckCmdcell3.Text = "Cell 3"
        Me.ckCmdcell3.UseVisualStyleBackColor = True
        'ckCmdcell2
        Me.ckCmdcell2.AutoSize = True
        Me.ckCmdcell2.Location = New System.Drawing.Point(5, 37)
        Me.ckCmdcell2.Name = "ckCmdcell2"
        Me.ckCmdcell2.Size = New System.Drawing.Size(52, 17)
        Me.ckCmdcell2.TabIndex = 1
        Me.ckCmdcell2.Text = "Cell 2"
        Me.ckCmdcell2.UseVisualStyleBackColor = True
        'ckCmdcell1
        Me.ckCmdcell1.AutoSize = True
        Me.ckCmdcell1.Location = New System.Drawing.Point(5, 17)
        Me.ckCmdcell1.Name = "ckCmdcell1"
        Me.ckCmdcell1.Size = New System.Drawing.Size(52, 17)
        Me.ckCmdcell1.TabIndex = 0
        Me.ckCmdcell1.Text = "Cell 1"
        Me.ckCmdcell1.UseVisualStyleBackColor = True
        '
        'DeviceTabControl
        '
        Me.DeviceTabControl.Controls.Add(Me.TabPage3)
        Me.DeviceTabControl.Controls.Add(Me.TabPage9)
        Me.DeviceTabControl.Controls.Add(Me.TabPage4)
        Me.DeviceTabControl.Controls.Add(Me.TabPage5)
        Me.DeviceTabControl.Controls.Add(Me.TabPage1)
        Me.DeviceTabControl.Controls.Add(Me.TabPage6)
        Me.DeviceTabControl.Controls.Add(Me.TabPage10)
        Me.DeviceTabControl.Controls.Add(Me.TabPage7)
        Me.DeviceTabControl.Controls.Add(Me.TabPage12)
        Me.DeviceTabControl.Controls.Add(Me.TabPage2)
        Me.DeviceTabControl.Location = New System.Drawing.Point(6, 0)
        Me.DeviceTabControl.Name = "DeviceTabControl"
        Me.DeviceTabControl.SelectedIndex = 0
        Me.DeviceTabControl.Size = New System.Drawing.Size(765, 225)
        Me.DeviceTabControl.TabIndex = 66
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.gbCommTimeout)

        Me.TabPage9.Controls.Add(Me.cmdsyssanity)
        Me.TabPage9.Controls.Add(Me.GroupBox22)
        Me.TabPage9.Controls.Add(Me.GBBaudtrim)
        Me.TabPage9.Controls.Add(Me.gbxBaudSelect)
        Me.TabPage9.Controls.Add(Me.cmdupdateeeprom2)
        Me.TabPage9.Controls.Add(Me.cmdwriteconfig1)
        Me.TabPage9.Controls.Add(Me.GroupBox10)
        Me.TabPage9.Controls.Add(Me.GroupBox9)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(757, 199)
        Me.TabPage9.TabIndex = 13
        Me.TabPage9.Text = "Comms"
        Me.TabPage9.UseVisualStyleBackColor = True
        'gbCommTimeout
        Me.gbCommTimeout.Controls.Add(Me.lblCommPowerDown)
        Me.gbCommTimeout.Controls.Add(Me.lblCommTimeoutPeriod)
        Me.gbCommTimeout.Controls.Add(Me.Combo_comm_timeout)
        Me.gbCommTimeout.Controls.Add(Me.cbCommPowerDown)
        Me.gbCommTimeout.Location = New System.Drawing.Point(238, 7)
        Me.gbCommTimeout.Name = "gbCommTimeout"
        Me.gbCommTimeout.Size = New System.Drawing.Size(107, 92)
        Me.gbCommTimeout.TabIndex = 38
        Me.gbCommTimeout.TabStop = False
        Me.gbCommTimeout.Text = "Comm Timeout"
        'lblCommPowerDown
        Me.lblCommPowerDown.AutoSize = True
        Me.lblCommPowerDown.Location = New System.Drawing.Point(7, 14)
        Me.lblCommPowerDown.Name = "lblCommPowerDown"
        Me.lblCommPowerDown.Size = New System.Drawing.Size(94, 13)
        Me.lblCommPowerDown.TabIndex = 3
        Me.lblCommPowerDown.Text = "CommPowerDown"
        'lblCommTimeoutPeriod
        Me.lblCommTimeoutPeriod.AutoSize = True
        Me.lblCommTimeoutPeriod.Location = New System.Drawing.Point(7, 52)
        Me.lblCommTimeoutPeriod.Name = "lblCommTimeoutPeriod"
        Me.lblCommTimeoutPeriod.Size = New System.Drawing.Size(74, 13)
        Me.lblCommTimeoutPeriod.TabIndex = 2
        Me.lblCommTimeoutPeriod.Text = "CommTimeout"
        'Combo_comm_timeout
        Me.Combo_comm_timeout.FormattingEnabled = True
        Me.Combo_comm_timeout.Location = New System.Drawing.Point(10, 65)
        Me.Combo_comm_timeout.MaxDropDownItems = 13
        Me.Combo_comm_timeout.Name = "Combo_comm_timeout"
        Me.Combo_comm_timeout.Size = New System.Drawing.Size(88, 21)
        Me.Combo_comm_timeout.TabIndex = 0
        'cbCommPowerDown
        Me.cbCommPowerDown.FormattingEnabled = True
        Me.cbCommPowerDown.Location = New System.Drawing.Point(10, 28)
        Me.cbCommPowerDown.MaxDropDownItems = 13
        Me.cbCommPowerDown.Name = "cbCommPowerDown"
        Me.cbCommPowerDown.Size = New System.Drawing.Size(88, 21)
        Me.cbCommPowerDown.TabIndex = 1
        'cmdsyssanity
        Me.cmdsyssanity.Location = New System.Drawing.Point(675, 96)
        Me.cmdsyssanity.Name = "cmdsyssanity"
        Me.cmdsyssanity.Size = New System.Drawing.Size(75, 40)
        Me.cmdsyssanity.TabIndex = 37
        Me.cmdsyssanity.Text = "System Sanity"
        Me.cmdsyssanity.UseVisualStyleBackColor = True
        Me.cmdsyssanity.Visible = False
        'GroupBox22
        Me.GroupBox22.Controls.Add(Me.ckrtsinvert)
        Me.GroupBox22.Controls.Add(Me.ckrtsenable)
        Me.GroupBox22.Location = New System.Drawing.Point(672, 139)
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.Size = New System.Drawing.Size(78, 57)
        Me.GroupBox22.TabIndex = 31
        Me.GroupBox22.TabStop = False
        Me.GroupBox22.Text = "RTS Comm"
        Me.GroupBox22.Visible = False
        'ckrtsinvert
        Me.ckrtsinvert.AutoSize = True
        Me.ckrtsinvert.Location = New System.Drawing.Point(9, 38)
        Me.ckrtsinvert.Name = "ckrtsinvert"
        Me.ckrtsinvert.Size = New System.Drawing.Size(53, 17)
        Me.ckrtsinvert.TabIndex = 1
        Me.ckrtsinvert.Text = "Invert"
        Me.ckrtsinvert.UseVisualStyleBackColor = True
        'ckrtsenable
        Me.ckrtsenable.AutoSize = True
        Me.ckrtsenable.Location = New System.Drawing.Point(9, 16)
        Me.ckrtsenable.Name = "ckrtsenable"
        Me.ckrtsenable.Size = New System.Drawing.Size(59, 17)
        Me.ckrtsenable.TabIndex = 0
        Me.ckrtsenable.Text = "Enable"
        Me.ckrtsenable.UseVisualStyleBackColor = True
        'GBBaudtrim
        Me.GBBaudtrim.Controls.Add(Me.numbaudstepsize)
        Me.GBBaudtrim.Controls.Add(Me.numbaudtrim)
        Me.GBBaudtrim.Controls.Add(Me.lblbaudsearch)
        Me.GBBaudtrim.Controls.Add(Me.cmdgetPCbaud)
        Me.GBBaudtrim.Controls.Add(Me.cmdbaudsearch)
        Me.GBBaudtrim.Controls.Add(Me.Label123)
        Me.GBBaudtrim.Controls.Add(Me.Label122)
        Me.GBBaudtrim.Controls.Add(Me.cmdapplybaudsetting)
        Me.GBBaudtrim.Location = New System.Drawing.Point(8, 90)
        Me.GBBaudtrim.Name = "GBBaudtrim"
        Me.GBBaudtrim.Size = New System.Drawing.Size(205, 96)
        Me.GBBaudtrim.TabIndex = 30
        Me.GBBaudtrim.TabStop = False
        Me.GBBaudtrim.Text = "Baud Trim"
        Me.GBBaudtrim.Visible = False
        'numbaudstepsize
        Me.numbaudstepsize.CoercionInterval = 1000.0R
        Me.numbaudstepsize.FormatMode = NationalInstruments.UI.NumericFormatMode.CreateGenericMode("F0")
        Me.numbaudstepsize.Location = New System.Drawing.Point(5, 68)
        Me.numbaudstepsize.Name = "numbaudstepsize"
        Me.numbaudstepsize.Range = New NationalInstruments.UI.Range(2000.0R, 50000.0R)
        Me.numbaudstepsize.Size = New System.Drawing.Size(65, 20)
        Me.numbaudstepsize.TabIndex = 11
        Me.numbaudstepsize.Value = 2000.0R
        'numbaudtrim
        Me.numbaudtrim.FormatMode = NationalInstruments.UI.NumericFormatMode.CreateGenericMode("F0")
        Me.numbaudtrim.Location = New System.Drawing.Point(5, 18)
        Me.numbaudtrim.Name = "numbaudtrim"
        Me.numbaudtrim.Range = New NationalInstruments.UI.Range(200000.0R, 320000.0R)
        Me.numbaudtrim.Size = New System.Drawing.Size(65, 20)
        Me.numbaudtrim.TabIndex = 10
        Me.numbaudtrim.Value = 200000.0R
        'lblbaudsearch
        Me.lblbaudsearch.AutoSize = True
        Me.lblbaudsearch.Location = New System.Drawing.Point(145, 68)
        Me.lblbaudsearch.Name = "lblbaudsearch"
        Me.lblbaudsearch.Size = New System.Drawing.Size(16, 13)
        Me.lblbaudsearch.TabIndex = 9
        Me.lblbaudsearch.Text = "..."
        'cmdgetPCbaud
        Me.cmdgetPCbaud.Location = New System.Drawing.Point(110, 14)
        Me.cmdgetPCbaud.Name = "cmdgetPCbaud"
        Me.cmdgetPCbaud.Size = New System.Drawing.Size(87, 22)
        Me.cmdgetPCbaud.TabIndex = 8
        Me.cmdgetPCbaud.Text = "Get PC Baud"
        Me.cmdgetPCbaud.UseVisualStyleBackColor = True
        'cmdbaudsearch
        Me.cmdbaudsearch.Location = New System.Drawing.Point(110, 37)
        Me.cmdbaudsearch.Name = "cmdbaudsearch"
        Me.cmdbaudsearch.Size = New System.Drawing.Size(87, 25)
        Me.cmdbaudsearch.TabIndex = 7
        Me.cmdbaudsearch.Text = "Baud Search"
        Me.cmdbaudsearch.UseVisualStyleBackColor = True
        'Label123
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(72, 72)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(52, 13)
        Me.Label123.TabIndex = 6
        Me.Label123.Text = "Step Size"
        'Label122
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(72, 20)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(32, 13)
        Me.Label122.TabIndex = 5
        Me.Label122.Text = "Baud"
        'cmdapplybaudsetting
        Me.cmdapplybaudsetting.Location = New System.Drawing.Point(2, 43)
        Me.cmdapplybaudsetting.Name = "cmdapplybaudsetting"
        Me.cmdapplybaudsetting.Size = New System.Drawing.Size(65, 21)
        Me.cmdapplybaudsetting.TabIndex = 4
        Me.cmdapplybaudsetting.Text = "Apply"
        Me.cmdapplybaudsetting.UseVisualStyleBackColor = True
        'gbxBaudSelect
        Me.gbxBaudSelect.Controls.Add(Me.cmdcommreset)
        Me.gbxBaudSelect.Controls.Add(Me.cmdsettargetbaud)
        Me.gbxBaudSelect.Controls.Add(Me.cmdSetPCBaud)
        Me.gbxBaudSelect.Controls.Add(Me.cmboBaudselect)
        Me.gbxBaudSelect.Location = New System.Drawing.Point(8, 7)
        Me.gbxBaudSelect.Name = "gbxBaudSelect"
        Me.gbxBaudSelect.Size = New System.Drawing.Size(220, 69)
        Me.gbxBaudSelect.TabIndex = 29
        Me.gbxBaudSelect.TabStop = False
        Me.gbxBaudSelect.Text = "Baud Selection"
        'cmdcommreset
        Me.cmdcommreset.Location = New System.Drawing.Point(10, 40)
        Me.cmdcommreset.Name = "cmdcommreset"
        Me.cmdcommreset.Size = New System.Drawing.Size(118, 22)
        Me.cmdcommreset.TabIndex = 5
        Me.cmdcommreset.Text = "Send Comm Reset"
        Me.cmdcommreset.UseVisualStyleBackColor = True
        'cmdsettargetbaud
        Me.cmdsettargetbaud.Location = New System.Drawing.Point(134, 40)
        Me.cmdsettargetbaud.Name = "cmdsettargetbaud"
        Me.cmdsettargetbaud.Size = New System.Drawing.Size(80, 22)
        Me.cmdsettargetbaud.TabIndex = 4
        Me.cmdsettargetbaud.Text = "PL455 Board"
        Me.cmdsettargetbaud.UseVisualStyleBackColor = True
        'cmdSetPCBaud
        Me.cmdSetPCBaud.Location = New System.Drawing.Point(134, 15)
        Me.cmdSetPCBaud.Name = "cmdSetPCBaud"
        Me.cmdSetPCBaud.Size = New System.Drawing.Size(80, 22)
        Me.cmdSetPCBaud.TabIndex = 3
        Me.cmdSetPCBaud.Text = "Host PC"
        Me.cmdSetPCBaud.UseVisualStyleBackColor = True
        'cmboBaudselect
        Me.cmboBaudselect.FormattingEnabled = True
        Me.cmboBaudselect.Location = New System.Drawing.Point(10, 15)
        Me.cmboBaudselect.Name = "cmboBaudselect"
        Me.cmboBaudselect.Size = New System.Drawing.Size(118, 21)
        Me.cmboBaudselect.TabIndex = 0
        'cmdupdateeeprom2
        Me.cmdupdateeeprom2.Location = New System.Drawing.Point(675, 50)
        Me.cmdupdateeeprom2.Name = "cmdupdateeeprom2"
        Me.cmdupdateeeprom2.Size = New System.Drawing.Size(75, 40)
        Me.cmdupdateeeprom2.TabIndex = 28
        Me.cmdupdateeeprom2.Text = "Save all to EEPROM"
        Me.cmdupdateeeprom2.UseVisualStyleBackColor = True
        Me.cmdupdateeeprom2.Visible = False
        'cmdwriteconfig1
        Me.cmdwriteconfig1.Location = New System.Drawing.Point(675, 5)
        Me.cmdwriteconfig1.Name = "cmdwriteconfig1"
        Me.cmdwriteconfig1.Size = New System.Drawing.Size(75, 40)
        Me.cmdwriteconfig1.TabIndex = 7
        Me.cmdwriteconfig1.Text = "Write to RAM"
        Me.cmdwriteconfig1.UseVisualStyleBackColor = True
        Me.cmdwriteconfig1.Visible = False
        'GroupBox10
        Me.GroupBox10.Controls.Add(Me.ckinternaltemp)
        Me.GroupBox10.Controls.Add(Me.ckautomtrAux8)
        Me.GroupBox10.Controls.Add(Me.ckautomtrAux7)
        Me.GroupBox10.Controls.Add(Me.ckautomtrAux6)
        Me.GroupBox10.Controls.Add(Me.ckautomtrAux5)
        Me.GroupBox10.Controls.Add(Me.ckautomtrAux4)
        Me.GroupBox10.Controls.Add(Me.ckautomtrAux3)
        Me.GroupBox10.Controls.Add(Me.ckautomtrcell_16)
        Me.GroupBox10.Controls.Add(Me.ckautomtrcell_15)
        Me.GroupBox10.Controls.Add(Me.Label63)
        Me.GroupBox10.Controls.Add(Me.Label60)
        Me.GroupBox10.Controls.Add(Me.ckautomtrAux2)
        Me.GroupBox10.Controls.Add(Me.ckautomtrAux1)
        Me.GroupBox10.Controls.Add(Me.ckautomtrcell_14)
        Me.GroupBox10.Controls.Add(Me.ckautomtrcell_13)
        Me.GroupBox10.Controls.Add(Me.ckautomtrcell_12)
        Me.GroupBox10.Controls.Add(Me.ckautomtrcell_11)
        Me.GroupBox10.Controls.Add(Me.ckautomtrcell_10)
        Me.GroupBox10.Controls.Add(Me.ckautomtrcell_9)
        Me.GroupBox10.Controls.Add(Me.ckautomtrcell_8)
        Me.GroupBox10.Controls.Add(Me.ckautomtrcell_7)
        Me.GroupBox10.Controls.Add(Me.ckautomtrcell_6)
        Me.GroupBox10.Controls.Add(Me.ckautomtrcell_5)
        Me.GroupBox10.Controls.Add(Me.ckautomtrcell_4)
        Me.GroupBox10.Controls.Add(Me.ckautomtrcell_3)
        Me.GroupBox10.Controls.Add(Me.ckautomtrcell_2)
        Me.GroupBox10.Controls.Add(Me.ckautomtrcell_1)
        Me.GroupBox10.Controls.Add(Me.combo_auto_mtr_oversample)
        Me.GroupBox10.Controls.Add(Me.combo_auto_monitor_period)
        Me.GroupBox10.Location = New System.Drawing.Point(380, 7)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(275, 165)
        Me.GroupBox10.TabIndex = 3
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Auto Monitor"
        Me.GroupBox10.Visible = False
        'ckinternaltemp
        Me.ckinternaltemp.AutoSize = True
        Me.ckinternaltemp.Location = New System.Drawing.Point(203, 121)
        Me.ckinternaltemp.Name = "ckinternaltemp"
        Me.ckinternaltemp.Size = New System.Drawing.Size(68, 17)
        Me.ckinternaltemp.TabIndex = 49
        Me.ckinternaltemp.Text = "Int Temp"
        Me.ckinternaltemp.UseVisualStyleBackColor = True
        'ckautomtrAux8
        Me.ckautomtrAux8.AutoSize = True
        Me.ckautomtrAux8.Location = New System.Drawing.Point(146, 146)
        Me.ckautomtrAux8.Name = "ckautomtrAux8"
        Me.ckautomtrAux8.Size = New System.Drawing.Size(53, 17)
        Me.ckautomtrAux8.TabIndex = 48
        Me.ckautomtrAux8.Text = "Aux 8"
        Me.ckautomtrAux8.UseVisualStyleBackColor = True
        'ckautomtrAux7
        Me.ckautomtrAux7.AutoSize = True
        Me.ckautomtrAux7.Location = New System.Drawing.Point(146, 128)
        Me.ckautomtrAux7.Name = "ckautomtrAux7"
        Me.ckautomtrAux7.Size = New System.Drawing.Size(53, 17)
        Me.ckautomtrAux7.TabIndex = 47
        Me.ckautomtrAux7.Text = "Aux 7"
        Me.ckautomtrAux7.UseVisualStyleBackColor = True
        'ckautomtrAux6
        Me.ckautomtrAux6.AutoSize = True
        Me.ckautomtrAux6.Location = New System.Drawing.Point(146, 110)
        Me.ckautomtrAux6.Name = "ckautomtrAux6"
        Me.ckautomtrAux6.Size = New System.Drawing.Size(53, 17)
        Me.ckautomtrAux6.TabIndex = 46
        Me.ckautomtrAux6.Text = "Aux 6"
        Me.ckautomtrAux6.UseVisualStyleBackColor = True
        'ckautomtrAux5
        Me.ckautomtrAux5.AutoSize = True
        Me.ckautomtrAux5.Location = New System.Drawing.Point(146, 94)
        Me.ckautomtrAux5.Name = "ckautomtrAux5"
        Me.ckautomtrAux5.Size = New System.Drawing.Size(53, 17)
        Me.ckautomtrAux5.TabIndex = 45
        Me.ckautomtrAux5.Text = "Aux 5"
        Me.ckautomtrAux5.UseVisualStyleBackColor = True
        'ckautomtrAux4
        Me.ckautomtrAux4.AutoSize = True
        Me.ckautomtrAux4.Location = New System.Drawing.Point(146, 75)
        Me.ckautomtrAux4.Name = "ckautomtrAux4"
        Me.ckautomtrAux4.Size = New System.Drawing.Size(53, 17)
        Me.ckautomtrAux4.TabIndex = 44
        Me.ckautomtrAux4.Text = "Aux 4"
        Me.ckautomtrAux4.UseVisualStyleBackColor = True
        'ckautomtrAux3
        Me.ckautomtrAux3.AutoSize = True
        Me.ckautomtrAux3.Location = New System.Drawing.Point(146, 56)

    End Sub
End Class
