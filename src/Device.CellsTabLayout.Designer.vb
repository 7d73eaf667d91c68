Partial Class Device
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'IndCell15
        '
        Me.IndCell15.Size = New System.Drawing.Size(40, 75)
        Me.IndCell15.TabIndex = 113
        '
        'IndCell14
        '
        Me.IndCell14.Location = New System.Drawing.Point(615, 15)
        Me.IndCell14.Margin = New System.Windows.Forms.Padding(0)
        Me.IndCell14.Name = "IndCell14"
        Me.IndCell14.Range = New NationalInstruments.UI.Range(0, 5)
        Me.IndCell14.ScaleVisible = False
        Me.IndCell14.Size = New System.Drawing.Size(40, 75)
        Me.IndCell14.TabIndex = 112
        '
        'IndCell13
        '
        Me.IndCell13.Location = New System.Drawing.Point(570, 15)
        Me.IndCell13.Margin = New System.Windows.Forms.Padding(0)
        Me.IndCell13.Name = "IndCell13"
        Me.IndCell13.Range = New NationalInstruments.UI.Range(0, 5)
        Me.IndCell13.ScaleVisible = False
        Me.IndCell13.Size = New System.Drawing.Size(40, 75)
        Me.IndCell13.TabIndex = 111
        '
        'IndCell12
        '
        Me.IndCell12.Location = New System.Drawing.Point(525, 15)
        Me.IndCell12.Margin = New System.Windows.Forms.Padding(0)
        Me.IndCell12.Name = "IndCell12"
        Me.IndCell12.Range = New NationalInstruments.UI.Range(0, 5)
        Me.IndCell12.ScaleVisible = False
        Me.IndCell12.Size = New System.Drawing.Size(40, 75)
        Me.IndCell12.TabIndex = 110
        '
        'IndCell11
        '
        Me.IndCell11.Location = New System.Drawing.Point(480, 15)
        Me.IndCell11.Margin = New System.Windows.Forms.Padding(0)
        Me.IndCell11.Name = "IndCell11"
        Me.IndCell11.Range = New NationalInstruments.UI.Range(0, 5)
        Me.IndCell11.ScaleVisible = False
        Me.IndCell11.Size = New System.Drawing.Size(40, 75)
        Me.IndCell11.TabIndex = 109
        '
        'IndCell10
        '
        Me.IndCell10.Location = New System.Drawing.Point(435, 15)
        Me.IndCell10.Margin = New System.Windows.Forms.Padding(0)
        Me.IndCell10.Name = "IndCell10"
        Me.IndCell10.Range = New NationalInstruments.UI.Range(0, 5)
        Me.IndCell10.ScaleVisible = False
        Me.IndCell10.Size = New System.Drawing.Size(40, 75)
        Me.IndCell10.TabIndex = 108
        '
        'IndCell9
        '
        Me.IndCell9.Location = New System.Drawing.Point(385, 15)
        Me.IndCell9.Margin = New System.Windows.Forms.Padding(0)
        Me.IndCell9.Name = "IndCell9"
        Me.IndCell9.Range = New NationalInstruments.UI.Range(0, 5)
        Me.IndCell9.ScaleVisible = False
        Me.IndCell9.Size = New System.Drawing.Size(40, 75)
        Me.IndCell9.TabIndex = 107
        '
        'IndCell8
        '
        Me.IndCell8.Location = New System.Drawing.Point(340, 15)
        Me.IndCell8.Margin = New System.Windows.Forms.Padding(0)
        Me.IndCell8.Name = "IndCell8"
        Me.IndCell8.Range = New NationalInstruments.UI.Range(0, 5)
        Me.IndCell8.ScaleVisible = False
        Me.IndCell8.Size = New System.Drawing.Size(40, 75)
        Me.IndCell8.TabIndex = 106
        '
        'IndCell7
        '
        Me.IndCell7.Location = New System.Drawing.Point(295, 15)
        Me.IndCell7.Margin = New System.Windows.Forms.Padding(0)
        Me.IndCell7.Name = "IndCell7"
        Me.IndCell7.Range = New NationalInstruments.UI.Range(0, 5)
        Me.IndCell7.ScaleVisible = False
        Me.IndCell7.Size = New System.Drawing.Size(40, 75)
        Me.IndCell7.TabIndex = 105
        '
        'IndCell6
        '
        Me.IndCell6.Location = New System.Drawing.Point(245, 15)
        Me.IndCell6.Margin = New System.Windows.Forms.Padding(0)
        Me.IndCell6.Name = "IndCell6"
        Me.IndCell6.Range = New NationalInstruments.UI.Range(0, 5)
        Me.IndCell6.ScaleVisible = False
        Me.IndCell6.Size = New System.Drawing.Size(40, 75)
        Me.IndCell6.TabIndex = 104
        '
        'IndCell5
        '
        Me.IndCell5.Location = New System.Drawing.Point(195, 15)
        Me.IndCell5.Margin = New System.Windows.Forms.Padding(0)
        Me.IndCell5.Name = "IndCell5"
        Me.IndCell5.Range = New NationalInstruments.UI.Range(0, 5)
        Me.IndCell5.ScaleVisible = False
        Me.IndCell5.Size = New System.Drawing.Size(40, 75)
        Me.IndCell5.TabIndex = 103
        '
        'IndCell4
        '
        Me.IndCell4.Location = New System.Drawing.Point(145, 15)
        Me.IndCell4.Margin = New System.Windows.Forms.Padding(0)
        Me.IndCell4.Name = "IndCell4"
        Me.IndCell4.Range = New NationalInstruments.UI.Range(0, 5)
        Me.IndCell4.ScaleVisible = False
        Me.IndCell4.Size = New System.Drawing.Size(40, 75)
        Me.IndCell4.TabIndex = 102
        '
        'IndCell3
        '
        Me.IndCell3.Location = New System.Drawing.Point(95, 15)
        Me.IndCell3.Margin = New System.Windows.Forms.Padding(0)
        Me.IndCell3.Name = "IndCell3"
        Me.IndCell3.Range = New NationalInstruments.UI.Range(0, 5)
        Me.IndCell3.ScaleVisible = False
        Me.IndCell3.Size = New System.Drawing.Size(40, 75)
        Me.IndCell3.TabIndex = 101
        '
        'IndCell2
        '
        Me.IndCell2.Location = New System.Drawing.Point(50, 15)
        Me.IndCell2.Margin = New System.Windows.Forms.Padding(0)
        Me.IndCell2.Name = "IndCell2"
        Me.IndCell2.Range = New NationalInstruments.UI.Range(0, 5)
        Me.IndCell2.ScaleVisible = False
        Me.IndCell2.Size = New System.Drawing.Size(40, 75)
        Me.IndCell2.TabIndex = 100
        '
        'IndCell1
        '
        Me.IndCell1.Location = New System.Drawing.Point(5, 15)
        Me.IndCell1.Margin = New System.Windows.Forms.Padding(0)
        Me.IndCell1.Name = "IndCell1"
        Me.IndCell1.Range = New NationalInstruments.UI.Range(0, 5)
        Me.IndCell1.ScaleVisible = False
        Me.IndCell1.Size = New System.Drawing.Size(40, 75)
        Me.IndCell1.TabIndex = 99
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(440, 164)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(88, 13)
        Me.Label44.TabIndex = 86
        Me.Label44.Text = "Ah @ 100% SOC"
        Me.Label44.Visible = False
        '
        'txtAH
        '
        Me.txtAH.Location = New System.Drawing.Point(350, 161)
        Me.txtAH.Name = "txtAH"
        Me.txtAH.Size = New System.Drawing.Size(83, 20)
        Me.txtAH.TabIndex = 85
        Me.txtAH.Visible = False
        '
        'lblCell16_V
        '
        Me.lblCell16_V.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell16_V.AutoSize = True
        Me.lblCell16_V.Location = New System.Drawing.Point(700, 100)
        Me.lblCell16_V.Name = "lblCell16_V"
        Me.lblCell16_V.Size = New System.Drawing.Size(50, 13)
        Me.lblCell16_V.TabIndex = 98
        Me.lblCell16_V.Text = "0.0000 V"
        '
        'lblCell15_V
        '
        Me.lblCell15_V.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell15_V.AutoSize = True
        Me.lblCell15_V.Location = New System.Drawing.Point(655, 100)
        Me.lblCell15_V.Name = "lblCell15_V"
        Me.lblCell15_V.Size = New System.Drawing.Size(50, 13)
        Me.lblCell15_V.TabIndex = 97
        Me.lblCell15_V.Text = "0.0000 V"
        '
        'lblCell14_V
        '
        Me.lblCell14_V.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell14_V.AutoSize = True
        Me.lblCell14_V.Location = New System.Drawing.Point(611, 100)
        Me.lblCell14_V.Name = "lblCell14_V"
        Me.lblCell14_V.Size = New System.Drawing.Size(50, 13)
        Me.lblCell14_V.TabIndex = 70
        Me.lblCell14_V.Text = "0.0000 V"
        '
        'lblCell13_V
        '
        Me.lblCell13_V.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell13_V.AutoSize = True
        Me.lblCell13_V.Location = New System.Drawing.Point(567, 100)
        Me.lblCell13_V.Name = "lblCell13_V"
        Me.lblCell13_V.Size = New System.Drawing.Size(50, 13)
        Me.lblCell13_V.TabIndex = 69
        Me.lblCell13_V.Text = "0.0000 V"
        '
        'lblCell12_V
        '
        Me.lblCell12_V.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell12_V.AutoSize = True
        Me.lblCell12_V.Location = New System.Drawing.Point(523, 100)
        Me.lblCell12_V.Name = "lblCell12_V"
        Me.lblCell12_V.Size = New System.Drawing.Size(50, 13)
        Me.lblCell12_V.TabIndex = 68
        Me.lblCell12_V.Text = "0.0000 V"
        '
        'lblCell11_V
        '
        Me.lblCell11_V.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell11_V.AutoSize = True
        Me.lblCell11_V.Location = New System.Drawing.Point(479, 100)
        Me.lblCell11_V.Name = "lblCell11_V"
        Me.lblCell11_V.Size = New System.Drawing.Size(50, 13)
        Me.lblCell11_V.TabIndex = 67
        Me.lblCell11_V.Text = "0.0000 V"
        '
        'lblCell10_V
        '
        Me.lblCell10_V.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell10_V.AutoSize = True
        Me.lblCell10_V.Location = New System.Drawing.Point(435, 100)
        Me.lblCell10_V.Name = "lblCell10_V"
        Me.lblCell10_V.Size = New System.Drawing.Size(50, 13)
        Me.lblCell10_V.TabIndex = 66
        Me.lblCell10_V.Text = "0.0000 V"
        '
        'lblCell9_V
        '
        Me.lblCell9_V.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell9_V.AutoSize = True
        Me.lblCell9_V.Location = New System.Drawing.Point(387, 100)
        Me.lblCell9_V.Name = "lblCell9_V"
        Me.lblCell9_V.Size = New System.Drawing.Size(50, 13)
        Me.lblCell9_V.TabIndex = 65
        Me.lblCell9_V.Text = "0.0000 V"
        '
        'lblCell8_V
        '
        Me.lblCell8_V.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell8_V.AutoSize = True
        Me.lblCell8_V.Location = New System.Drawing.Point(341, 100)
        Me.lblCell8_V.Name = "lblCell8_V"
        Me.lblCell8_V.Size = New System.Drawing.Size(50, 13)
        Me.lblCell8_V.TabIndex = 64
        Me.lblCell8_V.Text = "0.0000 V"
        '
        'lblCell7_V
        '
        Me.lblCell7_V.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell7_V.AutoSize = True
        Me.lblCell7_V.Location = New System.Drawing.Point(292, 100)
        Me.lblCell7_V.Name = "lblCell7_V"
        Me.lblCell7_V.Size = New System.Drawing.Size(50, 13)
        Me.lblCell7_V.TabIndex = 63
        Me.lblCell7_V.Text = "0.0000 V"
        '
        'lblCell6_V
        '
        Me.lblCell6_V.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell6_V.AutoSize = True
        Me.lblCell6_V.Location = New System.Drawing.Point(244, 100)
        Me.lblCell6_V.Name = "lblCell6_V"
        Me.lblCell6_V.Size = New System.Drawing.Size(50, 13)
        Me.lblCell6_V.TabIndex = 62
        Me.lblCell6_V.Text = "0.0000 V"
        '
        'lblCell5_V
        '
        Me.lblCell5_V.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell5_V.AutoSize = True
        Me.lblCell5_V.Location = New System.Drawing.Point(197, 100)
        Me.lblCell5_V.Name = "lblCell5_V"
        Me.lblCell5_V.Size = New System.Drawing.Size(50, 13)
        Me.lblCell5_V.TabIndex = 61
        Me.lblCell5_V.Text = "0.0000 V"
        '
        'lblCell4_V
        '
        Me.lblCell4_V.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell4_V.AutoSize = True
        Me.lblCell4_V.Location = New System.Drawing.Point(147, 100)
        Me.lblCell4_V.Name = "lblCell4_V"
        Me.lblCell4_V.Size = New System.Drawing.Size(50, 13)
        Me.lblCell4_V.TabIndex = 60
        Me.lblCell4_V.Text = "0.0000 V"
        '
        'lblCell3_V
        '
        Me.lblCell3_V.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell3_V.AutoSize = True
        Me.lblCell3_V.Location = New System.Drawing.Point(97, 100)
        Me.lblCell3_V.Name = "lblCell3_V"
        Me.lblCell3_V.Size = New System.Drawing.Size(50, 13)
        Me.lblCell3_V.TabIndex = 59
        Me.lblCell3_V.Text = "0.0000 V"
        '
        'lblCell2_V
        '
        Me.lblCell2_V.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell2_V.AutoSize = True
        Me.lblCell2_V.Location = New System.Drawing.Point(49, 100)
        Me.lblCell2_V.Name = "lblCell2_V"
        Me.lblCell2_V.Size = New System.Drawing.Size(50, 13)
        Me.lblCell2_V.TabIndex = 58
        Me.lblCell2_V.Text = "0.0000 V"
        '
        'lblCell1_V
        '
        Me.lblCell1_V.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell1_V.AutoSize = True
        Me.lblCell1_V.Location = New System.Drawing.Point(2, 100)
        Me.lblCell1_V.Name = "lblCell1_V"
        Me.lblCell1_V.Size = New System.Drawing.Size(50, 13)
        Me.lblCell1_V.TabIndex = 57
        Me.lblCell1_V.Text = "0.0000 V"
        '
        'lblcell16_SOC
        '
        Me.lblcell16_SOC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell16_SOC.AutoSize = True
        Me.lblcell16_SOC.Location = New System.Drawing.Point(697, 135)
        Me.lblcell16_SOC.Name = "lblcell16_SOC"
        Me.lblcell16_SOC.Size = New System.Drawing.Size(39, 13)
        Me.lblcell16_SOC.TabIndex = 96
        Me.lblcell16_SOC.Text = "0.00 %"
        Me.lblcell16_SOC.Visible = False
        '
        'lblcell15_SOC
        '
        Me.lblcell15_SOC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell15_SOC.AutoSize = True
        Me.lblcell15_SOC.Location = New System.Drawing.Point(652, 135)
        Me.lblcell15_SOC.Name = "lblcell15_SOC"
        Me.lblcell15_SOC.Size = New System.Drawing.Size(39, 13)
        Me.lblcell15_SOC.TabIndex = 95
        Me.lblcell15_SOC.Text = "0.00 %"
        Me.lblcell15_SOC.Visible = False
        '
        'lblcell14_SOC
        '
        Me.lblcell14_SOC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell14_SOC.AutoSize = True
        Me.lblcell14_SOC.Location = New System.Drawing.Point(608, 135)
        Me.lblcell14_SOC.Name = "lblcell14_SOC"
        Me.lblcell14_SOC.Size = New System.Drawing.Size(39, 13)
        Me.lblcell14_SOC.TabIndex = 56
        Me.lblcell14_SOC.Text = "0.00 %"
        Me.lblcell14_SOC.Visible = False
        '
        'lblcell13_SOC
        '
        Me.lblcell13_SOC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell13_SOC.AutoSize = True
        Me.lblcell13_SOC.Location = New System.Drawing.Point(564, 135)
        Me.lblcell13_SOC.Name = "lblcell13_SOC"
        Me.lblcell13_SOC.Size = New System.Drawing.Size(39, 13)
        Me.lblcell13_SOC.TabIndex = 55
        Me.lblcell13_SOC.Text = "0.00 %"
        Me.lblcell13_SOC.Visible = False
        '
        'lblcell12_SOC
        '
        Me.lblcell12_SOC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell12_SOC.AutoSize = True
        Me.lblcell12_SOC.Location = New System.Drawing.Point(520, 135)
        Me.lblcell12_SOC.Name = "lblcell12_SOC"
        Me.lblcell12_SOC.Size = New System.Drawing.Size(39, 13)
        Me.lblcell12_SOC.TabIndex = 54
        Me.lblcell12_SOC.Text = "0.00 %"
        Me.lblcell12_SOC.Visible = False
        '
        'lblcell11_SOC
        '
        Me.lblcell11_SOC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell11_SOC.AutoSize = True
        Me.lblcell11_SOC.Location = New System.Drawing.Point(476, 135)
        Me.lblcell11_SOC.Name = "lblcell11_SOC"
        Me.lblcell11_SOC.Size = New System.Drawing.Size(39, 13)
        Me.lblcell11_SOC.TabIndex = 53
        Me.lblcell11_SOC.Text = "0.00 %"
        Me.lblcell11_SOC.Visible = False
        '
        'lblcell10_SOC
        '
        Me.lblcell10_SOC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell10_SOC.AutoSize = True
        Me.lblcell10_SOC.Location = New System.Drawing.Point(432, 135)
        Me.lblcell10_SOC.Name = "lblcell10_SOC"
        Me.lblcell10_SOC.Size = New System.Drawing.Size(39, 13)
        Me.lblcell10_SOC.TabIndex = 52
        Me.lblcell10_SOC.Text = "0.00 %"
        Me.lblcell10_SOC.Visible = False
        '
        'lblcell9_SOC
        '
        Me.lblcell9_SOC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell9_SOC.AutoSize = True
        Me.lblcell9_SOC.Location = New System.Drawing.Point(384, 135)
        Me.lblcell9_SOC.Name = "lblcell9_SOC"
        Me.lblcell9_SOC.Size = New System.Drawing.Size(39, 13)
        Me.lblcell9_SOC.TabIndex = 51
        Me.lblcell9_SOC.Text = "0.00 %"
        Me.lblcell9_SOC.Visible = False
        '
        'lblcell8_SOC
        '
        Me.lblcell8_SOC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell8_SOC.AutoSize = True
        Me.lblcell8_SOC.Location = New System.Drawing.Point(338, 135)
        Me.lblcell8_SOC.Name = "lblcell8_SOC"
        Me.lblcell8_SOC.Size = New System.Drawing.Size(39, 13)
        Me.lblcell8_SOC.TabIndex = 50
        Me.lblcell8_SOC.Text = "0.00 %"
        Me.lblcell8_SOC.Visible = False
        '
        'lblcell7_SOC
        '
        Me.lblcell7_SOC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell7_SOC.AutoSize = True
        Me.lblcell7_SOC.Location = New System.Drawing.Point(289, 135)
        Me.lblcell7_SOC.Name = "lblcell7_SOC"
        Me.lblcell7_SOC.Size = New System.Drawing.Size(39, 13)
        Me.lblcell7_SOC.TabIndex = 49
        Me.lblcell7_SOC.Text = "0.00 %"
        Me.lblcell7_SOC.Visible = False
        '
        'lblcell6_SOC
        '
        Me.lblcell6_SOC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell6_SOC.AutoSize = True
        Me.lblcell6_SOC.Location = New System.Drawing.Point(241, 135)
        Me.lblcell6_SOC.Name = "lblcell6_SOC"
        Me.lblcell6_SOC.Size = New System.Drawing.Size(39, 13)
        Me.lblcell6_SOC.TabIndex = 48
        Me.lblcell6_SOC.Text = "0.00 %"
        Me.lblcell6_SOC.Visible = False
        '
        'lblcell5_SOC
        '
        Me.lblcell5_SOC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell5_SOC.AutoSize = True
        Me.lblcell5_SOC.Location = New System.Drawing.Point(194, 135)
        Me.lblcell5_SOC.Name = "lblcell5_SOC"
        Me.lblcell5_SOC.Size = New System.Drawing.Size(39, 13)
        Me.lblcell5_SOC.TabIndex = 47
        Me.lblcell5_SOC.Text = "0.00 %"
        Me.lblcell5_SOC.Visible = False
        '
        'lblcell4_SOC
        '
        Me.lblcell4_SOC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell4_SOC.AutoSize = True
        Me.lblcell4_SOC.Location = New System.Drawing.Point(143, 135)
        Me.lblcell4_SOC.Name = "lblcell4_SOC"
        Me.lblcell4_SOC.Size = New System.Drawing.Size(39, 13)
        Me.lblcell4_SOC.TabIndex = 46
        Me.lblcell4_SOC.Text = "0.00 %"
        Me.lblcell4_SOC.Visible = False
        '
        'lblcell3_SOC
        '
        Me.lblcell3_SOC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell3_SOC.AutoSize = True
        Me.lblcell3_SOC.Location = New System.Drawing.Point(94, 135)
        Me.lblcell3_SOC.Name = "lblcell3_SOC"
        Me.lblcell3_SOC.Size = New System.Drawing.Size(39, 13)
        Me.lblcell3_SOC.TabIndex = 45
        Me.lblcell3_SOC.Text = "0.00 %"
        Me.lblcell3_SOC.Visible = False
        '
        'lblcell2_SOC
        '
        Me.lblcell2_SOC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell2_SOC.AutoSize = True
        Me.lblcell2_SOC.Location = New System.Drawing.Point(46, 135)
        Me.lblcell2_SOC.Name = "lblcell2_SOC"
        Me.lblcell2_SOC.Size = New System.Drawing.Size(39, 13)
        Me.lblcell2_SOC.TabIndex = 44
        Me.lblcell2_SOC.Text = "0.00 %"
        Me.lblcell2_SOC.Visible = False
        '
        'lblcell1_SOC
        '
        Me.lblcell1_SOC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell1_SOC.AutoSize = True
        Me.lblcell1_SOC.Location = New System.Drawing.Point(2, 135)
        Me.lblcell1_SOC.Name = "lblcell1_SOC"
        Me.lblcell1_SOC.Size = New System.Drawing.Size(39, 13)
        Me.lblcell1_SOC.TabIndex = 43
        Me.lblcell1_SOC.Text = "0.00 %"
        Me.lblcell1_SOC.Visible = False
        '
        'lblCell16AH
        '
        Me.lblCell16AH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell16AH.AutoSize = True
        Me.lblCell16AH.Location = New System.Drawing.Point(697, 120)
        Me.lblCell16AH.Name = "lblCell16AH"
        Me.lblCell16AH.Size = New System.Drawing.Size(44, 13)
        Me.lblCell16AH.TabIndex = 94
        Me.lblCell16AH.Text = "0.00 Ah"
        Me.lblCell16AH.Visible = False
        '
        'lblCell15AH
        '
        Me.lblCell15AH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell15AH.AutoSize = True
        Me.lblCell15AH.Location = New System.Drawing.Point(652, 120)
        Me.lblCell15AH.Name = "lblCell15AH"
        Me.lblCell15AH.Size = New System.Drawing.Size(44, 13)
        Me.lblCell15AH.TabIndex = 93
        Me.lblCell15AH.Text = "0.00 Ah"
        Me.lblCell15AH.Visible = False
        '
        'lblCell14AH
        '
        Me.lblCell14AH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell14AH.AutoSize = True
        Me.lblCell14AH.Location = New System.Drawing.Point(608, 120)
        Me.lblCell14AH.Name = "lblCell14AH"
        Me.lblCell14AH.Size = New System.Drawing.Size(44, 13)
        Me.lblCell14AH.TabIndex = 42
        Me.lblCell14AH.Text = "0.00 Ah"
        Me.lblCell14AH.Visible = False
        '
        'lblCell13AH
        '
        Me.lblCell13AH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell13AH.AutoSize = True
        Me.lblCell13AH.Location = New System.Drawing.Point(564, 120)
        Me.lblCell13AH.Name = "lblCell13AH"
        Me.lblCell13AH.Size = New System.Drawing.Size(44, 13)
        Me.lblCell13AH.TabIndex = 41
        Me.lblCell13AH.Text = "0.00 Ah"
        Me.lblCell13AH.Visible = False
        '
        'lblCell12AH
        '
        Me.lblCell12AH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell12AH.AutoSize = True
        Me.lblCell12AH.Location = New System.Drawing.Point(520, 120)
        Me.lblCell12AH.Name = "lblCell12AH"
        Me.lblCell12AH.Size = New System.Drawing.Size(44, 13)
        Me.lblCell12AH.TabIndex = 40
        Me.lblCell12AH.Text = "0.00 Ah"
        Me.lblCell12AH.Visible = False
        '
        'lblCell11AH
        '
        Me.lblCell11AH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell11AH.AutoSize = True
        Me.lblCell11AH.Location = New System.Drawing.Point(476, 120)
        Me.lblCell11AH.Name = "lblCell11AH"
        Me.lblCell11AH.Size = New System.Drawing.Size(44, 13)
        Me.lblCell11AH.TabIndex = 39
        Me.lblCell11AH.Text = "0.00 Ah"
        Me.lblCell11AH.Visible = False
        '
        'lblCell10AH
        '
        Me.lblCell10AH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell10AH.AutoSize = True
        Me.lblCell10AH.Location = New System.Drawing.Point(432, 120)
        Me.lblCell10AH.Name = "lblCell10AH"
        Me.lblCell10AH.Size = New System.Drawing.Size(44, 13)
        Me.lblCell10AH.TabIndex = 38
        Me.lblCell10AH.Text = "0.00 Ah"
        Me.lblCell10AH.Visible = False
        '
        'lblCell9AH
        '
        Me.lblCell9AH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell9AH.AutoSize = True
        Me.lblCell9AH.Location = New System.Drawing.Point(384, 120)
        Me.lblCell9AH.Name = "lblCell9AH"
        Me.lblCell9AH.Size = New System.Drawing.Size(44, 13)
        Me.lblCell9AH.TabIndex = 37
        Me.lblCell9AH.Text = "0.00 Ah"
        Me.lblCell9AH.Visible = False
        '
        'lblCell8AH
        '
        Me.lblCell8AH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell8AH.AutoSize = True
        Me.lblCell8AH.Location = New System.Drawing.Point(338, 120)
        Me.lblCell8AH.Name = "lblCell8AH"
        Me.lblCell8AH.Size = New System.Drawing.Size(44, 13)
        Me.lblCell8AH.TabIndex = 36
        Me.lblCell8AH.Text = "0.00 Ah"
        Me.lblCell8AH.Visible = False
        '
        'lblCell7AH
        '
        Me.lblCell7AH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblCell7AH.AutoSize = True
        Me.lblCell7AH.Location = New System.Drawing.Point(289, 120)
        Me.lblCell7AH.Name = "lblCell7AH"
        Me.lblCell7AH.Size = New System.Drawing.Size(44, 13)
        Me.lblCell7AH.TabIndex = 35
        Me.lblCell7AH.Text = "0.00 Ah"
        Me.lblCell7AH.Visible = False
        '
        'lblcell6AH
        '
        Me.lblcell6AH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell6AH.AutoSize = True
        Me.lblcell6AH.Location = New System.Drawing.Point(241, 120)
        Me.lblcell6AH.Name = "lblcell6AH"
        Me.lblcell6AH.Size = New System.Drawing.Size(44, 13)
        Me.lblcell6AH.TabIndex = 34
        Me.lblcell6AH.Text = "0.00 Ah"
        Me.lblcell6AH.Visible = False
        '
        'lblcell5AH
        '
        Me.lblcell5AH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell5AH.AutoSize = True
        Me.lblcell5AH.Location = New System.Drawing.Point(194, 120)
        Me.lblcell5AH.Name = "lblcell5AH"
        Me.lblcell5AH.Size = New System.Drawing.Size(44, 13)
        Me.lblcell5AH.TabIndex = 33
        Me.lblcell5AH.Text = "0.00 Ah"
        Me.lblcell5AH.Visible = False
        '
        'lblcell4AH
        '
        Me.lblcell4AH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell4AH.AutoSize = True
        Me.lblcell4AH.Location = New System.Drawing.Point(143, 120)
        Me.lblcell4AH.Name = "lblcell4AH"
        Me.lblcell4AH.Size = New System.Drawing.Size(44, 13)
        Me.lblcell4AH.TabIndex = 32
        Me.lblcell4AH.Text = "0.00 Ah"
        Me.lblcell4AH.Visible = False
        '
        'lblcell3AH
        '
        Me.lblcell3AH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell3AH.AutoSize = True
        Me.lblcell3AH.Location = New System.Drawing.Point(94, 120)
        Me.lblcell3AH.Name = "lblcell3AH"
        Me.lblcell3AH.Size = New System.Drawing.Size(44, 13)
        Me.lblcell3AH.TabIndex = 31
        Me.lblcell3AH.Text = "0.00 Ah"
        Me.lblcell3AH.Visible = False
        '
        'lblcell2AH
        '
        Me.lblcell2AH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell2AH.AutoSize = True
        Me.lblcell2AH.Location = New System.Drawing.Point(46, 120)
        Me.lblcell2AH.Name = "lblcell2AH"
        Me.lblcell2AH.Size = New System.Drawing.Size(44, 13)
        Me.lblcell2AH.TabIndex = 30
        Me.lblcell2AH.Text = "0.00 Ah"
        Me.lblcell2AH.Visible = False
        '
        'lblcell1AH
        '
        Me.lblcell1AH.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblcell1AH.AutoSize = True
        Me.lblcell1AH.Location = New System.Drawing.Point(2, 120)
        Me.lblcell1AH.Name = "lblcell1AH"
        Me.lblcell1AH.Size = New System.Drawing.Size(44, 13)
        Me.lblcell1AH.TabIndex = 29
        Me.lblcell1AH.Text = "0.00 Ah"
        Me.lblcell1AH.Visible = False
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.Location = New System.Drawing.Point(704, 1)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(39, 13)
        Me.Label163.TabIndex = 90
        Me.Label163.Text = "Cell 16"
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.Location = New System.Drawing.Point(657, 1)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(39, 13)
        Me.Label162.TabIndex = 89
        Me.Label162.Text = "Cell 15"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(613, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(39, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Cell 14"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(568, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(39, 13)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Cell 13"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(525, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(39, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Cell 12"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(481, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 13)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Cell 11"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(437, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(39, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Cell 10"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(390, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Cell 9"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(344, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Cell 8"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(298, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Cell 7"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(247, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Cell 6"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(201, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Cell 5"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(149, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Cell 4"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(100, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Cell 3"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(52, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Cell 2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Cell 1"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.gbxGPIO_Output)
        Me.TabPage6.Controls.Add(Me.gbxGPIO_PullDownEnable)
        Me.TabPage6.Controls.Add(Me.gbxGPIO_PullUpEnable)
        Me.TabPage6.Controls.Add(Me.gbxGPIO_Direction)
        Me.TabPage6.Controls.Add(Me.GroupBox1)
        Me.TabPage6.Controls.Add(Me.cmdwritetoEE1)
        Me.TabPage6.Controls.Add(Me.cmdwriteram1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(757, 199)
        Me.TabPage6.TabIndex = 15
        Me.TabPage6.Text = "Aux and I/O"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'gbxGPIO_Output
        '
        Me.gbxGPIO_Output.Controls.Add(Me.ckGPIO5_OutOn)
        Me.gbxGPIO_Output.Controls.Add(Me.ckGPIO4_OutOn)
        Me.gbxGPIO_Output.Controls.Add(Me.ckGPIO3_OutOn)
        Me.gbxGPIO_Output.Controls.Add(Me.ckGPIO2_OutOn)
        Me.gbxGPIO_Output.Controls.Add(Me.ckGPIO1_OutOn)
        Me.gbxGPIO_Output.Controls.Add(Me.ckGPIO0_OutOn)
        Me.gbxGPIO_Output.Location = New System.Drawing.Point(473, 3)
        Me.gbxGPIO_Output.Name = "gbxGPIO_Output"
        Me.gbxGPIO_Output.Size = New System.Drawing.Size(87, 133)
        Me.gbxGPIO_Output.TabIndex = 86
        Me.gbxGPIO_Output.TabStop = False
        Me.gbxGPIO_Output.Text = "GPIO Ouput State"
        '
        'ckGPIO5_OutOn
        '
        Me.ckGPIO5_OutOn.AutoSize = True
        Me.ckGPIO5_OutOn.Location = New System.Drawing.Point(6, 110)
        Me.ckGPIO5_OutOn.Name = "ckGPIO5_OutOn"
        Me.ckGPIO5_OutOn.Size = New System.Drawing.Size(75, 17)
        Me.ckGPIO5_OutOn.TabIndex = 17
        Me.ckGPIO5_OutOn.Text = "GPIO5 On"
        Me.ckGPIO5_OutOn.UseVisualStyleBackColor = True
        '
        'ckGPIO4_OutOn
        '
        Me.ckGPIO4_OutOn.AutoSize = True
        Me.ckGPIO4_OutOn.Location = New System.Drawing.Point(6, 94)
        Me.ckGPIO4_OutOn.Name = "ckGPIO4_OutOn"
        Me.ckGPIO4_OutOn.Size = New System.Drawing.Size(75, 17)
        Me.ckGPIO4_OutOn.TabIndex = 16
        Me.ckGPIO4_OutOn.Text = "GPIO4 On"
        Me.ckGPIO4_OutOn.UseVisualStyleBackColor = True
        '
        'ckGPIO3_OutOn
        '
        Me.ckGPIO3_OutOn.AutoSize = True
        Me.ckGPIO3_OutOn.Location = New System.Drawing.Point(6, 78)
        Me.ckGPIO3_OutOn.Name = "ckGPIO3_OutOn"
        Me.ckGPIO3_OutOn.Size = New System.Drawing.Size(75, 17)
        Me.ckGPIO3_OutOn.TabIndex = 15
        Me.ckGPIO3_OutOn.Text = "GPIO3 On"
        Me.ckGPIO3_OutOn.UseVisualStyleBackColor = True
        '
        'ckGPIO2_OutOn
        '
        Me.ckGPIO2_OutOn.AutoSize = True
        Me.ckGPIO2_OutOn.Location = New System.Drawing.Point(6, 62)
        Me.ckGPIO2_OutOn.Name = "ckGPIO2_OutOn"
        Me.ckGPIO2_OutOn.Size = New System.Drawing.Size(75, 17)
        Me.ckGPIO2_OutOn.TabIndex = 14
        Me.ckGPIO2_OutOn.Text = "GPIO2 On"
        Me.ckGPIO2_OutOn.UseVisualStyleBackColor = True
        '
        'ckGPIO1_OutOn
        '
        Me.ckGPIO1_OutOn.AutoSize = True
        Me.ckGPIO1_OutOn.Location = New System.Drawing.Point(6, 46)
        Me.ckGPIO1_OutOn.Name = "ckGPIO1_OutOn"
        Me.ckGPIO1_OutOn.Size = New System.Drawing.Size(75, 17)
        Me.ckGPIO1_OutOn.TabIndex = 13
        Me.ckGPIO1_OutOn.Text = "GPIO1 On"
        Me.ckGPIO1_OutOn.UseVisualStyleBackColor = True
        '
        'ckGPIO0_OutOn
        '
        Me.ckGPIO0_OutOn.AutoSize = True
        Me.ckGPIO0_OutOn.Location = New System.Drawing.Point(6, 30)
        Me.ckGPIO0_OutOn.Name = "ckGPIO0_OutOn"
        Me.ckGPIO0_OutOn.Size = New System.Drawing.Size(75, 17)
        Me.ckGPIO0_OutOn.TabIndex = 12
        Me.ckGPIO0_OutOn.Text = "GPIO0 On"
        Me.ckGPIO0_OutOn.UseVisualStyleBackColor = True
        '
        'gbxGPIO_PullDownEnable
        '
        Me.gbxGPIO_PullDownEnable.Controls.Add(Me.ckGPIOPullDn5)
        Me.gbxGPIO_PullDownEnable.Controls.Add(Me.ckGPIOPullDn4)
        Me.gbxGPIO_PullDownEnable.Controls.Add(Me.ckGPIOPullDn3)
        Me.gbxGPIO_PullDownEnable.Controls.Add(Me.ckGPIOPullDn2)
        Me.gbxGPIO_PullDownEnable.Controls.Add(Me.ckGPIOPullDn1)
        Me.gbxGPIO_PullDownEnable.Controls.Add(Me.ckGPIOPullDn0)
        Me.gbxGPIO_PullDownEnable.Location = New System.Drawing.Point(371, 3)
        Me.gbxGPIO_PullDownEnable.Name = "gbxGPIO_PullDownEnable"
        Me.gbxGPIO_PullDownEnable.Size = New System.Drawing.Size(96, 133)
        Me.gbxGPIO_PullDownEnable.TabIndex = 85
        Me.gbxGPIO_PullDownEnable.TabStop = False
        Me.gbxGPIO_PullDownEnable.Text = "GPIO Pull-down Enable"
        '
        'ckGPIOPullDn5
        '
        Me.ckGPIOPullDn5.AutoSize = True
        Me.ckGPIOPullDn5.Location = New System.Drawing.Point(6, 110)
        Me.ckGPIOPullDn5.Name = "ckGPIOPullDn5"
        Me.ckGPIOPullDn5.Size = New System.Drawing.Size(83, 17)
        Me.ckGPIOPullDn5.TabIndex = 11
        Me.ckGPIOPullDn5.Text = "Pull-Down 5"
        Me.ckGPIOPullDn5.UseVisualStyleBackColor = True
        '
        'ckGPIOPullDn4
        '
        Me.ckGPIOPullDn4.AutoSize = True
        Me.ckGPIOPullDn4.Location = New System.Drawing.Point(6, 94)
        Me.ckGPIOPullDn4.Name = "ckGPIOPullDn4"
        Me.ckGPIOPullDn4.Size = New System.Drawing.Size(83, 17)
        Me.ckGPIOPullDn4.TabIndex = 10
        Me.ckGPIOPullDn4.Text = "Pull-Down 4"
        Me.ckGPIOPullDn4.UseVisualStyleBackColor = True
        '
        'ckGPIOPullDn3
        '
        Me.ckGPIOPullDn3.AutoSize = True
        Me.ckGPIOPullDn3.Location = New System.Drawing.Point(6, 78)
        Me.ckGPIOPullDn3.Name = "ckGPIOPullDn3"
        Me.ckGPIOPullDn3.Size = New System.Drawing.Size(83, 17)
        Me.ckGPIOPullDn3.TabIndex = 9
        Me.ckGPIOPullDn3.Text = "Pull-Down 3"
        Me.ckGPIOPullDn3.UseVisualStyleBackColor = True
        '
        'ckGPIOPullDn2
        '
        Me.ckGPIOPullDn2.AutoSize = True
        Me.ckGPIOPullDn2.Location = New System.Drawing.Point(6, 62)
        Me.ckGPIOPullDn2.Name = "ckGPIOPullDn2"
        Me.ckGPIOPullDn2.Size = New System.Drawing.Size(83, 17)
        Me.ckGPIOPullDn2.TabIndex = 8
        Me.ckGPIOPullDn2.Text = "Pull-Down 2"
        Me.ckGPIOPullDn2.UseVisualStyleBackColor = True
        '
        'ckGPIOPullDn1
        '
        Me.ckGPIOPullDn1.AutoSize = True
        Me.ckGPIOPullDn1.Location = New System.Drawing.Point(6, 46)
        Me.ckGPIOPullDn1.Name = "ckGPIOPullDn1"
        Me.ckGPIOPullDn1.Size = New System.Drawing.Size(83, 17)
        Me.ckGPIOPullDn1.TabIndex = 7
        Me.ckGPIOPullDn1.Text = "Pull-Down 1"
        Me.ckGPIOPullDn1.UseVisualStyleBackColor = True
        '
        'ckGPIOPullDn0
        '
        Me.ckGPIOPullDn0.AutoSize = True
        Me.ckGPIOPullDn0.Location = New System.Drawing.Point(6, 30)
        Me.ckGPIOPullDn0.Name = "ckGPIOPullDn0"
        Me.ckGPIOPullDn0.Size = New System.Drawing.Size(83, 17)
        Me.ckGPIOPullDn0.TabIndex = 6
        Me.ckGPIOPullDn0.Text = "Pull-Down 0"
        Me.ckGPIOPullDn0.UseVisualStyleBackColor = True
        '
        'gbxGPIO_PullUpEnable
        '
        Me.gbxGPIO_PullUpEnable.Controls.Add(Me.ckGPIOPullUp5)
        Me.gbxGPIO_PullUpEnable.Controls.Add(Me.ckGPIOPullUp4)
        Me.gbxGPIO_PullUpEnable.Controls.Add(Me.ckGPIOPullUp3)
        Me.gbxGPIO_PullUpEnable.Controls.Add(Me.ckGPIOPullUp2)
        Me.gbxGPIO_PullUpEnable.Controls.Add(Me.ckGPIOPullUp1)
        Me.gbxGPIO_PullUpEnable.Controls.Add(Me.ckGPIOPullUp0)
        Me.gbxGPIO_PullUpEnable.Location = New System.Drawing.Point(277, 3)
        Me.gbxGPIO_PullUpEnable.Name = "gbxGPIO_PullUpEnable"
        Me.gbxGPIO_PullUpEnable.Size = New System.Drawing.Size(88, 133)
        Me.gbxGPIO_PullUpEnable.TabIndex = 85
        Me.gbxGPIO_PullUpEnable.TabStop = False
        Me.gbxGPIO_PullUpEnable.Text = "GPIO Pull-up Enable"
        '
        'ckGPIOPullUp5
        '
        Me.ckGPIOPullUp5.AutoSize = True
        Me.ckGPIOPullUp5.Location = New System.Drawing.Point(7, 110)
        Me.ckGPIOPullUp5.Name = "ckGPIOPullUp5"
        Me.ckGPIOPullUp5.Size = New System.Drawing.Size(69, 17)
        Me.ckGPIOPullUp5.TabIndex = 5
        Me.ckGPIOPullUp5.Text = "Pull-Up 5"
        Me.ckGPIOPullUp5.UseVisualStyleBackColor = True
        '
        'ckGPIOPullUp4
        '
        Me.ckGPIOPullUp4.AutoSize = True
        Me.ckGPIOPullUp4.Location = New System.Drawing.Point(7, 94)
        Me.ckGPIOPullUp4.Name = "ckGPIOPullUp4"
        Me.ckGPIOPullUp4.Size = New System.Drawing.Size(69, 17)
        Me.ckGPIOPullUp4.TabIndex = 4
        Me.ckGPIOPullUp4.Text = "Pull-Up 4"
        Me.ckGPIOPullUp4.UseVisualStyleBackColor = True
        '
        'ckGPIOPullUp3
        '
        Me.ckGPIOPullUp3.AutoSize = True
        Me.ckGPIOPullUp3.Location = New System.Drawing.Point(7, 78)
        Me.ckGPIOPullUp3.Name = "ckGPIOPullUp3"
        Me.ckGPIOPullUp3.Size = New System.Drawing.Size(69, 17)
        Me.ckGPIOPullUp3.TabIndex = 3
        Me.ckGPIOPullUp3.Text = "Pull-Up 3"
        Me.ckGPIOPullUp3.UseVisualStyleBackColor = True

    End Sub

End Class
