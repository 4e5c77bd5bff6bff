Imports WelneMex
Partial Class frmEdit
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.JustPanel = New System.Windows.Forms.Panel()
        Me.AllPanel = New System.Windows.Forms.Panel()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.arpLoader = New System.Windows.Forms.Panel()
        Me.Section1 = New System.Windows.Forms.Panel()
        Me.section2 = New System.Windows.Forms.Panel()
        Me.lNumber = New System.Windows.Forms.Label()
        Me.tName = New System.Windows.Forms.TextBox()
        Me.bUndo = New System.Windows.Forms.Button()
        Me.bNew = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbCat = New System.Windows.Forms.ComboBox()
        Me.gVolume = New WelneMex.aKnob()
        Me.brandom = New System.Windows.Forms.Button()
        Me.btnInit = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnOk = New ixvirio.FlickerButton()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnClose = New ixvirio.FlickerButton()
        Me.logo1 = New System.Windows.Forms.Label()
        Me.o1shape = New System.Windows.Forms.ComboBox()
        Me.o1pw = New WelneMex.aKnob()
        Me.o1p = New WelneMex.aKnob()
        Me.o1d = New WelneMex.aKnob()
        Me.o1l = New WelneMex.aKnob()
        Me.o1Fade = New WelneMex.aKnob()
        Me.o1k = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.o2shape = New System.Windows.Forms.ComboBox()
        Me.o2pw = New WelneMex.aKnob()
        Me.o2p = New WelneMex.aKnob()
        Me.o2d = New WelneMex.aKnob()
        Me.o2l = New WelneMex.aKnob()
        Me.o2fade = New WelneMex.aKnob()
        Me.o2k = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.o3shape = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.o3r = New System.Windows.Forms.ComboBox()
        Me.o3p = New WelneMex.aKnob()
        Me.o3d = New WelneMex.aKnob()
        Me.o3l = New WelneMex.aKnob()
        Me.unison = New WelneMex.aKnob()
        Me.o3Sync = New System.Windows.Forms.CheckBox()
        Me.LFO1 = New WelneMex.aKnob()
        Me.L1S = New WelneMex.aKnob()
        Me.LFO2 = New WelneMex.aKnob()
        Me.L2D = New WelneMex.aKnob()
        Me.Glide = New WelneMex.aKnob()
        Me.GlideMode = New WelneMex.aKnob()
        Me.BendUp = New WelneMex.aKnob()
        Me.BendDown = New WelneMex.aKnob()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.EFL = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.EFT = New System.Windows.Forms.ComboBox()
        Me.EFA = New WelneMex.aKnob()
        Me.EFD = New WelneMex.aKnob()
        Me.EFS = New WelneMex.aKnob()
        Me.EFR = New WelneMex.aKnob()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.EAL = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.EAT = New System.Windows.Forms.ComboBox()
        Me.EAA = New WelneMex.aKnob()
        Me.EAD = New WelneMex.aKnob()
        Me.EAS = New WelneMex.aKnob()
        Me.EAR = New WelneMex.aKnob()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.vcfType = New System.Windows.Forms.ComboBox()
        Me.vcfCut = New WelneMex.aKnob()
        Me.vcfRes = New WelneMex.aKnob()
        Me.vcfEnv = New WelneMex.aKnob()
        Me.vcfKey = New WelneMex.aKnob()
        Me.vcfVel = New WelneMex.aKnob()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.vcaType = New System.Windows.Forms.ComboBox()
        Me.vcaDrive = New WelneMex.aKnob()
        Me.vcaPan = New WelneMex.aKnob()
        Me.vcaNoise = New WelneMex.aKnob()
        Me.vcaVol = New WelneMex.aKnob()
        Me.vcaVel = New WelneMex.aKnob()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.MD1S = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.MD1T = New System.Windows.Forms.ComboBox()
        Me.MD1 = New WelneMex.aKnob()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.MD2S = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.MD2T = New System.Windows.Forms.ComboBox()
        Me.MD2 = New WelneMex.aKnob()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.MD3S = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.MD3T = New System.Windows.Forms.ComboBox()
        Me.MD3 = New WelneMex.aKnob()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.MD4S = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.MD4T = New System.Windows.Forms.ComboBox()
        Me.MD4 = New WelneMex.aKnob()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.MD5S = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.MD5T = New System.Windows.Forms.ComboBox()
        Me.MD5 = New WelneMex.aKnob()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.MD6S = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.MD6T = New System.Windows.Forms.ComboBox()
        Me.MD6 = New WelneMex.aKnob()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.MD7S = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.MD7T = New System.Windows.Forms.ComboBox()
        Me.MD7 = New WelneMex.aKnob()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.MD8S = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.MD8T = New System.Windows.Forms.ComboBox()
        Me.MD8 = New WelneMex.aKnob()
        Me.AKnob1 = New WelneMex.aKnob()
        Me.btnSection2 = New System.Windows.Forms.Button()
        Me.bArp = New System.Windows.Forms.Button()
        Me.kArp = New WelneMex.aKnob()
        Me.arpRange = New WelneMex.aKnob()
        Me.arpTempo = New WelneMex.aKnob()
        Me.arpClock = New WelneMex.aKnob()
        Me.arpMode = New WelneMex.aKnob()
        Me.arpDuration = New WelneMex.aKnob()
        Me.arpSwing = New WelneMex.aKnob()
        Me.arpDelay = New WelneMex.aKnob()
        Me.arpLen = New WelneMex.aKnob()
        Me.arpAccent = New WelneMex.aKnob()
        Me.lblAccent = New System.Windows.Forms.Button()
        Me.arp_1 = New WelneMex.aKnob()
        Me.arpd_1 = New WelneMex.aKnob()
        Me.arpg_1 = New WelneMex.aKnob()
        Me.arp_2 = New WelneMex.aKnob()
        Me.arpd_2 = New WelneMex.aKnob()
        Me.arpg_2 = New WelneMex.aKnob()
        Me.arp_3 = New WelneMex.aKnob()
        Me.arpd_3 = New WelneMex.aKnob()
        Me.arpg_3 = New WelneMex.aKnob()
        Me.arp_4 = New WelneMex.aKnob()
        Me.arpd_4 = New WelneMex.aKnob()
        Me.arpg_4 = New WelneMex.aKnob()
        Me.arp_5 = New WelneMex.aKnob()
        Me.arpd_5 = New WelneMex.aKnob()
        Me.arpg_5 = New WelneMex.aKnob()
        Me.arp_6 = New WelneMex.aKnob()
        Me.arpd_6 = New WelneMex.aKnob()
        Me.arpg_6 = New WelneMex.aKnob()
        Me.arp_7 = New WelneMex.aKnob()
        Me.arpd_7 = New WelneMex.aKnob()
        Me.arpg_7 = New WelneMex.aKnob()
        Me.arp_8 = New WelneMex.aKnob()
        Me.arpd_8 = New WelneMex.aKnob()
        Me.arpg_8 = New WelneMex.aKnob()
        Me.arp_9 = New WelneMex.aKnob()
        Me.arpd_9 = New WelneMex.aKnob()
        Me.arpg_9 = New WelneMex.aKnob()
        Me.arp_10 = New WelneMex.aKnob()
        Me.arpd_10 = New WelneMex.aKnob()
        Me.arpg_10 = New WelneMex.aKnob()
        Me.arp_11 = New WelneMex.aKnob()
        Me.arpd_11 = New WelneMex.aKnob()
        Me.arpg_11 = New WelneMex.aKnob()
        Me.arp_12 = New WelneMex.aKnob()
        Me.arpd_12 = New WelneMex.aKnob()
        Me.arpg_12 = New WelneMex.aKnob()
        Me.arp_13 = New WelneMex.aKnob()
        Me.arpd_13 = New WelneMex.aKnob()
        Me.arpg_13 = New WelneMex.aKnob()
        Me.arp_14 = New WelneMex.aKnob()
        Me.arpd_14 = New WelneMex.aKnob()
        Me.arpg_14 = New WelneMex.aKnob()
        Me.arp_15 = New WelneMex.aKnob()
        Me.arpd_15 = New WelneMex.aKnob()
        Me.arpg_15 = New WelneMex.aKnob()
        Me.arp_16 = New WelneMex.aKnob()
        Me.arpd_16 = New WelneMex.aKnob()
        Me.arpg_16 = New WelneMex.aKnob()
        Me.btnBack = New ixvirio.FlickerButton()
        Me.ArpLoad = New System.Windows.Forms.Button()
        Me.arpSave = New System.Windows.Forms.Button()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.cmbArps = New System.Windows.Forms.ComboBox()
        Me.larp = New System.Windows.Forms.ListView()
        Me.FlickerButton1 = New ixvirio.FlickerButton()
        Me.FlickerButton2 = New ixvirio.FlickerButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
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
        Me.JustPanel.SuspendLayout()
        Me.AllPanel.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.arpLoader.SuspendLayout()
        Me.Section1.SuspendLayout()
        Me.section2.SuspendLayout()
        Me.rMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'JustPanel
        '
        Me.JustPanel.Controls.Add(Me.AllPanel)
        Me.JustPanel.Location = New System.Drawing.Point(0, 0)
        Me.JustPanel.Name = "JustPanel"
        Me.JustPanel.Size = New System.Drawing.Size(960, 720)
        '
        'AllPanel
        '
        Me.AllPanel.Controls.Add(Me.Panel17)
        Me.AllPanel.Controls.Add(Me.Panel3)
        Me.AllPanel.Location = New System.Drawing.Point(10, 10)
        Me.AllPanel.Name = "AllPanel"
        Me.AllPanel.Size = New System.Drawing.Size(940, 700)
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.lNumber)
        Me.Panel17.Controls.Add(Me.tName)
        Me.Panel17.Controls.Add(Me.bUndo)
        Me.Panel17.Controls.Add(Me.bNew)
        Me.Panel17.Controls.Add(Me.Label1)
        Me.Panel17.Controls.Add(Me.cmbCat)
        Me.Panel17.Controls.Add(Me.gVolume)
        Me.Panel17.Controls.Add(Me.brandom)
        Me.Panel17.Controls.Add(Me.btnInit)
        Me.Panel17.Controls.Add(Me.btnReset)
        Me.Panel17.Controls.Add(Me.btnOk)
        Me.Panel17.Controls.Add(Me.btnCancel)
        Me.Panel17.Controls.Add(Me.btnClose)
        Me.Panel17.Location = New System.Drawing.Point(0, 0)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(940, 100)
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.arpLoader)
        Me.Panel3.Controls.Add(Me.Section1)
        Me.Panel3.Controls.Add(Me.section2)
        Me.Panel3.Location = New System.Drawing.Point(0, 104)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(940, 590)
        '
        'arpLoader
        '
        Me.arpLoader.Controls.Add(Me.Label86)
        Me.arpLoader.Controls.Add(Me.cmbArps)
        Me.arpLoader.Controls.Add(Me.larp)
        Me.arpLoader.Controls.Add(Me.FlickerButton1)
        Me.arpLoader.Controls.Add(Me.FlickerButton2)
        Me.arpLoader.Location = New System.Drawing.Point(0, 0)
        Me.arpLoader.Name = "arpLoader"
        Me.arpLoader.Size = New System.Drawing.Size(260, 580)
        Me.arpLoader.Visible = False
        '
        'Section1
        '
        Me.Section1.Controls.Add(Me.logo1)
        Me.Section1.Controls.Add(Me.o1shape)
        Me.Section1.Controls.Add(Me.o1pw)
        Me.Section1.Controls.Add(Me.o1p)
        Me.Section1.Controls.Add(Me.o1d)
        Me.Section1.Controls.Add(Me.o1l)
        Me.Section1.Controls.Add(Me.o1Fade)
        Me.Section1.Controls.Add(Me.o1k)
        Me.Section1.Controls.Add(Me.Label2)
        Me.Section1.Controls.Add(Me.o2shape)
        Me.Section1.Controls.Add(Me.o2pw)
        Me.Section1.Controls.Add(Me.o2p)
        Me.Section1.Controls.Add(Me.o2d)
        Me.Section1.Controls.Add(Me.o2l)
        Me.Section1.Controls.Add(Me.o2fade)
        Me.Section1.Controls.Add(Me.o2k)
        Me.Section1.Controls.Add(Me.Label3)
        Me.Section1.Controls.Add(Me.o3shape)
        Me.Section1.Controls.Add(Me.Label4)
        Me.Section1.Controls.Add(Me.o3r)
        Me.Section1.Controls.Add(Me.o3p)
        Me.Section1.Controls.Add(Me.o3d)
        Me.Section1.Controls.Add(Me.o3l)
        Me.Section1.Controls.Add(Me.unison)
        Me.Section1.Controls.Add(Me.o3Sync)
        Me.Section1.Controls.Add(Me.LFO1)
        Me.Section1.Controls.Add(Me.L1S)
        Me.Section1.Controls.Add(Me.LFO2)
        Me.Section1.Controls.Add(Me.L2D)
        Me.Section1.Controls.Add(Me.Glide)
        Me.Section1.Controls.Add(Me.GlideMode)
        Me.Section1.Controls.Add(Me.BendUp)
        Me.Section1.Controls.Add(Me.BendDown)
        Me.Section1.Controls.Add(Me.Label5)
        Me.Section1.Controls.Add(Me.EFL)
        Me.Section1.Controls.Add(Me.Label6)
        Me.Section1.Controls.Add(Me.EFT)
        Me.Section1.Controls.Add(Me.EFA)
        Me.Section1.Controls.Add(Me.EFD)
        Me.Section1.Controls.Add(Me.EFS)
        Me.Section1.Controls.Add(Me.EFR)
        Me.Section1.Controls.Add(Me.Label7)
        Me.Section1.Controls.Add(Me.EAL)
        Me.Section1.Controls.Add(Me.Label8)
        Me.Section1.Controls.Add(Me.EAT)
        Me.Section1.Controls.Add(Me.EAA)
        Me.Section1.Controls.Add(Me.EAD)
        Me.Section1.Controls.Add(Me.EAS)
        Me.Section1.Controls.Add(Me.EAR)
        Me.Section1.Controls.Add(Me.Label9)
        Me.Section1.Controls.Add(Me.vcfType)
        Me.Section1.Controls.Add(Me.vcfCut)
        Me.Section1.Controls.Add(Me.vcfRes)
        Me.Section1.Controls.Add(Me.vcfEnv)
        Me.Section1.Controls.Add(Me.vcfKey)
        Me.Section1.Controls.Add(Me.vcfVel)
        Me.Section1.Controls.Add(Me.Label10)
        Me.Section1.Controls.Add(Me.vcaType)
        Me.Section1.Controls.Add(Me.vcaDrive)
        Me.Section1.Controls.Add(Me.vcaPan)
        Me.Section1.Controls.Add(Me.vcaNoise)
        Me.Section1.Controls.Add(Me.vcaVol)
        Me.Section1.Controls.Add(Me.vcaVel)
        Me.Section1.Controls.Add(Me.Label11)
        Me.Section1.Controls.Add(Me.MD1S)
        Me.Section1.Controls.Add(Me.Label12)
        Me.Section1.Controls.Add(Me.MD1T)
        Me.Section1.Controls.Add(Me.MD1)
        Me.Section1.Controls.Add(Me.Label13)
        Me.Section1.Controls.Add(Me.MD2S)
        Me.Section1.Controls.Add(Me.Label14)
        Me.Section1.Controls.Add(Me.MD2T)
        Me.Section1.Controls.Add(Me.MD2)
        Me.Section1.Controls.Add(Me.Label15)
        Me.Section1.Controls.Add(Me.MD3S)
        Me.Section1.Controls.Add(Me.Label16)
        Me.Section1.Controls.Add(Me.MD3T)
        Me.Section1.Controls.Add(Me.MD3)
        Me.Section1.Controls.Add(Me.Label17)
        Me.Section1.Controls.Add(Me.MD4S)
        Me.Section1.Controls.Add(Me.Label18)
        Me.Section1.Controls.Add(Me.MD4T)
        Me.Section1.Controls.Add(Me.MD4)
        Me.Section1.Controls.Add(Me.Label19)
        Me.Section1.Controls.Add(Me.MD5S)
        Me.Section1.Controls.Add(Me.Label20)
        Me.Section1.Controls.Add(Me.MD5T)
        Me.Section1.Controls.Add(Me.MD5)
        Me.Section1.Controls.Add(Me.Label21)
        Me.Section1.Controls.Add(Me.MD6S)
        Me.Section1.Controls.Add(Me.Label22)
        Me.Section1.Controls.Add(Me.MD6T)
        Me.Section1.Controls.Add(Me.MD6)
        Me.Section1.Controls.Add(Me.Label23)
        Me.Section1.Controls.Add(Me.MD7S)
        Me.Section1.Controls.Add(Me.Label24)
        Me.Section1.Controls.Add(Me.MD7T)
        Me.Section1.Controls.Add(Me.MD7)
        Me.Section1.Controls.Add(Me.Label25)
        Me.Section1.Controls.Add(Me.MD8S)
        Me.Section1.Controls.Add(Me.Label26)
        Me.Section1.Controls.Add(Me.MD8T)
        Me.Section1.Controls.Add(Me.MD8)
        Me.Section1.Controls.Add(Me.AKnob1)
        Me.Section1.Controls.Add(Me.btnSection2)
        Me.Section1.Controls.Add(Me.bArp)
        Me.Section1.Location = New System.Drawing.Point(20, 0)
        Me.Section1.Name = "Section1"
        Me.Section1.Size = New System.Drawing.Size(910, 584)
        '
        'section2
        '
        Me.section2.Controls.Add(Me.kArp)
        Me.section2.Controls.Add(Me.arpRange)
        Me.section2.Controls.Add(Me.arpTempo)
        Me.section2.Controls.Add(Me.arpClock)
        Me.section2.Controls.Add(Me.arpMode)
        Me.section2.Controls.Add(Me.arpDuration)
        Me.section2.Controls.Add(Me.arpSwing)
        Me.section2.Controls.Add(Me.arpDelay)
        Me.section2.Controls.Add(Me.arpLen)
        Me.section2.Controls.Add(Me.arpAccent)
        Me.section2.Controls.Add(Me.lblAccent)
        Me.section2.Controls.Add(Me.arp_1)
        Me.section2.Controls.Add(Me.arpd_1)
        Me.section2.Controls.Add(Me.arpg_1)
        Me.section2.Controls.Add(Me.arp_2)
        Me.section2.Controls.Add(Me.arpd_2)
        Me.section2.Controls.Add(Me.arpg_2)
        Me.section2.Controls.Add(Me.arp_3)
        Me.section2.Controls.Add(Me.arpd_3)
        Me.section2.Controls.Add(Me.arpg_3)
        Me.section2.Controls.Add(Me.arp_4)
        Me.section2.Controls.Add(Me.arpd_4)
        Me.section2.Controls.Add(Me.arpg_4)
        Me.section2.Controls.Add(Me.arp_5)
        Me.section2.Controls.Add(Me.arpd_5)
        Me.section2.Controls.Add(Me.arpg_5)
        Me.section2.Controls.Add(Me.arp_6)
        Me.section2.Controls.Add(Me.arpd_6)
        Me.section2.Controls.Add(Me.arpg_6)
        Me.section2.Controls.Add(Me.arp_7)
        Me.section2.Controls.Add(Me.arpd_7)
        Me.section2.Controls.Add(Me.arpg_7)
        Me.section2.Controls.Add(Me.arp_8)
        Me.section2.Controls.Add(Me.arpd_8)
        Me.section2.Controls.Add(Me.arpg_8)
        Me.section2.Controls.Add(Me.arp_9)
        Me.section2.Controls.Add(Me.arpd_9)
        Me.section2.Controls.Add(Me.arpg_9)
        Me.section2.Controls.Add(Me.arp_10)
        Me.section2.Controls.Add(Me.arpd_10)
        Me.section2.Controls.Add(Me.arpg_10)
        Me.section2.Controls.Add(Me.arp_11)
        Me.section2.Controls.Add(Me.arpd_11)
        Me.section2.Controls.Add(Me.arpg_11)
        Me.section2.Controls.Add(Me.arp_12)
        Me.section2.Controls.Add(Me.arpd_12)
        Me.section2.Controls.Add(Me.arpg_12)
        Me.section2.Controls.Add(Me.arp_13)
        Me.section2.Controls.Add(Me.arpd_13)
        Me.section2.Controls.Add(Me.arpg_13)
        Me.section2.Controls.Add(Me.arp_14)
        Me.section2.Controls.Add(Me.arpd_14)
        Me.section2.Controls.Add(Me.arpg_14)
        Me.section2.Controls.Add(Me.arp_15)
        Me.section2.Controls.Add(Me.arpd_15)
        Me.section2.Controls.Add(Me.arpg_15)
        Me.section2.Controls.Add(Me.arp_16)
        Me.section2.Controls.Add(Me.arpd_16)
        Me.section2.Controls.Add(Me.arpg_16)
        Me.section2.Controls.Add(Me.btnBack)
        Me.section2.Controls.Add(Me.ArpLoad)
        Me.section2.Controls.Add(Me.arpSave)
        Me.section2.Location = New System.Drawing.Point(0, 0)
        Me.section2.Name = "section2"
        Me.section2.Size = New System.Drawing.Size(930, 584)
        Me.section2.Visible = False
        '
        'lNumber
        '
        Me.lNumber.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lNumber.Location = New System.Drawing.Point(4, 10)
        Me.lNumber.Name = "lNumber"
        Me.lNumber.Size = New System.Drawing.Size(76, 24)
        Me.lNumber.Text = "P.000"
        '
        'tName
        '
        Me.tName.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tName.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tName.Location = New System.Drawing.Point(84, 8)
        Me.tName.MaxLength = 14
        Me.tName.Name = "tName"
        Me.tName.Size = New System.Drawing.Size(190, 27)
        '
        'bUndo
        '
        Me.bUndo.Location = New System.Drawing.Point(84, 44)
        Me.bUndo.Name = "bUndo"
        Me.bUndo.Size = New System.Drawing.Size(60, 26)
        Me.bUndo.Text = "Undo"
        '
        'bNew
        '
        Me.bNew.Location = New System.Drawing.Point(150, 44)
        Me.bNew.Name = "bNew"
        Me.bNew.Size = New System.Drawing.Size(60, 26)
        Me.bNew.Text = "New"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(290, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 14)
        Me.Label1.Text = "CATEGORY"
        '
        'cmbCat
        '
        Me.cmbCat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCat.Location = New System.Drawing.Point(290, 24)
        Me.cmbCat.Name = "cmbCat"
        Me.cmbCat.Size = New System.Drawing.Size(100, 21)
        Me.cmbCat.Tag = 127
        '
        'gVolume
        '
        Me.gVolume.Caption = "MASTER VOL"
        Me.gVolume.Location = New System.Drawing.Point(410, 2)
        Me.gVolume.MinimumValue = 0
        Me.gVolume.MaximumValue = 127
        Me.gVolume.Name = "gVolume"
        Me.gVolume.Size = New System.Drawing.Size(60, 96)
        Me.gVolume.Tag = 301
        '
        'brandom
        '
        Me.brandom.Location = New System.Drawing.Point(500, 8)
        Me.brandom.Name = "brandom"
        Me.brandom.Size = New System.Drawing.Size(80, 28)
        Me.brandom.Text = "RANDOM"
        '
        'btnInit
        '
        Me.btnInit.Location = New System.Drawing.Point(586, 8)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(80, 28)
        Me.btnInit.Text = "INIT"
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(672, 8)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(80, 28)
        Me.btnReset.Text = "REVERT"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(758, 8)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(80, 28)
        Me.btnOk.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(844, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 28)
        Me.btnCancel.Text = "CANCEL"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(844, 44)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 28)
        Me.btnClose.Text = "CLOSE"
        '
        'logo1
        '
        Me.logo1.Location = New System.Drawing.Point(0, 0)
        Me.logo1.Name = "logo1"
        Me.logo1.Size = New System.Drawing.Size(96, 14)
        Me.logo1.Text = "OSC1 SHAPE"
        '
        'o1shape
        '
        Me.o1shape.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.o1shape.Location = New System.Drawing.Point(0, 16)
        Me.o1shape.Name = "o1shape"
        Me.o1shape.Size = New System.Drawing.Size(96, 21)
        Me.o1shape.Tag = 0
        '
        'o1pw
        '
        Me.o1pw.Caption = "PW"
        Me.o1pw.Location = New System.Drawing.Point(100, 0)
        Me.o1pw.MinimumValue = 0
        Me.o1pw.MaximumValue = 127
        Me.o1pw.Name = "o1pw"
        Me.o1pw.Size = New System.Drawing.Size(56, 92)
        Me.o1pw.Tag = 1
        '
        'o1p
        '
        Me.o1p.Caption = "SEMI"
        Me.o1p.Location = New System.Drawing.Point(158, 0)
        Me.o1p.MinimumValue = -48
        Me.o1p.MaximumValue = 48
        Me.o1p.Name = "o1p"
        Me.o1p.Size = New System.Drawing.Size(56, 92)
        Me.o1p.Tag = 2
        '
        'o1d
        '
        Me.o1d.Caption = "DETUNE"
        Me.o1d.Location = New System.Drawing.Point(216, 0)
        Me.o1d.MinimumValue = -64
        Me.o1d.MaximumValue = 63
        Me.o1d.Name = "o1d"
        Me.o1d.Size = New System.Drawing.Size(56, 92)
        Me.o1d.Tag = 3
        '
        'o1l
        '
        Me.o1l.Caption = "LEVEL"
        Me.o1l.Location = New System.Drawing.Point(274, 0)
        Me.o1l.MinimumValue = 0
        Me.o1l.MaximumValue = 127
        Me.o1l.Name = "o1l"
        Me.o1l.Size = New System.Drawing.Size(56, 92)
        Me.o1l.Tag = 5
        '
        'o1Fade
        '
        Me.o1Fade.Caption = "FADE 1"
        Me.o1Fade.Location = New System.Drawing.Point(332, 0)
        Me.o1Fade.MinimumValue = 0
        Me.o1Fade.MaximumValue = 127
        Me.o1Fade.Name = "o1Fade"
        Me.o1Fade.Size = New System.Drawing.Size(56, 92)
        Me.o1Fade.Tag = 79
        '
        'o1k
        '
        Me.o1k.AutoSize = True
        Me.o1k.Location = New System.Drawing.Point(0, 50)
        Me.o1k.Name = "o1k"
        Me.o1k.Tag = 4
        Me.o1k.Text = "KEYTRACK"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(0, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 14)
        Me.Label2.Text = "OSC2 SHAPE"
        '
        'o2shape
        '
        Me.o2shape.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.o2shape.Location = New System.Drawing.Point(0, 112)
        Me.o2shape.Name = "o2shape"
        Me.o2shape.Size = New System.Drawing.Size(96, 21)
        Me.o2shape.Tag = 6
        '
        'o2pw
        '
        Me.o2pw.Caption = "PW"
        Me.o2pw.Location = New System.Drawing.Point(100, 96)
        Me.o2pw.MinimumValue = 0
        Me.o2pw.MaximumValue = 127
        Me.o2pw.Name = "o2pw"
        Me.o2pw.Size = New System.Drawing.Size(56, 92)
        Me.o2pw.Tag = 7
        '
        'o2p
        '
        Me.o2p.Caption = "SEMI"
        Me.o2p.Location = New System.Drawing.Point(158, 96)
        Me.o2p.MinimumValue = -48
        Me.o2p.MaximumValue = 48
        Me.o2p.Name = "o2p"
        Me.o2p.Size = New System.Drawing.Size(56, 92)
        Me.o2p.Tag = 8
        '
        'o2d
        '
        Me.o2d.Caption = "DETUNE"
        Me.o2d.Location = New System.Drawing.Point(216, 96)
        Me.o2d.MinimumValue = -64
        Me.o2d.MaximumValue = 63
        Me.o2d.Name = "o2d"
        Me.o2d.Size = New System.Drawing.Size(56, 92)
        Me.o2d.Tag = 9
        '
        'o2l
        '
        Me.o2l.Caption = "LEVEL"
        Me.o2l.Location = New System.Drawing.Point(274, 96)
        Me.o2l.MinimumValue = 0
        Me.o2l.MaximumValue = 127
        Me.o2l.Name = "o2l"
        Me.o2l.Size = New System.Drawing.Size(56, 92)
        Me.o2l.Tag = 11
        '
        'o2fade
        '
        Me.o2fade.Caption = "FADE 2"
        Me.o2fade.Location = New System.Drawing.Point(332, 96)
        Me.o2fade.MinimumValue = 0
        Me.o2fade.MaximumValue = 127
        Me.o2fade.Name = "o2fade"
        Me.o2fade.Size = New System.Drawing.Size(56, 92)
        Me.o2fade.Tag = 80
        '
        'o2k
        '
        Me.o2k.AutoSize = True
        Me.o2k.Location = New System.Drawing.Point(0, 146)
        Me.o2k.Name = "o2k"
        Me.o2k.Tag = 10
        Me.o2k.Text = "KEYTRACK"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(0, 192)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 14)
        Me.Label3.Text = "OSC3 SHAPE"
        '
        'o3shape
        '
        Me.o3shape.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.o3shape.Location = New System.Drawing.Point(0, 208)
        Me.o3shape.Name = "o3shape"
        Me.o3shape.Size = New System.Drawing.Size(96, 21)
        Me.o3shape.Tag = 12
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(0, 232)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 14)
        Me.Label4.Text = "OSC3 ROUTE"
        '
        'o3r
        '
        Me.o3r.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.o3r.Location = New System.Drawing.Point(0, 248)
        Me.o3r.Name = "o3r"
        Me.o3r.Size = New System.Drawing.Size(96, 21)
        Me.o3r.Tag = 13
        '
        'o3p
        '
        Me.o3p.Caption = "SEMI"
        Me.o3p.Location = New System.Drawing.Point(100, 192)
        Me.o3p.MinimumValue = -48
        Me.o3p.MaximumValue = 48
        Me.o3p.Name = "o3p"
        Me.o3p.Size = New System.Drawing.Size(56, 92)
        Me.o3p.Tag = 14
        '
        'o3d
        '
        Me.o3d.Caption = "DETUNE"
        Me.o3d.Location = New System.Drawing.Point(158, 192)
        Me.o3d.MinimumValue = -64
        Me.o3d.MaximumValue = 63
        Me.o3d.Name = "o3d"
        Me.o3d.Size = New System.Drawing.Size(56, 92)
        Me.o3d.Tag = 15
        '
        'o3l
        '
        Me.o3l.Caption = "LEVEL"
        Me.o3l.Location = New System.Drawing.Point(216, 192)
        Me.o3l.MinimumValue = 0
        Me.o3l.MaximumValue = 127
        Me.o3l.Name = "o3l"
        Me.o3l.Size = New System.Drawing.Size(56, 92)
        Me.o3l.Tag = 17
        '
        'unison
        '
        Me.unison.Caption = "UNISON DET"
        Me.unison.Location = New System.Drawing.Point(274, 192)
        Me.unison.MinimumValue = 0
        Me.unison.MaximumValue = 127
        Me.unison.Name = "unison"
        Me.unison.Size = New System.Drawing.Size(56, 92)
        Me.unison.Tag = 78
        '
        'o3Sync
        '
        Me.o3Sync.AutoSize = True
        Me.o3Sync.Location = New System.Drawing.Point(336, 222)
        Me.o3Sync.Name = "o3Sync"
        Me.o3Sync.Tag = 16
        Me.o3Sync.Text = "SYNC"
        '
        'LFO1
        '
        Me.LFO1.Caption = "LFO1 SPEED"
        Me.LFO1.Location = New System.Drawing.Point(0, 288)
        Me.LFO1.MinimumValue = 0
        Me.LFO1.MaximumValue = 127
        Me.LFO1.Name = "LFO1"
        Me.LFO1.Size = New System.Drawing.Size(56, 92)
        Me.LFO1.Tag = 18
        Me.LFO1.UseCustomValueText = True
        '
        'L1S
        '
        Me.L1S.Caption = "LFO1 SHAPE"
        Me.L1S.Location = New System.Drawing.Point(58, 288)
        Me.L1S.MinimumValue = 0
        Me.L1S.MaximumValue = 9
        Me.L1S.Name = "L1S"
        Me.L1S.Size = New System.Drawing.Size(56, 92)
        Me.L1S.Tag = 19
        Me.L1S.UseCustomValueText = True
        '
        'LFO2
        '
        Me.LFO2.Caption = "LFO2 SPEED"
        Me.LFO2.Location = New System.Drawing.Point(116, 288)
        Me.LFO2.MinimumValue = 0
        Me.LFO2.MaximumValue = 127
        Me.LFO2.Name = "LFO2"
        Me.LFO2.Size = New System.Drawing.Size(56, 92)
        Me.LFO2.Tag = 20
        '
        'L2D
        '
        Me.L2D.Caption = "LFO2 DELAY"
        Me.L2D.Location = New System.Drawing.Point(174, 288)
        Me.L2D.MinimumValue = 0
        Me.L2D.MaximumValue = 127
        Me.L2D.Name = "L2D"
        Me.L2D.Size = New System.Drawing.Size(56, 92)
        Me.L2D.Tag = 21
        '
        'Glide
        '
        Me.Glide.Caption = "GLIDE"
        Me.Glide.Location = New System.Drawing.Point(232, 288)
        Me.Glide.MinimumValue = 0
        Me.Glide.MaximumValue = 127
        Me.Glide.Name = "Glide"
        Me.Glide.Size = New System.Drawing.Size(56, 92)
        Me.Glide.Tag = 22
        '
        'GlideMode
        '
        Me.GlideMode.Caption = "GLIDE MODE"
        Me.GlideMode.Location = New System.Drawing.Point(290, 288)
        Me.GlideMode.MinimumValue = 0
        Me.GlideMode.MaximumValue = 4
        Me.GlideMode.Name = "GlideMode"
        Me.GlideMode.Size = New System.Drawing.Size(56, 92)
        Me.GlideMode.Tag = 23
        Me.GlideMode.UseCustomValueText = True
        '
        'BendUp
        '
        Me.BendUp.Caption = "BEND UP"
        Me.BendUp.Location = New System.Drawing.Point(348, 288)
        Me.BendUp.MinimumValue = 0
        Me.BendUp.MaximumValue = 36
        Me.BendUp.Name = "BendUp"
        Me.BendUp.Size = New System.Drawing.Size(56, 92)
        Me.BendUp.Tag = 85
        '
        'BendDown
        '
        Me.BendDown.Caption = "BEND DOWN"
        Me.BendDown.Location = New System.Drawing.Point(406, 288)
        Me.BendDown.MinimumValue = 0
        Me.BendDown.MaximumValue = 36
        Me.BendDown.Name = "BendDown"
        Me.BendDown.Size = New System.Drawing.Size(56, 92)
        Me.BendDown.Tag = 86
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(480, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 14)
        Me.Label5.Text = "LOOP"
        '
        'EFL
        '
        Me.EFL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EFL.Location = New System.Drawing.Point(480, 16)
        Me.EFL.Name = "EFL"
        Me.EFL.Size = New System.Drawing.Size(80, 21)
        Me.EFL.Tag = 28
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(480, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 14)
        Me.Label6.Text = "TRIGGER"
        '
        'EFT
        '
        Me.EFT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EFT.Location = New System.Drawing.Point(480, 56)
        Me.EFT.Name = "EFT"
        Me.EFT.Size = New System.Drawing.Size(80, 21)
        Me.EFT.Tag = 29
        '
        'EFA
        '
        Me.EFA.Caption = "A"
        Me.EFA.Location = New System.Drawing.Point(570, 0)
        Me.EFA.MinimumValue = 0
        Me.EFA.MaximumValue = 127
        Me.EFA.Name = "EFA"
        Me.EFA.Size = New System.Drawing.Size(56, 92)
        Me.EFA.Tag = 24
        '
        'EFD
        '
        Me.EFD.Caption = "D"
        Me.EFD.Location = New System.Drawing.Point(628, 0)
        Me.EFD.MinimumValue = 0
        Me.EFD.MaximumValue = 127
        Me.EFD.Name = "EFD"
        Me.EFD.Size = New System.Drawing.Size(56, 92)
        Me.EFD.Tag = 25
        '
        'EFS
        '
        Me.EFS.Caption = "S"
        Me.EFS.Location = New System.Drawing.Point(686, 0)
        Me.EFS.MinimumValue = 0
        Me.EFS.MaximumValue = 127
        Me.EFS.Name = "EFS"
        Me.EFS.Size = New System.Drawing.Size(56, 92)
        Me.EFS.Tag = 26
        '
        'EFR
        '
        Me.EFR.Caption = "R"
        Me.EFR.Location = New System.Drawing.Point(744, 0)
        Me.EFR.MinimumValue = 0
        Me.EFR.MaximumValue = 127
        Me.EFR.Name = "EFR"
        Me.EFR.Size = New System.Drawing.Size(56, 92)
        Me.EFR.Tag = 27
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(480, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 14)
        Me.Label7.Text = "LOOP"
        '
        'EAL
        '
        Me.EAL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EAL.Location = New System.Drawing.Point(480, 112)
        Me.EAL.Name = "EAL"
        Me.EAL.Size = New System.Drawing.Size(80, 21)
        Me.EAL.Tag = 34
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(480, 136)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 14)
        Me.Label8.Text = "TRIGGER"
        '
        'EAT
        '
        Me.EAT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.EAT.Location = New System.Drawing.Point(480, 152)
        Me.EAT.Name = "EAT"
        Me.EAT.Size = New System.Drawing.Size(80, 21)
        Me.EAT.Tag = 35
        '
        'EAA
        '
        Me.EAA.Caption = "A"
        Me.EAA.Location = New System.Drawing.Point(570, 96)
        Me.EAA.MinimumValue = 0
        Me.EAA.MaximumValue = 127
        Me.EAA.Name = "EAA"
        Me.EAA.Size = New System.Drawing.Size(56, 92)
        Me.EAA.Tag = 30
        '
        'EAD
        '
        Me.EAD.Caption = "D"
        Me.EAD.Location = New System.Drawing.Point(628, 96)
        Me.EAD.MinimumValue = 0
        Me.EAD.MaximumValue = 127
        Me.EAD.Name = "EAD"
        Me.EAD.Size = New System.Drawing.Size(56, 92)
        Me.EAD.Tag = 31
        '
        'EAS
        '
        Me.EAS.Caption = "S"
        Me.EAS.Location = New System.Drawing.Point(686, 96)
        Me.EAS.MinimumValue = 0
        Me.EAS.MaximumValue = 127
        Me.EAS.Name = "EAS"
        Me.EAS.Size = New System.Drawing.Size(56, 92)
        Me.EAS.Tag = 32
        '
        'EAR
        '
        Me.EAR.Caption = "R"
        Me.EAR.Location = New System.Drawing.Point(744, 96)
        Me.EAR.MinimumValue = 0
        Me.EAR.MaximumValue = 127
        Me.EAR.Name = "EAR"
        Me.EAR.Size = New System.Drawing.Size(56, 92)
        Me.EAR.Tag = 33
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(480, 192)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 14)
        Me.Label9.Text = "TYPE"
        '
        'vcfType
        '
        Me.vcfType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vcfType.Location = New System.Drawing.Point(480, 208)
        Me.vcfType.Name = "vcfType"
        Me.vcfType.Size = New System.Drawing.Size(80, 21)
        Me.vcfType.Tag = 45
        '
        'vcfCut
        '
        Me.vcfCut.Caption = "CUTOFF"
        Me.vcfCut.Location = New System.Drawing.Point(570, 192)
        Me.vcfCut.MinimumValue = 0
        Me.vcfCut.MaximumValue = 127
        Me.vcfCut.Name = "vcfCut"
        Me.vcfCut.Size = New System.Drawing.Size(56, 92)
        Me.vcfCut.Tag = 42
        '
        'vcfRes
        '
        Me.vcfRes.Caption = "RESO"
        Me.vcfRes.Location = New System.Drawing.Point(628, 192)
        Me.vcfRes.MinimumValue = 0
        Me.vcfRes.MaximumValue = 127
        Me.vcfRes.Name = "vcfRes"
        Me.vcfRes.Size = New System.Drawing.Size(56, 92)
        Me.vcfRes.Tag = 43
        '
        'vcfEnv
        '
        Me.vcfEnv.Caption = "ENV"
        Me.vcfEnv.Location = New System.Drawing.Point(686, 192)
        Me.vcfEnv.MinimumValue = -64
        Me.vcfEnv.MaximumValue = 63
        Me.vcfEnv.Name = "vcfEnv"
        Me.vcfEnv.Size = New System.Drawing.Size(56, 92)
        Me.vcfEnv.Tag = 44
        '
        'vcfKey
        '
        Me.vcfKey.Caption = "KEY"
        Me.vcfKey.Location = New System.Drawing.Point(744, 192)
        Me.vcfKey.MinimumValue = -64
        Me.vcfKey.MaximumValue = 63
        Me.vcfKey.Name = "vcfKey"
        Me.vcfKey.Size = New System.Drawing.Size(56, 92)
        Me.vcfKey.Tag = 46
        '
        'vcfVel
        '
        Me.vcfVel.Caption = "VEL"
        Me.vcfVel.Location = New System.Drawing.Point(802, 192)
        Me.vcfVel.MinimumValue = -64
        Me.vcfVel.MaximumValue = 63
        Me.vcfVel.Name = "vcfVel"
        Me.vcfVel.Size = New System.Drawing.Size(56, 92)
        Me.vcfVel.Tag = 47
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(480, 288)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 14)
        Me.Label10.Text = "DRIVE TYPE"
        '
        'vcaType
        '
        Me.vcaType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vcaType.Location = New System.Drawing.Point(480, 304)
        Me.vcaType.Name = "vcaType"
        Me.vcaType.Size = New System.Drawing.Size(80, 21)
        Me.vcaType.Tag = 49
        '
        'vcaDrive
        '
        Me.vcaDrive.Caption = "DRIVE"
        Me.vcaDrive.Location = New System.Drawing.Point(570, 288)
        Me.vcaDrive.MinimumValue = 0
        Me.vcaDrive.MaximumValue = 127
        Me.vcaDrive.Name = "vcaDrive"
        Me.vcaDrive.Size = New System.Drawing.Size(56, 92)
        Me.vcaDrive.Tag = 48
        '
        'vcaPan
        '
        Me.vcaPan.Caption = "PAN"
        Me.vcaPan.Location = New System.Drawing.Point(628, 288)
        Me.vcaPan.MinimumValue = -64
        Me.vcaPan.MaximumValue = 63
        Me.vcaPan.Name = "vcaPan"
        Me.vcaPan.Size = New System.Drawing.Size(56, 92)
        Me.vcaPan.Tag = 50
        '
        'vcaNoise
        '
        Me.vcaNoise.Caption = "NOISE"
        Me.vcaNoise.Location = New System.Drawing.Point(686, 288)
        Me.vcaNoise.MinimumValue = 0
        Me.vcaNoise.MaximumValue = 127
        Me.vcaNoise.Name = "vcaNoise"
        Me.vcaNoise.Size = New System.Drawing.Size(56, 92)
        Me.vcaNoise.Tag = 51
        Me.vcaNoise.UseCustomValueText = True
        '
        'vcaVol
        '
        Me.vcaVol.Caption = "VOLUME"
        Me.vcaVol.Location = New System.Drawing.Point(744, 288)
        Me.vcaVol.MinimumValue = 0
        Me.vcaVol.MaximumValue = 127
        Me.vcaVol.Name = "vcaVol"
        Me.vcaVol.Size = New System.Drawing.Size(56, 92)
        Me.vcaVol.Tag = 52
        '
        'vcaVel
        '
        Me.vcaVel.Caption = "VEL"
        Me.vcaVel.Location = New System.Drawing.Point(802, 288)
        Me.vcaVel.MinimumValue = -64
        Me.vcaVel.MaximumValue = 63
        Me.vcaVel.Name = "vcaVel"
        Me.vcaVel.Size = New System.Drawing.Size(56, 92)
        Me.vcaVel.Tag = 53
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(0, 390)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(98, 14)
        Me.Label11.Text = "SOURCE"
        '
        'MD1S
        '
        Me.MD1S.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MD1S.Location = New System.Drawing.Point(0, 406)
        Me.MD1S.Name = "MD1S"
        Me.MD1S.Size = New System.Drawing.Size(98, 21)
        Me.MD1S.Tag = 54
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(0, 430)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(98, 14)
        Me.Label12.Text = "TARGET"
        '
        'MD1T
        '
        Me.MD1T.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MD1T.Location = New System.Drawing.Point(0, 446)
        Me.MD1T.Name = "MD1T"
        Me.MD1T.Size = New System.Drawing.Size(98, 21)
        Me.MD1T.Tag = 56
        '
        'MD1
        '
        Me.MD1.Caption = "AMOUNT"
        Me.MD1.Location = New System.Drawing.Point(100, 390)
        Me.MD1.MinimumValue = -64
        Me.MD1.MaximumValue = 63
        Me.MD1.Name = "MD1"
        Me.MD1.Size = New System.Drawing.Size(56, 92)
        Me.MD1.Tag = 55
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(162, 390)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(98, 14)
        Me.Label13.Text = "SOURCE"
        '
        'MD2S
        '
        Me.MD2S.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MD2S.Location = New System.Drawing.Point(162, 406)
        Me.MD2S.Name = "MD2S"
        Me.MD2S.Size = New System.Drawing.Size(98, 21)
        Me.MD2S.Tag = 57
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(162, 430)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(98, 14)
        Me.Label14.Text = "TARGET"
        '
        'MD2T
        '
        Me.MD2T.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MD2T.Location = New System.Drawing.Point(162, 446)
        Me.MD2T.Name = "MD2T"
        Me.MD2T.Size = New System.Drawing.Size(98, 21)
        Me.MD2T.Tag = 59
        '
        'MD2
        '
        Me.MD2.Caption = "AMOUNT"
        Me.MD2.Location = New System.Drawing.Point(262, 390)
        Me.MD2.MinimumValue = -64
        Me.MD2.MaximumValue = 63
        Me.MD2.Name = "MD2"
        Me.MD2.Size = New System.Drawing.Size(56, 92)
        Me.MD2.Tag = 58
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(324, 390)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(98, 14)
        Me.Label15.Text = "SOURCE"
        '
        'MD3S
        '
        Me.MD3S.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MD3S.Location = New System.Drawing.Point(324, 406)
        Me.MD3S.Name = "MD3S"
        Me.MD3S.Size = New System.Drawing.Size(98, 21)
        Me.MD3S.Tag = 60
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(324, 430)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(98, 14)
        Me.Label16.Text = "TARGET"
        '
        'MD3T
        '
        Me.MD3T.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MD3T.Location = New System.Drawing.Point(324, 446)
        Me.MD3T.Name = "MD3T"
        Me.MD3T.Size = New System.Drawing.Size(98, 21)
        Me.MD3T.Tag = 62
        '
        'MD3
        '
        Me.MD3.Caption = "AMOUNT"
        Me.MD3.Location = New System.Drawing.Point(424, 390)
        Me.MD3.MinimumValue = -64
        Me.MD3.MaximumValue = 63
        Me.MD3.Name = "MD3"
        Me.MD3.Size = New System.Drawing.Size(56, 92)
        Me.MD3.Tag = 61
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(486, 390)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(98, 14)
        Me.Label17.Text = "SOURCE"
        '
        'MD4S
        '
        Me.MD4S.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MD4S.Location = New System.Drawing.Point(486, 406)
        Me.MD4S.Name = "MD4S"
        Me.MD4S.Size = New System.Drawing.Size(98, 21)
        Me.MD4S.Tag = 63
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(486, 430)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(98, 14)
        Me.Label18.Text = "TARGET"
        '
        'MD4T
        '
        Me.MD4T.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MD4T.Location = New System.Drawing.Point(486, 446)
        Me.MD4T.Name = "MD4T"
        Me.MD4T.Size = New System.Drawing.Size(98, 21)
        Me.MD4T.Tag = 65
        '
        'MD4
        '
        Me.MD4.Caption = "AMOUNT"
        Me.MD4.Location = New System.Drawing.Point(586, 390)
        Me.MD4.MinimumValue = -64
        Me.MD4.MaximumValue = 63
        Me.MD4.Name = "MD4"
        Me.MD4.Size = New System.Drawing.Size(56, 92)
        Me.MD4.Tag = 64
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(648, 390)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(98, 14)
        Me.Label19.Text = "SOURCE"
        '
        'MD5S
        '
        Me.MD5S.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MD5S.Location = New System.Drawing.Point(648, 406)
        Me.MD5S.Name = "MD5S"
        Me.MD5S.Size = New System.Drawing.Size(98, 21)
        Me.MD5S.Tag = 66
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(648, 430)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(98, 14)
        Me.Label20.Text = "TARGET"
        '
        'MD5T
        '
        Me.MD5T.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MD5T.Location = New System.Drawing.Point(648, 446)
        Me.MD5T.Name = "MD5T"
        Me.MD5T.Size = New System.Drawing.Size(98, 21)
        Me.MD5T.Tag = 68
        '
        'MD5
        '
        Me.MD5.Caption = "AMOUNT"
        Me.MD5.Location = New System.Drawing.Point(748, 390)
        Me.MD5.MinimumValue = -64
        Me.MD5.MaximumValue = 63
        Me.MD5.Name = "MD5"
        Me.MD5.Size = New System.Drawing.Size(56, 92)
        Me.MD5.Tag = 67
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(0, 486)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(98, 14)
        Me.Label21.Text = "SOURCE"
        '
        'MD6S
        '
        Me.MD6S.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MD6S.Location = New System.Drawing.Point(0, 502)
        Me.MD6S.Name = "MD6S"
        Me.MD6S.Size = New System.Drawing.Size(98, 21)
        Me.MD6S.Tag = 69
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(0, 526)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(98, 14)
        Me.Label22.Text = "TARGET"
        '
        'MD6T
        '
        Me.MD6T.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MD6T.Location = New System.Drawing.Point(0, 542)
        Me.MD6T.Name = "MD6T"
        Me.MD6T.Size = New System.Drawing.Size(98, 21)
        Me.MD6T.Tag = 71
        '
        'MD6
        '
        Me.MD6.Caption = "AMOUNT"
        Me.MD6.Location = New System.Drawing.Point(100, 486)
        Me.MD6.MinimumValue = -64
        Me.MD6.MaximumValue = 63
        Me.MD6.Name = "MD6"
        Me.MD6.Size = New System.Drawing.Size(56, 92)
        Me.MD6.Tag = 70
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(162, 486)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(98, 14)
        Me.Label23.Text = "SOURCE"
        '
        'MD7S
        '
        Me.MD7S.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MD7S.Location = New System.Drawing.Point(162, 502)
        Me.MD7S.Name = "MD7S"
        Me.MD7S.Size = New System.Drawing.Size(98, 21)
        Me.MD7S.Tag = 72
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(162, 526)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(98, 14)
        Me.Label24.Text = "TARGET"
        '
        'MD7T
        '
        Me.MD7T.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MD7T.Location = New System.Drawing.Point(162, 542)
        Me.MD7T.Name = "MD7T"
        Me.MD7T.Size = New System.Drawing.Size(98, 21)
        Me.MD7T.Tag = 74
        '
        'MD7
        '
        Me.MD7.Caption = "AMOUNT"
        Me.MD7.Location = New System.Drawing.Point(262, 486)
        Me.MD7.MinimumValue = -64
        Me.MD7.MaximumValue = 63
        Me.MD7.Name = "MD7"
        Me.MD7.Size = New System.Drawing.Size(56, 92)
        Me.MD7.Tag = 73
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(324, 486)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(98, 14)
        Me.Label25.Text = "SOURCE"
        '
        'MD8S
        '
        Me.MD8S.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MD8S.Location = New System.Drawing.Point(324, 502)
        Me.MD8S.Name = "MD8S"
        Me.MD8S.Size = New System.Drawing.Size(98, 21)
        Me.MD8S.Tag = 75
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(324, 526)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(98, 14)
        Me.Label26.Text = "TARGET"
        '
        'MD8T
        '
        Me.MD8T.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MD8T.Location = New System.Drawing.Point(324, 542)
        Me.MD8T.Name = "MD8T"
        Me.MD8T.Size = New System.Drawing.Size(98, 21)
        Me.MD8T.Tag = 77
        '
        'MD8
        '
        Me.MD8.Caption = "AMOUNT"
        Me.MD8.Location = New System.Drawing.Point(424, 486)
        Me.MD8.MinimumValue = -64
        Me.MD8.MaximumValue = 63
        Me.MD8.Name = "MD8"
        Me.MD8.Size = New System.Drawing.Size(56, 92)
        Me.MD8.Tag = 76
        '
        'AKnob1
        '
        Me.AKnob1.Caption = "ARP"
        Me.AKnob1.Location = New System.Drawing.Point(490, 486)
        Me.AKnob1.MinimumValue = 0
        Me.AKnob1.MaximumValue = 2
        Me.AKnob1.Name = "AKnob1"
        Me.AKnob1.Size = New System.Drawing.Size(56, 92)
        Me.AKnob1.Tag = 36
        '
        'btnSection2
        '
        Me.btnSection2.Location = New System.Drawing.Point(560, 496)
        Me.btnSection2.Name = "btnSection2"
        Me.btnSection2.Size = New System.Drawing.Size(120, 28)
        Me.btnSection2.Text = "ARPEGGIATOR >>"
        '
        'bArp
        '
        Me.bArp.Location = New System.Drawing.Point(560, 530)
        Me.bArp.Name = "bArp"
        Me.bArp.Size = New System.Drawing.Size(120, 28)
        Me.bArp.Text = "ARP PATTERNS"
        '
        'kArp
        '
        Me.kArp.Caption = "ARP"
        Me.kArp.Location = New System.Drawing.Point(20, 0)
        Me.kArp.MinimumValue = 0
        Me.kArp.MaximumValue = 2
        Me.kArp.Name = "kArp"
        Me.kArp.Size = New System.Drawing.Size(56, 92)
        Me.kArp.Tag = 36
        Me.kArp.UseCustomValueText = True
        '
        'arpRange
        '
        Me.arpRange.Caption = "RANGE"
        Me.arpRange.Location = New System.Drawing.Point(78, 0)
        Me.arpRange.MinimumValue = 0
        Me.arpRange.MaximumValue = 9
        Me.arpRange.Name = "arpRange"
        Me.arpRange.Size = New System.Drawing.Size(56, 92)
        Me.arpRange.Tag = 37
        Me.arpRange.UseCustomValueText = True
        '
        'arpTempo
        '
        Me.arpTempo.Caption = "TEMPO"
        Me.arpTempo.Location = New System.Drawing.Point(136, 0)
        Me.arpTempo.MinimumValue = 0
        Me.arpTempo.MaximumValue = 127
        Me.arpTempo.Name = "arpTempo"
        Me.arpTempo.Size = New System.Drawing.Size(56, 92)
        Me.arpTempo.Tag = 38
        Me.arpTempo.UseCustomValueText = True
        '
        'arpClock
        '
        Me.arpClock.Caption = "CLOCK"
        Me.arpClock.Location = New System.Drawing.Point(194, 0)
        Me.arpClock.MinimumValue = 0
        Me.arpClock.MaximumValue = 19
        Me.arpClock.Name = "arpClock"
        Me.arpClock.Size = New System.Drawing.Size(56, 92)
        Me.arpClock.Tag = 39
        Me.arpClock.UseCustomValueText = True
        '
        'arpMode
        '
        Me.arpMode.Caption = "MODE"
        Me.arpMode.Location = New System.Drawing.Point(252, 0)
        Me.arpMode.MinimumValue = 0
        Me.arpMode.MaximumValue = 6
        Me.arpMode.Name = "arpMode"
        Me.arpMode.Size = New System.Drawing.Size(56, 92)
        Me.arpMode.Tag = 41
        Me.arpMode.UseCustomValueText = True
        '
        'arpDuration
        '
        Me.arpDuration.Caption = "DURATION"
        Me.arpDuration.Location = New System.Drawing.Point(310, 0)
        Me.arpDuration.MinimumValue = 0
        Me.arpDuration.MaximumValue = 14
        Me.arpDuration.Name = "arpDuration"
        Me.arpDuration.Size = New System.Drawing.Size(56, 92)
        Me.arpDuration.Tag = 87
        Me.arpDuration.UseCustomValueText = True
        '
        'arpSwing
        '
        Me.arpSwing.Caption = "SWING"
        Me.arpSwing.Location = New System.Drawing.Point(368, 0)
        Me.arpSwing.MinimumValue = 14
        Me.arpSwing.MaximumValue = 114
        Me.arpSwing.Name = "arpSwing"
        Me.arpSwing.Size = New System.Drawing.Size(56, 92)
        Me.arpSwing.Tag = 88
        Me.arpSwing.UseCustomValueText = True
        '
        'arpDelay
        '
        Me.arpDelay.Caption = "DELAY"
        Me.arpDelay.Location = New System.Drawing.Point(426, 0)
        Me.arpDelay.MinimumValue = 14
        Me.arpDelay.MaximumValue = 114
        Me.arpDelay.Name = "arpDelay"
        Me.arpDelay.Size = New System.Drawing.Size(56, 92)
        Me.arpDelay.Tag = 89
        Me.arpDelay.UseCustomValueText = True
        '
        'arpLen
        '
        Me.arpLen.Caption = "LENGTH"
        Me.arpLen.Location = New System.Drawing.Point(484, 0)
        Me.arpLen.MinimumValue = 0
        Me.arpLen.MaximumValue = 15
        Me.arpLen.Name = "arpLen"
        Me.arpLen.Size = New System.Drawing.Size(56, 92)
        Me.arpLen.Tag = 106
        Me.arpLen.UseCustomValueText = True
        '
        'arpAccent
        '
        Me.arpAccent.Caption = "ACCENT"
        Me.arpAccent.Location = New System.Drawing.Point(542, 0)
        Me.arpAccent.MinimumValue = 0
        Me.arpAccent.MaximumValue = 22
        Me.arpAccent.Name = "arpAccent"
        Me.arpAccent.Size = New System.Drawing.Size(56, 92)
        Me.arpAccent.Tag = 107
        Me.arpAccent.UseCustomValueText = True
        '
        'lblAccent
        '
        Me.lblAccent.Location = New System.Drawing.Point(610, 30)
        Me.lblAccent.Name = "lblAccent"
        Me.lblAccent.Size = New System.Drawing.Size(110, 28)
        Me.lblAccent.Text = ""
        '
        'arp_1
        '
        Me.arp_1.Caption = "STEP 1"
        Me.arp_1.Location = New System.Drawing.Point(20, 110)
        Me.arp_1.MinimumValue = 0
        Me.arp_1.MaximumValue = 8
        Me.arp_1.Name = "arp_1"
        Me.arp_1.Size = New System.Drawing.Size(52, 88)
        Me.arp_1.Tag = 90
        Me.arp_1.UseCustomValueText = True
        '
        'arpd_1
        '
        Me.arpd_1.Caption = "LEN"
        Me.arpd_1.Location = New System.Drawing.Point(20, 204)
        Me.arpd_1.MinimumValue = 0
        Me.arpd_1.MaximumValue = 3
        Me.arpd_1.Name = "arpd_1"
        Me.arpd_1.Size = New System.Drawing.Size(52, 88)
        Me.arpd_1.Tag = 90
        Me.arpd_1.UseCustomValueText = True
        '
        'arpg_1
        '
        Me.arpg_1.Caption = "GLIDE"
        Me.arpg_1.Location = New System.Drawing.Point(20, 298)
        Me.arpg_1.MinimumValue = 0
        Me.arpg_1.MaximumValue = 1
        Me.arpg_1.Name = "arpg_1"
        Me.arpg_1.Size = New System.Drawing.Size(52, 88)
        Me.arpg_1.Tag = 90
        Me.arpg_1.UseCustomValueText = True
        '
        'arp_2
        '
        Me.arp_2.Caption = "STEP 2"
        Me.arp_2.Location = New System.Drawing.Point(76, 110)
        Me.arp_2.MinimumValue = 0
        Me.arp_2.MaximumValue = 8
        Me.arp_2.Name = "arp_2"
        Me.arp_2.Size = New System.Drawing.Size(52, 88)
        Me.arp_2.Tag = 91
        Me.arp_2.UseCustomValueText = True
        '
        'arpd_2
        '
        Me.arpd_2.Caption = "LEN"
        Me.arpd_2.Location = New System.Drawing.Point(76, 204)
        Me.arpd_2.MinimumValue = 0
        Me.arpd_2.MaximumValue = 3
        Me.arpd_2.Name = "arpd_2"
        Me.arpd_2.Size = New System.Drawing.Size(52, 88)
        Me.arpd_2.Tag = 91
        Me.arpd_2.UseCustomValueText = True
        '
        'arpg_2
        '
        Me.arpg_2.Caption = "GLIDE"
        Me.arpg_2.Location = New System.Drawing.Point(76, 298)
        Me.arpg_2.MinimumValue = 0
        Me.arpg_2.MaximumValue = 1
        Me.arpg_2.Name = "arpg_2"
        Me.arpg_2.Size = New System.Drawing.Size(52, 88)
        Me.arpg_2.Tag = 91
        Me.arpg_2.UseCustomValueText = True
        '
        'arp_3
        '
        Me.arp_3.Caption = "STEP 3"
        Me.arp_3.Location = New System.Drawing.Point(132, 110)
        Me.arp_3.MinimumValue = 0
        Me.arp_3.MaximumValue = 8
        Me.arp_3.Name = "arp_3"
        Me.arp_3.Size = New System.Drawing.Size(52, 88)
        Me.arp_3.Tag = 92
        Me.arp_3.UseCustomValueText = True
        '
        'arpd_3
        '
        Me.arpd_3.Caption = "LEN"
        Me.arpd_3.Location = New System.Drawing.Point(132, 204)
        Me.arpd_3.MinimumValue = 0
        Me.arpd_3.MaximumValue = 3
        Me.arpd_3.Name = "arpd_3"
        Me.arpd_3.Size = New System.Drawing.Size(52, 88)
        Me.arpd_3.Tag = 92
        Me.arpd_3.UseCustomValueText = True
        '
        'arpg_3
        '
        Me.arpg_3.Caption = "GLIDE"
        Me.arpg_3.Location = New System.Drawing.Point(132, 298)
        Me.arpg_3.MinimumValue = 0
        Me.arpg_3.MaximumValue = 1
        Me.arpg_3.Name = "arpg_3"
        Me.arpg_3.Size = New System.Drawing.Size(52, 88)
        Me.arpg_3.Tag = 92
        Me.arpg_3.UseCustomValueText = True
        '
        'arp_4
        '
        Me.arp_4.Caption = "STEP 4"
        Me.arp_4.Location = New System.Drawing.Point(188, 110)
        Me.arp_4.MinimumValue = 0
        Me.arp_4.MaximumValue = 8
        Me.arp_4.Name = "arp_4"
        Me.arp_4.Size = New System.Drawing.Size(52, 88)
        Me.arp_4.Tag = 93
        Me.arp_4.UseCustomValueText = True
        '
        'arpd_4
        '
        Me.arpd_4.Caption = "LEN"
        Me.arpd_4.Location = New System.Drawing.Point(188, 204)
        Me.arpd_4.MinimumValue = 0
        Me.arpd_4.MaximumValue = 3
        Me.arpd_4.Name = "arpd_4"
        Me.arpd_4.Size = New System.Drawing.Size(52, 88)
        Me.arpd_4.Tag = 93
        Me.arpd_4.UseCustomValueText = True
        '
        'arpg_4
        '
        Me.arpg_4.Caption = "GLIDE"
        Me.arpg_4.Location = New System.Drawing.Point(188, 298)
        Me.arpg_4.MinimumValue = 0
        Me.arpg_4.MaximumValue = 1
        Me.arpg_4.Name = "arpg_4"
        Me.arpg_4.Size = New System.Drawing.Size(52, 88)
        Me.arpg_4.Tag = 93
        Me.arpg_4.UseCustomValueText = True
        '
        'arp_5
        '
        Me.arp_5.Caption = "STEP 5"
        Me.arp_5.Location = New System.Drawing.Point(244, 110)
        Me.arp_5.MinimumValue = 0
        Me.arp_5.MaximumValue = 8
        Me.arp_5.Name = "arp_5"
        Me.arp_5.Size = New System.Drawing.Size(52, 88)
        Me.arp_5.Tag = 94
        Me.arp_5.UseCustomValueText = True
        '
        'arpd_5
        '
        Me.arpd_5.Caption = "LEN"
        Me.arpd_5.Location = New System.Drawing.Point(244, 204)
        Me.arpd_5.MinimumValue = 0
        Me.arpd_5.MaximumValue = 3
        Me.arpd_5.Name = "arpd_5"
        Me.arpd_5.Size = New System.Drawing.Size(52, 88)
        Me.arpd_5.Tag = 94
        Me.arpd_5.UseCustomValueText = True
        '
        'arpg_5
        '
        Me.arpg_5.Caption = "GLIDE"
        Me.arpg_5.Location = New System.Drawing.Point(244, 298)
        Me.arpg_5.MinimumValue = 0
        Me.arpg_5.MaximumValue = 1
        Me.arpg_5.Name = "arpg_5"
        Me.arpg_5.Size = New System.Drawing.Size(52, 88)
        Me.arpg_5.Tag = 94
        Me.arpg_5.UseCustomValueText = True
        '
        'arp_6
        '
        Me.arp_6.Caption = "STEP 6"
        Me.arp_6.Location = New System.Drawing.Point(300, 110)
        Me.arp_6.MinimumValue = 0
        Me.arp_6.MaximumValue = 8
        Me.arp_6.Name = "arp_6"
        Me.arp_6.Size = New System.Drawing.Size(52, 88)
        Me.arp_6.Tag = 95
        Me.arp_6.UseCustomValueText = True
        '
        'arpd_6
        '
        Me.arpd_6.Caption = "LEN"
        Me.arpd_6.Location = New System.Drawing.Point(300, 204)
        Me.arpd_6.MinimumValue = 0
        Me.arpd_6.MaximumValue = 3
        Me.arpd_6.Name = "arpd_6"
        Me.arpd_6.Size = New System.Drawing.Size(52, 88)
        Me.arpd_6.Tag = 95
        Me.arpd_6.UseCustomValueText = True
        '
        'arpg_6
        '
        Me.arpg_6.Caption = "GLIDE"
        Me.arpg_6.Location = New System.Drawing.Point(300, 298)
        Me.arpg_6.MinimumValue = 0
        Me.arpg_6.MaximumValue = 1
        Me.arpg_6.Name = "arpg_6"
        Me.arpg_6.Size = New System.Drawing.Size(52, 88)
        Me.arpg_6.Tag = 95
        Me.arpg_6.UseCustomValueText = True
        '
        'arp_7
        '
        Me.arp_7.Caption = "STEP 7"
        Me.arp_7.Location = New System.Drawing.Point(356, 110)
        Me.arp_7.MinimumValue = 0
        Me.arp_7.MaximumValue = 8
        Me.arp_7.Name = "arp_7"
        Me.arp_7.Size = New System.Drawing.Size(52, 88)
        Me.arp_7.Tag = 96
        Me.arp_7.UseCustomValueText = True
        '
        'arpd_7
        '
        Me.arpd_7.Caption = "LEN"
        Me.arpd_7.Location = New System.Drawing.Point(356, 204)
        Me.arpd_7.MinimumValue = 0
        Me.arpd_7.MaximumValue = 3
        Me.arpd_7.Name = "arpd_7"
        Me.arpd_7.Size = New System.Drawing.Size(52, 88)
        Me.arpd_7.Tag = 96
        Me.arpd_7.UseCustomValueText = True
        '
        'arpg_7
        '
        Me.arpg_7.Caption = "GLIDE"
        Me.arpg_7.Location = New System.Drawing.Point(356, 298)
        Me.arpg_7.MinimumValue = 0
        Me.arpg_7.MaximumValue = 1
        Me.arpg_7.Name = "arpg_7"
        Me.arpg_7.Size = New System.Drawing.Size(52, 88)
        Me.arpg_7.Tag = 96
        Me.arpg_7.UseCustomValueText = True
        '
        'arp_8
        '
        Me.arp_8.Caption = "STEP 8"
        Me.arp_8.Location = New System.Drawing.Point(412, 110)
        Me.arp_8.MinimumValue = 0
        Me.arp_8.MaximumValue = 8
        Me.arp_8.Name = "arp_8"
        Me.arp_8.Size = New System.Drawing.Size(52, 88)
        Me.arp_8.Tag = 97
        Me.arp_8.UseCustomValueText = True
        '
        'arpd_8
        '
        Me.arpd_8.Caption = "LEN"
        Me.arpd_8.Location = New System.Drawing.Point(412, 204)
        Me.arpd_8.MinimumValue = 0
        Me.arpd_8.MaximumValue = 3
        Me.arpd_8.Name = "arpd_8"
        Me.arpd_8.Size = New System.Drawing.Size(52, 88)
        Me.arpd_8.Tag = 97
        Me.arpd_8.UseCustomValueText = True
        '
        'arpg_8
        '
        Me.arpg_8.Caption = "GLIDE"
        Me.arpg_8.Location = New System.Drawing.Point(412, 298)
        Me.arpg_8.MinimumValue = 0
        Me.arpg_8.MaximumValue = 1
        Me.arpg_8.Name = "arpg_8"
        Me.arpg_8.Size = New System.Drawing.Size(52, 88)
        Me.arpg_8.Tag = 97
        Me.arpg_8.UseCustomValueText = True
        '
        'arp_9
        '
        Me.arp_9.Caption = "STEP 9"
        Me.arp_9.Location = New System.Drawing.Point(468, 110)
        Me.arp_9.MinimumValue = 0
        Me.arp_9.MaximumValue = 8
        Me.arp_9.Name = "arp_9"
        Me.arp_9.Size = New System.Drawing.Size(52, 88)
        Me.arp_9.Tag = 98
        Me.arp_9.UseCustomValueText = True
        '
        'arpd_9
        '
        Me.arpd_9.Caption = "LEN"
        Me.arpd_9.Location = New System.Drawing.Point(468, 204)
        Me.arpd_9.MinimumValue = 0
        Me.arpd_9.MaximumValue = 3
        Me.arpd_9.Name = "arpd_9"
        Me.arpd_9.Size = New System.Drawing.Size(52, 88)
        Me.arpd_9.Tag = 98
        Me.arpd_9.UseCustomValueText = True
        '
        'arpg_9
        '
        Me.arpg_9.Caption = "GLIDE"
        Me.arpg_9.Location = New System.Drawing.Point(468, 298)
        Me.arpg_9.MinimumValue = 0
        Me.arpg_9.MaximumValue = 1
        Me.arpg_9.Name = "arpg_9"
        Me.arpg_9.Size = New System.Drawing.Size(52, 88)
        Me.arpg_9.Tag = 98
        Me.arpg_9.UseCustomValueText = True
        '
        'arp_10
        '
        Me.arp_10.Caption = "STEP 10"
        Me.arp_10.Location = New System.Drawing.Point(524, 110)
        Me.arp_10.MinimumValue = 0
        Me.arp_10.MaximumValue = 8
        Me.arp_10.Name = "arp_10"
        Me.arp_10.Size = New System.Drawing.Size(52, 88)
        Me.arp_10.Tag = 99
        Me.arp_10.UseCustomValueText = True
        '
        'arpd_10
        '
        Me.arpd_10.Caption = "LEN"
        Me.arpd_10.Location = New System.Drawing.Point(524, 204)
        Me.arpd_10.MinimumValue = 0
        Me.arpd_10.MaximumValue = 3
        Me.arpd_10.Name = "arpd_10"
        Me.arpd_10.Size = New System.Drawing.Size(52, 88)
        Me.arpd_10.Tag = 99
        Me.arpd_10.UseCustomValueText = True
        '
        'arpg_10
        '
        Me.arpg_10.Caption = "GLIDE"
        Me.arpg_10.Location = New System.Drawing.Point(524, 298)
        Me.arpg_10.MinimumValue = 0
        Me.arpg_10.MaximumValue = 1
        Me.arpg_10.Name = "arpg_10"
        Me.arpg_10.Size = New System.Drawing.Size(52, 88)
        Me.arpg_10.Tag = 99
        Me.arpg_10.UseCustomValueText = True
        '
        'arp_11
        '
        Me.arp_11.Caption = "STEP 11"
        Me.arp_11.Location = New System.Drawing.Point(580, 110)
        Me.arp_11.MinimumValue = 0
        Me.arp_11.MaximumValue = 8
        Me.arp_11.Name = "arp_11"
        Me.arp_11.Size = New System.Drawing.Size(52, 88)
        Me.arp_11.Tag = 100
        Me.arp_11.UseCustomValueText = True
        '
        'arpd_11
        '
        Me.arpd_11.Caption = "LEN"
        Me.arpd_11.Location = New System.Drawing.Point(580, 204)
        Me.arpd_11.MinimumValue = 0
        Me.arpd_11.MaximumValue = 3
        Me.arpd_11.Name = "arpd_11"
        Me.arpd_11.Size = New System.Drawing.Size(52, 88)
        Me.arpd_11.Tag = 100
        Me.arpd_11.UseCustomValueText = True
        '
        'arpg_11
        '
        Me.arpg_11.Caption = "GLIDE"
        Me.arpg_11.Location = New System.Drawing.Point(580, 298)
        Me.arpg_11.MinimumValue = 0
        Me.arpg_11.MaximumValue = 1
        Me.arpg_11.Name = "arpg_11"
        Me.arpg_11.Size = New System.Drawing.Size(52, 88)
        Me.arpg_11.Tag = 100
        Me.arpg_11.UseCustomValueText = True
        '
        'arp_12
        '
        Me.arp_12.Caption = "STEP 12"
        Me.arp_12.Location = New System.Drawing.Point(636, 110)
        Me.arp_12.MinimumValue = 0
        Me.arp_12.MaximumValue = 8
        Me.arp_12.Name = "arp_12"
        Me.arp_12.Size = New System.Drawing.Size(52, 88)
        Me.arp_12.Tag = 101
        Me.arp_12.UseCustomValueText = True
        '
        'arpd_12
        '
        Me.arpd_12.Caption = "LEN"
        Me.arpd_12.Location = New System.Drawing.Point(636, 204)
        Me.arpd_12.MinimumValue = 0
        Me.arpd_12.MaximumValue = 3
        Me.arpd_12.Name = "arpd_12"
        Me.arpd_12.Size = New System.Drawing.Size(52, 88)
        Me.arpd_12.Tag = 101
        Me.arpd_12.UseCustomValueText = True
        '
        'arpg_12
        '
        Me.arpg_12.Caption = "GLIDE"
        Me.arpg_12.Location = New System.Drawing.Point(636, 298)
        Me.arpg_12.MinimumValue = 0
        Me.arpg_12.MaximumValue = 1
        Me.arpg_12.Name = "arpg_12"
        Me.arpg_12.Size = New System.Drawing.Size(52, 88)
        Me.arpg_12.Tag = 101
        Me.arpg_12.UseCustomValueText = True
        '
        'arp_13
        '
        Me.arp_13.Caption = "STEP 13"
        Me.arp_13.Location = New System.Drawing.Point(692, 110)
        Me.arp_13.MinimumValue = 0
        Me.arp_13.MaximumValue = 8
        Me.arp_13.Name = "arp_13"
        Me.arp_13.Size = New System.Drawing.Size(52, 88)
        Me.arp_13.Tag = 102
        Me.arp_13.UseCustomValueText = True
        '
        'arpd_13
        '
        Me.arpd_13.Caption = "LEN"
        Me.arpd_13.Location = New System.Drawing.Point(692, 204)
        Me.arpd_13.MinimumValue = 0
        Me.arpd_13.MaximumValue = 3
        Me.arpd_13.Name = "arpd_13"
        Me.arpd_13.Size = New System.Drawing.Size(52, 88)
        Me.arpd_13.Tag = 102
        Me.arpd_13.UseCustomValueText = True
        '
        'arpg_13
        '
        Me.arpg_13.Caption = "GLIDE"
        Me.arpg_13.Location = New System.Drawing.Point(692, 298)
        Me.arpg_13.MinimumValue = 0
        Me.arpg_13.MaximumValue = 1
        Me.arpg_13.Name = "arpg_13"
        Me.arpg_13.Size = New System.Drawing.Size(52, 88)
        Me.arpg_13.Tag = 102
        Me.arpg_13.UseCustomValueText = True
        '
        'arp_14
        '
        Me.arp_14.Caption = "STEP 14"
        Me.arp_14.Location = New System.Drawing.Point(748, 110)
        Me.arp_14.MinimumValue = 0
        Me.arp_14.MaximumValue = 8
        Me.arp_14.Name = "arp_14"
        Me.arp_14.Size = New System.Drawing.Size(52, 88)
        Me.arp_14.Tag = 103
        Me.arp_14.UseCustomValueText = True
        '
        'arpd_14
        '
        Me.arpd_14.Caption = "LEN"
        Me.arpd_14.Location = New System.Drawing.Point(748, 204)
        Me.arpd_14.MinimumValue = 0
        Me.arpd_14.MaximumValue = 3
        Me.arpd_14.Name = "arpd_14"
        Me.arpd_14.Size = New System.Drawing.Size(52, 88)
        Me.arpd_14.Tag = 103
        Me.arpd_14.UseCustomValueText = True
        '
        'arpg_14
        '
        Me.arpg_14.Caption = "GLIDE"
        Me.arpg_14.Location = New System.Drawing.Point(748, 298)
        Me.arpg_14.MinimumValue = 0
        Me.arpg_14.MaximumValue = 1
        Me.arpg_14.Name = "arpg_14"
        Me.arpg_14.Size = New System.Drawing.Size(52, 88)
        Me.arpg_14.Tag = 103
        Me.arpg_14.UseCustomValueText = True
        '
        'arp_15
        '
        Me.arp_15.Caption = "STEP 15"
        Me.arp_15.Location = New System.Drawing.Point(804, 110)
        Me.arp_15.MinimumValue = 0
        Me.arp_15.MaximumValue = 8
        Me.arp_15.Name = "arp_15"
        Me.arp_15.Size = New System.Drawing.Size(52, 88)
        Me.arp_15.Tag = 104
        Me.arp_15.UseCustomValueText = True
        '
        'arpd_15
        '
        Me.arpd_15.Caption = "LEN"
        Me.arpd_15.Location = New System.Drawing.Point(804, 204)
        Me.arpd_15.MinimumValue = 0
        Me.arpd_15.MaximumValue = 3
        Me.arpd_15.Name = "arpd_15"
        Me.arpd_15.Size = New System.Drawing.Size(52, 88)
        Me.arpd_15.Tag = 104
        Me.arpd_15.UseCustomValueText = True
        '
        'arpg_15
        '
        Me.arpg_15.Caption = "GLIDE"
        Me.arpg_15.Location = New System.Drawing.Point(804, 298)
        Me.arpg_15.MinimumValue = 0
        Me.arpg_15.MaximumValue = 1
        Me.arpg_15.Name = "arpg_15"
        Me.arpg_15.Size = New System.Drawing.Size(52, 88)
        Me.arpg_15.Tag = 104
        Me.arpg_15.UseCustomValueText = True
        '
        'arp_16
        '
        Me.arp_16.Caption = "STEP 16"
        Me.arp_16.Location = New System.Drawing.Point(860, 110)
        Me.arp_16.MinimumValue = 0
        Me.arp_16.MaximumValue = 8
        Me.arp_16.Name = "arp_16"
        Me.arp_16.Size = New System.Drawing.Size(52, 88)
        Me.arp_16.Tag = 105
        Me.arp_16.UseCustomValueText = True
        '
        'arpd_16
        '
        Me.arpd_16.Caption = "LEN"
        Me.arpd_16.Location = New System.Drawing.Point(860, 204)
        Me.arpd_16.MinimumValue = 0
        Me.arpd_16.MaximumValue = 3
        Me.arpd_16.Name = "arpd_16"
        Me.arpd_16.Size = New System.Drawing.Size(52, 88)
        Me.arpd_16.Tag = 105
        Me.arpd_16.UseCustomValueText = True
        '
        'arpg_16
        '
        Me.arpg_16.Caption = "GLIDE"
        Me.arpg_16.Location = New System.Drawing.Point(860, 298)
        Me.arpg_16.MinimumValue = 0
        Me.arpg_16.MaximumValue = 1
        Me.arpg_16.Name = "arpg_16"
        Me.arpg_16.Size = New System.Drawing.Size(52, 88)
        Me.arpg_16.Tag = 105
        Me.arpg_16.UseCustomValueText = True
        '
        'btnBack
        '
        Me.btnBack.Location = New System.Drawing.Point(20, 420)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(110, 28)
        Me.btnBack.Text = "<< SOUND"
        '
        'ArpLoad
        '
        Me.ArpLoad.Location = New System.Drawing.Point(140, 420)
        Me.ArpLoad.Name = "ArpLoad"
        Me.ArpLoad.Size = New System.Drawing.Size(110, 28)
        Me.ArpLoad.Text = "ARP PATTERNS"
        '
        'arpSave
        '
        Me.arpSave.Location = New System.Drawing.Point(260, 420)
        Me.arpSave.Name = "arpSave"
        Me.arpSave.Size = New System.Drawing.Size(110, 28)
        Me.arpSave.Text = "SAVE ARP"
        '
        'Label86
        '
        Me.Label86.Location = New System.Drawing.Point(8, 8)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(240, 14)
        Me.Label86.Text = "ARP PATTERNS"
        '
        'cmbArps
        '
        Me.cmbArps.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbArps.Location = New System.Drawing.Point(8, 26)
        Me.cmbArps.Name = "cmbArps"
        Me.cmbArps.Size = New System.Drawing.Size(244, 21)
        '
        'larp
        '
        Me.larp.HideSelection = False
        Me.larp.Location = New System.Drawing.Point(8, 54)
        Me.larp.MultiSelect = False
        Me.larp.Name = "larp"
        Me.larp.Size = New System.Drawing.Size(244, 480)
        Me.larp.View = System.Windows.Forms.View.List
        '
        'FlickerButton1
        '
        Me.FlickerButton1.Location = New System.Drawing.Point(8, 542)
        Me.FlickerButton1.Name = "FlickerButton1"
        Me.FlickerButton1.Size = New System.Drawing.Size(116, 28)
        Me.FlickerButton1.Text = "<< SOUND"
        '
        'FlickerButton2
        '
        Me.FlickerButton2.Location = New System.Drawing.Point(136, 542)
        Me.FlickerButton2.Name = "FlickerButton2"
        Me.FlickerButton2.Size = New System.Drawing.Size(116, 28)
        Me.FlickerButton2.Text = "CLOSE"
        '
        'rMenu
        '
        Me.rMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UseAdvancedRandomizerToolStripMenuItem, Me.ToolStripSeparator9, Me.PreInitialzePatchToolStripMenuItem, Me.AutoTuneOscilllatorsToolStripMenuItem, Me.PITCHToolStripMenuItem, Me.OSCToolStripMenuItem, Me.EGAmpToolStripMenuItem, Me.EGFilterToolStripMenuItem, Me.VCFToolStripMenuItem, Me.VCAToolStripMenuItem, Me.LFOToolStripMenuItem, Me.GLIDEToolStripMenuItem, Me.MODMATRIXToolStripMenuItem})
        Me.rMenu.Name = "rMenu"
        '
        'UseAdvancedRandomizerToolStripMenuItem
        '
        Me.UseAdvancedRandomizerToolStripMenuItem.CheckOnClick = True
        Me.UseAdvancedRandomizerToolStripMenuItem.Name = "UseAdvancedRandomizerToolStripMenuItem"
        Me.UseAdvancedRandomizerToolStripMenuItem.Text = "Use Advanced Randomizer"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'PreInitialzePatchToolStripMenuItem
        '
        Me.PreInitialzePatchToolStripMenuItem.CheckOnClick = True
        Me.PreInitialzePatchToolStripMenuItem.Name = "PreInitialzePatchToolStripMenuItem"
        Me.PreInitialzePatchToolStripMenuItem.Text = "Pre-Initialize Patch"
        '
        'AutoTuneOscilllatorsToolStripMenuItem
        '
        Me.AutoTuneOscilllatorsToolStripMenuItem.CheckOnClick = True
        Me.AutoTuneOscilllatorsToolStripMenuItem.Name = "AutoTuneOscilllatorsToolStripMenuItem"
        Me.AutoTuneOscilllatorsToolStripMenuItem.Text = "AutoTune Oscillators"
        '
        'PITCHToolStripMenuItem
        '
        Me.PITCHToolStripMenuItem.CheckOnClick = True
        Me.PITCHToolStripMenuItem.Name = "PITCHToolStripMenuItem"
        Me.PITCHToolStripMenuItem.Text = "PITCH"
        '
        'OSCToolStripMenuItem
        '
        Me.OSCToolStripMenuItem.CheckOnClick = True
        Me.OSCToolStripMenuItem.Name = "OSCToolStripMenuItem"
        Me.OSCToolStripMenuItem.Text = "OSC"
        '
        'EGAmpToolStripMenuItem
        '
        Me.EGAmpToolStripMenuItem.CheckOnClick = True
        Me.EGAmpToolStripMenuItem.Name = "EGAmpToolStripMenuItem"
        Me.EGAmpToolStripMenuItem.Text = "EG AMP"
        '
        'EGFilterToolStripMenuItem
        '
        Me.EGFilterToolStripMenuItem.CheckOnClick = True
        Me.EGFilterToolStripMenuItem.Name = "EGFilterToolStripMenuItem"
        Me.EGFilterToolStripMenuItem.Text = "EG FILTER"
        '
        'VCFToolStripMenuItem
        '
        Me.VCFToolStripMenuItem.CheckOnClick = True
        Me.VCFToolStripMenuItem.Name = "VCFToolStripMenuItem"
        Me.VCFToolStripMenuItem.Text = "VCF"
        '
        'VCAToolStripMenuItem
        '
        Me.VCAToolStripMenuItem.CheckOnClick = True
        Me.VCAToolStripMenuItem.Name = "VCAToolStripMenuItem"
        Me.VCAToolStripMenuItem.Text = "VCA"
        '
        'LFOToolStripMenuItem
        '
        Me.LFOToolStripMenuItem.CheckOnClick = True
        Me.LFOToolStripMenuItem.Name = "LFOToolStripMenuItem"
        Me.LFOToolStripMenuItem.Text = "LFO"
        '
        'GLIDEToolStripMenuItem
        '
        Me.GLIDEToolStripMenuItem.CheckOnClick = True
        Me.GLIDEToolStripMenuItem.Name = "GLIDEToolStripMenuItem"
        Me.GLIDEToolStripMenuItem.Text = "GLIDE"
        '
        'MODMATRIXToolStripMenuItem
        '
        Me.MODMATRIXToolStripMenuItem.CheckOnClick = True
        Me.MODMATRIXToolStripMenuItem.Name = "MODMATRIXToolStripMenuItem"
        Me.MODMATRIXToolStripMenuItem.Text = "MOD MATRIX"
        '
        'frmEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(960, 720)
        Me.Controls.Add(Me.JustPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Pulse 2 Editor"
        Me.section2.ResumeLayout(False)
        Me.Section1.ResumeLayout(False)
        Me.arpLoader.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.AllPanel.ResumeLayout(False)
        Me.JustPanel.ResumeLayout(False)
        Me.rMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MD6 As WelneMex.aKnob

    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents AllPanel As Panel
    Friend WithEvents Panel17 As Panel
    Friend WithEvents Panel24 As Panel
    Friend WithEvents MD1 As aKnob
    Friend WithEvents MD1S As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents logo1 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents panelvca As Panel
    Friend WithEvents Panel15 As Panel
    Friend WithEvents Label27 As Label
    Friend WithEvents vcaType As ComboBox
    Friend WithEvents vcaDrive As aKnob
    Friend WithEvents vcaVel As aKnob
    Friend WithEvents vcaVol As aKnob
    Friend WithEvents vcaNoise As aKnob
    Friend WithEvents vcaPan As aKnob
    Friend WithEvents panelVCF As Panel
    Friend WithEvents vcfType As ComboBox
    Friend WithEvents Label26 As Label
    Friend WithEvents vcfVel As aKnob
    Friend WithEvents vcfKey As aKnob
    Friend WithEvents vcfEnv As aKnob
    Friend WithEvents vcfRes As aKnob
    Friend WithEvents vcfCut As aKnob
    Friend WithEvents Label24 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel13 As Panel
    Friend WithEvents EAL As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents EAT As ComboBox
    Friend WithEvents EAR As aKnob
    Friend WithEvents EAS As aKnob
    Friend WithEvents EAD As aKnob
    Friend WithEvents EAA As aKnob
    Friend WithEvents Panel7 As Panel
    Friend WithEvents EFL As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents EFT As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents EFR As aKnob
    Friend WithEvents EFS As aKnob
    Friend WithEvents EFD As aKnob
    Friend WithEvents EFA As aKnob
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Label22 As Label
    Friend WithEvents o3shape As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Panel9 As Panel
    Friend WithEvents o2shape As ComboBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Panel10 As Panel
    Friend WithEvents o2k As CheckBox
    Friend WithEvents o2l As aKnob
    Friend WithEvents o2d As aKnob
    Friend WithEvents o2p As aKnob
    Friend WithEvents Label6 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label20 As Label
    Friend WithEvents o1shape As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents o1k As CheckBox

    Friend WithEvents o1l As WelneMex.aKnob
    Friend WithEvents o1d As WelneMex.aKnob
    Friend WithEvents o1p As WelneMex.aKnob
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents bUndo As System.Windows.Forms.Button
    Friend WithEvents bNew As System.Windows.Forms.Button
    Friend WithEvents tName As System.Windows.Forms.TextBox
    Friend WithEvents lNumber As System.Windows.Forms.Label
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents MD1T As System.Windows.Forms.ComboBox
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents MD4T As System.Windows.Forms.ComboBox
    Friend WithEvents MD4 As WelneMex.aKnob
    Friend WithEvents MD4S As System.Windows.Forms.ComboBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents MD3T As System.Windows.Forms.ComboBox
    Friend WithEvents MD3 As WelneMex.aKnob
    Friend WithEvents MD3S As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents MD2T As System.Windows.Forms.ComboBox
    Friend WithEvents MD2 As WelneMex.aKnob
    Friend WithEvents MD2S As System.Windows.Forms.ComboBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents btnSection2 As System.Windows.Forms.Button
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents GlideMode As WelneMex.aKnob
    Friend WithEvents Glide As WelneMex.aKnob
    Friend WithEvents L1S As WelneMex.aKnob
    Friend WithEvents L2D As WelneMex.aKnob
    Friend WithEvents LFO2 As WelneMex.aKnob
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents cmbCat As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents gVolume As WelneMex.aKnob
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents o3Sync As System.Windows.Forms.CheckBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents o3r As System.Windows.Forms.ComboBox
    Friend WithEvents o3l As WelneMex.aKnob
    Friend WithEvents o3d As WelneMex.aKnob
    Friend WithEvents o3p As WelneMex.aKnob
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents o2pw As WelneMex.aKnob
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents o1pw As WelneMex.aKnob
    Friend WithEvents Label69 As System.Windows.Forms.Label

    Friend WithEvents LFO1 As WelneMex.aKnob
    Friend WithEvents btnClose As ixvirio.FlickerButton
    Friend WithEvents btnInit As System.Windows.Forms.Button
    Friend WithEvents btnBack As ixvirio.FlickerButton
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents MD8T As System.Windows.Forms.ComboBox
    Friend WithEvents MD8 As WelneMex.aKnob
    Friend WithEvents MD8S As System.Windows.Forms.ComboBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents MD7T As System.Windows.Forms.ComboBox
    Friend WithEvents MD7 As WelneMex.aKnob
    Friend WithEvents MD7S As System.Windows.Forms.ComboBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents MD6T As System.Windows.Forms.ComboBox
    Friend WithEvents MD6S As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents MD5T As System.Windows.Forms.ComboBox
    Friend WithEvents MD5 As WelneMex.aKnob
    Friend WithEvents MD5S As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents arpBottomSection As System.Windows.Forms.Panel
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents arpd_1 As WelneMex.aKnob
    Friend WithEvents arp_1 As WelneMex.aKnob
    Friend WithEvents kArp As WelneMex.aKnob
    Friend WithEvents arpg_1 As WelneMex.aKnob
    Friend WithEvents Panel37 As System.Windows.Forms.Panel
    Friend WithEvents arpg_16 As WelneMex.aKnob
    Friend WithEvents arpd_16 As WelneMex.aKnob
    Friend WithEvents arp_16 As WelneMex.aKnob
    Friend WithEvents Panel38 As System.Windows.Forms.Panel
    Friend WithEvents arpg_15 As WelneMex.aKnob
    Friend WithEvents arpd_15 As WelneMex.aKnob
    Friend WithEvents arp_15 As WelneMex.aKnob
    Friend WithEvents Panel39 As System.Windows.Forms.Panel
    Friend WithEvents arpg_14 As WelneMex.aKnob
    Friend WithEvents arpd_14 As WelneMex.aKnob
    Friend WithEvents arp_14 As WelneMex.aKnob
    Friend WithEvents Panel40 As System.Windows.Forms.Panel
    Friend WithEvents arpg_13 As WelneMex.aKnob
    Friend WithEvents arpd_13 As WelneMex.aKnob
    Friend WithEvents arp_13 As WelneMex.aKnob
    Friend WithEvents Panel33 As System.Windows.Forms.Panel
    Friend WithEvents arpg_12 As WelneMex.aKnob
    Friend WithEvents arpd_12 As WelneMex.aKnob
    Friend WithEvents arp_12 As WelneMex.aKnob
    Friend WithEvents Panel34 As System.Windows.Forms.Panel
    Friend WithEvents arpg_11 As WelneMex.aKnob
    Friend WithEvents arpd_11 As WelneMex.aKnob
    Friend WithEvents arp_11 As WelneMex.aKnob
    Friend WithEvents Panel35 As System.Windows.Forms.Panel
    Friend WithEvents arpg_10 As WelneMex.aKnob
    Friend WithEvents arpd_10 As WelneMex.aKnob
    Friend WithEvents arp_10 As WelneMex.aKnob
    Friend WithEvents Panel36 As System.Windows.Forms.Panel
    Friend WithEvents arpg_9 As WelneMex.aKnob
    Friend WithEvents arpd_9 As WelneMex.aKnob
    Friend WithEvents arp_9 As WelneMex.aKnob
    Friend WithEvents Panel29 As System.Windows.Forms.Panel
    Friend WithEvents arpg_8 As WelneMex.aKnob
    Friend WithEvents arpd_8 As WelneMex.aKnob
    Friend WithEvents arp_8 As WelneMex.aKnob
    Friend WithEvents Panel30 As System.Windows.Forms.Panel
    Friend WithEvents arpg_7 As WelneMex.aKnob
    Friend WithEvents arpd_7 As WelneMex.aKnob
    Friend WithEvents arp_7 As WelneMex.aKnob
    Friend WithEvents Panel31 As System.Windows.Forms.Panel
    Friend WithEvents arpg_6 As WelneMex.aKnob
    Friend WithEvents arpd_6 As WelneMex.aKnob
    Friend WithEvents arp_6 As WelneMex.aKnob
    Friend WithEvents Panel32 As System.Windows.Forms.Panel

#Region "Windows Form Designer generated code "
    Friend WithEvents arpg_5 As WelneMex.aKnob
    Friend WithEvents arpd_5 As WelneMex.aKnob
    Friend WithEvents arp_5 As WelneMex.aKnob
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents arpg_4 As WelneMex.aKnob
    Friend WithEvents arpd_4 As WelneMex.aKnob
    Friend WithEvents arp_4 As WelneMex.aKnob
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents arpg_3 As WelneMex.aKnob
    Friend WithEvents arpd_3 As WelneMex.aKnob
    Friend WithEvents arp_3 As WelneMex.aKnob
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents arpg_2 As WelneMex.aKnob
    Friend WithEvents arpd_2 As WelneMex.aKnob
    Friend WithEvents arp_2 As WelneMex.aKnob
    Friend WithEvents arpRange As WelneMex.aKnob
    Friend WithEvents arpLen As WelneMex.aKnob
    Friend WithEvents arpDelay As WelneMex.aKnob
    Friend WithEvents arpSwing As WelneMex.aKnob
    Friend WithEvents arpMode As WelneMex.aKnob
    Friend WithEvents arpClock As WelneMex.aKnob
    Friend WithEvents arpTempo As WelneMex.aKnob
    Friend WithEvents arpAccent As WelneMex.aKnob
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents arpDuration As WelneMex.aKnob
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblAccent As System.Windows.Forms.Button
    Friend WithEvents AKnob1 As WelneMex.aKnob
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents unison As WelneMex.aKnob
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Panel41 As System.Windows.Forms.Panel
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents BendDown As WelneMex.aKnob
    Friend WithEvents BendUp As WelneMex.aKnob
    Friend WithEvents o2fade As WelneMex.aKnob
    Friend WithEvents o1Fade As WelneMex.aKnob
    Friend WithEvents JustPanel As System.Windows.Forms.Panel
    Friend WithEvents Section1 As System.Windows.Forms.Panel
    Friend WithEvents section2 As System.Windows.Forms.Panel
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents btnOk As ixvirio.FlickerButton
    Friend WithEvents rMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents UseAdvancedRandomizerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PreInitialzePatchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoTuneOscilllatorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PITCHToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OSCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EGAmpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EGFilterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VCFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VCAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LFOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GLIDEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MODMATRIXToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region

End Class
