<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class scriptDialog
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
        Me.components = New System.ComponentModel.Container()
        Me.txtButtonName = New System.Windows.Forms.TextBox()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.lblButton = New System.Windows.Forms.Label()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.lblScirptFileName = New System.Windows.Forms.Label()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnClr = New System.Windows.Forms.Button()
        Me.ToolTips = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'txtButtonName
        '
        Me.txtButtonName.Location = New System.Drawing.Point(24, 89)
        Me.txtButtonName.MaxLength = 14
        Me.txtButtonName.Name = "txtButtonName"
        Me.txtButtonName.Size = New System.Drawing.Size(93, 20)
        Me.txtButtonName.TabIndex = 0
        '
        'lblHeader
        '
        Me.lblHeader.Location = New System.Drawing.Point(21, 21)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(388, 52)
        Me.lblHeader.TabIndex = 1
        Me.lblHeader.Text = "Attach a script to be executed when this button is clicked.  Enter the name of th" & _
    "e button and select script to attach by entering the full path or selecting with" & _
    " the file dialog. "
        '
        'lblButton
        '
        Me.lblButton.AutoSize = True
        Me.lblButton.Location = New System.Drawing.Point(21, 73)
        Me.lblButton.Name = "lblButton"
        Me.lblButton.Size = New System.Drawing.Size(69, 13)
        Me.lblButton.TabIndex = 2
        Me.lblButton.Text = "Button Name"
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(24, 146)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(276, 20)
        Me.txtFileName.TabIndex = 3
        '
        'lblScirptFileName
        '
        Me.lblScirptFileName.AutoSize = True
        Me.lblScirptFileName.Location = New System.Drawing.Point(21, 130)
        Me.lblScirptFileName.Name = "lblScirptFileName"
        Me.lblScirptFileName.Size = New System.Drawing.Size(84, 13)
        Me.lblScirptFileName.TabIndex = 4
        Me.lblScirptFileName.Text = "Script File Name"
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(318, 137)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(71, 37)
        Me.btnBrowse.TabIndex = 5
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(241, 187)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(71, 37)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnClr
        '
        Me.btnClr.Location = New System.Drawing.Point(116, 187)
        Me.btnClr.Name = "btnClr"
        Me.btnClr.Size = New System.Drawing.Size(71, 37)
        Me.btnClr.TabIndex = 7
        Me.btnClr.Text = "Clear Script"
        Me.ToolTips.SetToolTip(Me.btnClr, "Set name to default and remove script.")
        Me.btnClr.UseVisualStyleBackColor = True
        '
        'scriptDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(431, 236)
        Me.Controls.Add(Me.btnClr)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.lblScirptFileName)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.lblButton)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.txtButtonName)
        Me.Name = "scriptDialog"
        Me.Text = "scriptDialog"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtButtonName As System.Windows.Forms.TextBox
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents lblButton As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents lblScirptFileName As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnClr As System.Windows.Forms.Button
    Friend WithEvents ToolTips As System.Windows.Forms.ToolTip
End Class
