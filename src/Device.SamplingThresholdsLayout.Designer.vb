Partial Class Device
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.ckautomtrAux3.Name = "ckautomtrAux3"
        Me.ckautomtrAux3.Size = New System.Drawing.Size(53, 17)
        Me.ckautomtrAux3.TabIndex = 43
        Me.ckautomtrAux3.Text = "Aux 3"
        Me.ckautomtrAux3.UseVisualStyleBackColor = True
        '
        'ckautomtrcell_16
        '
        Me.ckautomtrcell_16.AutoSize = True
        Me.ckautomtrcell_16.Location = New System.Drawing.Point(77, 146)
        Me.ckautomtrcell_16.Name = "ckautomtrcell_16"
        Me.ckautomtrcell_16.Size = New System.Drawing.Size(58, 17)
        Me.ckautomtrcell_16.TabIndex = 42
        Me.ckautomtrcell_16.Text = "Cell 16"
        Me.ckautomtrcell_16.UseVisualStyleBackColor = True
        '
        'ckautomtrcell_15
        '
        Me.ckautomtrcell_15.AutoSize = True
        Me.ckautomtrcell_15.Location = New System.Drawing.Point(77, 128)
        Me.ckautomtrcell_15.Name = "ckautomtrcell_15"
        Me.ckautomtrcell_15.Size = New System.Drawing.Size(58, 17)
        Me.ckautomtrcell_15.TabIndex = 41
        Me.ckautomtrcell_15.Text = "Cell 15"
        Me.ckautomtrcell_15.UseVisualStyleBackColor = True
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(217, 12)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(36, 13)
        Me.Label63.TabIndex = 40
        Me.Label63.Text = "period"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(198, 56)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(68, 13)
        Me.Label60.TabIndex = 39
        Me.Label60.Text = "Over Sample"
        '
        'ckautomtrAux2
        '
        Me.ckautomtrAux2.AutoSize = True
        Me.ckautomtrAux2.Location = New System.Drawing.Point(146, 39)
        Me.ckautomtrAux2.Name = "ckautomtrAux2"
        Me.ckautomtrAux2.Size = New System.Drawing.Size(53, 17)
        Me.ckautomtrAux2.TabIndex = 38
        Me.ckautomtrAux2.Text = "Aux 2"
        Me.ckautomtrAux2.UseVisualStyleBackColor = True
        '
        'ckautomtrAux1
        '
        Me.ckautomtrAux1.AutoSize = True
        Me.ckautomtrAux1.Location = New System.Drawing.Point(146, 21)
        Me.ckautomtrAux1.Name = "ckautomtrAux1"
        Me.ckautomtrAux1.Size = New System.Drawing.Size(53, 17)
        Me.ckautomtrAux1.TabIndex = 37
        Me.ckautomtrAux1.Text = "Aux 1"
        Me.ckautomtrAux1.UseVisualStyleBackColor = True
        '
        'ckautomtrcell_14
        '
        Me.ckautomtrcell_14.AutoSize = True
        Me.ckautomtrcell_14.Location = New System.Drawing.Point(77, 112)
        Me.ckautomtrcell_14.Name = "ckautomtrcell_14"
        Me.ckautomtrcell_14.Size = New System.Drawing.Size(58, 17)
        Me.ckautomtrcell_14.TabIndex = 27
        Me.ckautomtrcell_14.Text = "Cell 14"
        Me.ckautomtrcell_14.UseVisualStyleBackColor = True
        '
        'ckautomtrcell_13
        '
        Me.ckautomtrcell_13.AutoSize = True
        Me.ckautomtrcell_13.Location = New System.Drawing.Point(77, 94)
        Me.ckautomtrcell_13.Name = "ckautomtrcell_13"
        Me.ckautomtrcell_13.Size = New System.Drawing.Size(58, 17)
        Me.ckautomtrcell_13.TabIndex = 26
        Me.ckautomtrcell_13.Text = "Cell 13"
        Me.ckautomtrcell_13.UseVisualStyleBackColor = True
        '
        'ckautomtrcell_12
        '
        Me.ckautomtrcell_12.AutoSize = True
        Me.ckautomtrcell_12.Location = New System.Drawing.Point(77, 75)
        Me.ckautomtrcell_12.Name = "ckautomtrcell_12"
        Me.ckautomtrcell_12.Size = New System.Drawing.Size(58, 17)
        Me.ckautomtrcell_12.TabIndex = 25
        Me.ckautomtrcell_12.Text = "Cell 12"
        Me.ckautomtrcell_12.UseVisualStyleBackColor = True
        '
        'ckautomtrcell_11
        '
        Me.ckautomtrcell_11.AutoSize = True
        Me.ckautomtrcell_11.Location = New System.Drawing.Point(77, 56)
        Me.ckautomtrcell_11.Name = "ckautomtrcell_11"
        Me.ckautomtrcell_11.Size = New System.Drawing.Size(58, 17)
        Me.ckautomtrcell_11.TabIndex = 24
        Me.ckautomtrcell_11.Text = "Cell 11"
        Me.ckautomtrcell_11.UseVisualStyleBackColor = True
        '
        'ckautomtrcell_10
        '
        Me.ckautomtrcell_10.AutoSize = True
        Me.ckautomtrcell_10.Location = New System.Drawing.Point(77, 39)
        Me.ckautomtrcell_10.Name = "ckautomtrcell_10"
        Me.ckautomtrcell_10.Size = New System.Drawing.Size(58, 17)
        Me.ckautomtrcell_10.TabIndex = 23
        Me.ckautomtrcell_10.Text = "Cell 10"
        Me.ckautomtrcell_10.UseVisualStyleBackColor = True
        '
        'ckautomtrcell_9
        '
        Me.ckautomtrcell_9.AutoSize = True
        Me.ckautomtrcell_9.Location = New System.Drawing.Point(77, 21)
        Me.ckautomtrcell_9.Name = "ckautomtrcell_9"
        Me.ckautomtrcell_9.Size = New System.Drawing.Size(52, 17)
        Me.ckautomtrcell_9.TabIndex = 22
        Me.ckautomtrcell_9.Text = "Cell 9"
        Me.ckautomtrcell_9.UseVisualStyleBackColor = True
        '
        'ckautomtrcell_8
        '
        Me.ckautomtrcell_8.AutoSize = True
        Me.ckautomtrcell_8.Location = New System.Drawing.Point(10, 144)
        Me.ckautomtrcell_8.Name = "ckautomtrcell_8"
        Me.ckautomtrcell_8.Size = New System.Drawing.Size(52, 17)
        Me.ckautomtrcell_8.TabIndex = 21
        Me.ckautomtrcell_8.Text = "Cell 8"
        Me.ckautomtrcell_8.UseVisualStyleBackColor = True
        '
        'ckautomtrcell_7
        '
        Me.ckautomtrcell_7.AutoSize = True
        Me.ckautomtrcell_7.Location = New System.Drawing.Point(10, 128)
        Me.ckautomtrcell_7.Name = "ckautomtrcell_7"
        Me.ckautomtrcell_7.Size = New System.Drawing.Size(52, 17)
        Me.ckautomtrcell_7.TabIndex = 20
        Me.ckautomtrcell_7.Text = "Cell 7"
        Me.ckautomtrcell_7.UseVisualStyleBackColor = True
        '
        'ckautomtrcell_6
        '
        Me.ckautomtrcell_6.AutoSize = True
        Me.ckautomtrcell_6.Location = New System.Drawing.Point(10, 110)
        Me.ckautomtrcell_6.Name = "ckautomtrcell_6"
        Me.ckautomtrcell_6.Size = New System.Drawing.Size(52, 17)
        Me.ckautomtrcell_6.TabIndex = 19
        Me.ckautomtrcell_6.Text = "Cell 6"
        Me.ckautomtrcell_6.UseVisualStyleBackColor = True
        '
        'ckautomtrcell_5
        '
        Me.ckautomtrcell_5.AutoSize = True
        Me.ckautomtrcell_5.Location = New System.Drawing.Point(10, 91)
        Me.ckautomtrcell_5.Name = "ckautomtrcell_5"
        Me.ckautomtrcell_5.Size = New System.Drawing.Size(52, 17)
        Me.ckautomtrcell_5.TabIndex = 18
        Me.ckautomtrcell_5.Text = "Cell 5"
        Me.ckautomtrcell_5.UseVisualStyleBackColor = True
        '
        'ckautomtrcell_4
        '
        Me.ckautomtrcell_4.AutoSize = True
        Me.ckautomtrcell_4.Location = New System.Drawing.Point(10, 72)
        Me.ckautomtrcell_4.Name = "ckautomtrcell_4"
        Me.ckautomtrcell_4.Size = New System.Drawing.Size(52, 17)
        Me.ckautomtrcell_4.TabIndex = 17
        Me.ckautomtrcell_4.Text = "Cell 4"
        Me.ckautomtrcell_4.UseVisualStyleBackColor = True
        '
        'ckautomtrcell_3
        '
        Me.ckautomtrcell_3.AutoSize = True
        Me.ckautomtrcell_3.Location = New System.Drawing.Point(10, 55)
        Me.ckautomtrcell_3.Name = "ckautomtrcell_3"
        Me.ckautomtrcell_3.Size = New System.Drawing.Size(52, 17)
        Me.ckautomtrcell_3.TabIndex = 16
        Me.ckautomtrcell_3.Text = "Cell 3"
        Me.ckautomtrcell_3.UseVisualStyleBackColor = True
        '
        'ckautomtrcell_2
        '
        Me.ckautomtrcell_2.AutoSize = True
        Me.ckautomtrcell_2.Location = New System.Drawing.Point(10, 37)
        Me.ckautomtrcell_2.Name = "ckautomtrcell_2"
        Me.ckautomtrcell_2.Size = New System.Drawing.Size(52, 17)
        Me.ckautomtrcell_2.TabIndex = 15
        Me.ckautomtrcell_2.Text = "Cell 2"
        Me.ckautomtrcell_2.UseVisualStyleBackColor = True
        '
        'ckautomtrcell_1
        '
        Me.ckautomtrcell_1.AutoSize = True
        Me.ckautomtrcell_1.Location = New System.Drawing.Point(10, 19)
        Me.ckautomtrcell_1.Name = "ckautomtrcell_1"
        Me.ckautomtrcell_1.Size = New System.Drawing.Size(52, 17)
        Me.ckautomtrcell_1.TabIndex = 14
        Me.ckautomtrcell_1.Text = "Cell 1"
        Me.ckautomtrcell_1.UseVisualStyleBackColor = True
        '
        'combo_auto_mtr_oversample
        '
        Me.combo_auto_mtr_oversample.FormattingEnabled = True
        Me.combo_auto_mtr_oversample.Location = New System.Drawing.Point(201, 71)
        Me.combo_auto_mtr_oversample.Name = "combo_auto_mtr_oversample"
        Me.combo_auto_mtr_oversample.Size = New System.Drawing.Size(65, 21)
        Me.combo_auto_mtr_oversample.TabIndex = 2
        '
        'combo_auto_monitor_period
        '
        Me.combo_auto_monitor_period.FormattingEnabled = True
        Me.combo_auto_monitor_period.Location = New System.Drawing.Point(201, 29)
        Me.combo_auto_monitor_period.Name = "combo_auto_monitor_period"
        Me.combo_auto_monitor_period.Size = New System.Drawing.Size(65, 21)
        Me.combo_auto_monitor_period.TabIndex = 1
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.rb_chargePump_auto)
        Me.GroupBox9.Controls.Add(Me.rb_chargePump_on)
        Me.GroupBox9.Controls.Add(Me.rb_chargePump_off)
        Me.GroupBox9.Location = New System.Drawing.Point(255, 104)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(90, 82)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Charge Pump"
        '
        'rb_chargePump_auto
        '
        Me.rb_chargePump_auto.AutoSize = True
        Me.rb_chargePump_auto.Location = New System.Drawing.Point(13, 62)
        Me.rb_chargePump_auto.Name = "rb_chargePump_auto"
        Me.rb_chargePump_auto.Size = New System.Drawing.Size(47, 17)
        Me.rb_chargePump_auto.TabIndex = 2
        Me.rb_chargePump_auto.Text = "Auto"
        Me.rb_chargePump_auto.UseVisualStyleBackColor = True
        Me.rb_chargePump_auto.Visible = False
        '
        'rb_chargePump_on
        '
        Me.rb_chargePump_on.AutoSize = True
        Me.rb_chargePump_on.Location = New System.Drawing.Point(13, 40)
        Me.rb_chargePump_on.Name = "rb_chargePump_on"
        Me.rb_chargePump_on.Size = New System.Drawing.Size(41, 17)
        Me.rb_chargePump_on.TabIndex = 1
        Me.rb_chargePump_on.Text = "ON"
        Me.rb_chargePump_on.UseVisualStyleBackColor = True
        '
        'rb_chargePump_off
        '
        Me.rb_chargePump_off.AutoSize = True
        Me.rb_chargePump_off.Checked = True
        Me.rb_chargePump_off.Location = New System.Drawing.Point(13, 17)
        Me.rb_chargePump_off.Name = "rb_chargePump_off"
        Me.rb_chargePump_off.Size = New System.Drawing.Size(45, 17)
        Me.rb_chargePump_off.TabIndex = 0
        Me.rb_chargePump_off.TabStop = True
        Me.rb_chargePump_off.Text = "OFF"
        Me.rb_chargePump_off.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.gbxOversampleMethod)
        Me.TabPage4.Controls.Add(Me.GroupBox15)
        Me.TabPage4.Controls.Add(Me.gbxSamplePeriods)
        Me.TabPage4.Controls.Add(Me.gbxInitialSampleDelays)
        Me.TabPage4.Controls.Add(Me.GroupBox7)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(757, 199)
        Me.TabPage4.TabIndex = 17
        Me.TabPage4.Text = "Sampling"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'gbxOversampleMethod
        '
        Me.gbxOversampleMethod.Controls.Add(Me.Label148)
        Me.gbxOversampleMethod.Controls.Add(Me.Label147)
        Me.gbxOversampleMethod.Controls.Add(Me.Label143)
        Me.gbxOversampleMethod.Controls.Add(Me.comboOVS_GPER)
        Me.gbxOversampleMethod.Controls.Add(Me.comboOVS_HPER)
        Me.gbxOversampleMethod.Controls.Add(Me.comboOVSType)
        Me.gbxOversampleMethod.Location = New System.Drawing.Point(318, 57)
        Me.gbxOversampleMethod.Name = "gbxOversampleMethod"
        Me.gbxOversampleMethod.Size = New System.Drawing.Size(144, 123)
        Me.gbxOversampleMethod.TabIndex = 25
        Me.gbxOversampleMethod.TabStop = False
        Me.gbxOversampleMethod.Text = "Oversample Method"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(103, 72)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(36, 13)
        Me.Label148.TabIndex = 14
        Me.Label148.Text = "Digital"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(104, 46)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(40, 13)
        Me.Label147.TabIndex = 13
        Me.Label147.Text = "Analog"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.Location = New System.Drawing.Point(103, 20)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(31, 13)
        Me.Label143.TabIndex = 12
        Me.Label143.Text = "Type"
        '
        'comboOVS_GPER
        '
        Me.comboOVS_GPER.FormattingEnabled = True
        Me.comboOVS_GPER.Location = New System.Drawing.Point(8, 68)
        Me.comboOVS_GPER.MaxDropDownItems = 4
        Me.comboOVS_GPER.Name = "comboOVS_GPER"
        Me.comboOVS_GPER.Size = New System.Drawing.Size(94, 21)
        Me.comboOVS_GPER.TabIndex = 2
        '
        'comboOVS_HPER
        '
        Me.comboOVS_HPER.FormattingEnabled = True
        Me.comboOVS_HPER.Location = New System.Drawing.Point(8, 42)
        Me.comboOVS_HPER.MaxDropDownItems = 4
        Me.comboOVS_HPER.Name = "comboOVS_HPER"
        Me.comboOVS_HPER.Size = New System.Drawing.Size(94, 21)
        Me.comboOVS_HPER.TabIndex = 1
        '
        'comboOVSType
        '
        Me.comboOVSType.FormattingEnabled = True
        Me.comboOVSType.Location = New System.Drawing.Point(8, 16)
        Me.comboOVSType.MaxDropDownItems = 2
        Me.comboOVSType.Name = "comboOVSType"
        Me.comboOVSType.Size = New System.Drawing.Size(94, 21)
        Me.comboOVSType.TabIndex = 0
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label22)
        Me.GroupBox15.Controls.Add(Me.Label23)
        Me.GroupBox15.Controls.Add(Me.Label95)
        Me.GroupBox15.Controls.Add(Me.Label96)
        Me.GroupBox15.Controls.Add(Me.Label102)
        Me.GroupBox15.Controls.Add(Me.Label124)
        Me.GroupBox15.Controls.Add(Me.Label139)
        Me.GroupBox15.Controls.Add(Me.Label140)
        Me.GroupBox15.Controls.Add(Me.cbosampleperiodAUX7)
        Me.GroupBox15.Controls.Add(Me.cbosampleperiodAUX6)
        Me.GroupBox15.Controls.Add(Me.cbosampleperiodAUX5)
        Me.GroupBox15.Controls.Add(Me.cbosampleperiodAUX4)
        Me.GroupBox15.Controls.Add(Me.cbosampleperiodAUX3)
        Me.GroupBox15.Controls.Add(Me.cbosampleperiodAUX2)
        Me.GroupBox15.Controls.Add(Me.cbosampleperiodAUX1)
        Me.GroupBox15.Controls.Add(Me.cbosampleperiodAUX0)
        Me.GroupBox15.Location = New System.Drawing.Point(159, 4)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(147, 180)
        Me.GroupBox15.TabIndex = 83
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Aux Sample period"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(99, 157)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(34, 13)
        Me.Label22.TabIndex = 87
        Me.Label22.Text = "Aux 7"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(99, 137)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(34, 13)
        Me.Label23.TabIndex = 86
        Me.Label23.Text = "Aux 6"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(99, 117)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(34, 13)
        Me.Label95.TabIndex = 85
        Me.Label95.Text = "Aux 5"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(99, 97)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(34, 13)
        Me.Label96.TabIndex = 84
        Me.Label96.Text = "Aux 4"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(99, 77)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(34, 13)
        Me.Label102.TabIndex = 83
        Me.Label102.Text = "Aux 3"
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.Location = New System.Drawing.Point(99, 57)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(34, 13)
        Me.Label124.TabIndex = 82
        Me.Label124.Text = "Aux 2"
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(99, 37)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(34, 13)
        Me.Label139.TabIndex = 81
        Me.Label139.Text = "Aux 1"
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(99, 17)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(34, 13)
        Me.Label140.TabIndex = 80
        Me.Label140.Text = "Aux 0"
        '
        'cbosampleperiodAUX7
        '
        Me.cbosampleperiodAUX7.FormattingEnabled = True
        Me.cbosampleperiodAUX7.Location = New System.Drawing.Point(11, 154)
        Me.cbosampleperiodAUX7.Name = "cbosampleperiodAUX7"
        Me.cbosampleperiodAUX7.Size = New System.Drawing.Size(86, 21)
        Me.cbosampleperiodAUX7.TabIndex = 27
        '
        'cbosampleperiodAUX6
        '
        Me.cbosampleperiodAUX6.FormattingEnabled = True
        Me.cbosampleperiodAUX6.Location = New System.Drawing.Point(11, 134)
        Me.cbosampleperiodAUX6.Name = "cbosampleperiodAUX6"
        Me.cbosampleperiodAUX6.Size = New System.Drawing.Size(86, 21)
        Me.cbosampleperiodAUX6.TabIndex = 26
        '
        'cbosampleperiodAUX5
        '
        Me.cbosampleperiodAUX5.FormattingEnabled = True
        Me.cbosampleperiodAUX5.Location = New System.Drawing.Point(11, 114)
        Me.cbosampleperiodAUX5.Name = "cbosampleperiodAUX5"
        Me.cbosampleperiodAUX5.Size = New System.Drawing.Size(86, 21)
        Me.cbosampleperiodAUX5.TabIndex = 25
        '
        'cbosampleperiodAUX4
        '
        Me.cbosampleperiodAUX4.FormattingEnabled = True
        Me.cbosampleperiodAUX4.Location = New System.Drawing.Point(11, 94)
        Me.cbosampleperiodAUX4.Name = "cbosampleperiodAUX4"
        Me.cbosampleperiodAUX4.Size = New System.Drawing.Size(86, 21)
        Me.cbosampleperiodAUX4.TabIndex = 24
        '
        'cbosampleperiodAUX3
        '
        Me.cbosampleperiodAUX3.FormattingEnabled = True
        Me.cbosampleperiodAUX3.Location = New System.Drawing.Point(11, 74)
        Me.cbosampleperiodAUX3.Name = "cbosampleperiodAUX3"
        Me.cbosampleperiodAUX3.Size = New System.Drawing.Size(86, 21)
        Me.cbosampleperiodAUX3.TabIndex = 23
        '
        'cbosampleperiodAUX2
        '
        Me.cbosampleperiodAUX2.FormattingEnabled = True
        Me.cbosampleperiodAUX2.Location = New System.Drawing.Point(11, 54)
        Me.cbosampleperiodAUX2.Name = "cbosampleperiodAUX2"
        Me.cbosampleperiodAUX2.Size = New System.Drawing.Size(86, 21)
        Me.cbosampleperiodAUX2.TabIndex = 22
        '
        'cbosampleperiodAUX1
        '
        Me.cbosampleperiodAUX1.FormattingEnabled = True
        Me.cbosampleperiodAUX1.Location = New System.Drawing.Point(11, 34)
        Me.cbosampleperiodAUX1.Name = "cbosampleperiodAUX1"
        Me.cbosampleperiodAUX1.Size = New System.Drawing.Size(86, 21)
        Me.cbosampleperiodAUX1.TabIndex = 21
        '
        'cbosampleperiodAUX0
        '
        Me.cbosampleperiodAUX0.FormattingEnabled = True
        Me.cbosampleperiodAUX0.Location = New System.Drawing.Point(11, 14)
        Me.cbosampleperiodAUX0.Name = "cbosampleperiodAUX0"
        Me.cbosampleperiodAUX0.Size = New System.Drawing.Size(86, 21)
        Me.cbosampleperiodAUX0.TabIndex = 20
        '
        'gbxSamplePeriods
        '
        Me.gbxSamplePeriods.Controls.Add(Me.Label89)
        Me.gbxSamplePeriods.Controls.Add(Me.Label78)
        Me.gbxSamplePeriods.Controls.Add(Me.cbosampleperiodtemp)
        Me.gbxSamplePeriods.Controls.Add(Me.cbosampleperiod)
        Me.gbxSamplePeriods.Location = New System.Drawing.Point(4, 4)
        Me.gbxSamplePeriods.Name = "gbxSamplePeriods"
        Me.gbxSamplePeriods.Size = New System.Drawing.Size(144, 71)
        Me.gbxSamplePeriods.TabIndex = 35
        Me.gbxSamplePeriods.TabStop = False
        Me.gbxSamplePeriods.Text = "Sample Period"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(108, 46)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(34, 13)
        Me.Label89.TabIndex = 11
        Me.Label89.Text = "Temp"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(108, 20)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(29, 13)
        Me.Label78.TabIndex = 10
        Me.Label78.Text = "Cells"
        '
        'cbosampleperiodtemp
        '
        Me.cbosampleperiodtemp.FormattingEnabled = True
        Me.cbosampleperiodtemp.Location = New System.Drawing.Point(6, 42)
        Me.cbosampleperiodtemp.Name = "cbosampleperiodtemp"
        Me.cbosampleperiodtemp.Size = New System.Drawing.Size(94, 21)
        Me.cbosampleperiodtemp.TabIndex = 3
        '
        'cbosampleperiod
        '
        Me.cbosampleperiod.FormattingEnabled = True
        Me.cbosampleperiod.Location = New System.Drawing.Point(6, 16)
        Me.cbosampleperiod.Name = "cbosampleperiod"
        Me.cbosampleperiod.Size = New System.Drawing.Size(94, 21)
        Me.cbosampleperiod.TabIndex = 2
        '
        'gbxInitialSampleDelays
        '
        Me.gbxInitialSampleDelays.Controls.Add(Me.lblInitialAuxDelay)
        Me.gbxInitialSampleDelays.Controls.Add(Me.lblInitialCellsDelay)
        Me.gbxInitialSampleDelays.Controls.Add(Me.lblInitialMuxDelay)
        Me.gbxInitialSampleDelays.Controls.Add(Me.ComboBoxAUXSampleDelay)
        Me.gbxInitialSampleDelays.Controls.Add(Me.ComboBoxCellSampleDelay)
        Me.gbxInitialSampleDelays.Controls.Add(Me.combo_ADC_Change_Delay)
        Me.gbxInitialSampleDelays.Location = New System.Drawing.Point(4, 81)
        Me.gbxInitialSampleDelays.Name = "gbxInitialSampleDelays"
        Me.gbxInitialSampleDelays.Size = New System.Drawing.Size(144, 97)
        Me.gbxInitialSampleDelays.TabIndex = 25
        Me.gbxInitialSampleDelays.TabStop = False
        Me.gbxInitialSampleDelays.Text = "Initial Sample Delays"
        '
        'lblInitialAuxDelay
        '
        Me.lblInitialAuxDelay.AutoSize = True
        Me.lblInitialAuxDelay.Location = New System.Drawing.Point(106, 45)
        Me.lblInitialAuxDelay.Name = "lblInitialAuxDelay"
        Me.lblInitialAuxDelay.Size = New System.Drawing.Size(29, 13)
        Me.lblInitialAuxDelay.TabIndex = 13
        Me.lblInitialAuxDelay.Text = "AUX"
        '
        'lblInitialCellsDelay
        '
        Me.lblInitialCellsDelay.AutoSize = True
        Me.lblInitialCellsDelay.Location = New System.Drawing.Point(106, 19)
        Me.lblInitialCellsDelay.Name = "lblInitialCellsDelay"
        Me.lblInitialCellsDelay.Size = New System.Drawing.Size(29, 13)
        Me.lblInitialCellsDelay.TabIndex = 12
        Me.lblInitialCellsDelay.Text = "Cells"
        '
        'lblInitialMuxDelay
        '
        Me.lblInitialMuxDelay.AutoSize = True
        Me.lblInitialMuxDelay.Location = New System.Drawing.Point(106, 71)
        Me.lblInitialMuxDelay.Name = "lblInitialMuxDelay"
        Me.lblInitialMuxDelay.Size = New System.Drawing.Size(31, 13)
        Me.lblInitialMuxDelay.TabIndex = 11
        Me.lblInitialMuxDelay.Text = "MUX"
        Me.lblInitialMuxDelay.Visible = False
        '
        'ComboBoxAUXSampleDelay
        '
        Me.ComboBoxAUXSampleDelay.FormattingEnabled = True
        Me.ComboBoxAUXSampleDelay.Location = New System.Drawing.Point(8, 42)
        Me.ComboBoxAUXSampleDelay.Name = "ComboBoxAUXSampleDelay"
        Me.ComboBoxAUXSampleDelay.Size = New System.Drawing.Size(94, 21)
        Me.ComboBoxAUXSampleDelay.TabIndex = 2
        '
        'ComboBoxCellSampleDelay
        '
        Me.ComboBoxCellSampleDelay.FormattingEnabled = True
        Me.ComboBoxCellSampleDelay.Location = New System.Drawing.Point(8, 16)
        Me.ComboBoxCellSampleDelay.Name = "ComboBoxCellSampleDelay"
        Me.ComboBoxCellSampleDelay.Size = New System.Drawing.Size(94, 21)
        Me.ComboBoxCellSampleDelay.TabIndex = 1
        '
        'combo_ADC_Change_Delay
        '
        Me.combo_ADC_Change_Delay.FormattingEnabled = True
        Me.combo_ADC_Change_Delay.Location = New System.Drawing.Point(8, 68)
        Me.combo_ADC_Change_Delay.Name = "combo_ADC_Change_Delay"
        Me.combo_ADC_Change_Delay.Size = New System.Drawing.Size(94, 21)
        Me.combo_ADC_Change_Delay.TabIndex = 0
        Me.combo_ADC_Change_Delay.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.comboOverSampling)
        Me.GroupBox7.Location = New System.Drawing.Point(318, 4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(144, 47)
        Me.GroupBox7.TabIndex = 24
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "OverSample"
        '
        'comboOverSampling
        '
        Me.comboOverSampling.FormattingEnabled = True
        Me.comboOverSampling.Location = New System.Drawing.Point(8, 16)
        Me.comboOverSampling.Name = "comboOverSampling"
        Me.comboOverSampling.Size = New System.Drawing.Size(94, 21)
        Me.comboOverSampling.TabIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.gbxAuxThresholds)
        Me.TabPage5.Controls.Add(Me.gbxCompThresholds)
        Me.TabPage5.Controls.Add(Me.gbxCellVoltageThresholds)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(757, 199)
        Me.TabPage5.TabIndex = 18
        Me.TabPage5.Text = "Thresholds"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'gbxAuxThresholds
        '
        Me.gbxAuxThresholds.Controls.Add(Me.Label161)
        Me.gbxAuxThresholds.Controls.Add(Me.Label160)
        Me.gbxAuxThresholds.Controls.Add(Me.Label159)
        Me.gbxAuxThresholds.Controls.Add(Me.Label158)
        Me.gbxAuxThresholds.Controls.Add(Me.Label157)
        Me.gbxAuxThresholds.Controls.Add(Me.Label156)
        Me.gbxAuxThresholds.Controls.Add(Me.txtaux7_UV_threshold)
        Me.gbxAuxThresholds.Controls.Add(Me.txtaux6_UV_threshold)
        Me.gbxAuxThresholds.Controls.Add(Me.txtaux5_UV_threshold)
        Me.gbxAuxThresholds.Controls.Add(Me.txtaux4_UV_threshold)
        Me.gbxAuxThresholds.Controls.Add(Me.txtaux3_UV_threshold)
        Me.gbxAuxThresholds.Controls.Add(Me.txtaux2_UV_threshold)
        Me.gbxAuxThresholds.Controls.Add(Me.txtaux7_OV_threshold)
        Me.gbxAuxThresholds.Controls.Add(Me.txtaux6_OV_threshold)
        Me.gbxAuxThresholds.Controls.Add(Me.txtaux5_OV_threshold)
        Me.gbxAuxThresholds.Controls.Add(Me.txtaux4_OV_threshold)
        Me.gbxAuxThresholds.Controls.Add(Me.txtaux3_OV_threshold)
        Me.gbxAuxThresholds.Controls.Add(Me.txtaux2_OV_threshold)
        Me.gbxAuxThresholds.Controls.Add(Me.Label28)
        Me.gbxAuxThresholds.Controls.Add(Me.Label27)
        Me.gbxAuxThresholds.Controls.Add(Me.txtaux1_UV_threshold)
        Me.gbxAuxThresholds.Controls.Add(Me.txtaux1_OV_threshold)
        Me.gbxAuxThresholds.Controls.Add(Me.txtaux0_UV_threshold)
        Me.gbxAuxThresholds.Controls.Add(Me.txtaux0_OV_threshold)
        Me.gbxAuxThresholds.Controls.Add(Me.Label26)
        Me.gbxAuxThresholds.Controls.Add(Me.Label25)
        Me.gbxAuxThresholds.Location = New System.Drawing.Point(184, 4)
        Me.gbxAuxThresholds.Name = "gbxAuxThresholds"
        Me.gbxAuxThresholds.Size = New System.Drawing.Size(242, 180)
        Me.gbxAuxThresholds.TabIndex = 34
        Me.gbxAuxThresholds.TabStop = False
        Me.gbxAuxThresholds.Text = "AUX  Voltage Thresholds"
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(107, 157)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(13, 13)
        Me.Label161.TabIndex = 42
        Me.Label161.Text = "7"
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.Location = New System.Drawing.Point(107, 140)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(13, 13)
        Me.Label160.TabIndex = 41
        Me.Label160.Text = "6"
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Location = New System.Drawing.Point(107, 124)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(13, 13)
        Me.Label159.TabIndex = 40
        Me.Label159.Text = "5"
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Location = New System.Drawing.Point(107, 103)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(13, 13)
        Me.Label158.TabIndex = 39
        Me.Label158.Text = "4"
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Location = New System.Drawing.Point(107, 85)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(13, 13)
        Me.Label157.TabIndex = 38
        Me.Label157.Text = "3"
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Location = New System.Drawing.Point(107, 65)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(13, 13)
        Me.Label156.TabIndex = 37
        Me.Label156.Text = "2"
        '
        'txtaux7_UV_threshold
        '
        Me.txtaux7_UV_threshold.Location = New System.Drawing.Point(158, 155)
        Me.txtaux7_UV_threshold.Name = "txtaux7_UV_threshold"
        Me.txtaux7_UV_threshold.Size = New System.Drawing.Size(64, 20)
        Me.txtaux7_UV_threshold.TabIndex = 16
        '
        'txtaux6_UV_threshold
        '
        Me.txtaux6_UV_threshold.Location = New System.Drawing.Point(158, 138)
        Me.txtaux6_UV_threshold.Name = "txtaux6_UV_threshold"
        Me.txtaux6_UV_threshold.Size = New System.Drawing.Size(64, 20)
        Me.txtaux6_UV_threshold.TabIndex = 15
        '
        'txtaux5_UV_threshold
        '
        Me.txtaux5_UV_threshold.Location = New System.Drawing.Point(158, 120)
        Me.txtaux5_UV_threshold.Name = "txtaux5_UV_threshold"
        Me.txtaux5_UV_threshold.Size = New System.Drawing.Size(64, 20)
        Me.txtaux5_UV_threshold.TabIndex = 14
        '
        'txtaux4_UV_threshold
        '
        Me.txtaux4_UV_threshold.Location = New System.Drawing.Point(158, 101)
        Me.txtaux4_UV_threshold.Name = "txtaux4_UV_threshold"
        Me.txtaux4_UV_threshold.Size = New System.Drawing.Size(64, 20)
        Me.txtaux4_UV_threshold.TabIndex = 13
        '
        'txtaux3_UV_threshold
        '
        Me.txtaux3_UV_threshold.Location = New System.Drawing.Point(158, 82)
        Me.txtaux3_UV_threshold.Name = "txtaux3_UV_threshold"
        Me.txtaux3_UV_threshold.Size = New System.Drawing.Size(64, 20)
        Me.txtaux3_UV_threshold.TabIndex = 12
        '
        'txtaux2_UV_threshold
        '
        Me.txtaux2_UV_threshold.Location = New System.Drawing.Point(158, 63)
        Me.txtaux2_UV_threshold.Name = "txtaux2_UV_threshold"
        Me.txtaux2_UV_threshold.Size = New System.Drawing.Size(64, 20)
        Me.txtaux2_UV_threshold.TabIndex = 11
        '
        'txtaux7_OV_threshold
        '
        Me.txtaux7_OV_threshold.Location = New System.Drawing.Point(17, 154)
        Me.txtaux7_OV_threshold.Name = "txtaux7_OV_threshold"
        Me.txtaux7_OV_threshold.Size = New System.Drawing.Size(64, 20)
        Me.txtaux7_OV_threshold.TabIndex = 8
        '
        'txtaux6_OV_threshold
        '
        Me.txtaux6_OV_threshold.Location = New System.Drawing.Point(17, 137)
        Me.txtaux6_OV_threshold.Name = "txtaux6_OV_threshold"
        Me.txtaux6_OV_threshold.Size = New System.Drawing.Size(64, 20)
        Me.txtaux6_OV_threshold.TabIndex = 7
        '
        'txtaux5_OV_threshold
        '
        Me.txtaux5_OV_threshold.Location = New System.Drawing.Point(17, 119)
        Me.txtaux5_OV_threshold.Name = "txtaux5_OV_threshold"
        Me.txtaux5_OV_threshold.Size = New System.Drawing.Size(64, 20)
        Me.txtaux5_OV_threshold.TabIndex = 6
        '
        'txtaux4_OV_threshold
        '
        Me.txtaux4_OV_threshold.Location = New System.Drawing.Point(17, 100)
        Me.txtaux4_OV_threshold.Name = "txtaux4_OV_threshold"
        Me.txtaux4_OV_threshold.Size = New System.Drawing.Size(64, 20)
        Me.txtaux4_OV_threshold.TabIndex = 5
        '
        'txtaux3_OV_threshold
        '
        Me.txtaux3_OV_threshold.Location = New System.Drawing.Point(17, 82)
        Me.txtaux3_OV_threshold.Name = "txtaux3_OV_threshold"
        Me.txtaux3_OV_threshold.Size = New System.Drawing.Size(64, 20)
        Me.txtaux3_OV_threshold.TabIndex = 4
        '
        'txtaux2_OV_threshold
        '
        Me.txtaux2_OV_threshold.Location = New System.Drawing.Point(17, 63)
        Me.txtaux2_OV_threshold.Name = "txtaux2_OV_threshold"
        Me.txtaux2_OV_threshold.Size = New System.Drawing.Size(64, 20)
        Me.txtaux2_OV_threshold.TabIndex = 3
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(133, 16)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(22, 13)
        Me.Label28.TabIndex = 24
        Me.Label28.Text = "UV"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(82, 16)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(22, 13)
        Me.Label27.TabIndex = 23
        Me.Label27.Text = "OV"
        '
        'txtaux1_UV_threshold
        '
        Me.txtaux1_UV_threshold.Location = New System.Drawing.Point(158, 46)
        Me.txtaux1_UV_threshold.Name = "txtaux1_UV_threshold"
        Me.txtaux1_UV_threshold.Size = New System.Drawing.Size(64, 20)
        Me.txtaux1_UV_threshold.TabIndex = 10
        '
        'txtaux1_OV_threshold
        '
        Me.txtaux1_OV_threshold.Location = New System.Drawing.Point(17, 46)
        Me.txtaux1_OV_threshold.Name = "txtaux1_OV_threshold"
        Me.txtaux1_OV_threshold.Size = New System.Drawing.Size(64, 20)
        Me.txtaux1_OV_threshold.TabIndex = 2
        '
        'txtaux0_UV_threshold
        '
        Me.txtaux0_UV_threshold.Location = New System.Drawing.Point(158, 27)
        Me.txtaux0_UV_threshold.Name = "txtaux0_UV_threshold"
        Me.txtaux0_UV_threshold.Size = New System.Drawing.Size(64, 20)
        Me.txtaux0_UV_threshold.TabIndex = 9
        '
        'txtaux0_OV_threshold
        '
        Me.txtaux0_OV_threshold.Location = New System.Drawing.Point(17, 27)
        Me.txtaux0_OV_threshold.Name = "txtaux0_OV_threshold"
        Me.txtaux0_OV_threshold.Size = New System.Drawing.Size(64, 20)
        Me.txtaux0_OV_threshold.TabIndex = 1
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(107, 47)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(13, 13)
        Me.Label26.TabIndex = 11
        Me.Label26.Text = "1"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(107, 29)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(13, 13)
        Me.Label25.TabIndex = 10
        Me.Label25.Text = "0"
        '
        'gbxCompThresholds
        '
        Me.gbxCompThresholds.Controls.Add(Me.Label101)
        Me.gbxCompThresholds.Controls.Add(Me.Label100)
        Me.gbxCompThresholds.Controls.Add(Me.txtcomparatoruvthreshold)
        Me.gbxCompThresholds.Controls.Add(Me.txtcomparatorovthreshold)
        Me.gbxCompThresholds.Controls.Add(Me.Label41)
        Me.gbxCompThresholds.Controls.Add(Me.Label40)
        Me.gbxCompThresholds.Location = New System.Drawing.Point(4, 103)
        Me.gbxCompThresholds.Name = "gbxCompThresholds"
        Me.gbxCompThresholds.Size = New System.Drawing.Size(174, 81)
        Me.gbxCompThresholds.TabIndex = 33
        Me.gbxCompThresholds.TabStop = False
        Me.gbxCompThresholds.Text = "Comparator Thresholds"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(99, 30)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(71, 13)
        Me.Label101.TabIndex = 16
        Me.Label101.Text = "2.000-5.175V"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(99, 55)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(71, 13)
        Me.Label100.TabIndex = 15
        Me.Label100.Text = "0.700-3.875V"
        '
        'txtcomparatoruvthreshold
        '
        Me.txtcomparatoruvthreshold.Location = New System.Drawing.Point(9, 52)
        Me.txtcomparatoruvthreshold.Name = "txtcomparatoruvthreshold"
        Me.txtcomparatoruvthreshold.Size = New System.Drawing.Size(64, 20)
        Me.txtcomparatoruvthreshold.TabIndex = 14
        '
        'txtcomparatorovthreshold
        '
        Me.txtcomparatorovthreshold.Location = New System.Drawing.Point(9, 26)
        Me.txtcomparatorovthreshold.Name = "txtcomparatorovthreshold"
        Me.txtcomparatorovthreshold.Size = New System.Drawing.Size(64, 20)
        Me.txtcomparatorovthreshold.TabIndex = 13
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(75, 55)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(22, 13)
        Me.Label41.TabIndex = 11
        Me.Label41.Text = "UV"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(75, 30)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(22, 13)
        Me.Label40.TabIndex = 10
        Me.Label40.Text = "OV"
        '
        'gbxCellVoltageThresholds
        '
        Me.gbxCellVoltageThresholds.Controls.Add(Me.txtcelluvthreshold)
        Me.gbxCellVoltageThresholds.Controls.Add(Me.txtcellovthreshold)
        Me.gbxCellVoltageThresholds.Controls.Add(Me.Label43)
        Me.gbxCellVoltageThresholds.Controls.Add(Me.Label42)
        Me.gbxCellVoltageThresholds.Location = New System.Drawing.Point(4, 4)
        Me.gbxCellVoltageThresholds.Name = "gbxCellVoltageThresholds"
        Me.gbxCellVoltageThresholds.Size = New System.Drawing.Size(174, 81)
        Me.gbxCellVoltageThresholds.TabIndex = 32
        Me.gbxCellVoltageThresholds.TabStop = False
        Me.gbxCellVoltageThresholds.Text = "Cell Voltage Thresholds"
        '
        'txtcelluvthreshold
        '
        Me.txtcelluvthreshold.Location = New System.Drawing.Point(9, 53)
        Me.txtcelluvthreshold.Name = "txtcelluvthreshold"
        Me.txtcelluvthreshold.Size = New System.Drawing.Size(64, 20)
        Me.txtcelluvthreshold.TabIndex = 15
        '
        'txtcellovthreshold
        '
        Me.txtcellovthreshold.Location = New System.Drawing.Point(9, 25)
        Me.txtcellovthreshold.Name = "txtcellovthreshold"
        Me.txtcellovthreshold.Size = New System.Drawing.Size(64, 20)
        Me.txtcellovthreshold.TabIndex = 14
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(75, 56)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(22, 13)
        Me.Label43.TabIndex = 11
        Me.Label43.Text = "UV"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(75, 27)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(22, 13)
        Me.Label42.TabIndex = 10
        Me.Label42.Text = "OV"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.IndCell16)
        Me.TabPage1.Controls.Add(Me.IndCell15)
        Me.TabPage1.Controls.Add(Me.IndCell14)
        Me.TabPage1.Controls.Add(Me.IndCell13)
        Me.TabPage1.Controls.Add(Me.IndCell12)
        Me.TabPage1.Controls.Add(Me.IndCell11)
        Me.TabPage1.Controls.Add(Me.IndCell10)
        Me.TabPage1.Controls.Add(Me.IndCell9)
        Me.TabPage1.Controls.Add(Me.IndCell8)
        Me.TabPage1.Controls.Add(Me.IndCell7)
        Me.TabPage1.Controls.Add(Me.IndCell6)
        Me.TabPage1.Controls.Add(Me.IndCell5)
        Me.TabPage1.Controls.Add(Me.IndCell4)
        Me.TabPage1.Controls.Add(Me.IndCell3)
        Me.TabPage1.Controls.Add(Me.IndCell2)
        Me.TabPage1.Controls.Add(Me.IndCell1)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.txtAH)
        Me.TabPage1.Controls.Add(Me.lblCell16_V)
        Me.TabPage1.Controls.Add(Me.lblCell15_V)
        Me.TabPage1.Controls.Add(Me.lblCell14_V)
        Me.TabPage1.Controls.Add(Me.lblCell13_V)
        Me.TabPage1.Controls.Add(Me.lblCell12_V)
        Me.TabPage1.Controls.Add(Me.lblCell11_V)
        Me.TabPage1.Controls.Add(Me.lblCell10_V)
        Me.TabPage1.Controls.Add(Me.lblCell9_V)
        Me.TabPage1.Controls.Add(Me.lblCell8_V)
        Me.TabPage1.Controls.Add(Me.lblCell7_V)
        Me.TabPage1.Controls.Add(Me.lblCell6_V)
        Me.TabPage1.Controls.Add(Me.lblCell5_V)
        Me.TabPage1.Controls.Add(Me.lblCell4_V)
        Me.TabPage1.Controls.Add(Me.lblCell3_V)
        Me.TabPage1.Controls.Add(Me.lblCell2_V)
        Me.TabPage1.Controls.Add(Me.lblCell1_V)
        Me.TabPage1.Controls.Add(Me.lblcell16_SOC)
        Me.TabPage1.Controls.Add(Me.lblcell15_SOC)
        Me.TabPage1.Controls.Add(Me.lblcell14_SOC)
        Me.TabPage1.Controls.Add(Me.lblcell13_SOC)
        Me.TabPage1.Controls.Add(Me.lblcell12_SOC)
        Me.TabPage1.Controls.Add(Me.lblcell11_SOC)
        Me.TabPage1.Controls.Add(Me.lblcell10_SOC)
        Me.TabPage1.Controls.Add(Me.lblcell9_SOC)
        Me.TabPage1.Controls.Add(Me.lblcell8_SOC)
        Me.TabPage1.Controls.Add(Me.lblcell7_SOC)
        Me.TabPage1.Controls.Add(Me.lblcell6_SOC)
        Me.TabPage1.Controls.Add(Me.lblcell5_SOC)
        Me.TabPage1.Controls.Add(Me.lblcell4_SOC)
        Me.TabPage1.Controls.Add(Me.lblcell3_SOC)
        Me.TabPage1.Controls.Add(Me.lblcell2_SOC)
        Me.TabPage1.Controls.Add(Me.lblcell1_SOC)
        Me.TabPage1.Controls.Add(Me.lblCell16AH)
        Me.TabPage1.Controls.Add(Me.lblCell15AH)
        Me.TabPage1.Controls.Add(Me.lblCell14AH)
        Me.TabPage1.Controls.Add(Me.lblCell13AH)
        Me.TabPage1.Controls.Add(Me.lblCell12AH)
        Me.TabPage1.Controls.Add(Me.lblCell11AH)
        Me.TabPage1.Controls.Add(Me.lblCell10AH)
        Me.TabPage1.Controls.Add(Me.lblCell9AH)
        Me.TabPage1.Controls.Add(Me.lblCell8AH)
        Me.TabPage1.Controls.Add(Me.lblCell7AH)
        Me.TabPage1.Controls.Add(Me.lblcell6AH)
        Me.TabPage1.Controls.Add(Me.lblcell5AH)
        Me.TabPage1.Controls.Add(Me.lblcell4AH)
        Me.TabPage1.Controls.Add(Me.lblcell3AH)
        Me.TabPage1.Controls.Add(Me.lblcell2AH)
        Me.TabPage1.Controls.Add(Me.lblcell1AH)
        Me.TabPage1.Controls.Add(Me.Label163)
        Me.TabPage1.Controls.Add(Me.Label162)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(757, 199)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Text = "Cells"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'IndCell16
        '
        Me.IndCell16.Location = New System.Drawing.Point(705, 15)
        Me.IndCell16.Margin = New System.Windows.Forms.Padding(0)
        Me.IndCell16.Name = "IndCell16"
        Me.IndCell16.Range = New NationalInstruments.UI.Range(0.0R, 5.0R)
        Me.IndCell16.ScaleVisible = False
        Me.IndCell16.Size = New System.Drawing.Size(40, 75)
        Me.IndCell16.TabIndex = 114
        '
        'IndCell15
        '
        Me.IndCell15.Location = New System.Drawing.Point(660, 15)
        Me.IndCell15.Margin = New System.Windows.Forms.Padding(0)
        Me.IndCell15.Name = "IndCell15"
        Me.IndCell15.Range = New NationalInstruments.UI.Range(0.0R, 5.0R)
        Me.IndCell15.ScaleVisible = False
    End Sub

End Class
