<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Me.WebBrowser_Stats = New System.Windows.Forms.WebBrowser()
        Me.PictureBox_EXE = New System.Windows.Forms.PictureBox()
        Me.PictureBox_EXE32 = New System.Windows.Forms.PictureBox()
        Me.Timer_Update = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Close = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox_EXE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_EXE32, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'WebBrowser_Stats
        '
        Me.WebBrowser_Stats.Location = New System.Drawing.Point(127, -3)
        Me.WebBrowser_Stats.Margin = New System.Windows.Forms.Padding(0)
        Me.WebBrowser_Stats.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser_Stats.Name = "WebBrowser_Stats"
        Me.WebBrowser_Stats.ScrollBarsEnabled = False
        Me.WebBrowser_Stats.Size = New System.Drawing.Size(48, 21)
        Me.WebBrowser_Stats.TabIndex = 109
        Me.WebBrowser_Stats.Visible = False
        '
        'PictureBox_EXE
        '
        Me.PictureBox_EXE.Image = CType(resources.GetObject("PictureBox_EXE.Image"), System.Drawing.Image)
        Me.PictureBox_EXE.Location = New System.Drawing.Point(35, 1)
        Me.PictureBox_EXE.Name = "PictureBox_EXE"
        Me.PictureBox_EXE.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_EXE.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_EXE.TabIndex = 110
        Me.PictureBox_EXE.TabStop = False
        '
        'PictureBox_EXE32
        '
        Me.PictureBox_EXE32.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_EXE32.Image = CType(resources.GetObject("PictureBox_EXE32.Image"), System.Drawing.Image)
        Me.PictureBox_EXE32.Location = New System.Drawing.Point(35, 23)
        Me.PictureBox_EXE32.Name = "PictureBox_EXE32"
        Me.PictureBox_EXE32.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox_EXE32.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_EXE32.TabIndex = 111
        Me.PictureBox_EXE32.TabStop = False
        '
        'Timer_Update
        '
        Me.Timer_Update.Interval = 30000
        '
        'Timer_Close
        '
        Me.Timer_Close.Interval = 10000
        '
        'Form_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(302, 63)
        Me.Controls.Add(Me.PictureBox_EXE32)
        Me.Controls.Add(Me.PictureBox_EXE)
        Me.Controls.Add(Me.WebBrowser_Stats)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Main"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "My Startup Delayer - loader"
        CType(Me.PictureBox_EXE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_EXE32, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WebBrowser_Stats As System.Windows.Forms.WebBrowser
    Friend WithEvents PictureBox_EXE As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_EXE32 As System.Windows.Forms.PictureBox
    Friend WithEvents Timer_Update As System.Windows.Forms.Timer
    Friend WithEvents Timer_Close As System.Windows.Forms.Timer
End Class
