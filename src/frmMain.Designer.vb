<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtValueCommentsUnder = New System.Windows.Forms.TextBox()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.txtValueComment = New System.Windows.Forms.TextBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.txtSetting = New System.Windows.Forms.TextBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.lblSettingName = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.tvBlocks = New System.Windows.Forms.TreeView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnDev = New System.Windows.Forms.Button()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboWarPresets = New System.Windows.Forms.ComboBox()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.panelAutomation = New System.Windows.Forms.Panel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.AutomationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnableAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllBlipsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisableAllCoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllCoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EverythingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExceptCarCrewsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExceptStreetThugsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExceptMayhemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllBlipsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EverythingToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExceptCarCrewsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExceptStreetThugsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExceptMayhemToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefaultWeaponChancesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.chkPlayerAssistAlwaysOn = New System.Windows.Forms.CheckBox()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.cmdHotKeyPoller = New System.Windows.Forms.Button()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.cmdSaveConfig = New System.Windows.Forms.Button()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.cmdLoadConfig = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtLog = New System.Windows.Forms.TextBox()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.ToolTipMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.panelAutomation.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.Splitter1)
        Me.Panel1.Controls.Add(Me.tvBlocks)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(6, 42)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel1.Size = New System.Drawing.Size(1004, 651)
        Me.Panel1.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtValueCommentsUnder)
        Me.Panel4.Controls.Add(Me.Panel13)
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Controls.Add(Me.txtValueComment)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.txtSetting)
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Controls.Add(Me.Panel8)
        Me.Panel4.Controls.Add(Me.Panel10)
        Me.Panel4.Controls.Add(Me.Panel11)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(390, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel4.Size = New System.Drawing.Size(608, 641)
        Me.Panel4.TabIndex = 4
        '
        'txtValueCommentsUnder
        '
        Me.txtValueCommentsUnder.BackColor = System.Drawing.Color.Gainsboro
        Me.txtValueCommentsUnder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValueCommentsUnder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtValueCommentsUnder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValueCommentsUnder.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtValueCommentsUnder.Location = New System.Drawing.Point(8, 170)
        Me.txtValueCommentsUnder.Multiline = True
        Me.txtValueCommentsUnder.Name = "txtValueCommentsUnder"
        Me.txtValueCommentsUnder.ReadOnly = True
        Me.txtValueCommentsUnder.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtValueCommentsUnder.Size = New System.Drawing.Size(596, 321)
        Me.txtValueCommentsUnder.TabIndex = 4
        Me.txtValueCommentsUnder.TabStop = False
        Me.txtValueCommentsUnder.WordWrap = False
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.Label3)
        Me.Panel13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel13.Location = New System.Drawing.Point(8, 143)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Padding = New System.Windows.Forms.Padding(0, 4, 0, 4)
        Me.Panel13.Size = New System.Drawing.Size(596, 27)
        Me.Panel13.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label3.Location = New System.Drawing.Point(0, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(596, 19)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Additional Notes"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.SystemColors.Control
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel7.Location = New System.Drawing.Point(8, 133)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(596, 10)
        Me.Panel7.TabIndex = 5
        '
        'txtValueComment
        '
        Me.txtValueComment.BackColor = System.Drawing.Color.Gainsboro
        Me.txtValueComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtValueComment.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtValueComment.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValueComment.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtValueComment.Location = New System.Drawing.Point(8, 68)
        Me.txtValueComment.Multiline = True
        Me.txtValueComment.Name = "txtValueComment"
        Me.txtValueComment.ReadOnly = True
        Me.txtValueComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtValueComment.Size = New System.Drawing.Size(596, 65)
        Me.txtValueComment.TabIndex = 3
        Me.txtValueComment.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.SystemColors.Control
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel5.Location = New System.Drawing.Point(8, 58)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(596, 10)
        Me.Panel5.TabIndex = 2
        '
        'txtSetting
        '
        Me.txtSetting.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtSetting.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetting.Location = New System.Drawing.Point(8, 37)
        Me.txtSetting.Name = "txtSetting"
        Me.txtSetting.Size = New System.Drawing.Size(596, 21)
        Me.txtSetting.TabIndex = 1
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.SystemColors.Control
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel6.Location = New System.Drawing.Point(4, 37)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(4, 454)
        Me.Panel6.TabIndex = 3
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.lblSettingName)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(4, 4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel8.Size = New System.Drawing.Size(600, 33)
        Me.Panel8.TabIndex = 7
        '
        'lblSettingName
        '
        Me.lblSettingName.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblSettingName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSettingName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSettingName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSettingName.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblSettingName.Location = New System.Drawing.Point(4, 4)
        Me.lblSettingName.Name = "lblSettingName"
        Me.lblSettingName.Size = New System.Drawing.Size(592, 25)
        Me.lblSettingName.TabIndex = 6
        Me.lblSettingName.Text = "SomeSettingName"
        Me.lblSettingName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label1)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel10.Location = New System.Drawing.Point(4, 491)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel10.Size = New System.Drawing.Size(600, 33)
        Me.Panel10.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(592, 25)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Pressing Enter jumps back and forth between the setting and its value. "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.Label2)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel11.Location = New System.Drawing.Point(4, 524)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel11.Size = New System.Drawing.Size(600, 113)
        Me.Panel11.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(4, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(4)
        Me.Label2.Size = New System.Drawing.Size(592, 105)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Splitter1
        '
        Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Splitter1.Location = New System.Drawing.Point(380, 4)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(10, 641)
        Me.Splitter1.TabIndex = 2
        Me.Splitter1.TabStop = False
        '
        'tvBlocks
        '
        Me.tvBlocks.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvBlocks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvBlocks.Location = New System.Drawing.Point(4, 4)
        Me.tvBlocks.Name = "tvBlocks"
        Me.tvBlocks.Size = New System.Drawing.Size(376, 641)
        Me.tvBlocks.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnDev)
        Me.Panel2.Controls.Add(Me.Panel16)
        Me.Panel2.Controls.Add(Me.Panel15)
        Me.Panel2.Controls.Add(Me.panelAutomation)
        Me.Panel2.Controls.Add(Me.Panel14)
        Me.Panel2.Controls.Add(Me.cmdHotKeyPoller)
        Me.Panel2.Controls.Add(Me.Panel9)
        Me.Panel2.Controls.Add(Me.cmdSaveConfig)
        Me.Panel2.Controls.Add(Me.Panel12)
        Me.Panel2.Controls.Add(Me.cmdLoadConfig)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(6, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel2.Size = New System.Drawing.Size(1004, 36)
        Me.Panel2.TabIndex = 0
        '
        'btnDev
        '
        Me.btnDev.Location = New System.Drawing.Point(920, 7)
        Me.btnDev.Name = "btnDev"
        Me.btnDev.Size = New System.Drawing.Size(75, 23)
        Me.btnDev.TabIndex = 11
        Me.btnDev.Text = "Dev Testing"
        Me.btnDev.UseVisualStyleBackColor = True
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.Label4)
        Me.Panel16.Controls.Add(Me.cboWarPresets)
        Me.Panel16.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel16.Location = New System.Drawing.Point(564, 4)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(234, 28)
        Me.Panel16.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(150, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 26)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "War Presets"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboWarPresets
        '
        Me.cboWarPresets.Dock = System.Windows.Forms.DockStyle.Left
        Me.cboWarPresets.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboWarPresets.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWarPresets.FormattingEnabled = True
        Me.cboWarPresets.Location = New System.Drawing.Point(0, 0)
        Me.cboWarPresets.MaxDropDownItems = 7
        Me.cboWarPresets.Name = "cboWarPresets"
        Me.cboWarPresets.Size = New System.Drawing.Size(150, 21)
        Me.cboWarPresets.TabIndex = 0
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.SystemColors.Control
        Me.Panel15.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel15.Location = New System.Drawing.Point(554, 4)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(10, 28)
        Me.Panel15.TabIndex = 8
        '
        'panelAutomation
        '
        Me.panelAutomation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelAutomation.Controls.Add(Me.MenuStrip1)
        Me.panelAutomation.Controls.Add(Me.Panel17)
        Me.panelAutomation.Dock = System.Windows.Forms.DockStyle.Left
        Me.panelAutomation.Location = New System.Drawing.Point(314, 4)
        Me.panelAutomation.Name = "panelAutomation"
        Me.panelAutomation.Size = New System.Drawing.Size(260, 28)
        Me.panelAutomation.TabIndex = 9
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AutomationToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(90, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'AutomationToolStripMenuItem
        '
        Me.AutomationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnableAllToolStripMenuItem, Me.DisableAllCoresToolStripMenuItem, Me.DefaultWeaponChancesToolStripMenuItem})
        Me.AutomationToolStripMenuItem.Name = "AutomationToolStripMenuItem"
        Me.AutomationToolStripMenuItem.Size = New System.Drawing.Size(83, 20)
        Me.AutomationToolStripMenuItem.Text = "Automation"
        '
        'EnableAllToolStripMenuItem
        '
        Me.EnableAllToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CoresToolStripMenuItem, Me.AllBlipsToolStripMenuItem})
        Me.EnableAllToolStripMenuItem.Name = "EnableAllToolStripMenuItem"
        Me.EnableAllToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.EnableAllToolStripMenuItem.Text = "Enable"
        '
        'CoresToolStripMenuItem
        '
        Me.CoresToolStripMenuItem.Name = "CoresToolStripMenuItem"
        Me.CoresToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.CoresToolStripMenuItem.Text = "All Cores"
        '
        'AllBlipsToolStripMenuItem
        '
        Me.AllBlipsToolStripMenuItem.Name = "AllBlipsToolStripMenuItem"
        Me.AllBlipsToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.AllBlipsToolStripMenuItem.Text = "All Blips"
        '
        'DisableAllCoresToolStripMenuItem
        '
        Me.DisableAllCoresToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllCoresToolStripMenuItem, Me.AllBlipsToolStripMenuItem1})
        Me.DisableAllCoresToolStripMenuItem.Name = "DisableAllCoresToolStripMenuItem"
        Me.DisableAllCoresToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.DisableAllCoresToolStripMenuItem.Text = "Disable"
        '
        'AllCoresToolStripMenuItem
        '
        Me.AllCoresToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EverythingToolStripMenuItem, Me.ExceptCarCrewsToolStripMenuItem, Me.ExceptStreetThugsToolStripMenuItem, Me.ExceptMayhemToolStripMenuItem})
        Me.AllCoresToolStripMenuItem.Name = "AllCoresToolStripMenuItem"
        Me.AllCoresToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.AllCoresToolStripMenuItem.Text = "All Cores"
        '
        'EverythingToolStripMenuItem
        '
        Me.EverythingToolStripMenuItem.Name = "EverythingToolStripMenuItem"
        Me.EverythingToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.EverythingToolStripMenuItem.Text = "Everything"
        '
        'ExceptCarCrewsToolStripMenuItem
        '
        Me.ExceptCarCrewsToolStripMenuItem.Name = "ExceptCarCrewsToolStripMenuItem"
        Me.ExceptCarCrewsToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ExceptCarCrewsToolStripMenuItem.Text = "Except Car Crews"
        '
        'ExceptStreetThugsToolStripMenuItem
        '
        Me.ExceptStreetThugsToolStripMenuItem.Name = "ExceptStreetThugsToolStripMenuItem"
        Me.ExceptStreetThugsToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ExceptStreetThugsToolStripMenuItem.Text = "Except Street Thugs"
        '
        'ExceptMayhemToolStripMenuItem
        '
        Me.ExceptMayhemToolStripMenuItem.Name = "ExceptMayhemToolStripMenuItem"
        Me.ExceptMayhemToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ExceptMayhemToolStripMenuItem.Text = "Except Mayhem"
        '
        'AllBlipsToolStripMenuItem1
        '
        Me.AllBlipsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EverythingToolStripMenuItem1, Me.ExceptCarCrewsToolStripMenuItem1, Me.ExceptStreetThugsToolStripMenuItem1, Me.ExceptMayhemToolStripMenuItem1})
        Me.AllBlipsToolStripMenuItem1.Name = "AllBlipsToolStripMenuItem1"
        Me.AllBlipsToolStripMenuItem1.Size = New System.Drawing.Size(121, 22)
        Me.AllBlipsToolStripMenuItem1.Text = "All Blips"
        '
        'EverythingToolStripMenuItem1
        '
        Me.EverythingToolStripMenuItem1.Name = "EverythingToolStripMenuItem1"
        Me.EverythingToolStripMenuItem1.Size = New System.Drawing.Size(177, 22)
        Me.EverythingToolStripMenuItem1.Text = "Everything"
        '
        'ExceptCarCrewsToolStripMenuItem1
        '
        Me.ExceptCarCrewsToolStripMenuItem1.Name = "ExceptCarCrewsToolStripMenuItem1"
        Me.ExceptCarCrewsToolStripMenuItem1.Size = New System.Drawing.Size(177, 22)
        Me.ExceptCarCrewsToolStripMenuItem1.Text = "Except Car Crews"
        '
        'ExceptStreetThugsToolStripMenuItem1
        '
        Me.ExceptStreetThugsToolStripMenuItem1.Name = "ExceptStreetThugsToolStripMenuItem1"
        Me.ExceptStreetThugsToolStripMenuItem1.Size = New System.Drawing.Size(177, 22)
        Me.ExceptStreetThugsToolStripMenuItem1.Text = "Except Street Thugs"
        '
        'ExceptMayhemToolStripMenuItem1
        '
        Me.ExceptMayhemToolStripMenuItem1.Name = "ExceptMayhemToolStripMenuItem1"
        Me.ExceptMayhemToolStripMenuItem1.Size = New System.Drawing.Size(177, 22)
        Me.ExceptMayhemToolStripMenuItem1.Text = "Except Mayhem"
        '
        'DefaultWeaponChancesToolStripMenuItem
        '
        Me.DefaultWeaponChancesToolStripMenuItem.Name = "DefaultWeaponChancesToolStripMenuItem"
        Me.DefaultWeaponChancesToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.DefaultWeaponChancesToolStripMenuItem.Text = "Default Weapon Chances"
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.SystemColors.Control
        Me.Panel17.Controls.Add(Me.Panel18)
        Me.Panel17.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel17.Location = New System.Drawing.Point(90, 0)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(148, 26)
        Me.Panel17.TabIndex = 9
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.chkPlayerAssistAlwaysOn)
        Me.Panel18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel18.Location = New System.Drawing.Point(0, 0)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(148, 26)
        Me.Panel18.TabIndex = 10
        '
        'chkPlayerAssistAlwaysOn
        '
        Me.chkPlayerAssistAlwaysOn.AutoSize = True
        Me.chkPlayerAssistAlwaysOn.Checked = True
        Me.chkPlayerAssistAlwaysOn.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPlayerAssistAlwaysOn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkPlayerAssistAlwaysOn.Location = New System.Drawing.Point(0, 0)
        Me.chkPlayerAssistAlwaysOn.Name = "chkPlayerAssistAlwaysOn"
        Me.chkPlayerAssistAlwaysOn.Size = New System.Drawing.Size(148, 26)
        Me.chkPlayerAssistAlwaysOn.TabIndex = 8
        Me.chkPlayerAssistAlwaysOn.Text = "Player Assist Always On"
        Me.ToolTipMain.SetToolTip(Me.chkPlayerAssistAlwaysOn, "If Checked, will not Disable Player Assist when turning off other Cores")
        Me.chkPlayerAssistAlwaysOn.UseVisualStyleBackColor = True
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.SystemColors.Control
        Me.Panel14.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel14.Location = New System.Drawing.Point(304, 4)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(10, 28)
        Me.Panel14.TabIndex = 7
        '
        'cmdHotKeyPoller
        '
        Me.cmdHotKeyPoller.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdHotKeyPoller.Location = New System.Drawing.Point(202, 4)
        Me.cmdHotKeyPoller.Name = "cmdHotKeyPoller"
        Me.cmdHotKeyPoller.Size = New System.Drawing.Size(102, 28)
        Me.cmdHotKeyPoller.TabIndex = 2
        Me.cmdHotKeyPoller.Text = "Hotkeys Codes"
        Me.cmdHotKeyPoller.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.SystemColors.Control
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel9.Location = New System.Drawing.Point(192, 4)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(10, 28)
        Me.Panel9.TabIndex = 4
        '
        'cmdSaveConfig
        '
        Me.cmdSaveConfig.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdSaveConfig.Location = New System.Drawing.Point(101, 4)
        Me.cmdSaveConfig.Name = "cmdSaveConfig"
        Me.cmdSaveConfig.Size = New System.Drawing.Size(91, 28)
        Me.cmdSaveConfig.TabIndex = 1
        Me.cmdSaveConfig.Text = "Save"
        Me.cmdSaveConfig.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.SystemColors.Control
        Me.Panel12.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel12.Location = New System.Drawing.Point(91, 4)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(10, 28)
        Me.Panel12.TabIndex = 5
        '
        'cmdLoadConfig
        '
        Me.cmdLoadConfig.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdLoadConfig.Location = New System.Drawing.Point(4, 4)
        Me.cmdLoadConfig.Name = "cmdLoadConfig"
        Me.cmdLoadConfig.Size = New System.Drawing.Size(87, 28)
        Me.cmdLoadConfig.TabIndex = 0
        Me.cmdLoadConfig.Text = "Load"
        Me.cmdLoadConfig.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtLog)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(6, 703)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1004, 32)
        Me.Panel3.TabIndex = 1
        '
        'txtLog
        '
        Me.txtLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtLog.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLog.Location = New System.Drawing.Point(0, 0)
        Me.txtLog.Multiline = True
        Me.txtLog.Name = "txtLog"
        Me.txtLog.ReadOnly = True
        Me.txtLog.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLog.Size = New System.Drawing.Size(1004, 32)
        Me.txtLog.TabIndex = 0
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter2.Location = New System.Drawing.Point(6, 693)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(1004, 10)
        Me.Splitter2.TabIndex = 2
        Me.Splitter2.TabStop = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.Panel3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Padding = New System.Windows.Forms.Padding(6)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ambient Wars 2010 Config Editor (Quick & Dirty)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.panelAutomation.ResumeLayout(False)
        Me.panelAutomation.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdLoadConfig As System.Windows.Forms.Button
    Friend WithEvents cmdSaveConfig As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtLog As System.Windows.Forms.TextBox
    Friend WithEvents tvBlocks As System.Windows.Forms.TreeView
    Friend WithEvents txtSetting As System.Windows.Forms.TextBox
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents txtValueComment As System.Windows.Forms.TextBox
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents txtValueCommentsUnder As System.Windows.Forms.TextBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents lblSettingName As System.Windows.Forms.Label
    Friend WithEvents cmdHotKeyPoller As System.Windows.Forms.Button
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents panelAutomation As System.Windows.Forms.Panel
    Friend WithEvents chkPlayerAssistAlwaysOn As System.Windows.Forms.CheckBox
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents AutomationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnableAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllBlipsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisableAllCoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllCoresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EverythingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExceptCarCrewsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExceptStreetThugsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExceptMayhemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllBlipsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EverythingToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTipMain As System.Windows.Forms.ToolTip
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents ExceptCarCrewsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExceptStreetThugsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExceptMayhemToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboWarPresets As System.Windows.Forms.ComboBox
    Friend WithEvents DefaultWeaponChancesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDev As System.Windows.Forms.Button

End Class
