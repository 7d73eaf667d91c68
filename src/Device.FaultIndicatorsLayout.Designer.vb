Partial Class Device
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponentPart7()
        '
        'indcellFault_OV_3
        '
        indcellFault_OV_3.Margin = New System.Windows.Forms.Padding(1)
        indcellFault_OV_3.Name = "indcellFault_OV_3"
        indcellFault_OV_3.Size = New System.Drawing.Size(19, 19)
        indcellFault_OV_3.TabIndex = 91
        indcellFault_OV_3.Text = "B"
        indcellFault_OV_3.UseVisualStyleBackColor = False
        '
        'Label67
        '
        Label67.AutoSize = True
        Label67.Location = New System.Drawing.Point(60, 32)
        Label67.Name = "Label67"
        Label67.Size = New System.Drawing.Size(13, 13)
        Label67.TabIndex = 40
        Label67.Text = "4"
        '
        'indcellFault_OV_2
        '
        indcellFault_OV_2.BackColor = System.Drawing.Color.Black
        indcellFault_OV_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        indcellFault_OV_2.Location = New System.Drawing.Point(20, 14)
        indcellFault_OV_2.Margin = New System.Windows.Forms.Padding(1)
        indcellFault_OV_2.Name = "indcellFault_OV_2"
        indcellFault_OV_2.Size = New System.Drawing.Size(19, 19)
        indcellFault_OV_2.TabIndex = 90
        indcellFault_OV_2.Text = "B"
        indcellFault_OV_2.UseVisualStyleBackColor = False
        '
        'Label68
        '
        Label68.AutoSize = True
        Label68.Location = New System.Drawing.Point(42, 32)
        Label68.Name = "Label68"
        Label68.Size = New System.Drawing.Size(13, 13)
        Label68.TabIndex = 39
        Label68.Text = "3"
        '
        'indcellFault_OV_1
        '
        indcellFault_OV_1.BackColor = System.Drawing.Color.Black
        indcellFault_OV_1.FlatAppearance.BorderSize = 0
        indcellFault_OV_1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        indcellFault_OV_1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        indcellFault_OV_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        indcellFault_OV_1.Location = New System.Drawing.Point(2, 14)
        indcellFault_OV_1.Margin = New System.Windows.Forms.Padding(1)
        indcellFault_OV_1.Name = "indcellFault_OV_1"
        indcellFault_OV_1.Size = New System.Drawing.Size(19, 19)
        indcellFault_OV_1.TabIndex = 89
        indcellFault_OV_1.Text = "B"
        indcellFault_OV_1.UseVisualStyleBackColor = False
        '
        'Label74
        '
        Label74.AutoSize = True
        Label74.Location = New System.Drawing.Point(24, 32)
        Label74.Name = "Label74"
        Label74.Size = New System.Drawing.Size(13, 13)
        Label74.TabIndex = 38
        Label74.Text = "2"
        '
        'Label64
        '
        Label64.AutoSize = True
        Label64.Location = New System.Drawing.Point(295, 18)
        Label64.Name = "Label64"
        Label64.Size = New System.Drawing.Size(22, 13)
        Label64.TabIndex = 85
        Label64.Text = "OV"
        '
        'Label75
        '
        Label75.AutoSize = True
        Label75.Location = New System.Drawing.Point(6, 32)
        Label75.Name = "Label75"
        Label75.Size = New System.Drawing.Size(13, 13)
        Label75.TabIndex = 37
        Label75.Text = "1"
        '
        'gbxGPIFaults
        '
        gbxGPIFaults.Controls.Add(Me.Label104)
        gbxGPIFaults.Controls.Add(Me.Label105)
        gbxGPIFaults.Controls.Add(Me.Label106)
        gbxGPIFaults.Controls.Add(Me.Label107)
        gbxGPIFaults.Controls.Add(Me.Label108)
        gbxGPIFaults.Controls.Add(Me.Label109)
        gbxGPIFaults.Controls.Add(Me.indGPI_Fault0)
        gbxGPIFaults.Controls.Add(Me.indGPI_Fault5)
        gbxGPIFaults.Controls.Add(Me.indGPI_Fault4)
        gbxGPIFaults.Controls.Add(Me.indGPI_Fault3)
        gbxGPIFaults.Controls.Add(Me.indGPI_Fault2)
        gbxGPIFaults.Controls.Add(Me.indGPI_Fault1)
        gbxGPIFaults.Location = New System.Drawing.Point(576, 148)
        gbxGPIFaults.Name = "gbxGPIFaults"
        gbxGPIFaults.Size = New System.Drawing.Size(177, 49)
        gbxGPIFaults.TabIndex = 34
        gbxGPIFaults.TabStop = False
        gbxGPIFaults.Text = "GPI Faults"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(6, 32)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(13, 13)
        Me.Label104.TabIndex = 182
        Me.Label104.Text = "0"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(24, 32)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(13, 13)
        Me.Label105.TabIndex = 183
        Me.Label105.Text = "1"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(42, 32)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(13, 13)
        Me.Label106.TabIndex = 184
        Me.Label106.Text = "2"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(60, 32)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(13, 13)
        Me.Label107.TabIndex = 185
        Me.Label107.Text = "3"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(78, 32)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(13, 13)
        Me.Label108.TabIndex = 186
        Me.Label108.Text = "4"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(96, 32)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(13, 13)
        Me.Label109.TabIndex = 187
        Me.Label109.Text = "5"
        '
        'indGPI_Fault0
        '
        Me.indGPI_Fault0.BackColor = System.Drawing.Color.Black
        Me.indGPI_Fault0.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indGPI_Fault0.Location = New System.Drawing.Point(2, 14)
        Me.indGPI_Fault0.Margin = New System.Windows.Forms.Padding(1)
        Me.indGPI_Fault0.Name = "indGPI_Fault0"
        Me.indGPI_Fault0.Size = New System.Drawing.Size(19, 19)
        Me.indGPI_Fault0.TabIndex = 176
        Me.indGPI_Fault0.UseVisualStyleBackColor = False
        '
        'indGPI_Fault5
        '
        Me.indGPI_Fault5.BackColor = System.Drawing.Color.Black
        Me.indGPI_Fault5.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indGPI_Fault5.Location = New System.Drawing.Point(92, 14)
        Me.indGPI_Fault5.Margin = New System.Windows.Forms.Padding(1)
        Me.indGPI_Fault5.Name = "indGPI_Fault5"
        Me.indGPI_Fault5.Size = New System.Drawing.Size(19, 19)
        Me.indGPI_Fault5.TabIndex = 181
        Me.indGPI_Fault5.UseVisualStyleBackColor = False
        '
        'indGPI_Fault4
        '
        Me.indGPI_Fault4.BackColor = System.Drawing.Color.Black
        Me.indGPI_Fault4.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indGPI_Fault4.Location = New System.Drawing.Point(74, 14)
        Me.indGPI_Fault4.Margin = New System.Windows.Forms.Padding(1)
        Me.indGPI_Fault4.Name = "indGPI_Fault4"
        Me.indGPI_Fault4.Size = New System.Drawing.Size(19, 19)
        Me.indGPI_Fault4.TabIndex = 180
        Me.indGPI_Fault4.UseVisualStyleBackColor = False
        '
        'indGPI_Fault3
        '
        Me.indGPI_Fault3.BackColor = System.Drawing.Color.Black
        Me.indGPI_Fault3.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indGPI_Fault3.Location = New System.Drawing.Point(56, 14)
        Me.indGPI_Fault3.Margin = New System.Windows.Forms.Padding(1)
        Me.indGPI_Fault3.Name = "indGPI_Fault3"
        Me.indGPI_Fault3.Size = New System.Drawing.Size(19, 19)
        Me.indGPI_Fault3.TabIndex = 179
        Me.indGPI_Fault3.UseVisualStyleBackColor = False
        '
        'indGPI_Fault2
        '
        Me.indGPI_Fault2.BackColor = System.Drawing.Color.Black
        Me.indGPI_Fault2.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indGPI_Fault2.Location = New System.Drawing.Point(38, 14)
        Me.indGPI_Fault2.Margin = New System.Windows.Forms.Padding(1)
        Me.indGPI_Fault2.Name = "indGPI_Fault2"
        Me.indGPI_Fault2.Size = New System.Drawing.Size(19, 19)
        Me.indGPI_Fault2.TabIndex = 178
        Me.indGPI_Fault2.UseVisualStyleBackColor = False
        '
        'indGPI_Fault1
        '
        Me.indGPI_Fault1.BackColor = System.Drawing.Color.Black
        Me.indGPI_Fault1.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indGPI_Fault1.Location = New System.Drawing.Point(20, 14)
        Me.indGPI_Fault1.Margin = New System.Windows.Forms.Padding(1)
        Me.indGPI_Fault1.Name = "indGPI_Fault1"
        Me.indGPI_Fault1.Size = New System.Drawing.Size(19, 19)
        Me.indGPI_Fault1.TabIndex = 177
        Me.indGPI_Fault1.UseVisualStyleBackColor = False
        '
        'indsysfault_Comm_Stop
        '
        Me.indsysfault_Comm_Stop.BackColor = System.Drawing.Color.Black
        Me.indsysfault_Comm_Stop.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indsysfault_Comm_Stop.Location = New System.Drawing.Point(321, 153)
        Me.indsysfault_Comm_Stop.Margin = New System.Windows.Forms.Padding(1)
        Me.indsysfault_Comm_Stop.Name = "indsysfault_Comm_Stop"
        Me.indsysfault_Comm_Stop.Size = New System.Drawing.Size(19, 19)
        Me.indsysfault_Comm_Stop.TabIndex = 125
        Me.indsysfault_Comm_Stop.Text = "B"
        Me.indsysfault_Comm_Stop.UseVisualStyleBackColor = False
        Me.indsysfault_Comm_Stop.Visible = False
        '
        'indsysfault_Conv
        '
        Me.indsysfault_Conv.BackColor = System.Drawing.Color.Black
        Me.indsysfault_Conv.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indsysfault_Conv.Location = New System.Drawing.Point(252, 154)
        Me.indsysfault_Conv.Margin = New System.Windows.Forms.Padding(1)
        Me.indsysfault_Conv.Name = "indsysfault_Conv"
        Me.indsysfault_Conv.Size = New System.Drawing.Size(19, 19)
        Me.indsysfault_Conv.TabIndex = 129
        Me.indsysfault_Conv.Text = "B"
        Me.indsysfault_Conv.UseVisualStyleBackColor = False
        Me.indsysfault_Conv.Visible = False
        '
        'GroupBox23
        '
        Me.GroupBox23.Controls.Add(Me.indAUXFault_UV_8)
        Me.GroupBox23.Controls.Add(Me.indAUXFault_OV_1)
        Me.GroupBox23.Controls.Add(Me.indAUXFault_UV_7)
        Me.GroupBox23.Controls.Add(Me.Label130)
        Me.GroupBox23.Controls.Add(Me.indAUXFault_UV_6)
        Me.GroupBox23.Controls.Add(Me.Label131)
        Me.GroupBox23.Controls.Add(Me.indAUXFault_UV_5)
        Me.GroupBox23.Controls.Add(Me.Label132)
        Me.GroupBox23.Controls.Add(Me.indAUXFault_UV_4)
        Me.GroupBox23.Controls.Add(Me.Label133)
        Me.GroupBox23.Controls.Add(Me.indAUXFault_UV_3)
        Me.GroupBox23.Controls.Add(Me.Label134)
        Me.GroupBox23.Controls.Add(Me.indAUXFault_UV_2)
        Me.GroupBox23.Controls.Add(Me.Label135)
        Me.GroupBox23.Controls.Add(Me.indAUXFault_UV_1)
        Me.GroupBox23.Controls.Add(Me.Label136)
        Me.GroupBox23.Controls.Add(Me.indAUXFault_OV_8)
        Me.GroupBox23.Controls.Add(Me.Label138)
        Me.GroupBox23.Controls.Add(Me.indAUXFault_OV_7)
        Me.GroupBox23.Controls.Add(Me.indAUXFault_OV_6)
        Me.GroupBox23.Controls.Add(Me.indAUXFault_OV_5)
        Me.GroupBox23.Controls.Add(Me.indAUXFault_OV_4)
        Me.GroupBox23.Controls.Add(Me.indAUXFault_OV_3)
        Me.GroupBox23.Controls.Add(Me.indAUXFault_OV_2)
        Me.GroupBox23.Controls.Add(Me.Label117)
        Me.GroupBox23.Controls.Add(Label168)
        Me.GroupBox23.Location = New System.Drawing.Point(576, 75)
        Me.GroupBox23.Name = "GroupBox23"
        Me.GroupBox23.Size = New System.Drawing.Size(177, 72)
        Me.GroupBox23.TabIndex = 33
        Me.GroupBox23.TabStop = False
        Me.GroupBox23.Text = "AUX Faults"
        '
        'indAUXFault_UV_8
        '
        Me.indAUXFault_UV_8.BackColor = System.Drawing.Color.Black
        Me.indAUXFault_UV_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indAUXFault_UV_8.Location = New System.Drawing.Point(128, 44)
        Me.indAUXFault_UV_8.Margin = New System.Windows.Forms.Padding(1)
        Me.indAUXFault_UV_8.Name = "indAUXFault_UV_8"
        Me.indAUXFault_UV_8.Size = New System.Drawing.Size(19, 19)
        Me.indAUXFault_UV_8.TabIndex = 185
        Me.indAUXFault_UV_8.Text = "B"
        Me.indAUXFault_UV_8.UseVisualStyleBackColor = False
        '
        'indAUXFault_OV_1
        '
        Me.indAUXFault_OV_1.BackColor = System.Drawing.Color.Black
        Me.indAUXFault_OV_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indAUXFault_OV_1.Location = New System.Drawing.Point(2, 14)
        Me.indAUXFault_OV_1.Margin = New System.Windows.Forms.Padding(1)
        Me.indAUXFault_OV_1.Name = "indAUXFault_OV_1"
        Me.indAUXFault_OV_1.Size = New System.Drawing.Size(19, 19)
        Me.indAUXFault_OV_1.TabIndex = 170
        Me.indAUXFault_OV_1.Text = "B"
        Me.indAUXFault_OV_1.UseVisualStyleBackColor = False
        '
        'indAUXFault_UV_7
        '
        Me.indAUXFault_UV_7.BackColor = System.Drawing.Color.Black
        Me.indAUXFault_UV_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indAUXFault_UV_7.Location = New System.Drawing.Point(110, 44)
        Me.indAUXFault_UV_7.Margin = New System.Windows.Forms.Padding(1)
        Me.indAUXFault_UV_7.Name = "indAUXFault_UV_7"
        Me.indAUXFault_UV_7.Size = New System.Drawing.Size(19, 19)
        Me.indAUXFault_UV_7.TabIndex = 184
        Me.indAUXFault_UV_7.Text = "B"
        Me.indAUXFault_UV_7.UseVisualStyleBackColor = False
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(6, 32)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(13, 13)
        Me.Label130.TabIndex = 154
        Me.Label130.Text = "0"
        '
        'indAUXFault_UV_6
        '
        Me.indAUXFault_UV_6.BackColor = System.Drawing.Color.Black
        Me.indAUXFault_UV_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indAUXFault_UV_6.Location = New System.Drawing.Point(92, 44)
        Me.indAUXFault_UV_6.Margin = New System.Windows.Forms.Padding(1)
        Me.indAUXFault_UV_6.Name = "indAUXFault_UV_6"
        Me.indAUXFault_UV_6.Size = New System.Drawing.Size(19, 19)
        Me.indAUXFault_UV_6.TabIndex = 183
        Me.indAUXFault_UV_6.Text = "B"
        Me.indAUXFault_UV_6.UseVisualStyleBackColor = False
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(24, 32)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(13, 13)
        Me.Label131.TabIndex = 155
        Me.Label131.Text = "1"
        '
        'indAUXFault_UV_5
        '
        Me.indAUXFault_UV_5.BackColor = System.Drawing.Color.Black
        Me.indAUXFault_UV_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indAUXFault_UV_5.Location = New System.Drawing.Point(74, 44)
        Me.indAUXFault_UV_5.Margin = New System.Windows.Forms.Padding(1)
        Me.indAUXFault_UV_5.Name = "indAUXFault_UV_5"
        Me.indAUXFault_UV_5.Size = New System.Drawing.Size(19, 19)
        Me.indAUXFault_UV_5.TabIndex = 182
        Me.indAUXFault_UV_5.Text = "B"
        Me.indAUXFault_UV_5.UseVisualStyleBackColor = False
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(42, 32)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(13, 13)
        Me.Label132.TabIndex = 156
        Me.Label132.Text = "2"
        '
        'indAUXFault_UV_4
        '
        Me.indAUXFault_UV_4.BackColor = System.Drawing.Color.Black
        Me.indAUXFault_UV_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indAUXFault_UV_4.Location = New System.Drawing.Point(56, 44)
        Me.indAUXFault_UV_4.Margin = New System.Windows.Forms.Padding(1)
        Me.indAUXFault_UV_4.Name = "indAUXFault_UV_4"
        Me.indAUXFault_UV_4.Size = New System.Drawing.Size(19, 19)
        Me.indAUXFault_UV_4.TabIndex = 181
        Me.indAUXFault_UV_4.Text = "B"
        Me.indAUXFault_UV_4.UseVisualStyleBackColor = False
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(60, 32)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(13, 13)
        Me.Label133.TabIndex = 157
        Me.Label133.Text = "3"
        '
        'indAUXFault_UV_3
        '
        Me.indAUXFault_UV_3.BackColor = System.Drawing.Color.Black
        Me.indAUXFault_UV_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indAUXFault_UV_3.Location = New System.Drawing.Point(38, 44)
        Me.indAUXFault_UV_3.Margin = New System.Windows.Forms.Padding(1)
        Me.indAUXFault_UV_3.Name = "indAUXFault_UV_3"
        Me.indAUXFault_UV_3.Size = New System.Drawing.Size(19, 19)
        Me.indAUXFault_UV_3.TabIndex = 180
        Me.indAUXFault_UV_3.Text = "B"
        Me.indAUXFault_UV_3.UseVisualStyleBackColor = False
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(78, 32)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(13, 13)
        Me.Label134.TabIndex = 158
        Me.Label134.Text = "4"
        '
        'indAUXFault_UV_2
        '
        Me.indAUXFault_UV_2.BackColor = System.Drawing.Color.Black
        Me.indAUXFault_UV_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indAUXFault_UV_2.Location = New System.Drawing.Point(20, 44)
        Me.indAUXFault_UV_2.Margin = New System.Windows.Forms.Padding(1)
        Me.indAUXFault_UV_2.Name = "indAUXFault_UV_2"
        Me.indAUXFault_UV_2.Size = New System.Drawing.Size(19, 19)
        Me.indAUXFault_UV_2.TabIndex = 179
        Me.indAUXFault_UV_2.Text = "B"
        Me.indAUXFault_UV_2.UseVisualStyleBackColor = False
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(96, 32)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(13, 13)
        Me.Label135.TabIndex = 159
        Me.Label135.Text = "5"
        '
        'indAUXFault_UV_1
        '
        Me.indAUXFault_UV_1.BackColor = System.Drawing.Color.Black
        Me.indAUXFault_UV_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indAUXFault_UV_1.Location = New System.Drawing.Point(2, 44)
        Me.indAUXFault_UV_1.Margin = New System.Windows.Forms.Padding(1)
        Me.indAUXFault_UV_1.Name = "indAUXFault_UV_1"
        Me.indAUXFault_UV_1.Size = New System.Drawing.Size(19, 19)
        Me.indAUXFault_UV_1.TabIndex = 178
        Me.indAUXFault_UV_1.Text = "B"
        Me.indAUXFault_UV_1.UseVisualStyleBackColor = False
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(114, 32)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(13, 13)
        Me.Label136.TabIndex = 160
        Me.Label136.Text = "6"
        '
        'indAUXFault_OV_8
        '
        Me.indAUXFault_OV_8.BackColor = System.Drawing.Color.Black
        Me.indAUXFault_OV_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indAUXFault_OV_8.Location = New System.Drawing.Point(128, 14)
        Me.indAUXFault_OV_8.Margin = New System.Windows.Forms.Padding(1)
        Me.indAUXFault_OV_8.Name = "indAUXFault_OV_8"
        Me.indAUXFault_OV_8.Size = New System.Drawing.Size(19, 19)
        Me.indAUXFault_OV_8.TabIndex = 177
        Me.indAUXFault_OV_8.Text = "B"
        Me.indAUXFault_OV_8.UseVisualStyleBackColor = False
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(132, 32)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(13, 13)
        Me.Label138.TabIndex = 161
        Me.Label138.Text = "7"
        '
        'indAUXFault_OV_7
        '
        Me.indAUXFault_OV_7.BackColor = System.Drawing.Color.Black
        Me.indAUXFault_OV_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indAUXFault_OV_7.Location = New System.Drawing.Point(110, 14)
        Me.indAUXFault_OV_7.Margin = New System.Windows.Forms.Padding(1)
        Me.indAUXFault_OV_7.Name = "indAUXFault_OV_7"
        Me.indAUXFault_OV_7.Size = New System.Drawing.Size(19, 19)
        Me.indAUXFault_OV_7.TabIndex = 176
        Me.indAUXFault_OV_7.Text = "B"
        Me.indAUXFault_OV_7.UseVisualStyleBackColor = False
        '
        'indAUXFault_OV_6
        '
        Me.indAUXFault_OV_6.BackColor = System.Drawing.Color.Black
        Me.indAUXFault_OV_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indAUXFault_OV_6.Location = New System.Drawing.Point(92, 14)
        Me.indAUXFault_OV_6.Margin = New System.Windows.Forms.Padding(1)
        Me.indAUXFault_OV_6.Name = "indAUXFault_OV_6"
        Me.indAUXFault_OV_6.Size = New System.Drawing.Size(19, 19)
        Me.indAUXFault_OV_6.TabIndex = 175
        Me.indAUXFault_OV_6.Text = "B"
        Me.indAUXFault_OV_6.UseVisualStyleBackColor = False
        '
        'indAUXFault_OV_5
        '
        Me.indAUXFault_OV_5.BackColor = System.Drawing.Color.Black
        Me.indAUXFault_OV_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indAUXFault_OV_5.Location = New System.Drawing.Point(74, 14)
        Me.indAUXFault_OV_5.Margin = New System.Windows.Forms.Padding(1)
        Me.indAUXFault_OV_5.Name = "indAUXFault_OV_5"
        Me.indAUXFault_OV_5.Size = New System.Drawing.Size(19, 19)
        Me.indAUXFault_OV_5.TabIndex = 174
        Me.indAUXFault_OV_5.Text = "B"
        Me.indAUXFault_OV_5.UseVisualStyleBackColor = False
        '
        'indAUXFault_OV_4
        '
        Me.indAUXFault_OV_4.BackColor = System.Drawing.Color.Black
        Me.indAUXFault_OV_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indAUXFault_OV_4.Location = New System.Drawing.Point(56, 14)
        Me.indAUXFault_OV_4.Margin = New System.Windows.Forms.Padding(1)
        Me.indAUXFault_OV_4.Name = "indAUXFault_OV_4"
        Me.indAUXFault_OV_4.Size = New System.Drawing.Size(19, 19)
        Me.indAUXFault_OV_4.TabIndex = 173
        Me.indAUXFault_OV_4.Text = "B"
        Me.indAUXFault_OV_4.UseVisualStyleBackColor = False
        '
        'indAUXFault_OV_3
        '
        Me.indAUXFault_OV_3.BackColor = System.Drawing.Color.Black
        Me.indAUXFault_OV_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indAUXFault_OV_3.Location = New System.Drawing.Point(38, 14)
        Me.indAUXFault_OV_3.Margin = New System.Windows.Forms.Padding(1)
        Me.indAUXFault_OV_3.Name = "indAUXFault_OV_3"
        Me.indAUXFault_OV_3.Size = New System.Drawing.Size(19, 19)
        Me.indAUXFault_OV_3.TabIndex = 172
        Me.indAUXFault_OV_3.Text = "B"
        Me.indAUXFault_OV_3.UseVisualStyleBackColor = False
        '
        'indAUXFault_OV_2
        '
        Me.indAUXFault_OV_2.BackColor = System.Drawing.Color.Black
        Me.indAUXFault_OV_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indAUXFault_OV_2.Location = New System.Drawing.Point(20, 14)
        Me.indAUXFault_OV_2.Margin = New System.Windows.Forms.Padding(1)
        Me.indAUXFault_OV_2.Name = "indAUXFault_OV_2"
        Me.indAUXFault_OV_2.Size = New System.Drawing.Size(19, 19)
        Me.indAUXFault_OV_2.TabIndex = 171
        Me.indAUXFault_OV_2.Text = "B"
        Me.indAUXFault_OV_2.UseVisualStyleBackColor = False
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(151, 48)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(22, 13)
        Me.Label117.TabIndex = 86
        Me.Label117.Text = "UV"
        '
        'Label168
        '
        Label168.AutoSize = True
        Label168.Location = New System.Drawing.Point(151, 18)
        Label168.Name = "Label168"
        Label168.Size = New System.Drawing.Size(22, 13)
        Label168.TabIndex = 85
        Label168.Text = "OV"
        '
        'Label76
        '
        Label76.AutoSize = True
        Label76.Location = New System.Drawing.Point(339, 175)
        Label76.Name = "Label76"
        Label76.Size = New System.Drawing.Size(48, 13)
        Label76.TabIndex = 48
        Label76.Text = "Brk Wire"
        Label76.Visible = False
        '
        'gbxComparatorFaults
        '
        gbxComparatorFaults.Controls.Add(Me.indcompFault__OV_16)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__UV_16)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__UV_15)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__OV_15)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__UV_14)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__UV_13)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__OV_14)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__UV_12)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__UV_11)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__OV_13)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__UV_10)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__UV_9)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__OV_12)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__UV_8)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__UV_7)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__OV_11)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__UV_6)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__UV_5)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__OV_10)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__UV_4)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__OV_9)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__UV_3)
        gbxComparatorFaults.Controls.Add(Label29)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__UV_2)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__OV_8)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__UV_1)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__OV_1)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__OV_7)
        gbxComparatorFaults.Controls.Add(Label59)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__OV_2)
        gbxComparatorFaults.Controls.Add(Label69)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__OV_6)
        gbxComparatorFaults.Controls.Add(Label70)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__OV_3)
        gbxComparatorFaults.Controls.Add(Label77)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__OV_5)
        gbxComparatorFaults.Controls.Add(Label79)
        gbxComparatorFaults.Controls.Add(Me.indcompFault__OV_4)
        gbxComparatorFaults.Controls.Add(Label81)
        gbxComparatorFaults.Controls.Add(Label83)
        gbxComparatorFaults.Controls.Add(Label85)
        gbxComparatorFaults.Controls.Add(Label87)
        gbxComparatorFaults.Controls.Add(Label88)
        gbxComparatorFaults.Controls.Add(Label90)
        gbxComparatorFaults.Controls.Add(Label91)
        gbxComparatorFaults.Controls.Add(Label92)
        gbxComparatorFaults.Controls.Add(Label93)
        gbxComparatorFaults.Controls.Add(Label94)
        gbxComparatorFaults.Controls.Add(Label115)
        gbxComparatorFaults.Controls.Add(Label116)
        gbxComparatorFaults.Location = New System.Drawing.Point(250, 75)
        gbxComparatorFaults.Name = "gbxComparatorFaults"
        gbxComparatorFaults.Size = New System.Drawing.Size(321, 72)
        gbxComparatorFaults.TabIndex = 32
        gbxComparatorFaults.TabStop = False
        gbxComparatorFaults.Text = "Comparator Faults"
        '
        'indcompFault__OV_16
        '
        Me.indcompFault__OV_16.BackColor = System.Drawing.Color.Black
        Me.indcompFault__OV_16.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__OV_16.Location = New System.Drawing.Point(272, 14)
        Me.indcompFault__OV_16.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__OV_16.Name = "indcompFault__OV_16"
        Me.indcompFault__OV_16.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__OV_16.TabIndex = 138
        Me.indcompFault__OV_16.Text = "B"
        Me.indcompFault__OV_16.UseVisualStyleBackColor = False
        '
        'indcompFault__UV_16
        '
        Me.indcompFault__UV_16.BackColor = System.Drawing.Color.Black
        Me.indcompFault__UV_16.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__UV_16.Location = New System.Drawing.Point(272, 44)
        Me.indcompFault__UV_16.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__UV_16.Name = "indcompFault__UV_16"
        Me.indcompFault__UV_16.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__UV_16.TabIndex = 121
        Me.indcompFault__UV_16.Text = "B"
        Me.indcompFault__UV_16.UseVisualStyleBackColor = False
        '
        'indcompFault__UV_15
        '
        Me.indcompFault__UV_15.BackColor = System.Drawing.Color.Black
        Me.indcompFault__UV_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__UV_15.Location = New System.Drawing.Point(254, 44)
        Me.indcompFault__UV_15.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__UV_15.Name = "indcompFault__UV_15"
        Me.indcompFault__UV_15.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__UV_15.TabIndex = 120
        Me.indcompFault__UV_15.Text = "B"
        Me.indcompFault__UV_15.UseVisualStyleBackColor = False
        '
        'indcompFault__OV_15
        '
        Me.indcompFault__OV_15.BackColor = System.Drawing.Color.Black
        Me.indcompFault__OV_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__OV_15.Location = New System.Drawing.Point(254, 14)
        Me.indcompFault__OV_15.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__OV_15.Name = "indcompFault__OV_15"
        Me.indcompFault__OV_15.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__OV_15.TabIndex = 137
        Me.indcompFault__OV_15.Text = "B"
        Me.indcompFault__OV_15.UseVisualStyleBackColor = False
        '
        'indcompFault__UV_14
        '
        Me.indcompFault__UV_14.BackColor = System.Drawing.Color.Black
        Me.indcompFault__UV_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__UV_14.Location = New System.Drawing.Point(236, 44)
        Me.indcompFault__UV_14.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__UV_14.Name = "indcompFault__UV_14"
        Me.indcompFault__UV_14.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__UV_14.TabIndex = 119
        Me.indcompFault__UV_14.Text = "B"
        Me.indcompFault__UV_14.UseVisualStyleBackColor = False
        '
        'indcompFault__UV_13
        '
        Me.indcompFault__UV_13.BackColor = System.Drawing.Color.Black
        Me.indcompFault__UV_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__UV_13.Location = New System.Drawing.Point(218, 44)
        Me.indcompFault__UV_13.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__UV_13.Name = "indcompFault__UV_13"
        Me.indcompFault__UV_13.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__UV_13.TabIndex = 118
        Me.indcompFault__UV_13.Text = "B"
        Me.indcompFault__UV_13.UseVisualStyleBackColor = False
        '
        'indcompFault__OV_14
        '
        Me.indcompFault__OV_14.BackColor = System.Drawing.Color.Black
        Me.indcompFault__OV_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__OV_14.Location = New System.Drawing.Point(236, 14)
        Me.indcompFault__OV_14.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__OV_14.Name = "indcompFault__OV_14"
        Me.indcompFault__OV_14.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__OV_14.TabIndex = 136
        Me.indcompFault__OV_14.Text = "B"
        Me.indcompFault__OV_14.UseVisualStyleBackColor = False
        '
        'indcompFault__UV_12
        '
        Me.indcompFault__UV_12.BackColor = System.Drawing.Color.Black
        Me.indcompFault__UV_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__UV_12.Location = New System.Drawing.Point(200, 44)
        Me.indcompFault__UV_12.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__UV_12.Name = "indcompFault__UV_12"
        Me.indcompFault__UV_12.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__UV_12.TabIndex = 117
        Me.indcompFault__UV_12.Text = "B"
        Me.indcompFault__UV_12.UseVisualStyleBackColor = False
        '
        'indcompFault__UV_11
        '
        Me.indcompFault__UV_11.BackColor = System.Drawing.Color.Black
        Me.indcompFault__UV_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__UV_11.Location = New System.Drawing.Point(182, 44)
        Me.indcompFault__UV_11.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__UV_11.Name = "indcompFault__UV_11"
        Me.indcompFault__UV_11.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__UV_11.TabIndex = 116
        Me.indcompFault__UV_11.Text = "B"
        Me.indcompFault__UV_11.UseVisualStyleBackColor = False
        '
        'indcompFault__OV_13
        '
        Me.indcompFault__OV_13.BackColor = System.Drawing.Color.Black
        Me.indcompFault__OV_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__OV_13.Location = New System.Drawing.Point(218, 14)
        Me.indcompFault__OV_13.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__OV_13.Name = "indcompFault__OV_13"
        Me.indcompFault__OV_13.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__OV_13.TabIndex = 135
        Me.indcompFault__OV_13.Text = "B"
        Me.indcompFault__OV_13.UseVisualStyleBackColor = False
        '
        'indcompFault__UV_10
        '
        Me.indcompFault__UV_10.BackColor = System.Drawing.Color.Black
        Me.indcompFault__UV_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__UV_10.Location = New System.Drawing.Point(164, 44)
        Me.indcompFault__UV_10.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__UV_10.Name = "indcompFault__UV_10"
        Me.indcompFault__UV_10.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__UV_10.TabIndex = 115
        Me.indcompFault__UV_10.Text = "B"
        Me.indcompFault__UV_10.UseVisualStyleBackColor = False
        '
        'indcompFault__UV_9
        '
        Me.indcompFault__UV_9.BackColor = System.Drawing.Color.Black
        Me.indcompFault__UV_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__UV_9.Location = New System.Drawing.Point(146, 44)
        Me.indcompFault__UV_9.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__UV_9.Name = "indcompFault__UV_9"
        Me.indcompFault__UV_9.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__UV_9.TabIndex = 114
        Me.indcompFault__UV_9.Text = "B"
        Me.indcompFault__UV_9.UseVisualStyleBackColor = False
        '
        'indcompFault__OV_12
        '
        Me.indcompFault__OV_12.BackColor = System.Drawing.Color.Black
        Me.indcompFault__OV_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__OV_12.Location = New System.Drawing.Point(200, 14)
        Me.indcompFault__OV_12.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__OV_12.Name = "indcompFault__OV_12"
        Me.indcompFault__OV_12.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__OV_12.TabIndex = 134
        Me.indcompFault__OV_12.Text = "B"
        Me.indcompFault__OV_12.UseVisualStyleBackColor = False
        '
        'indcompFault__UV_8
        '
        Me.indcompFault__UV_8.BackColor = System.Drawing.Color.Black
        Me.indcompFault__UV_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__UV_8.Location = New System.Drawing.Point(128, 44)
        Me.indcompFault__UV_8.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__UV_8.Name = "indcompFault__UV_8"
        Me.indcompFault__UV_8.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__UV_8.TabIndex = 113
        Me.indcompFault__UV_8.Text = "B"
        Me.indcompFault__UV_8.UseVisualStyleBackColor = False
        '
        'indcompFault__UV_7
        '
        Me.indcompFault__UV_7.BackColor = System.Drawing.Color.Black
        Me.indcompFault__UV_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__UV_7.Location = New System.Drawing.Point(110, 44)
        Me.indcompFault__UV_7.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__UV_7.Name = "indcompFault__UV_7"
        Me.indcompFault__UV_7.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__UV_7.TabIndex = 112
        Me.indcompFault__UV_7.Text = "B"
        Me.indcompFault__UV_7.UseVisualStyleBackColor = False
        '
        'indcompFault__OV_11
        '
        Me.indcompFault__OV_11.BackColor = System.Drawing.Color.Black
        Me.indcompFault__OV_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__OV_11.Location = New System.Drawing.Point(182, 14)
        Me.indcompFault__OV_11.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__OV_11.Name = "indcompFault__OV_11"
        Me.indcompFault__OV_11.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__OV_11.TabIndex = 133
        Me.indcompFault__OV_11.Text = "B"
        Me.indcompFault__OV_11.UseVisualStyleBackColor = False
        '
        'indcompFault__UV_6
        '
        Me.indcompFault__UV_6.BackColor = System.Drawing.Color.Black
        Me.indcompFault__UV_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__UV_6.Location = New System.Drawing.Point(92, 44)
        Me.indcompFault__UV_6.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__UV_6.Name = "indcompFault__UV_6"
        Me.indcompFault__UV_6.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__UV_6.TabIndex = 111
        Me.indcompFault__UV_6.Text = "B"
        Me.indcompFault__UV_6.UseVisualStyleBackColor = False
        '
        'indcompFault__UV_5
        '
        Me.indcompFault__UV_5.BackColor = System.Drawing.Color.Black
        Me.indcompFault__UV_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__UV_5.Location = New System.Drawing.Point(74, 44)
        Me.indcompFault__UV_5.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__UV_5.Name = "indcompFault__UV_5"
        Me.indcompFault__UV_5.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__UV_5.TabIndex = 110
        Me.indcompFault__UV_5.Text = "B"
        Me.indcompFault__UV_5.UseVisualStyleBackColor = False
        '
        'indcompFault__OV_10
        '
        Me.indcompFault__OV_10.BackColor = System.Drawing.Color.Black
        Me.indcompFault__OV_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__OV_10.Location = New System.Drawing.Point(164, 14)
        Me.indcompFault__OV_10.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__OV_10.Name = "indcompFault__OV_10"
        Me.indcompFault__OV_10.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__OV_10.TabIndex = 132
        Me.indcompFault__OV_10.Text = "B"
        Me.indcompFault__OV_10.UseVisualStyleBackColor = False
        '
        'indcompFault__UV_4
        '
        Me.indcompFault__UV_4.BackColor = System.Drawing.Color.Black
        Me.indcompFault__UV_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__UV_4.Location = New System.Drawing.Point(56, 44)
        Me.indcompFault__UV_4.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__UV_4.Name = "indcompFault__UV_4"
        Me.indcompFault__UV_4.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__UV_4.TabIndex = 109
        Me.indcompFault__UV_4.Text = "B"
        Me.indcompFault__UV_4.UseVisualStyleBackColor = False
        '
        'indcompFault__OV_9
        '
        Me.indcompFault__OV_9.BackColor = System.Drawing.Color.Black
        Me.indcompFault__OV_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__OV_9.Location = New System.Drawing.Point(146, 14)
        Me.indcompFault__OV_9.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__OV_9.Name = "indcompFault__OV_9"
        Me.indcompFault__OV_9.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__OV_9.TabIndex = 131
        Me.indcompFault__OV_9.Text = "B"
        Me.indcompFault__OV_9.UseVisualStyleBackColor = False
        '
        'indcompFault__UV_3
        '
        Me.indcompFault__UV_3.BackColor = System.Drawing.Color.Black
        Me.indcompFault__UV_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__UV_3.Location = New System.Drawing.Point(38, 44)
        Me.indcompFault__UV_3.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__UV_3.Name = "indcompFault__UV_3"
        Me.indcompFault__UV_3.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__UV_3.TabIndex = 108
        Me.indcompFault__UV_3.Text = "B"
        Me.indcompFault__UV_3.UseVisualStyleBackColor = False
        '
        'Label29
        '
        Label29.AutoSize = True
        Label29.Location = New System.Drawing.Point(295, 18)
        Label29.Name = "Label29"
        Label29.Size = New System.Drawing.Size(22, 13)
        Label29.TabIndex = 122
        Label29.Text = "OV"
        '
        'indcompFault__UV_2
        '
        Me.indcompFault__UV_2.BackColor = System.Drawing.Color.Black
        Me.indcompFault__UV_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__UV_2.Location = New System.Drawing.Point(20, 44)
        Me.indcompFault__UV_2.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__UV_2.Name = "indcompFault__UV_2"
        Me.indcompFault__UV_2.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__UV_2.TabIndex = 107
        Me.indcompFault__UV_2.Text = "B"
        Me.indcompFault__UV_2.UseVisualStyleBackColor = False
        '
        'indcompFault__OV_8
        '
        Me.indcompFault__OV_8.BackColor = System.Drawing.Color.Black
        Me.indcompFault__OV_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__OV_8.Location = New System.Drawing.Point(128, 14)
        Me.indcompFault__OV_8.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__OV_8.Name = "indcompFault__OV_8"
        Me.indcompFault__OV_8.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__OV_8.TabIndex = 130
        Me.indcompFault__OV_8.Text = "B"
        Me.indcompFault__OV_8.UseVisualStyleBackColor = False
        '
        'indcompFault__UV_1
        '
        Me.indcompFault__UV_1.BackColor = System.Drawing.Color.Black
        Me.indcompFault__UV_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__UV_1.Location = New System.Drawing.Point(2, 44)
        Me.indcompFault__UV_1.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__UV_1.Name = "indcompFault__UV_1"
        Me.indcompFault__UV_1.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__UV_1.TabIndex = 106
        Me.indcompFault__UV_1.Text = "B"
        Me.indcompFault__UV_1.UseVisualStyleBackColor = False
        '
        'indcompFault__OV_1
        '
        Me.indcompFault__OV_1.BackColor = System.Drawing.Color.Black
        Me.indcompFault__OV_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__OV_1.Location = New System.Drawing.Point(2, 14)
        Me.indcompFault__OV_1.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__OV_1.Name = "indcompFault__OV_1"
        Me.indcompFault__OV_1.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__OV_1.TabIndex = 123
        Me.indcompFault__OV_1.Text = "B"
        Me.indcompFault__OV_1.UseVisualStyleBackColor = False
        '
        'indcompFault__OV_7
        '
        Me.indcompFault__OV_7.BackColor = System.Drawing.Color.Black
        Me.indcompFault__OV_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__OV_7.Location = New System.Drawing.Point(110, 14)
        Me.indcompFault__OV_7.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__OV_7.Name = "indcompFault__OV_7"
        Me.indcompFault__OV_7.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__OV_7.TabIndex = 129
        Me.indcompFault__OV_7.Text = "B"
        Me.indcompFault__OV_7.UseVisualStyleBackColor = False
        '
        'Label59
        '
        Label59.AutoSize = True
        Label59.Location = New System.Drawing.Point(295, 48)
        Label59.Name = "Label59"
        Label59.Size = New System.Drawing.Size(22, 13)
        Label59.TabIndex = 86
        Label59.Text = "UV"
        '
        'indcompFault__OV_2
        '
        Me.indcompFault__OV_2.BackColor = System.Drawing.Color.Black
        Me.indcompFault__OV_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__OV_2.Location = New System.Drawing.Point(20, 14)
        Me.indcompFault__OV_2.Margin = New System.Windows.Forms.Padding(1)
        Me.indcompFault__OV_2.Name = "indcompFault__OV_2"
        Me.indcompFault__OV_2.Size = New System.Drawing.Size(19, 19)
        Me.indcompFault__OV_2.TabIndex = 124
        Me.indcompFault__OV_2.Text = "B"
        Me.indcompFault__OV_2.UseVisualStyleBackColor = False
        '
        'Label69
        '
        Label69.AutoSize = True
        Label69.Location = New System.Drawing.Point(272, 32)
        Label69.Name = "Label69"
        Label69.Size = New System.Drawing.Size(19, 13)
        Label69.TabIndex = 52
        Label69.Text = "16"
        '
        'indcompFault__OV_6
        '
        Me.indcompFault__OV_6.BackColor = System.Drawing.Color.Black
        Me.indcompFault__OV_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcompFault__OV_6.Location = New System.Drawing.Point(92, 14)
    End Sub
End Class
