Partial Class mdiMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mdiMain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewInstance = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseProjectMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.FindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReplaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.toolsProgram = New System.Windows.Forms.ToolStripMenuItem
        Me.CompileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripBtnConfig = New System.Windows.Forms.ToolStripButton
        Me.cmdCompile = New System.Windows.Forms.ToolStripButton
        Me.cmdProgram = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.tree = New System.Windows.Forms.TreeView
        Me.rtbMakeFile = New System.Windows.Forms.RichTextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.dgrid = New System.Windows.Forms.DataGridView
        Me.Output = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rtbMakeP2 = New System.Windows.Forms.RichTextBox
        Me.rtbMakeP1 = New System.Windows.Forms.RichTextBox
        Me.rtbAdcH = New System.Windows.Forms.RichTextBox
        Me.rtbAdcC = New System.Windows.Forms.RichTextBox
        Me.rtbI2C_SlaveH = New System.Windows.Forms.RichTextBox
        Me.rtbMotor4H = New System.Windows.Forms.RichTextBox
        Me.rtbMotor3H = New System.Windows.Forms.RichTextBox
        Me.rtbMotor2H = New System.Windows.Forms.RichTextBox
        Me.rtbMotor1H = New System.Windows.Forms.RichTextBox
        Me.rtbLcdH = New System.Windows.Forms.RichTextBox
        Me.rtbDelayH = New System.Windows.Forms.RichTextBox
        Me.rtbInitH = New System.Windows.Forms.RichTextBox
        Me.rtbI2C_SlaveC = New System.Windows.Forms.RichTextBox
        Me.rtbMotor4C = New System.Windows.Forms.RichTextBox
        Me.rtbMotor3C = New System.Windows.Forms.RichTextBox
        Me.rtbMotor2C = New System.Windows.Forms.RichTextBox
        Me.rtbMotor1C = New System.Windows.Forms.RichTextBox
        Me.rtbLcdC = New System.Windows.Forms.RichTextBox
        Me.rtbDelayC = New System.Windows.Forms.RichTextBox
        Me.rtbInitC = New System.Windows.Forms.RichTextBox
        Me.grdResForSave = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.rtbServo2H = New System.Windows.Forms.RichTextBox
        Me.rtbServo1H = New System.Windows.Forms.RichTextBox
        Me.rtbRemoteH = New System.Windows.Forms.RichTextBox
        Me.rtbPsxH = New System.Windows.Forms.RichTextBox
        Me.rtbUartH = New System.Windows.Forms.RichTextBox
        Me.rtbServo2C = New System.Windows.Forms.RichTextBox
        Me.rtbServo1C = New System.Windows.Forms.RichTextBox
        Me.rtbRemoteC = New System.Windows.Forms.RichTextBox
        Me.rtbPsxC = New System.Windows.Forms.RichTextBox
        Me.rtbUartC = New System.Windows.Forms.RichTextBox
        Me.rtbStepper2H = New System.Windows.Forms.RichTextBox
        Me.rtbStepper1H = New System.Windows.Forms.RichTextBox
        Me.rtbServo4H = New System.Windows.Forms.RichTextBox
        Me.rtbServo3H = New System.Windows.Forms.RichTextBox
        Me.rtbStepper2C = New System.Windows.Forms.RichTextBox
        Me.rtbStepper1C = New System.Windows.Forms.RichTextBox
        Me.rtbServo3C = New System.Windows.Forms.RichTextBox
        Me.rtbServo4C = New System.Windows.Forms.RichTextBox
        Me.rtbUltraSonicH = New System.Windows.Forms.RichTextBox
        Me.rtbSharpH = New System.Windows.Forms.RichTextBox
        Me.rtbUltraSonicC = New System.Windows.Forms.RichTextBox
        Me.rtbSharpC = New System.Windows.Forms.RichTextBox
        Me.rtbMainH = New System.Windows.Forms.RichTextBox
        Me.cmdTest = New System.Windows.Forms.Button
        Me.rtbI2CC = New System.Windows.Forms.RichTextBox
        Me.rtbI2CH = New System.Windows.Forms.RichTextBox
        Me.rtbI2CServoC = New System.Windows.Forms.RichTextBox
        Me.rtbI2CServoH = New System.Windows.Forms.RichTextBox
        Me.rtbIOAC = New System.Windows.Forms.RichTextBox
        Me.rtbIOAH = New System.Windows.Forms.RichTextBox
        Me.rtbAllOFiles = New System.Windows.Forms.RichTextBox
        Me.txtDbg = New System.Windows.Forms.TextBox
        Me.rtbRandomNumbers = New System.Windows.Forms.RichTextBox
        Me.prgProgram = New System.Windows.Forms.ProgressBar
        Me.tmrPortClose = New System.Windows.Forms.Timer(Me.components)
        Me.tmrMsg = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRhinoDetect = New System.Windows.Forms.Timer(Me.components)
        Me.rtbAllHFiles = New System.Windows.Forms.RichTextBox
        Me.txtMsg = New System.Windows.Forms.Label
        Me.tmrDelay = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.txtComin = New System.Windows.Forms.TextBox
        Me.ExamplesGrid = New System.Windows.Forms.DataGridView
        Me.FileName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FilePath = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CM1 = New AxMSCommLib.AxMSComm
        Me.Notification = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.grdResForSave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.ExamplesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CM1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.Color.Moccasin
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.EditMenu, Me.ViewMenu, Me.ToolsMenu, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.ShowItemToolTips = True
        Me.MenuStrip.Size = New System.Drawing.Size(1360, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "Quick C Menu"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.NewInstance, Me.OpenToolStripMenuItem, Me.CloseProjectMenuItem, Me.ToolStripSeparator3, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator4, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.PrintSetupToolStripMenuItem, Me.ToolStripSeparator5, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(37, 20)
        Me.FileMenu.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Image = CType(resources.GetObject("NewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.NewToolStripMenuItem.Text = "&New Project"
        '
        'NewInstance
        '
        Me.NewInstance.Name = "NewInstance"
        Me.NewInstance.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewInstance.Size = New System.Drawing.Size(220, 22)
        Me.NewInstance.Text = "New Window"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.OpenToolStripMenuItem.Text = "&Open Project"
        '
        'CloseProjectMenuItem
        '
        Me.CloseProjectMenuItem.Name = "CloseProjectMenuItem"
        Me.CloseProjectMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.CloseProjectMenuItem.Text = "Close Project"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(217, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.SaveToolStripMenuItem.Text = "&Save Project"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save Project &As"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(217, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Image = CType(resources.GetObject("PrintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.PrintToolStripMenuItem.Text = "&Print"
        Me.PrintToolStripMenuItem.Visible = False
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Image = CType(resources.GetObject("PrintPreviewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Pre&view"
        Me.PrintPreviewToolStripMenuItem.Visible = False
        '
        'PrintSetupToolStripMenuItem
        '
        Me.PrintSetupToolStripMenuItem.Name = "PrintSetupToolStripMenuItem"
        Me.PrintSetupToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.PrintSetupToolStripMenuItem.Text = "Print Setup"
        Me.PrintSetupToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(217, 6)
        Me.ToolStripSeparator5.Visible = False
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator7, Me.SelectAllToolStripMenuItem, Me.ToolStripSeparator1, Me.FindToolStripMenuItem, Me.ReplaceToolStripMenuItem})
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(39, 20)
        Me.EditMenu.Text = "&Edit"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Image = CType(resources.GetObject("CutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CutToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CutToolStripMenuItem.Text = "Cu&t     Ctrl+X"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = CType(resources.GetObject("CopyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.CopyToolStripMenuItem.Text = "&Copy     Ctrl+C"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Image = CType(resources.GetObject("PasteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PasteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PasteToolStripMenuItem.Text = "&Paste     Ctrl+V"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(149, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select &All"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(149, 6)
        '
        'FindToolStripMenuItem
        '
        Me.FindToolStripMenuItem.Name = "FindToolStripMenuItem"
        Me.FindToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.FindToolStripMenuItem.Text = "Find"
        '
        'ReplaceToolStripMenuItem
        '
        Me.ReplaceToolStripMenuItem.Name = "ReplaceToolStripMenuItem"
        Me.ReplaceToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ReplaceToolStripMenuItem.Text = "Replace"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBarToolStripMenuItem, Me.StatusBarToolStripMenuItem})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(44, 20)
        Me.ViewMenu.Text = "&View"
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Checked = True
        Me.ToolBarToolStripMenuItem.CheckOnClick = True
        Me.ToolBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        Me.ToolBarToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.ToolBarToolStripMenuItem.Text = "&Toolbar"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.StatusBarToolStripMenuItem.Text = "&Status Bar"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem, Me.ConfigurationToolStripMenuItem, Me.toolsProgram, Me.CompileToolStripMenuItem, Me.ProgramToolStripMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(48, 20)
        Me.ToolsMenu.Text = "&Tools"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        Me.OptionsToolStripMenuItem.Visible = False
        '
        'ConfigurationToolStripMenuItem
        '
        Me.ConfigurationToolStripMenuItem.Name = "ConfigurationToolStripMenuItem"
        Me.ConfigurationToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.ConfigurationToolStripMenuItem.Text = "Configuration"
        '
        'toolsProgram
        '
        Me.toolsProgram.Checked = True
        Me.toolsProgram.CheckOnClick = True
        Me.toolsProgram.CheckState = System.Windows.Forms.CheckState.Checked
        Me.toolsProgram.Name = "toolsProgram"
        Me.toolsProgram.Size = New System.Drawing.Size(197, 22)
        Me.toolsProgram.Text = "Program After Compile"
        '
        'CompileToolStripMenuItem
        '
        Me.CompileToolStripMenuItem.Name = "CompileToolStripMenuItem"
        Me.CompileToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.CompileToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.CompileToolStripMenuItem.Text = "Compile"
        '
        'ProgramToolStripMenuItem
        '
        Me.ProgramToolStripMenuItem.Name = "ProgramToolStripMenuItem"
        Me.ProgramToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.ProgramToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.ProgramToolStripMenuItem.Text = "Program"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(44, 20)
        Me.HelpMenu.Text = "&Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(165, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.AboutToolStripMenuItem.Text = "&About ..."
        '
        'ToolStrip
        '
        Me.ToolStrip.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripButton, Me.OpenToolStripButton, Me.SaveToolStripButton, Me.ToolStripSeparator2, Me.ToolStripBtnConfig, Me.cmdCompile, Me.cmdProgram, Me.HelpToolStripButton})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1360, 25)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "New Project"
        Me.NewToolStripButton.ToolTipText = "Create a Quick C File"
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = CType(resources.GetObject("OpenToolStripButton.Image"), System.Drawing.Image)
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStripButton.Text = "Open Project"
        Me.OpenToolStripButton.ToolTipText = "Open a Quick C File"
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = CType(resources.GetObject("SaveToolStripButton.Image"), System.Drawing.Image)
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "Save Project"
        Me.SaveToolStripButton.ToolTipText = "Save Quick C File"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripBtnConfig
        '
        Me.ToolStripBtnConfig.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtnConfig.Image = CType(resources.GetObject("ToolStripBtnConfig.Image"), System.Drawing.Image)
        Me.ToolStripBtnConfig.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnConfig.Name = "ToolStripBtnConfig"
        Me.ToolStripBtnConfig.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripBtnConfig.Text = "Configuration"
        '
        'cmdCompile
        '
        Me.cmdCompile.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdCompile.Image = CType(resources.GetObject("cmdCompile.Image"), System.Drawing.Image)
        Me.cmdCompile.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCompile.Name = "cmdCompile"
        Me.cmdCompile.Size = New System.Drawing.Size(23, 22)
        Me.cmdCompile.Text = "Compile Project"
        Me.cmdCompile.ToolTipText = "Compile Quick C File"
        '
        'cmdProgram
        '
        Me.cmdProgram.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdProgram.Image = CType(resources.GetObject("cmdProgram.Image"), System.Drawing.Image)
        Me.cmdProgram.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdProgram.Name = "cmdProgram"
        Me.cmdProgram.Size = New System.Drawing.Size(23, 22)
        Me.cmdProgram.Text = "Program"
        Me.cmdProgram.ToolTipText = "Program Quick C File"
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Black
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.HelpToolStripButton.Text = "Help"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 615)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1360, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(39, 17)
        Me.ToolStripStatusLabel.Text = "Status"
        '
        'tree
        '
        Me.tree.Location = New System.Drawing.Point(3, 3)
        Me.tree.Name = "tree"
        Me.tree.Size = New System.Drawing.Size(291, 373)
        Me.tree.TabIndex = 0
        '
        'rtbMakeFile
        '
        Me.rtbMakeFile.Location = New System.Drawing.Point(150, 117)
        Me.rtbMakeFile.Name = "rtbMakeFile"
        Me.rtbMakeFile.Size = New System.Drawing.Size(134, 22)
        Me.rtbMakeFile.TabIndex = 1
        Me.rtbMakeFile.Text = ""
        Me.rtbMakeFile.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.dgrid)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(297, 488)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1063, 127)
        Me.Panel2.TabIndex = 11
        '
        'dgrid
        '
        Me.dgrid.AllowUserToAddRows = False
        Me.dgrid.AllowUserToDeleteRows = False
        Me.dgrid.BackgroundColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Output})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgrid.Location = New System.Drawing.Point(-2, 0)
        Me.dgrid.Name = "dgrid"
        Me.dgrid.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgrid.Size = New System.Drawing.Size(720, 125)
        Me.dgrid.TabIndex = 0
        '
        'Output
        '
        Me.Output.HeaderText = "Column1"
        Me.Output.Name = "Output"
        Me.Output.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.rtbMakeP2)
        Me.Panel1.Controls.Add(Me.rtbMakeP1)
        Me.Panel1.Controls.Add(Me.rtbAdcH)
        Me.Panel1.Controls.Add(Me.rtbAdcC)
        Me.Panel1.Controls.Add(Me.rtbI2C_SlaveH)
        Me.Panel1.Controls.Add(Me.rtbMotor4H)
        Me.Panel1.Controls.Add(Me.rtbMotor3H)
        Me.Panel1.Controls.Add(Me.rtbMotor2H)
        Me.Panel1.Controls.Add(Me.rtbMotor1H)
        Me.Panel1.Controls.Add(Me.rtbLcdH)
        Me.Panel1.Controls.Add(Me.rtbDelayH)
        Me.Panel1.Controls.Add(Me.rtbInitH)
        Me.Panel1.Controls.Add(Me.rtbI2C_SlaveC)
        Me.Panel1.Controls.Add(Me.rtbMotor4C)
        Me.Panel1.Controls.Add(Me.rtbMotor3C)
        Me.Panel1.Controls.Add(Me.rtbMotor2C)
        Me.Panel1.Controls.Add(Me.rtbMotor1C)
        Me.Panel1.Controls.Add(Me.rtbLcdC)
        Me.Panel1.Controls.Add(Me.rtbDelayC)
        Me.Panel1.Controls.Add(Me.rtbInitC)
        Me.Panel1.Controls.Add(Me.rtbMakeFile)
        Me.Panel1.Controls.Add(Me.tree)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 49)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(297, 566)
        Me.Panel1.TabIndex = 9
        '
        'rtbMakeP2
        '
        Me.rtbMakeP2.Location = New System.Drawing.Point(149, 90)
        Me.rtbMakeP2.Name = "rtbMakeP2"
        Me.rtbMakeP2.Size = New System.Drawing.Size(134, 21)
        Me.rtbMakeP2.TabIndex = 58
        Me.rtbMakeP2.Text = resources.GetString("rtbMakeP2.Text")
        Me.rtbMakeP2.Visible = False
        '
        'rtbMakeP1
        '
        Me.rtbMakeP1.Location = New System.Drawing.Point(10, 90)
        Me.rtbMakeP1.Name = "rtbMakeP1"
        Me.rtbMakeP1.Size = New System.Drawing.Size(134, 21)
        Me.rtbMakeP1.TabIndex = 57
        Me.rtbMakeP1.Text = resources.GetString("rtbMakeP1.Text")
        Me.rtbMakeP1.Visible = False
        '
        'rtbAdcH
        '
        Me.rtbAdcH.Location = New System.Drawing.Point(149, 347)
        Me.rtbAdcH.Name = "rtbAdcH"
        Me.rtbAdcH.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbAdcH.Size = New System.Drawing.Size(135, 20)
        Me.rtbAdcH.TabIndex = 56
        Me.rtbAdcH.Text = "add1"
        Me.rtbAdcH.Visible = False
        '
        'rtbAdcC
        '
        Me.rtbAdcC.Location = New System.Drawing.Point(8, 347)
        Me.rtbAdcC.Name = "rtbAdcC"
        Me.rtbAdcC.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbAdcC.Size = New System.Drawing.Size(135, 20)
        Me.rtbAdcC.TabIndex = 55
        Me.rtbAdcC.Text = "add"
        Me.rtbAdcC.Visible = False
        '
        'rtbI2C_SlaveH
        '
        Me.rtbI2C_SlaveH.Location = New System.Drawing.Point(149, 297)
        Me.rtbI2C_SlaveH.Name = "rtbI2C_SlaveH"
        Me.rtbI2C_SlaveH.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbI2C_SlaveH.Size = New System.Drawing.Size(135, 20)
        Me.rtbI2C_SlaveH.TabIndex = 32
        Me.rtbI2C_SlaveH.Text = "add1"
        Me.rtbI2C_SlaveH.Visible = False
        '
        'rtbMotor4H
        '
        Me.rtbMotor4H.Location = New System.Drawing.Point(149, 275)
        Me.rtbMotor4H.Name = "rtbMotor4H"
        Me.rtbMotor4H.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbMotor4H.Size = New System.Drawing.Size(135, 20)
        Me.rtbMotor4H.TabIndex = 31
        Me.rtbMotor4H.Text = "add1"
        Me.rtbMotor4H.Visible = False
        '
        'rtbMotor3H
        '
        Me.rtbMotor3H.Location = New System.Drawing.Point(149, 253)
        Me.rtbMotor3H.Name = "rtbMotor3H"
        Me.rtbMotor3H.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbMotor3H.Size = New System.Drawing.Size(135, 20)
        Me.rtbMotor3H.TabIndex = 30
        Me.rtbMotor3H.Text = "add1"
        Me.rtbMotor3H.Visible = False
        '
        'rtbMotor2H
        '
        Me.rtbMotor2H.Location = New System.Drawing.Point(149, 235)
        Me.rtbMotor2H.Name = "rtbMotor2H"
        Me.rtbMotor2H.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbMotor2H.Size = New System.Drawing.Size(135, 20)
        Me.rtbMotor2H.TabIndex = 29
        Me.rtbMotor2H.Text = "add1"
        Me.rtbMotor2H.Visible = False
        '
        'rtbMotor1H
        '
        Me.rtbMotor1H.Location = New System.Drawing.Point(150, 211)
        Me.rtbMotor1H.Name = "rtbMotor1H"
        Me.rtbMotor1H.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbMotor1H.Size = New System.Drawing.Size(135, 20)
        Me.rtbMotor1H.TabIndex = 28
        Me.rtbMotor1H.Text = "add1"
        Me.rtbMotor1H.Visible = False
        '
        'rtbLcdH
        '
        Me.rtbLcdH.Location = New System.Drawing.Point(150, 189)
        Me.rtbLcdH.Name = "rtbLcdH"
        Me.rtbLcdH.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbLcdH.Size = New System.Drawing.Size(135, 20)
        Me.rtbLcdH.TabIndex = 27
        Me.rtbLcdH.Text = "add1"
        Me.rtbLcdH.Visible = False
        '
        'rtbDelayH
        '
        Me.rtbDelayH.Location = New System.Drawing.Point(150, 165)
        Me.rtbDelayH.Name = "rtbDelayH"
        Me.rtbDelayH.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbDelayH.Size = New System.Drawing.Size(134, 20)
        Me.rtbDelayH.TabIndex = 26
        Me.rtbDelayH.Text = "add1"
        Me.rtbDelayH.Visible = False
        '
        'rtbInitH
        '
        Me.rtbInitH.Location = New System.Drawing.Point(150, 142)
        Me.rtbInitH.Name = "rtbInitH"
        Me.rtbInitH.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbInitH.Size = New System.Drawing.Size(134, 20)
        Me.rtbInitH.TabIndex = 25
        Me.rtbInitH.Text = "add1"
        Me.rtbInitH.Visible = False
        '
        'rtbI2C_SlaveC
        '
        Me.rtbI2C_SlaveC.Location = New System.Drawing.Point(8, 297)
        Me.rtbI2C_SlaveC.Name = "rtbI2C_SlaveC"
        Me.rtbI2C_SlaveC.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbI2C_SlaveC.Size = New System.Drawing.Size(135, 20)
        Me.rtbI2C_SlaveC.TabIndex = 24
        Me.rtbI2C_SlaveC.Text = "add"
        Me.rtbI2C_SlaveC.Visible = False
        '
        'rtbMotor4C
        '
        Me.rtbMotor4C.Location = New System.Drawing.Point(8, 275)
        Me.rtbMotor4C.Name = "rtbMotor4C"
        Me.rtbMotor4C.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbMotor4C.Size = New System.Drawing.Size(135, 20)
        Me.rtbMotor4C.TabIndex = 23
        Me.rtbMotor4C.Text = "add"
        Me.rtbMotor4C.Visible = False
        '
        'rtbMotor3C
        '
        Me.rtbMotor3C.Location = New System.Drawing.Point(8, 253)
        Me.rtbMotor3C.Name = "rtbMotor3C"
        Me.rtbMotor3C.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbMotor3C.Size = New System.Drawing.Size(135, 20)
        Me.rtbMotor3C.TabIndex = 22
        Me.rtbMotor3C.Text = "add"
        Me.rtbMotor3C.Visible = False
        '
        'rtbMotor2C
        '
        Me.rtbMotor2C.Location = New System.Drawing.Point(8, 235)
        Me.rtbMotor2C.Name = "rtbMotor2C"
        Me.rtbMotor2C.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbMotor2C.Size = New System.Drawing.Size(135, 20)
        Me.rtbMotor2C.TabIndex = 21
        Me.rtbMotor2C.Text = "add"
        Me.rtbMotor2C.Visible = False
        '
        'rtbMotor1C
        '
        Me.rtbMotor1C.Location = New System.Drawing.Point(9, 211)
        Me.rtbMotor1C.Name = "rtbMotor1C"
        Me.rtbMotor1C.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbMotor1C.Size = New System.Drawing.Size(135, 20)
        Me.rtbMotor1C.TabIndex = 18
        Me.rtbMotor1C.Text = "add"
        Me.rtbMotor1C.Visible = False
        '
        'rtbLcdC
        '
        Me.rtbLcdC.Location = New System.Drawing.Point(9, 189)
        Me.rtbLcdC.Name = "rtbLcdC"
        Me.rtbLcdC.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbLcdC.Size = New System.Drawing.Size(135, 20)
        Me.rtbLcdC.TabIndex = 16
        Me.rtbLcdC.Text = "add"
        Me.rtbLcdC.Visible = False
        '
        'rtbDelayC
        '
        Me.rtbDelayC.Location = New System.Drawing.Point(10, 165)
        Me.rtbDelayC.Name = "rtbDelayC"
        Me.rtbDelayC.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbDelayC.Size = New System.Drawing.Size(129, 20)
        Me.rtbDelayC.TabIndex = 14
        Me.rtbDelayC.Text = "add"
        Me.rtbDelayC.Visible = False
        '
        'rtbInitC
        '
        Me.rtbInitC.Location = New System.Drawing.Point(14, 142)
        Me.rtbInitC.Name = "rtbInitC"
        Me.rtbInitC.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbInitC.Size = New System.Drawing.Size(129, 20)
        Me.rtbInitC.TabIndex = 13
        Me.rtbInitC.Text = "add"
        Me.rtbInitC.Visible = False
        '
        'grdResForSave
        '
        Me.grdResForSave.AllowUserToAddRows = False
        Me.grdResForSave.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdResForSave.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grdResForSave.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdResForSave.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdResForSave.DefaultCellStyle = DataGridViewCellStyle5
        Me.grdResForSave.Location = New System.Drawing.Point(588, 215)
        Me.grdResForSave.Name = "grdResForSave"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdResForSave.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.grdResForSave.Size = New System.Drawing.Size(333, 235)
        Me.grdResForSave.TabIndex = 27
        Me.grdResForSave.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Library"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'rtbServo2H
        '
        Me.rtbServo2H.Location = New System.Drawing.Point(448, 150)
        Me.rtbServo2H.Name = "rtbServo2H"
        Me.rtbServo2H.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbServo2H.Size = New System.Drawing.Size(135, 20)
        Me.rtbServo2H.TabIndex = 44
        Me.rtbServo2H.Text = "add1"
        Me.rtbServo2H.Visible = False
        '
        'rtbServo1H
        '
        Me.rtbServo1H.Location = New System.Drawing.Point(448, 126)
        Me.rtbServo1H.Name = "rtbServo1H"
        Me.rtbServo1H.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbServo1H.Size = New System.Drawing.Size(135, 20)
        Me.rtbServo1H.TabIndex = 43
        Me.rtbServo1H.Text = "add1"
        Me.rtbServo1H.Visible = False
        '
        'rtbRemoteH
        '
        Me.rtbRemoteH.Location = New System.Drawing.Point(448, 104)
        Me.rtbRemoteH.Name = "rtbRemoteH"
        Me.rtbRemoteH.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbRemoteH.Size = New System.Drawing.Size(135, 20)
        Me.rtbRemoteH.TabIndex = 42
        Me.rtbRemoteH.Text = "add1"
        Me.rtbRemoteH.Visible = False
        '
        'rtbPsxH
        '
        Me.rtbPsxH.Location = New System.Drawing.Point(448, 80)
        Me.rtbPsxH.Name = "rtbPsxH"
        Me.rtbPsxH.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbPsxH.Size = New System.Drawing.Size(134, 20)
        Me.rtbPsxH.TabIndex = 41
        Me.rtbPsxH.Text = "add1"
        Me.rtbPsxH.Visible = False
        '
        'rtbUartH
        '
        Me.rtbUartH.Location = New System.Drawing.Point(448, 57)
        Me.rtbUartH.Name = "rtbUartH"
        Me.rtbUartH.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbUartH.Size = New System.Drawing.Size(134, 20)
        Me.rtbUartH.TabIndex = 40
        Me.rtbUartH.Text = "add1"
        Me.rtbUartH.Visible = False
        '
        'rtbServo2C
        '
        Me.rtbServo2C.Location = New System.Drawing.Point(310, 150)
        Me.rtbServo2C.Name = "rtbServo2C"
        Me.rtbServo2C.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbServo2C.Size = New System.Drawing.Size(135, 20)
        Me.rtbServo2C.TabIndex = 39
        Me.rtbServo2C.Text = "add"
        Me.rtbServo2C.Visible = False
        '
        'rtbServo1C
        '
        Me.rtbServo1C.Location = New System.Drawing.Point(310, 126)
        Me.rtbServo1C.Name = "rtbServo1C"
        Me.rtbServo1C.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbServo1C.Size = New System.Drawing.Size(135, 20)
        Me.rtbServo1C.TabIndex = 38
        Me.rtbServo1C.Text = "add"
        Me.rtbServo1C.Visible = False
        '
        'rtbRemoteC
        '
        Me.rtbRemoteC.Location = New System.Drawing.Point(310, 104)
        Me.rtbRemoteC.Name = "rtbRemoteC"
        Me.rtbRemoteC.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbRemoteC.Size = New System.Drawing.Size(135, 20)
        Me.rtbRemoteC.TabIndex = 37
        Me.rtbRemoteC.Text = "add"
        Me.rtbRemoteC.Visible = False
        '
        'rtbPsxC
        '
        Me.rtbPsxC.Location = New System.Drawing.Point(310, 80)
        Me.rtbPsxC.Name = "rtbPsxC"
        Me.rtbPsxC.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbPsxC.Size = New System.Drawing.Size(134, 20)
        Me.rtbPsxC.TabIndex = 36
        Me.rtbPsxC.Text = "add"
        Me.rtbPsxC.Visible = False
        '
        'rtbUartC
        '
        Me.rtbUartC.Location = New System.Drawing.Point(310, 57)
        Me.rtbUartC.Name = "rtbUartC"
        Me.rtbUartC.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbUartC.Size = New System.Drawing.Size(134, 20)
        Me.rtbUartC.TabIndex = 35
        Me.rtbUartC.Text = "add"
        Me.rtbUartC.Visible = False
        '
        'rtbStepper2H
        '
        Me.rtbStepper2H.Location = New System.Drawing.Point(448, 244)
        Me.rtbStepper2H.Name = "rtbStepper2H"
        Me.rtbStepper2H.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbStepper2H.Size = New System.Drawing.Size(135, 20)
        Me.rtbStepper2H.TabIndex = 53
        Me.rtbStepper2H.Text = "add1"
        Me.rtbStepper2H.Visible = False
        '
        'rtbStepper1H
        '
        Me.rtbStepper1H.Location = New System.Drawing.Point(448, 222)
        Me.rtbStepper1H.Name = "rtbStepper1H"
        Me.rtbStepper1H.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbStepper1H.Size = New System.Drawing.Size(135, 20)
        Me.rtbStepper1H.TabIndex = 52
        Me.rtbStepper1H.Text = "add1"
        Me.rtbStepper1H.Visible = False
        '
        'rtbServo4H
        '
        Me.rtbServo4H.Location = New System.Drawing.Point(448, 198)
        Me.rtbServo4H.Name = "rtbServo4H"
        Me.rtbServo4H.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbServo4H.Size = New System.Drawing.Size(134, 20)
        Me.rtbServo4H.TabIndex = 51
        Me.rtbServo4H.Text = "add1"
        Me.rtbServo4H.Visible = False
        '
        'rtbServo3H
        '
        Me.rtbServo3H.Location = New System.Drawing.Point(448, 175)
        Me.rtbServo3H.Name = "rtbServo3H"
        Me.rtbServo3H.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbServo3H.Size = New System.Drawing.Size(134, 20)
        Me.rtbServo3H.TabIndex = 50
        Me.rtbServo3H.Text = "add1"
        Me.rtbServo3H.Visible = False
        '
        'rtbStepper2C
        '
        Me.rtbStepper2C.Location = New System.Drawing.Point(310, 244)
        Me.rtbStepper2C.Name = "rtbStepper2C"
        Me.rtbStepper2C.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbStepper2C.Size = New System.Drawing.Size(135, 20)
        Me.rtbStepper2C.TabIndex = 48
        Me.rtbStepper2C.Text = "add"
        Me.rtbStepper2C.Visible = False
        '
        'rtbStepper1C
        '
        Me.rtbStepper1C.Location = New System.Drawing.Point(310, 222)
        Me.rtbStepper1C.Name = "rtbStepper1C"
        Me.rtbStepper1C.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbStepper1C.Size = New System.Drawing.Size(135, 20)
        Me.rtbStepper1C.TabIndex = 47
        Me.rtbStepper1C.Text = "add"
        Me.rtbStepper1C.Visible = False
        '
        'rtbServo3C
        '
        Me.rtbServo3C.Location = New System.Drawing.Point(310, 175)
        Me.rtbServo3C.Name = "rtbServo3C"
        Me.rtbServo3C.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbServo3C.Size = New System.Drawing.Size(134, 20)
        Me.rtbServo3C.TabIndex = 45
        Me.rtbServo3C.Text = "add"
        Me.rtbServo3C.Visible = False
        '
        'rtbServo4C
        '
        Me.rtbServo4C.Location = New System.Drawing.Point(310, 198)
        Me.rtbServo4C.Name = "rtbServo4C"
        Me.rtbServo4C.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbServo4C.Size = New System.Drawing.Size(134, 20)
        Me.rtbServo4C.TabIndex = 46
        Me.rtbServo4C.Text = "add"
        Me.rtbServo4C.Visible = False
        '
        'rtbUltraSonicH
        '
        Me.rtbUltraSonicH.Location = New System.Drawing.Point(448, 340)
        Me.rtbUltraSonicH.Name = "rtbUltraSonicH"
        Me.rtbUltraSonicH.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbUltraSonicH.Size = New System.Drawing.Size(135, 20)
        Me.rtbUltraSonicH.TabIndex = 61
        Me.rtbUltraSonicH.Text = "add1"
        Me.rtbUltraSonicH.Visible = False
        '
        'rtbSharpH
        '
        Me.rtbSharpH.Location = New System.Drawing.Point(448, 271)
        Me.rtbSharpH.Name = "rtbSharpH"
        Me.rtbSharpH.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbSharpH.Size = New System.Drawing.Size(134, 20)
        Me.rtbSharpH.TabIndex = 58
        Me.rtbSharpH.Text = "add1"
        Me.rtbSharpH.Visible = False
        '
        'rtbUltraSonicC
        '
        Me.rtbUltraSonicC.Location = New System.Drawing.Point(310, 340)
        Me.rtbUltraSonicC.Name = "rtbUltraSonicC"
        Me.rtbUltraSonicC.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbUltraSonicC.Size = New System.Drawing.Size(135, 20)
        Me.rtbUltraSonicC.TabIndex = 57
        Me.rtbUltraSonicC.Text = "add"
        Me.rtbUltraSonicC.Visible = False
        '
        'rtbSharpC
        '
        Me.rtbSharpC.Location = New System.Drawing.Point(310, 271)
        Me.rtbSharpC.Name = "rtbSharpC"
        Me.rtbSharpC.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbSharpC.Size = New System.Drawing.Size(134, 20)
        Me.rtbSharpC.TabIndex = 54
        Me.rtbSharpC.Text = "add"
        Me.rtbSharpC.Visible = False
        '
        'rtbMainH
        '
        Me.rtbMainH.Location = New System.Drawing.Point(307, 392)
        Me.rtbMainH.Name = "rtbMainH"
        Me.rtbMainH.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbMainH.Size = New System.Drawing.Size(135, 26)
        Me.rtbMainH.TabIndex = 72
        Me.rtbMainH.Text = resources.GetString("rtbMainH.Text")
        Me.rtbMainH.Visible = False
        '
        'cmdTest
        '
        Me.cmdTest.Location = New System.Drawing.Point(743, 64)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(63, 31)
        Me.cmdTest.TabIndex = 74
        Me.cmdTest.Text = "Test"
        Me.cmdTest.UseVisualStyleBackColor = True
        Me.cmdTest.Visible = False
        '
        'rtbI2CC
        '
        Me.rtbI2CC.Location = New System.Drawing.Point(310, 297)
        Me.rtbI2CC.Name = "rtbI2CC"
        Me.rtbI2CC.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbI2CC.Size = New System.Drawing.Size(134, 20)
        Me.rtbI2CC.TabIndex = 76
        Me.rtbI2CC.Text = "add"
        Me.rtbI2CC.Visible = False
        '
        'rtbI2CH
        '
        Me.rtbI2CH.Location = New System.Drawing.Point(448, 297)
        Me.rtbI2CH.Name = "rtbI2CH"
        Me.rtbI2CH.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbI2CH.Size = New System.Drawing.Size(134, 20)
        Me.rtbI2CH.TabIndex = 77
        Me.rtbI2CH.Text = "add1"
        Me.rtbI2CH.Visible = False
        '
        'rtbI2CServoC
        '
        Me.rtbI2CServoC.Location = New System.Drawing.Point(310, 321)
        Me.rtbI2CServoC.Name = "rtbI2CServoC"
        Me.rtbI2CServoC.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbI2CServoC.Size = New System.Drawing.Size(134, 20)
        Me.rtbI2CServoC.TabIndex = 78
        Me.rtbI2CServoC.Text = "add"
        Me.rtbI2CServoC.Visible = False
        '
        'rtbI2CServoH
        '
        Me.rtbI2CServoH.Location = New System.Drawing.Point(448, 321)
        Me.rtbI2CServoH.Name = "rtbI2CServoH"
        Me.rtbI2CServoH.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbI2CServoH.Size = New System.Drawing.Size(134, 20)
        Me.rtbI2CServoH.TabIndex = 79
        Me.rtbI2CServoH.Text = "add1"
        Me.rtbI2CServoH.Visible = False
        '
        'rtbIOAC
        '
        Me.rtbIOAC.Location = New System.Drawing.Point(310, 366)
        Me.rtbIOAC.Name = "rtbIOAC"
        Me.rtbIOAC.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbIOAC.Size = New System.Drawing.Size(134, 20)
        Me.rtbIOAC.TabIndex = 80
        Me.rtbIOAC.Text = "add"
        Me.rtbIOAC.Visible = False
        '
        'rtbIOAH
        '
        Me.rtbIOAH.Location = New System.Drawing.Point(448, 366)
        Me.rtbIOAH.Name = "rtbIOAH"
        Me.rtbIOAH.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.rtbIOAH.Size = New System.Drawing.Size(134, 20)
        Me.rtbIOAH.TabIndex = 81
        Me.rtbIOAH.Text = "add1"
        Me.rtbIOAH.Visible = False
        '
        'rtbAllOFiles
        '
        Me.rtbAllOFiles.Location = New System.Drawing.Point(448, 392)
        Me.rtbAllOFiles.Name = "rtbAllOFiles"
        Me.rtbAllOFiles.Size = New System.Drawing.Size(135, 39)
        Me.rtbAllOFiles.TabIndex = 83
        Me.rtbAllOFiles.Text = resources.GetString("rtbAllOFiles.Text")
        Me.rtbAllOFiles.Visible = False
        '
        'txtDbg
        '
        Me.txtDbg.Location = New System.Drawing.Point(588, 104)
        Me.txtDbg.Multiline = True
        Me.txtDbg.Name = "txtDbg"
        Me.txtDbg.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDbg.Size = New System.Drawing.Size(309, 105)
        Me.txtDbg.TabIndex = 85
        Me.txtDbg.Visible = False
        Me.txtDbg.WordWrap = False
        '
        'rtbRandomNumbers
        '
        Me.rtbRandomNumbers.Location = New System.Drawing.Point(448, 440)
        Me.rtbRandomNumbers.Name = "rtbRandomNumbers"
        Me.rtbRandomNumbers.Size = New System.Drawing.Size(134, 28)
        Me.rtbRandomNumbers.TabIndex = 87
        Me.rtbRandomNumbers.Text = resources.GetString("rtbRandomNumbers.Text")
        Me.rtbRandomNumbers.Visible = False
        '
        'prgProgram
        '
        Me.prgProgram.Location = New System.Drawing.Point(297, 24)
        Me.prgProgram.Name = "prgProgram"
        Me.prgProgram.Size = New System.Drawing.Size(245, 24)
        Me.prgProgram.TabIndex = 88
        '
        'tmrPortClose
        '
        Me.tmrPortClose.Interval = 1000
        '
        'tmrMsg
        '
        Me.tmrMsg.Interval = 5000
        '
        'tmrRhinoDetect
        '
        Me.tmrRhinoDetect.Interval = 3000
        '
        'rtbAllHFiles
        '
        Me.rtbAllHFiles.Location = New System.Drawing.Point(307, 420)
        Me.rtbAllHFiles.Name = "rtbAllHFiles"
        Me.rtbAllHFiles.Size = New System.Drawing.Size(121, 30)
        Me.rtbAllHFiles.TabIndex = 96
        Me.rtbAllHFiles.Text = resources.GetString("rtbAllHFiles.Text")
        Me.rtbAllHFiles.Visible = False
        '
        'txtMsg
        '
        Me.txtMsg.BackColor = System.Drawing.Color.Black
        Me.txtMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtMsg.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMsg.ForeColor = System.Drawing.Color.GreenYellow
        Me.txtMsg.Location = New System.Drawing.Point(558, 24)
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.Size = New System.Drawing.Size(703, 24)
        Me.txtMsg.TabIndex = 98
        Me.txtMsg.Text = "Ready"
        Me.txtMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.txtComin)
        Me.GroupBox4.Location = New System.Drawing.Point(1082, 64)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(240, 227)
        Me.GroupBox4.TabIndex = 101
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "MS COmm"
        Me.GroupBox4.Visible = False
        '
        'txtComin
        '
        Me.txtComin.Location = New System.Drawing.Point(15, 19)
        Me.txtComin.Multiline = True
        Me.txtComin.Name = "txtComin"
        Me.txtComin.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComin.Size = New System.Drawing.Size(210, 191)
        Me.txtComin.TabIndex = 0
        '
        'ExamplesGrid
        '
        Me.ExamplesGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ExamplesGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FileName, Me.FilePath})
        Me.ExamplesGrid.Location = New System.Drawing.Point(930, 157)
        Me.ExamplesGrid.Name = "ExamplesGrid"
        Me.ExamplesGrid.Size = New System.Drawing.Size(146, 261)
        Me.ExamplesGrid.TabIndex = 103
        Me.ExamplesGrid.Visible = False
        '
        'FileName
        '
        Me.FileName.HeaderText = "FileName"
        Me.FileName.Name = "FileName"
        '
        'FilePath
        '
        Me.FilePath.HeaderText = "FilePath"
        Me.FilePath.Name = "FilePath"
        '
        'CM1
        '
        Me.CM1.Enabled = True
        Me.CM1.Location = New System.Drawing.Point(1110, 427)
        Me.CM1.Name = "CM1"
        Me.CM1.OcxState = CType(resources.GetObject("CM1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.CM1.Size = New System.Drawing.Size(38, 38)
        Me.CM1.TabIndex = 100
        '
        'Notification
        '
        Me.Notification.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.Notification.Icon = CType(resources.GetObject("Notification.Icon"), System.Drawing.Icon)
        Me.Notification.Text = "Quick C IDE - Rhino"
        Me.Notification.Visible = True
        '
        'mdiMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1360, 637)
        Me.Controls.Add(Me.CM1)
        Me.Controls.Add(Me.ExamplesGrid)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.txtMsg)
        Me.Controls.Add(Me.rtbAllHFiles)
        Me.Controls.Add(Me.prgProgram)
        Me.Controls.Add(Me.rtbRandomNumbers)
        Me.Controls.Add(Me.txtDbg)
        Me.Controls.Add(Me.rtbAllOFiles)
        Me.Controls.Add(Me.rtbIOAH)
        Me.Controls.Add(Me.rtbIOAC)
        Me.Controls.Add(Me.rtbI2CServoH)
        Me.Controls.Add(Me.rtbI2CServoC)
        Me.Controls.Add(Me.rtbI2CH)
        Me.Controls.Add(Me.rtbI2CC)
        Me.Controls.Add(Me.cmdTest)
        Me.Controls.Add(Me.rtbMainH)
        Me.Controls.Add(Me.rtbUltraSonicH)
        Me.Controls.Add(Me.rtbSharpH)
        Me.Controls.Add(Me.rtbUltraSonicC)
        Me.Controls.Add(Me.rtbSharpC)
        Me.Controls.Add(Me.rtbStepper2H)
        Me.Controls.Add(Me.rtbStepper1H)
        Me.Controls.Add(Me.rtbServo4H)
        Me.Controls.Add(Me.rtbServo3H)
        Me.Controls.Add(Me.rtbStepper2C)
        Me.Controls.Add(Me.rtbStepper1C)
        Me.Controls.Add(Me.rtbServo3C)
        Me.Controls.Add(Me.rtbServo4C)
        Me.Controls.Add(Me.rtbServo2H)
        Me.Controls.Add(Me.grdResForSave)
        Me.Controls.Add(Me.rtbServo1H)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.rtbRemoteH)
        Me.Controls.Add(Me.rtbPsxH)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.rtbUartH)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.rtbServo2C)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.rtbServo1C)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.rtbRemoteC)
        Me.Controls.Add(Me.rtbUartC)
        Me.Controls.Add(Me.rtbPsxC)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "mdiMain"
        Me.Text = "Quick C IDE - Rhino, Beta 3.22"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.grdResForSave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.ExamplesGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CM1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
