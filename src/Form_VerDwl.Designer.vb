<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_VerDwl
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
        Me.Label_Version = New System.Windows.Forms.Label
        Me.Button_Download = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label_Version
        '
        Me.Label_Version.Location = New System.Drawing.Point(12, 9)
        Me.Label_Version.Name = "Label_Version"
        Me.Label_Version.Size = New System.Drawing.Size(360, 60)
        Me.Label_Version.TabIndex = 0
        Me.Label_Version.Text = "Your version:"
        '
        'Button_Download
        '
        Me.Button_Download.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Download.Location = New System.Drawing.Point(132, 75)
        Me.Button_Download.Name = "Button_Download"
        Me.Button_Download.Size = New System.Drawing.Size(120, 23)
        Me.Button_Download.TabIndex = 1
        Me.Button_Download.Text = "Download"
        Me.Button_Download.UseVisualStyleBackColor = True
        '
        'Form_VerDwl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(384, 110)
        Me.Controls.Add(Me.Button_Download)
        Me.Controls.Add(Me.Label_Version)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_VerDwl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Download"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_Version As System.Windows.Forms.Label
    Friend WithEvents Button_Download As System.Windows.Forms.Button
End Class
