<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Control
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ckBrd16 = New System.Windows.Forms.CheckBox()
        Me.ckBrd15 = New System.Windows.Forms.CheckBox()
        Me.ckBrd14 = New System.Windows.Forms.CheckBox()
        Me.ckBrd13 = New System.Windows.Forms.CheckBox()
        Me.ckBrd12 = New System.Windows.Forms.CheckBox()
        Me.ckBrd11 = New System.Windows.Forms.CheckBox()
        Me.ckBrd10 = New System.Windows.Forms.CheckBox()
        Me.ckBrd9 = New System.Windows.Forms.CheckBox()
        Me.ckBrd8 = New System.Windows.Forms.CheckBox()
        Me.ckBrd7 = New System.Windows.Forms.CheckBox()
        Me.ckBrd6 = New System.Windows.Forms.CheckBox()
        Me.ckBrd5 = New System.Windows.Forms.CheckBox()
        Me.ckBrd4 = New System.Windows.Forms.CheckBox()
        Me.ckBrd3 = New System.Windows.Forms.CheckBox()
        Me.ckBrd2 = New System.Windows.Forms.CheckBox()
        Me.ckBrd1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Lbl_sysreset = New System.Windows.Forms.Label()
        Me.indsysfault_sysreset = New System.Windows.Forms.Button()
        Me.indsysfault_Comm_Timeout = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.indrx = New System.Windows.Forms.Button()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.indtx = New System.Windows.Forms.Button()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.indcrclocal = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.indTimeout = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.indfault_sys = New System.Windows.Forms.Button()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.cmdClearallfaults = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdcommreset = New System.Windows.Forms.Button()
        Me.cmdsettargetbaud = New System.Windows.Forms.Button()
        Me.cmdSetPCBaud = New System.Windows.Forms.Button()
        Me.cmboBaudselect = New System.Windows.Forms.ComboBox()
        Me.cmdreadallfaults = New System.Windows.Forms.Button()
        Me.GroupMCBFaults = New System.Windows.Forms.GroupBox()
        Me.MCB_Group = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupMCBFaults.SuspendLayout()
        Me.MCB_Group.SuspendLayout()
        Me.SuspendLayout()
        '
        'ckBrd16
        '
        Me.ckBrd16.AutoSize = True
        Me.ckBrd16.Location = New System.Drawing.Point(70, 155)
        Me.ckBrd16.Name = "ckBrd16"
        Me.ckBrd16.Size = New System.Drawing.Size(69, 17)
        Me.ckBrd16.TabIndex = 46
        Me.ckBrd16.Text = "Board 16"
        Me.ckBrd16.UseVisualStyleBackColor = True
        '
        'ckBrd15
        '
        Me.ckBrd15.AutoSize = True
        Me.ckBrd15.Location = New System.Drawing.Point(70, 135)
        Me.ckBrd15.Name = "ckBrd15"
        Me.ckBrd15.Size = New System.Drawing.Size(69, 17)
        Me.ckBrd15.TabIndex = 45
        Me.ckBrd15.Text = "Board 15"
        Me.ckBrd15.UseVisualStyleBackColor = True
        '
        'ckBrd14
        '
        Me.ckBrd14.AutoSize = True
        Me.ckBrd14.Location = New System.Drawing.Point(70, 115)
        Me.ckBrd14.Name = "ckBrd14"
        Me.ckBrd14.Size = New System.Drawing.Size(69, 17)
        Me.ckBrd14.TabIndex = 44
        Me.ckBrd14.Text = "Board 14"
        Me.ckBrd14.UseVisualStyleBackColor = True
        '
        'ckBrd13
        '
        Me.ckBrd13.AutoSize = True
        Me.ckBrd13.Location = New System.Drawing.Point(70, 95)
        Me.ckBrd13.Name = "ckBrd13"
        Me.ckBrd13.Size = New System.Drawing.Size(69, 17)
        Me.ckBrd13.TabIndex = 43
        Me.ckBrd13.Text = "Board 13"
        Me.ckBrd13.UseVisualStyleBackColor = True
        '
        'ckBrd12
        '
        Me.ckBrd12.AutoSize = True
        Me.ckBrd12.Location = New System.Drawing.Point(70, 75)
        Me.ckBrd12.Name = "ckBrd12"
        Me.ckBrd12.Size = New System.Drawing.Size(69, 17)
        Me.ckBrd12.TabIndex = 42
        Me.ckBrd12.Text = "Board 12"
        Me.ckBrd12.UseVisualStyleBackColor = True
        '
        'ckBrd11
        '
        Me.ckBrd11.AutoSize = True
        Me.ckBrd11.Location = New System.Drawing.Point(70, 55)
        Me.ckBrd11.Name = "ckBrd11"
        Me.ckBrd11.Size = New System.Drawing.Size(69, 17)
        Me.ckBrd11.TabIndex = 41
        Me.ckBrd11.Text = "Board 11"
        Me.ckBrd11.UseVisualStyleBackColor = True
        '
        'ckBrd10
        '
        Me.ckBrd10.AutoSize = True
        Me.ckBrd10.Location = New System.Drawing.Point(70, 35)
        Me.ckBrd10.Name = "ckBrd10"
        Me.ckBrd10.Size = New System.Drawing.Size(69, 17)
        Me.ckBrd10.TabIndex = 40
        Me.ckBrd10.Text = "Board 10"
        Me.ckBrd10.UseVisualStyleBackColor = True
        '
        'ckBrd9
        '
        Me.ckBrd9.AutoSize = True
        Me.ckBrd9.Location = New System.Drawing.Point(70, 15)
        Me.ckBrd9.Name = "ckBrd9"
        Me.ckBrd9.Size = New System.Drawing.Size(63, 17)
        Me.ckBrd9.TabIndex = 39
        Me.ckBrd9.Text = "Board 9"
        Me.ckBrd9.UseVisualStyleBackColor = True
        '
        'ckBrd8
        '
        Me.ckBrd8.AutoSize = True
        Me.ckBrd8.Location = New System.Drawing.Point(5, 155)
        Me.ckBrd8.Name = "ckBrd8"
        Me.ckBrd8.Size = New System.Drawing.Size(63, 17)
        Me.ckBrd8.TabIndex = 38
        Me.ckBrd8.Text = "Board 8"
        Me.ckBrd8.UseVisualStyleBackColor = True
        '
        'ckBrd7
        '
        Me.ckBrd7.AutoSize = True
        Me.ckBrd7.Location = New System.Drawing.Point(5, 135)
        Me.ckBrd7.Name = "ckBrd7"
        Me.ckBrd7.Size = New System.Drawing.Size(63, 17)
        Me.ckBrd7.TabIndex = 37
        Me.ckBrd7.Text = "Board 7"
        Me.ckBrd7.UseVisualStyleBackColor = True
        '
        'ckBrd6
        '
        Me.ckBrd6.AutoSize = True
        Me.ckBrd6.Location = New System.Drawing.Point(5, 115)
        Me.ckBrd6.Name = "ckBrd6"
        Me.ckBrd6.Size = New System.Drawing.Size(63, 17)
        Me.ckBrd6.TabIndex = 36
        Me.ckBrd6.Text = "Board 6"
        Me.ckBrd6.UseVisualStyleBackColor = True
        '
        'ckBrd5
        '
        Me.ckBrd5.AutoSize = True
        Me.ckBrd5.Location = New System.Drawing.Point(5, 95)
        Me.ckBrd5.Name = "ckBrd5"
        Me.ckBrd5.Size = New System.Drawing.Size(63, 17)
        Me.ckBrd5.TabIndex = 35
        Me.ckBrd5.Text = "Board 5"
        Me.ckBrd5.UseVisualStyleBackColor = True
        '
        'ckBrd4
        '
        Me.ckBrd4.AutoSize = True
        Me.ckBrd4.Location = New System.Drawing.Point(5, 75)
        Me.ckBrd4.Name = "ckBrd4"
        Me.ckBrd4.Size = New System.Drawing.Size(63, 17)
        Me.ckBrd4.TabIndex = 34
        Me.ckBrd4.Text = "Board 4"
        Me.ckBrd4.UseVisualStyleBackColor = True
        '
        'ckBrd3
        '
        Me.ckBrd3.AutoSize = True
        Me.ckBrd3.Location = New System.Drawing.Point(5, 55)
        Me.ckBrd3.Name = "ckBrd3"
        Me.ckBrd3.Size = New System.Drawing.Size(63, 17)
        Me.ckBrd3.TabIndex = 33
        Me.ckBrd3.Text = "Board 3"
        Me.ckBrd3.UseVisualStyleBackColor = True
        '
        'ckBrd2
        '
        Me.ckBrd2.AutoSize = True
        Me.ckBrd2.Location = New System.Drawing.Point(5, 35)
        Me.ckBrd2.Name = "ckBrd2"
        Me.ckBrd2.Size = New System.Drawing.Size(63, 17)
        Me.ckBrd2.TabIndex = 32
        Me.ckBrd2.Text = "Board 2"
        Me.ckBrd2.UseVisualStyleBackColor = True
        '
        'ckBrd1
        '
        Me.ckBrd1.AutoSize = True
        Me.ckBrd1.Location = New System.Drawing.Point(5, 15)
        Me.ckBrd1.Name = "ckBrd1"
        Me.ckBrd1.Size = New System.Drawing.Size(63, 17)
        Me.ckBrd1.TabIndex = 31
        Me.ckBrd1.Text = "Board 1"
        Me.ckBrd1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckBrd9)
        Me.GroupBox1.Controls.Add(Me.ckBrd16)
        Me.GroupBox1.Controls.Add(Me.ckBrd8)
        Me.GroupBox1.Controls.Add(Me.ckBrd15)
        Me.GroupBox1.Controls.Add(Me.ckBrd7)
        Me.GroupBox1.Controls.Add(Me.ckBrd14)
        Me.GroupBox1.Controls.Add(Me.ckBrd6)
        Me.GroupBox1.Controls.Add(Me.ckBrd13)
        Me.GroupBox1.Controls.Add(Me.ckBrd5)
        Me.GroupBox1.Controls.Add(Me.ckBrd12)
        Me.GroupBox1.Controls.Add(Me.ckBrd4)
        Me.GroupBox1.Controls.Add(Me.ckBrd11)
        Me.GroupBox1.Controls.Add(Me.ckBrd3)
        Me.GroupBox1.Controls.Add(Me.ckBrd10)
        Me.GroupBox1.Controls.Add(Me.ckBrd2)
        Me.GroupBox1.Controls.Add(Me.ckBrd1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(151, 176)
        Me.GroupBox1.TabIndex = 47
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Show Board"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label84)
        Me.GroupBox18.Controls.Add(Me.Lbl_sysreset)
        Me.GroupBox18.Controls.Add(Me.indsysfault_sysreset)
        Me.GroupBox18.Controls.Add(Me.indsysfault_Comm_Timeout)
        Me.GroupBox18.Location = New System.Drawing.Point(4, 39)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Size = New System.Drawing.Size(91, 54)
        Me.GroupBox18.TabIndex = 48
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "System Fault"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(23, 36)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(66, 13)
        Me.Label84.TabIndex = 53
        Me.Label84.Text = "ComTimeout"
        '
        'Lbl_sysreset
        '
        Me.Lbl_sysreset.AutoSize = True
        Me.Lbl_sysreset.Location = New System.Drawing.Point(23, 18)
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
        Me.indsysfault_sysreset.Text = "B"
        Me.indsysfault_sysreset.UseVisualStyleBackColor = False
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
        Me.indsysfault_Comm_Timeout.Text = "B"
        Me.indsysfault_Comm_Timeout.UseVisualStyleBackColor = False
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
        Me.GroupBox6.Location = New System.Drawing.Point(99, 39)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(71, 94)
        Me.GroupBox6.TabIndex = 121
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "GUI Stat"
        '
        'indrx
        '
        Me.indrx.BackColor = System.Drawing.Color.Black
        Me.indrx.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indrx.Location = New System.Drawing.Point(3, 71)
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
        Me.Label58.Location = New System.Drawing.Point(24, 17)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(45, 13)
        Me.Label58.TabIndex = 10
        Me.Label58.Text = "Timeout"
        '
        'indtx
        '
        Me.indtx.BackColor = System.Drawing.Color.Black
        Me.indtx.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indtx.Location = New System.Drawing.Point(3, 52)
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
        Me.Label55.Location = New System.Drawing.Point(24, 38)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(29, 13)
        Me.Label55.TabIndex = 11
        Me.Label55.Text = "CRC"
        '
        'indcrclocal
        '
        Me.indcrclocal.BackColor = System.Drawing.Color.Black
        Me.indcrclocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indcrclocal.Location = New System.Drawing.Point(3, 33)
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
        Me.Label21.Location = New System.Drawing.Point(24, 74)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(22, 13)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "RX"
        '
        'indTimeout
        '
        Me.indTimeout.BackColor = System.Drawing.Color.Black
        Me.indTimeout.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indTimeout.Location = New System.Drawing.Point(3, 14)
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
        Me.Label20.Location = New System.Drawing.Point(24, 56)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(21, 13)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "TX"
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.indfault_sys)
        Me.GroupBox19.Controls.Add(Me.Label45)
        Me.GroupBox19.Location = New System.Drawing.Point(4, 98)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Size = New System.Drawing.Size(80, 35)
        Me.GroupBox19.TabIndex = 120
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Summary"
        '
        'indfault_sys
        '
        Me.indfault_sys.BackColor = System.Drawing.Color.Black
        Me.indfault_sys.FlatAppearance.BorderSize = 0
        Me.indfault_sys.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.indfault_sys.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.indfault_sys.Font = New System.Drawing.Font("Microsoft Sans Serif", 0.25!)
        Me.indfault_sys.Location = New System.Drawing.Point(5, 14)
        Me.indfault_sys.Margin = New System.Windows.Forms.Padding(1)
        Me.indfault_sys.Name = "indfault_sys"
        Me.indfault_sys.Size = New System.Drawing.Size(19, 19)
        Me.indfault_sys.TabIndex = 131
        Me.indfault_sys.Text = "B"
        Me.indfault_sys.UseVisualStyleBackColor = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(24, 17)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(41, 13)
        Me.Label45.TabIndex = 19
        Me.Label45.Text = "System"
        '
        'cmdClearallfaults
        '
        Me.cmdClearallfaults.Location = New System.Drawing.Point(9, 139)
        Me.cmdClearallfaults.Name = "cmdClearallfaults"
        Me.cmdClearallfaults.Size = New System.Drawing.Size(161, 25)
        Me.cmdClearallfaults.TabIndex = 123
        Me.cmdClearallfaults.Text = "Clear ALL Faults"
        Me.cmdClearallfaults.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdcommreset)
        Me.GroupBox2.Controls.Add(Me.cmdsettargetbaud)
        Me.GroupBox2.Controls.Add(Me.cmdSetPCBaud)
        Me.GroupBox2.Controls.Add(Me.cmboBaudselect)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 198)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(175, 140)
        Me.GroupBox2.TabIndex = 124
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Baud Selection"
        '
        'cmdcommreset
        '
        Me.cmdcommreset.Location = New System.Drawing.Point(6, 98)
        Me.cmdcommreset.Name = "cmdcommreset"
        Me.cmdcommreset.Size = New System.Drawing.Size(105, 21)
        Me.cmdcommreset.TabIndex = 2
        Me.cmdcommreset.Text = "Send Comm Reset"
        Me.cmdcommreset.UseVisualStyleBackColor = True
        '
        'cmdsettargetbaud
        '
        Me.cmdsettargetbaud.Location = New System.Drawing.Point(6, 44)
        Me.cmdsettargetbaud.Name = "cmdsettargetbaud"
        Me.cmdsettargetbaud.Size = New System.Drawing.Size(80, 21)
        Me.cmdsettargetbaud.TabIndex = 1
        Me.cmdsettargetbaud.Text = "PL455 Board"
        Me.cmdsettargetbaud.UseVisualStyleBackColor = True
        '
        'cmdSetPCBaud
        '
        Me.cmdSetPCBaud.Location = New System.Drawing.Point(6, 71)
        Me.cmdSetPCBaud.Name = "cmdSetPCBaud"
        Me.cmdSetPCBaud.Size = New System.Drawing.Size(80, 21)
        Me.cmdSetPCBaud.TabIndex = 3
        Me.cmdSetPCBaud.Text = "Host PC"
        Me.cmdSetPCBaud.UseVisualStyleBackColor = True
        '
        'cmboBaudselect
        '
        Me.cmboBaudselect.FormattingEnabled = True
        Me.cmboBaudselect.Location = New System.Drawing.Point(6, 17)
        Me.cmboBaudselect.Name = "cmboBaudselect"
        Me.cmboBaudselect.Size = New System.Drawing.Size(105, 21)
        Me.cmboBaudselect.TabIndex = 0
        '
        'cmdreadallfaults
        '
        Me.cmdreadallfaults.Location = New System.Drawing.Point(9, 13)
        Me.cmdreadallfaults.Name = "cmdreadallfaults"
        Me.cmdreadallfaults.Size = New System.Drawing.Size(161, 25)
        Me.cmdreadallfaults.TabIndex = 47
        Me.cmdreadallfaults.Text = "Query ALL"
        Me.cmdreadallfaults.UseVisualStyleBackColor = True
        '
        'GroupMCBFaults
        '
        Me.GroupMCBFaults.Controls.Add(Me.cmdreadallfaults)
        Me.GroupMCBFaults.Controls.Add(Me.cmdClearallfaults)
        Me.GroupMCBFaults.Controls.Add(Me.GroupBox19)
        Me.GroupMCBFaults.Controls.Add(Me.GroupBox6)
        Me.GroupMCBFaults.Controls.Add(Me.GroupBox18)
        Me.GroupMCBFaults.Location = New System.Drawing.Point(10, 20)
        Me.GroupMCBFaults.Name = "GroupMCBFaults"
        Me.GroupMCBFaults.Size = New System.Drawing.Size(175, 172)
        Me.GroupMCBFaults.TabIndex = 120
        Me.GroupMCBFaults.TabStop = False
        Me.GroupMCBFaults.Text = "Faults"
        '
        'MCB_Group
        '
        Me.MCB_Group.Controls.Add(Me.GroupMCBFaults)
        Me.MCB_Group.Controls.Add(Me.GroupBox2)
        Me.MCB_Group.Location = New System.Drawing.Point(3, 210)
        Me.MCB_Group.Name = "MCB_Group"
        Me.MCB_Group.Size = New System.Drawing.Size(190, 344)
        Me.MCB_Group.TabIndex = 127
        Me.MCB_Group.TabStop = False
        Me.MCB_Group.Text = "MCB Board-0"
        '
        'Control
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(197, 566)
        Me.Controls.Add(Me.MCB_Group)
        Me.Controls.Add(Me.GroupBox1)
        Me.Location = New System.Drawing.Point(1, 1)
        Me.Name = "Control"
        Me.Text = "Control Center"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupMCBFaults.ResumeLayout(False)
        Me.MCB_Group.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ckBrd16 As System.Windows.Forms.CheckBox
    Friend WithEvents ckBrd15 As System.Windows.Forms.CheckBox
    Friend WithEvents ckBrd14 As System.Windows.Forms.CheckBox
    Friend WithEvents ckBrd13 As System.Windows.Forms.CheckBox
    Friend WithEvents ckBrd12 As System.Windows.Forms.CheckBox
    Friend WithEvents ckBrd11 As System.Windows.Forms.CheckBox
    Friend WithEvents ckBrd10 As System.Windows.Forms.CheckBox
    Friend WithEvents ckBrd9 As System.Windows.Forms.CheckBox
    Friend WithEvents ckBrd8 As System.Windows.Forms.CheckBox
    Friend WithEvents ckBrd7 As System.Windows.Forms.CheckBox
    Friend WithEvents ckBrd6 As System.Windows.Forms.CheckBox
    Friend WithEvents ckBrd5 As System.Windows.Forms.CheckBox
    Friend WithEvents ckBrd4 As System.Windows.Forms.CheckBox
    Friend WithEvents ckBrd3 As System.Windows.Forms.CheckBox
    Friend WithEvents ckBrd2 As System.Windows.Forms.CheckBox
    Friend WithEvents ckBrd1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox18 As System.Windows.Forms.GroupBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Lbl_sysreset As System.Windows.Forms.Label
    Friend WithEvents indsysfault_sysreset As System.Windows.Forms.Button
    Friend WithEvents indsysfault_Comm_Timeout As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents indrx As System.Windows.Forms.Button
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents indtx As System.Windows.Forms.Button
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents indcrclocal As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents indTimeout As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GroupBox19 As System.Windows.Forms.GroupBox
    Friend WithEvents indfault_sys As System.Windows.Forms.Button
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents cmdClearallfaults As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdcommreset As System.Windows.Forms.Button
    Friend WithEvents cmdsettargetbaud As System.Windows.Forms.Button
    Friend WithEvents cmdSetPCBaud As System.Windows.Forms.Button
    Friend WithEvents cmboBaudselect As System.Windows.Forms.ComboBox
    Friend WithEvents cmdreadallfaults As System.Windows.Forms.Button
    Friend WithEvents GroupMCBFaults As System.Windows.Forms.GroupBox
    Friend WithEvents MCB_Group As System.Windows.Forms.GroupBox
End Class
