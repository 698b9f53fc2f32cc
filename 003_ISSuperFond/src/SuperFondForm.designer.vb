Partial Class SuperFondForm
    Inherits System.Windows.Forms.Form

    '''<summary>
    '''Metodo richiesto per il supporto della finestra di progettazione. Non modificare
    '''il contenuto del metodo con l'editor di codice.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SuperFondForm))
        Me.c_tscont = New System.Windows.Forms.ToolStripContainer()
        Me.c_status = New System.Windows.Forms.StatusStrip()
        Me.c_status_info = New System.Windows.Forms.ToolStripStatusLabel()
        Me.c_status_mouse = New System.Windows.Forms.ToolStripStatusLabel()
        Me.c_splcont = New System.Windows.Forms.SplitContainer()
        Me.c_tabcad = New System.Windows.Forms.TabControl()
        Me.c_tabcad_cad = New System.Windows.Forms.TabPage()
        Me.c_cad = New OmniaIS.CtrMiniCad()
        Me.c_cmcad = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.c_cmcad_ott = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_cmcad_rid = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_cmcad_zoomin = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_cmcad_zoomout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_cmcad_tra = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_cmcad_gri = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_cmcad_grix = New System.Windows.Forms.ToolStripTextBox()
        Me.c_cmcad_griy = New System.Windows.Forms.ToolStripTextBox()
        Me.c_cmcad_grix0 = New System.Windows.Forms.ToolStripTextBox()
        Me.c_cmcad_griy0 = New System.Windows.Forms.ToolStripTextBox()
        Me.c_tabcad_rel = New System.Windows.Forms.TabPage()
        Me.c_web = New System.Windows.Forms.WebBrowser()
        Me.c_tabctr = New System.Windows.Forms.TabControl()
        Me.c_tabctr_ter = New System.Windows.Forms.TabPage()
        Me.c_colter = New OmniaIS.CtrPanColonna()
        Me.c_tenter0 = New OmniaIS.CtrPanTendina()
        Me.c_panter0 = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.c_tef_modg = New OmniaIS.CtrNumero()
        Me.c_tef_alp = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.c_tef_alph = New OmniaIS.CtrNumero()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.c_tef_d = New OmniaIS.CtrNumero()
        Me.c_tef_z0 = New OmniaIS.CtrNumero()
        Me.c_tef_gt = New OmniaIS.CtrNumero()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.c_tef_i = New OmniaIS.CtrNumero()
        Me.c_tef_gd = New OmniaIS.CtrNumero()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.c_tef_fi = New OmniaIS.CtrNumero()
        Me.c_tef_su = New OmniaIS.CtrNumero()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.c_tef_coe = New OmniaIS.CtrNumero()
        Me.c_tenter1 = New OmniaIS.CtrPanTendina()
        Me.c_panter1 = New System.Windows.Forms.Panel()
        Me.c_fal_ssi = New System.Windows.Forms.CheckBox()
        Me.c_fal_att = New System.Windows.Forms.CheckBox()
        Me.c_fal_gw = New OmniaIS.CtrNumero()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.c_fal_z0 = New OmniaIS.CtrNumero()
        Me.c_tabctr_fon = New System.Windows.Forms.TabPage()
        Me.c_colfon = New OmniaIS.CtrPanColonna()
        Me.c_tenfon0 = New OmniaIS.CtrPanTendina()
        Me.c_panfon0 = New System.Windows.Forms.Panel()
        Me.c_fon_sf = New OmniaIS.CtrNumero()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.c_fon_sa = New OmniaIS.CtrNumero()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.c_fon_app = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.c_fon_g = New OmniaIS.CtrNumero()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.c_fon_hz = New OmniaIS.CtrNumero()
        Me.c_fon_x0 = New OmniaIS.CtrNumero()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.c_fon_ly = New OmniaIS.CtrNumero()
        Me.c_fon_z0 = New OmniaIS.CtrNumero()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.c_fon_bx = New OmniaIS.CtrNumero()
        Me.c_fon_i = New OmniaIS.CtrNumero()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.c_tenfon1 = New OmniaIS.CtrPanTendina()
        Me.c_panfon1 = New System.Windows.Forms.Panel()
        Me.c_sol_svu = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.c_sol_agg = New System.Windows.Forms.Button()
        Me.c_sol_aab = New System.Windows.Forms.CheckBox()
        Me.c_sol = New OmniaIS.CtrGriStringhe()
        Me.c_sol_x0 = New OmniaIS.CtrNumero()
        Me.c_sol_eli = New System.Windows.Forms.Button()
        Me.c_tabctr_opz = New System.Windows.Forms.TabPage()
        Me.c_colcal = New OmniaIS.CtrPanColonna()
        Me.c_tencal0 = New OmniaIS.CtrPanTendina()
        Me.c_pancal0 = New System.Windows.Forms.Panel()
        Me.c_mcalc3 = New System.Windows.Forms.RadioButton()
        Me.c_mcalc0 = New System.Windows.Forms.RadioButton()
        Me.c_mcalc2 = New System.Windows.Forms.RadioButton()
        Me.c_mcalc1 = New System.Windows.Forms.RadioButton()
        Me.c_tencal1 = New OmniaIS.CtrPanTendina()
        Me.c_pancal1 = New System.Windows.Forms.Panel()
        Me.c_dm88_sugg = New System.Windows.Forms.Button()
        Me.c_dm88_kh = New OmniaIS.CtrNumero()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.c_dm88_qlim = New OmniaIS.CtrNumero()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.c_dm88_cht = New OmniaIS.CtrNumero()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.c_tencal2 = New OmniaIS.CtrPanTendina()
        Me.c_pancal2 = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.c_ec7_gre = New OmniaIS.CtrNumero()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.c_ec7_grh = New OmniaIS.CtrNumero()
        Me.c_ec7_gaG = New OmniaIS.CtrNumero()
        Me.c_ec7_grv = New OmniaIS.CtrNumero()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.c_ec7_gfi = New OmniaIS.CtrNumero()
        Me.c_ec7_gsu = New OmniaIS.CtrNumero()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.c_ec7_gcoe = New OmniaIS.CtrNumero()
        Me.c_tencal3 = New OmniaIS.CtrPanTendina()
        Me.c_pancal3 = New System.Windows.Forms.Panel()
        Me.c_ntc08_sugg = New System.Windows.Forms.Button()
        Me.c_ntc08_kh = New OmniaIS.CtrNumero()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.c_ntc08_desc = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.c_ntc08_ggt = New OmniaIS.CtrNumero()
        Me.c_ntc08_gRsc = New OmniaIS.CtrNumero()
        Me.c_ntc08_gRcp = New OmniaIS.CtrNumero()
        Me.c_ntc08_gaG1f = New OmniaIS.CtrNumero()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.c_ntc08_gsu = New OmniaIS.CtrNumero()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.c_ntc08_gaG1s = New OmniaIS.CtrNumero()
        Me.c_ntc08_gcoe = New OmniaIS.CtrNumero()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.c_ntc08_gfi = New OmniaIS.CtrNumero()
        Me.c_tencal4 = New OmniaIS.CtrPanTendina()
        Me.c_pancal4 = New System.Windows.Forms.Panel()
        Me.c_msi_met0 = New System.Windows.Forms.RadioButton()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.c_msi_met1 = New System.Windows.Forms.RadioButton()
        Me.c_msi_met2 = New System.Windows.Forms.RadioButton()
        Me.c_menu = New System.Windows.Forms.MenuStrip()
        Me.c_menu_file = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_file_nuovo = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_file_apri = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_sep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_menu_file_salva = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_file_salva_cn = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_menu_file_crearel = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_file_stampa = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_file_antestam = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_menu_file_impdoltrv = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_menu_file_esci = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_mod = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_mod_copiamod = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_mod_incollamod = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_menu_mod_tefimp = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_mod_tefesp = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_imp = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_imp_cmdanntut = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_imp_cmdannult = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_menu_imp_person = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_imp_opzioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_imp_opzrel = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_info = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_info_manu = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_menu_info_ifas = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_info_cont = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_tool = New System.Windows.Forms.ToolStrip()
        Me.c_tool_nuovo = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_apri = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_salva = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_stampa = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_sep0 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_tool_copia = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_incolla = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_tool_info = New System.Windows.Forms.ToolStripButton()
        Me.c_tool_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_tool_inp_lab = New System.Windows.Forms.ToolStripLabel()
        Me.c_tool_inp_txt = New System.Windows.Forms.ToolStripTextBox()
        Me.c_aprifile = New System.Windows.Forms.OpenFileDialog()
        Me.c_salvafile = New System.Windows.Forms.SaveFileDialog()
        Me.c_msg_box = New OmniaIS.AppMsgMessageBox(Me.components)
        Me.c_cmd_coda = New OmniaIS.AppCodaComandi(Me.components)
        Me.c_tscont.BottomToolStripPanel.SuspendLayout()
        Me.c_tscont.ContentPanel.SuspendLayout()
        Me.c_tscont.TopToolStripPanel.SuspendLayout()
        Me.c_tscont.SuspendLayout()
        Me.c_status.SuspendLayout()
        CType(Me.c_splcont, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c_splcont.Panel1.SuspendLayout()
        Me.c_splcont.Panel2.SuspendLayout()
        Me.c_splcont.SuspendLayout()
        Me.c_tabcad.SuspendLayout()
        Me.c_tabcad_cad.SuspendLayout()
        CType(Me.c_cad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c_cmcad.SuspendLayout()
        Me.c_tabcad_rel.SuspendLayout()
        Me.c_tabctr.SuspendLayout()
        Me.c_tabctr_ter.SuspendLayout()
        Me.c_colter.SuspendLayout()
        Me.c_tenter0.SuspendLayout()
        Me.c_panter0.SuspendLayout()
        Me.c_tenter1.SuspendLayout()
        Me.c_panter1.SuspendLayout()
        Me.c_tabctr_fon.SuspendLayout()
        Me.c_colfon.SuspendLayout()
        Me.c_tenfon0.SuspendLayout()
        Me.c_panfon0.SuspendLayout()
        Me.c_tenfon1.SuspendLayout()
        Me.c_panfon1.SuspendLayout()
        Me.c_tabctr_opz.SuspendLayout()
        Me.c_colcal.SuspendLayout()
        Me.c_tencal0.SuspendLayout()
        Me.c_pancal0.SuspendLayout()
        Me.c_tencal1.SuspendLayout()
        Me.c_pancal1.SuspendLayout()
        Me.c_tencal2.SuspendLayout()
        Me.c_pancal2.SuspendLayout()
        Me.c_tencal3.SuspendLayout()
        Me.c_pancal3.SuspendLayout()
        Me.c_tencal4.SuspendLayout()
        Me.c_pancal4.SuspendLayout()
        Me.c_menu.SuspendLayout()
        Me.c_tool.SuspendLayout()
        Me.SuspendLayout()
        '
        'c_tscont
        '
        '
        'c_tscont.BottomToolStripPanel
        '
        Me.c_tscont.BottomToolStripPanel.Controls.Add(Me.c_status)
        '
        'c_tscont.ContentPanel
        '
        Me.c_tscont.ContentPanel.Controls.Add(Me.c_splcont)
        Me.c_tscont.ContentPanel.Size = New System.Drawing.Size(941, 571)
        Me.c_tscont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tscont.Location = New System.Drawing.Point(0, 0)
        Me.c_tscont.Name = "c_tscont"
        Me.c_tscont.Size = New System.Drawing.Size(941, 642)
        Me.c_tscont.TabIndex = 3
        Me.c_tscont.Text = "ToolStripContainer1"
        '
        'c_tscont.TopToolStripPanel
        '
        Me.c_tscont.TopToolStripPanel.Controls.Add(Me.c_menu)
        Me.c_tscont.TopToolStripPanel.Controls.Add(Me.c_tool)
        '
        'c_status
        '
        Me.c_status.Dock = System.Windows.Forms.DockStyle.None
        Me.c_status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_status_info, Me.c_status_mouse})
        Me.c_status.Location = New System.Drawing.Point(0, 0)
        Me.c_status.Name = "c_status"
        Me.c_status.Size = New System.Drawing.Size(941, 22)
        Me.c_status.TabIndex = 0
        '
        'c_status_info
        '
        Me.c_status_info.Name = "c_status_info"
        Me.c_status_info.Size = New System.Drawing.Size(926, 17)
        Me.c_status_info.Spring = True
        Me.c_status_info.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_status_mouse
        '
        Me.c_status_mouse.Name = "c_status_mouse"
        Me.c_status_mouse.Size = New System.Drawing.Size(0, 17)
        Me.c_status_mouse.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'c_splcont
        '
        Me.c_splcont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_splcont.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.c_splcont.Location = New System.Drawing.Point(0, 0)
        Me.c_splcont.Name = "c_splcont"
        '
        'c_splcont.Panel1
        '
        Me.c_splcont.Panel1.Controls.Add(Me.c_tabcad)
        '
        'c_splcont.Panel2
        '
        Me.c_splcont.Panel2.Controls.Add(Me.c_tabctr)
        Me.c_splcont.Size = New System.Drawing.Size(941, 571)
        Me.c_splcont.SplitterDistance = 633
        Me.c_splcont.TabIndex = 0
        '
        'c_tabcad
        '
        Me.c_tabcad.Controls.Add(Me.c_tabcad_cad)
        Me.c_tabcad.Controls.Add(Me.c_tabcad_rel)
        Me.c_tabcad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tabcad.Location = New System.Drawing.Point(0, 0)
        Me.c_tabcad.Name = "c_tabcad"
        Me.c_tabcad.SelectedIndex = 0
        Me.c_tabcad.Size = New System.Drawing.Size(633, 571)
        Me.c_tabcad.TabIndex = 1
        '
        'c_tabcad_cad
        '
        Me.c_tabcad_cad.Controls.Add(Me.c_cad)
        Me.c_tabcad_cad.Location = New System.Drawing.Point(4, 22)
        Me.c_tabcad_cad.Name = "c_tabcad_cad"
        Me.c_tabcad_cad.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabcad_cad.Size = New System.Drawing.Size(625, 545)
        Me.c_tabcad_cad.TabIndex = 0
        Me.c_tabcad_cad.Text = "Modello"
        Me.c_tabcad_cad.UseVisualStyleBackColor = True
        '
        'c_cad
        '
        Me.c_cad.BackColor = System.Drawing.Color.White
        Me.c_cad.CadNodiDistanza = 15
        Me.c_cad.CadSoloLimitiTZ = False
        Me.c_cad.CadTrappolaDistanza = 15
        Me.c_cad.ContextMenuStrip = Me.c_cmcad
        Me.c_cad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_cad.Location = New System.Drawing.Point(3, 3)
        Me.c_cad.Name = "c_cad"
        Me.c_cad.Size = New System.Drawing.Size(619, 539)
        Me.c_cad.TabIndex = 0
        '
        'c_cmcad
        '
        Me.c_cmcad.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_cmcad_ott, Me.c_cmcad_rid, Me.ToolStripSeparator2, Me.c_cmcad_zoomin, Me.c_cmcad_zoomout, Me.ToolStripSeparator1, Me.c_cmcad_tra, Me.ToolStripSeparator3, Me.c_cmcad_gri, Me.c_cmcad_grix, Me.c_cmcad_griy, Me.c_cmcad_grix0, Me.c_cmcad_griy0})
        Me.c_cmcad.Name = "m_cm"
        Me.c_cmcad.Size = New System.Drawing.Size(170, 254)
        '
        'c_cmcad_ott
        '
        Me.c_cmcad_ott.Image = CType(resources.GetObject("c_cmcad_ott.Image"), System.Drawing.Image)
        Me.c_cmcad_ott.Name = "c_cmcad_ott"
        Me.c_cmcad_ott.Size = New System.Drawing.Size(169, 22)
        Me.c_cmcad_ott.Text = "Ottimizza"
        '
        'c_cmcad_rid
        '
        Me.c_cmcad_rid.Image = CType(resources.GetObject("c_cmcad_rid.Image"), System.Drawing.Image)
        Me.c_cmcad_rid.Name = "c_cmcad_rid"
        Me.c_cmcad_rid.Size = New System.Drawing.Size(169, 22)
        Me.c_cmcad_rid.Text = "Ridisegna"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(166, 6)
        '
        'c_cmcad_zoomin
        '
        Me.c_cmcad_zoomin.Image = CType(resources.GetObject("c_cmcad_zoomin.Image"), System.Drawing.Image)
        Me.c_cmcad_zoomin.Name = "c_cmcad_zoomin"
        Me.c_cmcad_zoomin.Size = New System.Drawing.Size(169, 22)
        Me.c_cmcad_zoomin.Text = "Zoom Finestra (+)"
        '
        'c_cmcad_zoomout
        '
        Me.c_cmcad_zoomout.Image = CType(resources.GetObject("c_cmcad_zoomout.Image"), System.Drawing.Image)
        Me.c_cmcad_zoomout.Name = "c_cmcad_zoomout"
        Me.c_cmcad_zoomout.Size = New System.Drawing.Size(169, 22)
        Me.c_cmcad_zoomout.Text = "Zoom Finestra (-)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(166, 6)
        '
        'c_cmcad_tra
        '
        Me.c_cmcad_tra.Image = CType(resources.GetObject("c_cmcad_tra.Image"), System.Drawing.Image)
        Me.c_cmcad_tra.Name = "c_cmcad_tra"
        Me.c_cmcad_tra.Size = New System.Drawing.Size(169, 22)
        Me.c_cmcad_tra.Text = "Trasla"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(166, 6)
        '
        'c_cmcad_gri
        '
        Me.c_cmcad_gri.Checked = True
        Me.c_cmcad_gri.CheckOnClick = True
        Me.c_cmcad_gri.CheckState = System.Windows.Forms.CheckState.Checked
        Me.c_cmcad_gri.Image = CType(resources.GetObject("c_cmcad_gri.Image"), System.Drawing.Image)
        Me.c_cmcad_gri.Name = "c_cmcad_gri"
        Me.c_cmcad_gri.Size = New System.Drawing.Size(169, 22)
        Me.c_cmcad_gri.Text = "Attiva la griglia"
        '
        'c_cmcad_grix
        '
        Me.c_cmcad_grix.Name = "c_cmcad_grix"
        Me.c_cmcad_grix.Size = New System.Drawing.Size(100, 23)
        Me.c_cmcad_grix.ToolTipText = "Passo della griglia, asse x"
        '
        'c_cmcad_griy
        '
        Me.c_cmcad_griy.Name = "c_cmcad_griy"
        Me.c_cmcad_griy.Size = New System.Drawing.Size(100, 23)
        Me.c_cmcad_griy.ToolTipText = "Passo della griglia, asse y"
        '
        'c_cmcad_grix0
        '
        Me.c_cmcad_grix0.Name = "c_cmcad_grix0"
        Me.c_cmcad_grix0.Size = New System.Drawing.Size(100, 23)
        Me.c_cmcad_grix0.ToolTipText = "Origine della griglia, asse x"
        '
        'c_cmcad_griy0
        '
        Me.c_cmcad_griy0.Name = "c_cmcad_griy0"
        Me.c_cmcad_griy0.Size = New System.Drawing.Size(100, 23)
        Me.c_cmcad_griy0.ToolTipText = "Origine della griglia, asse y"
        '
        'c_tabcad_rel
        '
        Me.c_tabcad_rel.Controls.Add(Me.c_web)
        Me.c_tabcad_rel.Location = New System.Drawing.Point(4, 22)
        Me.c_tabcad_rel.Name = "c_tabcad_rel"
        Me.c_tabcad_rel.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabcad_rel.Size = New System.Drawing.Size(625, 545)
        Me.c_tabcad_rel.TabIndex = 1
        Me.c_tabcad_rel.Text = "Relazione"
        Me.c_tabcad_rel.UseVisualStyleBackColor = True
        '
        'c_web
        '
        Me.c_web.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_web.Location = New System.Drawing.Point(3, 3)
        Me.c_web.MinimumSize = New System.Drawing.Size(20, 20)
        Me.c_web.Name = "c_web"
        Me.c_web.Size = New System.Drawing.Size(619, 539)
        Me.c_web.TabIndex = 0
        '
        'c_tabctr
        '
        Me.c_tabctr.Controls.Add(Me.c_tabctr_ter)
        Me.c_tabctr.Controls.Add(Me.c_tabctr_fon)
        Me.c_tabctr.Controls.Add(Me.c_tabctr_opz)
        Me.c_tabctr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tabctr.Location = New System.Drawing.Point(0, 0)
        Me.c_tabctr.Name = "c_tabctr"
        Me.c_tabctr.SelectedIndex = 0
        Me.c_tabctr.Size = New System.Drawing.Size(304, 571)
        Me.c_tabctr.TabIndex = 0
        '
        'c_tabctr_ter
        '
        Me.c_tabctr_ter.AutoScroll = True
        Me.c_tabctr_ter.Controls.Add(Me.c_colter)
        Me.c_tabctr_ter.Location = New System.Drawing.Point(4, 22)
        Me.c_tabctr_ter.Name = "c_tabctr_ter"
        Me.c_tabctr_ter.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabctr_ter.Size = New System.Drawing.Size(296, 545)
        Me.c_tabctr_ter.TabIndex = 0
        Me.c_tabctr_ter.Text = "Terreno"
        Me.c_tabctr_ter.UseVisualStyleBackColor = True
        '
        'c_colter
        '
        Me.c_colter.AutoSize = True
        Me.c_colter.Controls.Add(Me.c_tenter0)
        Me.c_colter.Controls.Add(Me.c_tenter1)
        Me.c_colter.Location = New System.Drawing.Point(3, 0)
        Me.c_colter.Name = "c_colter"
        Me.c_colter.Size = New System.Drawing.Size(290, 455)
        Me.c_colter.TabIndex = 2
        '
        'c_tenter0
        '
        Me.c_tenter0.Controls.Add(Me.c_panter0)
        Me.c_tenter0.Location = New System.Drawing.Point(3, 3)
        Me.c_tenter0.Name = "c_tenter0"
        Me.c_tenter0.PanAttivaPassoAltezza = True
        Me.c_tenter0.PanImmagine = Nothing
        Me.c_tenter0.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Comprimibile
        Me.c_tenter0.PanTitolo = "Terreno"
        Me.c_tenter0.Size = New System.Drawing.Size(284, 321)
        Me.c_tenter0.TabIndex = 1
        '
        'c_panter0
        '
        Me.c_panter0.Controls.Add(Me.Label37)
        Me.c_panter0.Controls.Add(Me.c_tef_modg)
        Me.c_panter0.Controls.Add(Me.c_tef_alp)
        Me.c_panter0.Controls.Add(Me.Label1)
        Me.c_panter0.Controls.Add(Me.c_tef_alph)
        Me.c_panter0.Controls.Add(Me.Label8)
        Me.c_panter0.Controls.Add(Me.c_tef_d)
        Me.c_panter0.Controls.Add(Me.c_tef_z0)
        Me.c_panter0.Controls.Add(Me.c_tef_gt)
        Me.c_panter0.Controls.Add(Me.Label7)
        Me.c_panter0.Controls.Add(Me.Label2)
        Me.c_panter0.Controls.Add(Me.c_tef_i)
        Me.c_panter0.Controls.Add(Me.c_tef_gd)
        Me.c_panter0.Controls.Add(Me.Label6)
        Me.c_panter0.Controls.Add(Me.Label3)
        Me.c_panter0.Controls.Add(Me.c_tef_fi)
        Me.c_panter0.Controls.Add(Me.c_tef_su)
        Me.c_panter0.Controls.Add(Me.Label5)
        Me.c_panter0.Controls.Add(Me.Label4)
        Me.c_panter0.Controls.Add(Me.c_tef_coe)
        Me.c_panter0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panter0.Location = New System.Drawing.Point(0, 20)
        Me.c_panter0.Name = "c_panter0"
        Me.c_panter0.Size = New System.Drawing.Size(284, 301)
        Me.c_panter0.TabIndex = 1
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(3, 191)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(125, 13)
        Me.Label37.TabIndex = 19
        Me.Label37.Text = "Modulo di taglio:"
        '
        'c_tef_modg
        '
        Me.c_tef_modg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tef_modg.Location = New System.Drawing.Point(145, 187)
        Me.c_tef_modg.Name = "c_tef_modg"
        Me.c_tef_modg.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Pressione, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_tef_modg.Size = New System.Drawing.Size(134, 20)
        Me.c_tef_modg.TabIndex = 18
        '
        'c_tef_alp
        '
        Me.c_tef_alp.Location = New System.Drawing.Point(6, 242)
        Me.c_tef_alp.Name = "c_tef_alp"
        Me.c_tef_alp.Size = New System.Drawing.Size(166, 54)
        Me.c_tef_alp.TabIndex = 17
        Me.c_tef_alp.Text = "Considera il terreno a lato per la spinta passiva, per l'altezza massima specific" & _
            "ata"
        Me.c_tef_alp.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Quota p. campagna:"
        '
        'c_tef_alph
        '
        Me.c_tef_alph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tef_alph.Location = New System.Drawing.Point(201, 257)
        Me.c_tef_alph.Name = "c_tef_alph"
        Me.c_tef_alph.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Lunghezza, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_tef_alph.Size = New System.Drawing.Size(78, 20)
        Me.c_tef_alph.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 217)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Rapp. attrito base:"
        '
        'c_tef_d
        '
        Me.c_tef_d.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tef_d.Location = New System.Drawing.Point(145, 213)
        Me.c_tef_d.Name = "c_tef_d"
        Me.c_tef_d.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Adimensionale, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_tef_d.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.Intorno, 2, 6, -1, 0)
        Me.c_tef_d.Size = New System.Drawing.Size(134, 20)
        Me.c_tef_d.TabIndex = 7
        '
        'c_tef_z0
        '
        Me.c_tef_z0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tef_z0.Location = New System.Drawing.Point(145, 5)
        Me.c_tef_z0.Name = "c_tef_z0"
        Me.c_tef_z0.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Lunghezza, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_tef_z0.Size = New System.Drawing.Size(134, 20)
        Me.c_tef_z0.TabIndex = 0
        '
        'c_tef_gt
        '
        Me.c_tef_gt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tef_gt.Location = New System.Drawing.Point(145, 161)
        Me.c_tef_gt.Name = "c_tef_gt"
        Me.c_tef_gt.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.PesoSpecifico, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_tef_gt.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -5, 0)
        Me.c_tef_gt.Size = New System.Drawing.Size(134, 20)
        Me.c_tef_gt.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 165)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Peso di vol. saturo:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Inclinazione:"
        '
        'c_tef_i
        '
        Me.c_tef_i.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tef_i.Location = New System.Drawing.Point(145, 31)
        Me.c_tef_i.Name = "c_tef_i"
        Me.c_tef_i.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Angolo, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_tef_i.Size = New System.Drawing.Size(134, 20)
        Me.c_tef_i.TabIndex = 1
        '
        'c_tef_gd
        '
        Me.c_tef_gd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tef_gd.Location = New System.Drawing.Point(145, 135)
        Me.c_tef_gd.Name = "c_tef_gd"
        Me.c_tef_gd.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.PesoSpecifico, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_tef_gd.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -5, 0)
        Me.c_tef_gd.Size = New System.Drawing.Size(134, 20)
        Me.c_tef_gd.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 139)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Peso di vol. secco:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Angolo di res. al taglio:"
        '
        'c_tef_fi
        '
        Me.c_tef_fi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tef_fi.Location = New System.Drawing.Point(145, 57)
        Me.c_tef_fi.Name = "c_tef_fi"
        Me.c_tef_fi.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Angolo, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_tef_fi.Size = New System.Drawing.Size(134, 20)
        Me.c_tef_fi.TabIndex = 2
        '
        'c_tef_su
        '
        Me.c_tef_su.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tef_su.Location = New System.Drawing.Point(145, 109)
        Me.c_tef_su.Name = "c_tef_su"
        Me.c_tef_su.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Pressione, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_tef_su.Size = New System.Drawing.Size(134, 20)
        Me.c_tef_su.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 113)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(125, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Res. non drenata:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 87)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Coesione efficace:"
        '
        'c_tef_coe
        '
        Me.c_tef_coe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tef_coe.Location = New System.Drawing.Point(145, 83)
        Me.c_tef_coe.Name = "c_tef_coe"
        Me.c_tef_coe.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Pressione, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_tef_coe.Size = New System.Drawing.Size(134, 20)
        Me.c_tef_coe.TabIndex = 3
        '
        'c_tenter1
        '
        Me.c_tenter1.Controls.Add(Me.c_panter1)
        Me.c_tenter1.Location = New System.Drawing.Point(3, 330)
        Me.c_tenter1.Name = "c_tenter1"
        Me.c_tenter1.PanAttivaPassoAltezza = True
        Me.c_tenter1.PanImmagine = Nothing
        Me.c_tenter1.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Comprimibile
        Me.c_tenter1.PanTitolo = "Falda"
        Me.c_tenter1.Size = New System.Drawing.Size(284, 122)
        Me.c_tenter1.TabIndex = 0
        '
        'c_panter1
        '
        Me.c_panter1.Controls.Add(Me.c_fal_ssi)
        Me.c_panter1.Controls.Add(Me.c_fal_att)
        Me.c_panter1.Controls.Add(Me.c_fal_gw)
        Me.c_panter1.Controls.Add(Me.Label10)
        Me.c_panter1.Controls.Add(Me.Label9)
        Me.c_panter1.Controls.Add(Me.c_fal_z0)
        Me.c_panter1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panter1.Location = New System.Drawing.Point(0, 20)
        Me.c_panter1.Name = "c_panter1"
        Me.c_panter1.Size = New System.Drawing.Size(284, 102)
        Me.c_panter1.TabIndex = 1
        '
        'c_fal_ssi
        '
        Me.c_fal_ssi.Location = New System.Drawing.Point(6, 78)
        Me.c_fal_ssi.Name = "c_fal_ssi"
        Me.c_fal_ssi.Size = New System.Drawing.Size(272, 17)
        Me.c_fal_ssi.TabIndex = 5
        Me.c_fal_ssi.Text = "Considera la sottospinta idraulica (verifiche drenate)"
        Me.c_fal_ssi.UseVisualStyleBackColor = True
        '
        'c_fal_att
        '
        Me.c_fal_att.Location = New System.Drawing.Point(6, 3)
        Me.c_fal_att.Name = "c_fal_att"
        Me.c_fal_att.Size = New System.Drawing.Size(272, 17)
        Me.c_fal_att.TabIndex = 0
        Me.c_fal_att.Text = "Attiva la falda"
        Me.c_fal_att.UseVisualStyleBackColor = True
        '
        'c_fal_gw
        '
        Me.c_fal_gw.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fal_gw.Location = New System.Drawing.Point(142, 52)
        Me.c_fal_gw.Name = "c_fal_gw"
        Me.c_fal_gw.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.PesoSpecifico, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_fal_gw.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -5, 0)
        Me.c_fal_gw.Size = New System.Drawing.Size(136, 20)
        Me.c_fal_gw.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(3, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(125, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Peso di volume"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(3, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(125, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Quota della falda"
        '
        'c_fal_z0
        '
        Me.c_fal_z0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fal_z0.Location = New System.Drawing.Point(142, 26)
        Me.c_fal_z0.Name = "c_fal_z0"
        Me.c_fal_z0.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Lunghezza, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_fal_z0.Size = New System.Drawing.Size(136, 20)
        Me.c_fal_z0.TabIndex = 1
        '
        'c_tabctr_fon
        '
        Me.c_tabctr_fon.AutoScroll = True
        Me.c_tabctr_fon.Controls.Add(Me.c_colfon)
        Me.c_tabctr_fon.Location = New System.Drawing.Point(4, 22)
        Me.c_tabctr_fon.Name = "c_tabctr_fon"
        Me.c_tabctr_fon.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabctr_fon.Size = New System.Drawing.Size(296, 545)
        Me.c_tabctr_fon.TabIndex = 1
        Me.c_tabctr_fon.Text = "Fondazione"
        Me.c_tabctr_fon.UseVisualStyleBackColor = True
        '
        'c_colfon
        '
        Me.c_colfon.AutoSize = True
        Me.c_colfon.Controls.Add(Me.c_tenfon0)
        Me.c_colfon.Controls.Add(Me.c_tenfon1)
        Me.c_colfon.Location = New System.Drawing.Point(3, 3)
        Me.c_colfon.Name = "c_colfon"
        Me.c_colfon.Size = New System.Drawing.Size(290, 0)
        Me.c_colfon.TabIndex = 0
        '
        'c_tenfon0
        '
        Me.c_tenfon0.Controls.Add(Me.c_panfon0)
        Me.c_tenfon0.Location = New System.Drawing.Point(3, 3)
        Me.c_tenfon0.Name = "c_tenfon0"
        Me.c_tenfon0.PanAttivaPassoAltezza = True
        Me.c_tenfon0.PanImmagine = Nothing
        Me.c_tenfon0.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Comprimibile
        Me.c_tenfon0.PanTitolo = "Fondazione"
        Me.c_tenfon0.Size = New System.Drawing.Size(284, 282)
        Me.c_tenfon0.TabIndex = 1
        '
        'c_panfon0
        '
        Me.c_panfon0.Controls.Add(Me.c_fon_sf)
        Me.c_panfon0.Controls.Add(Me.Label42)
        Me.c_panfon0.Controls.Add(Me.c_fon_sa)
        Me.c_panfon0.Controls.Add(Me.Label41)
        Me.c_panfon0.Controls.Add(Me.c_fon_app)
        Me.c_panfon0.Controls.Add(Me.Label11)
        Me.c_panfon0.Controls.Add(Me.c_fon_g)
        Me.c_panfon0.Controls.Add(Me.Label17)
        Me.c_panfon0.Controls.Add(Me.c_fon_hz)
        Me.c_panfon0.Controls.Add(Me.c_fon_x0)
        Me.c_panfon0.Controls.Add(Me.Label12)
        Me.c_panfon0.Controls.Add(Me.Label16)
        Me.c_panfon0.Controls.Add(Me.c_fon_ly)
        Me.c_panfon0.Controls.Add(Me.c_fon_z0)
        Me.c_panfon0.Controls.Add(Me.Label13)
        Me.c_panfon0.Controls.Add(Me.Label15)
        Me.c_panfon0.Controls.Add(Me.c_fon_bx)
        Me.c_panfon0.Controls.Add(Me.c_fon_i)
        Me.c_panfon0.Controls.Add(Me.Label14)
        Me.c_panfon0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panfon0.Location = New System.Drawing.Point(0, 20)
        Me.c_panfon0.Name = "c_panfon0"
        Me.c_panfon0.Size = New System.Drawing.Size(284, 262)
        Me.c_panfon0.TabIndex = 1
        '
        'c_fon_sf
        '
        Me.c_fon_sf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fon_sf.Location = New System.Drawing.Point(145, 188)
        Me.c_fon_sf.Name = "c_fon_sf"
        Me.c_fon_sf.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Lunghezza, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_fon_sf.Size = New System.Drawing.Size(134, 20)
        Me.c_fon_sf.TabIndex = 16
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(3, 192)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(125, 13)
        Me.Label42.TabIndex = 18
        Me.Label42.Text = "Fuoriuscita sottofondo:"
        '
        'c_fon_sa
        '
        Me.c_fon_sa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fon_sa.Location = New System.Drawing.Point(145, 162)
        Me.c_fon_sa.Name = "c_fon_sa"
        Me.c_fon_sa.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Lunghezza, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_fon_sa.Size = New System.Drawing.Size(134, 20)
        Me.c_fon_sa.TabIndex = 15
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(3, 166)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(125, 13)
        Me.Label41.TabIndex = 17
        Me.Label41.Text = "Altezza sottofondo:"
        '
        'c_fon_app
        '
        Me.c_fon_app.Location = New System.Drawing.Point(6, 240)
        Me.c_fon_app.Name = "c_fon_app"
        Me.c_fon_app.Size = New System.Drawing.Size(275, 17)
        Me.c_fon_app.TabIndex = 14
        Me.c_fon_app.Text = "Aggiungi il peso proprio alle azioni"
        Me.c_fon_app.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(3, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(125, 13)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "X centrale:"
        '
        'c_fon_g
        '
        Me.c_fon_g.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fon_g.Location = New System.Drawing.Point(145, 214)
        Me.c_fon_g.Name = "c_fon_g"
        Me.c_fon_g.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.PesoSpecifico, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_fon_g.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -5, 0)
        Me.c_fon_g.Size = New System.Drawing.Size(134, 20)
        Me.c_fon_g.TabIndex = 6
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(3, 218)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(125, 13)
        Me.Label17.TabIndex = 13
        Me.Label17.Text = "Peso di volume:"
        '
        'c_fon_hz
        '
        Me.c_fon_hz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fon_hz.Location = New System.Drawing.Point(145, 136)
        Me.c_fon_hz.Name = "c_fon_hz"
        Me.c_fon_hz.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Lunghezza, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_fon_hz.Size = New System.Drawing.Size(134, 20)
        Me.c_fon_hz.TabIndex = 5
        '
        'c_fon_x0
        '
        Me.c_fon_x0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fon_x0.Location = New System.Drawing.Point(145, 6)
        Me.c_fon_x0.Name = "c_fon_x0"
        Me.c_fon_x0.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Lunghezza, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_fon_x0.Size = New System.Drawing.Size(134, 20)
        Me.c_fon_x0.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(3, 36)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(125, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Quota z:"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(3, 140)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(125, 13)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Altezza:"
        '
        'c_fon_ly
        '
        Me.c_fon_ly.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fon_ly.Location = New System.Drawing.Point(145, 110)
        Me.c_fon_ly.Name = "c_fon_ly"
        Me.c_fon_ly.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Lunghezza, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_fon_ly.Size = New System.Drawing.Size(134, 20)
        Me.c_fon_ly.TabIndex = 4
        '
        'c_fon_z0
        '
        Me.c_fon_z0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fon_z0.Location = New System.Drawing.Point(145, 32)
        Me.c_fon_z0.Name = "c_fon_z0"
        Me.c_fon_z0.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Lunghezza, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_fon_z0.Size = New System.Drawing.Size(134, 20)
        Me.c_fon_z0.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(3, 62)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(125, 13)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Inclinazione:"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(3, 114)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(125, 13)
        Me.Label15.TabIndex = 11
        Me.Label15.Text = "Lunghezza:"
        '
        'c_fon_bx
        '
        Me.c_fon_bx.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fon_bx.Location = New System.Drawing.Point(145, 84)
        Me.c_fon_bx.Name = "c_fon_bx"
        Me.c_fon_bx.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Lunghezza, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_fon_bx.Size = New System.Drawing.Size(134, 20)
        Me.c_fon_bx.TabIndex = 3
        '
        'c_fon_i
        '
        Me.c_fon_i.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fon_i.Location = New System.Drawing.Point(145, 58)
        Me.c_fon_i.Name = "c_fon_i"
        Me.c_fon_i.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Angolo, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_fon_i.Size = New System.Drawing.Size(134, 20)
        Me.c_fon_i.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(3, 88)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(125, 13)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Base:"
        '
        'c_tenfon1
        '
        Me.c_tenfon1.Controls.Add(Me.c_panfon1)
        Me.c_tenfon1.Location = New System.Drawing.Point(3, 291)
        Me.c_tenfon1.Name = "c_tenfon1"
        Me.c_tenfon1.PanAttivaPassoAltezza = True
        Me.c_tenfon1.PanImmagine = Nothing
        Me.c_tenfon1.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Comprimibile
        Me.c_tenfon1.PanTitolo = "Sollecitazioni"
        Me.c_tenfon1.Size = New System.Drawing.Size(284, 245)
        Me.c_tenfon1.TabIndex = 2
        '
        'c_panfon1
        '
        Me.c_panfon1.Controls.Add(Me.c_sol_svu)
        Me.c_panfon1.Controls.Add(Me.Label18)
        Me.c_panfon1.Controls.Add(Me.c_sol_agg)
        Me.c_panfon1.Controls.Add(Me.c_sol_aab)
        Me.c_panfon1.Controls.Add(Me.c_sol)
        Me.c_panfon1.Controls.Add(Me.c_sol_x0)
        Me.c_panfon1.Controls.Add(Me.c_sol_eli)
        Me.c_panfon1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panfon1.Location = New System.Drawing.Point(0, 20)
        Me.c_panfon1.Name = "c_panfon1"
        Me.c_panfon1.Size = New System.Drawing.Size(284, 225)
        Me.c_panfon1.TabIndex = 1
        '
        'c_sol_svu
        '
        Me.c_sol_svu.Image = CType(resources.GetObject("c_sol_svu.Image"), System.Drawing.Image)
        Me.c_sol_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_sol_svu.Location = New System.Drawing.Point(168, 173)
        Me.c_sol_svu.Name = "c_sol_svu"
        Me.c_sol_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_sol_svu.TabIndex = 16
        Me.c_sol_svu.Text = "    Svuota"
        Me.c_sol_svu.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(3, 9)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(125, 13)
        Me.Label18.TabIndex = 9
        Me.Label18.Text = "X applicazione:"
        '
        'c_sol_agg
        '
        Me.c_sol_agg.Image = CType(resources.GetObject("c_sol_agg.Image"), System.Drawing.Image)
        Me.c_sol_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_sol_agg.Location = New System.Drawing.Point(6, 173)
        Me.c_sol_agg.Name = "c_sol_agg"
        Me.c_sol_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_sol_agg.TabIndex = 11
        Me.c_sol_agg.Text = "    Aggiungi"
        Me.c_sol_agg.UseVisualStyleBackColor = True
        '
        'c_sol_aab
        '
        Me.c_sol_aab.Location = New System.Drawing.Point(6, 202)
        Me.c_sol_aab.Name = "c_sol_aab"
        Me.c_sol_aab.Size = New System.Drawing.Size(275, 17)
        Me.c_sol_aab.TabIndex = 15
        Me.c_sol_aab.Text = "Applica alla base della fondazione (o sottofondo)"
        Me.c_sol_aab.UseVisualStyleBackColor = True
        '
        'c_sol
        '
        Me.c_sol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_sol.AutoScroll = True
        Me.c_sol.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_sol.BackColor = System.Drawing.SystemColors.Window
        Me.c_sol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_sol.GriAttivaCSV = True
        Me.c_sol.GriBloccaIntestazione = True
        Me.c_sol.GriStessaUnita = True
        Me.c_sol.Location = New System.Drawing.Point(6, 32)
        Me.c_sol.Name = "c_sol"
        Me.c_sol.Size = New System.Drawing.Size(272, 135)
        Me.c_sol.TabIndex = 10
        '
        'c_sol_x0
        '
        Me.c_sol_x0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_sol_x0.Location = New System.Drawing.Point(145, 5)
        Me.c_sol_x0.Name = "c_sol_x0"
        Me.c_sol_x0.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Lunghezza, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_sol_x0.Size = New System.Drawing.Size(133, 20)
        Me.c_sol_x0.TabIndex = 8
        '
        'c_sol_eli
        '
        Me.c_sol_eli.Image = CType(resources.GetObject("c_sol_eli.Image"), System.Drawing.Image)
        Me.c_sol_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_sol_eli.Location = New System.Drawing.Point(87, 173)
        Me.c_sol_eli.Name = "c_sol_eli"
        Me.c_sol_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_sol_eli.TabIndex = 12
        Me.c_sol_eli.Text = "    Elimina"
        Me.c_sol_eli.UseVisualStyleBackColor = True
        '
        'c_tabctr_opz
        '
        Me.c_tabctr_opz.AutoScroll = True
        Me.c_tabctr_opz.Controls.Add(Me.c_colcal)
        Me.c_tabctr_opz.Location = New System.Drawing.Point(4, 22)
        Me.c_tabctr_opz.Name = "c_tabctr_opz"
        Me.c_tabctr_opz.Size = New System.Drawing.Size(296, 545)
        Me.c_tabctr_opz.TabIndex = 2
        Me.c_tabctr_opz.Text = "Calcolo"
        Me.c_tabctr_opz.UseVisualStyleBackColor = True
        '
        'c_colcal
        '
        Me.c_colcal.AutoSize = True
        Me.c_colcal.Controls.Add(Me.c_tencal0)
        Me.c_colcal.Controls.Add(Me.c_tencal1)
        Me.c_colcal.Controls.Add(Me.c_tencal2)
        Me.c_colcal.Controls.Add(Me.c_tencal3)
        Me.c_colcal.Controls.Add(Me.c_tencal4)
        Me.c_colcal.Location = New System.Drawing.Point(3, 3)
        Me.c_colcal.Name = "c_colcal"
        Me.c_colcal.Size = New System.Drawing.Size(273, 907)
        Me.c_colcal.TabIndex = 3
        '
        'c_tencal0
        '
        Me.c_tencal0.Controls.Add(Me.c_pancal0)
        Me.c_tencal0.Location = New System.Drawing.Point(3, 3)
        Me.c_tencal0.Name = "c_tencal0"
        Me.c_tencal0.PanAttivaPassoAltezza = True
        Me.c_tencal0.PanImmagine = Nothing
        Me.c_tencal0.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Comprimibile
        Me.c_tencal0.PanTitolo = "Scelta del metodo di calcolo"
        Me.c_tencal0.Size = New System.Drawing.Size(267, 115)
        Me.c_tencal0.TabIndex = 5
        '
        'c_pancal0
        '
        Me.c_pancal0.Controls.Add(Me.c_mcalc3)
        Me.c_pancal0.Controls.Add(Me.c_mcalc0)
        Me.c_pancal0.Controls.Add(Me.c_mcalc2)
        Me.c_pancal0.Controls.Add(Me.c_mcalc1)
        Me.c_pancal0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pancal0.Location = New System.Drawing.Point(0, 20)
        Me.c_pancal0.Name = "c_pancal0"
        Me.c_pancal0.Size = New System.Drawing.Size(267, 95)
        Me.c_pancal0.TabIndex = 1
        '
        'c_mcalc3
        '
        Me.c_mcalc3.Location = New System.Drawing.Point(3, 72)
        Me.c_mcalc3.Name = "c_mcalc3"
        Me.c_mcalc3.Size = New System.Drawing.Size(300, 17)
        Me.c_mcalc3.TabIndex = 4
        Me.c_mcalc3.TabStop = True
        Me.c_mcalc3.Text = "Metodo DM 14 gennaio 2008"
        Me.c_mcalc3.UseVisualStyleBackColor = True
        '
        'c_mcalc0
        '
        Me.c_mcalc0.Location = New System.Drawing.Point(3, 3)
        Me.c_mcalc0.Name = "c_mcalc0"
        Me.c_mcalc0.Size = New System.Drawing.Size(300, 17)
        Me.c_mcalc0.TabIndex = 1
        Me.c_mcalc0.TabStop = True
        Me.c_mcalc0.Text = "Metodo teorico senza alcun coefficiente di sicurezza."
        Me.c_mcalc0.UseVisualStyleBackColor = True
        '
        'c_mcalc2
        '
        Me.c_mcalc2.Location = New System.Drawing.Point(3, 49)
        Me.c_mcalc2.Name = "c_mcalc2"
        Me.c_mcalc2.Size = New System.Drawing.Size(300, 17)
        Me.c_mcalc2.TabIndex = 3
        Me.c_mcalc2.TabStop = True
        Me.c_mcalc2.Text = "Metodo EN 1997 parte 1"
        Me.c_mcalc2.UseVisualStyleBackColor = True
        '
        'c_mcalc1
        '
        Me.c_mcalc1.Location = New System.Drawing.Point(3, 26)
        Me.c_mcalc1.Name = "c_mcalc1"
        Me.c_mcalc1.Size = New System.Drawing.Size(300, 17)
        Me.c_mcalc1.TabIndex = 2
        Me.c_mcalc1.TabStop = True
        Me.c_mcalc1.Text = "Metodo DM LL.PP. 11 marzo 88."
        Me.c_mcalc1.UseVisualStyleBackColor = True
        '
        'c_tencal1
        '
        Me.c_tencal1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tencal1.Controls.Add(Me.c_pancal1)
        Me.c_tencal1.Location = New System.Drawing.Point(3, 124)
        Me.c_tencal1.Name = "c_tencal1"
        Me.c_tencal1.PanAttivaPassoAltezza = True
        Me.c_tencal1.PanImmagine = Nothing
        Me.c_tencal1.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Comprimibile
        Me.c_tencal1.PanTitolo = "Opzioni per DM LL.PP. 11 marzo 88."
        Me.c_tencal1.Size = New System.Drawing.Size(267, 132)
        Me.c_tencal1.TabIndex = 4
        '
        'c_pancal1
        '
        Me.c_pancal1.Controls.Add(Me.c_dm88_sugg)
        Me.c_pancal1.Controls.Add(Me.c_dm88_kh)
        Me.c_pancal1.Controls.Add(Me.Label38)
        Me.c_pancal1.Controls.Add(Me.c_dm88_qlim)
        Me.c_pancal1.Controls.Add(Me.Label19)
        Me.c_pancal1.Controls.Add(Me.c_dm88_cht)
        Me.c_pancal1.Controls.Add(Me.Label20)
        Me.c_pancal1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pancal1.Location = New System.Drawing.Point(0, 20)
        Me.c_pancal1.Name = "c_pancal1"
        Me.c_pancal1.Size = New System.Drawing.Size(267, 112)
        Me.c_pancal1.TabIndex = 1
        '
        'c_dm88_sugg
        '
        Me.c_dm88_sugg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dm88_sugg.Image = CType(resources.GetObject("c_dm88_sugg.Image"), System.Drawing.Image)
        Me.c_dm88_sugg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_dm88_sugg.Location = New System.Drawing.Point(6, 82)
        Me.c_dm88_sugg.Name = "c_dm88_sugg"
        Me.c_dm88_sugg.Size = New System.Drawing.Size(256, 23)
        Me.c_dm88_sugg.TabIndex = 10
        Me.c_dm88_sugg.Text = "Suggerisci i coefficienti da adottare"
        Me.c_dm88_sugg.UseVisualStyleBackColor = True
        '
        'c_dm88_kh
        '
        Me.c_dm88_kh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dm88_kh.Location = New System.Drawing.Point(133, 56)
        Me.c_dm88_kh.Name = "c_dm88_kh"
        Me.c_dm88_kh.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Adimensionale, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_dm88_kh.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.Intorno, 4, 6, -1, 0)
        Me.c_dm88_kh.Size = New System.Drawing.Size(131, 20)
        Me.c_dm88_kh.TabIndex = 9
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(3, 60)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(125, 13)
        Me.Label38.TabIndex = 8
        Me.Label38.Text = "Coeff. Sismico Kh"
        '
        'c_dm88_qlim
        '
        Me.c_dm88_qlim.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dm88_qlim.Location = New System.Drawing.Point(133, 4)
        Me.c_dm88_qlim.Name = "c_dm88_qlim"
        Me.c_dm88_qlim.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Adimensionale, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_dm88_qlim.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.Intorno, 2, 6, -1, 0)
        Me.c_dm88_qlim.Size = New System.Drawing.Size(131, 20)
        Me.c_dm88_qlim.TabIndex = 6
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(3, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(125, 13)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Coeff. Carico limite"
        '
        'c_dm88_cht
        '
        Me.c_dm88_cht.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dm88_cht.Location = New System.Drawing.Point(133, 30)
        Me.c_dm88_cht.Name = "c_dm88_cht"
        Me.c_dm88_cht.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Adimensionale, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_dm88_cht.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.Intorno, 2, 6, -1, 0)
        Me.c_dm88_cht.Size = New System.Drawing.Size(131, 20)
        Me.c_dm88_cht.TabIndex = 7
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(3, 34)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(125, 13)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "Coeff. Slittamento"
        '
        'c_tencal2
        '
        Me.c_tencal2.Controls.Add(Me.c_pancal2)
        Me.c_tencal2.Location = New System.Drawing.Point(3, 262)
        Me.c_tencal2.Name = "c_tencal2"
        Me.c_tencal2.PanAttivaPassoAltezza = True
        Me.c_tencal2.PanImmagine = Nothing
        Me.c_tencal2.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Comprimibile
        Me.c_tencal2.PanTitolo = "Opzioni per EN 1997 parte 1"
        Me.c_tencal2.Size = New System.Drawing.Size(267, 210)
        Me.c_tencal2.TabIndex = 3
        '
        'c_pancal2
        '
        Me.c_pancal2.Controls.Add(Me.Label27)
        Me.c_pancal2.Controls.Add(Me.Label21)
        Me.c_pancal2.Controls.Add(Me.c_ec7_gre)
        Me.c_pancal2.Controls.Add(Me.Label26)
        Me.c_pancal2.Controls.Add(Me.c_ec7_grh)
        Me.c_pancal2.Controls.Add(Me.c_ec7_gaG)
        Me.c_pancal2.Controls.Add(Me.c_ec7_grv)
        Me.c_pancal2.Controls.Add(Me.Label25)
        Me.c_pancal2.Controls.Add(Me.Label22)
        Me.c_pancal2.Controls.Add(Me.c_ec7_gfi)
        Me.c_pancal2.Controls.Add(Me.c_ec7_gsu)
        Me.c_pancal2.Controls.Add(Me.Label24)
        Me.c_pancal2.Controls.Add(Me.Label23)
        Me.c_pancal2.Controls.Add(Me.c_ec7_gcoe)
        Me.c_pancal2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pancal2.Location = New System.Drawing.Point(0, 20)
        Me.c_pancal2.Name = "c_pancal2"
        Me.c_pancal2.Size = New System.Drawing.Size(267, 190)
        Me.c_pancal2.TabIndex = 1
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(3, 164)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(125, 13)
        Me.Label27.TabIndex = 21
        Me.Label27.Text = "Coeff. gamma R,e"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(3, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(125, 13)
        Me.Label21.TabIndex = 15
        Me.Label21.Text = "Coeff. gamma G"
        '
        'c_ec7_gre
        '
        Me.c_ec7_gre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ec7_gre.Location = New System.Drawing.Point(133, 160)
        Me.c_ec7_gre.Name = "c_ec7_gre"
        Me.c_ec7_gre.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Adimensionale, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_ec7_gre.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.Intorno, 2, 6, -1, 0)
        Me.c_ec7_gre.Size = New System.Drawing.Size(130, 20)
        Me.c_ec7_gre.TabIndex = 14
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(3, 138)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(125, 13)
        Me.Label26.TabIndex = 20
        Me.Label26.Text = "Coeff. gamma R,h"
        '
        'c_ec7_grh
        '
        Me.c_ec7_grh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ec7_grh.Location = New System.Drawing.Point(133, 134)
        Me.c_ec7_grh.Name = "c_ec7_grh"
        Me.c_ec7_grh.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Adimensionale, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_ec7_grh.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.Intorno, 2, 6, -1, 0)
        Me.c_ec7_grh.Size = New System.Drawing.Size(130, 20)
        Me.c_ec7_grh.TabIndex = 13
        '
        'c_ec7_gaG
        '
        Me.c_ec7_gaG.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ec7_gaG.Location = New System.Drawing.Point(133, 4)
        Me.c_ec7_gaG.Name = "c_ec7_gaG"
        Me.c_ec7_gaG.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Adimensionale, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_ec7_gaG.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.Intorno, 2, 6, -1, 0)
        Me.c_ec7_gaG.Size = New System.Drawing.Size(130, 20)
        Me.c_ec7_gaG.TabIndex = 8
        '
        'c_ec7_grv
        '
        Me.c_ec7_grv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ec7_grv.Location = New System.Drawing.Point(133, 108)
        Me.c_ec7_grv.Name = "c_ec7_grv"
        Me.c_ec7_grv.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Adimensionale, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_ec7_grv.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.Intorno, 2, 6, -1, 0)
        Me.c_ec7_grv.Size = New System.Drawing.Size(130, 20)
        Me.c_ec7_grv.TabIndex = 12
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(3, 112)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(125, 13)
        Me.Label25.TabIndex = 19
        Me.Label25.Text = "Coeff. gamma R,v"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(3, 34)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(125, 13)
        Me.Label22.TabIndex = 16
        Me.Label22.Text = "Coeff. gamma fi"
        '
        'c_ec7_gfi
        '
        Me.c_ec7_gfi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ec7_gfi.Location = New System.Drawing.Point(133, 30)
        Me.c_ec7_gfi.Name = "c_ec7_gfi"
        Me.c_ec7_gfi.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Adimensionale, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_ec7_gfi.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.Intorno, 2, 6, -1, 0)
        Me.c_ec7_gfi.Size = New System.Drawing.Size(130, 20)
        Me.c_ec7_gfi.TabIndex = 9
        '
        'c_ec7_gsu
        '
        Me.c_ec7_gsu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ec7_gsu.Location = New System.Drawing.Point(133, 82)
        Me.c_ec7_gsu.Name = "c_ec7_gsu"
        Me.c_ec7_gsu.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Adimensionale, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_ec7_gsu.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.Intorno, 2, 6, -1, 0)
        Me.c_ec7_gsu.Size = New System.Drawing.Size(130, 20)
        Me.c_ec7_gsu.TabIndex = 11
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(3, 86)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(125, 13)
        Me.Label24.TabIndex = 18
        Me.Label24.Text = "Coeff. gamma su"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(3, 60)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(125, 13)
        Me.Label23.TabIndex = 17
        Me.Label23.Text = "Coeff. gamma c'"
        '
        'c_ec7_gcoe
        '
        Me.c_ec7_gcoe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ec7_gcoe.Location = New System.Drawing.Point(133, 56)
        Me.c_ec7_gcoe.Name = "c_ec7_gcoe"
        Me.c_ec7_gcoe.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Adimensionale, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_ec7_gcoe.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.Intorno, 2, 6, -1, 0)
        Me.c_ec7_gcoe.Size = New System.Drawing.Size(130, 20)
        Me.c_ec7_gcoe.TabIndex = 10
        '
        'c_tencal3
        '
        Me.c_tencal3.Controls.Add(Me.c_pancal3)
        Me.c_tencal3.Location = New System.Drawing.Point(3, 478)
        Me.c_tencal3.Name = "c_tencal3"
        Me.c_tencal3.PanAttivaPassoAltezza = True
        Me.c_tencal3.PanImmagine = Nothing
        Me.c_tencal3.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Comprimibile
        Me.c_tencal3.PanTitolo = "Opzioni per DM 14 gennaio 2008"
        Me.c_tencal3.Size = New System.Drawing.Size(267, 310)
        Me.c_tencal3.TabIndex = 2
        '
        'c_pancal3
        '
        Me.c_pancal3.Controls.Add(Me.c_ntc08_sugg)
        Me.c_pancal3.Controls.Add(Me.c_ntc08_kh)
        Me.c_pancal3.Controls.Add(Me.Label39)
        Me.c_pancal3.Controls.Add(Me.Label36)
        Me.c_pancal3.Controls.Add(Me.c_ntc08_desc)
        Me.c_pancal3.Controls.Add(Me.Label28)
        Me.c_pancal3.Controls.Add(Me.Label35)
        Me.c_pancal3.Controls.Add(Me.c_ntc08_ggt)
        Me.c_pancal3.Controls.Add(Me.c_ntc08_gRsc)
        Me.c_pancal3.Controls.Add(Me.c_ntc08_gRcp)
        Me.c_pancal3.Controls.Add(Me.c_ntc08_gaG1f)
        Me.c_pancal3.Controls.Add(Me.Label34)
        Me.c_pancal3.Controls.Add(Me.Label29)
        Me.c_pancal3.Controls.Add(Me.c_ntc08_gsu)
        Me.c_pancal3.Controls.Add(Me.Label30)
        Me.c_pancal3.Controls.Add(Me.Label33)
        Me.c_pancal3.Controls.Add(Me.c_ntc08_gaG1s)
        Me.c_pancal3.Controls.Add(Me.c_ntc08_gcoe)
        Me.c_pancal3.Controls.Add(Me.Label31)
        Me.c_pancal3.Controls.Add(Me.Label32)
        Me.c_pancal3.Controls.Add(Me.c_ntc08_gfi)
        Me.c_pancal3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pancal3.Location = New System.Drawing.Point(0, 20)
        Me.c_pancal3.Name = "c_pancal3"
        Me.c_pancal3.Size = New System.Drawing.Size(267, 290)
        Me.c_pancal3.TabIndex = 1
        '
        'c_ntc08_sugg
        '
        Me.c_ntc08_sugg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ntc08_sugg.Image = CType(resources.GetObject("c_ntc08_sugg.Image"), System.Drawing.Image)
        Me.c_ntc08_sugg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_ntc08_sugg.Location = New System.Drawing.Point(6, 263)
        Me.c_ntc08_sugg.Name = "c_ntc08_sugg"
        Me.c_ntc08_sugg.Size = New System.Drawing.Size(256, 23)
        Me.c_ntc08_sugg.TabIndex = 44
        Me.c_ntc08_sugg.Text = "Suggerisci i coefficienti da adottare"
        Me.c_ntc08_sugg.UseVisualStyleBackColor = True
        '
        'c_ntc08_kh
        '
        Me.c_ntc08_kh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ntc08_kh.Location = New System.Drawing.Point(133, 237)
        Me.c_ntc08_kh.Name = "c_ntc08_kh"
        Me.c_ntc08_kh.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Adimensionale, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_ntc08_kh.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.Intorno, 4, 6, -1, 0)
        Me.c_ntc08_kh.Size = New System.Drawing.Size(131, 20)
        Me.c_ntc08_kh.TabIndex = 43
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(3, 241)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(125, 13)
        Me.Label39.TabIndex = 42
        Me.Label39.Text = "Coeff. Sismico Kh"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(4, 6)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(125, 13)
        Me.Label36.TabIndex = 41
        Me.Label36.Text = "Descr. approccio"
        '
        'c_ntc08_desc
        '
        Me.c_ntc08_desc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ntc08_desc.Location = New System.Drawing.Point(133, 3)
        Me.c_ntc08_desc.Name = "c_ntc08_desc"
        Me.c_ntc08_desc.Size = New System.Drawing.Size(129, 20)
        Me.c_ntc08_desc.TabIndex = 40
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(4, 163)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(125, 13)
        Me.Label28.TabIndex = 39
        Me.Label28.Text = "Coeff. gamma g"
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(4, 33)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(125, 13)
        Me.Label35.TabIndex = 37
        Me.Label35.Text = "Coeff. gamma G1,f"
        '
        'c_ntc08_ggt
        '
        Me.c_ntc08_ggt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ntc08_ggt.Location = New System.Drawing.Point(134, 159)
        Me.c_ntc08_ggt.Name = "c_ntc08_ggt"
        Me.c_ntc08_ggt.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Adimensionale, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_ntc08_ggt.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.Intorno, 2, 6, -1, 0)
        Me.c_ntc08_ggt.Size = New System.Drawing.Size(129, 20)
        Me.c_ntc08_ggt.TabIndex = 38
        '
        'c_ntc08_gRsc
        '
        Me.c_ntc08_gRsc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ntc08_gRsc.Location = New System.Drawing.Point(134, 211)
        Me.c_ntc08_gRsc.Name = "c_ntc08_gRsc"
        Me.c_ntc08_gRsc.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Adimensionale, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_ntc08_gRsc.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.Intorno, 2, 6, -1, 0)
        Me.c_ntc08_gRsc.Size = New System.Drawing.Size(129, 20)
        Me.c_ntc08_gRsc.TabIndex = 27
        '
        'c_ntc08_gRcp
        '
        Me.c_ntc08_gRcp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ntc08_gRcp.Location = New System.Drawing.Point(134, 185)
        Me.c_ntc08_gRcp.Name = "c_ntc08_gRcp"
        Me.c_ntc08_gRcp.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Adimensionale, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_ntc08_gRcp.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.Intorno, 2, 6, -1, 0)
        Me.c_ntc08_gRcp.Size = New System.Drawing.Size(129, 20)
        Me.c_ntc08_gRcp.TabIndex = 26
        '
        'c_ntc08_gaG1f
        '
        Me.c_ntc08_gaG1f.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ntc08_gaG1f.Location = New System.Drawing.Point(134, 29)
        Me.c_ntc08_gaG1f.Name = "c_ntc08_gaG1f"
        Me.c_ntc08_gaG1f.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Adimensionale, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_ntc08_gaG1f.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.Intorno, 2, 6, -1, 0)
        Me.c_ntc08_gaG1f.Size = New System.Drawing.Size(129, 20)
        Me.c_ntc08_gaG1f.TabIndex = 36
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(4, 85)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(125, 13)
        Me.Label34.TabIndex = 30
        Me.Label34.Text = "Coeff. gamma fi"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(4, 59)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(125, 13)
        Me.Label29.TabIndex = 29
        Me.Label29.Text = "Coeff. gamma G1,s"
        '
        'c_ntc08_gsu
        '
        Me.c_ntc08_gsu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ntc08_gsu.Location = New System.Drawing.Point(134, 133)
        Me.c_ntc08_gsu.Name = "c_ntc08_gsu"
        Me.c_ntc08_gsu.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Adimensionale, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_ntc08_gsu.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.Intorno, 2, 6, -1, 0)
        Me.c_ntc08_gsu.Size = New System.Drawing.Size(129, 20)
        Me.c_ntc08_gsu.TabIndex = 25
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(4, 215)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(125, 13)
        Me.Label30.TabIndex = 34
        Me.Label30.Text = "Coeff. gamma R,s"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(4, 111)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(125, 13)
        Me.Label33.TabIndex = 31
        Me.Label33.Text = "Coeff. gamma c'"
        '
        'c_ntc08_gaG1s
        '
        Me.c_ntc08_gaG1s.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ntc08_gaG1s.Location = New System.Drawing.Point(134, 55)
        Me.c_ntc08_gaG1s.Name = "c_ntc08_gaG1s"
        Me.c_ntc08_gaG1s.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Adimensionale, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_ntc08_gaG1s.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.Intorno, 2, 6, -1, 0)
        Me.c_ntc08_gaG1s.Size = New System.Drawing.Size(129, 20)
        Me.c_ntc08_gaG1s.TabIndex = 22
        '
        'c_ntc08_gcoe
        '
        Me.c_ntc08_gcoe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ntc08_gcoe.Location = New System.Drawing.Point(134, 107)
        Me.c_ntc08_gcoe.Name = "c_ntc08_gcoe"
        Me.c_ntc08_gcoe.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Adimensionale, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_ntc08_gcoe.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.Intorno, 2, 6, -1, 0)
        Me.c_ntc08_gcoe.Size = New System.Drawing.Size(129, 20)
        Me.c_ntc08_gcoe.TabIndex = 24
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(4, 189)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(125, 13)
        Me.Label31.TabIndex = 33
        Me.Label31.Text = "Coeff. gamma R,c"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(4, 137)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(125, 13)
        Me.Label32.TabIndex = 32
        Me.Label32.Text = "Coeff. gamma su"
        '
        'c_ntc08_gfi
        '
        Me.c_ntc08_gfi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ntc08_gfi.Location = New System.Drawing.Point(134, 81)
        Me.c_ntc08_gfi.Name = "c_ntc08_gfi"
        Me.c_ntc08_gfi.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.Units.Dimensione.Adimensionale, OmniaIS.Units.TipoDimensione.Lineare, 1.0R)
        Me.c_ntc08_gfi.NumOpzioni = New OmniaIS.Units.OpzTestoNumero(OmniaIS.Units.OpzTestoNumero.MetodoArrotondamento.Intorno, 2, 6, -1, 0)
        Me.c_ntc08_gfi.Size = New System.Drawing.Size(129, 20)
        Me.c_ntc08_gfi.TabIndex = 23
        '
        'c_tencal4
        '
        Me.c_tencal4.Controls.Add(Me.c_pancal4)
        Me.c_tencal4.Location = New System.Drawing.Point(3, 794)
        Me.c_tencal4.Name = "c_tencal4"
        Me.c_tencal4.PanAttivaPassoAltezza = True
        Me.c_tencal4.PanImmagine = Nothing
        Me.c_tencal4.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Comprimibile
        Me.c_tencal4.PanTitolo = "Altre opzioni di calcolo"
        Me.c_tencal4.Size = New System.Drawing.Size(267, 110)
        Me.c_tencal4.TabIndex = 6
        '
        'c_pancal4
        '
        Me.c_pancal4.Controls.Add(Me.c_msi_met0)
        Me.c_pancal4.Controls.Add(Me.Label40)
        Me.c_pancal4.Controls.Add(Me.c_msi_met1)
        Me.c_pancal4.Controls.Add(Me.c_msi_met2)
        Me.c_pancal4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pancal4.Location = New System.Drawing.Point(0, 20)
        Me.c_pancal4.Name = "c_pancal4"
        Me.c_pancal4.Size = New System.Drawing.Size(267, 90)
        Me.c_pancal4.TabIndex = 1
        '
        'c_msi_met0
        '
        Me.c_msi_met0.Location = New System.Drawing.Point(3, 19)
        Me.c_msi_met0.Name = "c_msi_met0"
        Me.c_msi_met0.Size = New System.Drawing.Size(261, 17)
        Me.c_msi_met0.TabIndex = 4
        Me.c_msi_met0.TabStop = True
        Me.c_msi_met0.Text = "Nessuno"
        Me.c_msi_met0.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(3, 3)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(240, 13)
        Me.Label40.TabIndex = 3
        Me.Label40.Text = "Fattore per inerzia del terreno (effetto cinematico):"
        '
        'c_msi_met1
        '
        Me.c_msi_met1.Location = New System.Drawing.Point(3, 42)
        Me.c_msi_met1.Name = "c_msi_met1"
        Me.c_msi_met1.Size = New System.Drawing.Size(259, 17)
        Me.c_msi_met1.TabIndex = 1
        Me.c_msi_met1.TabStop = True
        Me.c_msi_met1.Text = "Paolucci e Pecker (1997)"
        Me.c_msi_met1.UseVisualStyleBackColor = True
        '
        'c_msi_met2
        '
        Me.c_msi_met2.Location = New System.Drawing.Point(3, 65)
        Me.c_msi_met2.Name = "c_msi_met2"
        Me.c_msi_met2.Size = New System.Drawing.Size(261, 17)
        Me.c_msi_met2.TabIndex = 2
        Me.c_msi_met2.TabStop = True
        Me.c_msi_met2.Text = "Maugeri e Novità (2004)"
        Me.c_msi_met2.UseVisualStyleBackColor = True
        '
        'c_menu
        '
        Me.c_menu.Dock = System.Windows.Forms.DockStyle.None
        Me.c_menu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.c_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_menu_file, Me.c_menu_mod, Me.c_menu_imp, Me.c_menu_info})
        Me.c_menu.Location = New System.Drawing.Point(0, 0)
        Me.c_menu.Name = "c_menu"
        Me.c_menu.Size = New System.Drawing.Size(941, 24)
        Me.c_menu.TabIndex = 0
        Me.c_menu.Text = "MenuStrip1"
        '
        'c_menu_file
        '
        Me.c_menu_file.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_menu_file_nuovo, Me.c_menu_file_apri, Me.c_menu_sep0, Me.c_menu_file_salva, Me.c_menu_file_salva_cn, Me.c_menu_sep1, Me.c_menu_file_crearel, Me.c_menu_file_stampa, Me.c_menu_file_antestam, Me.c_menu_sep2, Me.c_menu_file_impdoltrv, Me.ToolStripSeparator5, Me.c_menu_file_esci})
        Me.c_menu_file.Name = "c_menu_file"
        Me.c_menu_file.Size = New System.Drawing.Size(37, 20)
        Me.c_menu_file.Text = "&File"
        '
        'c_menu_file_nuovo
        '
        Me.c_menu_file_nuovo.Image = CType(resources.GetObject("c_menu_file_nuovo.Image"), System.Drawing.Image)
        Me.c_menu_file_nuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_file_nuovo.Name = "c_menu_file_nuovo"
        Me.c_menu_file_nuovo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.c_menu_file_nuovo.Size = New System.Drawing.Size(250, 22)
        Me.c_menu_file_nuovo.Text = "&Nuovo"
        '
        'c_menu_file_apri
        '
        Me.c_menu_file_apri.Image = CType(resources.GetObject("c_menu_file_apri.Image"), System.Drawing.Image)
        Me.c_menu_file_apri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_file_apri.Name = "c_menu_file_apri"
        Me.c_menu_file_apri.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.c_menu_file_apri.Size = New System.Drawing.Size(250, 22)
        Me.c_menu_file_apri.Text = "&Apri"
        '
        'c_menu_sep0
        '
        Me.c_menu_sep0.Name = "c_menu_sep0"
        Me.c_menu_sep0.Size = New System.Drawing.Size(247, 6)
        '
        'c_menu_file_salva
        '
        Me.c_menu_file_salva.Image = CType(resources.GetObject("c_menu_file_salva.Image"), System.Drawing.Image)
        Me.c_menu_file_salva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_file_salva.Name = "c_menu_file_salva"
        Me.c_menu_file_salva.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.c_menu_file_salva.Size = New System.Drawing.Size(250, 22)
        Me.c_menu_file_salva.Text = "&Salva"
        '
        'c_menu_file_salva_cn
        '
        Me.c_menu_file_salva_cn.Name = "c_menu_file_salva_cn"
        Me.c_menu_file_salva_cn.Size = New System.Drawing.Size(250, 22)
        Me.c_menu_file_salva_cn.Text = "Salva &con nome"
        '
        'c_menu_sep1
        '
        Me.c_menu_sep1.Name = "c_menu_sep1"
        Me.c_menu_sep1.Size = New System.Drawing.Size(247, 6)
        '
        'c_menu_file_crearel
        '
        Me.c_menu_file_crearel.Image = CType(resources.GetObject("c_menu_file_crearel.Image"), System.Drawing.Image)
        Me.c_menu_file_crearel.Name = "c_menu_file_crearel"
        Me.c_menu_file_crearel.Size = New System.Drawing.Size(250, 22)
        Me.c_menu_file_crearel.Text = "Crea relazione"
        '
        'c_menu_file_stampa
        '
        Me.c_menu_file_stampa.Image = CType(resources.GetObject("c_menu_file_stampa.Image"), System.Drawing.Image)
        Me.c_menu_file_stampa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_file_stampa.Name = "c_menu_file_stampa"
        Me.c_menu_file_stampa.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.c_menu_file_stampa.Size = New System.Drawing.Size(250, 22)
        Me.c_menu_file_stampa.Text = "&Stampa"
        '
        'c_menu_file_antestam
        '
        Me.c_menu_file_antestam.Image = CType(resources.GetObject("c_menu_file_antestam.Image"), System.Drawing.Image)
        Me.c_menu_file_antestam.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_file_antestam.Name = "c_menu_file_antestam"
        Me.c_menu_file_antestam.Size = New System.Drawing.Size(250, 22)
        Me.c_menu_file_antestam.Text = "&Anteprima di stampa"
        '
        'c_menu_sep2
        '
        Me.c_menu_sep2.Name = "c_menu_sep2"
        Me.c_menu_sep2.Size = New System.Drawing.Size(247, 6)
        '
        'c_menu_file_impdoltrv
        '
        Me.c_menu_file_impdoltrv.Image = CType(resources.GetObject("c_menu_file_impdoltrv.Image"), System.Drawing.Image)
        Me.c_menu_file_impdoltrv.Name = "c_menu_file_impdoltrv"
        Me.c_menu_file_impdoltrv.Size = New System.Drawing.Size(250, 22)
        Me.c_menu_file_impdoltrv.Text = "Importa da travata di DolmenWin"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(247, 6)
        '
        'c_menu_file_esci
        '
        Me.c_menu_file_esci.Name = "c_menu_file_esci"
        Me.c_menu_file_esci.Size = New System.Drawing.Size(250, 22)
        Me.c_menu_file_esci.Text = "&Esci"
        '
        'c_menu_mod
        '
        Me.c_menu_mod.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_menu_mod_copiamod, Me.c_menu_mod_incollamod, Me.ToolStripSeparator6, Me.c_menu_mod_tefimp, Me.c_menu_mod_tefesp})
        Me.c_menu_mod.Name = "c_menu_mod"
        Me.c_menu_mod.Size = New System.Drawing.Size(66, 20)
        Me.c_menu_mod.Text = "&Modifica"
        '
        'c_menu_mod_copiamod
        '
        Me.c_menu_mod_copiamod.Image = CType(resources.GetObject("c_menu_mod_copiamod.Image"), System.Drawing.Image)
        Me.c_menu_mod_copiamod.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_mod_copiamod.Name = "c_menu_mod_copiamod"
        Me.c_menu_mod_copiamod.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.c_menu_mod_copiamod.Size = New System.Drawing.Size(175, 22)
        Me.c_menu_mod_copiamod.Text = "&Copia"
        '
        'c_menu_mod_incollamod
        '
        Me.c_menu_mod_incollamod.Image = CType(resources.GetObject("c_menu_mod_incollamod.Image"), System.Drawing.Image)
        Me.c_menu_mod_incollamod.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_mod_incollamod.Name = "c_menu_mod_incollamod"
        Me.c_menu_mod_incollamod.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.c_menu_mod_incollamod.Size = New System.Drawing.Size(175, 22)
        Me.c_menu_mod_incollamod.Text = "&Incolla"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(172, 6)
        '
        'c_menu_mod_tefimp
        '
        Me.c_menu_mod_tefimp.Image = CType(resources.GetObject("c_menu_mod_tefimp.Image"), System.Drawing.Image)
        Me.c_menu_mod_tefimp.Name = "c_menu_mod_tefimp"
        Me.c_menu_mod_tefimp.Size = New System.Drawing.Size(175, 22)
        Me.c_menu_mod_tefimp.Text = "I&mporta stratigrafia"
        '
        'c_menu_mod_tefesp
        '
        Me.c_menu_mod_tefesp.Image = CType(resources.GetObject("c_menu_mod_tefesp.Image"), System.Drawing.Image)
        Me.c_menu_mod_tefesp.Name = "c_menu_mod_tefesp"
        Me.c_menu_mod_tefesp.Size = New System.Drawing.Size(175, 22)
        Me.c_menu_mod_tefesp.Text = "E&sporta stratigrafia"
        '
        'c_menu_imp
        '
        Me.c_menu_imp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_menu_imp_cmdanntut, Me.c_menu_imp_cmdannult, Me.ToolStripSeparator4, Me.c_menu_imp_person, Me.c_menu_imp_opzioni, Me.c_menu_imp_opzrel})
        Me.c_menu_imp.Name = "c_menu_imp"
        Me.c_menu_imp.Size = New System.Drawing.Size(71, 20)
        Me.c_menu_imp.Text = "&Strumenti"
        '
        'c_menu_imp_cmdanntut
        '
        Me.c_menu_imp_cmdanntut.Image = CType(resources.GetObject("c_menu_imp_cmdanntut.Image"), System.Drawing.Image)
        Me.c_menu_imp_cmdanntut.Name = "c_menu_imp_cmdanntut"
        Me.c_menu_imp_cmdanntut.Size = New System.Drawing.Size(168, 22)
        Me.c_menu_imp_cmdanntut.Text = "Interrompi tutti"
        '
        'c_menu_imp_cmdannult
        '
        Me.c_menu_imp_cmdannult.Image = CType(resources.GetObject("c_menu_imp_cmdannult.Image"), System.Drawing.Image)
        Me.c_menu_imp_cmdannult.Name = "c_menu_imp_cmdannult"
        Me.c_menu_imp_cmdannult.Size = New System.Drawing.Size(168, 22)
        Me.c_menu_imp_cmdannult.Text = "Interrompi ultimo"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(165, 6)
        '
        'c_menu_imp_person
        '
        Me.c_menu_imp_person.Enabled = False
        Me.c_menu_imp_person.Name = "c_menu_imp_person"
        Me.c_menu_imp_person.Size = New System.Drawing.Size(168, 22)
        Me.c_menu_imp_person.Text = "&Personalizza"
        '
        'c_menu_imp_opzioni
        '
        Me.c_menu_imp_opzioni.Name = "c_menu_imp_opzioni"
        Me.c_menu_imp_opzioni.Size = New System.Drawing.Size(168, 22)
        Me.c_menu_imp_opzioni.Text = "&Opzioni"
        '
        'c_menu_imp_opzrel
        '
        Me.c_menu_imp_opzrel.Image = CType(resources.GetObject("c_menu_imp_opzrel.Image"), System.Drawing.Image)
        Me.c_menu_imp_opzrel.Name = "c_menu_imp_opzrel"
        Me.c_menu_imp_opzrel.Size = New System.Drawing.Size(168, 22)
        Me.c_menu_imp_opzrel.Text = "Opzioni &relazione"
        '
        'c_menu_info
        '
        Me.c_menu_info.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_menu_info_manu, Me.c_menu_sep3, Me.c_menu_info_ifas, Me.c_menu_info_cont})
        Me.c_menu_info.Name = "c_menu_info"
        Me.c_menu_info.Size = New System.Drawing.Size(24, 20)
        Me.c_menu_info.Text = "&?"
        '
        'c_menu_info_manu
        '
        Me.c_menu_info_manu.Image = CType(resources.GetObject("c_menu_info_manu.Image"), System.Drawing.Image)
        Me.c_menu_info_manu.Name = "c_menu_info_manu"
        Me.c_menu_info_manu.Size = New System.Drawing.Size(207, 22)
        Me.c_menu_info_manu.Text = "&Manuale"
        '
        'c_menu_sep3
        '
        Me.c_menu_sep3.Name = "c_menu_sep3"
        Me.c_menu_sep3.Size = New System.Drawing.Size(204, 6)
        '
        'c_menu_info_ifas
        '
        Me.c_menu_info_ifas.Image = CType(resources.GetObject("c_menu_info_ifas.Image"), System.Drawing.Image)
        Me.c_menu_info_ifas.Name = "c_menu_info_ifas"
        Me.c_menu_info_ifas.Size = New System.Drawing.Size(207, 22)
        Me.c_menu_info_ifas.Text = "Invio File per &Assistenza..."
        '
        'c_menu_info_cont
        '
        Me.c_menu_info_cont.Name = "c_menu_info_cont"
        Me.c_menu_info_cont.Size = New System.Drawing.Size(207, 22)
        Me.c_menu_info_cont.Text = "&Informazioni su..."
        '
        'c_tool
        '
        Me.c_tool.Dock = System.Windows.Forms.DockStyle.None
        Me.c_tool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_tool_nuovo, Me.c_tool_apri, Me.c_tool_salva, Me.c_tool_stampa, Me.c_tool_sep0, Me.c_tool_copia, Me.c_tool_incolla, Me.c_tool_sep1, Me.c_tool_info, Me.c_tool_sep2, Me.c_tool_inp_lab, Me.c_tool_inp_txt})
        Me.c_tool.Location = New System.Drawing.Point(3, 24)
        Me.c_tool.Name = "c_tool"
        Me.c_tool.Size = New System.Drawing.Size(429, 25)
        Me.c_tool.TabIndex = 1
        '
        'c_tool_nuovo
        '
        Me.c_tool_nuovo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_nuovo.Image = CType(resources.GetObject("c_tool_nuovo.Image"), System.Drawing.Image)
        Me.c_tool_nuovo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_nuovo.Name = "c_tool_nuovo"
        Me.c_tool_nuovo.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_nuovo.Text = "&Nuovo"
        '
        'c_tool_apri
        '
        Me.c_tool_apri.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_apri.Image = CType(resources.GetObject("c_tool_apri.Image"), System.Drawing.Image)
        Me.c_tool_apri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_apri.Name = "c_tool_apri"
        Me.c_tool_apri.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_apri.Text = "&Apri"
        '
        'c_tool_salva
        '
        Me.c_tool_salva.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_salva.Image = CType(resources.GetObject("c_tool_salva.Image"), System.Drawing.Image)
        Me.c_tool_salva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_salva.Name = "c_tool_salva"
        Me.c_tool_salva.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_salva.Text = "&Salva"
        '
        'c_tool_stampa
        '
        Me.c_tool_stampa.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_stampa.Image = CType(resources.GetObject("c_tool_stampa.Image"), System.Drawing.Image)
        Me.c_tool_stampa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_stampa.Name = "c_tool_stampa"
        Me.c_tool_stampa.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_stampa.Text = "&Stampa"
        '
        'c_tool_sep0
        '
        Me.c_tool_sep0.Name = "c_tool_sep0"
        Me.c_tool_sep0.Size = New System.Drawing.Size(6, 25)
        '
        'c_tool_copia
        '
        Me.c_tool_copia.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_copia.Image = CType(resources.GetObject("c_tool_copia.Image"), System.Drawing.Image)
        Me.c_tool_copia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_copia.Name = "c_tool_copia"
        Me.c_tool_copia.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_copia.Text = "&Copia"
        '
        'c_tool_incolla
        '
        Me.c_tool_incolla.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_incolla.Image = CType(resources.GetObject("c_tool_incolla.Image"), System.Drawing.Image)
        Me.c_tool_incolla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_incolla.Name = "c_tool_incolla"
        Me.c_tool_incolla.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_incolla.Text = "&Incolla"
        '
        'c_tool_sep1
        '
        Me.c_tool_sep1.Name = "c_tool_sep1"
        Me.c_tool_sep1.Size = New System.Drawing.Size(6, 25)
        '
        'c_tool_info
        '
        Me.c_tool_info.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.c_tool_info.Image = CType(resources.GetObject("c_tool_info.Image"), System.Drawing.Image)
        Me.c_tool_info.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_tool_info.Name = "c_tool_info"
        Me.c_tool_info.Size = New System.Drawing.Size(23, 22)
        Me.c_tool_info.Text = "&?"
        '
        'c_tool_sep2
        '
        Me.c_tool_sep2.Name = "c_tool_sep2"
        Me.c_tool_sep2.Size = New System.Drawing.Size(6, 25)
        '
        'c_tool_inp_lab
        '
        Me.c_tool_inp_lab.Name = "c_tool_inp_lab"
        Me.c_tool_inp_lab.Size = New System.Drawing.Size(136, 22)
        Me.c_tool_inp_lab.Text = "Nessun comando attivo."
        '
        'c_tool_inp_txt
        '
        Me.c_tool_inp_txt.Name = "c_tool_inp_txt"
        Me.c_tool_inp_txt.Size = New System.Drawing.Size(100, 25)
        '
        'c_aprifile
        '
        Me.c_aprifile.FileName = "OpenFileDialog1"
        '
        'c_cmd_coda
        '
        Me.c_cmd_coda.NumeroMax = 2
        '
        'SuperFondForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(941, 642)
        Me.Controls.Add(Me.c_tscont)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "SuperFondForm"
        Me.Text = "omnia IS"
        Me.c_tscont.BottomToolStripPanel.ResumeLayout(False)
        Me.c_tscont.BottomToolStripPanel.PerformLayout()
        Me.c_tscont.ContentPanel.ResumeLayout(False)
        Me.c_tscont.TopToolStripPanel.ResumeLayout(False)
        Me.c_tscont.TopToolStripPanel.PerformLayout()
        Me.c_tscont.ResumeLayout(False)
        Me.c_tscont.PerformLayout()
        Me.c_status.ResumeLayout(False)
        Me.c_status.PerformLayout()
        Me.c_splcont.Panel1.ResumeLayout(False)
        Me.c_splcont.Panel2.ResumeLayout(False)
        CType(Me.c_splcont, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c_splcont.ResumeLayout(False)
        Me.c_tabcad.ResumeLayout(False)
        Me.c_tabcad_cad.ResumeLayout(False)
        CType(Me.c_cad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c_cmcad.ResumeLayout(False)
        Me.c_cmcad.PerformLayout()
        Me.c_tabcad_rel.ResumeLayout(False)
        Me.c_tabctr.ResumeLayout(False)
        Me.c_tabctr_ter.ResumeLayout(False)
        Me.c_tabctr_ter.PerformLayout()
        Me.c_colter.ResumeLayout(False)
        Me.c_tenter0.ResumeLayout(False)
        Me.c_panter0.ResumeLayout(False)
        Me.c_tenter1.ResumeLayout(False)
        Me.c_panter1.ResumeLayout(False)
        Me.c_tabctr_fon.ResumeLayout(False)
        Me.c_tabctr_fon.PerformLayout()
        Me.c_colfon.ResumeLayout(False)
        Me.c_tenfon0.ResumeLayout(False)
        Me.c_panfon0.ResumeLayout(False)
        Me.c_tenfon1.ResumeLayout(False)
        Me.c_panfon1.ResumeLayout(False)
        Me.c_tabctr_opz.ResumeLayout(False)
        Me.c_tabctr_opz.PerformLayout()
        Me.c_colcal.ResumeLayout(False)
        Me.c_tencal0.ResumeLayout(False)
        Me.c_pancal0.ResumeLayout(False)
        Me.c_tencal1.ResumeLayout(False)
        Me.c_pancal1.ResumeLayout(False)
        Me.c_tencal2.ResumeLayout(False)
        Me.c_pancal2.ResumeLayout(False)
        Me.c_tencal3.ResumeLayout(False)
        Me.c_pancal3.ResumeLayout(False)
        Me.c_pancal3.PerformLayout()
        Me.c_tencal4.ResumeLayout(False)
        Me.c_pancal4.ResumeLayout(False)
        Me.c_pancal4.PerformLayout()
        Me.c_menu.ResumeLayout(False)
        Me.c_menu.PerformLayout()
        Me.c_tool.ResumeLayout(False)
        Me.c_tool.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
