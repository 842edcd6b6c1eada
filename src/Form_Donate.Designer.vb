<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Donate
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label_Text = New System.Windows.Forms.Label
        Me.Button_Donate = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label_Text
        '
        Me.Label_Text.Location = New System.Drawing.Point(12, 9)
        Me.Label_Text.Name = "Label_Text"
        Me.Label_Text.Size = New System.Drawing.Size(360, 60)
        Me.Label_Text.TabIndex = 0
        Me.Label_Text.Text = "My Startup Delayer is free software. If it is useful to you, please consider a small donation " & _
            "to support its development."
        '
        'Button_Donate
        '
        Me.Button_Donate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Donate.Location = New System.Drawing.Point(132, 75)
        Me.Button_Donate.Name = "Button_Donate"
        Me.Button_Donate.Size = New System.Drawing.Size(120, 23)
        Me.Button_Donate.TabIndex = 1
        Me.Button_Donate.Text = "Donate"
        Me.Button_Donate.UseVisualStyleBackColor = True
        '
        'Form_Donate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(384, 110)
        Me.Controls.Add(Me.Button_Donate)
        Me.Controls.Add(Me.Label_Text)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Donate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Donate"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_Text As System.Windows.Forms.Label
    Friend WithEvents Button_Donate As System.Windows.Forms.Button
End Class
