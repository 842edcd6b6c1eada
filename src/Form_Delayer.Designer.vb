<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Delayer
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Delayer))
        Me.Label_Timer = New System.Windows.Forms.Label
        Me.Label_ExeTot = New System.Windows.Forms.Label
        Me.Button_Pause = New System.Windows.Forms.Button
        Me.Button_Config = New System.Windows.Forms.Button
        Me.Timer_Delay = New System.Windows.Forms.Timer(Me.components)
        Me.Label_ExeStart = New System.Windows.Forms.Label
        Me.Button_Now = New System.Windows.Forms.Button
        Me.PictureBox_Icon = New System.Windows.Forms.PictureBox
        Me.NotifyIcon_MSD = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.CMS_Systray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSM_Status = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_Show = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.TSM_Pause = New System.Windows.Forms.ToolStripMenuItem
        Me.TSM_ExecuteNow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.TSM_Exit = New System.Windows.Forms.ToolStripMenuItem
        Me.WebBrowser_Stats = New System.Windows.Forms.WebBrowser
        Me.Timer_POS = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox_Min = New System.Windows.Forms.PictureBox
        Me.Label_Title = New System.Windows.Forms.Label
        Me.Label_Line = New System.Windows.Forms.Label
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_Systray.SuspendLayout()
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_Timer
        '
        Me.Label_Timer.BackColor = System.Drawing.Color.Transparent
        Me.Label_Timer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Timer.ForeColor = System.Drawing.Color.Azure
        Me.Label_Timer.Image = CType(resources.GetObject("Label_Timer.Image"), System.Drawing.Image)
        Me.Label_Timer.Location = New System.Drawing.Point(4, 22)
        Me.Label_Timer.Name = "Label_Timer"
        Me.Label_Timer.Size = New System.Drawing.Size(35, 35)
        Me.Label_Timer.TabIndex = 0
        Me.Label_Timer.Text = "888"
        Me.Label_Timer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_ExeTot
        '
        Me.Label_ExeTot.Location = New System.Drawing.Point(43, 25)
        Me.Label_ExeTot.Name = "Label_ExeTot"
        Me.Label_ExeTot.Size = New System.Drawing.Size(223, 13)
        Me.Label_ExeTot.TabIndex = 1
        Me.Label_ExeTot.Text = "15 programs to be executed..."
        '
        'Button_Pause
        '
        Me.Button_Pause.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Pause.Location = New System.Drawing.Point(45, 60)
        Me.Button_Pause.Name = "Button_Pause"
        Me.Button_Pause.Size = New System.Drawing.Size(61, 23)
        Me.Button_Pause.TabIndex = 2
        Me.Button_Pause.Text = "Pause"
        Me.Button_Pause.UseVisualStyleBackColor = True
        '
        'Button_Config
        '
        Me.Button_Config.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Config.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Config.Location = New System.Drawing.Point(259, 60)
        Me.Button_Config.Name = "Button_Config"
        Me.Button_Config.Size = New System.Drawing.Size(63, 23)
        Me.Button_Config.TabIndex = 3
        Me.Button_Config.Text = "Config"
        Me.Button_Config.UseVisualStyleBackColor = True
        '
        'Timer_Delay
        '
        Me.Timer_Delay.Interval = 1000
        '
        'Label_ExeStart
        '
        Me.Label_ExeStart.Location = New System.Drawing.Point(43, 42)
        Me.Label_ExeStart.Name = "Label_ExeStart"
        Me.Label_ExeStart.Size = New System.Drawing.Size(246, 13)
        Me.Label_ExeStart.TabIndex = 4
        Me.Label_ExeStart.Text = "Next programs group to launch: USER (no delay)"
        '
        'Button_Now
        '
        Me.Button_Now.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Now.Location = New System.Drawing.Point(114, 60)
        Me.Button_Now.Name = "Button_Now"
        Me.Button_Now.Size = New System.Drawing.Size(91, 23)
        Me.Button_Now.TabIndex = 5
        Me.Button_Now.Text = "Execute now"
        Me.Button_Now.UseVisualStyleBackColor = True
        '
        'PictureBox_Icon
        '
        Me.PictureBox_Icon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Icon.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_Icon.Image = CType(resources.GetObject("PictureBox_Icon.Image"), System.Drawing.Image)
        Me.PictureBox_Icon.Location = New System.Drawing.Point(289, 23)
        Me.PictureBox_Icon.Name = "PictureBox_Icon"
        Me.PictureBox_Icon.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Icon.TabIndex = 6
        Me.PictureBox_Icon.TabStop = False
        '
        'NotifyIcon_MSD
        '
        Me.NotifyIcon_MSD.ContextMenuStrip = Me.CMS_Systray
        Me.NotifyIcon_MSD.Icon = CType(resources.GetObject("NotifyIcon_MSD.Icon"), System.Drawing.Icon)
        Me.NotifyIcon_MSD.Text = "My Startup Delayer"
        '
        'CMS_Systray
        '
        Me.CMS_Systray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_Status, Me.TSM_Show, Me.ToolStripSeparator2, Me.TSM_Pause, Me.TSM_ExecuteNow, Me.ToolStripSeparator1, Me.TSM_Exit})
        Me.CMS_Systray.Name = "CMS_Systray"
        Me.CMS_Systray.Size = New System.Drawing.Size(252, 126)
        '
        'TSM_Status
        '
        Me.TSM_Status.Enabled = False
        Me.TSM_Status.Name = "TSM_Status"
        Me.TSM_Status.Size = New System.Drawing.Size(251, 22)
        Me.TSM_Status.Text = "Status: []"
        '
        'TSM_Show
        '
        Me.TSM_Show.Name = "TSM_Show"
        Me.TSM_Show.Size = New System.Drawing.Size(251, 22)
        Me.TSM_Show.Text = "Show My Startup Delayer window"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(248, 6)
        '
        'TSM_Pause
        '
        Me.TSM_Pause.Name = "TSM_Pause"
        Me.TSM_Pause.Size = New System.Drawing.Size(251, 22)
        Me.TSM_Pause.Text = "Pause"
        '
        'TSM_ExecuteNow
        '
        Me.TSM_ExecuteNow.Name = "TSM_ExecuteNow"
        Me.TSM_ExecuteNow.Size = New System.Drawing.Size(251, 22)
        Me.TSM_ExecuteNow.Text = "Execute now"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(248, 6)
        '
        'TSM_Exit
        '
        Me.TSM_Exit.Name = "TSM_Exit"
        Me.TSM_Exit.Size = New System.Drawing.Size(251, 22)
        Me.TSM_Exit.Text = "Exit"
        '
        'WebBrowser_Stats
        '
        Me.WebBrowser_Stats.Location = New System.Drawing.Point(241, 24)
        Me.WebBrowser_Stats.Margin = New System.Windows.Forms.Padding(0)
        Me.WebBrowser_Stats.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser_Stats.Name = "WebBrowser_Stats"
        Me.WebBrowser_Stats.ScrollBarsEnabled = False
        Me.WebBrowser_Stats.Size = New System.Drawing.Size(48, 21)
        Me.WebBrowser_Stats.TabIndex = 110
        Me.WebBrowser_Stats.Visible = False
        '
        'Timer_POS
        '
        Me.Timer_POS.Interval = 50
        '
        'PictureBox_Min
        '
        Me.PictureBox_Min.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_Min.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_Min.Image = CType(resources.GetObject("PictureBox_Min.Image"), System.Drawing.Image)
        Me.PictureBox_Min.Location = New System.Drawing.Point(304, 1)
        Me.PictureBox_Min.Name = "PictureBox_Min"
        Me.PictureBox_Min.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox_Min.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox_Min.TabIndex = 111
        Me.PictureBox_Min.TabStop = False
        '
        'Label_Title
        '
        Me.Label_Title.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Title.Location = New System.Drawing.Point(4, 3)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(241, 13)
        Me.Label_Title.TabIndex = 112
        Me.Label_Title.Text = "My Startup Delayer v0.00"
        '
        'Label_Line
        '
        Me.Label_Line.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Line.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_Line.Location = New System.Drawing.Point(4, 19)
        Me.Label_Line.Name = "Label_Line"
        Me.Label_Line.Size = New System.Drawing.Size(318, 5)
        Me.Label_Line.TabIndex = 113
        '
        'Form_Delayer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(325, 84)
        Me.Controls.Add(Me.Label_Line)
        Me.Controls.Add(Me.Label_Title)
        Me.Controls.Add(Me.PictureBox_Min)
        Me.Controls.Add(Me.PictureBox_Icon)
        Me.Controls.Add(Me.WebBrowser_Stats)
        Me.Controls.Add(Me.Button_Now)
        Me.Controls.Add(Me.Label_ExeStart)
        Me.Controls.Add(Me.Button_Config)
        Me.Controls.Add(Me.Button_Pause)
        Me.Controls.Add(Me.Label_ExeTot)
        Me.Controls.Add(Me.Label_Timer)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_Delayer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "My Startup Delayer"
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_Systray.ResumeLayout(False)
        CType(Me.PictureBox_Min, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Timer As System.Windows.Forms.Label
    Friend WithEvents Label_ExeTot As System.Windows.Forms.Label
    Friend WithEvents Button_Pause As System.Windows.Forms.Button
    Friend WithEvents Button_Config As System.Windows.Forms.Button
    Friend WithEvents Timer_Delay As System.Windows.Forms.Timer
    Friend WithEvents Label_ExeStart As System.Windows.Forms.Label
    Friend WithEvents Button_Now As System.Windows.Forms.Button
    Friend WithEvents PictureBox_Icon As System.Windows.Forms.PictureBox
    Friend WithEvents NotifyIcon_MSD As System.Windows.Forms.NotifyIcon
    Friend WithEvents CMS_Systray As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSM_Pause As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_ExecuteNow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_Show As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_Status As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebBrowser_Stats As System.Windows.Forms.WebBrowser
    Friend WithEvents Timer_POS As System.Windows.Forms.Timer
    Friend WithEvents PictureBox_Min As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents Label_Line As System.Windows.Forms.Label
End Class
