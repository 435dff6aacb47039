Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Compaper = New System.Windows.Forms.ComboBox()
        Me.Chezdypa = New System.Windows.Forms.CheckBox()
        Me.Panelsetpaper = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.NUptop = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NUpleft = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NUpright = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Texw = New System.Windows.Forms.TextBox()
        Me.Bupaok = New System.Windows.Forms.Button()
        Me.Texh = New System.Windows.Forms.TextBox()
        Me.NUpbutm = New System.Windows.Forms.NumericUpDown()
        Me.Radzx = New System.Windows.Forms.RadioButton()
        Me.Radhx = New System.Windows.Forms.RadioButton()
        Me.TabControl4 = New System.Windows.Forms.TabControl()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.Grodatesp = New System.Windows.Forms.GroupBox()
        Me.Labcolname = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Chejo = New System.Windows.Forms.CheckBox()
        Me.Comdasp = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.Gropho = New System.Windows.Forms.GroupBox()
        Me.Butphotest = New System.Windows.Forms.Button()
        Me.Comkzm = New System.Windows.Forms.ComboBox()
        Me.Comcol = New System.Windows.Forms.ComboBox()
        Me.Texphdir = New System.Windows.Forms.TextBox()
        Me.ConMen = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Menuid0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Butpicdir = New System.Windows.Forms.Button()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.Gropic = New System.Windows.Forms.GroupBox()
        Me.Butp = New System.Windows.Forms.Button()
        Me.Labph = New System.Windows.Forms.Label()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Cheastil = New System.Windows.Forms.CheckBox()
        Me.Combsetdat = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chedq = New System.Windows.Forms.CheckBox()
        Me.comType = New System.Windows.Forms.ComboBox()
        Me.chexh = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.txtData = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.comDataShow = New System.Windows.Forms.ComboBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Groymset = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Texcah = New System.Windows.Forms.TextBox()
        Me.Texcaw = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Butymset = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NUscot = New System.Windows.Forms.NumericUpDown()
        Me.NUsjg = New System.Windows.Forms.NumericUpDown()
        Me.NUhjg = New System.Windows.Forms.NumericUpDown()
        Me.NUhcot = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Grogj = New System.Windows.Forms.GroupBox()
        Me.Butew = New System.Windows.Forms.Button()
        Me.Butts = New System.Windows.Forms.Button()
        Me.Butrec = New System.Windows.Forms.Button()
        Me.Buyzbm = New System.Windows.Forms.Button()
        Me.Butbp = New System.Windows.Forms.Button()
        Me.Butgp = New System.Windows.Forms.Button()
        Me.Butbt = New System.Windows.Forms.Button()
        Me.Butgt = New System.Windows.Forms.Button()
        Me.Grsize = New System.Windows.Forms.GroupBox()
        Me.Butsetpa = New System.Windows.Forms.Button()
        Me.Radwz = New System.Windows.Forms.RadioButton()
        Me.Raddx = New System.Windows.Forms.RadioButton()
        Me.Butleft = New System.Windows.Forms.Button()
        Me.Butright = New System.Windows.Forms.Button()
        Me.Buttop = New System.Windows.Forms.Button()
        Me.Butboot = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.BarcodeControl1 = New Cobainsoft.Windows.Forms.BarcodeControl()
        Me.Groymyj = New System.Windows.Forms.GroupBox()
        Me.Cheyjpag = New System.Windows.Forms.CheckBox()
        Me.Chebtpag = New System.Windows.Forms.CheckBox()
        Me.Labyjad = New System.Windows.Forms.Label()
        Me.Labbtad = New System.Windows.Forms.Label()
        Me.Labbtad1 = New System.Windows.Forms.Label()
        Me.Labbtsl = New System.Windows.Forms.Label()
        Me.Labyjsl = New System.Windows.Forms.Label()
        Me.Combodq = New System.Windows.Forms.ComboBox()
        Me.Bubtft = New System.Windows.Forms.Button()
        Me.Comyj = New System.Windows.Forms.ComboBox()
        Me.Combt = New System.Windows.Forms.ComboBox()
        Me.Labyjad1 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Labtad1 = New System.Windows.Forms.Label()
        Me.Textyj1 = New System.Windows.Forms.TextBox()
        Me.Textyj = New System.Windows.Forms.TextBox()
        Me.Textbt1 = New System.Windows.Forms.TextBox()
        Me.Cheyj = New System.Windows.Forms.CheckBox()
        Me.Textbt = New System.Windows.Forms.TextBox()
        Me.Chebt = New System.Windows.Forms.CheckBox()
        Me.ShapeContainer2 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.Grocuxline = New System.Windows.Forms.GroupBox()
        Me.Comcutline = New System.Windows.Forms.ComboBox()
        Me.CulineNupd = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Chegdfk = New System.Windows.Forms.CheckBox()
        Me.Chetcfk = New System.Windows.Forms.CheckBox()
        Me.Butcol = New System.Windows.Forms.Button()
        Me.Chectline = New System.Windows.Forms.CheckBox()
        Me.AxQRmaker1 = New AxQRMAKERLib.AxQRmaker()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NDdw = New System.Windows.Forms.NumericUpDown()
        Me.Groym = New System.Windows.Forms.GroupBox()
        Me.Cheyb = New System.Windows.Forms.CheckBox()
        Me.Groacrow = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Numtcrow = New System.Windows.Forms.NumericUpDown()
        Me.Grombset = New System.Windows.Forms.GroupBox()
        Me.Chemb2 = New System.Windows.Forms.CheckBox()
        Me.picTemph1 = New System.Windows.Forms.PictureBox()
        Me.picTemph = New System.Windows.Forms.PictureBox()
        Me.picTempw1 = New System.Windows.Forms.PictureBox()
        Me.picTempw = New System.Windows.Forms.PictureBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Lah = New System.Windows.Forms.Label()
        Me.Law = New System.Windows.Forms.Label()
        Me.picRulerW = New System.Windows.Forms.PictureBox()
        Me.picRulerH = New System.Windows.Forms.PictureBox()
        Me.Panemb = New System.Windows.Forms.Panel()
        Me.ContextMen1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PastMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.Rec1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Rec = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Texbt = New System.Windows.Forms.TextBox()
        Me.Grid1 = New FlexCell.Grid()
        Me.Butexi = New System.Windows.Forms.Button()
        Me.Cheprall = New System.Windows.Forms.CheckBox()
        Me.Butall = New System.Windows.Forms.Button()
        Me.Grosx = New System.Windows.Forms.GroupBox()
        Me.Butsx = New System.Windows.Forms.Button()
        Me.Comvu1 = New System.Windows.Forms.ComboBox()
        Me.Comgx1 = New System.Windows.Forms.ComboBox()
        Me.Comxm1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Buttj = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Comtj = New System.Windows.Forms.ComboBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.wjMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExcelMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpmbMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.savlcItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrvMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.退出XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EdMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TtMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CtMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PtMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.帮助HToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TositeMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZcMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ATMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToLab1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.labpath = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Labphopht = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Labdxxx = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sylLabe = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dailog = New System.Windows.Forms.FolderBrowserDialog()
        Me.Fd = New System.Windows.Forms.FontDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TButopen = New System.Windows.Forms.ToolStripButton()
        Me.TBuopmb = New System.Windows.Forms.ToolStripButton()
        Me.TButnew = New System.Windows.Forms.ToolStripButton()
        Me.TButsave = New System.Windows.Forms.ToolStripButton()
        Me.TButlsave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TButprint = New System.Windows.Forms.ToolStripButton()
        Me.TButbrowe = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TButcopy = New System.Windows.Forms.ToolStripButton()
        Me.TButpase = New System.Windows.Forms.ToolStripButton()
        Me.TButcut = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Slfont = New System.Windows.Forms.ToolStripLabel()
        Me.Slfsay = New System.Windows.Forms.ToolStripLabel()
        Me.Slfsize = New System.Windows.Forms.ToolStripLabel()
        Me.TButB = New System.Windows.Forms.ToolStripButton()
        Me.TButI = New System.Windows.Forms.ToolStripButton()
        Me.TButuline = New System.Windows.Forms.ToolStripButton()
        Me.bkButton = New System.Windows.Forms.ToolStripButton()
        Me.zjjtsm = New System.Windows.Forms.ToolStripSplitButton()
        Me.zjjtsm1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zjjtsm2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zjjtsm3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DqButton = New System.Windows.Forms.ToolStripSplitButton()
        Me.dqlt = New System.Windows.Forms.ToolStripMenuItem()
        Me.dqct = New System.Windows.Forms.ToolStripMenuItem()
        Me.dqrt = New System.Windows.Forms.ToolStripMenuItem()
        Me.dqlc = New System.Windows.Forms.ToolStripMenuItem()
        Me.dqcc = New System.Windows.Forms.ToolStripMenuItem()
        Me.dqrc = New System.Windows.Forms.ToolStripMenuItem()
        Me.dqlb = New System.Windows.Forms.ToolStripMenuItem()
        Me.dqcb = New System.Windows.Forms.ToolStripMenuItem()
        Me.dqrb = New System.Windows.Forms.ToolStripMenuItem()
        Me.TButcolor = New System.Windows.Forms.ToolStripButton()
        Me.TButLdq = New System.Windows.Forms.ToolStripButton()
        Me.TButCdq = New System.Windows.Forms.ToolStripButton()
        Me.TButRdq = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.STexh = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.STexw = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.Texleft = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.Textop = New System.Windows.Forms.ToolStripTextBox()
        Me.Lamous = New System.Windows.Forms.ToolStripLabel()
        Me.TLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.frtex = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lrtex = New System.Windows.Forms.ToolStripTextBox()
        Me.TSLabrow = New System.Windows.Forms.ToolStripLabel()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panelsetpaper.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUptop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpleft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpright, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUpbutm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl4.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.Grodatesp.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.Gropho.SuspendLayout()
        Me.ConMen.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.Gropic.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Groymset.SuspendLayout()
        CType(Me.NUscot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUsjg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUhjg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUhcot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Grogj.SuspendLayout()
        Me.Grsize.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Groymyj.SuspendLayout()
        Me.Grocuxline.SuspendLayout()
        CType(Me.CulineNupd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.AxQRmaker1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.NDdw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Groym.SuspendLayout()
        Me.Groacrow.SuspendLayout()
        CType(Me.Numtcrow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Grombset.SuspendLayout()
        CType(Me.picTemph1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTemph, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTempw1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTempw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.picRulerW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRulerH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panemb.SuspendLayout()
        Me.ContextMen1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Grosx.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage2.Controls.Add(Me.TabControl3)
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabControl3
        '
        resources.ApplyResources(Me.TabControl3, "TabControl3")
        Me.TabControl3.Controls.Add(Me.TabPage6)
        Me.TabControl3.Controls.Add(Me.TabPage5)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox6)
        Me.TabPage6.Controls.Add(Me.TabControl4)
        Me.TabPage6.Controls.Add(Me.Groymset)
        Me.TabPage6.Controls.Add(Me.Grogj)
        Me.TabPage6.Controls.Add(Me.Grsize)
        resources.ApplyResources(Me.TabPage6, "TabPage6")
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Compaper)
        Me.GroupBox6.Controls.Add(Me.Chezdypa)
        Me.GroupBox6.Controls.Add(Me.Panelsetpaper)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'Compaper
        '
        Me.Compaper.FormattingEnabled = True
        resources.ApplyResources(Me.Compaper, "Compaper")
        Me.Compaper.Name = "Compaper"
        '
        'Chezdypa
        '
        resources.ApplyResources(Me.Chezdypa, "Chezdypa")
        Me.Chezdypa.Name = "Chezdypa"
        Me.Chezdypa.UseVisualStyleBackColor = True
        '
        'Panelsetpaper
        '
        Me.Panelsetpaper.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panelsetpaper.Controls.Add(Me.PictureBox1)
        Me.Panelsetpaper.Controls.Add(Me.NUptop)
        Me.Panelsetpaper.Controls.Add(Me.Label11)
        Me.Panelsetpaper.Controls.Add(Me.NUpleft)
        Me.Panelsetpaper.Controls.Add(Me.Label1)
        Me.Panelsetpaper.Controls.Add(Me.NUpright)
        Me.Panelsetpaper.Controls.Add(Me.Label4)
        Me.Panelsetpaper.Controls.Add(Me.Texw)
        Me.Panelsetpaper.Controls.Add(Me.Bupaok)
        Me.Panelsetpaper.Controls.Add(Me.Texh)
        Me.Panelsetpaper.Controls.Add(Me.NUpbutm)
        Me.Panelsetpaper.Controls.Add(Me.Radzx)
        Me.Panelsetpaper.Controls.Add(Me.Radhx)
        resources.ApplyResources(Me.Panelsetpaper, "Panelsetpaper")
        Me.Panelsetpaper.Name = "Panelsetpaper"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'NUptop
        '
        resources.ApplyResources(Me.NUptop, "NUptop")
        Me.NUptop.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUptop.Name = "NUptop"
        Me.NUptop.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'NUpleft
        '
        resources.ApplyResources(Me.NUpleft, "NUpleft")
        Me.NUpleft.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpleft.Name = "NUpleft"
        Me.NUpleft.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'NUpright
        '
        resources.ApplyResources(Me.NUpright, "NUpright")
        Me.NUpright.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpright.Name = "NUpright"
        Me.NUpright.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Texw
        '
        resources.ApplyResources(Me.Texw, "Texw")
        Me.Texw.Name = "Texw"
        Me.Texw.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Texw, resources.GetString("Texw.ToolTip"))
        '
        'Bupaok
        '
        resources.ApplyResources(Me.Bupaok, "Bupaok")
        Me.Bupaok.Name = "Bupaok"
        Me.Bupaok.TabStop = False
        Me.Bupaok.UseVisualStyleBackColor = True
        '
        'Texh
        '
        resources.ApplyResources(Me.Texh, "Texh")
        Me.Texh.Name = "Texh"
        Me.Texh.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Texh, resources.GetString("Texh.ToolTip"))
        '
        'NUpbutm
        '
        resources.ApplyResources(Me.NUpbutm, "NUpbutm")
        Me.NUpbutm.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUpbutm.Name = "NUpbutm"
        Me.NUpbutm.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Radzx
        '
        resources.ApplyResources(Me.Radzx, "Radzx")
        Me.Radzx.Checked = True
        Me.Radzx.Name = "Radzx"
        Me.Radzx.TabStop = True
        Me.ToolTip1.SetToolTip(Me.Radzx, resources.GetString("Radzx.ToolTip"))
        Me.Radzx.UseVisualStyleBackColor = True
        '
        'Radhx
        '
        resources.ApplyResources(Me.Radhx, "Radhx")
        Me.Radhx.Name = "Radhx"
        Me.ToolTip1.SetToolTip(Me.Radhx, resources.GetString("Radhx.ToolTip"))
        Me.Radhx.UseVisualStyleBackColor = True
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPage8)
        Me.TabControl4.Controls.Add(Me.TabPage9)
        Me.TabControl4.Controls.Add(Me.TabPage10)
        Me.TabControl4.Controls.Add(Me.TabPage11)
        Me.TabControl4.Controls.Add(Me.TabPage4)
        resources.ApplyResources(Me.TabControl4, "TabControl4")
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Grodatesp)
        resources.ApplyResources(Me.TabPage8, "TabPage8")
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Grodatesp
        '
        Me.Grodatesp.Controls.Add(Me.Labcolname)
        Me.Grodatesp.Controls.Add(Me.Label19)
        Me.Grodatesp.Controls.Add(Me.Chejo)
        Me.Grodatesp.Controls.Add(Me.Comdasp)
        Me.Grodatesp.Controls.Add(Me.Label16)
        resources.ApplyResources(Me.Grodatesp, "Grodatesp")
        Me.Grodatesp.Name = "Grodatesp"
        Me.Grodatesp.TabStop = False
        '
        'Labcolname
        '
        resources.ApplyResources(Me.Labcolname, "Labcolname")
        Me.Labcolname.Name = "Labcolname"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Chejo
        '
        resources.ApplyResources(Me.Chejo, "Chejo")
        Me.Chejo.Name = "Chejo"
        Me.Chejo.UseVisualStyleBackColor = True
        '
        'Comdasp
        '
        Me.Comdasp.FormattingEnabled = True
        Me.Comdasp.Items.AddRange(New Object() {resources.GetString("Comdasp.Items"), resources.GetString("Comdasp.Items1"), resources.GetString("Comdasp.Items2"), resources.GetString("Comdasp.Items3"), resources.GetString("Comdasp.Items4"), resources.GetString("Comdasp.Items5"), resources.GetString("Comdasp.Items6")})
        resources.ApplyResources(Me.Comdasp, "Comdasp")
        Me.Comdasp.Name = "Comdasp"
        Me.Comdasp.TabStop = False
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.Gropho)
        resources.ApplyResources(Me.TabPage9, "TabPage9")
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'Gropho
        '
        Me.Gropho.Controls.Add(Me.Butphotest)
        Me.Gropho.Controls.Add(Me.Comkzm)
        Me.Gropho.Controls.Add(Me.Comcol)
        Me.Gropho.Controls.Add(Me.Texphdir)
        Me.Gropho.Controls.Add(Me.Label7)
        Me.Gropho.Controls.Add(Me.Label6)
        Me.Gropho.Controls.Add(Me.Butpicdir)
        resources.ApplyResources(Me.Gropho, "Gropho")
        Me.Gropho.Name = "Gropho"
        Me.Gropho.TabStop = False
        '
        'Butphotest
        '
        resources.ApplyResources(Me.Butphotest, "Butphotest")
        Me.Butphotest.Name = "Butphotest"
        Me.Butphotest.TabStop = False
        Me.Butphotest.UseVisualStyleBackColor = True
        '
        'Comkzm
        '
        Me.Comkzm.FormattingEnabled = True
        resources.ApplyResources(Me.Comkzm, "Comkzm")
        Me.Comkzm.Name = "Comkzm"
        Me.Comkzm.TabStop = False
        '
        'Comcol
        '
        Me.Comcol.FormattingEnabled = True
        resources.ApplyResources(Me.Comcol, "Comcol")
        Me.Comcol.Name = "Comcol"
        Me.Comcol.TabStop = False
        '
        'Texphdir
        '
        Me.Texphdir.ContextMenuStrip = Me.ConMen
        resources.ApplyResources(Me.Texphdir, "Texphdir")
        Me.Texphdir.Name = "Texphdir"
        Me.Texphdir.TabStop = False
        '
        'ConMen
        '
        Me.ConMen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Menuid0})
        Me.ConMen.Name = "ConMen"
        resources.ApplyResources(Me.ConMen, "ConMen")
        '
        'Menuid0
        '
        Me.Menuid0.Name = "Menuid0"
        resources.ApplyResources(Me.Menuid0, "Menuid0")
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Butpicdir
        '
        resources.ApplyResources(Me.Butpicdir, "Butpicdir")
        Me.Butpicdir.Name = "Butpicdir"
        Me.Butpicdir.TabStop = False
        Me.Butpicdir.UseVisualStyleBackColor = True
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.Gropic)
        resources.ApplyResources(Me.TabPage10, "TabPage10")
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'Gropic
        '
        Me.Gropic.Controls.Add(Me.Butp)
        Me.Gropic.Controls.Add(Me.Labph)
        resources.ApplyResources(Me.Gropic, "Gropic")
        Me.Gropic.Name = "Gropic"
        Me.Gropic.TabStop = False
        '
        'Butp
        '
        resources.ApplyResources(Me.Butp, "Butp")
        Me.Butp.Name = "Butp"
        Me.Butp.TabStop = False
        Me.Butp.UseVisualStyleBackColor = True
        '
        'Labph
        '
        resources.ApplyResources(Me.Labph, "Labph")
        Me.Labph.BackColor = System.Drawing.Color.Transparent
        Me.Labph.Name = "Labph"
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.GroupBox8)
        resources.ApplyResources(Me.TabPage11, "TabPage11")
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Cheastil)
        Me.GroupBox8.Controls.Add(Me.Combsetdat)
        Me.GroupBox8.Controls.Add(Me.Label21)
        Me.GroupBox8.Controls.Add(Me.chedq)
        Me.GroupBox8.Controls.Add(Me.comType)
        Me.GroupBox8.Controls.Add(Me.chexh)
        Me.GroupBox8.Controls.Add(Me.Label22)
        Me.GroupBox8.Controls.Add(Me.txtTitle)
        Me.GroupBox8.Controls.Add(Me.txtData)
        Me.GroupBox8.Controls.Add(Me.Label23)
        Me.GroupBox8.Controls.Add(Me.Label24)
        Me.GroupBox8.Controls.Add(Me.comDataShow)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'Cheastil
        '
        resources.ApplyResources(Me.Cheastil, "Cheastil")
        Me.Cheastil.Name = "Cheastil"
        Me.Cheastil.UseVisualStyleBackColor = True
        '
        'Combsetdat
        '
        Me.Combsetdat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.Combsetdat.FormattingEnabled = True
        resources.ApplyResources(Me.Combsetdat, "Combsetdat")
        Me.Combsetdat.Name = "Combsetdat"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Name = "Label21"
        '
        'chedq
        '
        resources.ApplyResources(Me.chedq, "chedq")
        Me.chedq.BackColor = System.Drawing.Color.Transparent
        Me.chedq.Checked = True
        Me.chedq.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chedq.Name = "chedq"
        Me.chedq.UseVisualStyleBackColor = False
        '
        'comType
        '
        Me.comType.FormattingEnabled = True
        Me.comType.Items.AddRange(New Object() {resources.GetString("comType.Items"), resources.GetString("comType.Items1"), resources.GetString("comType.Items2"), resources.GetString("comType.Items3"), resources.GetString("comType.Items4"), resources.GetString("comType.Items5"), resources.GetString("comType.Items6"), resources.GetString("comType.Items7"), resources.GetString("comType.Items8"), resources.GetString("comType.Items9"), resources.GetString("comType.Items10"), resources.GetString("comType.Items11"), resources.GetString("comType.Items12"), resources.GetString("comType.Items13"), resources.GetString("comType.Items14"), resources.GetString("comType.Items15"), resources.GetString("comType.Items16"), resources.GetString("comType.Items17"), resources.GetString("comType.Items18"), resources.GetString("comType.Items19"), resources.GetString("comType.Items20"), resources.GetString("comType.Items21"), resources.GetString("comType.Items22"), resources.GetString("comType.Items23"), resources.GetString("comType.Items24"), resources.GetString("comType.Items25"), resources.GetString("comType.Items26"), resources.GetString("comType.Items27"), resources.GetString("comType.Items28"), resources.GetString("comType.Items29"), resources.GetString("comType.Items30"), resources.GetString("comType.Items31")})
        resources.ApplyResources(Me.comType, "comType")
        Me.comType.Name = "comType"
        '
        'chexh
        '
        resources.ApplyResources(Me.chexh, "chexh")
        Me.chexh.BackColor = System.Drawing.Color.Transparent
        Me.chexh.Checked = True
        Me.chexh.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chexh.Name = "chexh"
        Me.chexh.UseVisualStyleBackColor = False
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Name = "Label22"
        '
        'txtTitle
        '
        resources.ApplyResources(Me.txtTitle, "txtTitle")
        Me.txtTitle.Name = "txtTitle"
        '
        'txtData
        '
        resources.ApplyResources(Me.txtData, "txtData")
        Me.txtData.Name = "txtData"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Name = "Label23"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Name = "Label24"
        '
        'comDataShow
        '
        Me.comDataShow.FormattingEnabled = True
        Me.comDataShow.Items.AddRange(New Object() {resources.GetString("comDataShow.Items"), resources.GetString("comDataShow.Items1"), resources.GetString("comDataShow.Items2")})
        resources.ApplyResources(Me.comDataShow, "comDataShow")
        Me.comDataShow.Name = "comDataShow"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label25)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'Groymset
        '
        Me.Groymset.Controls.Add(Me.Label17)
        Me.Groymset.Controls.Add(Me.Texcah)
        Me.Groymset.Controls.Add(Me.Texcaw)
        Me.Groymset.Controls.Add(Me.Label13)
        Me.Groymset.Controls.Add(Me.Label12)
        Me.Groymset.Controls.Add(Me.Butymset)
        Me.Groymset.Controls.Add(Me.Label10)
        Me.Groymset.Controls.Add(Me.NUscot)
        Me.Groymset.Controls.Add(Me.NUsjg)
        Me.Groymset.Controls.Add(Me.NUhjg)
        Me.Groymset.Controls.Add(Me.NUhcot)
        Me.Groymset.Controls.Add(Me.Label9)
        Me.Groymset.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.Groymset, "Groymset")
        Me.Groymset.Name = "Groymset"
        Me.Groymset.TabStop = False
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Name = "Label17"
        '
        'Texcah
        '
        resources.ApplyResources(Me.Texcah, "Texcah")
        Me.Texcah.Name = "Texcah"
        Me.Texcah.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Texcah, resources.GetString("Texcah.ToolTip"))
        '
        'Texcaw
        '
        resources.ApplyResources(Me.Texcaw, "Texcaw")
        Me.Texcaw.Name = "Texcaw"
        Me.Texcaw.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Texcaw, resources.GetString("Texcaw.ToolTip"))
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        Me.ToolTip1.SetToolTip(Me.Label13, resources.GetString("Label13.ToolTip"))
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        Me.ToolTip1.SetToolTip(Me.Label12, resources.GetString("Label12.ToolTip"))
        '
        'Butymset
        '
        resources.ApplyResources(Me.Butymset, "Butymset")
        Me.Butymset.Name = "Butymset"
        Me.Butymset.TabStop = False
        Me.Butymset.UseVisualStyleBackColor = True
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'NUscot
        '
        resources.ApplyResources(Me.NUscot, "NUscot")
        Me.NUscot.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUscot.Name = "NUscot"
        Me.ToolTip1.SetToolTip(Me.NUscot, resources.GetString("NUscot.ToolTip"))
        Me.NUscot.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'NUsjg
        '
        resources.ApplyResources(Me.NUsjg, "NUsjg")
        Me.NUsjg.Name = "NUsjg"
        '
        'NUhjg
        '
        resources.ApplyResources(Me.NUhjg, "NUhjg")
        Me.NUhjg.Name = "NUhjg"
        '
        'NUhcot
        '
        resources.ApplyResources(Me.NUhcot, "NUhcot")
        Me.NUhcot.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUhcot.Name = "NUhcot"
        Me.ToolTip1.SetToolTip(Me.NUhcot, resources.GetString("NUhcot.ToolTip"))
        Me.NUhcot.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.ToolTip1.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
        '
        'Grogj
        '
        Me.Grogj.Controls.Add(Me.Butew)
        Me.Grogj.Controls.Add(Me.Butts)
        Me.Grogj.Controls.Add(Me.Butrec)
        Me.Grogj.Controls.Add(Me.Buyzbm)
        Me.Grogj.Controls.Add(Me.Butbp)
        Me.Grogj.Controls.Add(Me.Butgp)
        Me.Grogj.Controls.Add(Me.Butbt)
        Me.Grogj.Controls.Add(Me.Butgt)
        resources.ApplyResources(Me.Grogj, "Grogj")
        Me.Grogj.Name = "Grogj"
        Me.Grogj.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Grogj, resources.GetString("Grogj.ToolTip"))
        '
        'Butew
        '
        resources.ApplyResources(Me.Butew, "Butew")
        Me.Butew.ForeColor = System.Drawing.Color.White
        Me.Butew.Name = "Butew"
        Me.Butew.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Butew, resources.GetString("Butew.ToolTip"))
        Me.Butew.UseVisualStyleBackColor = True
        '
        'Butts
        '
        resources.ApplyResources(Me.Butts, "Butts")
        Me.Butts.ForeColor = System.Drawing.Color.White
        Me.Butts.Name = "Butts"
        Me.Butts.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Butts, resources.GetString("Butts.ToolTip"))
        Me.Butts.UseVisualStyleBackColor = True
        '
        'Butrec
        '
        resources.ApplyResources(Me.Butrec, "Butrec")
        Me.Butrec.ForeColor = System.Drawing.Color.White
        Me.Butrec.Name = "Butrec"
        Me.Butrec.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Butrec, resources.GetString("Butrec.ToolTip"))
        Me.Butrec.UseVisualStyleBackColor = True
        '
        'Buyzbm
        '
        resources.ApplyResources(Me.Buyzbm, "Buyzbm")
        Me.Buyzbm.Name = "Buyzbm"
        Me.Buyzbm.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Buyzbm, resources.GetString("Buyzbm.ToolTip"))
        Me.Buyzbm.UseVisualStyleBackColor = True
        '
        'Butbp
        '
        resources.ApplyResources(Me.Butbp, "Butbp")
        Me.Butbp.ContextMenuStrip = Me.ConMen
        Me.Butbp.Name = "Butbp"
        Me.Butbp.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Butbp, resources.GetString("Butbp.ToolTip"))
        Me.Butbp.UseVisualStyleBackColor = True
        '
        'Butgp
        '
        resources.ApplyResources(Me.Butgp, "Butgp")
        Me.Butgp.Name = "Butgp"
        Me.Butgp.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Butgp, resources.GetString("Butgp.ToolTip"))
        Me.Butgp.UseVisualStyleBackColor = True
        '
        'Butbt
        '
        resources.ApplyResources(Me.Butbt, "Butbt")
        Me.Butbt.Name = "Butbt"
        Me.Butbt.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Butbt, resources.GetString("Butbt.ToolTip"))
        Me.Butbt.UseVisualStyleBackColor = True
        '
        'Butgt
        '
        resources.ApplyResources(Me.Butgt, "Butgt")
        Me.Butgt.Name = "Butgt"
        Me.Butgt.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Butgt, resources.GetString("Butgt.ToolTip"))
        Me.Butgt.UseVisualStyleBackColor = True
        '
        'Grsize
        '
        Me.Grsize.Controls.Add(Me.Butsetpa)
        Me.Grsize.Controls.Add(Me.Radwz)
        Me.Grsize.Controls.Add(Me.Raddx)
        Me.Grsize.Controls.Add(Me.Butleft)
        Me.Grsize.Controls.Add(Me.Butright)
        Me.Grsize.Controls.Add(Me.Buttop)
        Me.Grsize.Controls.Add(Me.Butboot)
        resources.ApplyResources(Me.Grsize, "Grsize")
        Me.Grsize.Name = "Grsize"
        Me.Grsize.TabStop = False
        '
        'Butsetpa
        '
        resources.ApplyResources(Me.Butsetpa, "Butsetpa")
        Me.Butsetpa.Name = "Butsetpa"
        Me.Butsetpa.UseVisualStyleBackColor = True
        '
        'Radwz
        '
        resources.ApplyResources(Me.Radwz, "Radwz")
        Me.Radwz.Name = "Radwz"
        Me.Radwz.UseVisualStyleBackColor = True
        '
        'Raddx
        '
        resources.ApplyResources(Me.Raddx, "Raddx")
        Me.Raddx.Checked = True
        Me.Raddx.Name = "Raddx"
        Me.Raddx.TabStop = True
        Me.Raddx.UseVisualStyleBackColor = True
        '
        'Butleft
        '
        resources.ApplyResources(Me.Butleft, "Butleft")
        Me.Butleft.Name = "Butleft"
        Me.Butleft.TabStop = False
        Me.Butleft.UseVisualStyleBackColor = True
        '
        'Butright
        '
        resources.ApplyResources(Me.Butright, "Butright")
        Me.Butright.Name = "Butright"
        Me.Butright.TabStop = False
        Me.Butright.UseVisualStyleBackColor = True
        '
        'Buttop
        '
        Me.Buttop.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Buttop, "Buttop")
        Me.Buttop.ForeColor = System.Drawing.Color.Transparent
        Me.Buttop.Name = "Buttop"
        Me.Buttop.TabStop = False
        Me.Buttop.UseVisualStyleBackColor = False
        '
        'Butboot
        '
        resources.ApplyResources(Me.Butboot, "Butboot")
        Me.Butboot.Name = "Butboot"
        Me.Butboot.TabStop = False
        Me.Butboot.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.BarcodeControl1)
        Me.TabPage5.Controls.Add(Me.Groymyj)
        Me.TabPage5.Controls.Add(Me.Grocuxline)
        Me.TabPage5.Controls.Add(Me.AxQRmaker1)
        Me.TabPage5.Controls.Add(Me.GroupBox3)
        Me.TabPage5.Controls.Add(Me.Groym)
        Me.TabPage5.Controls.Add(Me.Groacrow)
        Me.TabPage5.Controls.Add(Me.Grombset)
        Me.TabPage5.Controls.Add(Me.picTemph1)
        Me.TabPage5.Controls.Add(Me.picTemph)
        Me.TabPage5.Controls.Add(Me.picTempw1)
        Me.TabPage5.Controls.Add(Me.picTempw)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'BarcodeControl1
        '
        Me.BarcodeControl1.AddOnCaption = Nothing
        Me.BarcodeControl1.AddOnData = Nothing
        Me.BarcodeControl1.BackColor = System.Drawing.Color.White
        Me.BarcodeControl1.BarcodeType = Cobainsoft.Windows.Forms.BarcodeType.Code39_43
        Me.BarcodeControl1.Data = "000000"
        resources.ApplyResources(Me.BarcodeControl1, "BarcodeControl1")
        Me.BarcodeControl1.ForeColor = System.Drawing.Color.Black
        Me.BarcodeControl1.InvalidDataAction = Cobainsoft.Windows.Forms.InvalidDataAction.BlankOutput
        Me.BarcodeControl1.LowerTopTextBy = 0!
        Me.BarcodeControl1.Name = "BarcodeControl1"
        Me.BarcodeControl1.RaiseBottomTextBy = 0!
        '
        'Groymyj
        '
        Me.Groymyj.Controls.Add(Me.Cheyjpag)
        Me.Groymyj.Controls.Add(Me.Chebtpag)
        Me.Groymyj.Controls.Add(Me.Labyjad)
        Me.Groymyj.Controls.Add(Me.Labbtad)
        Me.Groymyj.Controls.Add(Me.Labbtad1)
        Me.Groymyj.Controls.Add(Me.Labbtsl)
        Me.Groymyj.Controls.Add(Me.Labyjsl)
        Me.Groymyj.Controls.Add(Me.Combodq)
        Me.Groymyj.Controls.Add(Me.Bubtft)
        Me.Groymyj.Controls.Add(Me.Comyj)
        Me.Groymyj.Controls.Add(Me.Combt)
        Me.Groymyj.Controls.Add(Me.Labyjad1)
        Me.Groymyj.Controls.Add(Me.Label18)
        Me.Groymyj.Controls.Add(Me.Labtad1)
        Me.Groymyj.Controls.Add(Me.Textyj1)
        Me.Groymyj.Controls.Add(Me.Textyj)
        Me.Groymyj.Controls.Add(Me.Textbt1)
        Me.Groymyj.Controls.Add(Me.Cheyj)
        Me.Groymyj.Controls.Add(Me.Textbt)
        Me.Groymyj.Controls.Add(Me.Chebt)
        Me.Groymyj.Controls.Add(Me.ShapeContainer2)
        resources.ApplyResources(Me.Groymyj, "Groymyj")
        Me.Groymyj.Name = "Groymyj"
        Me.Groymyj.TabStop = False
        '
        'Cheyjpag
        '
        resources.ApplyResources(Me.Cheyjpag, "Cheyjpag")
        Me.Cheyjpag.Name = "Cheyjpag"
        Me.Cheyjpag.UseVisualStyleBackColor = True
        '
        'Chebtpag
        '
        resources.ApplyResources(Me.Chebtpag, "Chebtpag")
        Me.Chebtpag.Name = "Chebtpag"
        Me.Chebtpag.UseVisualStyleBackColor = True
        '
        'Labyjad
        '
        resources.ApplyResources(Me.Labyjad, "Labyjad")
        Me.Labyjad.Name = "Labyjad"
        '
        'Labbtad
        '
        resources.ApplyResources(Me.Labbtad, "Labbtad")
        Me.Labbtad.Name = "Labbtad"
        '
        'Labbtad1
        '
        resources.ApplyResources(Me.Labbtad1, "Labbtad1")
        Me.Labbtad1.Name = "Labbtad1"
        '
        'Labbtsl
        '
        resources.ApplyResources(Me.Labbtsl, "Labbtsl")
        Me.Labbtsl.Name = "Labbtsl"
        '
        'Labyjsl
        '
        resources.ApplyResources(Me.Labyjsl, "Labyjsl")
        Me.Labyjsl.Name = "Labyjsl"
        '
        'Combodq
        '
        Me.Combodq.FormattingEnabled = True
        resources.ApplyResources(Me.Combodq, "Combodq")
        Me.Combodq.Name = "Combodq"
        Me.ToolTip1.SetToolTip(Me.Combodq, resources.GetString("Combodq.ToolTip"))
        '
        'Bubtft
        '
        resources.ApplyResources(Me.Bubtft, "Bubtft")
        Me.Bubtft.Name = "Bubtft"
        Me.Bubtft.UseVisualStyleBackColor = True
        '
        'Comyj
        '
        Me.Comyj.FormattingEnabled = True
        resources.ApplyResources(Me.Comyj, "Comyj")
        Me.Comyj.Name = "Comyj"
        Me.ToolTip1.SetToolTip(Me.Comyj, resources.GetString("Comyj.ToolTip"))
        '
        'Combt
        '
        Me.Combt.FormattingEnabled = True
        resources.ApplyResources(Me.Combt, "Combt")
        Me.Combt.Name = "Combt"
        Me.ToolTip1.SetToolTip(Me.Combt, resources.GetString("Combt.ToolTip"))
        '
        'Labyjad1
        '
        resources.ApplyResources(Me.Labyjad1, "Labyjad1")
        Me.Labyjad1.Name = "Labyjad1"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'Labtad1
        '
        resources.ApplyResources(Me.Labtad1, "Labtad1")
        Me.Labtad1.Name = "Labtad1"
        '
        'Textyj1
        '
        resources.ApplyResources(Me.Textyj1, "Textyj1")
        Me.Textyj1.Name = "Textyj1"
        Me.ToolTip1.SetToolTip(Me.Textyj1, resources.GetString("Textyj1.ToolTip"))
        '
        'Textyj
        '
        resources.ApplyResources(Me.Textyj, "Textyj")
        Me.Textyj.Name = "Textyj"
        Me.ToolTip1.SetToolTip(Me.Textyj, resources.GetString("Textyj.ToolTip"))
        '
        'Textbt1
        '
        resources.ApplyResources(Me.Textbt1, "Textbt1")
        Me.Textbt1.Name = "Textbt1"
        Me.ToolTip1.SetToolTip(Me.Textbt1, resources.GetString("Textbt1.ToolTip"))
        '
        'Cheyj
        '
        resources.ApplyResources(Me.Cheyj, "Cheyj")
        Me.Cheyj.Name = "Cheyj"
        Me.Cheyj.UseVisualStyleBackColor = True
        '
        'Textbt
        '
        resources.ApplyResources(Me.Textbt, "Textbt")
        Me.Textbt.Name = "Textbt"
        Me.ToolTip1.SetToolTip(Me.Textbt, resources.GetString("Textbt.ToolTip"))
        '
        'Chebt
        '
        resources.ApplyResources(Me.Chebt, "Chebt")
        Me.Chebt.Name = "Chebt"
        Me.Chebt.UseVisualStyleBackColor = True
        '
        'ShapeContainer2
        '
        resources.ApplyResources(Me.ShapeContainer2, "ShapeContainer2")
        Me.ShapeContainer2.Name = "ShapeContainer2"
        Me.ShapeContainer2.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape2, Me.LineShape1})
        Me.ShapeContainer2.TabStop = False
        '
        'LineShape2
        '
        resources.ApplyResources(Me.LineShape2, "LineShape2")
        Me.LineShape2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LineShape2.Name = "LineShape2"
        '
        'LineShape1
        '
        resources.ApplyResources(Me.LineShape1, "LineShape1")
        Me.LineShape1.Name = "LineShape1"
        '
        'Grocuxline
        '
        Me.Grocuxline.Controls.Add(Me.Comcutline)
        Me.Grocuxline.Controls.Add(Me.CulineNupd)
        Me.Grocuxline.Controls.Add(Me.Label15)
        Me.Grocuxline.Controls.Add(Me.Label14)
        Me.Grocuxline.Controls.Add(Me.GroupBox5)
        Me.Grocuxline.Controls.Add(Me.Butcol)
        Me.Grocuxline.Controls.Add(Me.Chectline)
        resources.ApplyResources(Me.Grocuxline, "Grocuxline")
        Me.Grocuxline.Name = "Grocuxline"
        Me.Grocuxline.TabStop = False
        '
        'Comcutline
        '
        Me.Comcutline.FormattingEnabled = True
        Me.Comcutline.Items.AddRange(New Object() {resources.GetString("Comcutline.Items"), resources.GetString("Comcutline.Items1"), resources.GetString("Comcutline.Items2"), resources.GetString("Comcutline.Items3")})
        resources.ApplyResources(Me.Comcutline, "Comcutline")
        Me.Comcutline.Name = "Comcutline"
        '
        'CulineNupd
        '
        resources.ApplyResources(Me.CulineNupd, "CulineNupd")
        Me.CulineNupd.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.CulineNupd.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.CulineNupd.Name = "CulineNupd"
        Me.CulineNupd.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.GroupBox4)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Chegdfk)
        Me.GroupBox4.Controls.Add(Me.Chetcfk)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Chegdfk
        '
        resources.ApplyResources(Me.Chegdfk, "Chegdfk")
        Me.Chegdfk.Name = "Chegdfk"
        Me.Chegdfk.UseVisualStyleBackColor = True
        '
        'Chetcfk
        '
        resources.ApplyResources(Me.Chetcfk, "Chetcfk")
        Me.Chetcfk.Name = "Chetcfk"
        Me.Chetcfk.UseVisualStyleBackColor = True
        '
        'Butcol
        '
        Me.Butcol.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Butcol, "Butcol")
        Me.Butcol.Name = "Butcol"
        Me.Butcol.UseVisualStyleBackColor = False
        '
        'Chectline
        '
        resources.ApplyResources(Me.Chectline, "Chectline")
        Me.Chectline.Checked = True
        Me.Chectline.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chectline.Name = "Chectline"
        Me.Chectline.UseVisualStyleBackColor = True
        '
        'AxQRmaker1
        '
        resources.ApplyResources(Me.AxQRmaker1, "AxQRmaker1")
        Me.AxQRmaker1.Name = "AxQRmaker1"
        Me.AxQRmaker1.OcxState = CType(resources.GetObject("AxQRmaker1.OcxState"), System.Windows.Forms.AxHost.State)
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.NDdw)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'NDdw
        '
        resources.ApplyResources(Me.NDdw, "NDdw")
        Me.NDdw.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NDdw.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NDdw.Name = "NDdw"
        Me.NDdw.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Groym
        '
        Me.Groym.Controls.Add(Me.Cheyb)
        resources.ApplyResources(Me.Groym, "Groym")
        Me.Groym.Name = "Groym"
        Me.Groym.TabStop = False
        '
        'Cheyb
        '
        resources.ApplyResources(Me.Cheyb, "Cheyb")
        Me.Cheyb.Name = "Cheyb"
        Me.Cheyb.UseVisualStyleBackColor = True
        '
        'Groacrow
        '
        Me.Groacrow.Controls.Add(Me.Label2)
        Me.Groacrow.Controls.Add(Me.Numtcrow)
        resources.ApplyResources(Me.Groacrow, "Groacrow")
        Me.Groacrow.Name = "Groacrow"
        Me.Groacrow.TabStop = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Numtcrow
        '
        resources.ApplyResources(Me.Numtcrow, "Numtcrow")
        Me.Numtcrow.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.Numtcrow.Name = "Numtcrow"
        Me.Numtcrow.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Grombset
        '
        Me.Grombset.Controls.Add(Me.Chemb2)
        resources.ApplyResources(Me.Grombset, "Grombset")
        Me.Grombset.Name = "Grombset"
        Me.Grombset.TabStop = False
        '
        'Chemb2
        '
        Me.Chemb2.Checked = True
        Me.Chemb2.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.Chemb2, "Chemb2")
        Me.Chemb2.Name = "Chemb2"
        Me.Chemb2.UseVisualStyleBackColor = True
        '
        'picTemph1
        '
        resources.ApplyResources(Me.picTemph1, "picTemph1")
        Me.picTemph1.Name = "picTemph1"
        Me.picTemph1.TabStop = False
        '
        'picTemph
        '
        resources.ApplyResources(Me.picTemph, "picTemph")
        Me.picTemph.Name = "picTemph"
        Me.picTemph.TabStop = False
        '
        'picTempw1
        '
        resources.ApplyResources(Me.picTempw1, "picTempw1")
        Me.picTempw1.Name = "picTempw1"
        Me.picTempw1.TabStop = False
        '
        'picTempw
        '
        resources.ApplyResources(Me.picTempw, "picTempw")
        Me.picTempw.Name = "picTempw"
        Me.picTempw.TabStop = False
        '
        'TabControl2
        '
        resources.ApplyResources(Me.TabControl2, "TabControl2")
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        '
        'TabPage3
        '
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.BackColor = System.Drawing.Color.DarkGray
        Me.TabPage3.Controls.Add(Me.Lah)
        Me.TabPage3.Controls.Add(Me.Law)
        Me.TabPage3.Controls.Add(Me.picRulerW)
        Me.TabPage3.Controls.Add(Me.picRulerH)
        Me.TabPage3.Controls.Add(Me.Panemb)
        Me.TabPage3.Name = "TabPage3"
        '
        'Lah
        '
        Me.Lah.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Lah, "Lah")
        Me.Lah.Name = "Lah"
        '
        'Law
        '
        Me.Law.BackColor = System.Drawing.Color.Maroon
        Me.Law.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Law.ForeColor = System.Drawing.Color.DarkRed
        resources.ApplyResources(Me.Law, "Law")
        Me.Law.Name = "Law"
        '
        'picRulerW
        '
        Me.picRulerW.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.picRulerW, "picRulerW")
        Me.picRulerW.Name = "picRulerW"
        Me.picRulerW.TabStop = False
        '
        'picRulerH
        '
        Me.picRulerH.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        resources.ApplyResources(Me.picRulerH, "picRulerH")
        Me.picRulerH.Name = "picRulerH"
        Me.picRulerH.TabStop = False
        '
        'Panemb
        '
        Me.Panemb.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Panemb, "Panemb")
        Me.Panemb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panemb.ContextMenuStrip = Me.ContextMen1
        Me.Panemb.Controls.Add(Me.ShapeContainer1)
        Me.Panemb.ForeColor = System.Drawing.Color.Black
        Me.Panemb.Name = "Panemb"
        '
        'ContextMen1
        '
        Me.ContextMen1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PastMenuItem})
        Me.ContextMen1.Name = "ContextMen1"
        resources.ApplyResources(Me.ContextMen1, "ContextMen1")
        '
        'PastMenuItem
        '
        Me.PastMenuItem.Name = "PastMenuItem"
        resources.ApplyResources(Me.PastMenuItem, "PastMenuItem")
        '
        'ShapeContainer1
        '
        resources.ApplyResources(Me.ShapeContainer1, "ShapeContainer1")
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.Rec1, Me.Rec})
        Me.ShapeContainer1.TabStop = False
        '
        'Rec1
        '
        Me.Rec1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Rec1, "Rec1")
        Me.Rec1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Rec1.Name = "Rec1"
        '
        'Rec
        '
        resources.ApplyResources(Me.Rec, "Rec")
        Me.Rec.Name = "Rec"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SplitContainer1)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Texbt)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Grid1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Butexi)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Cheprall)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Butall)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Grosx)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        '
        'Texbt
        '
        resources.ApplyResources(Me.Texbt, "Texbt")
        Me.Texbt.Name = "Texbt"
        '
        'Grid1
        '
        resources.ApplyResources(Me.Grid1, "Grid1")
        Me.Grid1.CheckedImage = CType(resources.GetObject("Grid1.CheckedImage"), System.Drawing.Bitmap)
        Me.Grid1.DefaultFont = New System.Drawing.Font("宋体", 9.0!)
        Me.Grid1.DisplayRowNumber = True
        Me.Grid1.GridColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Grid1.Name = "Grid1"
        Me.Grid1.NullText = ""
        Me.Grid1.UncheckedImage = CType(resources.GetObject("Grid1.UncheckedImage"), System.Drawing.Bitmap)
        '
        'Butexi
        '
        resources.ApplyResources(Me.Butexi, "Butexi")
        Me.Butexi.Name = "Butexi"
        Me.Butexi.UseVisualStyleBackColor = True
        '
        'Cheprall
        '
        resources.ApplyResources(Me.Cheprall, "Cheprall")
        Me.Cheprall.Name = "Cheprall"
        Me.Cheprall.UseVisualStyleBackColor = True
        '
        'Butall
        '
        resources.ApplyResources(Me.Butall, "Butall")
        Me.Butall.Name = "Butall"
        Me.Butall.UseVisualStyleBackColor = True
        '
        'Grosx
        '
        Me.Grosx.Controls.Add(Me.Butsx)
        Me.Grosx.Controls.Add(Me.Comvu1)
        Me.Grosx.Controls.Add(Me.Comgx1)
        Me.Grosx.Controls.Add(Me.Comxm1)
        resources.ApplyResources(Me.Grosx, "Grosx")
        Me.Grosx.Name = "Grosx"
        Me.Grosx.TabStop = False
        '
        'Butsx
        '
        resources.ApplyResources(Me.Butsx, "Butsx")
        Me.Butsx.Name = "Butsx"
        Me.Butsx.UseVisualStyleBackColor = True
        '
        'Comvu1
        '
        Me.Comvu1.FormattingEnabled = True
        resources.ApplyResources(Me.Comvu1, "Comvu1")
        Me.Comvu1.Name = "Comvu1"
        '
        'Comgx1
        '
        Me.Comgx1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comgx1.FormattingEnabled = True
        resources.ApplyResources(Me.Comgx1, "Comgx1")
        Me.Comgx1.Name = "Comgx1"
        '
        'Comxm1
        '
        Me.Comxm1.FormattingEnabled = True
        resources.ApplyResources(Me.Comxm1, "Comxm1")
        Me.Comxm1.Name = "Comxm1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Buttj)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Comtj)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Buttj
        '
        resources.ApplyResources(Me.Buttj, "Buttj")
        Me.Buttj.Name = "Buttj"
        Me.Buttj.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Comtj
        '
        Me.Comtj.FormattingEnabled = True
        resources.ApplyResources(Me.Comtj, "Comtj")
        Me.Comtj.Name = "Comtj"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.wjMenu, Me.EdMenuItem, Me.帮助HToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'wjMenu
        '
        Me.wjMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExcelMenu, Me.OpmbMenu, Me.toolStripSeparator, Me.SaveItem, Me.savlcItem, Me.toolStripSeparator1, Me.PrMenuItem, Me.PrvMenuItem, Me.StMenuItem1, Me.toolStripSeparator2, Me.退出XToolStripMenuItem})
        Me.wjMenu.Name = "wjMenu"
        resources.ApplyResources(Me.wjMenu, "wjMenu")
        '
        'ExcelMenu
        '
        resources.ApplyResources(Me.ExcelMenu, "ExcelMenu")
        Me.ExcelMenu.Name = "ExcelMenu"
        '
        'OpmbMenu
        '
        Me.OpmbMenu.Image = My.Resources.Resources.open
        resources.ApplyResources(Me.OpmbMenu, "OpmbMenu")
        Me.OpmbMenu.Name = "OpmbMenu"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        resources.ApplyResources(Me.toolStripSeparator, "toolStripSeparator")
        '
        'SaveItem
        '
        resources.ApplyResources(Me.SaveItem, "SaveItem")
        Me.SaveItem.Name = "SaveItem"
        '
        'savlcItem
        '
        Me.savlcItem.Name = "savlcItem"
        resources.ApplyResources(Me.savlcItem, "savlcItem")
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        resources.ApplyResources(Me.toolStripSeparator1, "toolStripSeparator1")
        '
        'PrMenuItem
        '
        resources.ApplyResources(Me.PrMenuItem, "PrMenuItem")
        Me.PrMenuItem.Name = "PrMenuItem"
        '
        'PrvMenuItem
        '
        resources.ApplyResources(Me.PrvMenuItem, "PrvMenuItem")
        Me.PrvMenuItem.Name = "PrvMenuItem"
        '
        'StMenuItem1
        '
        Me.StMenuItem1.Name = "StMenuItem1"
        resources.ApplyResources(Me.StMenuItem1, "StMenuItem1")
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        resources.ApplyResources(Me.toolStripSeparator2, "toolStripSeparator2")
        '
        '退出XToolStripMenuItem
        '
        Me.退出XToolStripMenuItem.Name = "退出XToolStripMenuItem"
        resources.ApplyResources(Me.退出XToolStripMenuItem, "退出XToolStripMenuItem")
        '
        'EdMenuItem
        '
        Me.EdMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TtMenuItem, Me.CtMenuItem, Me.PtMenuItem})
        Me.EdMenuItem.Name = "EdMenuItem"
        resources.ApplyResources(Me.EdMenuItem, "EdMenuItem")
        '
        'TtMenuItem
        '
        resources.ApplyResources(Me.TtMenuItem, "TtMenuItem")
        Me.TtMenuItem.Name = "TtMenuItem"
        '
        'CtMenuItem
        '
        resources.ApplyResources(Me.CtMenuItem, "CtMenuItem")
        Me.CtMenuItem.Name = "CtMenuItem"
        '
        'PtMenuItem
        '
        resources.ApplyResources(Me.PtMenuItem, "PtMenuItem")
        Me.PtMenuItem.Name = "PtMenuItem"
        '
        '帮助HToolStripMenuItem
        '
        Me.帮助HToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpMenu, Me.TositeMenu, Me.ZcMenu, Me.toolStripSeparator5, Me.ATMenu})
        Me.帮助HToolStripMenuItem.Name = "帮助HToolStripMenuItem"
        resources.ApplyResources(Me.帮助HToolStripMenuItem, "帮助HToolStripMenuItem")
        '
        'HelpMenu
        '
        Me.HelpMenu.Name = "HelpMenu"
        resources.ApplyResources(Me.HelpMenu, "HelpMenu")
        '
        'TositeMenu
        '
        Me.TositeMenu.Name = "TositeMenu"
        resources.ApplyResources(Me.TositeMenu, "TositeMenu")
        '
        'ZcMenu
        '
        Me.ZcMenu.Name = "ZcMenu"
        resources.ApplyResources(Me.ZcMenu, "ZcMenu")
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        resources.ApplyResources(Me.toolStripSeparator5, "toolStripSeparator5")
        '
        'ATMenu
        '
        Me.ATMenu.Name = "ATMenu"
        resources.ApplyResources(Me.ATMenu, "ATMenu")
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2, Me.ToLab1, Me.labpath, Me.ToolStripStatusLabel1, Me.Labphopht, Me.ToolStripStatusLabel3, Me.Labdxxx, Me.sylLabe})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        resources.ApplyResources(Me.ToolStripStatusLabel2, "ToolStripStatusLabel2")
        '
        'ToLab1
        '
        Me.ToLab1.Name = "ToLab1"
        resources.ApplyResources(Me.ToLab1, "ToLab1")
        '
        'labpath
        '
        Me.labpath.Name = "labpath"
        resources.ApplyResources(Me.labpath, "labpath")
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        '
        'Labphopht
        '
        Me.Labphopht.Name = "Labphopht"
        resources.ApplyResources(Me.Labphopht, "Labphopht")
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        resources.ApplyResources(Me.ToolStripStatusLabel3, "ToolStripStatusLabel3")
        '
        'Labdxxx
        '
        Me.Labdxxx.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Labdxxx.Name = "Labdxxx"
        resources.ApplyResources(Me.Labdxxx, "Labdxxx")
        '
        'sylLabe
        '
        Me.sylLabe.Name = "sylLabe"
        resources.ApplyResources(Me.sylLabe, "sylLabe")
        '
        'Fd
        '
        Me.Fd.ShowColor = True
        '
        'PrintPreviewDialog1
        '
        resources.ApplyResources(Me.PrintPreviewDialog1, "PrintPreviewDialog1")
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TButopen, Me.TBuopmb, Me.TButnew, Me.TButsave, Me.TButlsave, Me.ToolStripSeparator3, Me.TButprint, Me.TButbrowe, Me.ToolStripSeparator4, Me.TButcopy, Me.TButpase, Me.TButcut, Me.ToolStripSeparator6, Me.Slfont, Me.Slfsay, Me.Slfsize, Me.TButB, Me.TButI, Me.TButuline, Me.bkButton, Me.zjjtsm, Me.DqButton, Me.TButcolor, Me.TButLdq, Me.TButCdq, Me.TButRdq, Me.ToolStripSeparator7, Me.ToolStripLabel4, Me.STexh, Me.ToolStripLabel5, Me.STexw, Me.ToolStripLabel2, Me.Texleft, Me.ToolStripLabel3, Me.Textop, Me.Lamous, Me.TLabel1, Me.frtex, Me.ToolStripLabel1, Me.lrtex, Me.TSLabrow})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'TButopen
        '
        Me.TButopen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TButopen, "TButopen")
        Me.TButopen.Name = "TButopen"
        '
        'TBuopmb
        '
        Me.TBuopmb.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TBuopmb, "TBuopmb")
        Me.TBuopmb.Name = "TBuopmb"
        '
        'TButnew
        '
        Me.TButnew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TButnew, "TButnew")
        Me.TButnew.Name = "TButnew"
        '
        'TButsave
        '
        Me.TButsave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TButsave, "TButsave")
        Me.TButsave.Name = "TButsave"
        '
        'TButlsave
        '
        Me.TButlsave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TButlsave, "TButlsave")
        Me.TButlsave.Name = "TButlsave"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'TButprint
        '
        Me.TButprint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TButprint, "TButprint")
        Me.TButprint.Name = "TButprint"
        '
        'TButbrowe
        '
        Me.TButbrowe.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TButbrowe, "TButbrowe")
        Me.TButbrowe.Name = "TButbrowe"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'TButcopy
        '
        Me.TButcopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TButcopy, "TButcopy")
        Me.TButcopy.Name = "TButcopy"
        '
        'TButpase
        '
        Me.TButpase.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TButpase, "TButpase")
        Me.TButpase.Name = "TButpase"
        '
        'TButcut
        '
        Me.TButcut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TButcut, "TButcut")
        Me.TButcut.Name = "TButcut"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'Slfont
        '
        resources.ApplyResources(Me.Slfont, "Slfont")
        Me.Slfont.Name = "Slfont"
        '
        'Slfsay
        '
        Me.Slfsay.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Slfsay.Name = "Slfsay"
        resources.ApplyResources(Me.Slfsay, "Slfsay")
        '
        'Slfsize
        '
        Me.Slfsize.AutoToolTip = True
        Me.Slfsize.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Slfsize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Slfsize.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Slfsize.Name = "Slfsize"
        resources.ApplyResources(Me.Slfsize, "Slfsize")
        '
        'TButB
        '
        Me.TButB.BackColor = System.Drawing.SystemColors.Control
        Me.TButB.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TButB, "TButB")
        Me.TButB.Name = "TButB"
        '
        'TButI
        '
        Me.TButI.CheckOnClick = True
        Me.TButI.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TButI, "TButI")
        Me.TButI.Name = "TButI"
        '
        'TButuline
        '
        Me.TButuline.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TButuline, "TButuline")
        Me.TButuline.Name = "TButuline"
        '
        'bkButton
        '
        Me.bkButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.bkButton, "bkButton")
        Me.bkButton.Name = "bkButton"
        '
        'zjjtsm
        '
        Me.zjjtsm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.zjjtsm1, Me.zjjtsm2, Me.zjjtsm3})
        resources.ApplyResources(Me.zjjtsm, "zjjtsm")
        Me.zjjtsm.Name = "zjjtsm"
        '
        'zjjtsm1
        '
        Me.zjjtsm1.Name = "zjjtsm1"
        resources.ApplyResources(Me.zjjtsm1, "zjjtsm1")
        '
        'zjjtsm2
        '
        Me.zjjtsm2.Name = "zjjtsm2"
        resources.ApplyResources(Me.zjjtsm2, "zjjtsm2")
        '
        'zjjtsm3
        '
        Me.zjjtsm3.Name = "zjjtsm3"
        resources.ApplyResources(Me.zjjtsm3, "zjjtsm3")
        '
        'DqButton
        '
        Me.DqButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DqButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.dqlt, Me.dqct, Me.dqrt, Me.dqlc, Me.dqcc, Me.dqrc, Me.dqlb, Me.dqcb, Me.dqrb})
        resources.ApplyResources(Me.DqButton, "DqButton")
        Me.DqButton.Name = "DqButton"
        '
        'dqlt
        '
        resources.ApplyResources(Me.dqlt, "dqlt")
        Me.dqlt.Name = "dqlt"
        '
        'dqct
        '
        resources.ApplyResources(Me.dqct, "dqct")
        Me.dqct.Name = "dqct"
        '
        'dqrt
        '
        resources.ApplyResources(Me.dqrt, "dqrt")
        Me.dqrt.Name = "dqrt"
        '
        'dqlc
        '
        resources.ApplyResources(Me.dqlc, "dqlc")
        Me.dqlc.Name = "dqlc"
        '
        'dqcc
        '
        resources.ApplyResources(Me.dqcc, "dqcc")
        Me.dqcc.Name = "dqcc"
        '
        'dqrc
        '
        resources.ApplyResources(Me.dqrc, "dqrc")
        Me.dqrc.Name = "dqrc"
        '
        'dqlb
        '
        resources.ApplyResources(Me.dqlb, "dqlb")
        Me.dqlb.Name = "dqlb"
        '
        'dqcb
        '
        resources.ApplyResources(Me.dqcb, "dqcb")
        Me.dqcb.Name = "dqcb"
        '
        'dqrb
        '
        resources.ApplyResources(Me.dqrb, "dqrb")
        Me.dqrb.Name = "dqrb"
        '
        'TButcolor
        '
        Me.TButcolor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.TButcolor, "TButcolor")
        Me.TButcolor.Name = "TButcolor"
        '
        'TButLdq
        '
        Me.TButLdq.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TButLdq, "TButLdq")
        Me.TButLdq.Name = "TButLdq"
        '
        'TButCdq
        '
        Me.TButCdq.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TButCdq, "TButCdq")
        Me.TButCdq.Name = "TButCdq"
        '
        'TButRdq
        '
        Me.TButRdq.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.TButRdq, "TButRdq")
        Me.TButRdq.Name = "TButRdq"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        resources.ApplyResources(Me.ToolStripLabel4, "ToolStripLabel4")
        '
        'STexh
        '
        Me.STexh.Name = "STexh"
        resources.ApplyResources(Me.STexh, "STexh")
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        resources.ApplyResources(Me.ToolStripLabel5, "ToolStripLabel5")
        '
        'STexw
        '
        Me.STexw.Name = "STexw"
        resources.ApplyResources(Me.STexw, "STexw")
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'Texleft
        '
        Me.Texleft.Name = "Texleft"
        resources.ApplyResources(Me.Texleft, "Texleft")
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        '
        'Textop
        '
        Me.Textop.Name = "Textop"
        resources.ApplyResources(Me.Textop, "Textop")
        '
        'Lamous
        '
        Me.Lamous.Name = "Lamous"
        resources.ApplyResources(Me.Lamous, "Lamous")
        '
        'TLabel1
        '
        Me.TLabel1.Name = "TLabel1"
        resources.ApplyResources(Me.TLabel1, "TLabel1")
        '
        'frtex
        '
        Me.frtex.Name = "frtex"
        resources.ApplyResources(Me.frtex, "frtex")
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'lrtex
        '
        Me.lrtex.Name = "lrtex"
        resources.ApplyResources(Me.lrtex, "lrtex")
        '
        'TSLabrow
        '
        Me.TSLabrow.Name = "TSLabrow"
        resources.ApplyResources(Me.TSLabrow, "TSLabrow")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 50
        Me.ToolTip1.UseAnimation = False
        '
        'Form1
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.Name = "Form1"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Panelsetpaper.ResumeLayout(False)
        Me.Panelsetpaper.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUptop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpleft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpright, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUpbutm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl4.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.Grodatesp.ResumeLayout(False)
        Me.Grodatesp.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.Gropho.ResumeLayout(False)
        Me.Gropho.PerformLayout()
        Me.ConMen.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.Gropic.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Groymset.ResumeLayout(False)
        Me.Groymset.PerformLayout()
        CType(Me.NUscot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUsjg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUhjg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUhcot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Grogj.ResumeLayout(False)
        Me.Grsize.ResumeLayout(False)
        Me.Grsize.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.Groymyj.ResumeLayout(False)
        Me.Groymyj.PerformLayout()
        Me.Grocuxline.ResumeLayout(False)
        Me.Grocuxline.PerformLayout()
        CType(Me.CulineNupd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.AxQRmaker1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.NDdw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Groym.ResumeLayout(False)
        Me.Groym.PerformLayout()
        Me.Groacrow.ResumeLayout(False)
        CType(Me.Numtcrow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Grombset.ResumeLayout(False)
        CType(Me.picTemph1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTemph, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTempw1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTempw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.picRulerW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRulerH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panemb.ResumeLayout(False)
        Me.ContextMen1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Grosx.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
