Imports System.Math

Partial Public Class Device
    Inherits System.Windows.Forms.Form

#Region "INITIALSE COMPONENT"
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'grdbatterySOCData
        '
        Me.grdbatterySOCData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdbatterySOCData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdbatterySOCData.DefaultCellStyle = DataGridViewCellStyle2
        Me.grdbatterySOCData.Location = New System.Drawing.Point(601, 141)
        Me.grdbatterySOCData.Name = "grdbatterySOCData"
        Me.grdbatterySOCData.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdbatterySOCData.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.grdbatterySOCData.Size = New System.Drawing.Size(149, 57)
        Me.grdbatterySOCData.TabIndex = 84
        Me.grdbatterySOCData.Visible = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "Step"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.HeaderText = "Capacity (Ah)"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 5
        '
        'Column3
        '
        Me.Column3.HeaderText = "SOC (%)"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column4
        '
        Me.Column4.HeaderText = "OCV (V)"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        '
        'cmdupdateee6
        '
        Me.cmdupdateee6.Location = New System.Drawing.Point(679, 128)
        Me.cmdupdateee6.Name = "cmdupdateee6"
        Me.cmdupdateee6.Size = New System.Drawing.Size(75, 21)
        Me.cmdupdateee6.TabIndex = 83
        Me.cmdupdateee6.Text = "Save All to EEPROM"
        Me.cmdupdateee6.UseVisualStyleBackColor = True
        Me.cmdupdateee6.Visible = False
        '
        'cmdwriteram6
        '
        Me.cmdwriteram6.Location = New System.Drawing.Point(601, 129)
        Me.cmdwriteram6.Name = "cmdwriteram6"
        Me.cmdwriteram6.Size = New System.Drawing.Size(75, 25)
        Me.cmdwriteram6.TabIndex = 82
        Me.cmdwriteram6.Text = "Write to RAM"
        Me.cmdwriteram6.UseVisualStyleBackColor = True
        Me.cmdwriteram6.Visible = False
        '
        'gbxSystemFaultMasks
        '
        Me.gbxSystemFaultMasks.Controls.Add(Me.ckSysFaultMask_VPFault)
        Me.gbxSystemFaultMasks.Controls.Add(Me.ckSysFaultMask_VdigFault)
        Me.gbxSystemFaultMasks.Controls.Add(Me.ckSysFaultMask_CommTimeout)
        Me.gbxSystemFaultMasks.Controls.Add(Me.ckSysFaultMask_IntTemp)
        Me.gbxSystemFaultMasks.Controls.Add(Me.ckSysFaultMask_VMFault)
        Me.gbxSystemFaultMasks.Controls.Add(Me.ckSysFaultMask_VPClamp)
        Me.gbxSystemFaultMasks.Controls.Add(Me.ckSysFaultMask_SysReset)
        Me.gbxSystemFaultMasks.Location = New System.Drawing.Point(4, 100)
        Me.gbxSystemFaultMasks.Name = "gbxSystemFaultMasks"
        Me.gbxSystemFaultMasks.Size = New System.Drawing.Size(291, 95)
        Me.gbxSystemFaultMasks.TabIndex = 1
        Me.gbxSystemFaultMasks.TabStop = False
        Me.gbxSystemFaultMasks.Text = "System Fault Masks (check to mask)"
        '
        'ckSysFaultMask_VPFault
        '
        Me.ckSysFaultMask_VPFault.AutoSize = True
        Me.ckSysFaultMask_VPFault.Location = New System.Drawing.Point(152, 44)
        Me.ckSysFaultMask_VPFault.Name = "ckSysFaultMask_VPFault"
        Me.ckSysFaultMask_VPFault.Size = New System.Drawing.Size(109, 17)
        Me.ckSysFaultMask_VPFault.TabIndex = 5
        Me.ckSysFaultMask_VPFault.Text = "VP_FAULT_MSK"
        Me.ckSysFaultMask_VPFault.UseVisualStyleBackColor = True
        '
        'ckSysFaultMask_VdigFault
        '
        Me.ckSysFaultMask_VdigFault.AutoSize = True
        Me.ckSysFaultMask_VdigFault.Location = New System.Drawing.Point(152, 28)
        Me.ckSysFaultMask_VdigFault.Name = "ckSysFaultMask_VdigFault"
        Me.ckSysFaultMask_VdigFault.Size = New System.Drawing.Size(121, 17)
        Me.ckSysFaultMask_VdigFault.TabIndex = 3
        Me.ckSysFaultMask_VdigFault.Text = "VDIG_FAULT_MSK"
        Me.ckSysFaultMask_VdigFault.UseVisualStyleBackColor = True
        '
        'ckSysFaultMask_CommTimeout
        '
        Me.ckSysFaultMask_CommTimeout.AutoSize = True
        Me.ckSysFaultMask_CommTimeout.Location = New System.Drawing.Point(152, 12)
        Me.ckSysFaultMask_CommTimeout.Name = "ckSysFaultMask_CommTimeout"
        Me.ckSysFaultMask_CommTimeout.Size = New System.Drawing.Size(143, 17)
        Me.ckSysFaultMask_CommTimeout.TabIndex = 1
        Me.ckSysFaultMask_CommTimeout.Text = "COMM_TIMEOUT_MSK"
        Me.ckSysFaultMask_CommTimeout.UseVisualStyleBackColor = True
        '
        'ckSysFaultMask_IntTemp
        '
        Me.ckSysFaultMask_IntTemp.AutoSize = True
        Me.ckSysFaultMask_IntTemp.Location = New System.Drawing.Point(8, 28)
        Me.ckSysFaultMask_IntTemp.Name = "ckSysFaultMask_IntTemp"
        Me.ckSysFaultMask_IntTemp.Size = New System.Drawing.Size(149, 17)
        Me.ckSysFaultMask_IntTemp.TabIndex = 2
        Me.ckSysFaultMask_IntTemp.Text = "INT_TEMP_FAULT_MSK"
        Me.ckSysFaultMask_IntTemp.UseVisualStyleBackColor = True
        '
        'ckSysFaultMask_VMFault
        '
        Me.ckSysFaultMask_VMFault.AutoSize = True
        Me.ckSysFaultMask_VMFault.Location = New System.Drawing.Point(8, 44)
        Me.ckSysFaultMask_VMFault.Name = "ckSysFaultMask_VMFault"
        Me.ckSysFaultMask_VMFault.Size = New System.Drawing.Size(111, 17)
        Me.ckSysFaultMask_VMFault.TabIndex = 4
        Me.ckSysFaultMask_VMFault.Text = "VM_FAULT_MSK"
        Me.ckSysFaultMask_VMFault.UseVisualStyleBackColor = True
        '
        'ckSysFaultMask_VPClamp
        '
        Me.ckSysFaultMask_VPClamp.AutoSize = True
        Me.ckSysFaultMask_VPClamp.Location = New System.Drawing.Point(8, 60)
        Me.ckSysFaultMask_VPClamp.Name = "ckSysFaultMask_VPClamp"
        Me.ckSysFaultMask_VPClamp.Size = New System.Drawing.Size(111, 17)
        Me.ckSysFaultMask_VPClamp.TabIndex = 6
        Me.ckSysFaultMask_VPClamp.Text = "VP_CLAMP_MSK"
        Me.ckSysFaultMask_VPClamp.UseVisualStyleBackColor = True
        '
        'ckSysFaultMask_SysReset
        '
        Me.ckSysFaultMask_SysReset.AutoSize = True
        Me.ckSysFaultMask_SysReset.Location = New System.Drawing.Point(8, 12)
        Me.ckSysFaultMask_SysReset.Name = "ckSysFaultMask_SysReset"
        Me.ckSysFaultMask_SysReset.Size = New System.Drawing.Size(118, 17)
        Me.ckSysFaultMask_SysReset.TabIndex = 0
        Me.ckSysFaultMask_SysReset.Text = "SYS_RESET_MSK"
        Me.ckSysFaultMask_SysReset.UseVisualStyleBackColor = True
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.Label80)
        Me.TabPage12.Controls.Add(Me.Label86)
        Me.TabPage12.Controls.Add(Me.Label82)
        Me.TabPage12.Controls.Add(Me.indsysfault_Bal)
        Me.TabPage12.Controls.Add(Me.gbxChipFaults)
        Me.TabPage12.Controls.Add(Me.indsysfault_comm_rx_brk)
        Me.TabPage12.Controls.Add(Me.Label114)
        Me.TabPage12.Controls.Add(Me.indsysfault_brken_wire)
        Me.TabPage12.Controls.Add(Me.indsysfault_Comm_CRC)
        Me.TabPage12.Controls.Add(Me.GBCellFault)
        Me.TabPage12.Controls.Add(Me.gbxGPIFaults)
        Me.TabPage12.Controls.Add(Me.indsysfault_Comm_Stop)
        Me.TabPage12.Controls.Add(Me.indsysfault_Conv)
        Me.TabPage12.Controls.Add(Me.GroupBox23)
        Me.TabPage12.Controls.Add(Me.Label76)
        Me.TabPage12.Controls.Add(Me.gbxComparatorFaults)
        Me.TabPage12.Controls.Add(Me.gbxSystemFaults)
        Me.TabPage12.Controls.Add(Me.cmdreadallfaults)
        Me.TabPage12.Controls.Add(Me.Lbl_Conv)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(757, 199)
        Me.TabPage12.TabIndex = 12
        Me.TabPage12.Text = "Faults"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(411, 174)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(29, 13)
        Me.Label80.TabIndex = 67
        Me.Label80.Text = "CRC"
        Me.Label80.Visible = False
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(414, 155)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(73, 13)
        Me.Label86.TabIndex = 61
        Me.Label86.Text = "Comm RX Brk"
        Me.Label86.Visible = False
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(343, 156)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(54, 13)
        Me.Label82.TabIndex = 65
        Me.Label82.Text = "Stop Error"
        Me.Label82.Visible = False
        '
        'indsysfault_Bal
        '
        Me.indsysfault_Bal.BackColor = System.Drawing.Color.Black
        Me.indsysfault_Bal.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indsysfault_Bal.Location = New System.Drawing.Point(252, 173)
        Me.indsysfault_Bal.Margin = New System.Windows.Forms.Padding(1)
        Me.indsysfault_Bal.Name = "indsysfault_Bal"
        Me.indsysfault_Bal.Size = New System.Drawing.Size(19, 19)
        Me.indsysfault_Bal.TabIndex = 130
        Me.indsysfault_Bal.Text = "B"
        Me.indsysfault_Bal.UseVisualStyleBackColor = False
        Me.indsysfault_Bal.Visible = False
        '
        'gbxChipFaults
        '
        Me.gbxChipFaults.Controls.Add(Me.Label141)
        Me.gbxChipFaults.Controls.Add(Me.Label129)
        Me.gbxChipFaults.Controls.Add(Me.Label127)
        Me.gbxChipFaults.Controls.Add(Me.Label110)
        Me.gbxChipFaults.Controls.Add(Me.indchipFault_factECCErr)
        Me.gbxChipFaults.Controls.Add(Me.Label111)
        Me.gbxChipFaults.Controls.Add(Me.indchipFault_factECCCor)
        Me.gbxChipFaults.Controls.Add(Me.Label112)
        Me.gbxChipFaults.Controls.Add(Me.Label113)
        Me.gbxChipFaults.Controls.Add(Me.indchipFault_hulk)
        Me.gbxChipFaults.Controls.Add(Me.Label125)
        Me.gbxChipFaults.Controls.Add(Me.Label126)
        Me.gbxChipFaults.Controls.Add(Me.indchipFault_factCksum)
        Me.gbxChipFaults.Controls.Add(Me.indchipFault_custECCErr)
        Me.gbxChipFaults.Controls.Add(Me.indchipFault_custCksum)
        Me.gbxChipFaults.Controls.Add(Me.indchipFault_custECCCor)
        Me.gbxChipFaults.Controls.Add(Me.indchipFault_HREF)
        Me.gbxChipFaults.Controls.Add(Me.indchipFault_ADCCal)
        Me.gbxChipFaults.Location = New System.Drawing.Point(111, 3)
        Me.gbxChipFaults.Name = "gbxChipFaults"
        Me.gbxChipFaults.Size = New System.Drawing.Size(101, 193)
        Me.gbxChipFaults.TabIndex = 123
        Me.gbxChipFaults.TabStop = False
        Me.gbxChipFaults.Text = "Device Faults"
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(21, 170)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(68, 13)
        Me.Label141.TabIndex = 134
        Me.Label141.Text = "Fact ECC Err"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(21, 151)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(71, 13)
        Me.Label129.TabIndex = 133
        Me.Label129.Text = "Fact ECC Cor"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(21, 132)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(29, 13)
        Me.Label127.TabIndex = 132
        Me.Label127.Text = "Hulk"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(21, 113)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(63, 13)
        Me.Label110.TabIndex = 131
        Me.Label110.Text = "Fact Cksum"
        '
        'indchipFault_factECCErr
        '
        Me.indchipFault_factECCErr.BackColor = System.Drawing.Color.Black
        Me.indchipFault_factECCErr.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indchipFault_factECCErr.Location = New System.Drawing.Point(3, 166)
        Me.indchipFault_factECCErr.Margin = New System.Windows.Forms.Padding(1)
        Me.indchipFault_factECCErr.Name = "indchipFault_factECCErr"
        Me.indchipFault_factECCErr.Size = New System.Drawing.Size(19, 19)
        Me.indchipFault_factECCErr.TabIndex = 130
        Me.indchipFault_factECCErr.UseVisualStyleBackColor = False
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(21, 94)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(44, 13)
        Me.Label111.TabIndex = 67
        Me.Label111.Text = "ECC Err"
        '
        'indchipFault_factECCCor
        '
        Me.indchipFault_factECCCor.BackColor = System.Drawing.Color.Black
        Me.indchipFault_factECCCor.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indchipFault_factECCCor.Location = New System.Drawing.Point(3, 147)
        Me.indchipFault_factECCCor.Margin = New System.Windows.Forms.Padding(1)
        Me.indchipFault_factECCCor.Name = "indchipFault_factECCCor"
        Me.indchipFault_factECCCor.Size = New System.Drawing.Size(19, 19)
        Me.indchipFault_factECCCor.TabIndex = 129
        Me.indchipFault_factECCCor.UseVisualStyleBackColor = False
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(21, 75)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(47, 13)
        Me.Label112.TabIndex = 65
        Me.Label112.Text = "ECC Cor"
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(21, 37)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(36, 13)
        Me.Label113.TabIndex = 63
        Me.Label113.Text = "HREF"
        '
        'indchipFault_hulk
        '
        Me.indchipFault_hulk.BackColor = System.Drawing.Color.Black
        Me.indchipFault_hulk.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indchipFault_hulk.Location = New System.Drawing.Point(3, 128)
        Me.indchipFault_hulk.Margin = New System.Windows.Forms.Padding(1)
        Me.indchipFault_hulk.Name = "indchipFault_hulk"
        Me.indchipFault_hulk.Size = New System.Drawing.Size(19, 19)
        Me.indchipFault_hulk.TabIndex = 128
        Me.indchipFault_hulk.UseVisualStyleBackColor = False
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(21, 56)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(47, 13)
        Me.Label125.TabIndex = 61
        Me.Label125.Text = "ADC Cal"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(21, 18)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(57, 13)
        Me.Label126.TabIndex = 51
        Me.Label126.Text = "Checksum"
        '
        'indchipFault_factCksum
        '
        Me.indchipFault_factCksum.BackColor = System.Drawing.Color.Black
        Me.indchipFault_factCksum.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indchipFault_factCksum.Location = New System.Drawing.Point(3, 109)
        Me.indchipFault_factCksum.Margin = New System.Windows.Forms.Padding(1)
        Me.indchipFault_factCksum.Name = "indchipFault_factCksum"
        Me.indchipFault_factCksum.Size = New System.Drawing.Size(19, 19)
        Me.indchipFault_factCksum.TabIndex = 127
        Me.indchipFault_factCksum.UseVisualStyleBackColor = False
        '
        'indchipFault_custECCErr
        '
        Me.indchipFault_custECCErr.BackColor = System.Drawing.Color.Black
        Me.indchipFault_custECCErr.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indchipFault_custECCErr.Location = New System.Drawing.Point(3, 90)
        Me.indchipFault_custECCErr.Margin = New System.Windows.Forms.Padding(1)
        Me.indchipFault_custECCErr.Name = "indchipFault_custECCErr"
        Me.indchipFault_custECCErr.Size = New System.Drawing.Size(19, 19)
        Me.indchipFault_custECCErr.TabIndex = 126
        Me.indchipFault_custECCErr.UseVisualStyleBackColor = False
        '
        'indchipFault_custCksum
        '
        Me.indchipFault_custCksum.BackColor = System.Drawing.Color.Black
        Me.indchipFault_custCksum.FlatAppearance.BorderSize = 0
        Me.indchipFault_custCksum.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indchipFault_custCksum.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indchipFault_custCksum.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indchipFault_custCksum.Location = New System.Drawing.Point(3, 14)
        Me.indchipFault_custCksum.Margin = New System.Windows.Forms.Padding(1)
        Me.indchipFault_custCksum.Name = "indchipFault_custCksum"
        Me.indchipFault_custCksum.Size = New System.Drawing.Size(19, 19)
        Me.indchipFault_custCksum.TabIndex = 122
        Me.indchipFault_custCksum.UseVisualStyleBackColor = False
        '
        'indchipFault_custECCCor
        '
        Me.indchipFault_custECCCor.BackColor = System.Drawing.Color.Black
        Me.indchipFault_custECCCor.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indchipFault_custECCCor.Location = New System.Drawing.Point(3, 71)
        Me.indchipFault_custECCCor.Margin = New System.Windows.Forms.Padding(1)
        Me.indchipFault_custECCCor.Name = "indchipFault_custECCCor"
        Me.indchipFault_custECCCor.Size = New System.Drawing.Size(19, 19)
        Me.indchipFault_custECCCor.TabIndex = 125
        Me.indchipFault_custECCCor.UseVisualStyleBackColor = False
        '
        'indchipFault_HREF
        '
        Me.indchipFault_HREF.BackColor = System.Drawing.Color.Black
        Me.indchipFault_HREF.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indchipFault_HREF.Location = New System.Drawing.Point(3, 33)
        Me.indchipFault_HREF.Margin = New System.Windows.Forms.Padding(1)
        Me.indchipFault_HREF.Name = "indchipFault_HREF"
        Me.indchipFault_HREF.Size = New System.Drawing.Size(19, 19)
        Me.indchipFault_HREF.TabIndex = 123
        Me.indchipFault_HREF.UseVisualStyleBackColor = False
        '
        'indchipFault_ADCCal
        '
        Me.indchipFault_ADCCal.BackColor = System.Drawing.Color.Black
        Me.indchipFault_ADCCal.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indchipFault_ADCCal.Location = New System.Drawing.Point(3, 52)
        Me.indchipFault_ADCCal.Margin = New System.Windows.Forms.Padding(1)
        Me.indchipFault_ADCCal.Name = "indchipFault_ADCCal"
        Me.indchipFault_ADCCal.Size = New System.Drawing.Size(19, 19)
        Me.indchipFault_ADCCal.TabIndex = 124
        Me.indchipFault_ADCCal.UseVisualStyleBackColor = False
        '
        'indsysfault_comm_rx_brk
        '
        Me.indsysfault_comm_rx_brk.BackColor = System.Drawing.Color.Black
        Me.indsysfault_comm_rx_brk.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indsysfault_comm_rx_brk.Location = New System.Drawing.Point(393, 152)
        Me.indsysfault_comm_rx_brk.Margin = New System.Windows.Forms.Padding(1)
        Me.indsysfault_comm_rx_brk.Name = "indsysfault_comm_rx_brk"
        Me.indsysfault_comm_rx_brk.Size = New System.Drawing.Size(19, 19)
        Me.indsysfault_comm_rx_brk.TabIndex = 124
        Me.indsysfault_comm_rx_brk.Text = "B"
        Me.indsysfault_comm_rx_brk.UseVisualStyleBackColor = False
        Me.indsysfault_comm_rx_brk.Visible = False
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(270, 176)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(22, 13)
        Me.Label114.TabIndex = 69
        Me.Label114.Text = "Bal"
        Me.Label114.Visible = False
        '
        'indsysfault_brken_wire
        '
        Me.indsysfault_brken_wire.BackColor = System.Drawing.Color.Black
        Me.indsysfault_brken_wire.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indsysfault_brken_wire.Location = New System.Drawing.Point(321, 173)
        Me.indsysfault_brken_wire.Margin = New System.Windows.Forms.Padding(1)
        Me.indsysfault_brken_wire.Name = "indsysfault_brken_wire"
        Me.indsysfault_brken_wire.Size = New System.Drawing.Size(19, 19)
        Me.indsysfault_brken_wire.TabIndex = 128
        Me.indsysfault_brken_wire.Text = "B"
        Me.indsysfault_brken_wire.UseVisualStyleBackColor = False
        Me.indsysfault_brken_wire.Visible = False
        '
        'indsysfault_Comm_CRC
        '
        Me.indsysfault_Comm_CRC.BackColor = System.Drawing.Color.Black
        Me.indsysfault_Comm_CRC.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indsysfault_Comm_CRC.Location = New System.Drawing.Point(393, 172)
        Me.indsysfault_Comm_CRC.Margin = New System.Windows.Forms.Padding(1)
        Me.indsysfault_Comm_CRC.Name = "indsysfault_Comm_CRC"
        Me.indsysfault_Comm_CRC.Size = New System.Drawing.Size(19, 19)
        Me.indsysfault_Comm_CRC.TabIndex = 126
        Me.indsysfault_Comm_CRC.Text = "B"
        Me.indsysfault_Comm_CRC.UseVisualStyleBackColor = False
        Me.indsysfault_Comm_CRC.Visible = False
        '
        'GBCellFault
        '
        Me.GBCellFault.Controls.Add(Me.indcellFault_UV_16)
        Me.GBCellFault.Controls.Add(Me.indcellFault_UV_15)
        Me.GBCellFault.Controls.Add(Me.indcellFault_UV_14)
        Me.GBCellFault.Controls.Add(Me.indcellFault_UV_13)
        Me.GBCellFault.Controls.Add(Me.indcellFault_UV_12)
        Me.GBCellFault.Controls.Add(Me.indcellFault_UV_11)
        Me.GBCellFault.Controls.Add(Me.indcellFault_UV_10)
        Me.GBCellFault.Controls.Add(Me.indcellFault_UV_9)
        Me.GBCellFault.Controls.Add(Me.indcellFault_UV_8)
        Me.GBCellFault.Controls.Add(Me.indcellFault_UV_7)
        Me.GBCellFault.Controls.Add(Me.indcellFault_UV_6)
        Me.GBCellFault.Controls.Add(Me.indcellFault_UV_5)
        Me.GBCellFault.Controls.Add(Me.indcellFault_UV_4)
        Me.GBCellFault.Controls.Add(Me.indcellFault_UV_3)
        Me.GBCellFault.Controls.Add(Me.indcellFault_UV_2)
        Me.GBCellFault.Controls.Add(Me.indcellFault_UV_1)
        Me.GBCellFault.Controls.Add(Me.indcellFault_OV_16)
        Me.GBCellFault.Controls.Add(Me.Label24)
        Me.GBCellFault.Controls.Add(Me.indcellFault_OV_15)
        Me.GBCellFault.Controls.Add(Me.Label30)
        Me.GBCellFault.Controls.Add(Me.indcellFault_OV_14)
        Me.GBCellFault.Controls.Add(Me.Label31)
        Me.GBCellFault.Controls.Add(Me.indcellFault_OV_13)
        Me.GBCellFault.Controls.Add(Me.Label32)
        Me.GBCellFault.Controls.Add(Me.indcellFault_OV_12)
        Me.GBCellFault.Controls.Add(Me.Label33)
        Me.GBCellFault.Controls.Add(Me.indcellFault_OV_11)
        Me.GBCellFault.Controls.Add(Me.Label34)
        Me.GBCellFault.Controls.Add(Me.indcellFault_OV_10)
        Me.GBCellFault.Controls.Add(Me.Label35)
        Me.GBCellFault.Controls.Add(Me.indcellFault_OV_9)
        Me.GBCellFault.Controls.Add(Me.Label36)
        Me.GBCellFault.Controls.Add(Me.indcellFault_OV_8)
        Me.GBCellFault.Controls.Add(Me.Label37)
        Me.GBCellFault.Controls.Add(Me.indcellFault_OV_7)
        Me.GBCellFault.Controls.Add(Me.Label38)
        Me.GBCellFault.Controls.Add(Me.indcellFault_OV_6)
        Me.GBCellFault.Controls.Add(Me.Label39)
        Me.GBCellFault.Controls.Add(Me.indcellFault_OV_5)
        Me.GBCellFault.Controls.Add(Me.Label65)
        Me.GBCellFault.Controls.Add(Me.indcellFault_OV_4)
        Me.GBCellFault.Controls.Add(Me.Label66)
        Me.GBCellFault.Controls.Add(Me.indcellFault_OV_3)
        Me.GBCellFault.Controls.Add(Me.Label67)
        Me.GBCellFault.Controls.Add(Me.indcellFault_OV_2)
        Me.GBCellFault.Controls.Add(Me.Label68)
        Me.GBCellFault.Controls.Add(Me.indcellFault_OV_1)
        Me.GBCellFault.Controls.Add(Me.Label74)
        Me.GBCellFault.Controls.Add(Me.Label64)
        Me.GBCellFault.Controls.Add(Me.Label75)
        Me.GBCellFault.Location = New System.Drawing.Point(250, 2)
        Me.GBCellFault.Name = "GBCellFault"
        Me.GBCellFault.Size = New System.Drawing.Size(321, 72)
        Me.GBCellFault.TabIndex = 122
        Me.GBCellFault.TabStop = False
        Me.GBCellFault.Text = "Cell Faults"
        '
        'indcellFault_UV_16
        '
        Me.indcellFault_UV_16.BackColor = System.Drawing.Color.Black
        Me.indcellFault_UV_16.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_UV_16.Location = New System.Drawing.Point(272, 44)
        Me.indcellFault_UV_16.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_UV_16.Name = "indcellFault_UV_16"
        Me.indcellFault_UV_16.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_UV_16.TabIndex = 121
        Me.indcellFault_UV_16.Text = "B"
        Me.indcellFault_UV_16.UseVisualStyleBackColor = False
        '
        'indcellFault_UV_15
        '
        Me.indcellFault_UV_15.BackColor = System.Drawing.Color.Black
        Me.indcellFault_UV_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_UV_15.Location = New System.Drawing.Point(254, 44)
        Me.indcellFault_UV_15.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_UV_15.Name = "indcellFault_UV_15"
        Me.indcellFault_UV_15.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_UV_15.TabIndex = 120
        Me.indcellFault_UV_15.Text = "B"
        Me.indcellFault_UV_15.UseVisualStyleBackColor = False
        '
        'indcellFault_UV_14
        '
        Me.indcellFault_UV_14.BackColor = System.Drawing.Color.Black
        Me.indcellFault_UV_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_UV_14.Location = New System.Drawing.Point(236, 44)
        Me.indcellFault_UV_14.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_UV_14.Name = "indcellFault_UV_14"
        Me.indcellFault_UV_14.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_UV_14.TabIndex = 119
        Me.indcellFault_UV_14.Text = "B"
        Me.indcellFault_UV_14.UseVisualStyleBackColor = False
        '
        'indcellFault_UV_13
        '
        Me.indcellFault_UV_13.BackColor = System.Drawing.Color.Black
        Me.indcellFault_UV_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_UV_13.Location = New System.Drawing.Point(218, 44)
        Me.indcellFault_UV_13.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_UV_13.Name = "indcellFault_UV_13"
        Me.indcellFault_UV_13.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_UV_13.TabIndex = 118
        Me.indcellFault_UV_13.Text = "B"
        Me.indcellFault_UV_13.UseVisualStyleBackColor = False
        '
        'indcellFault_UV_12
        '
        Me.indcellFault_UV_12.BackColor = System.Drawing.Color.Black
        Me.indcellFault_UV_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_UV_12.Location = New System.Drawing.Point(200, 44)
        Me.indcellFault_UV_12.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_UV_12.Name = "indcellFault_UV_12"
        Me.indcellFault_UV_12.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_UV_12.TabIndex = 117
        Me.indcellFault_UV_12.Text = "B"
        Me.indcellFault_UV_12.UseVisualStyleBackColor = False
        '
        'indcellFault_UV_11
        '
        Me.indcellFault_UV_11.BackColor = System.Drawing.Color.Black
        Me.indcellFault_UV_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_UV_11.Location = New System.Drawing.Point(182, 44)
        Me.indcellFault_UV_11.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_UV_11.Name = "indcellFault_UV_11"
        Me.indcellFault_UV_11.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_UV_11.TabIndex = 116
        Me.indcellFault_UV_11.Text = "B"
        Me.indcellFault_UV_11.UseVisualStyleBackColor = False
        '
        'indcellFault_UV_10
        '
        Me.indcellFault_UV_10.BackColor = System.Drawing.Color.Black
        Me.indcellFault_UV_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_UV_10.Location = New System.Drawing.Point(164, 44)
        Me.indcellFault_UV_10.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_UV_10.Name = "indcellFault_UV_10"
        Me.indcellFault_UV_10.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_UV_10.TabIndex = 115
        Me.indcellFault_UV_10.Text = "B"
        Me.indcellFault_UV_10.UseVisualStyleBackColor = False
        '
        'indcellFault_UV_9
        '
        Me.indcellFault_UV_9.BackColor = System.Drawing.Color.Black
        Me.indcellFault_UV_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_UV_9.Location = New System.Drawing.Point(146, 44)
        Me.indcellFault_UV_9.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_UV_9.Name = "indcellFault_UV_9"
        Me.indcellFault_UV_9.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_UV_9.TabIndex = 114
        Me.indcellFault_UV_9.Text = "B"
        Me.indcellFault_UV_9.UseVisualStyleBackColor = False
        '
        'indcellFault_UV_8
        '
        Me.indcellFault_UV_8.BackColor = System.Drawing.Color.Black
        Me.indcellFault_UV_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_UV_8.Location = New System.Drawing.Point(128, 44)
        Me.indcellFault_UV_8.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_UV_8.Name = "indcellFault_UV_8"
        Me.indcellFault_UV_8.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_UV_8.TabIndex = 113
        Me.indcellFault_UV_8.Text = "B"
        Me.indcellFault_UV_8.UseVisualStyleBackColor = False
        '
        'indcellFault_UV_7
        '
        Me.indcellFault_UV_7.BackColor = System.Drawing.Color.Black
        Me.indcellFault_UV_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_UV_7.Location = New System.Drawing.Point(110, 44)
        Me.indcellFault_UV_7.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_UV_7.Name = "indcellFault_UV_7"
        Me.indcellFault_UV_7.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_UV_7.TabIndex = 112
        Me.indcellFault_UV_7.Text = "B"
        Me.indcellFault_UV_7.UseVisualStyleBackColor = False
        '
        'indcellFault_UV_6
        '
        Me.indcellFault_UV_6.BackColor = System.Drawing.Color.Black
        Me.indcellFault_UV_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_UV_6.Location = New System.Drawing.Point(92, 44)
        Me.indcellFault_UV_6.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_UV_6.Name = "indcellFault_UV_6"
        Me.indcellFault_UV_6.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_UV_6.TabIndex = 111
        Me.indcellFault_UV_6.Text = "B"
        Me.indcellFault_UV_6.UseVisualStyleBackColor = False
        '
        'indcellFault_UV_5
        '
        Me.indcellFault_UV_5.BackColor = System.Drawing.Color.Black
        Me.indcellFault_UV_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_UV_5.Location = New System.Drawing.Point(74, 44)
        Me.indcellFault_UV_5.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_UV_5.Name = "indcellFault_UV_5"
        Me.indcellFault_UV_5.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_UV_5.TabIndex = 110
        Me.indcellFault_UV_5.Text = "B"
        Me.indcellFault_UV_5.UseVisualStyleBackColor = False
        '
        'indcellFault_UV_4
        '
        Me.indcellFault_UV_4.BackColor = System.Drawing.Color.Black
        Me.indcellFault_UV_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_UV_4.Location = New System.Drawing.Point(56, 44)
        Me.indcellFault_UV_4.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_UV_4.Name = "indcellFault_UV_4"
        Me.indcellFault_UV_4.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_UV_4.TabIndex = 109
        Me.indcellFault_UV_4.Text = "B"
        Me.indcellFault_UV_4.UseVisualStyleBackColor = False
        '
        'indcellFault_UV_3
        '
        Me.indcellFault_UV_3.BackColor = System.Drawing.Color.Black
        Me.indcellFault_UV_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_UV_3.Location = New System.Drawing.Point(38, 44)
        Me.indcellFault_UV_3.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_UV_3.Name = "indcellFault_UV_3"
        Me.indcellFault_UV_3.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_UV_3.TabIndex = 108
        Me.indcellFault_UV_3.Text = "B"
        Me.indcellFault_UV_3.UseVisualStyleBackColor = False
        '
        'indcellFault_UV_2
        '
        Me.indcellFault_UV_2.BackColor = System.Drawing.Color.Black
        Me.indcellFault_UV_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_UV_2.Location = New System.Drawing.Point(20, 44)
        Me.indcellFault_UV_2.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_UV_2.Name = "indcellFault_UV_2"
        Me.indcellFault_UV_2.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_UV_2.TabIndex = 107
        Me.indcellFault_UV_2.Text = "B"
        Me.indcellFault_UV_2.UseVisualStyleBackColor = False
        '
        'indcellFault_UV_1
        '
        Me.indcellFault_UV_1.BackColor = System.Drawing.Color.Black
        Me.indcellFault_UV_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_UV_1.Location = New System.Drawing.Point(2, 44)
        Me.indcellFault_UV_1.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_UV_1.Name = "indcellFault_UV_1"
        Me.indcellFault_UV_1.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_UV_1.TabIndex = 106
        Me.indcellFault_UV_1.Text = "B"
        Me.indcellFault_UV_1.UseVisualStyleBackColor = False
        '
        'indcellFault_OV_16
        '
        Me.indcellFault_OV_16.BackColor = System.Drawing.Color.Black
        Me.indcellFault_OV_16.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_OV_16.Location = New System.Drawing.Point(272, 14)
        Me.indcellFault_OV_16.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_OV_16.Name = "indcellFault_OV_16"
        Me.indcellFault_OV_16.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_OV_16.TabIndex = 104
        Me.indcellFault_OV_16.Text = "B"
        Me.indcellFault_OV_16.UseVisualStyleBackColor = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(295, 48)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(22, 13)
        Me.Label24.TabIndex = 86
        Me.Label24.Text = "UV"
        '
        'indcellFault_OV_15
        '
        Me.indcellFault_OV_15.BackColor = System.Drawing.Color.Black
        Me.indcellFault_OV_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_OV_15.Location = New System.Drawing.Point(254, 14)
        Me.indcellFault_OV_15.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_OV_15.Name = "indcellFault_OV_15"
        Me.indcellFault_OV_15.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_OV_15.TabIndex = 103
        Me.indcellFault_OV_15.Text = "B"
        Me.indcellFault_OV_15.UseVisualStyleBackColor = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(272, 32)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(19, 13)
        Me.Label30.TabIndex = 52
        Me.Label30.Text = "16"
        '
        'indcellFault_OV_14
        '
        Me.indcellFault_OV_14.BackColor = System.Drawing.Color.Black
        Me.indcellFault_OV_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_OV_14.Location = New System.Drawing.Point(236, 14)
        Me.indcellFault_OV_14.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_OV_14.Name = "indcellFault_OV_14"
        Me.indcellFault_OV_14.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_OV_14.TabIndex = 102
        Me.indcellFault_OV_14.Text = "B"
        Me.indcellFault_OV_14.UseVisualStyleBackColor = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(254, 32)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(19, 13)
        Me.Label31.TabIndex = 51
        Me.Label31.Text = "15"
        '
        'indcellFault_OV_13
        '
        Me.indcellFault_OV_13.BackColor = System.Drawing.Color.Black
        Me.indcellFault_OV_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_OV_13.Location = New System.Drawing.Point(218, 14)
        Me.indcellFault_OV_13.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_OV_13.Name = "indcellFault_OV_13"
        Me.indcellFault_OV_13.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_OV_13.TabIndex = 101
        Me.indcellFault_OV_13.Text = "B"
        Me.indcellFault_OV_13.UseVisualStyleBackColor = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(236, 32)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(19, 13)
        Me.Label32.TabIndex = 50
        Me.Label32.Text = "14"
        '
        'indcellFault_OV_12
        '
        Me.indcellFault_OV_12.BackColor = System.Drawing.Color.Black
        Me.indcellFault_OV_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_OV_12.Location = New System.Drawing.Point(200, 14)
        Me.indcellFault_OV_12.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_OV_12.Name = "indcellFault_OV_12"
        Me.indcellFault_OV_12.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_OV_12.TabIndex = 100
        Me.indcellFault_OV_12.Text = "B"
        Me.indcellFault_OV_12.UseVisualStyleBackColor = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(218, 32)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(19, 13)
        Me.Label33.TabIndex = 49
        Me.Label33.Text = "13"
        '
        'indcellFault_OV_11
        '
        Me.indcellFault_OV_11.BackColor = System.Drawing.Color.Black
        Me.indcellFault_OV_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_OV_11.Location = New System.Drawing.Point(182, 14)
        Me.indcellFault_OV_11.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_OV_11.Name = "indcellFault_OV_11"
        Me.indcellFault_OV_11.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_OV_11.TabIndex = 99
        Me.indcellFault_OV_11.Text = "B"
        Me.indcellFault_OV_11.UseVisualStyleBackColor = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(200, 32)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(19, 13)
        Me.Label34.TabIndex = 48
        Me.Label34.Text = "12"
        '
        'indcellFault_OV_10
        '
        Me.indcellFault_OV_10.BackColor = System.Drawing.Color.Black
        Me.indcellFault_OV_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_OV_10.Location = New System.Drawing.Point(164, 14)
        Me.indcellFault_OV_10.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_OV_10.Name = "indcellFault_OV_10"
        Me.indcellFault_OV_10.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_OV_10.TabIndex = 98
        Me.indcellFault_OV_10.Text = "B"
        Me.indcellFault_OV_10.UseVisualStyleBackColor = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(182, 32)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(19, 13)
        Me.Label35.TabIndex = 47
        Me.Label35.Text = "11"
        '
        'indcellFault_OV_9
        '
        Me.indcellFault_OV_9.BackColor = System.Drawing.Color.Black
        Me.indcellFault_OV_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_OV_9.Location = New System.Drawing.Point(146, 14)
        Me.indcellFault_OV_9.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_OV_9.Name = "indcellFault_OV_9"
        Me.indcellFault_OV_9.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_OV_9.TabIndex = 97
        Me.indcellFault_OV_9.Text = "B"
        Me.indcellFault_OV_9.UseVisualStyleBackColor = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(164, 32)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(19, 13)
        Me.Label36.TabIndex = 46
        Me.Label36.Text = "10"
        '
        'indcellFault_OV_8
        '
        Me.indcellFault_OV_8.BackColor = System.Drawing.Color.Black
        Me.indcellFault_OV_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_OV_8.Location = New System.Drawing.Point(128, 14)
        Me.indcellFault_OV_8.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_OV_8.Name = "indcellFault_OV_8"
        Me.indcellFault_OV_8.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_OV_8.TabIndex = 96
        Me.indcellFault_OV_8.Text = "B"
        Me.indcellFault_OV_8.UseVisualStyleBackColor = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(150, 32)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(13, 13)
        Me.Label37.TabIndex = 45
        Me.Label37.Text = "9"
        '
        'indcellFault_OV_7
        '
        Me.indcellFault_OV_7.BackColor = System.Drawing.Color.Black
        Me.indcellFault_OV_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_OV_7.Location = New System.Drawing.Point(110, 14)
        Me.indcellFault_OV_7.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_OV_7.Name = "indcellFault_OV_7"
        Me.indcellFault_OV_7.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_OV_7.TabIndex = 95
        Me.indcellFault_OV_7.Text = "B"
        Me.indcellFault_OV_7.UseVisualStyleBackColor = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(132, 32)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(13, 13)
        Me.Label38.TabIndex = 44
        Me.Label38.Text = "8"
        '
        'indcellFault_OV_6
        '
        Me.indcellFault_OV_6.BackColor = System.Drawing.Color.Black
        Me.indcellFault_OV_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_OV_6.Location = New System.Drawing.Point(92, 14)
        Me.indcellFault_OV_6.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_OV_6.Name = "indcellFault_OV_6"
        Me.indcellFault_OV_6.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_OV_6.TabIndex = 94
        Me.indcellFault_OV_6.Text = "B"
        Me.indcellFault_OV_6.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(114, 32)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(13, 13)
        Me.Label39.TabIndex = 43
        Me.Label39.Text = "7"
        '
        'indcellFault_OV_5
        '
        Me.indcellFault_OV_5.BackColor = System.Drawing.Color.Black
        Me.indcellFault_OV_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_OV_5.Location = New System.Drawing.Point(74, 14)
        Me.indcellFault_OV_5.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_OV_5.Name = "indcellFault_OV_5"
        Me.indcellFault_OV_5.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_OV_5.TabIndex = 93
        Me.indcellFault_OV_5.Text = "B"
        Me.indcellFault_OV_5.UseVisualStyleBackColor = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(96, 32)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(13, 13)
        Me.Label65.TabIndex = 42
        Me.Label65.Text = "6"
        '
        'indcellFault_OV_4
        '
        Me.indcellFault_OV_4.BackColor = System.Drawing.Color.Black
        Me.indcellFault_OV_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_OV_4.Location = New System.Drawing.Point(56, 14)
        Me.indcellFault_OV_4.Margin = New System.Windows.Forms.Padding(1)
        Me.indcellFault_OV_4.Name = "indcellFault_OV_4"
        Me.indcellFault_OV_4.Size = New System.Drawing.Size(19, 19)
        Me.indcellFault_OV_4.TabIndex = 92
        Me.indcellFault_OV_4.Text = "B"
        Me.indcellFault_OV_4.UseVisualStyleBackColor = False
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(78, 32)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(13, 13)
        Me.Label66.TabIndex = 41
        Me.Label66.Text = "5"
        '
        'indcellFault_OV_3
        '
        Me.indcellFault_OV_3.BackColor = System.Drawing.Color.Black
        Me.indcellFault_OV_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcellFault_OV_3.Location = New System.Drawing.Point(38, 14)
    End Sub

#End Region

End Class
