<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Config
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
        Me.components = New System.ComponentModel.Container()
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("HKEY Local Machine", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"exe name exe name exe name exe nameX", "DisabledX", "somenamesomenamesome123.exeX", "c:\windows\system32\path\path\path\path\path\path\"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Yellow, Nothing)
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("HKEY Current User", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"exe name exe name exe name exe nameX", "DisabledX", "somenamesomenamesome123.exeX", "c:\windows\system32\path\path\path\path\path\path\"}, -1)
        Dim ListViewGroup3 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("User defined", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"exe name exe name exe name exe nameX", "DisabledX", "somenamesomenamesome123.exeX", "c:\windows\system32\path\path\path\path\path\path\"}, -1)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Config))
        Me.ListView_HKLM = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CMS_HKLM_EXE = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSM_HKLM_Normal = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_HKLM_Delayed = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_HKLM_Disabled = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_HKLM_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_HKLM_Search = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListView_HKCU = New System.Windows.Forms.ListView()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CMS_HKCU_EXE = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSM_HKCU_Normal = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_HKCU_Delayed = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_HKCU_Disabled = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_HKCU_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_HKCU_Search = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListView_USER = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CMS_USER = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TSM_USR_Normal = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_USR_Delayed = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSM_USR_Disabled = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_USR_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_USR_Search = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSM_USR_Add = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button_SaveConfig = New System.Windows.Forms.Button()
        Me.TextBox_DelayStartup = New System.Windows.Forms.TextBox()
        Me.TextBox_DelayUser = New System.Windows.Forms.TextBox()
        Me.TextBox_DelayExe = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox_EXE = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Button_CheckUpdates = New System.Windows.Forms.Button()
        Me.CK_Startup_S = New System.Windows.Forms.CheckBox()
        Me.CK_Startup_W = New System.Windows.Forms.CheckBox()
        Me.Button_Donate = New System.Windows.Forms.Button()
        Me.OpenFileDialog_EXE = New System.Windows.Forms.OpenFileDialog()
        Me.Button_About = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Timer_Resize = New System.Windows.Forms.Timer(Me.components)
        Me.CMS_HKLM_EXE.SuspendLayout()
        Me.CMS_HKCU_EXE.SuspendLayout()
        Me.CMS_USER.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox_EXE.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView_HKLM
        '
        Me.ListView_HKLM.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_HKLM.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListView_HKLM.ContextMenuStrip = Me.CMS_HKLM_EXE
        Me.ListView_HKLM.ForeColor = System.Drawing.Color.Black
        Me.ListView_HKLM.FullRowSelect = True
        ListViewGroup1.Header = "HKEY Local Machine"
        ListViewGroup1.Name = "ListViewGroupHKLM"
        Me.ListView_HKLM.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1})
        Me.ListView_HKLM.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        ListViewItem2.Group = ListViewGroup1
        Me.ListView_HKLM.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem2})
        Me.ListView_HKLM.Location = New System.Drawing.Point(3, 3)
        Me.ListView_HKLM.MultiSelect = False
        Me.ListView_HKLM.Name = "ListView_HKLM"
        Me.ListView_HKLM.Size = New System.Drawing.Size(755, 195)
        Me.ListView_HKLM.TabIndex = 0
        Me.ListView_HKLM.UseCompatibleStateImageBehavior = False
        Me.ListView_HKLM.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 208
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Status"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "EXE"
        Me.ColumnHeader3.Width = 184
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Path"
        Me.ColumnHeader4.Width = 277
        '
        'CMS_HKLM_EXE
        '
        Me.CMS_HKLM_EXE.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_HKLM_Normal, Me.TSM_HKLM_Delayed, Me.TSM_HKLM_Disabled, Me.ToolStripSeparator4, Me.TSM_HKLM_Delete, Me.ToolStripSeparator5, Me.TSM_HKLM_Search})
        Me.CMS_HKLM_EXE.Name = "CMS_HKEY_EXE"
        Me.CMS_HKLM_EXE.Size = New System.Drawing.Size(190, 126)
        '
        'TSM_HKLM_Normal
        '
        Me.TSM_HKLM_Normal.Name = "TSM_HKLM_Normal"
        Me.TSM_HKLM_Normal.Size = New System.Drawing.Size(189, 22)
        Me.TSM_HKLM_Normal.Tag = "Normal"
        Me.TSM_HKLM_Normal.Text = "Normal"
        '
        'TSM_HKLM_Delayed
        '
        Me.TSM_HKLM_Delayed.Name = "TSM_HKLM_Delayed"
        Me.TSM_HKLM_Delayed.Size = New System.Drawing.Size(189, 22)
        Me.TSM_HKLM_Delayed.Tag = "Delayed"
        Me.TSM_HKLM_Delayed.Text = "Delayed"
        '
        'TSM_HKLM_Disabled
        '
        Me.TSM_HKLM_Disabled.Name = "TSM_HKLM_Disabled"
        Me.TSM_HKLM_Disabled.Size = New System.Drawing.Size(189, 22)
        Me.TSM_HKLM_Disabled.Tag = "Disabled"
        Me.TSM_HKLM_Disabled.Text = "Disabled"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(186, 6)
        '
        'TSM_HKLM_Delete
        '
        Me.TSM_HKLM_Delete.Name = "TSM_HKLM_Delete"
        Me.TSM_HKLM_Delete.Size = New System.Drawing.Size(189, 22)
        Me.TSM_HKLM_Delete.Tag = "Delete"
        Me.TSM_HKLM_Delete.Text = "Delete registry key"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(186, 6)
        '
        'TSM_HKLM_Search
        '
        Me.TSM_HKLM_Search.Name = "TSM_HKLM_Search"
        Me.TSM_HKLM_Search.Size = New System.Drawing.Size(189, 22)
        Me.TSM_HKLM_Search.Text = "Search exe info online"
        '
        'ListView_HKCU
        '
        Me.ListView_HKCU.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_HKCU.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.ListView_HKCU.ContextMenuStrip = Me.CMS_HKCU_EXE
        Me.ListView_HKCU.ForeColor = System.Drawing.Color.Black
        Me.ListView_HKCU.FullRowSelect = True
        ListViewGroup2.Header = "HKEY Current User"
        ListViewGroup2.Name = "ListViewGroupHKCU"
        Me.ListView_HKCU.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup2})
        ListViewItem3.Group = ListViewGroup2
        Me.ListView_HKCU.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem3})
        Me.ListView_HKCU.Location = New System.Drawing.Point(3, 204)
        Me.ListView_HKCU.MultiSelect = False
        Me.ListView_HKCU.Name = "ListView_HKCU"
        Me.ListView_HKCU.Size = New System.Drawing.Size(755, 144)
        Me.ListView_HKCU.TabIndex = 1
        Me.ListView_HKCU.UseCompatibleStateImageBehavior = False
        Me.ListView_HKCU.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Name"
        Me.ColumnHeader5.Width = 208
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Status"
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "EXE"
        Me.ColumnHeader7.Width = 184
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Path"
        Me.ColumnHeader8.Width = 277
        '
        'CMS_HKCU_EXE
        '
        Me.CMS_HKCU_EXE.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_HKCU_Normal, Me.TSM_HKCU_Delayed, Me.TSM_HKCU_Disabled, Me.ToolStripSeparator3, Me.TSM_HKCU_Delete, Me.ToolStripSeparator6, Me.TSM_HKCU_Search})
        Me.CMS_HKCU_EXE.Name = "CMS_HKEY_EXE"
        Me.CMS_HKCU_EXE.Size = New System.Drawing.Size(190, 126)
        '
        'TSM_HKCU_Normal
        '
        Me.TSM_HKCU_Normal.Name = "TSM_HKCU_Normal"
        Me.TSM_HKCU_Normal.Size = New System.Drawing.Size(189, 22)
        Me.TSM_HKCU_Normal.Tag = "Normal"
        Me.TSM_HKCU_Normal.Text = "Normal"
        '
        'TSM_HKCU_Delayed
        '
        Me.TSM_HKCU_Delayed.Name = "TSM_HKCU_Delayed"
        Me.TSM_HKCU_Delayed.Size = New System.Drawing.Size(189, 22)
        Me.TSM_HKCU_Delayed.Tag = "Delayed"
        Me.TSM_HKCU_Delayed.Text = "Delayed"
        '
        'TSM_HKCU_Disabled
        '
        Me.TSM_HKCU_Disabled.Name = "TSM_HKCU_Disabled"
        Me.TSM_HKCU_Disabled.Size = New System.Drawing.Size(189, 22)
        Me.TSM_HKCU_Disabled.Tag = "Disabled"
        Me.TSM_HKCU_Disabled.Text = "Disabled"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(186, 6)
        '
        'TSM_HKCU_Delete
        '
        Me.TSM_HKCU_Delete.Name = "TSM_HKCU_Delete"
        Me.TSM_HKCU_Delete.Size = New System.Drawing.Size(189, 22)
        Me.TSM_HKCU_Delete.Tag = "Delete"
        Me.TSM_HKCU_Delete.Text = "Delete registry key"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(186, 6)
        '
        'TSM_HKCU_Search
        '
        Me.TSM_HKCU_Search.Name = "TSM_HKCU_Search"
        Me.TSM_HKCU_Search.Size = New System.Drawing.Size(189, 22)
        Me.TSM_HKCU_Search.Text = "Search exe info online"
        '
        'ListView_USER
        '
        Me.ListView_USER.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_USER.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12})
        Me.ListView_USER.ContextMenuStrip = Me.CMS_USER
        Me.ListView_USER.ForeColor = System.Drawing.Color.Black
        Me.ListView_USER.FullRowSelect = True
        ListViewGroup3.Header = "User defined"
        ListViewGroup3.Name = "ListViewGroupUSER"
        Me.ListView_USER.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup3})
        ListViewItem1.Group = ListViewGroup3
        Me.ListView_USER.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.ListView_USER.Location = New System.Drawing.Point(3, 354)
        Me.ListView_USER.MultiSelect = False
        Me.ListView_USER.Name = "ListView_USER"
        Me.ListView_USER.Size = New System.Drawing.Size(755, 146)
        Me.ListView_USER.TabIndex = 2
        Me.ListView_USER.UseCompatibleStateImageBehavior = False
        Me.ListView_USER.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Name"
        Me.ColumnHeader9.Width = 208
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Status"
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "EXE"
        Me.ColumnHeader11.Width = 184
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Path"
        Me.ColumnHeader12.Width = 277
        '
        'CMS_USER
        '
        Me.CMS_USER.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSM_USR_Normal, Me.TSM_USR_Delayed, Me.TSM_USR_Disabled, Me.ToolStripSeparator2, Me.TSM_USR_Delete, Me.ToolStripSeparator7, Me.TSM_USR_Search, Me.ToolStripSeparator1, Me.TSM_USR_Add})
        Me.CMS_USER.Name = "CMS_HKEY_EXE"
        Me.CMS_USER.Size = New System.Drawing.Size(190, 154)
        '
        'TSM_USR_Normal
        '
        Me.TSM_USR_Normal.Name = "TSM_USR_Normal"
        Me.TSM_USR_Normal.Size = New System.Drawing.Size(189, 22)
        Me.TSM_USR_Normal.Tag = "Normal"
        Me.TSM_USR_Normal.Text = "Normal"
        '
        'TSM_USR_Delayed
        '
        Me.TSM_USR_Delayed.Name = "TSM_USR_Delayed"
        Me.TSM_USR_Delayed.Size = New System.Drawing.Size(189, 22)
        Me.TSM_USR_Delayed.Tag = "Delayed"
        Me.TSM_USR_Delayed.Text = "Delayed"
        '
        'TSM_USR_Disabled
        '
        Me.TSM_USR_Disabled.Name = "TSM_USR_Disabled"
        Me.TSM_USR_Disabled.Size = New System.Drawing.Size(189, 22)
        Me.TSM_USR_Disabled.Tag = "Disabled"
        Me.TSM_USR_Disabled.Text = "Disabled"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(186, 6)
        '
        'TSM_USR_Delete
        '
        Me.TSM_USR_Delete.Name = "TSM_USR_Delete"
        Me.TSM_USR_Delete.Size = New System.Drawing.Size(189, 22)
        Me.TSM_USR_Delete.Text = "Delete user key"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(186, 6)
        '
        'TSM_USR_Search
        '
        Me.TSM_USR_Search.Name = "TSM_USR_Search"
        Me.TSM_USR_Search.Size = New System.Drawing.Size(189, 22)
        Me.TSM_USR_Search.Text = "Search exe info online"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(186, 6)
        '
        'TSM_USR_Add
        '
        Me.TSM_USR_Add.Name = "TSM_USR_Add"
        Me.TSM_USR_Add.Size = New System.Drawing.Size(189, 22)
        Me.TSM_USR_Add.Text = "Add a new program"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Button_SaveConfig)
        Me.GroupBox1.Controls.Add(Me.TextBox_DelayStartup)
        Me.GroupBox1.Controls.Add(Me.TextBox_DelayUser)
        Me.GroupBox1.Controls.Add(Me.TextBox_DelayExe)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(768, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(223, 159)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Delay options"
        '
        'Button_SaveConfig
        '
        Me.Button_SaveConfig.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_SaveConfig.Location = New System.Drawing.Point(64, 128)
        Me.Button_SaveConfig.Name = "Button_SaveConfig"
        Me.Button_SaveConfig.Size = New System.Drawing.Size(94, 23)
        Me.Button_SaveConfig.TabIndex = 12
        Me.Button_SaveConfig.Text = "Save"
        Me.Button_SaveConfig.UseVisualStyleBackColor = True
        '
        'TextBox_DelayStartup
        '
        Me.TextBox_DelayStartup.Location = New System.Drawing.Point(179, 20)
        Me.TextBox_DelayStartup.MaxLength = 3
        Me.TextBox_DelayStartup.Name = "TextBox_DelayStartup"
        Me.TextBox_DelayStartup.Size = New System.Drawing.Size(36, 20)
        Me.TextBox_DelayStartup.TabIndex = 9
        '
        'TextBox_DelayUser
        '
        Me.TextBox_DelayUser.Location = New System.Drawing.Point(179, 95)
        Me.TextBox_DelayUser.MaxLength = 3
        Me.TextBox_DelayUser.Name = "TextBox_DelayUser"
        Me.TextBox_DelayUser.Size = New System.Drawing.Size(36, 20)
        Me.TextBox_DelayUser.TabIndex = 11
        '
        'TextBox_DelayExe
        '
        Me.TextBox_DelayExe.Location = New System.Drawing.Point(179, 58)
        Me.TextBox_DelayExe.MaxLength = 3
        Me.TextBox_DelayExe.Name = "TextBox_DelayExe"
        Me.TextBox_DelayExe.Size = New System.Drawing.Size(36, 20)
        Me.TextBox_DelayExe.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(7, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(166, 32)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Seconds to wait after launching each user defined exe"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(7, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(166, 33)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Seconds to wait after launching each exe"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(166, 33)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Seconds to wait before launching delayed exe"
        '
        'GroupBox_EXE
        '
        Me.GroupBox_EXE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_EXE.Controls.Add(Me.Label2)
        Me.GroupBox_EXE.Location = New System.Drawing.Point(768, 273)
        Me.GroupBox_EXE.Name = "GroupBox_EXE"
        Me.GroupBox_EXE.Size = New System.Drawing.Size(223, 94)
        Me.GroupBox_EXE.TabIndex = 5
        Me.GroupBox_EXE.TabStop = False
        Me.GroupBox_EXE.Text = "Help"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(211, 75)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Right click on an item to change its status." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To add a new " & _
            "user defined program, simply right click on the ""User defined"" box and select ""Ad" & _
            "d a new program""."
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Location = New System.Drawing.Point(768, 380)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(223, 88)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "IMPORTANT"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(7, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(210, 65)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "If you plan to not use this software anymore, you should set all delayed exe t" & _
            "o normal!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otherwise they will not executed by Windows!"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.CK_Startup_S)
        Me.GroupBox4.Controls.Add(Me.CK_Startup_W)
        Me.GroupBox4.Location = New System.Drawing.Point(768, 170)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(223, 63)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "On system startup:"
        '
        'Button_CheckUpdates
        '
        Me.Button_CheckUpdates.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_CheckUpdates.Location = New System.Drawing.Point(776, 241)
        Me.Button_CheckUpdates.Name = "Button_CheckUpdates"
        Me.Button_CheckUpdates.Size = New System.Drawing.Size(208, 23)
        Me.Button_CheckUpdates.TabIndex = 13
        Me.Button_CheckUpdates.Text = "Check for software updates"
        Me.Button_CheckUpdates.UseVisualStyleBackColor = True
        '
        'CK_Startup_S
        '
        Me.CK_Startup_S.AutoSize = True
        Me.CK_Startup_S.Location = New System.Drawing.Point(10, 41)
        Me.CK_Startup_S.Name = "CK_Startup_S"
        Me.CK_Startup_S.Size = New System.Drawing.Size(172, 17)
        Me.CK_Startup_S.TabIndex = 6
        Me.CK_Startup_S.Text = "show Loader systray messages"
        Me.CK_Startup_S.UseVisualStyleBackColor = True
        '
        'CK_Startup_W
        '
        Me.CK_Startup_W.AutoSize = True
        Me.CK_Startup_W.Location = New System.Drawing.Point(10, 19)
        Me.CK_Startup_W.Name = "CK_Startup_W"
        Me.CK_Startup_W.Size = New System.Drawing.Size(126, 17)
        Me.CK_Startup_W.TabIndex = 3
        Me.CK_Startup_W.Text = "show Loader window"
        Me.CK_Startup_W.UseVisualStyleBackColor = True
        '
        'Button_Donate
        '
        Me.Button_Donate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Donate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Donate.Location = New System.Drawing.Point(852, 479)
        Me.Button_Donate.Name = "Button_Donate"
        Me.Button_Donate.Size = New System.Drawing.Size(139, 23)
        Me.Button_Donate.TabIndex = 8
        Me.Button_Donate.Text = "Donate and register"
        Me.Button_Donate.UseVisualStyleBackColor = True
        '
        'OpenFileDialog_EXE
        '
        Me.OpenFileDialog_EXE.FileName = "OpenFileDialog1"
        '
        'Button_About
        '
        Me.Button_About.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_About.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_About.Location = New System.Drawing.Point(768, 479)
        Me.Button_About.Name = "Button_About"
        Me.Button_About.Size = New System.Drawing.Size(68, 23)
        Me.Button_About.TabIndex = 9
        Me.Button_About.Text = "About"
        Me.Button_About.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ListView_HKLM, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ListView_HKCU, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ListView_USER, 0, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(1, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(761, 503)
        Me.TableLayoutPanel1.TabIndex = 10
        '
        'Timer_Resize
        '
        Me.Timer_Resize.Interval = 200
        '
        'Form_Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1002, 516)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Button_CheckUpdates)
        Me.Controls.Add(Me.Button_About)
        Me.Controls.Add(Me.Button_Donate)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox_EXE)
        Me.Controls.Add(Me.GroupBox4)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1010, 550)
        Me.Name = "Form_Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "My Startup Delayer - Config"
        Me.CMS_HKLM_EXE.ResumeLayout(False)
        Me.CMS_HKCU_EXE.ResumeLayout(False)
        Me.CMS_USER.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox_EXE.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListView_HKLM As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView_HKCU As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ListView_USER As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_EXE As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Donate As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog_EXE As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBox_DelayExe As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_DelayStartup As System.Windows.Forms.TextBox
    Friend WithEvents Button_SaveConfig As System.Windows.Forms.Button
    Friend WithEvents TextBox_DelayUser As System.Windows.Forms.TextBox
    Friend WithEvents CMS_HKLM_EXE As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSM_HKLM_Normal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_HKLM_Delayed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_HKLM_Disabled As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_USER As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSM_USR_Normal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_USR_Delayed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_USR_Disabled As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_USR_Add As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_USR_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_HKCU_EXE As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSM_HKCU_Normal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_HKCU_Delayed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSM_HKCU_Disabled As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button_About As System.Windows.Forms.Button
    Friend WithEvents CK_Startup_S As System.Windows.Forms.CheckBox
    Friend WithEvents CK_Startup_W As System.Windows.Forms.CheckBox
    Friend WithEvents TSM_HKLM_Search As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_HKCU_Search As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_USR_Search As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_CheckUpdates As System.Windows.Forms.Button
    Friend WithEvents TSM_HKLM_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSM_HKCU_Delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer_Resize As System.Windows.Forms.Timer
End Class
