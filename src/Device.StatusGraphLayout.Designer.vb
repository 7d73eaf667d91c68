Partial Class Device
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        '
        'indFault_auxov
        '
        Me.indFault_auxov.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indFault_auxov.Location = New System.Drawing.Point(10, 51)
        Me.indFault_auxov.Margin = New System.Windows.Forms.Padding(1)
        Me.indFault_auxov.Name = "indFault_auxov"
        Me.indFault_auxov.Size = New System.Drawing.Size(19, 19)
        Me.indFault_auxov.TabIndex = 140
        Me.indFault_auxov.Text = "B"
        Me.indFault_auxov.UseVisualStyleBackColor = False
        '
        'indFault_chip
        '
        Me.indFault_chip.BackColor = System.Drawing.Color.Black
        Me.indFault_chip.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indFault_chip.Location = New System.Drawing.Point(10, 159)
        Me.indFault_chip.Margin = New System.Windows.Forms.Padding(1)
        Me.indFault_chip.Name = "indFault_chip"
        Me.indFault_chip.Size = New System.Drawing.Size(19, 19)
        Me.indFault_chip.TabIndex = 139
        Me.indFault_chip.Text = "B"
        Me.indFault_chip.UseVisualStyleBackColor = False
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(28, 162)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(41, 13)
        Me.Label56.TabIndex = 30
        Me.Label56.Text = "Device"
        '
        'indFault_uv
        '
        Me.indFault_uv.BackColor = System.Drawing.Color.Black
        Me.indFault_uv.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indFault_uv.Location = New System.Drawing.Point(10, 15)
        Me.indFault_uv.Margin = New System.Windows.Forms.Padding(1)
        Me.indFault_uv.Name = "indFault_uv"
        Me.indFault_uv.Size = New System.Drawing.Size(19, 19)
        Me.indFault_uv.TabIndex = 137
        Me.indFault_uv.Text = "B"
        Me.indFault_uv.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(28, 180)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(25, 13)
        Me.Label19.TabIndex = 28
        Me.Label19.Text = "GPI"
        '
        'indFault_ov
        '
        Me.indFault_ov.BackColor = System.Drawing.Color.Black
        Me.indFault_ov.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indFault_ov.Location = New System.Drawing.Point(10, 33)
        Me.indFault_ov.Margin = New System.Windows.Forms.Padding(1)
        Me.indFault_ov.Name = "indFault_ov"
        Me.indFault_ov.Size = New System.Drawing.Size(19, 19)
        Me.indFault_ov.TabIndex = 136
        Me.indFault_ov.Text = "B"
        Me.indFault_ov.UseVisualStyleBackColor = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(28, 18)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(22, 13)
        Me.Label51.TabIndex = 26
        Me.Label51.Text = "UV"
        '
        'indFault_auxuv
        '
        Me.indFault_auxuv.BackColor = System.Drawing.Color.Black
        Me.indFault_auxuv.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indFault_auxuv.Location = New System.Drawing.Point(10, 69)
        Me.indFault_auxuv.Margin = New System.Windows.Forms.Padding(1)
        Me.indFault_auxuv.Name = "indFault_auxuv"
        Me.indFault_auxuv.Size = New System.Drawing.Size(19, 19)
        Me.indFault_auxuv.TabIndex = 135
        Me.indFault_auxuv.Text = "B"
        Me.indFault_auxuv.UseVisualStyleBackColor = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(28, 36)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(22, 13)
        Me.Label50.TabIndex = 24
        Me.Label50.Text = "OV"
        '
        'indFault_sys
        '
        Me.indFault_sys.BackColor = System.Drawing.Color.Black
        Me.indFault_sys.FlatAppearance.BorderSize = 0
        Me.indFault_sys.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indFault_sys.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indFault_sys.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indFault_sys.Location = New System.Drawing.Point(10, 141)
        Me.indFault_sys.Margin = New System.Windows.Forms.Padding(1)
        Me.indFault_sys.Name = "indFault_sys"
        Me.indFault_sys.Size = New System.Drawing.Size(19, 19)
        Me.indFault_sys.TabIndex = 131
        Me.indFault_sys.Text = "B"
        Me.indFault_sys.UseVisualStyleBackColor = False
        '
        'indFault_cmpuv
        '
        Me.indFault_cmpuv.BackColor = System.Drawing.Color.Black
        Me.indFault_cmpuv.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indFault_cmpuv.Location = New System.Drawing.Point(10, 105)
        Me.indFault_cmpuv.Margin = New System.Windows.Forms.Padding(1)
        Me.indFault_cmpuv.Name = "indFault_cmpuv"
        Me.indFault_cmpuv.Size = New System.Drawing.Size(19, 19)
        Me.indFault_cmpuv.TabIndex = 134
        Me.indFault_cmpuv.Text = "B"
        Me.indFault_cmpuv.UseVisualStyleBackColor = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(28, 72)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(47, 13)
        Me.Label49.TabIndex = 23
        Me.Label49.Text = "AUX UV"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(28, 108)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(52, 13)
        Me.Label48.TabIndex = 22
        Me.Label48.Text = "Comp UV"
        '
        'indFault_cmpov
        '
        Me.indFault_cmpov.BackColor = System.Drawing.Color.Black
        Me.indFault_cmpov.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indFault_cmpov.Location = New System.Drawing.Point(10, 87)
        Me.indFault_cmpov.Margin = New System.Windows.Forms.Padding(1)
        Me.indFault_cmpov.Name = "indFault_cmpov"
        Me.indFault_cmpov.Size = New System.Drawing.Size(19, 19)
        Me.indFault_cmpov.TabIndex = 133
        Me.indFault_cmpov.Text = "B"
        Me.indFault_cmpov.UseVisualStyleBackColor = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(28, 90)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(52, 13)
        Me.Label47.TabIndex = 21
        Me.Label47.Text = "Comp OV"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(28, 144)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(41, 13)
        Me.Label45.TabIndex = 19
        Me.Label45.Text = "System"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.indrx)
        Me.GroupBox6.Controls.Add(Me.Label58)
        Me.GroupBox6.Controls.Add(Me.indtx)
        Me.GroupBox6.Controls.Add(Me.Label55)
        Me.GroupBox6.Controls.Add(Me.indcrclocal)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Controls.Add(Me.indTimeout)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.Button17)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.indpolling)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.indBalanceActive)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.indfilewrite)
        Me.GroupBox6.Location = New System.Drawing.Point(780, 22)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(90, 199)
        Me.GroupBox6.TabIndex = 120
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Status"
        '
        'indrx
        '
        Me.indrx.BackColor = System.Drawing.Color.Black
        Me.indrx.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indrx.Location = New System.Drawing.Point(6, 170)
        Me.indrx.Margin = New System.Windows.Forms.Padding(1)
        Me.indrx.Name = "indrx"
        Me.indrx.Size = New System.Drawing.Size(19, 19)
        Me.indrx.TabIndex = 148
        Me.indrx.Text = "B"
        Me.indrx.UseVisualStyleBackColor = False
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(29, 116)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(45, 13)
        Me.Label58.TabIndex = 22
        Me.Label58.Text = "Timeout"
        '
        'indtx
        '
        Me.indtx.BackColor = System.Drawing.Color.Black
        Me.indtx.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indtx.Location = New System.Drawing.Point(6, 151)
        Me.indtx.Margin = New System.Windows.Forms.Padding(1)
        Me.indtx.Name = "indtx"
        Me.indtx.Size = New System.Drawing.Size(19, 19)
        Me.indtx.TabIndex = 147
        Me.indtx.Text = "B"
        Me.indtx.UseVisualStyleBackColor = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(29, 137)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(29, 13)
        Me.Label55.TabIndex = 18
        Me.Label55.Text = "CRC"
        '
        'indcrclocal
        '
        Me.indcrclocal.BackColor = System.Drawing.Color.Black
        Me.indcrclocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcrclocal.Location = New System.Drawing.Point(6, 132)
        Me.indcrclocal.Margin = New System.Windows.Forms.Padding(1)
        Me.indcrclocal.Name = "indcrclocal"
        Me.indcrclocal.Size = New System.Drawing.Size(19, 19)
        Me.indcrclocal.TabIndex = 146
        Me.indcrclocal.Text = "B"
        Me.indcrclocal.UseVisualStyleBackColor = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(29, 173)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(22, 13)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "RX"
        '
        'indTimeout
        '
        Me.indTimeout.BackColor = System.Drawing.Color.Black
        Me.indTimeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indTimeout.Location = New System.Drawing.Point(6, 113)
        Me.indTimeout.Margin = New System.Windows.Forms.Padding(1)
        Me.indTimeout.Name = "indTimeout"
        Me.indTimeout.Size = New System.Drawing.Size(19, 19)
        Me.indTimeout.TabIndex = 145
        Me.indTimeout.Text = "B"
        Me.indTimeout.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(30, 155)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(21, 13)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "TX"
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.Black
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.Button17.Location = New System.Drawing.Point(6, 84)
        Me.Button17.Margin = New System.Windows.Forms.Padding(1)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(19, 19)
        Me.Button17.TabIndex = 144
        Me.Button17.Text = "B"
        Me.Button17.UseVisualStyleBackColor = False
        Me.Button17.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(27, 59)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(54, 13)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "File Write "
        '
        'indpolling
        '
        Me.indpolling.BackColor = System.Drawing.Color.Black
        Me.indpolling.FlatAppearance.BorderSize = 0
        Me.indpolling.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indpolling.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indpolling.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indpolling.Location = New System.Drawing.Point(6, 18)
        Me.indpolling.Margin = New System.Windows.Forms.Padding(1)
        Me.indpolling.Name = "indpolling"
        Me.indpolling.Size = New System.Drawing.Size(19, 19)
        Me.indpolling.TabIndex = 140
        Me.indpolling.Text = "B"
        Me.indpolling.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(27, 39)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(38, 13)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Bal En"
        '
        'indBalanceActive
        '
        Me.indBalanceActive.BackColor = System.Drawing.Color.Black
        Me.indBalanceActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indBalanceActive.Location = New System.Drawing.Point(6, 37)
        Me.indBalanceActive.Margin = New System.Windows.Forms.Padding(1)
        Me.indBalanceActive.Name = "indBalanceActive"
        Me.indBalanceActive.Size = New System.Drawing.Size(19, 19)
        Me.indBalanceActive.TabIndex = 141
        Me.indBalanceActive.Text = "B"
        Me.indBalanceActive.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(27, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(38, 13)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Polling"
        '
        'indfilewrite
        '
        Me.indfilewrite.BackColor = System.Drawing.Color.Black
        Me.indfilewrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indfilewrite.Location = New System.Drawing.Point(6, 56)
        Me.indfilewrite.Margin = New System.Windows.Forms.Padding(1)
        Me.indfilewrite.Name = "indfilewrite"
        Me.indfilewrite.Size = New System.Drawing.Size(19, 19)
        Me.indfilewrite.TabIndex = 142
        Me.indfilewrite.Text = "B"
        Me.indfilewrite.UseVisualStyleBackColor = False
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 250000
        Me.SerialPort1.PortName = "COM6"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog2"
        '
        'lblgraphtitle
        '
        Me.lblgraphtitle.AutoSize = True
        Me.lblgraphtitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblgraphtitle.Location = New System.Drawing.Point(145, 234)
        Me.lblgraphtitle.Name = "lblgraphtitle"
        Me.lblgraphtitle.Size = New System.Drawing.Size(129, 13)
        Me.lblgraphtitle.TabIndex = 122
        Me.lblgraphtitle.Text = "Cell Voltages vs Time"
        '
        'BrdCellStatGraph
        '
        Me.BrdCellStatGraph.BindingMethod = CType(7, NationalInstruments.UI.BindableWaveformGraphMethod)
        Me.BrdCellStatGraph.Location = New System.Drawing.Point(56, 262)
        Me.BrdCellStatGraph.Name = "BrdCellStatGraph"
        Me.BrdCellStatGraph.PlotAreaColor = System.Drawing.Color.White
        Me.BrdCellStatGraph.Plots.AddRange(New NationalInstruments.UI.WaveformPlot() {Me.WaveformPlot1, Me.WaveformPlot2, Me.WaveformPlot3, Me.WaveformPlot4, Me.WaveformPlot5, Me.WaveformPlot6, Me.WaveformPlot7, Me.WaveformPlot8, Me.WaveformPlot9, Me.WaveformPlot10, Me.WaveformPlot11, Me.WaveformPlot12, Me.WaveformPlot13, Me.WaveformPlot14, Me.WaveformPlot15, Me.WaveformPlot16, Me.WaveformPlot17})
        Me.BrdCellStatGraph.Size = New System.Drawing.Size(624, 271)
        Me.BrdCellStatGraph.TabIndex = 123
        Me.BrdCellStatGraph.UseColorGenerator = True
        Me.BrdCellStatGraph.XAxes.AddRange(New NationalInstruments.UI.XAxis() {Me.XAxis})
        Me.BrdCellStatGraph.YAxes.AddRange(New NationalInstruments.UI.YAxis() {Me.YAxis})
        '
        'WaveformPlot1
        '
        Me.WaveformPlot1.HistoryCapacity = 220000
        Me.WaveformPlot1.XAxis = Me.XAxis
        Me.WaveformPlot1.YAxis = Me.YAxis
        '
        'XAxis
        '
        Me.XAxis.AutoSpacing = False
        Me.XAxis.MajorDivisions.GridColor = System.Drawing.Color.Khaki
        Me.XAxis.MajorDivisions.GridVisible = True
        Me.XAxis.MajorDivisions.Interval = 300.0R
        Me.XAxis.MajorDivisions.LabelVisible = False
        Me.XAxis.MajorDivisions.TickLength = 1.0!
        Me.XAxis.Mode = CType(4, NationalInstruments.UI.AxisMode)
        Me.XAxis.Range = New NationalInstruments.UI.Range(0.0R, 100000.0R)
        '
        'YAxis
        '
        Me.YAxis.AutoSpacing = False
        Me.YAxis.MajorDivisions.GridColor = System.Drawing.Color.Khaki
        Me.YAxis.MajorDivisions.GridVisible = True
        Me.YAxis.MajorDivisions.Interval = 1.0R
        Me.YAxis.Mode = CType(0, NationalInstruments.UI.AxisMode)
        Me.YAxis.Range = New NationalInstruments.UI.Range(0.0R, 5.0R)
        '
        'WaveformPlot2
        '
        Me.WaveformPlot2.HistoryCapacity = 220000
        Me.WaveformPlot2.XAxis = Me.XAxis
        Me.WaveformPlot2.YAxis = Me.YAxis
        '
        'WaveformPlot3
        '
        Me.WaveformPlot3.HistoryCapacity = 220000
        Me.WaveformPlot3.XAxis = Me.XAxis
        Me.WaveformPlot3.YAxis = Me.YAxis
        '
        'WaveformPlot4
        '
        Me.WaveformPlot4.HistoryCapacity = 220000
        Me.WaveformPlot4.XAxis = Me.XAxis
        Me.WaveformPlot4.YAxis = Me.YAxis
        '
        'WaveformPlot5
        '
        Me.WaveformPlot5.HistoryCapacity = 220000
        Me.WaveformPlot5.LineColor = System.Drawing.Color.Gold
        Me.WaveformPlot5.LineColorPrecedence = CType(1, NationalInstruments.UI.ColorPrecedence)
        Me.WaveformPlot5.XAxis = Me.XAxis
        Me.WaveformPlot5.YAxis = Me.YAxis
        '
        'WaveformPlot6
        '
        Me.WaveformPlot6.HistoryCapacity = 220000
        Me.WaveformPlot6.XAxis = Me.XAxis
        Me.WaveformPlot6.YAxis = Me.YAxis
        '
        'WaveformPlot7
        '
        Me.WaveformPlot7.HistoryCapacity = 220000
        Me.WaveformPlot7.LineColor = System.Drawing.Color.DodgerBlue
        Me.WaveformPlot7.LineColorPrecedence = CType(1, NationalInstruments.UI.ColorPrecedence)
        Me.WaveformPlot7.XAxis = Me.XAxis
        Me.WaveformPlot7.YAxis = Me.YAxis
        '
        'WaveformPlot8
        '
        Me.WaveformPlot8.HistoryCapacity = 220000
        Me.WaveformPlot8.XAxis = Me.XAxis
        Me.WaveformPlot8.YAxis = Me.YAxis
        '
        'WaveformPlot9
        '
        Me.WaveformPlot9.HistoryCapacity = 220000
        Me.WaveformPlot9.XAxis = Me.XAxis
        Me.WaveformPlot9.YAxis = Me.YAxis
        '
        'WaveformPlot10
        '
        Me.WaveformPlot10.HistoryCapacity = 220000
        Me.WaveformPlot10.XAxis = Me.XAxis
        Me.WaveformPlot10.YAxis = Me.YAxis
        '
        'WaveformPlot11
        '
        Me.WaveformPlot11.HistoryCapacity = 220000
        Me.WaveformPlot11.XAxis = Me.XAxis
        Me.WaveformPlot11.YAxis = Me.YAxis
        '
        'WaveformPlot12
        '
        Me.WaveformPlot12.HistoryCapacity = 220000
        Me.WaveformPlot12.XAxis = Me.XAxis
        Me.WaveformPlot12.YAxis = Me.YAxis
        '
        'WaveformPlot13
        '
        Me.WaveformPlot13.HistoryCapacity = 220000
        Me.WaveformPlot13.XAxis = Me.XAxis
        Me.WaveformPlot13.YAxis = Me.YAxis
        '
        'WaveformPlot14
        '
        Me.WaveformPlot14.HistoryCapacity = 220000
        Me.WaveformPlot14.XAxis = Me.XAxis
        Me.WaveformPlot14.YAxis = Me.YAxis
        '
        'WaveformPlot15
        '
        Me.WaveformPlot15.HistoryCapacity = 220000
        Me.WaveformPlot15.XAxis = Me.XAxis
        Me.WaveformPlot15.YAxis = Me.YAxis
        '
        'WaveformPlot16
        '
        Me.WaveformPlot16.HistoryCapacity = 220000
        Me.WaveformPlot16.XAxis = Me.XAxis
        Me.WaveformPlot16.YAxis = Me.YAxis
        '
        'WaveformPlot17
        '
        Me.WaveformPlot17.HistoryCapacity = 220000
        Me.WaveformPlot17.LineColor = System.Drawing.Color.Gray
        Me.WaveformPlot17.LineColorPrecedence = CType(1, NationalInstruments.UI.ColorPrecedence)
        Me.WaveformPlot17.LineWidth = 2.0!
        Me.WaveformPlot17.XAxis = Me.XAxis
        Me.WaveformPlot17.YAxis = Me.YAxis
        '
        'indBal_16
        '
        Me.indBal_16.BackColor = System.Drawing.Color.Black
        Me.indBal_16.Cursor = System.Windows.Forms.Cursors.No
        Me.indBal_16.FlatAppearance.BorderSize = 0
        Me.indBal_16.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indBal_16.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indBal_16.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indBal_16.Location = New System.Drawing.Point(747, 501)
        Me.indBal_16.Margin = New System.Windows.Forms.Padding(0)
        Me.indBal_16.Name = "indBal_16"
        Me.indBal_16.Size = New System.Drawing.Size(15, 15)
        Me.indBal_16.TabIndex = 165
        Me.indBal_16.Text = "16"
        Me.indBal_16.UseVisualStyleBackColor = False
        Me.indBal_16.Visible = False
        '
        'indBal_15
        '
        Me.indBal_15.BackColor = System.Drawing.Color.Black
        Me.indBal_15.Cursor = System.Windows.Forms.Cursors.No
        Me.indBal_15.FlatAppearance.BorderSize = 0
        Me.indBal_15.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indBal_15.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indBal_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indBal_15.Location = New System.Drawing.Point(747, 483)
        Me.indBal_15.Margin = New System.Windows.Forms.Padding(0)
        Me.indBal_15.Name = "indBal_15"
        Me.indBal_15.Size = New System.Drawing.Size(15, 15)
        Me.indBal_15.TabIndex = 164
        Me.indBal_15.Text = "16"
        Me.indBal_15.UseVisualStyleBackColor = False
        Me.indBal_15.Visible = False
        '
        'indBal_14
        '
        Me.indBal_14.BackColor = System.Drawing.Color.Black
        Me.indBal_14.Cursor = System.Windows.Forms.Cursors.No
        Me.indBal_14.FlatAppearance.BorderSize = 0
        Me.indBal_14.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indBal_14.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indBal_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indBal_14.Location = New System.Drawing.Point(747, 466)
        Me.indBal_14.Margin = New System.Windows.Forms.Padding(0)
        Me.indBal_14.Name = "indBal_14"
        Me.indBal_14.Size = New System.Drawing.Size(15, 15)
        Me.indBal_14.TabIndex = 163
        Me.indBal_14.Text = "16"
        Me.indBal_14.UseVisualStyleBackColor = False
        Me.indBal_14.Visible = False
        '
        'indBal_5
        '
        Me.indBal_5.BackColor = System.Drawing.Color.Black
        Me.indBal_5.Cursor = System.Windows.Forms.Cursors.No
        Me.indBal_5.FlatAppearance.BorderSize = 0
        Me.indBal_5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indBal_5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indBal_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indBal_5.Location = New System.Drawing.Point(747, 313)
        Me.indBal_5.Margin = New System.Windows.Forms.Padding(0)
        Me.indBal_5.Name = "indBal_5"
        Me.indBal_5.Size = New System.Drawing.Size(15, 15)
        Me.indBal_5.TabIndex = 154
        Me.indBal_5.Text = "16"
        Me.indBal_5.UseVisualStyleBackColor = False
        Me.indBal_5.Visible = False
        '
        'indBal_6
        '
        Me.indBal_6.BackColor = System.Drawing.Color.Black
        Me.indBal_6.Cursor = System.Windows.Forms.Cursors.No
        Me.indBal_6.FlatAppearance.BorderSize = 0
        Me.indBal_6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indBal_6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indBal_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indBal_6.Location = New System.Drawing.Point(747, 330)
        Me.indBal_6.Margin = New System.Windows.Forms.Padding(0)
        Me.indBal_6.Name = "indBal_6"
        Me.indBal_6.Size = New System.Drawing.Size(15, 15)
        Me.indBal_6.TabIndex = 155
        Me.indBal_6.Text = "16"
        Me.indBal_6.UseVisualStyleBackColor = False
        Me.indBal_6.Visible = False
        '
        'indBal_7
        '
        Me.indBal_7.BackColor = System.Drawing.Color.Black
        Me.indBal_7.Cursor = System.Windows.Forms.Cursors.No
        Me.indBal_7.FlatAppearance.BorderSize = 0
        Me.indBal_7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indBal_7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indBal_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indBal_7.Location = New System.Drawing.Point(747, 347)
        Me.indBal_7.Margin = New System.Windows.Forms.Padding(0)
        Me.indBal_7.Name = "indBal_7"
        Me.indBal_7.Size = New System.Drawing.Size(15, 15)
        Me.indBal_7.TabIndex = 156
        Me.indBal_7.Text = "16"
        Me.indBal_7.UseVisualStyleBackColor = False
        Me.indBal_7.Visible = False
        '
        'indBal_8
        '
        Me.indBal_8.BackColor = System.Drawing.Color.Black
        Me.indBal_8.Cursor = System.Windows.Forms.Cursors.No
        Me.indBal_8.FlatAppearance.BorderSize = 0
        Me.indBal_8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indBal_8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indBal_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indBal_8.Location = New System.Drawing.Point(747, 364)
        Me.indBal_8.Margin = New System.Windows.Forms.Padding(0)
        Me.indBal_8.Name = "indBal_8"
        Me.indBal_8.Size = New System.Drawing.Size(15, 15)
        Me.indBal_8.TabIndex = 157
        Me.indBal_8.Text = "16"
        Me.indBal_8.UseVisualStyleBackColor = False
        Me.indBal_8.Visible = False
        '
        'indBal_9
        '
        Me.indBal_9.BackColor = System.Drawing.Color.Black
        Me.indBal_9.Cursor = System.Windows.Forms.Cursors.No
        Me.indBal_9.FlatAppearance.BorderSize = 0
        Me.indBal_9.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indBal_9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indBal_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indBal_9.Location = New System.Drawing.Point(747, 381)
        Me.indBal_9.Margin = New System.Windows.Forms.Padding(0)
        Me.indBal_9.Name = "indBal_9"
        Me.indBal_9.Size = New System.Drawing.Size(15, 15)
        Me.indBal_9.TabIndex = 158
        Me.indBal_9.Text = "16"
        Me.indBal_9.UseVisualStyleBackColor = False
        Me.indBal_9.Visible = False
        '
        'indBal_10
        '
        Me.indBal_10.BackColor = System.Drawing.Color.Black
        Me.indBal_10.Cursor = System.Windows.Forms.Cursors.No
        Me.indBal_10.FlatAppearance.BorderSize = 0
        Me.indBal_10.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indBal_10.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indBal_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indBal_10.Location = New System.Drawing.Point(747, 398)
        Me.indBal_10.Margin = New System.Windows.Forms.Padding(0)
        Me.indBal_10.Name = "indBal_10"
        Me.indBal_10.Size = New System.Drawing.Size(15, 15)
        Me.indBal_10.TabIndex = 159
        Me.indBal_10.Text = "16"
        Me.indBal_10.UseVisualStyleBackColor = False
        Me.indBal_10.Visible = False
        '
        'indBal_11
        '
        Me.indBal_11.BackColor = System.Drawing.Color.Black
        Me.indBal_11.Cursor = System.Windows.Forms.Cursors.No
        Me.indBal_11.FlatAppearance.BorderSize = 0
        Me.indBal_11.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indBal_11.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indBal_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indBal_11.Location = New System.Drawing.Point(747, 415)
        Me.indBal_11.Margin = New System.Windows.Forms.Padding(0)
        Me.indBal_11.Name = "indBal_11"
        Me.indBal_11.Size = New System.Drawing.Size(15, 15)
        Me.indBal_11.TabIndex = 160
        Me.indBal_11.Text = "16"
        Me.indBal_11.UseVisualStyleBackColor = False
        Me.indBal_11.Visible = False
        '
        'indBal_12
        '
        Me.indBal_12.BackColor = System.Drawing.Color.Black
        Me.indBal_12.Cursor = System.Windows.Forms.Cursors.No
        Me.indBal_12.FlatAppearance.BorderSize = 0
        Me.indBal_12.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indBal_12.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indBal_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indBal_12.Location = New System.Drawing.Point(747, 432)
        Me.indBal_12.Margin = New System.Windows.Forms.Padding(0)
        Me.indBal_12.Name = "indBal_12"
        Me.indBal_12.Size = New System.Drawing.Size(15, 15)
        Me.indBal_12.TabIndex = 161
        Me.indBal_12.Text = "16"
        Me.indBal_12.UseVisualStyleBackColor = False
        Me.indBal_12.Visible = False
        '
        'indBal_13
        '
        Me.indBal_13.BackColor = System.Drawing.Color.Black
        Me.indBal_13.Cursor = System.Windows.Forms.Cursors.No
        Me.indBal_13.FlatAppearance.BorderSize = 0
        Me.indBal_13.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indBal_13.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indBal_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indBal_13.Location = New System.Drawing.Point(747, 449)
        Me.indBal_13.Margin = New System.Windows.Forms.Padding(0)
        Me.indBal_13.Name = "indBal_13"
        Me.indBal_13.Size = New System.Drawing.Size(15, 15)
        Me.indBal_13.TabIndex = 162
        Me.indBal_13.Text = "16"
        Me.indBal_13.UseVisualStyleBackColor = False
        Me.indBal_13.Visible = False
        '
        'indBal_4
        '
        Me.indBal_4.BackColor = System.Drawing.Color.Black
        Me.indBal_4.Cursor = System.Windows.Forms.Cursors.No
        Me.indBal_4.FlatAppearance.BorderSize = 0
        Me.indBal_4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indBal_4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indBal_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indBal_4.Location = New System.Drawing.Point(747, 296)
        Me.indBal_4.Margin = New System.Windows.Forms.Padding(0)
        Me.indBal_4.Name = "indBal_4"
        Me.indBal_4.Size = New System.Drawing.Size(15, 15)
        Me.indBal_4.TabIndex = 153
        Me.indBal_4.Text = "16"
        Me.indBal_4.UseVisualStyleBackColor = False
        Me.indBal_4.Visible = False
        '
        'indBal_3
        '
        Me.indBal_3.BackColor = System.Drawing.Color.Black
        Me.indBal_3.Cursor = System.Windows.Forms.Cursors.No
        Me.indBal_3.FlatAppearance.BorderSize = 0
        Me.indBal_3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indBal_3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indBal_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indBal_3.Location = New System.Drawing.Point(747, 279)
        Me.indBal_3.Margin = New System.Windows.Forms.Padding(0)
        Me.indBal_3.Name = "indBal_3"
        Me.indBal_3.Size = New System.Drawing.Size(15, 15)
        Me.indBal_3.TabIndex = 152
        Me.indBal_3.Text = "16"
        Me.indBal_3.UseVisualStyleBackColor = False
        Me.indBal_3.Visible = False
        '
        'indBal_2
        '
        Me.indBal_2.BackColor = System.Drawing.Color.Black
        Me.indBal_2.Cursor = System.Windows.Forms.Cursors.No
        Me.indBal_2.FlatAppearance.BorderSize = 0
        Me.indBal_2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indBal_2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indBal_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indBal_2.Location = New System.Drawing.Point(747, 262)
        Me.indBal_2.Margin = New System.Windows.Forms.Padding(0)
        Me.indBal_2.Name = "indBal_2"
        Me.indBal_2.Size = New System.Drawing.Size(15, 15)
        Me.indBal_2.TabIndex = 151
        Me.indBal_2.Text = "16"
        Me.indBal_2.UseVisualStyleBackColor = False
        Me.indBal_2.Visible = False
        '
        'indBal_1
        '
        Me.indBal_1.BackColor = System.Drawing.Color.Black
        Me.indBal_1.Cursor = System.Windows.Forms.Cursors.No
        Me.indBal_1.FlatAppearance.BorderSize = 0
        Me.indBal_1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indBal_1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indBal_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indBal_1.Location = New System.Drawing.Point(747, 245)
        Me.indBal_1.Margin = New System.Windows.Forms.Padding(0)
        Me.indBal_1.Name = "indBal_1"
        Me.indBal_1.Size = New System.Drawing.Size(15, 15)
        Me.indBal_1.TabIndex = 150
        Me.indBal_1.Text = "16"
        Me.indBal_1.UseVisualStyleBackColor = False
        Me.indBal_1.Visible = False
        '
        'lblHulkTemperature
        '
        Me.lblHulkTemperature.AutoSize = True
        Me.lblHulkTemperature.Location = New System.Drawing.Point(844, 254)
        Me.lblHulkTemperature.Name = "lblHulkTemperature"
        Me.lblHulkTemperature.Size = New System.Drawing.Size(124, 13)
        Me.lblHulkTemperature.TabIndex = 166
        Me.lblHulkTemperature.Text = "Int Analog Die Temp (°C)"
        Me.lblHulkTemperature.Visible = False
        '
        'txtHulkTemperature
        '
        Me.txtHulkTemperature.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtHulkTemperature.Location = New System.Drawing.Point(788, 251)
        Me.txtHulkTemperature.Name = "txtHulkTemperature"
        Me.txtHulkTemperature.ReadOnly = True
        Me.txtHulkTemperature.Size = New System.Drawing.Size(55, 20)
        Me.txtHulkTemperature.TabIndex = 167
        Me.txtHulkTemperature.Text = "0"
        Me.txtHulkTemperature.Visible = False
        '
        'ckAux1
        '
        Me.ckAux1.AutoSize = True
        Me.ckAux1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckAux1.ForeColor = System.Drawing.Color.Black
        Me.ckAux1.Location = New System.Drawing.Point(435, 225)
        Me.ckAux1.Margin = New System.Windows.Forms.Padding(1)
        Me.ckAux1.Name = "ckAux1"
        Me.ckAux1.Size = New System.Drawing.Size(50, 17)
        Me.ckAux1.TabIndex = 168
        Me.ckAux1.Text = "Aux1"
        Me.ckAux1.UseVisualStyleBackColor = True
        Me.ckAux1.Visible = False
        '
        'ckAux2
        '
        Me.ckAux2.AutoSize = True
        Me.ckAux2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckAux2.ForeColor = System.Drawing.Color.Brown
        Me.ckAux2.Location = New System.Drawing.Point(435, 242)
        Me.ckAux2.Margin = New System.Windows.Forms.Padding(1)
        Me.ckAux2.Name = "ckAux2"
        Me.ckAux2.Size = New System.Drawing.Size(50, 17)
        Me.ckAux2.TabIndex = 169
        Me.ckAux2.Text = "Aux2"
        Me.ckAux2.UseVisualStyleBackColor = True
        Me.ckAux2.Visible = False
        '
        'ckAux3
        '
        Me.ckAux3.AutoSize = True
        Me.ckAux3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckAux3.ForeColor = System.Drawing.Color.Red
        Me.ckAux3.Location = New System.Drawing.Point(490, 225)
        Me.ckAux3.Margin = New System.Windows.Forms.Padding(1)
        Me.ckAux3.Name = "ckAux3"
        Me.ckAux3.Size = New System.Drawing.Size(50, 17)
        Me.ckAux3.TabIndex = 170
        Me.ckAux3.Text = "Aux3"
        Me.ckAux3.UseVisualStyleBackColor = True
        Me.ckAux3.Visible = False
        '
        'ckAux4
        '
        Me.ckAux4.AutoSize = True
        Me.ckAux4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckAux4.ForeColor = System.Drawing.Color.OrangeRed
        Me.ckAux4.Location = New System.Drawing.Point(490, 242)
        Me.ckAux4.Margin = New System.Windows.Forms.Padding(1)
        Me.ckAux4.Name = "ckAux4"
        Me.ckAux4.Size = New System.Drawing.Size(50, 17)
        Me.ckAux4.TabIndex = 171
        Me.ckAux4.Text = "Aux4"
        Me.ckAux4.UseVisualStyleBackColor = True
        Me.ckAux4.Visible = False
        '
        'ckAux6
        '
        Me.ckAux6.AutoSize = True
        Me.ckAux6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckAux6.ForeColor = System.Drawing.Color.ForestGreen
        Me.ckAux6.Location = New System.Drawing.Point(545, 242)
        Me.ckAux6.Margin = New System.Windows.Forms.Padding(1)
        Me.ckAux6.Name = "ckAux6"
        Me.ckAux6.Size = New System.Drawing.Size(50, 17)
        Me.ckAux6.TabIndex = 172
        Me.ckAux6.Text = "Aux6"
        Me.ckAux6.UseVisualStyleBackColor = True
        Me.ckAux6.Visible = False
        '
        'ckAux5
        '
        Me.ckAux5.AutoSize = True
        Me.ckAux5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckAux5.ForeColor = System.Drawing.Color.Gold
        Me.ckAux5.Location = New System.Drawing.Point(545, 225)
        Me.ckAux5.Margin = New System.Windows.Forms.Padding(1)
        Me.ckAux5.Name = "ckAux5"
        Me.ckAux5.Size = New System.Drawing.Size(50, 17)
        Me.ckAux5.TabIndex = 172
        Me.ckAux5.Text = "Aux5"
        Me.ckAux5.UseVisualStyleBackColor = True
        Me.ckAux5.Visible = False
        '
        'ckAux7
        '
        Me.ckAux7.AutoSize = True
        Me.ckAux7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckAux7.ForeColor = System.Drawing.Color.Blue
        Me.ckAux7.Location = New System.Drawing.Point(600, 225)
        Me.ckAux7.Margin = New System.Windows.Forms.Padding(1)
        Me.ckAux7.Name = "ckAux7"
        Me.ckAux7.Size = New System.Drawing.Size(50, 17)
        Me.ckAux7.TabIndex = 173
        Me.ckAux7.Text = "Aux7"
        Me.ckAux7.UseVisualStyleBackColor = True
        Me.ckAux7.Visible = False
        '
        'ckAux8
        '
        Me.ckAux8.AutoSize = True
        Me.ckAux8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckAux8.ForeColor = System.Drawing.Color.Violet
        Me.ckAux8.Location = New System.Drawing.Point(600, 242)
        Me.ckAux8.Margin = New System.Windows.Forms.Padding(1)
        Me.ckAux8.Name = "ckAux8"
        Me.ckAux8.Size = New System.Drawing.Size(50, 17)
        Me.ckAux8.TabIndex = 174
        Me.ckAux8.Text = "Aux8"
        Me.ckAux8.UseVisualStyleBackColor = True
        Me.ckAux8.Visible = False
        '
        'btnSelAllAux
        '
        Me.btnSelAllAux.Location = New System.Drawing.Point(320, 231)
        Me.btnSelAllAux.Name = "btnSelAllAux"
        Me.btnSelAllAux.Size = New System.Drawing.Size(50, 20)
        Me.btnSelAllAux.TabIndex = 175
        Me.btnSelAllAux.Text = "All Aux"
        Me.btnSelAllAux.UseVisualStyleBackColor = True
        Me.btnSelAllAux.Visible = False
        '
        'btnSelNoAux
        '
        Me.btnSelNoAux.Location = New System.Drawing.Point(375, 231)
        Me.btnSelNoAux.Name = "btnSelNoAux"
        Me.btnSelNoAux.Size = New System.Drawing.Size(50, 20)
        Me.btnSelNoAux.TabIndex = 176
        Me.btnSelNoAux.Text = "No Aux"
        Me.btnSelNoAux.UseVisualStyleBackColor = True
        Me.btnSelNoAux.Visible = False
        '
        'chkCommands
        '
        Me.chkCommands.AutoSize = True
        Me.chkCommands.Enabled = False
        Me.chkCommands.Location = New System.Drawing.Point(11, 540)
        Me.chkCommands.Name = "chkCommands"
        Me.chkCommands.Size = New System.Drawing.Size(134, 17)
        Me.chkCommands.TabIndex = 177
        Me.chkCommands.Text = "Enable Manual Comms"
        Me.chkCommands.UseVisualStyleBackColor = True
        '
        'txtCommand
        '
        Me.txtCommand.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCommand.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCommand.Location = New System.Drawing.Point(4, 14)
        Me.txtCommand.Name = "txtCommand"
        Me.txtCommand.Size = New System.Drawing.Size(484, 20)
        Me.txtCommand.TabIndex = 1
        Me.txtCommand.Text = "89 00 00 0D 00"
        Me.ToolTips.SetToolTip(Me.txtCommand, "Hex values delimited with a space")
        Me.txtCommand.WordWrap = False
        '
        'lbCommand
        '
        Me.lbCommand.CausesValidation = False
        Me.lbCommand.ForeColor = System.Drawing.Color.Red
        Me.lbCommand.FormattingEnabled = True
        Me.lbCommand.HorizontalScrollbar = True
        Me.lbCommand.Location = New System.Drawing.Point(4, 45)
        Me.lbCommand.Name = "lbCommand"
        Me.lbCommand.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lbCommand.Size = New System.Drawing.Size(487, 56)
        Me.lbCommand.TabIndex = 4
        Me.ToolTips.SetToolTip(Me.lbCommand, "Commands Sent")
        '
        'lblSendCommand
        '
        Me.lblSendCommand.AutoSize = True
        Me.lblSendCommand.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSendCommand.Location = New System.Drawing.Point(1, 0)
        Me.lblSendCommand.Name = "lblSendCommand"
        Me.lblSendCommand.Size = New System.Drawing.Size(220, 13)
        Me.lblSendCommand.TabIndex = 0
        Me.lblSendCommand.Text = "Send Command   Hex values space delimited"
        '
        'chkCalculateCRC
        '
        Me.chkCalculateCRC.AutoSize = True
        Me.chkCalculateCRC.Checked = True
        Me.chkCalculateCRC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCalculateCRC.Location = New System.Drawing.Point(495, 16)
        Me.chkCalculateCRC.Name = "chkCalculateCRC"
        Me.chkCalculateCRC.Size = New System.Drawing.Size(72, 17)
        Me.chkCalculateCRC.TabIndex = 2
        Me.chkCalculateCRC.Text = "Calc CRC"
        Me.chkCalculateCRC.UseVisualStyleBackColor = True
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(575, 4)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(55, 35)
        Me.btnSend.TabIndex = 3
        Me.btnSend.Text = "Send"
        Me.ToolTips.SetToolTip(Me.btnSend, "Send current command")
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'ToolTips
        '
        Me.ToolTips.AutoPopDelay = 3000
        Me.ToolTips.InitialDelay = 500
        Me.ToolTips.ReshowDelay = 100
        '
        'lvlog
        '
        Me.lvlog.AutoArrange = False
        Me.lvlog.GridLines = True
        Me.lvlog.Location = New System.Drawing.Point(3, 104)
        Me.lvlog.MultiSelect = False
        Me.lvlog.Name = "lvlog"
        Me.lvlog.Size = New System.Drawing.Size(898, 134)
        Me.lvlog.TabIndex = 1
        Me.ToolTips.SetToolTip(Me.lvlog, "Log of commands and responses")
        Me.lvlog.UseCompatibleStateImageBehavior = False
        Me.lvlog.View = System.Windows.Forms.View.Details
        '
        'btnScript0
        '
        Me.btnScript0.BackColor = System.Drawing.Color.Red
        Me.btnScript0.ContextMenuStrip = Me.ContextMenuStripScript
        Me.btnScript0.Location = New System.Drawing.Point(5, 17)
        Me.btnScript0.Name = "btnScript0"
        Me.btnScript0.Size = New System.Drawing.Size(65, 35)
        Me.btnScript0.TabIndex = 184
        Me.btnScript0.Text = "Cmd0"
        Me.ToolTips.SetToolTip(Me.btnScript0, "Right click to attach script. Left click to load.")
        Me.btnScript0.UseVisualStyleBackColor = False
        '
        'ContextMenuStripScript
        '
        Me.ContextMenuStripScript.Name = "ContextMenuStrip1"
        Me.ContextMenuStripScript.Size = New System.Drawing.Size(61, 4)
        '
        'btnScript1
        '
        Me.btnScript1.BackColor = System.Drawing.Color.Red
        Me.btnScript1.ContextMenuStrip = Me.ContextMenuStripScript
        Me.btnScript1.Location = New System.Drawing.Point(84, 17)
        Me.btnScript1.Name = "btnScript1"
        Me.btnScript1.Size = New System.Drawing.Size(65, 35)
        Me.btnScript1.TabIndex = 185
        Me.btnScript1.Text = "Cmd1"
        Me.ToolTips.SetToolTip(Me.btnScript1, "Right click to attach script. Left click to load. ")
        Me.btnScript1.UseVisualStyleBackColor = False
        '
        'btnScript2
        '
        Me.btnScript2.BackColor = System.Drawing.Color.Red
        Me.btnScript2.ContextMenuStrip = Me.ContextMenuStripScript
        Me.btnScript2.Location = New System.Drawing.Point(6, 60)
        Me.btnScript2.Name = "btnScript2"
        Me.btnScript2.Size = New System.Drawing.Size(65, 35)
        Me.btnScript2.TabIndex = 186
        Me.btnScript2.Text = "Cmd2"
        Me.ToolTips.SetToolTip(Me.btnScript2, "Right click to attach script. Left click to load.")
        Me.btnScript2.UseVisualStyleBackColor = False
        '
        'btnScript3
        '
        Me.btnScript3.BackColor = System.Drawing.Color.Red
        Me.btnScript3.ContextMenuStrip = Me.ContextMenuStripScript
        Me.btnScript3.Location = New System.Drawing.Point(85, 60)
        Me.btnScript3.Name = "btnScript3"
        Me.btnScript3.Size = New System.Drawing.Size(65, 35)
        Me.btnScript3.TabIndex = 187
        Me.btnScript3.Text = "Cmd3"
        Me.ToolTips.SetToolTip(Me.btnScript3, "Right click to attach script. Left click to load.")
        Me.btnScript3.UseVisualStyleBackColor = False
        '
        'gBoxScriptBtns
        '
        Me.gBoxScriptBtns.Controls.Add(Me.btnScript3)
        Me.gBoxScriptBtns.Controls.Add(Me.btnScript0)
        Me.gBoxScriptBtns.Controls.Add(Me.btnScript2)
        Me.gBoxScriptBtns.Controls.Add(Me.btnScript1)
        Me.gBoxScriptBtns.Location = New System.Drawing.Point(789, 4)
        Me.gBoxScriptBtns.Name = "gBoxScriptBtns"
        Me.gBoxScriptBtns.Size = New System.Drawing.Size(154, 95)
        Me.gBoxScriptBtns.TabIndex = 187
        Me.gBoxScriptBtns.TabStop = False
        Me.gBoxScriptBtns.Text = "Attach Scripts to a button."
        Me.ToolTips.SetToolTip(Me.gBoxScriptBtns, "Click to load the script after assigning a file. ")
        '
        'ToolStripforScript
        '
        Me.ToolStripforScript.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ToolStripforScript.Dock = System.Windows.Forms.DockStyle.None
    End Sub
End Class
