<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_About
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
        Me.Label_Title = New System.Windows.Forms.Label
        Me.Label_C = New System.Windows.Forms.Label
        Me.Label_Icons = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label_Title
        '
        Me.Label_Title.BackColor = System.Drawing.Color.Transparent
        Me.Label_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Title.ForeColor = System.Drawing.Color.Black
        Me.Label_Title.Location = New System.Drawing.Point(12, 7)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(471, 22)
        Me.Label_Title.TabIndex = 6
        Me.Label_Title.Text = "Label_Title"
        Me.Label_Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_C
        '
        Me.Label_C.BackColor = System.Drawing.Color.Transparent
        Me.Label_C.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_C.ForeColor = System.Drawing.Color.Black
        Me.Label_C.Location = New System.Drawing.Point(12, 34)
        Me.Label_C.Name = "Label_C"
        Me.Label_C.Size = New System.Drawing.Size(471, 18)
        Me.Label_C.TabIndex = 7
        Me.Label_C.Text = "(C)"
        Me.Label_C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Icons
        '
        Me.Label_Icons.BackColor = System.Drawing.Color.Transparent
        Me.Label_Icons.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Icons.ForeColor = System.Drawing.Color.Black
        Me.Label_Icons.Location = New System.Drawing.Point(12, 76)
        Me.Label_Icons.Name = "Label_Icons"
        Me.Label_Icons.Size = New System.Drawing.Size(471, 18)
        Me.Label_Icons.TabIndex = 8
        Me.Label_Icons.Text = "Label_Icons"
        Me.Label_Icons.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form_About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(495, 104)
        Me.Controls.Add(Me.Label_Icons)
        Me.Controls.Add(Me.Label_C)
        Me.Controls.Add(Me.Label_Title)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(511, 142)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(511, 142)
        Me.Name = "Form_About"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents Label_C As System.Windows.Forms.Label
    Friend WithEvents Label_Icons As System.Windows.Forms.Label
End Class
