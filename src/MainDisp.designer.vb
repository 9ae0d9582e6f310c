Partial Class MainDisp
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainDisp))
        Me.Menu1 = New System.Windows.Forms.MenuStrip()
        Me.Menu_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Upload = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Down = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Load = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Set = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Comm = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Change = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Help1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Menu_Help2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Menu_Version = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SpaceLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Lbl_Com1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Lbl_Com2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Lbl_Com3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Lbl_Com4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Lbl_Com5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GrbMainCH2 = New System.Windows.Forms.GroupBox()
        Me.LblCH2PV = New System.Windows.Forms.Label()
        Me.Lbl_DOWN2 = New System.Windows.Forms.Label()
        Me.LblMV2 = New System.Windows.Forms.Label()
        Me.LblCH2PV1 = New System.Windows.Forms.Label()
        Me.LblMV21 = New System.Windows.Forms.Label()
        Me.Lbl_UP2 = New System.Windows.Forms.Label()
        Me.LblTani2 = New System.Windows.Forms.Label()
        Me.GrbMainCH1 = New System.Windows.Forms.GroupBox()
        Me.LblCH1PV = New System.Windows.Forms.Label()
        Me.LblTani = New System.Windows.Forms.Label()
        Me.Lbl_UP1 = New System.Windows.Forms.Label()
        Me.LblMV = New System.Windows.Forms.Label()
        Me.Lbl_DOWN1 = New System.Windows.Forms.Label()
        Me.LblMV1 = New System.Windows.Forms.Label()
        Me.LblCH1PV1 = New System.Windows.Forms.Label()
        Me.Lbl_STANDBY = New System.Windows.Forms.Label()
        Me.Lbl_ONLINE = New System.Windows.Forms.Label()
        Me.Cmd_ONLINE = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.CH1Para = New System.Windows.Forms.TabPage()
        Me.CH2Para = New System.Windows.Forms.TabPage()
        Me.TabOther = New System.Windows.Forms.TabPage()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog()
        Me.Timer_Main = New System.Windows.Forms.Timer(Me.components)
        Me.Menu1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GrbMainCH2.SuspendLayout()
        Me.GrbMainCH1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Menu1
        '
        Me.Menu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_File, Me.Menu_Set, Me.Menu_Help1})
        resources.ApplyResources(Me.Menu1, "Menu1")
        Me.Menu1.Name = "Menu1"
        Me.HelpProvider1.SetShowHelp(Me.Menu1, CType(resources.GetObject("Menu1.ShowHelp"), Boolean))
        '
        'Menu_File
        '
        Me.Menu_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Upload, Me.Menu_Down, Me.ToolStripSeparator1, Me.Menu_Save, Me.Menu_Load, Me.ToolStripSeparator2, Me.Menu_Print, Me.ToolStripSeparator3, Me.Menu_Exit})
        Me.Menu_File.Name = "Menu_File"
        resources.ApplyResources(Me.Menu_File, "Menu_File")
        '
        'Menu_Upload
        '
        Me.Menu_Upload.Name = "Menu_Upload"
        resources.ApplyResources(Me.Menu_Upload, "Menu_Upload")
        '
        'Menu_Down
        '
        Me.Menu_Down.Name = "Menu_Down"
        resources.ApplyResources(Me.Menu_Down, "Menu_Down")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'Menu_Save
        '
        Me.Menu_Save.Name = "Menu_Save"
        resources.ApplyResources(Me.Menu_Save, "Menu_Save")
        '
        'Menu_Load
        '
        Me.Menu_Load.Name = "Menu_Load"
        resources.ApplyResources(Me.Menu_Load, "Menu_Load")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'Menu_Print
        '
        Me.Menu_Print.Name = "Menu_Print"
        resources.ApplyResources(Me.Menu_Print, "Menu_Print")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'Menu_Exit
        '
        Me.Menu_Exit.Name = "Menu_Exit"
        resources.ApplyResources(Me.Menu_Exit, "Menu_Exit")
        '
        'Menu_Set
        '
        Me.Menu_Set.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Comm, Me.Menu_Change})
        Me.Menu_Set.Name = "Menu_Set"
        resources.ApplyResources(Me.Menu_Set, "Menu_Set")
        '
        'Menu_Comm
        '
        Me.Menu_Comm.Name = "Menu_Comm"
        resources.ApplyResources(Me.Menu_Comm, "Menu_Comm")
        '
        'Menu_Change
        '
        Me.Menu_Change.Name = "Menu_Change"
        resources.ApplyResources(Me.Menu_Change, "Menu_Change")
        '
        'Menu_Help1
        '
        Me.Menu_Help1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menu_Help2, Me.ToolStripSeparator5, Me.Menu_Version})
        Me.Menu_Help1.Name = "Menu_Help1"
        resources.ApplyResources(Me.Menu_Help1, "Menu_Help1")
        '
        'Menu_Help2
        '
        Me.Menu_Help2.Name = "Menu_Help2"
        resources.ApplyResources(Me.Menu_Help2, "Menu_Help2")
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'Menu_Version
        '
        Me.Menu_Version.Name = "Menu_Version"
        resources.ApplyResources(Me.Menu_Version, "Menu_Version")
        '
        'StatusStrip1
        '
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel1, Me.StatusLabel2, Me.StatusLabel3, Me.StatusLabel4, Me.SpaceLabel1, Me.Lbl_Com1, Me.Lbl_Com2, Me.Lbl_Com3, Me.Lbl_Com4, Me.Lbl_Com5})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.HelpProvider1.SetShowHelp(Me.StatusStrip1, CType(resources.GetObject("StatusStrip1.ShowHelp"), Boolean))
        Me.StatusStrip1.SizingGrip = False
        '
        'StatusLabel1
        '
        resources.ApplyResources(Me.StatusLabel1, "StatusLabel1")
        Me.StatusLabel1.Name = "StatusLabel1"
        '
        'StatusLabel2
        '
        Me.StatusLabel2.Name = "StatusLabel2"
        resources.ApplyResources(Me.StatusLabel2, "StatusLabel2")
        '
        'StatusLabel3
        '
        Me.StatusLabel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.StatusLabel3.Name = "StatusLabel3"
        resources.ApplyResources(Me.StatusLabel3, "StatusLabel3")
        '
        'StatusLabel4
        '
        Me.StatusLabel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.StatusLabel4.Name = "StatusLabel4"
        resources.ApplyResources(Me.StatusLabel4, "StatusLabel4")
        '
        'SpaceLabel1
        '
        Me.SpaceLabel1.Name = "SpaceLabel1"
        resources.ApplyResources(Me.SpaceLabel1, "SpaceLabel1")
        Me.SpaceLabel1.Spring = True
        '
        'Lbl_Com1
        '
        resources.ApplyResources(Me.Lbl_Com1, "Lbl_Com1")
        Me.Lbl_Com1.BackColor = System.Drawing.Color.PaleGreen
        Me.Lbl_Com1.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.Lbl_Com1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.Lbl_Com1.Name = "Lbl_Com1"
        '
        'Lbl_Com2
        '
        resources.ApplyResources(Me.Lbl_Com2, "Lbl_Com2")
        Me.Lbl_Com2.BackColor = System.Drawing.Color.PaleGreen
        Me.Lbl_Com2.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.Lbl_Com2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.Lbl_Com2.Name = "Lbl_Com2"
        '
        'Lbl_Com3
        '
        resources.ApplyResources(Me.Lbl_Com3, "Lbl_Com3")
        Me.Lbl_Com3.BackColor = System.Drawing.Color.PaleGreen
        Me.Lbl_Com3.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.Lbl_Com3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.Lbl_Com3.Name = "Lbl_Com3"
        '
        'Lbl_Com4
        '
        resources.ApplyResources(Me.Lbl_Com4, "Lbl_Com4")
        Me.Lbl_Com4.BackColor = System.Drawing.Color.PaleGreen
        Me.Lbl_Com4.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.Lbl_Com4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.Lbl_Com4.Name = "Lbl_Com4"
        '
        'Lbl_Com5
        '
        resources.ApplyResources(Me.Lbl_Com5, "Lbl_Com5")
        Me.Lbl_Com5.BackColor = System.Drawing.Color.PaleGreen
        Me.Lbl_Com5.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.Lbl_Com5.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenInner
        Me.Lbl_Com5.Name = "Lbl_Com5"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GrbMainCH2)
        Me.GroupBox1.Controls.Add(Me.GrbMainCH1)
        Me.GroupBox1.Controls.Add(Me.Lbl_STANDBY)
        Me.GroupBox1.Controls.Add(Me.Lbl_ONLINE)
        Me.GroupBox1.Controls.Add(Me.Cmd_ONLINE)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox1, CType(resources.GetObject("GroupBox1.ShowHelp"), Boolean))
        Me.GroupBox1.TabStop = False
        '
        'GrbMainCH2
        '
        Me.GrbMainCH2.Controls.Add(Me.LblCH2PV)
        Me.GrbMainCH2.Controls.Add(Me.Lbl_DOWN2)
        Me.GrbMainCH2.Controls.Add(Me.LblMV2)
        Me.GrbMainCH2.Controls.Add(Me.LblCH2PV1)
        Me.GrbMainCH2.Controls.Add(Me.LblMV21)
        Me.GrbMainCH2.Controls.Add(Me.Lbl_UP2)
        Me.GrbMainCH2.Controls.Add(Me.LblTani2)
        resources.ApplyResources(Me.GrbMainCH2, "GrbMainCH2")
        Me.GrbMainCH2.Name = "GrbMainCH2"
        Me.HelpProvider1.SetShowHelp(Me.GrbMainCH2, CType(resources.GetObject("GrbMainCH2.ShowHelp"), Boolean))
        Me.GrbMainCH2.TabStop = False
        '
        'LblCH2PV
        '
        Me.LblCH2PV.BackColor = System.Drawing.Color.White
        Me.LblCH2PV.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblCH2PV, "LblCH2PV")
        Me.LblCH2PV.ForeColor = System.Drawing.Color.Fuchsia
        Me.LblCH2PV.Name = "LblCH2PV"
        Me.HelpProvider1.SetShowHelp(Me.LblCH2PV, CType(resources.GetObject("LblCH2PV.ShowHelp"), Boolean))
        '
        'Lbl_DOWN2
        '
        Me.Lbl_DOWN2.BackColor = System.Drawing.Color.White
        Me.Lbl_DOWN2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_DOWN2, "Lbl_DOWN2")
        Me.Lbl_DOWN2.Name = "Lbl_DOWN2"
        Me.HelpProvider1.SetShowHelp(Me.Lbl_DOWN2, CType(resources.GetObject("Lbl_DOWN2.ShowHelp"), Boolean))
        '
        'LblMV2
        '
        Me.LblMV2.BackColor = System.Drawing.Color.White
        Me.LblMV2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblMV2, "LblMV2")
        Me.LblMV2.ForeColor = System.Drawing.Color.Black
        Me.LblMV2.Name = "LblMV2"
        Me.HelpProvider1.SetShowHelp(Me.LblMV2, CType(resources.GetObject("LblMV2.ShowHelp"), Boolean))
        '
        'LblCH2PV1
        '
        resources.ApplyResources(Me.LblCH2PV1, "LblCH2PV1")
        Me.LblCH2PV1.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.LblCH2PV1.Name = "LblCH2PV1"
        Me.HelpProvider1.SetShowHelp(Me.LblCH2PV1, CType(resources.GetObject("LblCH2PV1.ShowHelp"), Boolean))
        '
        'LblMV21
        '
        resources.ApplyResources(Me.LblMV21, "LblMV21")
        Me.LblMV21.Name = "LblMV21"
        Me.HelpProvider1.SetShowHelp(Me.LblMV21, CType(resources.GetObject("LblMV21.ShowHelp"), Boolean))
        '
        'Lbl_UP2
        '
        Me.Lbl_UP2.BackColor = System.Drawing.Color.White
        Me.Lbl_UP2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_UP2, "Lbl_UP2")
        Me.Lbl_UP2.Name = "Lbl_UP2"
        Me.HelpProvider1.SetShowHelp(Me.Lbl_UP2, CType(resources.GetObject("Lbl_UP2.ShowHelp"), Boolean))
        '
        'LblTani2
        '
        resources.ApplyResources(Me.LblTani2, "LblTani2")
        Me.LblTani2.Name = "LblTani2"
        Me.HelpProvider1.SetShowHelp(Me.LblTani2, CType(resources.GetObject("LblTani2.ShowHelp"), Boolean))
        '
        'GrbMainCH1
        '
        Me.GrbMainCH1.Controls.Add(Me.LblCH1PV)
        Me.GrbMainCH1.Controls.Add(Me.LblTani)
        Me.GrbMainCH1.Controls.Add(Me.Lbl_UP1)
        Me.GrbMainCH1.Controls.Add(Me.LblMV)
        Me.GrbMainCH1.Controls.Add(Me.Lbl_DOWN1)
        Me.GrbMainCH1.Controls.Add(Me.LblMV1)
        Me.GrbMainCH1.Controls.Add(Me.LblCH1PV1)
        resources.ApplyResources(Me.GrbMainCH1, "GrbMainCH1")
        Me.GrbMainCH1.Name = "GrbMainCH1"
        Me.HelpProvider1.SetShowHelp(Me.GrbMainCH1, CType(resources.GetObject("GrbMainCH1.ShowHelp"), Boolean))
        Me.GrbMainCH1.TabStop = False
        '
        'LblCH1PV
        '
        Me.LblCH1PV.BackColor = System.Drawing.Color.White
        Me.LblCH1PV.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblCH1PV, "LblCH1PV")
        Me.LblCH1PV.ForeColor = System.Drawing.Color.Fuchsia
        Me.LblCH1PV.Name = "LblCH1PV"
        Me.HelpProvider1.SetShowHelp(Me.LblCH1PV, CType(resources.GetObject("LblCH1PV.ShowHelp"), Boolean))
        '
        'LblTani
        '
        resources.ApplyResources(Me.LblTani, "LblTani")
        Me.LblTani.Name = "LblTani"
        Me.HelpProvider1.SetShowHelp(Me.LblTani, CType(resources.GetObject("LblTani.ShowHelp"), Boolean))
        '
        'Lbl_UP1
        '
        Me.Lbl_UP1.BackColor = System.Drawing.Color.White
        Me.Lbl_UP1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_UP1, "Lbl_UP1")
        Me.Lbl_UP1.Name = "Lbl_UP1"
        Me.HelpProvider1.SetShowHelp(Me.Lbl_UP1, CType(resources.GetObject("Lbl_UP1.ShowHelp"), Boolean))
        '
        'LblMV
        '
        Me.LblMV.BackColor = System.Drawing.Color.White
        Me.LblMV.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.LblMV, "LblMV")
        Me.LblMV.ForeColor = System.Drawing.Color.Black
        Me.LblMV.Name = "LblMV"
        Me.HelpProvider1.SetShowHelp(Me.LblMV, CType(resources.GetObject("LblMV.ShowHelp"), Boolean))
        '
        'Lbl_DOWN1
        '
        Me.Lbl_DOWN1.BackColor = System.Drawing.Color.White
        Me.Lbl_DOWN1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_DOWN1, "Lbl_DOWN1")
        Me.Lbl_DOWN1.Name = "Lbl_DOWN1"
        Me.HelpProvider1.SetShowHelp(Me.Lbl_DOWN1, CType(resources.GetObject("Lbl_DOWN1.ShowHelp"), Boolean))
        '
        'LblMV1
        '
        resources.ApplyResources(Me.LblMV1, "LblMV1")
        Me.LblMV1.ForeColor = System.Drawing.Color.Black
        Me.LblMV1.Name = "LblMV1"
        Me.HelpProvider1.SetShowHelp(Me.LblMV1, CType(resources.GetObject("LblMV1.ShowHelp"), Boolean))
        '
        'LblCH1PV1
        '
        resources.ApplyResources(Me.LblCH1PV1, "LblCH1PV1")
        Me.LblCH1PV1.ForeColor = System.Drawing.Color.MediumVioletRed
        Me.LblCH1PV1.Name = "LblCH1PV1"
        Me.HelpProvider1.SetShowHelp(Me.LblCH1PV1, CType(resources.GetObject("LblCH1PV1.ShowHelp"), Boolean))
        '
        'Lbl_STANDBY
        '
        Me.Lbl_STANDBY.BackColor = System.Drawing.Color.White
        Me.Lbl_STANDBY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_STANDBY, "Lbl_STANDBY")
        Me.Lbl_STANDBY.Name = "Lbl_STANDBY"
        Me.HelpProvider1.SetShowHelp(Me.Lbl_STANDBY, CType(resources.GetObject("Lbl_STANDBY.ShowHelp"), Boolean))
        '
        'Lbl_ONLINE
        '
        Me.Lbl_ONLINE.BackColor = System.Drawing.Color.White
        Me.Lbl_ONLINE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Lbl_ONLINE, "Lbl_ONLINE")
        Me.Lbl_ONLINE.Name = "Lbl_ONLINE"
        Me.HelpProvider1.SetShowHelp(Me.Lbl_ONLINE, CType(resources.GetObject("Lbl_ONLINE.ShowHelp"), Boolean))
        '
        'Cmd_ONLINE
        '
        resources.ApplyResources(Me.Cmd_ONLINE, "Cmd_ONLINE")
        Me.Cmd_ONLINE.Name = "Cmd_ONLINE"
        Me.HelpProvider1.SetShowHelp(Me.Cmd_ONLINE, CType(resources.GetObject("Cmd_ONLINE.ShowHelp"), Boolean))
        Me.Cmd_ONLINE.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox2, CType(resources.GetObject("GroupBox2.ShowHelp"), Boolean))
        Me.GroupBox2.TabStop = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Khaki
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.HelpProvider1.SetShowHelp(Me.Label5, CType(resources.GetObject("Label5.ShowHelp"), Boolean))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.HelpProvider1.SetShowHelp(Me.Label1, CType(resources.GetObject("Label1.ShowHelp"), Boolean))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.HelpProvider1.SetShowHelp(Me.Label3, CType(resources.GetObject("Label3.ShowHelp"), Boolean))
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        Me.HelpProvider1.SetShowHelp(Me.Label24, CType(resources.GetObject("Label24.ShowHelp"), Boolean))
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        Me.HelpProvider1.SetShowHelp(Me.Label25, CType(resources.GetObject("Label25.ShowHelp"), Boolean))
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        Me.HelpProvider1.SetShowHelp(Me.Label26, CType(resources.GetObject("Label26.ShowHelp"), Boolean))
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        Me.HelpProvider1.SetShowHelp(Me.Label27, CType(resources.GetObject("Label27.ShowHelp"), Boolean))
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        Me.HelpProvider1.SetShowHelp(Me.Label28, CType(resources.GetObject("Label28.ShowHelp"), Boolean))
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        Me.HelpProvider1.SetShowHelp(Me.Label29, CType(resources.GetObject("Label29.ShowHelp"), Boolean))
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        Me.HelpProvider1.SetShowHelp(Me.Label30, CType(resources.GetObject("Label30.ShowHelp"), Boolean))
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        Me.HelpProvider1.SetShowHelp(Me.Label31, CType(resources.GetObject("Label31.ShowHelp"), Boolean))
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        Me.HelpProvider1.SetShowHelp(Me.Label32, CType(resources.GetObject("Label32.ShowHelp"), Boolean))
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.HelpProvider1.SetShowHelp(Me.Button1, CType(resources.GetObject("Button1.ShowHelp"), Boolean))
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.White
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        Me.HelpProvider1.SetShowHelp(Me.Label33, CType(resources.GetObject("Label33.ShowHelp"), Boolean))
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.White
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        Me.HelpProvider1.SetShowHelp(Me.Label34, CType(resources.GetObject("Label34.ShowHelp"), Boolean))
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.White
        Me.Label35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        Me.HelpProvider1.SetShowHelp(Me.Label35, CType(resources.GetObject("Label35.ShowHelp"), Boolean))
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.White
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        Me.HelpProvider1.SetShowHelp(Me.Label36, CType(resources.GetObject("Label36.ShowHelp"), Boolean))
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.White
        Me.Label37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        Me.HelpProvider1.SetShowHelp(Me.Label37, CType(resources.GetObject("Label37.ShowHelp"), Boolean))
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.White
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        Me.HelpProvider1.SetShowHelp(Me.Label38, CType(resources.GetObject("Label38.ShowHelp"), Boolean))
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        Me.HelpProvider1.SetShowHelp(Me.Label39, CType(resources.GetObject("Label39.ShowHelp"), Boolean))
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.White
        Me.Label40.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        Me.HelpProvider1.SetShowHelp(Me.Label40, CType(resources.GetObject("Label40.ShowHelp"), Boolean))
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.White
        Me.Label41.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        Me.HelpProvider1.SetShowHelp(Me.Label41, CType(resources.GetObject("Label41.ShowHelp"), Boolean))
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.White
        Me.Label42.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        Me.HelpProvider1.SetShowHelp(Me.Label42, CType(resources.GetObject("Label42.ShowHelp"), Boolean))
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.White
        Me.Label43.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        Me.HelpProvider1.SetShowHelp(Me.Label43, CType(resources.GetObject("Label43.ShowHelp"), Boolean))
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.White
        Me.Label44.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        Me.HelpProvider1.SetShowHelp(Me.Label44, CType(resources.GetObject("Label44.ShowHelp"), Boolean))
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.White
        Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        Me.HelpProvider1.SetShowHelp(Me.Label45, CType(resources.GetObject("Label45.ShowHelp"), Boolean))
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.White
        Me.Label46.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        Me.HelpProvider1.SetShowHelp(Me.Label46, CType(resources.GetObject("Label46.ShowHelp"), Boolean))
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.White
        Me.Label47.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        Me.HelpProvider1.SetShowHelp(Me.Label47, CType(resources.GetObject("Label47.ShowHelp"), Boolean))
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.White
        Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        Me.HelpProvider1.SetShowHelp(Me.Label48, CType(resources.GetObject("Label48.ShowHelp"), Boolean))
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.White
        Me.Label49.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        Me.HelpProvider1.SetShowHelp(Me.Label49, CType(resources.GetObject("Label49.ShowHelp"), Boolean))
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.White
        Me.Label50.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        Me.HelpProvider1.SetShowHelp(Me.Label50, CType(resources.GetObject("Label50.ShowHelp"), Boolean))
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.White
        Me.Label51.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        Me.HelpProvider1.SetShowHelp(Me.Label51, CType(resources.GetObject("Label51.ShowHelp"), Boolean))
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.White
        Me.Label52.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        Me.HelpProvider1.SetShowHelp(Me.Label52, CType(resources.GetObject("Label52.ShowHelp"), Boolean))
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.HelpProvider1.SetShowHelp(Me.Button2, CType(resources.GetObject("Button2.ShowHelp"), Boolean))
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.HelpProvider1.SetShowHelp(Me.Button3, CType(resources.GetObject("Button3.ShowHelp"), Boolean))
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.Name = "Button4"
        Me.HelpProvider1.SetShowHelp(Me.Button4, CType(resources.GetObject("Button4.ShowHelp"), Boolean))
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Button5, "Button5")
        Me.Button5.Name = "Button5"
        Me.HelpProvider1.SetShowHelp(Me.Button5, CType(resources.GetObject("Button5.ShowHelp"), Boolean))
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Button6, "Button6")
        Me.Button6.Name = "Button6"
        Me.HelpProvider1.SetShowHelp(Me.Button6, CType(resources.GetObject("Button6.ShowHelp"), Boolean))
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Button7, "Button7")
        Me.Button7.Name = "Button7"
        Me.HelpProvider1.SetShowHelp(Me.Button7, CType(resources.GetObject("Button7.ShowHelp"), Boolean))
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Button8, "Button8")
        Me.Button8.Name = "Button8"
        Me.HelpProvider1.SetShowHelp(Me.Button8, CType(resources.GetObject("Button8.ShowHelp"), Boolean))
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Button9, "Button9")
        Me.Button9.Name = "Button9"
        Me.HelpProvider1.SetShowHelp(Me.Button9, CType(resources.GetObject("Button9.ShowHelp"), Boolean))
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Button10, "Button10")
        Me.Button10.Name = "Button10"
        Me.HelpProvider1.SetShowHelp(Me.Button10, CType(resources.GetObject("Button10.ShowHelp"), Boolean))
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Button11, "Button11")
        Me.Button11.Name = "Button11"
        Me.HelpProvider1.SetShowHelp(Me.Button11, CType(resources.GetObject("Button11.ShowHelp"), Boolean))
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Button12, "Button12")
        Me.Button12.Name = "Button12"
        Me.HelpProvider1.SetShowHelp(Me.Button12, CType(resources.GetObject("Button12.ShowHelp"), Boolean))
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Button13, "Button13")
        Me.Button13.Name = "Button13"
        Me.HelpProvider1.SetShowHelp(Me.Button13, CType(resources.GetObject("Button13.ShowHelp"), Boolean))
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Button14, "Button14")
        Me.Button14.Name = "Button14"
        Me.HelpProvider1.SetShowHelp(Me.Button14, CType(resources.GetObject("Button14.ShowHelp"), Boolean))
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Button15, "Button15")
        Me.Button15.Name = "Button15"
        Me.HelpProvider1.SetShowHelp(Me.Button15, CType(resources.GetObject("Button15.ShowHelp"), Boolean))
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Button16, "Button16")
        Me.Button16.Name = "Button16"
        Me.HelpProvider1.SetShowHelp(Me.Button16, CType(resources.GetObject("Button16.ShowHelp"), Boolean))
        Me.Button16.UseVisualStyleBackColor = False
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Button17, "Button17")
        Me.Button17.Name = "Button17"
        Me.HelpProvider1.SetShowHelp(Me.Button17, CType(resources.GetObject("Button17.ShowHelp"), Boolean))
        Me.Button17.UseVisualStyleBackColor = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Button18, "Button18")
        Me.Button18.Name = "Button18"
        Me.HelpProvider1.SetShowHelp(Me.Button18, CType(resources.GetObject("Button18.ShowHelp"), Boolean))
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Button19, "Button19")
        Me.Button19.Name = "Button19"
        Me.HelpProvider1.SetShowHelp(Me.Button19, CType(resources.GetObject("Button19.ShowHelp"), Boolean))
        Me.Button19.UseVisualStyleBackColor = False
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.Button20, "Button20")
        Me.Button20.Name = "Button20"
        Me.HelpProvider1.SetShowHelp(Me.Button20, CType(resources.GetObject("Button20.ShowHelp"), Boolean))
        Me.Button20.UseVisualStyleBackColor = False
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.CH1Para)
        Me.TabControl2.Controls.Add(Me.CH2Para)
        Me.TabControl2.Controls.Add(Me.TabOther)
        resources.ApplyResources(Me.TabControl2, "TabControl2")
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.HelpProvider1.SetShowHelp(Me.TabControl2, CType(resources.GetObject("TabControl2.ShowHelp"), Boolean))
        '
        'CH1Para
        '
        Me.CH1Para.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.CH1Para, "CH1Para")
        Me.CH1Para.Name = "CH1Para"
        Me.HelpProvider1.SetShowHelp(Me.CH1Para, CType(resources.GetObject("CH1Para.ShowHelp"), Boolean))
        '
        'CH2Para
        '
        Me.CH2Para.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.CH2Para, "CH2Para")
        Me.CH2Para.Name = "CH2Para"
        Me.HelpProvider1.SetShowHelp(Me.CH2Para, CType(resources.GetObject("CH2Para.ShowHelp"), Boolean))
        '
        'TabOther
        '
        resources.ApplyResources(Me.TabOther, "TabOther")
        Me.TabOther.Name = "TabOther"
        Me.HelpProvider1.SetShowHelp(Me.TabOther, CType(resources.GetObject("TabOther.ShowHelp"), Boolean))
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintForm1
        '
        Me.PrintForm1.DocumentName = "document"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        '
        'MainDisp
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Menu1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.Menu1
        Me.MaximizeBox = False
        Me.Name = "MainDisp"
        Me.HelpProvider1.SetShowHelp(Me, CType(resources.GetObject("$this.ShowHelp"), Boolean))
        Me.Menu1.ResumeLayout(False)
        Me.Menu1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GrbMainCH2.ResumeLayout(False)
        Me.GrbMainCH1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
