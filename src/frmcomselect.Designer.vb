<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmcomselect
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
        Me.cmdcancelcomm = New System.Windows.Forms.Button()
        Me.cmdOKcomm = New System.Windows.Forms.Button()
        Me.comboCommPorts = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BotmBrdMCU = New System.Windows.Forms.RadioButton()
        Me.BotmBrd455 = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'cmdcancelcomm
        '
        Me.cmdcancelcomm.Location = New System.Drawing.Point(170, 133)
        Me.cmdcancelcomm.Name = "cmdcancelcomm"
        Me.cmdcancelcomm.Size = New System.Drawing.Size(108, 30)
        Me.cmdcancelcomm.TabIndex = 1
        Me.cmdcancelcomm.Text = "Cancel"
        Me.cmdcancelcomm.UseVisualStyleBackColor = True
        '
        'cmdOKcomm
        '
        Me.cmdOKcomm.Location = New System.Drawing.Point(12, 133)
        Me.cmdOKcomm.Name = "cmdOKcomm"
        Me.cmdOKcomm.Size = New System.Drawing.Size(108, 30)
        Me.cmdOKcomm.TabIndex = 0
        Me.cmdOKcomm.Text = "OK"
        Me.cmdOKcomm.UseVisualStyleBackColor = True
        '
        'comboCommPorts
        '
        Me.comboCommPorts.FormattingEnabled = True
        Me.comboCommPorts.Location = New System.Drawing.Point(128, 22)
        Me.comboCommPorts.Name = "comboCommPorts"
        Me.comboCommPorts.Size = New System.Drawing.Size(108, 21)
        Me.comboCommPorts.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(45, 25)
        Me.Label1.MaximumSize = New System.Drawing.Size(100, 100)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Com Port"
        '
        'BotmBrdMCU
        '
        Me.BotmBrdMCU.AutoSize = True
        Me.BotmBrdMCU.Location = New System.Drawing.Point(30, 68)
        Me.BotmBrdMCU.Name = "BotmBrdMCU"
        Me.BotmBrdMCU.Size = New System.Drawing.Size(126, 17)
        Me.BotmBrdMCU.TabIndex = 4
        Me.BotmBrdMCU.Text = "Bottom Board is MCU"
        Me.BotmBrdMCU.UseVisualStyleBackColor = True
        Me.BotmBrdMCU.Visible = False
        '
        'BotmBrd455
        '
        Me.BotmBrd455.AutoSize = True
        Me.BotmBrd455.Checked = True
        Me.BotmBrd455.Location = New System.Drawing.Point(30, 101)
        Me.BotmBrd455.Name = "BotmBrd455"
        Me.BotmBrd455.Size = New System.Drawing.Size(182, 17)
        Me.BotmBrd455.TabIndex = 5
        Me.BotmBrd455.TabStop = True
        Me.BotmBrd455.Text = "Bottom board is single ended 455"
        Me.BotmBrd455.UseVisualStyleBackColor = True
        Me.BotmBrd455.Visible = False
        '
        'frmcomselect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(290, 173)
        Me.Controls.Add(Me.BotmBrd455)
        Me.Controls.Add(Me.BotmBrdMCU)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.comboCommPorts)
        Me.Controls.Add(Me.cmdOKcomm)
        Me.Controls.Add(Me.cmdcancelcomm)
        Me.Name = "frmcomselect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CalteZa Comm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdcancelcomm As System.Windows.Forms.Button
    Friend WithEvents cmdOKcomm As System.Windows.Forms.Button
    Friend WithEvents comboCommPorts As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BotmBrdMCU As System.Windows.Forms.RadioButton
    Friend WithEvents BotmBrd455 As System.Windows.Forms.RadioButton
End Class
