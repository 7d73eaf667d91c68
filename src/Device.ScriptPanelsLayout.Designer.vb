Partial Class Device
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart10()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Device))
        '
        'ToolStripforScript
        '
        ToolStripforScript.Items.AddRange(New System.Windows.Forms.ToolStripItem() {ClearCmdStripButton, SaveToolStripButton, LoadScriptFromFile, EditFileCmdToolStrip, ClearCommToolStrip, RunToolStripButton, HelpToolStripButton})
        ' The form's font: the toolkit's menu font (11 pt under Mono) widens the strip under gBoxScriptBtns, hiding Help
        ToolStripforScript.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        ToolStripforScript.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        ToolStripforScript.Location = New System.Drawing.Point(494, 45)
        ToolStripforScript.Name = "ToolStripforScript"
        ToolStripforScript.Size = New System.Drawing.Size(284, 38)
        ToolStripforScript.TabIndex = 180
        ToolStripforScript.Text = "ToolStrip1"
        '
        'ClearCmdStripButton
        '
        ClearCmdStripButton.Image = CType(resources.GetObject("ClearCmdStripButton.Image"), System.Drawing.Image)
        ClearCmdStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        ClearCmdStripButton.Name = "ClearCmdStripButton"
        ClearCmdStripButton.Size = New System.Drawing.Size(38, 35)
        ClearCmdStripButton.Text = "&Clear"
        ClearCmdStripButton.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        ClearCmdStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        ClearCmdStripButton.ToolTipText = "Clear Commands"
        '
        'SaveToolStripButton
        '
        SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        SaveToolStripButton.Name = "SaveToolStripButton"
        SaveToolStripButton.Size = New System.Drawing.Size(35, 35)
        SaveToolStripButton.Text = "&Save"
        SaveToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        SaveToolStripButton.ToolTipText = "Save Commands"
        '
        'LoadScriptFromFile
        '
        LoadScriptFromFile.Image = CType(resources.GetObject("LoadScriptFromFile.Image"), System.Drawing.Image)
        LoadScriptFromFile.ImageTransparentColor = System.Drawing.Color.Magenta
        LoadScriptFromFile.Name = "LoadScriptFromFile"
        LoadScriptFromFile.Size = New System.Drawing.Size(37, 35)
        LoadScriptFromFile.Text = "&Load"
        LoadScriptFromFile.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        LoadScriptFromFile.ToolTipText = "Load Commands"
        '
        'EditFileCmdToolStrip
        '
        EditFileCmdToolStrip.Image = CType(resources.GetObject("EditFileCmdToolStrip.Image"), System.Drawing.Image)
        EditFileCmdToolStrip.ImageTransparentColor = System.Drawing.Color.Magenta
        EditFileCmdToolStrip.Name = "EditFileCmdToolStrip"
        EditFileCmdToolStrip.Size = New System.Drawing.Size(31, 35)
        EditFileCmdToolStrip.Text = "&Edit"
        EditFileCmdToolStrip.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        EditFileCmdToolStrip.ToolTipText = "Edit File"
        '
        'ClearCommToolStrip
        '
        ClearCommToolStrip.AutoToolTip = False
        ClearCommToolStrip.Image = CType(resources.GetObject("ClearCommToolStrip.Image"), System.Drawing.Image)
        ClearCommToolStrip.ImageTransparentColor = System.Drawing.Color.Magenta
        ClearCommToolStrip.Name = "ClearCommToolStrip"
        ClearCommToolStrip.Size = New System.Drawing.Size(63, 35)
        ClearCommToolStrip.Text = "ClrComm"
        ClearCommToolStrip.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        ClearCommToolStrip.ToolTipText = "Clear Communication"
        '
        'RunToolStripButton
        '
        RunToolStripButton.Image = CType(resources.GetObject("RunToolStripButton.Image"), System.Drawing.Image)
        RunToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        RunToolStripButton.Name = "RunToolStripButton"
        RunToolStripButton.Size = New System.Drawing.Size(32, 35)
        RunToolStripButton.Text = "&Run"
        RunToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        RunToolStripButton.ToolTipText = "Execute Commands"
        '
        'HelpToolStripButton
        '
        HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        HelpToolStripButton.Name = "HelpToolStripButton"
        HelpToolStripButton.Size = New System.Drawing.Size(36, 35)
        HelpToolStripButton.Text = "He&lp"
        HelpToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'SaveFileScriptCmds
        '
        SaveFileScriptCmds.DefaultExt = "txt"
        SaveFileScriptCmds.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        '
        'PanelCommand
        '
        PanelCommand.Controls.Add(lblSendCommand)
        PanelCommand.Controls.Add(btnSend)
        PanelCommand.Controls.Add(chkCalculateCRC)
        PanelCommand.Controls.Add(txtCommand)
        PanelCommand.Location = New System.Drawing.Point(1, 3)
        PanelCommand.Name = "PanelCommand"
        PanelCommand.Size = New System.Drawing.Size(638, 42)
        PanelCommand.TabIndex = 181
        '
        'ToolStripLog
        '
        ToolStripLog.Anchor = System.Windows.Forms.AnchorStyles.None
        ToolStripLog.Dock = System.Windows.Forms.DockStyle.None
        ToolStripLog.Items.AddRange(New System.Windows.Forms.ToolStripItem() {ToolStripClearLog, ToolStripSaveLog})
        ToolStripLog.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        ToolStripLog.Location = New System.Drawing.Point(904, 132)
        ToolStripLog.Name = "ToolStripLog"
        ToolStripLog.Size = New System.Drawing.Size(39, 87)
        ToolStripLog.TabIndex = 182
        ToolStripLog.Text = "ToolStripLog"
        '
        'ToolStripClearLog
        '
        ToolStripClearLog.Image = My.Resources.Resources.clear
        ToolStripClearLog.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripClearLog.Name = "ToolStripClearLog"
        ToolStripClearLog.Size = New System.Drawing.Size(37, 35)
        ToolStripClearLog.Text = "Clear"
        ToolStripClearLog.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        ToolStripClearLog.ToolTipText = "Clear Log"
        '
        'ToolStripSaveLog
        '
        ToolStripSaveLog.Image = CType(resources.GetObject("ToolStripSaveLog.Image"), System.Drawing.Image)
        ToolStripSaveLog.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripSaveLog.Name = "ToolStripSaveLog"
        ToolStripSaveLog.Size = New System.Drawing.Size(37, 35)
        ToolStripSaveLog.Text = "Save"
        ToolStripSaveLog.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        ToolStripSaveLog.ToolTipText = "Save Log"
        '
        'PanelScript
        '
        PanelScript.Controls.Add(gBoxScriptBtns)
        PanelScript.Controls.Add(lvlog)
        PanelScript.Controls.Add(lbCommand)
        PanelScript.Controls.Add(ToolStripLog)
        PanelScript.Controls.Add(PanelCommand)
        PanelScript.Controls.Add(ToolStripforScript)
        PanelScript.Location = New System.Drawing.Point(10, 575)
        PanelScript.Name = "PanelScript"
        PanelScript.Size = New System.Drawing.Size(958, 250)
        PanelScript.TabIndex = 183
        '
        'lblVersionString
        '
        lblVersionString.AutoSize = True
        lblVersionString.Location = New System.Drawing.Point(886, 0)
        lblVersionString.Name = "lblVersionString"
        lblVersionString.Size = New System.Drawing.Size(72, 13)
        lblVersionString.TabIndex = 184
        lblVersionString.Text = "Version String"
        '
        'StatusStrip1
        '
        StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {ToolStripStatusLabel1})
        StatusStrip1.Location = New System.Drawing.Point(0, 827)
        StatusStrip1.Name = "StatusStrip1"
        StatusStrip1.Size = New System.Drawing.Size(979, 25)
        StatusStrip1.TabIndex = 185
        StatusStrip1.Text = "StripBottom"
        '
        'ToolStripStatusLabel1
        '
        ToolStripStatusLabel1.ActiveLinkColor = System.Drawing.Color.Black
        ToolStripStatusLabel1.AutoSize = False
        ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.ActiveBorder
        ToolStripStatusLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        ToolStripStatusLabel1.Image = My.Resources.Resources.Ti_hz_2c_pos_rgb_sm
        ToolStripStatusLabel1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        ToolStripStatusLabel1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        ToolStripStatusLabel1.Size = New System.Drawing.Size(964, 20)
        ToolStripStatusLabel1.Spring = True
        ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'Device
        '
        AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        ClientSize = New System.Drawing.Size(979, 852)
        Controls.Add(StatusStrip1)
        Controls.Add(lblVersionString)
        Controls.Add(PanelScript)
        Controls.Add(btnSelNoAux)
        Controls.Add(btnSelAllAux)
        Controls.Add(chkCommands)
        Controls.Add(ckAux8)
        Controls.Add(ckAux7)
        Controls.Add(ckAux5)
        Controls.Add(ckAux6)
        Controls.Add(ckAux4)
        Controls.Add(ckAux3)
        Controls.Add(ckAux2)
        Controls.Add(ckAux1)
        Controls.Add(txtHulkTemperature)
        Controls.Add(lblHulkTemperature)
        Controls.Add(indBal_1)
        Controls.Add(indBal_2)
        Controls.Add(indBal_3)
        Controls.Add(indBal_4)
        Controls.Add(indBal_13)
        Controls.Add(indBal_12)
        Controls.Add(indBal_11)
        Controls.Add(indBal_10)
        Controls.Add(indBal_9)
        Controls.Add(indBal_8)
        Controls.Add(indBal_7)
        Controls.Add(indBal_6)
        Controls.Add(indBal_5)
        Controls.Add(indBal_14)
        Controls.Add(indBal_15)
        Controls.Add(indBal_16)
        Controls.Add(BrdCellStatGraph)
        Controls.Add(lblgraphtitle)
        Controls.Add(GroupBox19)
        Controls.Add(GroupBox6)
        Controls.Add(PowerButton)
        Controls.Add(lblfirmwareversion)
        Controls.Add(txtbatteryfileinuse)
        Controls.Add(txtreportfilename)
        Controls.Add(Label118)
        Controls.Add(Label52)
        Controls.Add(lblcellspermodule)
        Controls.Add(Label53)
        Controls.Add(cmdexit)
        Controls.Add(Label62)
        Controls.Add(Label61)
        Controls.Add(GroupBox4)
        Controls.Add(Label57)
        Controls.Add(txtave)
        Controls.Add(txtmax)
        Controls.Add(txtmin)
        Controls.Add(cmdcknone)
        Controls.Add(cmdckall)
        Controls.Add(lbltempcounts)
        Controls.Add(txttemperature)
        Controls.Add(ckcell16)
        Controls.Add(ckcell15)
        Controls.Add(Label121)
        Controls.Add(combgraphXaxisselect)
        Controls.Add(Label120)
        Controls.Add(cbosamplerate)
        Controls.Add(ckgraphsoc)
        Controls.Add(ckshowaverage)
        Controls.Add(lbltimewindowinfo)
        Controls.Add(ckoffset)
        Controls.Add(ckcell14)
        Controls.Add(ckcell13)
        Controls.Add(ckcell12)
        Controls.Add(ckcell11)
        Controls.Add(ckcell10)
        Controls.Add(ckcell9)
        Controls.Add(ckcell8)
        Controls.Add(ckcell7)
        Controls.Add(ckcell6)
        Controls.Add(ckcell5)
        Controls.Add(ckcell4)
        Controls.Add(ckcell3)
        Controls.Add(ckcell2)
        Controls.Add(ckcell1)
        Controls.Add(DeviceTabControl)
        Controls.Add(Label119)
        Controls.Add(Label54)
        Controls.Add(lblYaxis)
        Controls.Add(slideGraphMin)
        Controls.Add(SlideGraphMax)
        Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Name = "Device"
        StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Text = "bq76PL455A-Q1 GUI"
        CType(SlideGraphMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(slideGraphMin, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage3.ResumeLayout(False)
        TabPage3.PerformLayout()
        GrpBox_BrdErr.ResumeLayout(False)
        GroupBox27.ResumeLayout(False)
        GroupBox27.PerformLayout()
        GroupBox24.ResumeLayout(False)
        GroupBox11.ResumeLayout(False)
        GroupBox11.PerformLayout()
        GroupBox5.ResumeLayout(False)
        GroupBox5.PerformLayout()
        CType(numCellsTotal, System.ComponentModel.ISupportInitialize).EndInit()
        DeviceTabControl.ResumeLayout(False)
        TabPage9.ResumeLayout(False)
        gbCommTimeout.ResumeLayout(False)
        gbCommTimeout.PerformLayout()
        GroupBox22.ResumeLayout(False)
        GroupBox22.PerformLayout()
        GBBaudtrim.ResumeLayout(False)
        GBBaudtrim.PerformLayout()
        CType(numbaudstepsize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(numbaudtrim, System.ComponentModel.ISupportInitialize).EndInit()
        gbxBaudSelect.ResumeLayout(False)
        GroupBox10.ResumeLayout(False)
        GroupBox10.PerformLayout()
        GroupBox9.ResumeLayout(False)
        GroupBox9.PerformLayout()
        TabPage4.ResumeLayout(False)
        gbxOversampleMethod.ResumeLayout(False)
        gbxOversampleMethod.PerformLayout()
        GroupBox15.ResumeLayout(False)
        GroupBox15.PerformLayout()
        gbxSamplePeriods.ResumeLayout(False)
        gbxSamplePeriods.PerformLayout()
        gbxInitialSampleDelays.ResumeLayout(False)
        gbxInitialSampleDelays.PerformLayout()
        GroupBox7.ResumeLayout(False)
        TabPage5.ResumeLayout(False)
        gbxAuxThresholds.ResumeLayout(False)
        gbxAuxThresholds.PerformLayout()
        gbxCompThresholds.ResumeLayout(False)
        gbxCompThresholds.PerformLayout()
        gbxCellVoltageThresholds.ResumeLayout(False)
        gbxCellVoltageThresholds.PerformLayout()
        TabPage1.ResumeLayout(False)
        TabPage1.PerformLayout()
        CType(IndCell16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(IndCell15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(IndCell14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(IndCell13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(IndCell12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(IndCell11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(IndCell10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(IndCell9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(IndCell8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(IndCell7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(IndCell6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(IndCell5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(IndCell4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(IndCell3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(IndCell2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(IndCell1, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage6.ResumeLayout(False)
        gbxGPIO_Output.ResumeLayout(False)
        gbxGPIO_Output.PerformLayout()
        gbxGPIO_PullDownEnable.ResumeLayout(False)
        gbxGPIO_PullDownEnable.PerformLayout()
        gbxGPIO_PullUpEnable.ResumeLayout(False)
        gbxGPIO_PullUpEnable.PerformLayout()
        gbxGPIO_Direction.ResumeLayout(False)
        gbxGPIO_Direction.PerformLayout()
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        TabPage10.ResumeLayout(False)
        gbBalanceContinue.ResumeLayout(False)
        gbBalanceContinue.PerformLayout()
        gbxSafetyTests.ResumeLayout(False)
        gbxBalanceTimeout.ResumeLayout(False)
        gbxBalanceEnable.ResumeLayout(False)
        gbxBalanceEnable.PerformLayout()
        GroupBox3.ResumeLayout(False)
        GroupBox3.PerformLayout()
        TabPage7.ResumeLayout(False)
        gbxGPIFaultEnable.ResumeLayout(False)
        gbxGPIFaultEnable.PerformLayout()
        gbxChipFaultMasks.ResumeLayout(False)
        gbxChipFaultMasks.PerformLayout()
        gbxCommFaultMasks.ResumeLayout(False)
        gbxCommFaultMasks.PerformLayout()
        gbxFaultOutputControl.ResumeLayout(False)
        gbxFaultOutputControl.PerformLayout()
        CType(grdbatterySOCData, System.ComponentModel.ISupportInitialize).EndInit()
        gbxSystemFaultMasks.ResumeLayout(False)
        gbxSystemFaultMasks.PerformLayout()
        TabPage12.ResumeLayout(False)
        TabPage12.PerformLayout()
        gbxChipFaults.ResumeLayout(False)
        gbxChipFaults.PerformLayout()
        GBCellFault.ResumeLayout(False)
        GBCellFault.PerformLayout()
        gbxGPIFaults.ResumeLayout(False)
        gbxGPIFaults.PerformLayout()
        GroupBox23.ResumeLayout(False)
        GroupBox23.PerformLayout()
        gbxComparatorFaults.ResumeLayout(False)
        gbxComparatorFaults.PerformLayout()
        gbxSystemFaults.ResumeLayout(False)
        gbxSystemFaults.PerformLayout()
        TabPage2.ResumeLayout(False)
        TabPage2.PerformLayout()
        GroupBox4.ResumeLayout(False)
        GroupBox4.PerformLayout()
        GroupBox19.ResumeLayout(False)
        GroupBox19.PerformLayout()
        GroupBox6.ResumeLayout(False)
        GroupBox6.PerformLayout()
        CType(BrdCellStatGraph, System.ComponentModel.ISupportInitialize).EndInit()
        gBoxScriptBtns.ResumeLayout(False)
        ToolStripforScript.ResumeLayout(False)
        ToolStripforScript.PerformLayout()
        PanelCommand.ResumeLayout(False)
        PanelCommand.PerformLayout()
        ToolStripLog.ResumeLayout(False)
        ToolStripLog.PerformLayout()
        PanelScript.ResumeLayout(False)
        PanelScript.PerformLayout()
        StatusStrip1.ResumeLayout(False)
        StatusStrip1.PerformLayout()
        ResumeLayout(False)
        PerformLayout()

    End Sub

End Class
