<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandHelp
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
        Me.RichTextHelp = New System.Windows.Forms.RichTextBox()
        Me.btnHelpClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'RichTextHelp
        '
        Me.RichTextHelp.Location = New System.Drawing.Point(1, 4)
        Me.RichTextHelp.Name = "RichTextHelp"
        Me.RichTextHelp.Size = New System.Drawing.Size(673, 428)
        Me.RichTextHelp.TabIndex = 0
        Me.RichTextHelp.Text = ""
        '
        'btnHelpClose
        '
        Me.btnHelpClose.Location = New System.Drawing.Point(276, 445)
        Me.btnHelpClose.Name = "btnHelpClose"
        Me.btnHelpClose.Size = New System.Drawing.Size(111, 42)
        Me.btnHelpClose.TabIndex = 1
        Me.btnHelpClose.Text = "Close"
        Me.btnHelpClose.UseVisualStyleBackColor = True
        '
        'frmCommandHelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(673, 499)
        Me.Controls.Add(Me.btnHelpClose)
        Me.Controls.Add(Me.RichTextHelp)
        Me.Name = "frmCommandHelp"
        Me.Text = "CommandHelp"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RichTextHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents btnHelpClose As System.Windows.Forms.Button
End Class
