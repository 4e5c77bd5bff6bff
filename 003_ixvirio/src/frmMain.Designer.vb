Partial Class frmMain
    Inherits System.Windows.Forms.Form
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenBankFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GenerateRandomPatchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewBankToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveBankToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.RequestDumpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendBankToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewTrigerMappingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadTriggerMappingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveTriggerMappingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuickLearnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BrowserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatchCenterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DrumMapsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpTextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutPAPalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditPatchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SwapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoadfromFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.SavePatchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveSnapshotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveArpPatternToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.LearnTriggerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearTriggerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.SharePatchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmbbank = New System.Windows.Forms.ComboBox()
        Me.btnLoadBank = New System.Windows.Forms.Button()
        Me.btnBankNew = New System.Windows.Forms.Button()
        Me.btnCancelEdit = New System.Windows.Forms.Button()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnbDump = New System.Windows.Forms.Button()
        Me.btnbSend = New System.Windows.Forms.Button()
        Me.bnkdel = New System.Windows.Forms.Button()
        Me.cbxbuffer = New System.Windows.Forms.CheckBox()
        Me.cbxrename = New System.Windows.Forms.CheckBox()
        Me.CbxWrite = New System.Windows.Forms.CheckBox()
        Me.uRandom = New System.Windows.Forms.CheckBox()
        Me.arpOff = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.cbxEditorMode = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.CheckBox18 = New System.Windows.Forms.CheckBox()
        Me.CheckBox19 = New System.Windows.Forms.CheckBox()
        Me.cmbBrowser = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.lblbank = New System.Windows.Forms.Label()
        Me.footer = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbCat = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.brandom = New System.Windows.Forms.Button()
        Me.lblPatch = New System.Windows.Forms.Label()
        Me.bprogress = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pcontainer = New System.Windows.Forms.Panel()
        Me.lediting = New System.Windows.Forms.Label()
        Me.browser = New System.Windows.Forms.SplitContainer()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.tFind = New System.Windows.Forms.TextBox()
        Me.laballist = New System.Windows.Forms.Label()
        Me.cmbKind = New System.Windows.Forms.ComboBox()
        Me.FLB = New System.Windows.Forms.FlowLayoutPanel()
        Me.FLP = New System.Windows.Forms.FlowLayoutPanel()
        Me.header = New System.Windows.Forms.Panel()
        Me.ldemo = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ltop = New System.Windows.Forms.Label()
        Me.rMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.UseAdvancedRandomizerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.PreInitialzePatchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoTuneOscilllatorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PITCHToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OSCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EGAmpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EGFilterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VCFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VCAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LFOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GLIDEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MODMATRIXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RememberSendPerPatchVolumeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditProfileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UuseDPIFIXToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlickerButton1 = New ixvirio.FlickerButton()
        Me.MenuStrip1.SuspendLayout()
        Me.cMenu.SuspendLayout()
        Me.footer.SuspendLayout()
        Me.pcontainer.SuspendLayout()
        CType(Me.browser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.browser.Panel1.SuspendLayout()
        Me.browser.Panel2.SuspendLayout()
        Me.browser.SuspendLayout()
        Me.FLB.SuspendLayout()
        Me.FLP.SuspendLayout()
        Me.header.SuspendLayout()
        Me.rMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.ViewToolStripMenuItem, Me.ToolStripMenuItem1, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(5, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(964, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenBankFolderToolStripMenuItem, Me.GenerateRandomPatchToolStripMenuItem, Me.ToolStripSeparator4, Me.NewBankToolStripMenuItem, Me.SaveBankToolStripMenuItem, Me.ToolStripSeparator7, Me.RequestDumpToolStripMenuItem, Me.SendBankToolStripMenuItem, Me.ToolStripSeparator5, Me.NewTrigerMappingToolStripMenuItem, Me.LoadTriggerMappingToolStripMenuItem, Me.SaveTriggerMappingToolStripMenuItem, Me.ToolStripSeparator6, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'OpenBankFolderToolStripMenuItem
        '
        Me.OpenBankFolderToolStripMenuItem.Name = "OpenBankFolderToolStripMenuItem"
        Me.OpenBankFolderToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.OpenBankFolderToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.OpenBankFolderToolStripMenuItem.Text = "Open Bank Folder"
        '
        'GenerateRandomPatchToolStripMenuItem
        '
        Me.GenerateRandomPatchToolStripMenuItem.Name = "GenerateRandomPatchToolStripMenuItem"
        Me.GenerateRandomPatchToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.GenerateRandomPatchToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.GenerateRandomPatchToolStripMenuItem.Text = "Generate Random Patch"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(263, 6)
        '
        'NewBankToolStripMenuItem
        '
        Me.NewBankToolStripMenuItem.Name = "NewBankToolStripMenuItem"
        Me.NewBankToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewBankToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.NewBankToolStripMenuItem.Text = "New Bank"
        '
        'SaveBankToolStripMenuItem
        '
        Me.SaveBankToolStripMenuItem.Name = "SaveBankToolStripMenuItem"
        Me.SaveBankToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveBankToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.SaveBankToolStripMenuItem.Text = "Save Bank"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(263, 6)
        '
        'RequestDumpToolStripMenuItem
        '
        Me.RequestDumpToolStripMenuItem.Name = "RequestDumpToolStripMenuItem"
        Me.RequestDumpToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.RequestDumpToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.RequestDumpToolStripMenuItem.Text = "Request Dump"
        '
        'SendBankToolStripMenuItem
        '
        Me.SendBankToolStripMenuItem.Name = "SendBankToolStripMenuItem"
        Me.SendBankToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.SendBankToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.SendBankToolStripMenuItem.Text = "Send Bank"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(263, 6)
        '
        'NewTrigerMappingToolStripMenuItem
        '
        Me.NewTrigerMappingToolStripMenuItem.Name = "NewTrigerMappingToolStripMenuItem"
        Me.NewTrigerMappingToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewTrigerMappingToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.NewTrigerMappingToolStripMenuItem.Text = "New Triger Mapping"
        '
        'LoadTriggerMappingToolStripMenuItem
        '
        Me.LoadTriggerMappingToolStripMenuItem.Name = "LoadTriggerMappingToolStripMenuItem"
        Me.LoadTriggerMappingToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.LoadTriggerMappingToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.LoadTriggerMappingToolStripMenuItem.Text = "Load Trigger Mapping"
        '
        'SaveTriggerMappingToolStripMenuItem
        '
        Me.SaveTriggerMappingToolStripMenuItem.Name = "SaveTriggerMappingToolStripMenuItem"
        Me.SaveTriggerMappingToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveTriggerMappingToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.SaveTriggerMappingToolStripMenuItem.Text = "Save Trigger Mapping"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(263, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(266, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.QuickLearnToolStripMenuItem, Me.RememberSendPerPatchVolumeToolStripMenuItem, Me.EditProfileToolStripMenuItem, Me.UuseDPIFIXToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(259, 22)
        Me.ToolStripMenuItem2.Text = "Midi Setup"
        '
        'QuickLearnToolStripMenuItem
        '
        Me.QuickLearnToolStripMenuItem.CheckOnClick = True
        Me.QuickLearnToolStripMenuItem.Name = "QuickLearnToolStripMenuItem"
        Me.QuickLearnToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.QuickLearnToolStripMenuItem.Text = "QuickLearn"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BrowserToolStripMenuItem, Me.PatchCenterToolStripMenuItem, Me.DrumMapsToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'BrowserToolStripMenuItem
        '
        Me.BrowserToolStripMenuItem.Name = "BrowserToolStripMenuItem"
        Me.BrowserToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.BrowserToolStripMenuItem.ShowShortcutKeys = False
        Me.BrowserToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.BrowserToolStripMenuItem.Text = "Browser F2"
        '
        'PatchCenterToolStripMenuItem
        '
        Me.PatchCenterToolStripMenuItem.Name = "PatchCenterToolStripMenuItem"
        Me.PatchCenterToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.PatchCenterToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.PatchCenterToolStripMenuItem.Text = "Patch Central"
        '
        'DrumMapsToolStripMenuItem
        '
        Me.DrumMapsToolStripMenuItem.Name = "DrumMapsToolStripMenuItem"
        Me.DrumMapsToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.DrumMapsToolStripMenuItem.Text = "Drum Maps"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(12, 20)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem, Me.HelpTextToolStripMenuItem, Me.AboutPAPalToolStripMenuItem, Me.CheckForUpdatesToolStripMenuItem})
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'HelpTextToolStripMenuItem
        '
        Me.HelpTextToolStripMenuItem.Name = "HelpTextToolStripMenuItem"
        Me.HelpTextToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.HelpTextToolStripMenuItem.Text = "Help Text"
        '
        'AboutPAPalToolStripMenuItem
        '
        Me.AboutPAPalToolStripMenuItem.Name = "AboutPAPalToolStripMenuItem"
        Me.AboutPAPalToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.AboutPAPalToolStripMenuItem.Text = "About Pulse 2 Librarian"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for Updates"
        '
        'cMenu
        '
        Me.cMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CategoryToolStripMenuItem, Me.EditPatchToolStripMenuItem, Me.mEdit, Me.ToolStripSeparator2, Me.CopyToolStripMenuItem, Me.SwapToolStripMenuItem, Me.CutToolStripMenuItem, Me.mDelete, Me.ToolStripSeparator1, Me.PasteToolStripMenuItem, Me.mnuLoadfromFile, Me.SavePatchToolStripMenuItem, Me.SaveSnapshotToolStripMenuItem, Me.SaveArpPatternToolStripMenuItem, Me.ToolStripSeparator3, Me.LearnTriggerToolStripMenuItem, Me.ClearTriggerToolStripMenuItem, Me.ToolStripSeparator8, Me.SharePatchToolStripMenuItem})
        Me.cMenu.Name = "cMenu"
        Me.cMenu.Size = New System.Drawing.Size(162, 358)
        '
        'CategoryToolStripMenuItem
        '
        Me.CategoryToolStripMenuItem.Name = "CategoryToolStripMenuItem"
        Me.CategoryToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.CategoryToolStripMenuItem.Text = "Category"
        '
        'EditPatchToolStripMenuItem
        '
        Me.EditPatchToolStripMenuItem.Name = "EditPatchToolStripMenuItem"
        Me.EditPatchToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.EditPatchToolStripMenuItem.Text = "Edit Patch"
        '
        'mEdit
        '
        Me.mEdit.Name = "mEdit"
        Me.mEdit.Size = New System.Drawing.Size(161, 22)
        Me.mEdit.Text = "Rename"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(158, 6)
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'SwapToolStripMenuItem
        '
        Me.SwapToolStripMenuItem.Name = "SwapToolStripMenuItem"
        Me.SwapToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.SwapToolStripMenuItem.Text = "Swap"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.CutToolStripMenuItem.Text = "Move"
        '
        'mDelete
        '
        Me.mDelete.Name = "mDelete"
        Me.mDelete.Size = New System.Drawing.Size(161, 22)
        Me.mDelete.Text = "Delete"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(158, 6)
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.PasteToolStripMenuItem.Text = "Get Edit Buffer"
        '
        'mnuLoadfromFile
        '
        Me.mnuLoadfromFile.Name = "mnuLoadfromFile"
        Me.mnuLoadfromFile.Size = New System.Drawing.Size(161, 22)
        Me.mnuLoadfromFile.Text = "Load From File"
        '
        'SavePatchToolStripMenuItem
        '
        Me.SavePatchToolStripMenuItem.Name = "SavePatchToolStripMenuItem"
        Me.SavePatchToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.SavePatchToolStripMenuItem.Text = "Save Patch"
        '
        'SaveSnapshotToolStripMenuItem
        '
        Me.SaveSnapshotToolStripMenuItem.Name = "SaveSnapshotToolStripMenuItem"
        Me.SaveSnapshotToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.SaveSnapshotToolStripMenuItem.Text = "Save Snapshot"
        '
        'SaveArpPatternToolStripMenuItem
        '
        Me.SaveArpPatternToolStripMenuItem.Name = "SaveArpPatternToolStripMenuItem"
        Me.SaveArpPatternToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.SaveArpPatternToolStripMenuItem.Text = "Save Arp Pattern"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(158, 6)
        '
        'LearnTriggerToolStripMenuItem
        '
        Me.LearnTriggerToolStripMenuItem.Name = "LearnTriggerToolStripMenuItem"
        Me.LearnTriggerToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.LearnTriggerToolStripMenuItem.Text = "Learn Trigger"
        '
        'ClearTriggerToolStripMenuItem
        '
        Me.ClearTriggerToolStripMenuItem.Name = "ClearTriggerToolStripMenuItem"
        Me.ClearTriggerToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ClearTriggerToolStripMenuItem.Text = "Clear Trigger"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(158, 6)
        '
        'SharePatchToolStripMenuItem
        '
        Me.SharePatchToolStripMenuItem.Name = "SharePatchToolStripMenuItem"
        Me.SharePatchToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.SharePatchToolStripMenuItem.Text = "Share Patch "
        '
        'cmbbank
        '
        Me.cmbbank.BackColor = System.Drawing.Color.OliveDrab
        Me.cmbbank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbank.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbbank.ForeColor = System.Drawing.Color.LightYellow
        Me.cmbbank.FormattingEnabled = True
        Me.cmbbank.Location = New System.Drawing.Point(8, 37)
        Me.cmbbank.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmbbank.Name = "cmbbank"
        Me.cmbbank.Size = New System.Drawing.Size(166, 24)
        Me.cmbbank.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.cmbbank, "Select the bank To Load")
        '
        'btnLoadBank
        '
        Me.btnLoadBank.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.btnLoadBank.FlatAppearance.BorderSize = 0
        Me.btnLoadBank.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.btnLoadBank.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLoadBank.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadBank.ForeColor = System.Drawing.Color.YellowGreen
        Me.btnLoadBank.Location = New System.Drawing.Point(61, 7)
        Me.btnLoadBank.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnLoadBank.Name = "btnLoadBank"
        Me.btnLoadBank.Size = New System.Drawing.Size(74, 28)
        Me.btnLoadBank.TabIndex = 16
        Me.btnLoadBank.Text = "ReLoad"
        Me.ToolTip1.SetToolTip(Me.btnLoadBank, "Reloaded Currently Selected Bank")
        Me.btnLoadBank.UseVisualStyleBackColor = False
        '
        'btnBankNew
        '
        Me.btnBankNew.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.btnBankNew.FlatAppearance.BorderSize = 0
        Me.btnBankNew.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.btnBankNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBankNew.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBankNew.ForeColor = System.Drawing.Color.YellowGreen
        Me.btnBankNew.Location = New System.Drawing.Point(262, 35)
        Me.btnBankNew.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnBankNew.Name = "btnBankNew"
        Me.btnBankNew.Size = New System.Drawing.Size(74, 28)
        Me.btnBankNew.TabIndex = 18
        Me.btnBankNew.Text = "New"
        Me.ToolTip1.SetToolTip(Me.btnBankNew, "Creates a New Bank")
        Me.btnBankNew.UseVisualStyleBackColor = False
        '
        'btnCancelEdit
        '
        Me.btnCancelEdit.BackColor = System.Drawing.Color.DimGray
        Me.btnCancelEdit.Enabled = False
        Me.btnCancelEdit.FlatAppearance.BorderSize = 0
        Me.btnCancelEdit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.btnCancelEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancelEdit.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancelEdit.ForeColor = System.Drawing.Color.Beige
        Me.btnCancelEdit.Location = New System.Drawing.Point(599, 6)
        Me.btnCancelEdit.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnCancelEdit.Name = "btnCancelEdit"
        Me.btnCancelEdit.Size = New System.Drawing.Size(82, 23)
        Me.btnCancelEdit.TabIndex = 5
        Me.btnCancelEdit.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.btnCancelEdit, "Cancels Current edit Operation")
        Me.btnCancelEdit.UseVisualStyleBackColor = False
        Me.btnCancelEdit.Visible = False
        '
        'btnsave
        '
        Me.btnsave.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.btnsave.FlatAppearance.BorderSize = 0
        Me.btnsave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.btnsave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsave.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsave.ForeColor = System.Drawing.Color.YellowGreen
        Me.btnsave.Location = New System.Drawing.Point(343, 35)
        Me.btnsave.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(68, 28)
        Me.btnsave.TabIndex = 20
        Me.btnsave.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.btnsave, "Saves Currently Loaded Bank")
        Me.btnsave.UseVisualStyleBackColor = False
        '
        'btnbDump
        '
        Me.btnbDump.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnbDump.FlatAppearance.BorderSize = 0
        Me.btnbDump.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Tomato
        Me.btnbDump.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnbDump.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnbDump.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.btnbDump.Location = New System.Drawing.Point(498, 35)
        Me.btnbDump.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnbDump.Name = "btnbDump"
        Me.btnbDump.Size = New System.Drawing.Size(110, 28)
        Me.btnbDump.TabIndex = 21
        Me.btnbDump.Text = "Request Dump"
        Me.ToolTip1.SetToolTip(Me.btnbDump, "Gets Complete Bank Dump from Pulse2")
        Me.btnbDump.UseVisualStyleBackColor = False
        '
        'btnbSend
        '
        Me.btnbSend.BackColor = System.Drawing.Color.RoyalBlue
        Me.btnbSend.FlatAppearance.BorderSize = 0
        Me.btnbSend.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Tomato
        Me.btnbSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnbSend.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnbSend.ForeColor = System.Drawing.Color.PaleTurquoise
        Me.btnbSend.Location = New System.Drawing.Point(613, 35)
        Me.btnbSend.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnbSend.Name = "btnbSend"
        Me.btnbSend.Size = New System.Drawing.Size(110, 28)
        Me.btnbSend.TabIndex = 22
        Me.btnbSend.Text = "Send Bank"
        Me.ToolTip1.SetToolTip(Me.btnbSend, "Writes Current bank to Pulse 2")
        Me.btnbSend.UseVisualStyleBackColor = False
        '
        'bnkdel
        '
        Me.bnkdel.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.bnkdel.FlatAppearance.BorderSize = 0
        Me.bnkdel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Crimson
        Me.bnkdel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bnkdel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bnkdel.ForeColor = System.Drawing.Color.PaleGoldenrod
        Me.bnkdel.Location = New System.Drawing.Point(418, 35)
        Me.bnkdel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.bnkdel.Name = "bnkdel"
        Me.bnkdel.Size = New System.Drawing.Size(74, 28)
        Me.bnkdel.TabIndex = 24
        Me.bnkdel.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.bnkdel, "Delete the Bank from Disk")
        Me.bnkdel.UseVisualStyleBackColor = False
        '
        'cbxbuffer
        '
        Me.cbxbuffer.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxbuffer.AutoSize = True
        Me.cbxbuffer.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.cbxbuffer.FlatAppearance.BorderSize = 0
        Me.cbxbuffer.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.cbxbuffer.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.cbxbuffer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxbuffer.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxbuffer.ForeColor = System.Drawing.Color.Cornsilk
        Me.cbxbuffer.Location = New System.Drawing.Point(12, 43)
        Me.cbxbuffer.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbxbuffer.Name = "cbxbuffer"
        Me.cbxbuffer.Size = New System.Drawing.Size(150, 23)
        Me.cbxbuffer.TabIndex = 15
        Me.cbxbuffer.Text = "Receive Buffer Mode"
        Me.ToolTip1.SetToolTip(Me.cbxbuffer, "Buttons become edit Buffer Receivers")
        Me.cbxbuffer.UseVisualStyleBackColor = False
        '
        'cbxrename
        '
        Me.cbxrename.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxrename.AutoSize = True
        Me.cbxrename.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.cbxrename.Checked = True
        Me.cbxrename.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxrename.FlatAppearance.BorderSize = 0
        Me.cbxrename.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.cbxrename.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.cbxrename.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxrename.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxrename.ForeColor = System.Drawing.Color.Cornsilk
        Me.cbxrename.Location = New System.Drawing.Point(391, 43)
        Me.cbxrename.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbxrename.Name = "cbxrename"
        Me.cbxrename.Size = New System.Drawing.Size(174, 23)
        Me.cbxrename.TabIndex = 14
        Me.cbxrename.Text = "Auto Rename Snapshots"
        Me.ToolTip1.SetToolTip(Me.cbxrename, "Adds _ to snapshot filename so it does not get overwritten")
        Me.cbxrename.UseVisualStyleBackColor = False
        '
        'CbxWrite
        '
        Me.CbxWrite.Appearance = System.Windows.Forms.Appearance.Button
        Me.CbxWrite.AutoSize = True
        Me.CbxWrite.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CbxWrite.FlatAppearance.BorderSize = 0
        Me.CbxWrite.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.CbxWrite.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.CbxWrite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CbxWrite.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbxWrite.ForeColor = System.Drawing.Color.Cornsilk
        Me.CbxWrite.Location = New System.Drawing.Point(272, 42)
        Me.CbxWrite.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CbxWrite.Name = "CbxWrite"
        Me.CbxWrite.Size = New System.Drawing.Size(111, 23)
        Me.CbxWrite.TabIndex = 13
        Me.CbxWrite.Text = "Write To Pulse"
        Me.ToolTip1.SetToolTip(Me.CbxWrite, "When Checked the Clicked Patch Will be Written to Pulse  2 Location instead of E" &
        "dit Buffer    ")
        Me.CbxWrite.UseVisualStyleBackColor = False
        '
        'uRandom
        '
        Me.uRandom.Appearance = System.Windows.Forms.Appearance.Button
        Me.uRandom.AutoSize = True
        Me.uRandom.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.uRandom.Checked = True
        Me.uRandom.CheckState = System.Windows.Forms.CheckState.Checked
        Me.uRandom.FlatAppearance.BorderSize = 0
        Me.uRandom.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.uRandom.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.uRandom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.uRandom.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.uRandom.ForeColor = System.Drawing.Color.Cornsilk
        Me.uRandom.Location = New System.Drawing.Point(681, 43)
        Me.uRandom.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.uRandom.Name = "uRandom"
        Me.uRandom.Size = New System.Drawing.Size(166, 23)
        Me.uRandom.TabIndex = 18
        Me.uRandom.Text = "Unique Random Names"
        Me.ToolTip1.SetToolTip(Me.uRandom, "Generates Unique Preset Name if Edit Buffer Name is Random")
        Me.uRandom.UseVisualStyleBackColor = False
        '
        'arpOff
        '
        Me.arpOff.Appearance = System.Windows.Forms.Appearance.Button
        Me.arpOff.AutoSize = True
        Me.arpOff.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.arpOff.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.arpOff.FlatAppearance.CheckedBackColor = System.Drawing.Color.Crimson
        Me.arpOff.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.arpOff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.arpOff.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.arpOff.ForeColor = System.Drawing.Color.Cornsilk
        Me.arpOff.Location = New System.Drawing.Point(775, 14)
        Me.arpOff.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.arpOff.Name = "arpOff"
        Me.arpOff.Size = New System.Drawing.Size(64, 23)
        Me.arpOff.TabIndex = 19
        Me.arpOff.Text = "ARP ON"
        Me.ToolTip1.SetToolTip(Me.arpOff, "Turns Arp ON / OFF for Patches")
        Me.arpOff.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        Me.CheckBox1.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox1.BackColor = System.Drawing.Color.DarkRed
        Me.CheckBox1.FlatAppearance.BorderSize = 0
        Me.CheckBox1.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.CheckBox1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.CheckBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.Cornsilk
        Me.CheckBox1.Location = New System.Drawing.Point(4, 3)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(170, 40)
        Me.CheckBox1.TabIndex = 14
        Me.CheckBox1.Text = "Write To Pulse"
        Me.ToolTip1.SetToolTip(Me.CheckBox1, "When Checked the Clicked Patch Will be Written to Pulse  2 Location instead of E" &
        "dit Buffer    ")
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'CheckBox2
        '
        Me.CheckBox2.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox2.BackColor = System.Drawing.Color.DarkRed
        Me.CheckBox2.FlatAppearance.BorderSize = 0
        Me.CheckBox2.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.CheckBox2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.CheckBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.Cornsilk
        Me.CheckBox2.Location = New System.Drawing.Point(4, 49)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(170, 40)
        Me.CheckBox2.TabIndex = 15
        Me.CheckBox2.Text = "Write To Pulse"
        Me.ToolTip1.SetToolTip(Me.CheckBox2, "When Checked the Clicked Patch Will be Written to Pulse  2 Location instead of E" &
        "dit Buffer    ")
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'CheckBox3
        '
        Me.CheckBox3.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox3.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CheckBox3.FlatAppearance.BorderSize = 0
        Me.CheckBox3.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.CheckBox3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.CheckBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.Color.Cornsilk
        Me.CheckBox3.Location = New System.Drawing.Point(4, 95)
        Me.CheckBox3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(170, 40)
        Me.CheckBox3.TabIndex = 16
        Me.CheckBox3.Text = "Write To Pulse"
        Me.ToolTip1.SetToolTip(Me.CheckBox3, "When Checked the Clicked Patch Will be Written to Pulse  2 Location instead of E" &
        "dit Buffer    ")
        Me.CheckBox3.UseVisualStyleBackColor = False
        '
        'CheckBox4
        '
        Me.CheckBox4.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox4.BackColor = System.Drawing.Color.DarkRed
        Me.CheckBox4.FlatAppearance.BorderSize = 0
        Me.CheckBox4.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.CheckBox4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.CheckBox4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.ForeColor = System.Drawing.Color.Cornsilk
        Me.CheckBox4.Location = New System.Drawing.Point(4, 141)
        Me.CheckBox4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(170, 40)
        Me.CheckBox4.TabIndex = 17
        Me.CheckBox4.Text = "Write To Pulse"
        Me.ToolTip1.SetToolTip(Me.CheckBox4, "When Checked the Clicked Patch Will be Written to Pulse  2 Location instead of E" &
        "dit Buffer    ")
        Me.CheckBox4.UseVisualStyleBackColor = False
        '
        'CheckBox5
        '
        Me.CheckBox5.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox5.BackColor = System.Drawing.Color.Thistle
        Me.CheckBox5.FlatAppearance.BorderSize = 0
        Me.CheckBox5.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.CheckBox5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.CheckBox5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox5.ForeColor = System.Drawing.Color.Cornsilk
        Me.CheckBox5.Location = New System.Drawing.Point(4, 187)
        Me.CheckBox5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(170, 40)
        Me.CheckBox5.TabIndex = 18
        Me.CheckBox5.Text = "Write To Pulse"
        Me.ToolTip1.SetToolTip(Me.CheckBox5, "When Checked the Clicked Patch Will be Written to Pulse  2 Location instead of E" &
        "dit Buffer    ")
        Me.CheckBox5.UseVisualStyleBackColor = False
        '
        'cbxEditorMode
        '
        Me.cbxEditorMode.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbxEditorMode.AutoSize = True
        Me.cbxEditorMode.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.cbxEditorMode.FlatAppearance.BorderSize = 0
        Me.cbxEditorMode.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.cbxEditorMode.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.cbxEditorMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbxEditorMode.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbxEditorMode.ForeColor = System.Drawing.Color.Cornsilk
        Me.cbxEditorMode.Location = New System.Drawing.Point(170, 42)
        Me.cbxEditorMode.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cbxEditorMode.Name = "cbxEditorMode"
        Me.cbxEditorMode.Size = New System.Drawing.Size(94, 23)
        Me.cbxEditorMode.TabIndex = 22
        Me.cbxEditorMode.Text = "Editor Mode"
        Me.ToolTip1.SetToolTip(Me.cbxEditorMode, "Clicking on Patch Opens Editor")
        Me.cbxEditorMode.UseVisualStyleBackColor = False
        '
        'CheckBox6
        '
        Me.CheckBox6.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox6.BackColor = System.Drawing.Color.DarkRed
        Me.CheckBox6.FlatAppearance.BorderSize = 0
        Me.CheckBox6.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.CheckBox6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.CheckBox6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox6.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox6.ForeColor = System.Drawing.Color.Cornsilk
        Me.CheckBox6.Location = New System.Drawing.Point(4, 233)
        Me.CheckBox6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(170, 40)
        Me.CheckBox6.TabIndex = 19
        Me.CheckBox6.Text = "Write To Pulse"
        Me.ToolTip1.SetToolTip(Me.CheckBox6, "When Checked the Clicked Patch Will be Written to Pulse  2 Location instead of E" &
        "dit Buffer    ")
        Me.CheckBox6.UseVisualStyleBackColor = False
        '
        'CheckBox7
        '
        Me.CheckBox7.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox7.BackColor = System.Drawing.Color.DarkRed
        Me.CheckBox7.FlatAppearance.BorderSize = 0
        Me.CheckBox7.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.CheckBox7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.CheckBox7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox7.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox7.ForeColor = System.Drawing.Color.Cornsilk
        Me.CheckBox7.Location = New System.Drawing.Point(4, 279)
        Me.CheckBox7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(170, 40)
        Me.CheckBox7.TabIndex = 20
        Me.CheckBox7.Text = "Write To Pulse"
        Me.ToolTip1.SetToolTip(Me.CheckBox7, "When Checked the Clicked Patch Will be Written to Pulse  2 Location instead of E" &
        "dit Buffer    ")
        Me.CheckBox7.UseVisualStyleBackColor = False
        '
        'CheckBox8
        '
        Me.CheckBox8.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox8.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CheckBox8.FlatAppearance.BorderSize = 0
        Me.CheckBox8.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.CheckBox8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.CheckBox8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox8.ForeColor = System.Drawing.Color.Cornsilk
        Me.CheckBox8.Location = New System.Drawing.Point(4, 325)
        Me.CheckBox8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(170, 40)
        Me.CheckBox8.TabIndex = 21
        Me.CheckBox8.Text = "Write To Pulse"
        Me.ToolTip1.SetToolTip(Me.CheckBox8, "When Checked the Clicked Patch Will be Written to Pulse  2 Location instead of E" &
        "dit Buffer    ")
        Me.CheckBox8.UseVisualStyleBackColor = False
        '
        'CheckBox9
        '
        Me.CheckBox9.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox9.BackColor = System.Drawing.Color.DarkRed
        Me.CheckBox9.FlatAppearance.BorderSize = 0
        Me.CheckBox9.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.CheckBox9.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.CheckBox9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox9.ForeColor = System.Drawing.Color.Cornsilk
        Me.CheckBox9.Location = New System.Drawing.Point(4, 371)
        Me.CheckBox9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(170, 40)
        Me.CheckBox9.TabIndex = 22
        Me.CheckBox9.Text = "Write To Pulse"
        Me.ToolTip1.SetToolTip(Me.CheckBox9, "When Checked the Clicked Patch Will be Written to Pulse  2 Location instead of E" &
        "dit Buffer    ")
        Me.CheckBox9.UseVisualStyleBackColor = False
        '
        'CheckBox10
        '
        Me.CheckBox10.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox10.BackColor = System.Drawing.Color.DarkRed
        Me.CheckBox10.FlatAppearance.BorderSize = 0
        Me.CheckBox10.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.CheckBox10.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.CheckBox10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox10.ForeColor = System.Drawing.Color.Cornsilk
        Me.CheckBox10.Location = New System.Drawing.Point(4, 417)
        Me.CheckBox10.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(170, 40)
        Me.CheckBox10.TabIndex = 23
        Me.CheckBox10.Text = "Write To Pulse"
        Me.ToolTip1.SetToolTip(Me.CheckBox10, "When Checked the Clicked Patch Will be Written to Pulse  2 Location instead of E" &
        "dit Buffer    ")
        Me.CheckBox10.UseVisualStyleBackColor = False
        '
        'CheckBox11
        '
        Me.CheckBox11.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox11.BackColor = System.Drawing.Color.DarkRed
        Me.CheckBox11.FlatAppearance.BorderSize = 0
        Me.CheckBox11.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.CheckBox11.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.CheckBox11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox11.ForeColor = System.Drawing.Color.Cornsilk
        Me.CheckBox11.Location = New System.Drawing.Point(4, 3)
        Me.CheckBox11.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(170, 40)
        Me.CheckBox11.TabIndex = 17
        Me.CheckBox11.Text = "Write To Pulse"
        Me.ToolTip1.SetToolTip(Me.CheckBox11, "When Checked the Clicked Patch Will be Written to Pulse  2 Location instead of E" &
        "dit Buffer    ")
        Me.CheckBox11.UseVisualStyleBackColor = False
        '
        'CheckBox12
        '
        Me.CheckBox12.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox12.BackColor = System.Drawing.Color.DarkRed
        Me.CheckBox12.FlatAppearance.BorderSize = 0
        Me.CheckBox12.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.CheckBox12.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.CheckBox12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox12.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox12.ForeColor = System.Drawing.Color.Cornsilk
        Me.CheckBox12.Location = New System.Drawing.Point(4, 49)
        Me.CheckBox12.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CheckBox12.Name = "CheckBox12"
        Me.CheckBox12.Size = New System.Drawing.Size(170, 40)
        Me.CheckBox12.TabIndex = 18
        Me.CheckBox12.Text = "Write To Pulse"
        Me.ToolTip1.SetToolTip(Me.CheckBox12, "When Checked the Clicked Patch Will be Written to Pulse  2 Location instead of E" &
        "dit Buffer    ")
        Me.CheckBox12.UseVisualStyleBackColor = False
        '
        'CheckBox13
        '
        Me.CheckBox13.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox13.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CheckBox13.FlatAppearance.BorderSize = 0
        Me.CheckBox13.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.CheckBox13.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.CheckBox13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox13.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox13.ForeColor = System.Drawing.Color.Cornsilk
        Me.CheckBox13.Location = New System.Drawing.Point(4, 95)
        Me.CheckBox13.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.Size = New System.Drawing.Size(170, 40)
        Me.CheckBox13.TabIndex = 19
        Me.CheckBox13.Text = "Write To Pulse"
        Me.ToolTip1.SetToolTip(Me.CheckBox13, "When Checked the Clicked Patch Will be Written to Pulse  2 Location instead of E" &
        "dit Buffer    ")
        Me.CheckBox13.UseVisualStyleBackColor = False
        '
        'CheckBox16
        '
        Me.CheckBox16.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox16.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CheckBox16.FlatAppearance.BorderSize = 0
        Me.CheckBox16.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.CheckBox16.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.CheckBox16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox16.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox16.ForeColor = System.Drawing.Color.Cornsilk
        Me.CheckBox16.Location = New System.Drawing.Point(4, 141)
        Me.CheckBox16.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.Size = New System.Drawing.Size(170, 40)
        Me.CheckBox16.TabIndex = 22
        Me.CheckBox16.Text = "Write To Pulse"
        Me.ToolTip1.SetToolTip(Me.CheckBox16, "When Checked the Clicked Patch Will be Written to Pulse  2 Location instead of E" &
        "dit Buffer    ")
        Me.CheckBox16.UseVisualStyleBackColor = False
        '
        'CheckBox17
        '
        Me.CheckBox17.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox17.BackColor = System.Drawing.Color.DarkRed
        Me.CheckBox17.FlatAppearance.BorderSize = 0
        Me.CheckBox17.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.CheckBox17.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.CheckBox17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox17.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox17.ForeColor = System.Drawing.Color.Cornsilk
        Me.CheckBox17.Location = New System.Drawing.Point(4, 187)
        Me.CheckBox17.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.Size = New System.Drawing.Size(170, 40)
        Me.CheckBox17.TabIndex = 23
        Me.CheckBox17.Text = "Write To Pulse"
        Me.ToolTip1.SetToolTip(Me.CheckBox17, "When Checked the Clicked Patch Will be Written to Pulse  2 Location instead of E" &
        "dit Buffer    ")
        Me.CheckBox17.UseVisualStyleBackColor = False
        '
        'CheckBox18
        '
        Me.CheckBox18.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox18.BackColor = System.Drawing.Color.DarkRed
        Me.CheckBox18.FlatAppearance.BorderSize = 0
        Me.CheckBox18.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.CheckBox18.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.CheckBox18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox18.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox18.ForeColor = System.Drawing.Color.Cornsilk
        Me.CheckBox18.Location = New System.Drawing.Point(4, 233)
        Me.CheckBox18.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.Size = New System.Drawing.Size(170, 40)
        Me.CheckBox18.TabIndex = 24
        Me.CheckBox18.Text = "Write To Pulse"
        Me.ToolTip1.SetToolTip(Me.CheckBox18, "When Checked the Clicked Patch Will be Written to Pulse  2 Location instead of E" &
        "dit Buffer    ")
        Me.CheckBox18.UseVisualStyleBackColor = False
        '
        'CheckBox19
        '
        Me.CheckBox19.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox19.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CheckBox19.FlatAppearance.BorderSize = 0
        Me.CheckBox19.FlatAppearance.CheckedBackColor = System.Drawing.Color.Tomato
        Me.CheckBox19.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.CheckBox19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox19.ForeColor = System.Drawing.Color.Cornsilk
        Me.CheckBox19.Location = New System.Drawing.Point(4, 279)
        Me.CheckBox19.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CheckBox19.Name = "CheckBox19"
        Me.CheckBox19.Size = New System.Drawing.Size(170, 40)
        Me.CheckBox19.TabIndex = 25
        Me.CheckBox19.Text = "Write To Pulse"
        Me.ToolTip1.SetToolTip(Me.CheckBox19, "When Checked the Clicked Patch Will be Written to Pulse  2 Location instead of E" &
        "dit Buffer    ")
        Me.CheckBox19.UseVisualStyleBackColor = False
        '
        'cmbBrowser
        '
        Me.cmbBrowser.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmbBrowser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBrowser.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbBrowser.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbBrowser.ForeColor = System.Drawing.Color.MidnightBlue
        Me.cmbBrowser.FormattingEnabled = True
        Me.cmbBrowser.Location = New System.Drawing.Point(6, 60)
        Me.cmbBrowser.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmbBrowser.Name = "cmbBrowser"
        Me.cmbBrowser.Size = New System.Drawing.Size(190, 24)
        Me.cmbBrowser.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.cmbBrowser, "Select the bank To Load")
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Teal
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Verdana", 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.YellowGreen
        Me.Button1.Location = New System.Drawing.Point(180, 35)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(74, 28)
        Me.Button1.TabIndex = 30
        Me.Button1.Text = "BROWSER"
        Me.ToolTip1.SetToolTip(Me.Button1, "Reloaded Currently Selected Bank")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.YellowGreen
        Me.Button3.Location = New System.Drawing.Point(1371, 488)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(119, 44)
        Me.Button3.TabIndex = 13
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Visible = False
        '
        'lblbank
        '
        Me.lblbank.AutoSize = True
        Me.lblbank.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbank.ForeColor = System.Drawing.Color.YellowGreen
        Me.lblbank.Location = New System.Drawing.Point(4, 65)
        Me.lblbank.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblbank.Name = "lblbank"
        Me.lblbank.Size = New System.Drawing.Size(85, 14)
        Me.lblbank.TabIndex = 17
        Me.lblbank.Text = "Empty Bank"
        '
        'footer
        '
        Me.footer.Controls.Add(Me.cbxEditorMode)
        Me.footer.Controls.Add(Me.Label6)
        Me.footer.Controls.Add(Me.cmbCat)
        Me.footer.Controls.Add(Me.arpOff)
        Me.footer.Controls.Add(Me.uRandom)
        Me.footer.Controls.Add(Me.Label5)
        Me.footer.Controls.Add(Me.Label4)
        Me.footer.Controls.Add(Me.cbxbuffer)
        Me.footer.Controls.Add(Me.cbxrename)
        Me.footer.Controls.Add(Me.CbxWrite)
        Me.footer.Controls.Add(Me.brandom)
        Me.footer.Controls.Add(Me.lblPatch)
        Me.footer.Controls.Add(Me.btnCancelEdit)
        Me.footer.Location = New System.Drawing.Point(4, 602)
        Me.footer.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.footer.Name = "footer"
        Me.footer.Size = New System.Drawing.Size(939, 73)
        Me.footer.TabIndex = 19
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label6.Location = New System.Drawing.Point(573, 28)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Filter"
        '
        'cmbCat
        '
        Me.cmbCat.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmbCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbCat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCat.ForeColor = System.Drawing.Color.MediumBlue
        Me.cmbCat.FormattingEnabled = True
        Me.cmbCat.Location = New System.Drawing.Point(577, 44)
        Me.cmbCat.MaxDropDownItems = 20
        Me.cmbCat.Name = "cmbCat"
        Me.cmbCat.Size = New System.Drawing.Size(94, 21)
        Me.cmbCat.TabIndex = 20
        Me.cmbCat.Tag = "127"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Tomato
        Me.Label5.Location = New System.Drawing.Point(76, 14)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Red = ON"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label4.Location = New System.Drawing.Point(9, 13)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Options - "
        '
        'brandom
        '
        Me.brandom.BackColor = System.Drawing.Color.CornflowerBlue
        Me.brandom.FlatAppearance.BorderSize = 0
        Me.brandom.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Crimson
        Me.brandom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.brandom.Font = New System.Drawing.Font("Times New Roman", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brandom.ForeColor = System.Drawing.Color.Cornsilk
        Me.brandom.Location = New System.Drawing.Point(852, 10)
        Me.brandom.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.brandom.Name = "brandom"
        Me.brandom.Size = New System.Drawing.Size(73, 55)
        Me.brandom.TabIndex = 10
        Me.brandom.Text = "?"
        Me.brandom.UseVisualStyleBackColor = False
        '
        'lblPatch
        '
        Me.lblPatch.AutoSize = True
        Me.lblPatch.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPatch.ForeColor = System.Drawing.Color.GreenYellow
        Me.lblPatch.Location = New System.Drawing.Point(153, 13)
        Me.lblPatch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPatch.Name = "lblPatch"
        Me.lblPatch.Size = New System.Drawing.Size(56, 16)
        Me.lblPatch.TabIndex = 6
        Me.lblPatch.Text = "Label1"
        '
        'bprogress
        '
        Me.bprogress.BackColor = System.Drawing.Color.Maroon
        Me.bprogress.ForeColor = System.Drawing.Color.OliveDrab
        Me.bprogress.Location = New System.Drawing.Point(180, 9)
        Me.bprogress.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.bprogress.Name = "bprogress"
        Me.bprogress.Size = New System.Drawing.Size(543, 16)
        Me.bprogress.Step = 1
        Me.bprogress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.bprogress.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.YellowGreen
        Me.Label1.Location = New System.Drawing.Point(4, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 18)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Bank"
        '
        'pcontainer
        '
        Me.pcontainer.Controls.Add(Me.lediting)
        Me.pcontainer.Controls.Add(Me.browser)
        Me.pcontainer.Controls.Add(Me.FLP)
        Me.pcontainer.Location = New System.Drawing.Point(4, 125)
        Me.pcontainer.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pcontainer.Name = "pcontainer"
        Me.pcontainer.Size = New System.Drawing.Size(939, 471)
        Me.pcontainer.TabIndex = 27
        '
        'lediting
        '
        Me.lediting.BackColor = System.Drawing.Color.Tomato
        Me.lediting.Font = New System.Drawing.Font("Verdana", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lediting.Location = New System.Drawing.Point(-900, 224)
        Me.lediting.Name = "lediting"
        Me.lediting.Size = New System.Drawing.Size(885, 120)
        Me.lediting.TabIndex = 36
        Me.lediting.Text = "Loading Editor"
        Me.lediting.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lediting.Visible = False
        '
        'browser
        '
        Me.browser.BackColor = System.Drawing.Color.LightSkyBlue
        Me.browser.Dock = System.Windows.Forms.DockStyle.Left
        Me.browser.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.browser.IsSplitterFixed = True
        Me.browser.Location = New System.Drawing.Point(0, 0)
        Me.browser.Name = "browser"
        Me.browser.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'browser.Panel1
        '
        Me.browser.Panel1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.browser.Panel1.Controls.Add(Me.Label7)
        Me.browser.Panel1.Controls.Add(Me.FlickerButton1)
        Me.browser.Panel1.Controls.Add(Me.btnBrowse)
        Me.browser.Panel1.Controls.Add(Me.cmbBrowser)
        Me.browser.Panel1.Controls.Add(Me.tFind)
        Me.browser.Panel1.Controls.Add(Me.laballist)
        Me.browser.Panel1.Controls.Add(Me.cmbKind)
        '
        'browser.Panel2
        '
        Me.browser.Panel2.BackColor = System.Drawing.Color.LightSlateGray
        Me.browser.Panel2.Controls.Add(Me.FLB)
        Me.browser.Size = New System.Drawing.Size(247, 471)
        Me.browser.SplitterDistance = 91
        Me.browser.TabIndex = 16
        Me.browser.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 13)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "In"
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(201, 60)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(41, 24)
        Me.btnBrowse.TabIndex = 25
        Me.btnBrowse.Text = "GO"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'tFind
        '
        Me.tFind.BackColor = System.Drawing.Color.LightSkyBlue
        Me.tFind.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.tFind.ForeColor = System.Drawing.Color.MidnightBlue
        Me.tFind.Location = New System.Drawing.Point(6, 19)
        Me.tFind.Name = "tFind"
        Me.tFind.Size = New System.Drawing.Size(117, 21)
        Me.tFind.TabIndex = 23
        '
        'laballist
        '
        Me.laballist.AutoSize = True
        Me.laballist.Location = New System.Drawing.Point(5, 4)
        Me.laballist.Name = "laballist"
        Me.laballist.Size = New System.Drawing.Size(159, 13)
        Me.laballist.TabIndex = 22
        Me.laballist.Text = "Find                        Kind"
        '
        'cmbKind
        '
        Me.cmbKind.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmbKind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKind.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbKind.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.cmbKind.ForeColor = System.Drawing.Color.MidnightBlue
        Me.cmbKind.FormattingEnabled = True
        Me.cmbKind.Location = New System.Drawing.Point(129, 19)
        Me.cmbKind.MaxDropDownItems = 20
        Me.cmbKind.Name = "cmbKind"
        Me.cmbKind.Size = New System.Drawing.Size(67, 21)
        Me.cmbKind.TabIndex = 21
        Me.cmbKind.Tag = "127"
        '
        'FLB
        '
        Me.FLB.AutoScroll = True
        Me.FLB.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FLB.BackColor = System.Drawing.Color.LightSlateGray
        Me.FLB.Controls.Add(Me.CheckBox11)
        Me.FLB.Controls.Add(Me.CheckBox12)
        Me.FLB.Controls.Add(Me.CheckBox13)
        Me.FLB.Controls.Add(Me.CheckBox16)
        Me.FLB.Controls.Add(Me.CheckBox17)
        Me.FLB.Controls.Add(Me.CheckBox18)
        Me.FLB.Controls.Add(Me.CheckBox19)
        Me.FLB.Dock = System.Windows.Forms.DockStyle.Top
        Me.FLB.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FLB.Location = New System.Drawing.Point(0, 0)
        Me.FLB.Name = "FLB"
        Me.FLB.Size = New System.Drawing.Size(247, 359)
        Me.FLB.TabIndex = 0
        Me.FLB.WrapContents = False
        '
        'FLP
        '
        Me.FLP.AutoScroll = True
        Me.FLP.Controls.Add(Me.CheckBox1)
        Me.FLP.Controls.Add(Me.CheckBox2)
        Me.FLP.Controls.Add(Me.CheckBox3)
        Me.FLP.Controls.Add(Me.CheckBox4)
        Me.FLP.Controls.Add(Me.CheckBox5)
        Me.FLP.Controls.Add(Me.CheckBox6)
        Me.FLP.Controls.Add(Me.CheckBox7)
        Me.FLP.Controls.Add(Me.CheckBox8)
        Me.FLP.Controls.Add(Me.CheckBox9)
        Me.FLP.Controls.Add(Me.CheckBox10)
        Me.FLP.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FLP.Font = New System.Drawing.Font("Verdana", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FLP.Location = New System.Drawing.Point(260, 0)
        Me.FLP.Margin = New System.Windows.Forms.Padding(1)
        Me.FLP.Name = "FLP"
        Me.FLP.Padding = New System.Windows.Forms.Padding(0, 0, 33, 0)
        Me.FLP.Size = New System.Drawing.Size(913, 471)
        Me.FLP.TabIndex = 15
        '
        'header
        '
        Me.header.Controls.Add(Me.Button1)
        Me.header.Controls.Add(Me.ldemo)
        Me.header.Controls.Add(Me.btnbSend)
        Me.header.Controls.Add(Me.bprogress)
        Me.header.Controls.Add(Me.bnkdel)
        Me.header.Controls.Add(Me.btnbDump)
        Me.header.Controls.Add(Me.btnsave)
        Me.header.Controls.Add(Me.btnBankNew)
        Me.header.Controls.Add(Me.Label1)
        Me.header.Controls.Add(Me.lblbank)
        Me.header.Controls.Add(Me.btnLoadBank)
        Me.header.Controls.Add(Me.cmbbank)
        Me.header.Controls.Add(Me.Label3)
        Me.header.Controls.Add(Me.Label2)
        Me.header.Location = New System.Drawing.Point(4, 23)
        Me.header.Name = "header"
        Me.header.Size = New System.Drawing.Size(980, 97)
        Me.header.TabIndex = 28
        '
        'ldemo
        '
        Me.ldemo.AutoSize = True
        Me.ldemo.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ldemo.ForeColor = System.Drawing.Color.Yellow
        Me.ldemo.Location = New System.Drawing.Point(731, 5)
        Me.ldemo.Name = "ldemo"
        Me.ldemo.Size = New System.Drawing.Size(175, 18)
        Me.ldemo.TabIndex = 29
        Me.ldemo.Text = "** DEMO VERSION"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Impact", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Ivory
        Me.Label3.Location = New System.Drawing.Point(751, 72)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(194, 19)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "ANALOG SYNTHESIZER LIBRARIAN"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Impact", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Ivory
        Me.Label2.Location = New System.Drawing.Point(718, 5)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(243, 80)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "pulse2L"
        '
        'ltop
        '
        Me.ltop.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.ltop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ltop.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltop.ForeColor = System.Drawing.Color.GreenYellow
        Me.ltop.Location = New System.Drawing.Point(465, 396)
        Me.ltop.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ltop.Name = "ltop"
        Me.ltop.Padding = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.ltop.Size = New System.Drawing.Size(38, 24)
        Me.ltop.TabIndex = 37
        Me.ltop.Text = "Top"
        Me.ltop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rMenu
        '
        Me.rMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UseAdvancedRandomizerToolStripMenuItem, Me.ToolStripSeparator9, Me.PreInitialzePatchToolStripMenuItem, Me.AutoTuneOscilllatorsToolStripMenuItem, Me.PITCHToolStripMenuItem, Me.OSCToolStripMenuItem, Me.EGAmpToolStripMenuItem, Me.EGFilterToolStripMenuItem, Me.VCFToolStripMenuItem, Me.VCAToolStripMenuItem, Me.LFOToolStripMenuItem, Me.GLIDEToolStripMenuItem, Me.MODMATRIXToolStripMenuItem})
        Me.rMenu.Name = "rMenu"
        Me.rMenu.Size = New System.Drawing.Size(216, 274)
        '
        'UseAdvancedRandomizerToolStripMenuItem
        '
        Me.UseAdvancedRandomizerToolStripMenuItem.CheckOnClick = True
        Me.UseAdvancedRandomizerToolStripMenuItem.Name = "UseAdvancedRandomizerToolStripMenuItem"
        Me.UseAdvancedRandomizerToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.UseAdvancedRandomizerToolStripMenuItem.Text = "Use Advanced Randomizer"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(212, 6)
        '
        'PreInitialzePatchToolStripMenuItem
        '
        Me.PreInitialzePatchToolStripMenuItem.CheckOnClick = True
        Me.PreInitialzePatchToolStripMenuItem.Name = "PreInitialzePatchToolStripMenuItem"
        Me.PreInitialzePatchToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.PreInitialzePatchToolStripMenuItem.Text = "Pre Initialze Patch"
        '
        'AutoTuneOscilllatorsToolStripMenuItem
        '
        Me.AutoTuneOscilllatorsToolStripMenuItem.CheckOnClick = True
        Me.AutoTuneOscilllatorsToolStripMenuItem.Name = "AutoTuneOscilllatorsToolStripMenuItem"
        Me.AutoTuneOscilllatorsToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.AutoTuneOscilllatorsToolStripMenuItem.Text = "Auto Tune Oscilllators"
        '
        'PITCHToolStripMenuItem
        '
        Me.PITCHToolStripMenuItem.CheckOnClick = True
        Me.PITCHToolStripMenuItem.Name = "PITCHToolStripMenuItem"
        Me.PITCHToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.PITCHToolStripMenuItem.Text = "PITCH"
        '
        'OSCToolStripMenuItem
        '
        Me.OSCToolStripMenuItem.CheckOnClick = True
        Me.OSCToolStripMenuItem.Name = "OSCToolStripMenuItem"
        Me.OSCToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.OSCToolStripMenuItem.Text = "OSC"
        '
        'EGAmpToolStripMenuItem
        '
        Me.EGAmpToolStripMenuItem.CheckOnClick = True
        Me.EGAmpToolStripMenuItem.Name = "EGAmpToolStripMenuItem"
        Me.EGAmpToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.EGAmpToolStripMenuItem.Text = "EG Amp"
        '
        'EGFilterToolStripMenuItem
        '
        Me.EGFilterToolStripMenuItem.CheckOnClick = True
        Me.EGFilterToolStripMenuItem.Name = "EGFilterToolStripMenuItem"
        Me.EGFilterToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.EGFilterToolStripMenuItem.Text = "EG Filter"
        '
        'VCFToolStripMenuItem
        '
        Me.VCFToolStripMenuItem.CheckOnClick = True
        Me.VCFToolStripMenuItem.Name = "VCFToolStripMenuItem"
        Me.VCFToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.VCFToolStripMenuItem.Text = "VCF"
        '
        'VCAToolStripMenuItem
        '
        Me.VCAToolStripMenuItem.CheckOnClick = True
        Me.VCAToolStripMenuItem.Name = "VCAToolStripMenuItem"
        Me.VCAToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.VCAToolStripMenuItem.Text = "VCA"
        '
        'LFOToolStripMenuItem
        '
        Me.LFOToolStripMenuItem.CheckOnClick = True
        Me.LFOToolStripMenuItem.Name = "LFOToolStripMenuItem"
        Me.LFOToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.LFOToolStripMenuItem.Text = "LFO"
        '
        'GLIDEToolStripMenuItem
        '
        Me.GLIDEToolStripMenuItem.CheckOnClick = True
        Me.GLIDEToolStripMenuItem.Name = "GLIDEToolStripMenuItem"
        Me.GLIDEToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.GLIDEToolStripMenuItem.Text = "GLIDE"
        '
        'MODMATRIXToolStripMenuItem
        '
        Me.MODMATRIXToolStripMenuItem.CheckOnClick = True
        Me.MODMATRIXToolStripMenuItem.Name = "MODMATRIXToolStripMenuItem"
        Me.MODMATRIXToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.MODMATRIXToolStripMenuItem.Text = "MOD MATRIX"
        '
        'RememberSendPerPatchVolumeToolStripMenuItem
        '
        Me.RememberSendPerPatchVolumeToolStripMenuItem.CheckOnClick = True
        Me.RememberSendPerPatchVolumeToolStripMenuItem.Name = "RememberSendPerPatchVolumeToolStripMenuItem"
        Me.RememberSendPerPatchVolumeToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.RememberSendPerPatchVolumeToolStripMenuItem.Text = "Remember/Send Per Patch Volume"
        '
        'EditProfileToolStripMenuItem
        '
        Me.EditProfileToolStripMenuItem.Name = "EditProfileToolStripMenuItem"
        Me.EditProfileToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.EditProfileToolStripMenuItem.Text = "Edit Profile"
        '
        'UuseDPIFIXToolStripMenuItem
        '
        Me.UuseDPIFIXToolStripMenuItem.CheckOnClick = True
        Me.UuseDPIFIXToolStripMenuItem.Name = "UuseDPIFIXToolStripMenuItem"
        Me.UuseDPIFIXToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.UuseDPIFIXToolStripMenuItem.Text = "DPI FIX (cut text)"
        '
        'FlickerButton1
        '
        Me.FlickerButton1.BackColor = System.Drawing.Color.Crimson
        Me.FlickerButton1.BaseColor = System.Drawing.Color.White
        Me.FlickerButton1.FlatAppearance.BorderColor = System.Drawing.Color.Yellow
        Me.FlickerButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.FlickerButton1.FlickerColor = System.Drawing.Color.Yellow
        Me.FlickerButton1.ForeColor = System.Drawing.Color.White
        Me.FlickerButton1.Location = New System.Drawing.Point(218, 17)
        Me.FlickerButton1.Name = "FlickerButton1"
        Me.FlickerButton1.Size = New System.Drawing.Size(24, 24)
        Me.FlickerButton1.StateTimeout = 500
        Me.FlickerButton1.TabIndex = 26
        Me.FlickerButton1.Text = "X"
        Me.FlickerButton1.UseVisualStyleBackColor = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(964, 721)
        Me.Controls.Add(Me.ltop)
        Me.Controls.Add(Me.header)
        Me.Controls.Add(Me.pcontainer)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.footer)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MinimumSize = New System.Drawing.Size(795, 249)
        Me.Name = "frmMain"
        Me.Text = "Pulse 2 Librarian"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.cMenu.ResumeLayout(False)
        Me.footer.ResumeLayout(False)
        Me.footer.PerformLayout()
        Me.pcontainer.ResumeLayout(False)
        Me.browser.Panel1.ResumeLayout(False)
        Me.browser.Panel1.PerformLayout()
        Me.browser.Panel2.ResumeLayout(False)
        CType(Me.browser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.browser.ResumeLayout(False)
        Me.FLB.ResumeLayout(False)
        Me.FLP.ResumeLayout(False)
        Me.header.ResumeLayout(False)
        Me.header.PerformLayout()
        Me.rMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DrumMapsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpTextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents cMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutPAPalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoadfromFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents cmbbank As System.Windows.Forms.ComboBox
    Friend WithEvents btnLoadBank As System.Windows.Forms.Button
    Friend WithEvents lblbank As System.Windows.Forms.Label
    Friend WithEvents btnBankNew As System.Windows.Forms.Button
    Friend WithEvents footer As System.Windows.Forms.Panel
    Friend WithEvents lblPatch As System.Windows.Forms.Label
    Friend WithEvents btnCancelEdit As System.Windows.Forms.Button
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SwapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveSnapshotToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnbDump As System.Windows.Forms.Button
    Friend WithEvents btnbSend As System.Windows.Forms.Button
    Friend WithEvents bprogress As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents bnkdel As System.Windows.Forms.Button
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents brandom As Button
    Friend WithEvents pcontainer As Panel
    Friend WithEvents cbxbuffer As CheckBox
    Friend WithEvents cbxrename As CheckBox
    Friend WithEvents CbxWrite As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents FLP As FlowLayoutPanel
    Friend WithEvents uRandom As CheckBox
    Friend WithEvents arpOff As CheckBox
    Friend WithEvents GenerateRandomPatchToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents EditPatchToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents header As System.Windows.Forms.Panel
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox

    Friend WithEvents cmbCat As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbxEditorMode As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ltop As System.Windows.Forms.Label
    Friend WithEvents lediting As System.Windows.Forms.Label
    Friend WithEvents ldemo As System.Windows.Forms.Label
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenBankFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SavePatchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents browser As System.Windows.Forms.SplitContainer
    Friend WithEvents FLB As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents cmbBrowser As System.Windows.Forms.ComboBox
    Friend WithEvents tFind As System.Windows.Forms.TextBox
    Friend WithEvents laballist As System.Windows.Forms.Label
    Friend WithEvents cmbKind As System.Windows.Forms.ComboBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents FlickerButton1 As FlickerButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BrowserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LearnTriggerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewTrigerMappingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadTriggerMappingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveTriggerMappingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearTriggerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewBankToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveBankToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RequestDumpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SendBankToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PatchCenterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SharePatchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents UseAdvancedRandomizerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator

End Class
