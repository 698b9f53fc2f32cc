Partial Public Class PortaPaloForm
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PortaPaloForm))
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
        Me.c_tabctr_pal = New System.Windows.Forms.TabPage()
        Me.c_colpal = New OmniaIS.CtrPanColonna()
        Me.c_tenpal0 = New OmniaIS.CtrPanTendina()
        Me.c_panpal0 = New System.Windows.Forms.Panel()
        Me.c_pal_dia_pro = New System.Windows.Forms.Button()
        Me.c_pal_lun_pro = New System.Windows.Forms.Button()
        Me.c_pal_inc = New OmniaIS.CtrNumero()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.c_pal_dia = New OmniaIS.CtrNumero()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.c_pal_tip = New System.Windows.Forms.ComboBox()
        Me.c_pal_lun = New OmniaIS.CtrNumero()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.c_pal_z0 = New OmniaIS.CtrNumero()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.c_tenpal1 = New OmniaIS.CtrPanTendina()
        Me.c_panpal1 = New System.Windows.Forms.Panel()
        Me.c_met_wiz_sum = New System.Windows.Forms.CheckBox()
        Me.c_met_wiz_liv = New System.Windows.Forms.ComboBox()
        Me.c_met_wiz = New System.Windows.Forms.Button()
        Me.c_met = New OmniaIS.CtrGriStringhe()
        Me.c_tabctr_str = New System.Windows.Forms.TabPage()
        Me.c_colstr = New OmniaIS.CtrPanColonna()
        Me.c_tenstr0 = New OmniaIS.CtrPanTendina()
        Me.c_panstr0 = New System.Windows.Forms.Panel()
        Me.c_str_esp = New System.Windows.Forms.Button()
        Me.c_str_imp = New System.Windows.Forms.Button()
        Me.c_str_svu = New System.Windows.Forms.Button()
        Me.c_stra = New OmniaIS.CtrGriStringhe()
        Me.c_str_agg = New System.Windows.Forms.Button()
        Me.c_str_eli = New System.Windows.Forms.Button()
        Me.c_tenstr1 = New OmniaIS.CtrPanTendina()
        Me.c_panstr1 = New System.Windows.Forms.Panel()
        Me.c_fal_svu = New System.Windows.Forms.Button()
        Me.c_fal_agg = New System.Windows.Forms.Button()
        Me.c_fal_eli = New System.Windows.Forms.Button()
        Me.c_fald = New OmniaIS.CtrGriStringhe()
        Me.c_tabctr_pro = New System.Windows.Forms.TabPage()
        Me.c_colpro = New OmniaIS.CtrPanColonna()
        Me.c_tenpro0 = New OmniaIS.CtrPanTendina()
        Me.c_panpro0 = New System.Windows.Forms.Panel()
        Me.c_sptl_esp = New System.Windows.Forms.Button()
        Me.c_sptl_imp = New System.Windows.Forms.Button()
        Me.c_sptl_nome = New System.Windows.Forms.TextBox()
        Me.c_sptl = New System.Windows.Forms.ComboBox()
        Me.c_sptl_svu = New System.Windows.Forms.Button()
        Me.c_spt_svu = New System.Windows.Forms.Button()
        Me.c_sptl_agg = New System.Windows.Forms.Button()
        Me.c_sptl_eli = New System.Windows.Forms.Button()
        Me.c_spt = New OmniaIS.CtrGriStringhe()
        Me.c_spt_agg = New System.Windows.Forms.Button()
        Me.c_spt_eli = New System.Windows.Forms.Button()
        Me.c_tenpro1 = New OmniaIS.CtrPanTendina()
        Me.c_panpro1 = New System.Windows.Forms.Panel()
        Me.c_cptl_esp = New System.Windows.Forms.Button()
        Me.c_cptl_imp = New System.Windows.Forms.Button()
        Me.c_cptl_nome = New System.Windows.Forms.TextBox()
        Me.c_cptl = New System.Windows.Forms.ComboBox()
        Me.c_cptl_svu = New System.Windows.Forms.Button()
        Me.c_cpt_svu = New System.Windows.Forms.Button()
        Me.c_cptl_agg = New System.Windows.Forms.Button()
        Me.c_cptl_eli = New System.Windows.Forms.Button()
        Me.c_cpt_agg = New System.Windows.Forms.Button()
        Me.c_cpt_eli = New System.Windows.Forms.Button()
        Me.c_cpt = New OmniaIS.CtrGriStringhe()
        Me.c_tabctr_cas = New System.Windows.Forms.TabPage()
        Me.c_colcas = New OmniaIS.CtrPanColonna()
        Me.c_tencas0 = New OmniaIS.CtrPanTendina()
        Me.c_pancas0 = New System.Windows.Forms.Panel()
        Me.c_cas = New OmniaIS.CtrGriStringhe()
        Me.c_cas_pro = New System.Windows.Forms.Button()
        Me.c_cas_svu = New System.Windows.Forms.Button()
        Me.c_cas_agg = New System.Windows.Forms.Button()
        Me.c_cas_eli = New System.Windows.Forms.Button()
        Me.c_tencas1 = New OmniaIS.CtrPanTendina()
        Me.c_pancas1 = New System.Windows.Forms.Panel()
        Me.c_cas_sol_pp = New System.Windows.Forms.CheckBox()
        Me.c_cas_sol_cedamm_val = New OmniaIS.CtrNumero()
        Me.c_cas_sol_cedamm = New System.Windows.Forms.CheckBox()
        Me.c_cas_sol_cappor = New System.Windows.Forms.CheckBox()
        Me.c_cas_sol_svu = New System.Windows.Forms.Button()
        Me.c_cas_sol_agg = New System.Windows.Forms.Button()
        Me.c_cas_sol_eli = New System.Windows.Forms.Button()
        Me.c_cas_sol = New OmniaIS.CtrGriStringhe()
        Me.c_tencas2 = New OmniaIS.CtrPanTendina()
        Me.c_tabcas2 = New System.Windows.Forms.TabControl()
        Me.c_tabcas2_sol = New System.Windows.Forms.TabPage()
        Me.c_cas_azi_gqifav = New System.Windows.Forms.NumericUpDown()
        Me.c_cas_azi_gqisfa = New System.Windows.Forms.NumericUpDown()
        Me.c_cas_azi_gg2fav = New System.Windows.Forms.NumericUpDown()
        Me.c_cas_azi_gg2sfa = New System.Windows.Forms.NumericUpDown()
        Me.c_cas_azi_gg1fav = New System.Windows.Forms.NumericUpDown()
        Me.c_cas_azi_gg1sfa = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.c_cas_azi_usa = New System.Windows.Forms.CheckBox()
        Me.c_tabcas2_ter = New System.Windows.Forms.TabPage()
        Me.c_cas_ter_gfi = New System.Windows.Forms.NumericUpDown()
        Me.c_cas_ter_ggam = New System.Windows.Forms.NumericUpDown()
        Me.c_cas_ter_gcoe = New System.Windows.Forms.NumericUpDown()
        Me.c_cas_ter_gqu = New System.Windows.Forms.NumericUpDown()
        Me.c_cas_ter_gsu = New System.Windows.Forms.NumericUpDown()
        Me.c_cas_ter_usa = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.c_tabcas2_pro = New System.Windows.Forms.TabPage()
        Me.c_cas_pro_usa = New System.Windows.Forms.CheckBox()
        Me.c_cas_pro_svu = New System.Windows.Forms.Button()
        Me.c_cas_pro_coe = New OmniaIS.CtrGriStringhe()
        Me.c_cas_pro_agg = New System.Windows.Forms.Button()
        Me.c_cas_pro_eli = New System.Windows.Forms.Button()
        Me.c_tabcas2_pal = New System.Windows.Forms.TabPage()
        Me.c_cas_pal_pal = New System.Windows.Forms.ComboBox()
        Me.c_cas_pal_usa = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.c_cas_pal_gb = New System.Windows.Forms.NumericUpDown()
        Me.c_cas_pal_gt = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.c_cas_pal_gs = New System.Windows.Forms.NumericUpDown()
        Me.c_cas_pal_gst = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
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
        Me.c_menu_file_impdol = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_file_aggdol = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_file_saltut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_menu_file_esci = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_mod = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_mod_copiamod = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_mod_incollamod = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_menu_mod_cas_wiz = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_mod_pal_lun = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_mod_pal_dia = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_tool_cd_lab = New System.Windows.Forms.ToolStripLabel()
        Me.c_tool_cd_cmb = New System.Windows.Forms.ToolStripComboBox()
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
        Me.c_tabctr_pal.SuspendLayout()
        CType(Me.c_colpal, System.Windows.Forms.Control).SuspendLayout()
        CType(Me.c_tenpal0, System.Windows.Forms.Control).SuspendLayout()
        Me.c_panpal0.SuspendLayout()
        CType(Me.c_tenpal1, System.Windows.Forms.Control).SuspendLayout()
        Me.c_panpal1.SuspendLayout()
        Me.c_tabctr_str.SuspendLayout()
        CType(Me.c_colstr, System.Windows.Forms.Control).SuspendLayout()
        CType(Me.c_tenstr0, System.Windows.Forms.Control).SuspendLayout()
        Me.c_panstr0.SuspendLayout()
        CType(Me.c_tenstr1, System.Windows.Forms.Control).SuspendLayout()
        Me.c_panstr1.SuspendLayout()
        Me.c_tabctr_pro.SuspendLayout()
        CType(Me.c_colpro, System.Windows.Forms.Control).SuspendLayout()
        CType(Me.c_tenpro0, System.Windows.Forms.Control).SuspendLayout()
        Me.c_panpro0.SuspendLayout()
        CType(Me.c_tenpro1, System.Windows.Forms.Control).SuspendLayout()
        Me.c_panpro1.SuspendLayout()
        Me.c_tabctr_cas.SuspendLayout()
        CType(Me.c_colcas, System.Windows.Forms.Control).SuspendLayout()
        CType(Me.c_tencas0, System.Windows.Forms.Control).SuspendLayout()
        Me.c_pancas0.SuspendLayout()
        CType(Me.c_tencas1, System.Windows.Forms.Control).SuspendLayout()
        Me.c_pancas1.SuspendLayout()
        CType(Me.c_tencas2, System.Windows.Forms.Control).SuspendLayout()
        Me.c_tabcas2.SuspendLayout()
        Me.c_tabcas2_sol.SuspendLayout()
        CType(Me.c_cas_azi_gqifav, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_cas_azi_gqisfa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_cas_azi_gg2fav, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_cas_azi_gg2sfa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_cas_azi_gg1fav, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_cas_azi_gg1sfa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c_tabcas2_ter.SuspendLayout()
        CType(Me.c_cas_ter_gfi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_cas_ter_ggam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_cas_ter_gcoe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_cas_ter_gqu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_cas_ter_gsu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.c_tabcas2_pro.SuspendLayout()
        Me.c_tabcas2_pal.SuspendLayout()
        CType(Me.c_cas_pal_gb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_cas_pal_gt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_cas_pal_gs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c_cas_pal_gst, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.c_tscont.ContentPanel.Size = New System.Drawing.Size(978, 637)
        Me.c_tscont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tscont.Location = New System.Drawing.Point(0, 0)
        Me.c_tscont.Name = "c_tscont"
        Me.c_tscont.Size = New System.Drawing.Size(978, 708)
        Me.c_tscont.TabIndex = 0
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
        Me.c_status.Size = New System.Drawing.Size(978, 22)
        Me.c_status.TabIndex = 1
        '
        'c_status_info
        '
        Me.c_status_info.Name = "c_status_info"
        Me.c_status_info.Size = New System.Drawing.Size(963, 17)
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
        Me.c_splcont.Size = New System.Drawing.Size(978, 637)
        Me.c_splcont.SplitterDistance = 648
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
        Me.c_tabcad.Size = New System.Drawing.Size(648, 637)
        Me.c_tabcad.TabIndex = 1
        '
        'c_tabcad_cad
        '
        Me.c_tabcad_cad.Controls.Add(Me.c_cad)
        Me.c_tabcad_cad.Location = New System.Drawing.Point(4, 22)
        Me.c_tabcad_cad.Name = "c_tabcad_cad"
        Me.c_tabcad_cad.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabcad_cad.Size = New System.Drawing.Size(640, 611)
        Me.c_tabcad_cad.TabIndex = 0
        Me.c_tabcad_cad.Text = "Modello"
        Me.c_tabcad_cad.UseVisualStyleBackColor = True
        '
        'c_cad
        '
        Me.c_cad.BackColor = System.Drawing.Color.White
        Me.c_cad.CadSoloLimitiTZ = False
        Me.c_cad.ContextMenuStrip = Me.c_cmcad
        Me.c_cad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_cad.Location = New System.Drawing.Point(3, 3)
        Me.c_cad.Name = "c_cad"
        Me.c_cad.Size = New System.Drawing.Size(634, 605)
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
        Me.c_tabcad_rel.Size = New System.Drawing.Size(640, 611)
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
        Me.c_web.Size = New System.Drawing.Size(634, 605)
        Me.c_web.TabIndex = 0
        '
        'c_tabctr
        '
        Me.c_tabctr.Controls.Add(Me.c_tabctr_pal)
        Me.c_tabctr.Controls.Add(Me.c_tabctr_str)
        Me.c_tabctr.Controls.Add(Me.c_tabctr_pro)
        Me.c_tabctr.Controls.Add(Me.c_tabctr_cas)
        Me.c_tabctr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tabctr.Location = New System.Drawing.Point(0, 0)
        Me.c_tabctr.Name = "c_tabctr"
        Me.c_tabctr.SelectedIndex = 0
        Me.c_tabctr.Size = New System.Drawing.Size(326, 637)
        Me.c_tabctr.TabIndex = 0
        '
        'c_tabctr_pal
        '
        Me.c_tabctr_pal.AutoScroll = True
        Me.c_tabctr_pal.Controls.Add(Me.c_colpal)
        Me.c_tabctr_pal.Location = New System.Drawing.Point(4, 22)
        Me.c_tabctr_pal.Name = "c_tabctr_pal"
        Me.c_tabctr_pal.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabctr_pal.Size = New System.Drawing.Size(318, 611)
        Me.c_tabctr_pal.TabIndex = 1
        Me.c_tabctr_pal.Text = "Palo"
        Me.c_tabctr_pal.UseVisualStyleBackColor = True
        '
        'c_colpal
        '
        Me.c_colpal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        CType(Me.c_colpal, System.Windows.Forms.Panel).AutoSize = True
        CType(Me.c_colpal, System.Windows.Forms.Control).Controls.Add(Me.c_tenpal0)
        CType(Me.c_colpal, System.Windows.Forms.Control).Controls.Add(Me.c_tenpal1)
        Me.c_colpal.Location = New System.Drawing.Point(3, 3)
        Me.c_colpal.Name = "c_colpal"
        Me.c_colpal.Size = New System.Drawing.Size(312, 521)
        CType(Me.c_colpal, System.Windows.Forms.Control).TabIndex = 5
        '
        'c_tenpal0
        '
        CType(Me.c_tenpal0, System.Windows.Forms.Control).Controls.Add(Me.c_panpal0)
        Me.c_tenpal0.Location = New System.Drawing.Point(3, 3)
        Me.c_tenpal0.Name = "c_tenpal0"
        Me.c_tenpal0.PanImmagine = Nothing
        Me.c_tenpal0.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.S
        Me.c_tenpal0.PanTitolo = "Palo"
        Me.c_tenpal0.Size = New System.Drawing.Size(306, 159)
        CType(Me.c_tenpal0, System.Windows.Forms.Control).TabIndex = 2
        '
        'c_panpal0
        '
        Me.c_panpal0.Controls.Add(Me.c_pal_dia_pro)
        Me.c_panpal0.Controls.Add(Me.c_pal_lun_pro)
        Me.c_panpal0.Controls.Add(Me.c_pal_inc)
        Me.c_panpal0.Controls.Add(Label14)
        Me.c_panpal0.Controls.Add(Me.c_pal_dia)
        Me.c_panpal0.Controls.Add(Label13)
        Me.c_panpal0.Controls.Add(Label12)
        Me.c_panpal0.Controls.Add(Me.c_pal_tip)
        Me.c_panpal0.Controls.Add(Me.c_pal_lun)
        Me.c_panpal0.Controls.Add(Label11)
        Me.c_panpal0.Controls.Add(Me.c_pal_z0)
        Me.c_panpal0.Controls.Add(Label10)
        Me.c_panpal0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panpal0.Location = New System.Drawing.Point(0, 20)
        Me.c_panpal0.Name = "c_panpal0"
        Me.c_panpal0.Size = New System.Drawing.Size(306, 139)
        Me.c_panpal0.TabIndex = 0
        '
        'c_pal_dia_pro
        '
        Me.c_pal_dia_pro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_pal_dia_pro.Image = CType(resources.GetObject("c_pal_dia_pro.Image"), System.Drawing.Image)
        Me.c_pal_dia_pro.Location = New System.Drawing.Point(280, 54)
        Me.c_pal_dia_pro.Name = "c_pal_dia_pro"
        Me.c_pal_dia_pro.Size = New System.Drawing.Size(23, 23)
        Me.c_pal_dia_pro.TabIndex = 29
        Me.c_pal_dia_pro.UseVisualStyleBackColor = True
        '
        'c_pal_lun_pro
        '
        Me.c_pal_lun_pro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_pal_lun_pro.Image = CType(resources.GetObject("c_pal_lun_pro.Image"), System.Drawing.Image)
        Me.c_pal_lun_pro.Location = New System.Drawing.Point(280, 28)
        Me.c_pal_lun_pro.Name = "c_pal_lun_pro"
        Me.c_pal_lun_pro.Size = New System.Drawing.Size(23, 23)
        Me.c_pal_lun_pro.TabIndex = 28
        Me.c_pal_lun_pro.UseVisualStyleBackColor = True
        '
        'c_pal_inc
        '
        Me.c_pal_inc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_pal_inc.Location = New System.Drawing.Point(134, 81)
        Me.c_pal_inc.Name = "c_pal_inc"
        Me.c_pal_inc.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Adimensionale, OmniaIS.UMis.TipoDimensione.Adimensionale, 1.0#)
        Me.c_pal_inc.Size = New System.Drawing.Size(169, 20)
        Me.c_pal_inc.TabIndex = 26
        '
        'Label14
        '
        Label14.AutoSize = True
        Label14.Location = New System.Drawing.Point(3, 85)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(106, 13)
        Label14.TabIndex = 27
        Label14.Text = "Inclinazione del palo:"
        '
        'c_pal_dia
        '
        Me.c_pal_dia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_pal_dia.Location = New System.Drawing.Point(134, 55)
        Me.c_pal_dia.Name = "c_pal_dia"
        Me.c_pal_dia.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Adimensionale, 1.0#)
        Me.c_pal_dia.Size = New System.Drawing.Size(140, 20)
        Me.c_pal_dia.TabIndex = 24
        '
        'Label13
        '
        Label13.AutoSize = True
        Label13.Location = New System.Drawing.Point(3, 59)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(92, 13)
        Label13.TabIndex = 25
        Label13.Text = "Diametro del palo:"
        '
        'Label12
        '
        Label12.AutoSize = True
        Label12.Location = New System.Drawing.Point(3, 110)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(93, 13)
        Label12.TabIndex = 23
        Label12.Text = "Tipologia del palo:"
        '
        'c_pal_tip
        '
        Me.c_pal_tip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_pal_tip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_pal_tip.FormattingEnabled = True
        Me.c_pal_tip.Location = New System.Drawing.Point(134, 107)
        Me.c_pal_tip.Name = "c_pal_tip"
        Me.c_pal_tip.Size = New System.Drawing.Size(169, 21)
        Me.c_pal_tip.TabIndex = 22
        '
        'c_pal_lun
        '
        Me.c_pal_lun.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_pal_lun.Location = New System.Drawing.Point(134, 29)
        Me.c_pal_lun.Name = "c_pal_lun"
        Me.c_pal_lun.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Adimensionale, 1.0#)
        Me.c_pal_lun.Size = New System.Drawing.Size(140, 20)
        Me.c_pal_lun.TabIndex = 10
        '
        'Label11
        '
        Label11.AutoSize = True
        Label11.Location = New System.Drawing.Point(3, 33)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(102, 13)
        Label11.TabIndex = 11
        Label11.Text = "Lunghezza del palo:"
        '
        'c_pal_z0
        '
        Me.c_pal_z0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_pal_z0.Location = New System.Drawing.Point(134, 3)
        Me.c_pal_z0.Name = "c_pal_z0"
        Me.c_pal_z0.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Adimensionale, 1.0#)
        Me.c_pal_z0.Size = New System.Drawing.Size(169, 20)
        Me.c_pal_z0.TabIndex = 8
        '
        'Label10
        '
        Label10.AutoSize = True
        Label10.Location = New System.Drawing.Point(3, 7)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(88, 13)
        Label10.TabIndex = 9
        Label10.Text = "Quota testa palo:"
        '
        'c_tenpal1
        '
        CType(Me.c_tenpal1, System.Windows.Forms.Control).Controls.Add(Me.c_panpal1)
        Me.c_tenpal1.Location = New System.Drawing.Point(3, 168)
        Me.c_tenpal1.Name = "c_tenpal1"
        Me.c_tenpal1.PanAttivaPassoAltezza = True
        Me.c_tenpal1.PanImmagine = Nothing
        Me.c_tenpal1.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.S
        Me.c_tenpal1.PanTitolo = "Portate"
        Me.c_tenpal1.Size = New System.Drawing.Size(306, 350)
        CType(Me.c_tenpal1, System.Windows.Forms.Control).TabIndex = 3
        '
        'c_panpal1
        '
        Me.c_panpal1.Controls.Add(Me.c_met_wiz_sum)
        Me.c_panpal1.Controls.Add(Me.c_met_wiz_liv)
        Me.c_panpal1.Controls.Add(Me.c_met_wiz)
        Me.c_panpal1.Controls.Add(Me.c_met)
        Me.c_panpal1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panpal1.Location = New System.Drawing.Point(0, 20)
        Me.c_panpal1.Name = "c_panpal1"
        Me.c_panpal1.Size = New System.Drawing.Size(306, 330)
        Me.c_panpal1.TabIndex = 0
        '
        'c_met_wiz_sum
        '
        Me.c_met_wiz_sum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_met_wiz_sum.Location = New System.Drawing.Point(3, 307)
        Me.c_met_wiz_sum.Name = "c_met_wiz_sum"
        Me.c_met_wiz_sum.Size = New System.Drawing.Size(300, 20)
        Me.c_met_wiz_sum.TabIndex = 14
        Me.c_met_wiz_sum.Text = "Attiva soltanto il metodo più adatto per il calcolo."
        Me.c_met_wiz_sum.UseVisualStyleBackColor = True
        '
        'c_met_wiz_liv
        '
        Me.c_met_wiz_liv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_met_wiz_liv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_met_wiz_liv.FormattingEnabled = True
        Me.c_met_wiz_liv.Location = New System.Drawing.Point(3, 280)
        Me.c_met_wiz_liv.Name = "c_met_wiz_liv"
        Me.c_met_wiz_liv.Size = New System.Drawing.Size(300, 21)
        Me.c_met_wiz_liv.TabIndex = 13
        '
        'c_met_wiz
        '
        Me.c_met_wiz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_met_wiz.Image = CType(resources.GetObject("c_met_wiz.Image"), System.Drawing.Image)
        Me.c_met_wiz.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_met_wiz.Location = New System.Drawing.Point(3, 251)
        Me.c_met_wiz.Name = "c_met_wiz"
        Me.c_met_wiz.Size = New System.Drawing.Size(301, 23)
        Me.c_met_wiz.TabIndex = 12
        Me.c_met_wiz.Text = "Imposta automaticamente tutti i metodi"
        Me.c_met_wiz.UseVisualStyleBackColor = True
        '
        'c_met
        '
        Me.c_met.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_met.AutoScroll = True
        Me.c_met.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_met.BackColor = System.Drawing.SystemColors.Window
        Me.c_met.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_met.GriBloccaIntestazione = True
        Me.c_met.GriStessaUnita = True
        Me.c_met.Location = New System.Drawing.Point(3, 3)
        Me.c_met.Name = "c_met"
        Me.c_met.Size = New System.Drawing.Size(300, 242)
        Me.c_met.TabIndex = 2
        '
        'c_tabctr_str
        '
        Me.c_tabctr_str.AutoScroll = True
        Me.c_tabctr_str.Controls.Add(Me.c_colstr)
        Me.c_tabctr_str.Location = New System.Drawing.Point(4, 22)
        Me.c_tabctr_str.Name = "c_tabctr_str"
        Me.c_tabctr_str.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabctr_str.Size = New System.Drawing.Size(318, 611)
        Me.c_tabctr_str.TabIndex = 0
        Me.c_tabctr_str.Text = "Stratigrafia"
        Me.c_tabctr_str.UseVisualStyleBackColor = True
        '
        'c_colstr
        '
        Me.c_colstr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        CType(Me.c_colstr, System.Windows.Forms.Panel).AutoSize = True
        CType(Me.c_colstr, System.Windows.Forms.Control).Controls.Add(Me.c_tenstr0)
        CType(Me.c_colstr, System.Windows.Forms.Control).Controls.Add(Me.c_tenstr1)
        Me.c_colstr.Location = New System.Drawing.Point(3, 3)
        Me.c_colstr.Name = "c_colstr"
        Me.c_colstr.Size = New System.Drawing.Size(312, 0)
        CType(Me.c_colstr, System.Windows.Forms.Control).TabIndex = 4
        '
        'c_tenstr0
        '
        CType(Me.c_tenstr0, System.Windows.Forms.Control).Controls.Add(Me.c_panstr0)
        Me.c_tenstr0.Location = New System.Drawing.Point(3, 3)
        Me.c_tenstr0.Name = "c_tenstr0"
        Me.c_tenstr0.PanAttivaPassoAltezza = True
        Me.c_tenstr0.PanImmagine = Nothing
        Me.c_tenstr0.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.S
        Me.c_tenstr0.PanTitolo = "Stratigrafia"
        Me.c_tenstr0.Size = New System.Drawing.Size(306, 350)
        CType(Me.c_tenstr0, System.Windows.Forms.Control).TabIndex = 2
        '
        'c_panstr0
        '
        Me.c_panstr0.Controls.Add(Me.c_str_esp)
        Me.c_panstr0.Controls.Add(Me.c_str_imp)
        Me.c_panstr0.Controls.Add(Me.c_str_svu)
        Me.c_panstr0.Controls.Add(Me.c_stra)
        Me.c_panstr0.Controls.Add(Me.c_str_agg)
        Me.c_panstr0.Controls.Add(Me.c_str_eli)
        Me.c_panstr0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panstr0.Location = New System.Drawing.Point(0, 20)
        Me.c_panstr0.Name = "c_panstr0"
        Me.c_panstr0.Size = New System.Drawing.Size(306, 330)
        Me.c_panstr0.TabIndex = 0
        '
        'c_str_esp
        '
        Me.c_str_esp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_str_esp.Image = CType(resources.GetObject("c_str_esp.Image"), System.Drawing.Image)
        Me.c_str_esp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_str_esp.Location = New System.Drawing.Point(84, 304)
        Me.c_str_esp.Name = "c_str_esp"
        Me.c_str_esp.Size = New System.Drawing.Size(75, 23)
        Me.c_str_esp.TabIndex = 6
        Me.c_str_esp.Text = "    Esporta"
        Me.c_str_esp.UseVisualStyleBackColor = True
        '
        'c_str_imp
        '
        Me.c_str_imp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_str_imp.Image = CType(resources.GetObject("c_str_imp.Image"), System.Drawing.Image)
        Me.c_str_imp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_str_imp.Location = New System.Drawing.Point(3, 304)
        Me.c_str_imp.Name = "c_str_imp"
        Me.c_str_imp.Size = New System.Drawing.Size(75, 23)
        Me.c_str_imp.TabIndex = 5
        Me.c_str_imp.Text = "    Importa"
        Me.c_str_imp.UseVisualStyleBackColor = True
        '
        'c_str_svu
        '
        Me.c_str_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_str_svu.Image = CType(resources.GetObject("c_str_svu.Image"), System.Drawing.Image)
        Me.c_str_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_str_svu.Location = New System.Drawing.Point(165, 275)
        Me.c_str_svu.Name = "c_str_svu"
        Me.c_str_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_str_svu.TabIndex = 4
        Me.c_str_svu.Text = "    Svuota"
        Me.c_str_svu.UseVisualStyleBackColor = True
        '
        'c_stra
        '
        Me.c_stra.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_stra.AutoScroll = True
        Me.c_stra.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_stra.BackColor = System.Drawing.SystemColors.Window
        Me.c_stra.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_stra.GriAttivaCSV = True
        Me.c_stra.GriBloccaIntestazione = True
        Me.c_stra.GriStessaUnita = True
        Me.c_stra.Location = New System.Drawing.Point(3, 3)
        Me.c_stra.Name = "c_stra"
        Me.c_stra.Size = New System.Drawing.Size(300, 266)
        Me.c_stra.TabIndex = 1
        '
        'c_str_agg
        '
        Me.c_str_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_str_agg.Image = CType(resources.GetObject("c_str_agg.Image"), System.Drawing.Image)
        Me.c_str_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_str_agg.Location = New System.Drawing.Point(3, 275)
        Me.c_str_agg.Name = "c_str_agg"
        Me.c_str_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_str_agg.TabIndex = 2
        Me.c_str_agg.Text = "    Aggiungi"
        Me.c_str_agg.UseVisualStyleBackColor = True
        '
        'c_str_eli
        '
        Me.c_str_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_str_eli.Image = CType(resources.GetObject("c_str_eli.Image"), System.Drawing.Image)
        Me.c_str_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_str_eli.Location = New System.Drawing.Point(84, 275)
        Me.c_str_eli.Name = "c_str_eli"
        Me.c_str_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_str_eli.TabIndex = 3
        Me.c_str_eli.Text = "    Elimina"
        Me.c_str_eli.UseVisualStyleBackColor = True
        '
        'c_tenstr1
        '
        CType(Me.c_tenstr1, System.Windows.Forms.Control).Controls.Add(Me.c_panstr1)
        Me.c_tenstr1.Location = New System.Drawing.Point(3, 359)
        Me.c_tenstr1.Name = "c_tenstr1"
        Me.c_tenstr1.PanAttivaPassoAltezza = True
        Me.c_tenstr1.PanImmagine = Nothing
        Me.c_tenstr1.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.S
        Me.c_tenstr1.PanTitolo = "Falda"
        Me.c_tenstr1.Size = New System.Drawing.Size(306, 166)
        CType(Me.c_tenstr1, System.Windows.Forms.Control).TabIndex = 3
        '
        'c_panstr1
        '
        Me.c_panstr1.Controls.Add(Me.c_fal_svu)
        Me.c_panstr1.Controls.Add(Me.c_fal_agg)
        Me.c_panstr1.Controls.Add(Me.c_fal_eli)
        Me.c_panstr1.Controls.Add(Me.c_fald)
        Me.c_panstr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panstr1.Location = New System.Drawing.Point(0, 20)
        Me.c_panstr1.Name = "c_panstr1"
        Me.c_panstr1.Size = New System.Drawing.Size(306, 146)
        Me.c_panstr1.TabIndex = 0
        '
        'c_fal_svu
        '
        Me.c_fal_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_fal_svu.Image = CType(resources.GetObject("c_fal_svu.Image"), System.Drawing.Image)
        Me.c_fal_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_fal_svu.Location = New System.Drawing.Point(165, 120)
        Me.c_fal_svu.Name = "c_fal_svu"
        Me.c_fal_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_fal_svu.TabIndex = 6
        Me.c_fal_svu.Text = "    Svuota"
        Me.c_fal_svu.UseVisualStyleBackColor = True
        '
        'c_fal_agg
        '
        Me.c_fal_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_fal_agg.Image = CType(resources.GetObject("c_fal_agg.Image"), System.Drawing.Image)
        Me.c_fal_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_fal_agg.Location = New System.Drawing.Point(3, 120)
        Me.c_fal_agg.Name = "c_fal_agg"
        Me.c_fal_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_fal_agg.TabIndex = 4
        Me.c_fal_agg.Text = "    Aggiungi"
        Me.c_fal_agg.UseVisualStyleBackColor = True
        '
        'c_fal_eli
        '
        Me.c_fal_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_fal_eli.Image = CType(resources.GetObject("c_fal_eli.Image"), System.Drawing.Image)
        Me.c_fal_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_fal_eli.Location = New System.Drawing.Point(84, 120)
        Me.c_fal_eli.Name = "c_fal_eli"
        Me.c_fal_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_fal_eli.TabIndex = 5
        Me.c_fal_eli.Text = "    Elimina"
        Me.c_fal_eli.UseVisualStyleBackColor = True
        '
        'c_fald
        '
        Me.c_fald.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fald.AutoScroll = True
        Me.c_fald.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_fald.BackColor = System.Drawing.SystemColors.Window
        Me.c_fald.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_fald.GriAttivaCSV = True
        Me.c_fald.GriBloccaIntestazione = True
        Me.c_fald.GriStessaUnita = True
        Me.c_fald.Location = New System.Drawing.Point(3, 3)
        Me.c_fald.Name = "c_fald"
        Me.c_fald.Size = New System.Drawing.Size(300, 111)
        Me.c_fald.TabIndex = 2
        '
        'c_tabctr_pro
        '
        Me.c_tabctr_pro.AutoScroll = True
        Me.c_tabctr_pro.Controls.Add(Me.c_colpro)
        Me.c_tabctr_pro.Location = New System.Drawing.Point(4, 22)
        Me.c_tabctr_pro.Name = "c_tabctr_pro"
        Me.c_tabctr_pro.Size = New System.Drawing.Size(318, 611)
        Me.c_tabctr_pro.TabIndex = 3
        Me.c_tabctr_pro.Text = "Prove"
        Me.c_tabctr_pro.UseVisualStyleBackColor = True
        '
        'c_colpro
        '
        Me.c_colpro.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        CType(Me.c_colpro, System.Windows.Forms.Panel).AutoSize = True
        CType(Me.c_colpro, System.Windows.Forms.Control).Controls.Add(Me.c_tenpro0)
        CType(Me.c_colpro, System.Windows.Forms.Control).Controls.Add(Me.c_tenpro1)
        Me.c_colpro.Location = New System.Drawing.Point(3, 3)
        Me.c_colpro.Name = "c_colpro"
        Me.c_colpro.Size = New System.Drawing.Size(312, 0)
        CType(Me.c_colpro, System.Windows.Forms.Control).TabIndex = 5
        '
        'c_tenpro0
        '
        CType(Me.c_tenpro0, System.Windows.Forms.Control).Controls.Add(Me.c_panpro0)
        Me.c_tenpro0.Location = New System.Drawing.Point(3, 3)
        Me.c_tenpro0.Name = "c_tenpro0"
        Me.c_tenpro0.PanAttivaPassoAltezza = True
        Me.c_tenpro0.PanImmagine = Nothing
        Me.c_tenpro0.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.S
        Me.c_tenpro0.PanTitolo = "Prove SPT"
        Me.c_tenpro0.Size = New System.Drawing.Size(306, 280)
        CType(Me.c_tenpro0, System.Windows.Forms.Control).TabIndex = 2
        '
        'c_panpro0
        '
        Me.c_panpro0.Controls.Add(Me.c_sptl_esp)
        Me.c_panpro0.Controls.Add(Me.c_sptl_imp)
        Me.c_panpro0.Controls.Add(Me.c_sptl_nome)
        Me.c_panpro0.Controls.Add(Me.c_sptl)
        Me.c_panpro0.Controls.Add(Me.c_sptl_svu)
        Me.c_panpro0.Controls.Add(Me.c_spt_svu)
        Me.c_panpro0.Controls.Add(Me.c_sptl_agg)
        Me.c_panpro0.Controls.Add(Me.c_sptl_eli)
        Me.c_panpro0.Controls.Add(Me.c_spt)
        Me.c_panpro0.Controls.Add(Me.c_spt_agg)
        Me.c_panpro0.Controls.Add(Me.c_spt_eli)
        Me.c_panpro0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panpro0.Location = New System.Drawing.Point(0, 20)
        Me.c_panpro0.Name = "c_panpro0"
        Me.c_panpro0.Size = New System.Drawing.Size(306, 260)
        Me.c_panpro0.TabIndex = 0
        '
        'c_sptl_esp
        '
        Me.c_sptl_esp.Image = CType(resources.GetObject("c_sptl_esp.Image"), System.Drawing.Image)
        Me.c_sptl_esp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_sptl_esp.Location = New System.Drawing.Point(84, 59)
        Me.c_sptl_esp.Name = "c_sptl_esp"
        Me.c_sptl_esp.Size = New System.Drawing.Size(75, 23)
        Me.c_sptl_esp.TabIndex = 12
        Me.c_sptl_esp.Text = "    Esporta"
        Me.c_sptl_esp.UseVisualStyleBackColor = True
        '
        'c_sptl_imp
        '
        Me.c_sptl_imp.Image = CType(resources.GetObject("c_sptl_imp.Image"), System.Drawing.Image)
        Me.c_sptl_imp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_sptl_imp.Location = New System.Drawing.Point(3, 59)
        Me.c_sptl_imp.Name = "c_sptl_imp"
        Me.c_sptl_imp.Size = New System.Drawing.Size(75, 23)
        Me.c_sptl_imp.TabIndex = 11
        Me.c_sptl_imp.Text = "    Importa"
        Me.c_sptl_imp.UseVisualStyleBackColor = True
        '
        'c_sptl_nome
        '
        Me.c_sptl_nome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_sptl_nome.Location = New System.Drawing.Point(136, 3)
        Me.c_sptl_nome.Name = "c_sptl_nome"
        Me.c_sptl_nome.Size = New System.Drawing.Size(167, 20)
        Me.c_sptl_nome.TabIndex = 10
        '
        'c_sptl
        '
        Me.c_sptl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_sptl.FormattingEnabled = True
        Me.c_sptl.Location = New System.Drawing.Point(3, 3)
        Me.c_sptl.Name = "c_sptl"
        Me.c_sptl.Size = New System.Drawing.Size(127, 21)
        Me.c_sptl.TabIndex = 9
        '
        'c_sptl_svu
        '
        Me.c_sptl_svu.Image = CType(resources.GetObject("c_sptl_svu.Image"), System.Drawing.Image)
        Me.c_sptl_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_sptl_svu.Location = New System.Drawing.Point(165, 30)
        Me.c_sptl_svu.Name = "c_sptl_svu"
        Me.c_sptl_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_sptl_svu.TabIndex = 8
        Me.c_sptl_svu.Text = "    Svuota"
        Me.c_sptl_svu.UseVisualStyleBackColor = True
        '
        'c_spt_svu
        '
        Me.c_spt_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_spt_svu.Image = CType(resources.GetObject("c_spt_svu.Image"), System.Drawing.Image)
        Me.c_spt_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_spt_svu.Location = New System.Drawing.Point(165, 234)
        Me.c_spt_svu.Name = "c_spt_svu"
        Me.c_spt_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_spt_svu.TabIndex = 7
        Me.c_spt_svu.Text = "    Svuota"
        Me.c_spt_svu.UseVisualStyleBackColor = True
        '
        'c_sptl_agg
        '
        Me.c_sptl_agg.Image = CType(resources.GetObject("c_sptl_agg.Image"), System.Drawing.Image)
        Me.c_sptl_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_sptl_agg.Location = New System.Drawing.Point(3, 30)
        Me.c_sptl_agg.Name = "c_sptl_agg"
        Me.c_sptl_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_sptl_agg.TabIndex = 5
        Me.c_sptl_agg.Text = "    Aggiungi"
        Me.c_sptl_agg.UseVisualStyleBackColor = True
        '
        'c_sptl_eli
        '
        Me.c_sptl_eli.Image = CType(resources.GetObject("c_sptl_eli.Image"), System.Drawing.Image)
        Me.c_sptl_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_sptl_eli.Location = New System.Drawing.Point(84, 30)
        Me.c_sptl_eli.Name = "c_sptl_eli"
        Me.c_sptl_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_sptl_eli.TabIndex = 6
        Me.c_sptl_eli.Text = "    Elimina"
        Me.c_sptl_eli.UseVisualStyleBackColor = True
        '
        'c_spt
        '
        Me.c_spt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_spt.AutoScroll = True
        Me.c_spt.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_spt.BackColor = System.Drawing.SystemColors.Window
        Me.c_spt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_spt.GriAttivaCSV = True
        Me.c_spt.GriBloccaIntestazione = True
        Me.c_spt.GriStessaUnita = True
        Me.c_spt.Location = New System.Drawing.Point(3, 88)
        Me.c_spt.Name = "c_spt"
        Me.c_spt.Size = New System.Drawing.Size(300, 140)
        Me.c_spt.TabIndex = 1
        '
        'c_spt_agg
        '
        Me.c_spt_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_spt_agg.Image = CType(resources.GetObject("c_spt_agg.Image"), System.Drawing.Image)
        Me.c_spt_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_spt_agg.Location = New System.Drawing.Point(3, 234)
        Me.c_spt_agg.Name = "c_spt_agg"
        Me.c_spt_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_spt_agg.TabIndex = 2
        Me.c_spt_agg.Text = "    Aggiungi"
        Me.c_spt_agg.UseVisualStyleBackColor = True
        '
        'c_spt_eli
        '
        Me.c_spt_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_spt_eli.Image = CType(resources.GetObject("c_spt_eli.Image"), System.Drawing.Image)
        Me.c_spt_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_spt_eli.Location = New System.Drawing.Point(84, 234)
        Me.c_spt_eli.Name = "c_spt_eli"
        Me.c_spt_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_spt_eli.TabIndex = 3
        Me.c_spt_eli.Text = "    Elimina"
        Me.c_spt_eli.UseVisualStyleBackColor = True
        '
        'c_tenpro1
        '
        CType(Me.c_tenpro1, System.Windows.Forms.Control).Controls.Add(Me.c_panpro1)
        Me.c_tenpro1.Location = New System.Drawing.Point(3, 289)
        Me.c_tenpro1.Name = "c_tenpro1"
        Me.c_tenpro1.PanAttivaPassoAltezza = True
        Me.c_tenpro1.PanImmagine = Nothing
        Me.c_tenpro1.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.S
        Me.c_tenpro1.PanTitolo = "Prove CPT"
        Me.c_tenpro1.Size = New System.Drawing.Size(306, 280)
        CType(Me.c_tenpro1, System.Windows.Forms.Control).TabIndex = 3
        '
        'c_panpro1
        '
        Me.c_panpro1.Controls.Add(Me.c_cptl_esp)
        Me.c_panpro1.Controls.Add(Me.c_cptl_imp)
        Me.c_panpro1.Controls.Add(Me.c_cptl_nome)
        Me.c_panpro1.Controls.Add(Me.c_cptl)
        Me.c_panpro1.Controls.Add(Me.c_cptl_svu)
        Me.c_panpro1.Controls.Add(Me.c_cpt_svu)
        Me.c_panpro1.Controls.Add(Me.c_cptl_agg)
        Me.c_panpro1.Controls.Add(Me.c_cptl_eli)
        Me.c_panpro1.Controls.Add(Me.c_cpt_agg)
        Me.c_panpro1.Controls.Add(Me.c_cpt_eli)
        Me.c_panpro1.Controls.Add(Me.c_cpt)
        Me.c_panpro1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panpro1.Location = New System.Drawing.Point(0, 20)
        Me.c_panpro1.Name = "c_panpro1"
        Me.c_panpro1.Size = New System.Drawing.Size(306, 260)
        Me.c_panpro1.TabIndex = 0
        '
        'c_cptl_esp
        '
        Me.c_cptl_esp.Image = CType(resources.GetObject("c_cptl_esp.Image"), System.Drawing.Image)
        Me.c_cptl_esp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cptl_esp.Location = New System.Drawing.Point(84, 59)
        Me.c_cptl_esp.Name = "c_cptl_esp"
        Me.c_cptl_esp.Size = New System.Drawing.Size(75, 23)
        Me.c_cptl_esp.TabIndex = 15
        Me.c_cptl_esp.Text = "    Esporta"
        Me.c_cptl_esp.UseVisualStyleBackColor = True
        '
        'c_cptl_imp
        '
        Me.c_cptl_imp.Image = CType(resources.GetObject("c_cptl_imp.Image"), System.Drawing.Image)
        Me.c_cptl_imp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cptl_imp.Location = New System.Drawing.Point(3, 59)
        Me.c_cptl_imp.Name = "c_cptl_imp"
        Me.c_cptl_imp.Size = New System.Drawing.Size(75, 23)
        Me.c_cptl_imp.TabIndex = 14
        Me.c_cptl_imp.Text = "    Importa"
        Me.c_cptl_imp.UseVisualStyleBackColor = True
        '
        'c_cptl_nome
        '
        Me.c_cptl_nome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cptl_nome.Location = New System.Drawing.Point(136, 3)
        Me.c_cptl_nome.Name = "c_cptl_nome"
        Me.c_cptl_nome.Size = New System.Drawing.Size(167, 20)
        Me.c_cptl_nome.TabIndex = 13
        '
        'c_cptl
        '
        Me.c_cptl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_cptl.FormattingEnabled = True
        Me.c_cptl.Location = New System.Drawing.Point(3, 3)
        Me.c_cptl.Name = "c_cptl"
        Me.c_cptl.Size = New System.Drawing.Size(127, 21)
        Me.c_cptl.TabIndex = 12
        '
        'c_cptl_svu
        '
        Me.c_cptl_svu.Image = CType(resources.GetObject("c_cptl_svu.Image"), System.Drawing.Image)
        Me.c_cptl_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cptl_svu.Location = New System.Drawing.Point(165, 30)
        Me.c_cptl_svu.Name = "c_cptl_svu"
        Me.c_cptl_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_cptl_svu.TabIndex = 11
        Me.c_cptl_svu.Text = "    Svuota"
        Me.c_cptl_svu.UseVisualStyleBackColor = True
        '
        'c_cpt_svu
        '
        Me.c_cpt_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_cpt_svu.Image = CType(resources.GetObject("c_cpt_svu.Image"), System.Drawing.Image)
        Me.c_cpt_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cpt_svu.Location = New System.Drawing.Point(165, 234)
        Me.c_cpt_svu.Name = "c_cpt_svu"
        Me.c_cpt_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_cpt_svu.TabIndex = 10
        Me.c_cpt_svu.Text = "    Svuota"
        Me.c_cpt_svu.UseVisualStyleBackColor = True
        '
        'c_cptl_agg
        '
        Me.c_cptl_agg.Image = CType(resources.GetObject("c_cptl_agg.Image"), System.Drawing.Image)
        Me.c_cptl_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cptl_agg.Location = New System.Drawing.Point(3, 30)
        Me.c_cptl_agg.Name = "c_cptl_agg"
        Me.c_cptl_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_cptl_agg.TabIndex = 8
        Me.c_cptl_agg.Text = "    Aggiungi"
        Me.c_cptl_agg.UseVisualStyleBackColor = True
        '
        'c_cptl_eli
        '
        Me.c_cptl_eli.Image = CType(resources.GetObject("c_cptl_eli.Image"), System.Drawing.Image)
        Me.c_cptl_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cptl_eli.Location = New System.Drawing.Point(84, 30)
        Me.c_cptl_eli.Name = "c_cptl_eli"
        Me.c_cptl_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_cptl_eli.TabIndex = 9
        Me.c_cptl_eli.Text = "    Elimina"
        Me.c_cptl_eli.UseVisualStyleBackColor = True
        '
        'c_cpt_agg
        '
        Me.c_cpt_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_cpt_agg.Image = CType(resources.GetObject("c_cpt_agg.Image"), System.Drawing.Image)
        Me.c_cpt_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cpt_agg.Location = New System.Drawing.Point(3, 234)
        Me.c_cpt_agg.Name = "c_cpt_agg"
        Me.c_cpt_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_cpt_agg.TabIndex = 4
        Me.c_cpt_agg.Text = "    Aggiungi"
        Me.c_cpt_agg.UseVisualStyleBackColor = True
        '
        'c_cpt_eli
        '
        Me.c_cpt_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_cpt_eli.Image = CType(resources.GetObject("c_cpt_eli.Image"), System.Drawing.Image)
        Me.c_cpt_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cpt_eli.Location = New System.Drawing.Point(84, 234)
        Me.c_cpt_eli.Name = "c_cpt_eli"
        Me.c_cpt_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_cpt_eli.TabIndex = 5
        Me.c_cpt_eli.Text = "    Elimina"
        Me.c_cpt_eli.UseVisualStyleBackColor = True
        '
        'c_cpt
        '
        Me.c_cpt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cpt.AutoScroll = True
        Me.c_cpt.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_cpt.BackColor = System.Drawing.SystemColors.Window
        Me.c_cpt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_cpt.GriAttivaCSV = True
        Me.c_cpt.GriBloccaIntestazione = True
        Me.c_cpt.GriStessaUnita = True
        Me.c_cpt.Location = New System.Drawing.Point(3, 88)
        Me.c_cpt.Name = "c_cpt"
        Me.c_cpt.Size = New System.Drawing.Size(300, 140)
        Me.c_cpt.TabIndex = 2
        '
        'c_tabctr_cas
        '
        Me.c_tabctr_cas.AutoScroll = True
        Me.c_tabctr_cas.Controls.Add(Me.c_colcas)
        Me.c_tabctr_cas.Location = New System.Drawing.Point(4, 22)
        Me.c_tabctr_cas.Name = "c_tabctr_cas"
        Me.c_tabctr_cas.Size = New System.Drawing.Size(318, 611)
        Me.c_tabctr_cas.TabIndex = 2
        Me.c_tabctr_cas.Text = "Casi"
        Me.c_tabctr_cas.UseVisualStyleBackColor = True
        '
        'c_colcas
        '
        CType(Me.c_colcas, System.Windows.Forms.Panel).AutoSize = True
        CType(Me.c_colcas, System.Windows.Forms.Control).Controls.Add(Me.c_tencas0)
        CType(Me.c_colcas, System.Windows.Forms.Control).Controls.Add(Me.c_tencas1)
        CType(Me.c_colcas, System.Windows.Forms.Control).Controls.Add(Me.c_tencas2)
        Me.c_colcas.Location = New System.Drawing.Point(3, 3)
        Me.c_colcas.Name = "c_colcas"
        Me.c_colcas.Size = New System.Drawing.Size(295, 0)
        CType(Me.c_colcas, System.Windows.Forms.Control).TabIndex = 6
        '
        'c_tencas0
        '
        CType(Me.c_tencas0, System.Windows.Forms.Control).Controls.Add(Me.c_pancas0)
        Me.c_tencas0.Location = New System.Drawing.Point(3, 3)
        Me.c_tencas0.Name = "c_tencas0"
        Me.c_tencas0.PanAttivaPassoAltezza = True
        Me.c_tencas0.PanImmagine = Nothing
        Me.c_tencas0.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.S
        Me.c_tencas0.PanTitolo = "Casi"
        Me.c_tencas0.Size = New System.Drawing.Size(289, 161)
        CType(Me.c_tencas0, System.Windows.Forms.Control).TabIndex = 2
        '
        'c_pancas0
        '
        Me.c_pancas0.Controls.Add(Me.c_cas)
        Me.c_pancas0.Controls.Add(Me.c_cas_pro)
        Me.c_pancas0.Controls.Add(Me.c_cas_svu)
        Me.c_pancas0.Controls.Add(Me.c_cas_agg)
        Me.c_pancas0.Controls.Add(Me.c_cas_eli)
        Me.c_pancas0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pancas0.Location = New System.Drawing.Point(0, 20)
        Me.c_pancas0.Name = "c_pancas0"
        Me.c_pancas0.Size = New System.Drawing.Size(289, 141)
        Me.c_pancas0.TabIndex = 0
        '
        'c_cas
        '
        Me.c_cas.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas.AutoScroll = True
        Me.c_cas.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_cas.BackColor = System.Drawing.SystemColors.Window
        Me.c_cas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_cas.GriBloccaIntestazione = True
        Me.c_cas.GriMostraSempreSelezione = True
        Me.c_cas.GriSelezioneTuttoAttiva = False
        Me.c_cas.Location = New System.Drawing.Point(3, 3)
        Me.c_cas.Name = "c_cas"
        Me.c_cas.Size = New System.Drawing.Size(282, 106)
        Me.c_cas.TabIndex = 5
        '
        'c_cas_pro
        '
        Me.c_cas_pro.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_cas_pro.Image = CType(resources.GetObject("c_cas_pro.Image"), System.Drawing.Image)
        Me.c_cas_pro.Location = New System.Drawing.Point(246, 115)
        Me.c_cas_pro.Name = "c_cas_pro"
        Me.c_cas_pro.Size = New System.Drawing.Size(23, 23)
        Me.c_cas_pro.TabIndex = 11
        Me.c_cas_pro.UseVisualStyleBackColor = True
        '
        'c_cas_svu
        '
        Me.c_cas_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_cas_svu.Image = CType(resources.GetObject("c_cas_svu.Image"), System.Drawing.Image)
        Me.c_cas_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cas_svu.Location = New System.Drawing.Point(165, 115)
        Me.c_cas_svu.Name = "c_cas_svu"
        Me.c_cas_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_cas_svu.TabIndex = 8
        Me.c_cas_svu.Text = "    Svuota"
        Me.c_cas_svu.UseVisualStyleBackColor = True
        '
        'c_cas_agg
        '
        Me.c_cas_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_cas_agg.Image = CType(resources.GetObject("c_cas_agg.Image"), System.Drawing.Image)
        Me.c_cas_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cas_agg.Location = New System.Drawing.Point(3, 115)
        Me.c_cas_agg.Name = "c_cas_agg"
        Me.c_cas_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_cas_agg.TabIndex = 5
        Me.c_cas_agg.Text = "    Aggiungi"
        Me.c_cas_agg.UseVisualStyleBackColor = True
        '
        'c_cas_eli
        '
        Me.c_cas_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_cas_eli.Image = CType(resources.GetObject("c_cas_eli.Image"), System.Drawing.Image)
        Me.c_cas_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cas_eli.Location = New System.Drawing.Point(84, 115)
        Me.c_cas_eli.Name = "c_cas_eli"
        Me.c_cas_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_cas_eli.TabIndex = 6
        Me.c_cas_eli.Text = "    Elimina"
        Me.c_cas_eli.UseVisualStyleBackColor = True
        '
        'c_tencas1
        '
        CType(Me.c_tencas1, System.Windows.Forms.Control).Controls.Add(Me.c_pancas1)
        Me.c_tencas1.Location = New System.Drawing.Point(3, 170)
        Me.c_tencas1.Name = "c_tencas1"
        Me.c_tencas1.PanAttivaPassoAltezza = True
        Me.c_tencas1.PanImmagine = Nothing
        Me.c_tencas1.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.S
        Me.c_tencas1.PanTitolo = "Sollecitazioni e verifiche"
        Me.c_tencas1.Size = New System.Drawing.Size(289, 280)
        CType(Me.c_tencas1, System.Windows.Forms.Control).TabIndex = 3
        '
        'c_pancas1
        '
        Me.c_pancas1.Controls.Add(Me.c_cas_sol_pp)
        Me.c_pancas1.Controls.Add(Me.c_cas_sol_cedamm_val)
        Me.c_pancas1.Controls.Add(Me.c_cas_sol_cedamm)
        Me.c_pancas1.Controls.Add(Me.c_cas_sol_cappor)
        Me.c_pancas1.Controls.Add(Me.c_cas_sol_svu)
        Me.c_pancas1.Controls.Add(Me.c_cas_sol_agg)
        Me.c_pancas1.Controls.Add(Me.c_cas_sol_eli)
        Me.c_pancas1.Controls.Add(Me.c_cas_sol)
        Me.c_pancas1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pancas1.Location = New System.Drawing.Point(0, 20)
        Me.c_pancas1.Name = "c_pancas1"
        Me.c_pancas1.Size = New System.Drawing.Size(289, 260)
        Me.c_pancas1.TabIndex = 0
        '
        'c_cas_sol_pp
        '
        Me.c_cas_sol_pp.AutoSize = True
        Me.c_cas_sol_pp.Location = New System.Drawing.Point(3, 52)
        Me.c_cas_sol_pp.Name = "c_cas_sol_pp"
        Me.c_cas_sol_pp.Size = New System.Drawing.Size(224, 17)
        Me.c_cas_sol_pp.TabIndex = 21
        Me.c_cas_sol_pp.Text = "Aggiungi il peso proprio del palo alle azioni"
        Me.c_cas_sol_pp.UseVisualStyleBackColor = True
        '
        'c_cas_sol_cedamm_val
        '
        Me.c_cas_sol_cedamm_val.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas_sol_cedamm_val.Location = New System.Drawing.Point(219, 26)
        Me.c_cas_sol_cedamm_val.Name = "c_cas_sol_cedamm_val"
        Me.c_cas_sol_cedamm_val.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Adimensionale, 1.0#)
        Me.c_cas_sol_cedamm_val.NumToolTip = "Cedimento massimo ammissibile"
        Me.c_cas_sol_cedamm_val.Size = New System.Drawing.Size(65, 20)
        Me.c_cas_sol_cedamm_val.TabIndex = 16
        '
        'c_cas_sol_cedamm
        '
        Me.c_cas_sol_cedamm.AutoSize = True
        Me.c_cas_sol_cedamm.Location = New System.Drawing.Point(3, 29)
        Me.c_cas_sol_cedamm.Name = "c_cas_sol_cedamm"
        Me.c_cas_sol_cedamm.Size = New System.Drawing.Size(193, 17)
        Me.c_cas_sol_cedamm.TabIndex = 15
        Me.c_cas_sol_cedamm.Text = "Esegui verifica cedimento massimo:"
        Me.c_cas_sol_cedamm.UseVisualStyleBackColor = True
        '
        'c_cas_sol_cappor
        '
        Me.c_cas_sol_cappor.AutoSize = True
        Me.c_cas_sol_cappor.Location = New System.Drawing.Point(3, 5)
        Me.c_cas_sol_cappor.Name = "c_cas_sol_cappor"
        Me.c_cas_sol_cappor.Size = New System.Drawing.Size(192, 17)
        Me.c_cas_sol_cappor.TabIndex = 14
        Me.c_cas_sol_cappor.Text = "Esegui verifica di capacità portante"
        Me.c_cas_sol_cappor.UseVisualStyleBackColor = True
        '
        'c_cas_sol_svu
        '
        Me.c_cas_sol_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_cas_sol_svu.Image = CType(resources.GetObject("c_cas_sol_svu.Image"), System.Drawing.Image)
        Me.c_cas_sol_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cas_sol_svu.Location = New System.Drawing.Point(165, 234)
        Me.c_cas_sol_svu.Name = "c_cas_sol_svu"
        Me.c_cas_sol_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_cas_sol_svu.TabIndex = 13
        Me.c_cas_sol_svu.Text = "    Svuota"
        Me.c_cas_sol_svu.UseVisualStyleBackColor = True
        '
        'c_cas_sol_agg
        '
        Me.c_cas_sol_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_cas_sol_agg.Image = CType(resources.GetObject("c_cas_sol_agg.Image"), System.Drawing.Image)
        Me.c_cas_sol_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cas_sol_agg.Location = New System.Drawing.Point(3, 234)
        Me.c_cas_sol_agg.Name = "c_cas_sol_agg"
        Me.c_cas_sol_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_cas_sol_agg.TabIndex = 11
        Me.c_cas_sol_agg.Text = "    Aggiungi"
        Me.c_cas_sol_agg.UseVisualStyleBackColor = True
        '
        'c_cas_sol_eli
        '
        Me.c_cas_sol_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_cas_sol_eli.Image = CType(resources.GetObject("c_cas_sol_eli.Image"), System.Drawing.Image)
        Me.c_cas_sol_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cas_sol_eli.Location = New System.Drawing.Point(84, 234)
        Me.c_cas_sol_eli.Name = "c_cas_sol_eli"
        Me.c_cas_sol_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_cas_sol_eli.TabIndex = 12
        Me.c_cas_sol_eli.Text = "    Elimina"
        Me.c_cas_sol_eli.UseVisualStyleBackColor = True
        '
        'c_cas_sol
        '
        Me.c_cas_sol.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas_sol.AutoScroll = True
        Me.c_cas_sol.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_cas_sol.BackColor = System.Drawing.SystemColors.Window
        Me.c_cas_sol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_cas_sol.GriAttivaCSV = True
        Me.c_cas_sol.GriBloccaIntestazione = True
        Me.c_cas_sol.GriStessaUnita = True
        Me.c_cas_sol.Location = New System.Drawing.Point(3, 75)
        Me.c_cas_sol.Name = "c_cas_sol"
        Me.c_cas_sol.Size = New System.Drawing.Size(282, 153)
        Me.c_cas_sol.TabIndex = 3
        '
        'c_tencas2
        '
        CType(Me.c_tencas2, System.Windows.Forms.Control).Controls.Add(Me.c_tabcas2)
        Me.c_tencas2.Location = New System.Drawing.Point(3, 456)
        Me.c_tencas2.Name = "c_tencas2"
        Me.c_tencas2.PanAttivaPassoAltezza = True
        Me.c_tencas2.PanImmagine = Nothing
        Me.c_tencas2.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.S
        Me.c_tencas2.PanTitolo = "Coefficienti di sicurezza"
        Me.c_tencas2.Size = New System.Drawing.Size(289, 230)
        CType(Me.c_tencas2, System.Windows.Forms.Control).TabIndex = 4
        '
        'c_tabcas2
        '
        Me.c_tabcas2.Controls.Add(Me.c_tabcas2_sol)
        Me.c_tabcas2.Controls.Add(Me.c_tabcas2_ter)
        Me.c_tabcas2.Controls.Add(Me.c_tabcas2_pro)
        Me.c_tabcas2.Controls.Add(Me.c_tabcas2_pal)
        Me.c_tabcas2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tabcas2.Location = New System.Drawing.Point(0, 20)
        Me.c_tabcas2.Name = "c_tabcas2"
        Me.c_tabcas2.SelectedIndex = 0
        Me.c_tabcas2.Size = New System.Drawing.Size(289, 210)
        Me.c_tabcas2.TabIndex = 1
        '
        'c_tabcas2_sol
        '
        Me.c_tabcas2_sol.Controls.Add(Me.c_cas_azi_gqifav)
        Me.c_tabcas2_sol.Controls.Add(Me.c_cas_azi_gqisfa)
        Me.c_tabcas2_sol.Controls.Add(Me.c_cas_azi_gg2fav)
        Me.c_tabcas2_sol.Controls.Add(Me.c_cas_azi_gg2sfa)
        Me.c_tabcas2_sol.Controls.Add(Me.c_cas_azi_gg1fav)
        Me.c_tabcas2_sol.Controls.Add(Me.c_cas_azi_gg1sfa)
        Me.c_tabcas2_sol.Controls.Add(Label26)
        Me.c_tabcas2_sol.Controls.Add(Label27)
        Me.c_tabcas2_sol.Controls.Add(Label24)
        Me.c_tabcas2_sol.Controls.Add(Label25)
        Me.c_tabcas2_sol.Controls.Add(Label16)
        Me.c_tabcas2_sol.Controls.Add(Label15)
        Me.c_tabcas2_sol.Controls.Add(Me.c_cas_azi_usa)
        Me.c_tabcas2_sol.Location = New System.Drawing.Point(4, 22)
        Me.c_tabcas2_sol.Name = "c_tabcas2_sol"
        Me.c_tabcas2_sol.Size = New System.Drawing.Size(281, 184)
        Me.c_tabcas2_sol.TabIndex = 3
        Me.c_tabcas2_sol.Text = "Azioni"
        Me.c_tabcas2_sol.UseVisualStyleBackColor = True
        '
        'c_cas_azi_gqifav
        '
        Me.c_cas_azi_gqifav.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas_azi_gqifav.DecimalPlaces = 2
        Me.c_cas_azi_gqifav.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.c_cas_azi_gqifav.Location = New System.Drawing.Point(228, 131)
        Me.c_cas_azi_gqifav.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.c_cas_azi_gqifav.Name = "c_cas_azi_gqifav"
        Me.c_cas_azi_gqifav.ReadOnly = True
        Me.c_cas_azi_gqifav.Size = New System.Drawing.Size(50, 20)
        Me.c_cas_azi_gqifav.TabIndex = 26
        '
        'c_cas_azi_gqisfa
        '
        Me.c_cas_azi_gqisfa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas_azi_gqisfa.DecimalPlaces = 2
        Me.c_cas_azi_gqisfa.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.c_cas_azi_gqisfa.Location = New System.Drawing.Point(228, 157)
        Me.c_cas_azi_gqisfa.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.c_cas_azi_gqisfa.Name = "c_cas_azi_gqisfa"
        Me.c_cas_azi_gqisfa.ReadOnly = True
        Me.c_cas_azi_gqisfa.Size = New System.Drawing.Size(50, 20)
        Me.c_cas_azi_gqisfa.TabIndex = 28
        '
        'c_cas_azi_gg2fav
        '
        Me.c_cas_azi_gg2fav.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas_azi_gg2fav.DecimalPlaces = 2
        Me.c_cas_azi_gg2fav.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.c_cas_azi_gg2fav.Location = New System.Drawing.Point(228, 79)
        Me.c_cas_azi_gg2fav.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.c_cas_azi_gg2fav.Name = "c_cas_azi_gg2fav"
        Me.c_cas_azi_gg2fav.ReadOnly = True
        Me.c_cas_azi_gg2fav.Size = New System.Drawing.Size(50, 20)
        Me.c_cas_azi_gg2fav.TabIndex = 22
        '
        'c_cas_azi_gg2sfa
        '
        Me.c_cas_azi_gg2sfa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas_azi_gg2sfa.DecimalPlaces = 2
        Me.c_cas_azi_gg2sfa.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.c_cas_azi_gg2sfa.Location = New System.Drawing.Point(228, 105)
        Me.c_cas_azi_gg2sfa.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.c_cas_azi_gg2sfa.Name = "c_cas_azi_gg2sfa"
        Me.c_cas_azi_gg2sfa.ReadOnly = True
        Me.c_cas_azi_gg2sfa.Size = New System.Drawing.Size(50, 20)
        Me.c_cas_azi_gg2sfa.TabIndex = 24
        '
        'c_cas_azi_gg1fav
        '
        Me.c_cas_azi_gg1fav.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas_azi_gg1fav.DecimalPlaces = 2
        Me.c_cas_azi_gg1fav.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.c_cas_azi_gg1fav.Location = New System.Drawing.Point(228, 27)
        Me.c_cas_azi_gg1fav.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.c_cas_azi_gg1fav.Name = "c_cas_azi_gg1fav"
        Me.c_cas_azi_gg1fav.Size = New System.Drawing.Size(50, 20)
        Me.c_cas_azi_gg1fav.TabIndex = 17
        '
        'c_cas_azi_gg1sfa
        '
        Me.c_cas_azi_gg1sfa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas_azi_gg1sfa.DecimalPlaces = 2
        Me.c_cas_azi_gg1sfa.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.c_cas_azi_gg1sfa.Location = New System.Drawing.Point(228, 53)
        Me.c_cas_azi_gg1sfa.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.c_cas_azi_gg1sfa.Name = "c_cas_azi_gg1sfa"
        Me.c_cas_azi_gg1sfa.Size = New System.Drawing.Size(50, 20)
        Me.c_cas_azi_gg1sfa.TabIndex = 19
        '
        'Label26
        '
        Label26.AutoSize = True
        Label26.Location = New System.Drawing.Point(6, 159)
        Label26.Name = "Label26"
        Label26.Size = New System.Drawing.Size(130, 13)
        Label26.TabIndex = 35
        Label26.Text = "Azioni variabili sfavorevoli:"
        '
        'Label27
        '
        Label27.AutoSize = True
        Label27.Location = New System.Drawing.Point(6, 133)
        Label27.Name = "Label27"
        Label27.Size = New System.Drawing.Size(125, 13)
        Label27.TabIndex = 34
        Label27.Text = "Azioni variabili favorevoli:"
        '
        'Label24
        '
        Label24.AutoSize = True
        Label24.Location = New System.Drawing.Point(6, 107)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(213, 13)
        Label24.TabIndex = 33
        Label24.Text = "Azioni permanenti non strutturali sfavorevoli:"
        '
        'Label25
        '
        Label25.AutoSize = True
        Label25.Location = New System.Drawing.Point(6, 81)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(208, 13)
        Label25.TabIndex = 32
        Label25.Text = "Azioni permanenti non strutturali favorevoli:"
        '
        'Label16
        '
        Label16.AutoSize = True
        Label16.Location = New System.Drawing.Point(6, 55)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(192, 13)
        Label16.TabIndex = 31
        Label16.Text = "Azioni permanenti strutturali sfavorevoli:"
        '
        'Label15
        '
        Label15.AutoSize = True
        Label15.Location = New System.Drawing.Point(6, 29)
        Label15.Name = "Label15"
        Label15.Size = New System.Drawing.Size(187, 13)
        Label15.TabIndex = 30
        Label15.Text = "Azioni permanenti strutturali favorevoli:"
        '
        'c_cas_azi_usa
        '
        Me.c_cas_azi_usa.AutoSize = True
        Me.c_cas_azi_usa.Location = New System.Drawing.Point(9, 6)
        Me.c_cas_azi_usa.Name = "c_cas_azi_usa"
        Me.c_cas_azi_usa.Size = New System.Drawing.Size(197, 17)
        Me.c_cas_azi_usa.TabIndex = 21
        Me.c_cas_azi_usa.Text = "Utilizza questo insieme di coefficienti"
        Me.c_cas_azi_usa.UseVisualStyleBackColor = True
        '
        'c_tabcas2_ter
        '
        Me.c_tabcas2_ter.Controls.Add(Me.c_cas_ter_gfi)
        Me.c_tabcas2_ter.Controls.Add(Me.c_cas_ter_ggam)
        Me.c_tabcas2_ter.Controls.Add(Me.c_cas_ter_gcoe)
        Me.c_tabcas2_ter.Controls.Add(Me.c_cas_ter_gqu)
        Me.c_tabcas2_ter.Controls.Add(Me.c_cas_ter_gsu)
        Me.c_tabcas2_ter.Controls.Add(Me.c_cas_ter_usa)
        Me.c_tabcas2_ter.Controls.Add(Label5)
        Me.c_tabcas2_ter.Controls.Add(Label1)
        Me.c_tabcas2_ter.Controls.Add(Label4)
        Me.c_tabcas2_ter.Controls.Add(Label2)
        Me.c_tabcas2_ter.Controls.Add(Label3)
        Me.c_tabcas2_ter.Location = New System.Drawing.Point(4, 22)
        Me.c_tabcas2_ter.Name = "c_tabcas2_ter"
        Me.c_tabcas2_ter.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabcas2_ter.Size = New System.Drawing.Size(281, 184)
        Me.c_tabcas2_ter.TabIndex = 0
        Me.c_tabcas2_ter.Text = "Caratteristiche"
        Me.c_tabcas2_ter.UseVisualStyleBackColor = True
        '
        'c_cas_ter_gfi
        '
        Me.c_cas_ter_gfi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas_ter_gfi.DecimalPlaces = 2
        Me.c_cas_ter_gfi.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.c_cas_ter_gfi.Location = New System.Drawing.Point(219, 28)
        Me.c_cas_ter_gfi.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.c_cas_ter_gfi.Name = "c_cas_ter_gfi"
        Me.c_cas_ter_gfi.Size = New System.Drawing.Size(56, 20)
        Me.c_cas_ter_gfi.TabIndex = 0
        '
        'c_cas_ter_ggam
        '
        Me.c_cas_ter_ggam.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas_ter_ggam.DecimalPlaces = 2
        Me.c_cas_ter_ggam.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.c_cas_ter_ggam.Location = New System.Drawing.Point(219, 132)
        Me.c_cas_ter_ggam.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.c_cas_ter_ggam.Name = "c_cas_ter_ggam"
        Me.c_cas_ter_ggam.Size = New System.Drawing.Size(56, 20)
        Me.c_cas_ter_ggam.TabIndex = 8
        '
        'c_cas_ter_gcoe
        '
        Me.c_cas_ter_gcoe.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas_ter_gcoe.DecimalPlaces = 2
        Me.c_cas_ter_gcoe.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.c_cas_ter_gcoe.Location = New System.Drawing.Point(219, 54)
        Me.c_cas_ter_gcoe.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.c_cas_ter_gcoe.Name = "c_cas_ter_gcoe"
        Me.c_cas_ter_gcoe.Size = New System.Drawing.Size(56, 20)
        Me.c_cas_ter_gcoe.TabIndex = 2
        '
        'c_cas_ter_gqu
        '
        Me.c_cas_ter_gqu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas_ter_gqu.DecimalPlaces = 2
        Me.c_cas_ter_gqu.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.c_cas_ter_gqu.Location = New System.Drawing.Point(219, 106)
        Me.c_cas_ter_gqu.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.c_cas_ter_gqu.Name = "c_cas_ter_gqu"
        Me.c_cas_ter_gqu.Size = New System.Drawing.Size(56, 20)
        Me.c_cas_ter_gqu.TabIndex = 6
        '
        'c_cas_ter_gsu
        '
        Me.c_cas_ter_gsu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas_ter_gsu.DecimalPlaces = 2
        Me.c_cas_ter_gsu.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.c_cas_ter_gsu.Location = New System.Drawing.Point(219, 80)
        Me.c_cas_ter_gsu.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.c_cas_ter_gsu.Name = "c_cas_ter_gsu"
        Me.c_cas_ter_gsu.Size = New System.Drawing.Size(56, 20)
        Me.c_cas_ter_gsu.TabIndex = 4
        '
        'c_cas_ter_usa
        '
        Me.c_cas_ter_usa.AutoSize = True
        Me.c_cas_ter_usa.Location = New System.Drawing.Point(9, 6)
        Me.c_cas_ter_usa.Name = "c_cas_ter_usa"
        Me.c_cas_ter_usa.Size = New System.Drawing.Size(197, 17)
        Me.c_cas_ter_usa.TabIndex = 10
        Me.c_cas_ter_usa.Text = "Utilizza questo insieme di coefficienti"
        Me.c_cas_ter_usa.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(6, 134)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(159, 13)
        Label5.TabIndex = 9
        Label5.Text = "Peso di volume (gamma gamma)"
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(6, 30)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(161, 13)
        Label1.TabIndex = 1
        Label1.Text = "Angolo di res. al taglio (gamma fi)"
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(6, 108)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(196, 13)
        Label4.TabIndex = 7
        Label4.Text = "Res. a compressione mono. (gamma qu)"
        '
        'Label2
        '
        Label2.AutoSize = True
        Label2.Location = New System.Drawing.Point(6, 56)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(146, 13)
        Label2.TabIndex = 3
        Label2.Text = "Coesione efficace (gamma c')"
        '
        'Label3
        '
        Label3.AutoSize = True
        Label3.Location = New System.Drawing.Point(6, 82)
        Label3.Name = "Label3"
        Label3.Size = New System.Drawing.Size(185, 13)
        Label3.TabIndex = 5
        Label3.Text = "Res. al taglio non drenata (gamma su)"
        '
        'c_tabcas2_pro
        '
        Me.c_tabcas2_pro.Controls.Add(Me.c_cas_pro_usa)
        Me.c_tabcas2_pro.Controls.Add(Me.c_cas_pro_svu)
        Me.c_tabcas2_pro.Controls.Add(Me.c_cas_pro_coe)
        Me.c_tabcas2_pro.Controls.Add(Me.c_cas_pro_agg)
        Me.c_tabcas2_pro.Controls.Add(Me.c_cas_pro_eli)
        Me.c_tabcas2_pro.Location = New System.Drawing.Point(4, 22)
        Me.c_tabcas2_pro.Name = "c_tabcas2_pro"
        Me.c_tabcas2_pro.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabcas2_pro.Size = New System.Drawing.Size(281, 184)
        Me.c_tabcas2_pro.TabIndex = 1
        Me.c_tabcas2_pro.Text = "Indagini"
        Me.c_tabcas2_pro.UseVisualStyleBackColor = True
        '
        'c_cas_pro_usa
        '
        Me.c_cas_pro_usa.AutoSize = True
        Me.c_cas_pro_usa.Location = New System.Drawing.Point(9, 6)
        Me.c_cas_pro_usa.Name = "c_cas_pro_usa"
        Me.c_cas_pro_usa.Size = New System.Drawing.Size(197, 17)
        Me.c_cas_pro_usa.TabIndex = 11
        Me.c_cas_pro_usa.Text = "Utilizza questo insieme di coefficienti"
        Me.c_cas_pro_usa.UseVisualStyleBackColor = True
        '
        'c_cas_pro_svu
        '
        Me.c_cas_pro_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_cas_pro_svu.Image = CType(resources.GetObject("c_cas_pro_svu.Image"), System.Drawing.Image)
        Me.c_cas_pro_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cas_pro_svu.Location = New System.Drawing.Point(168, 155)
        Me.c_cas_pro_svu.Name = "c_cas_pro_svu"
        Me.c_cas_pro_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_cas_pro_svu.TabIndex = 10
        Me.c_cas_pro_svu.Text = "    Svuota"
        Me.c_cas_pro_svu.UseVisualStyleBackColor = True
        '
        'c_cas_pro_coe
        '
        Me.c_cas_pro_coe.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas_pro_coe.AutoScroll = True
        Me.c_cas_pro_coe.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_cas_pro_coe.BackColor = System.Drawing.SystemColors.Window
        Me.c_cas_pro_coe.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_cas_pro_coe.GriAttivaCSV = True
        Me.c_cas_pro_coe.GriBloccaIntestazione = True
        Me.c_cas_pro_coe.GriStessaUnita = True
        Me.c_cas_pro_coe.Location = New System.Drawing.Point(6, 29)
        Me.c_cas_pro_coe.Name = "c_cas_pro_coe"
        Me.c_cas_pro_coe.Size = New System.Drawing.Size(269, 120)
        Me.c_cas_pro_coe.TabIndex = 2
        '
        'c_cas_pro_agg
        '
        Me.c_cas_pro_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_cas_pro_agg.Image = CType(resources.GetObject("c_cas_pro_agg.Image"), System.Drawing.Image)
        Me.c_cas_pro_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cas_pro_agg.Location = New System.Drawing.Point(6, 155)
        Me.c_cas_pro_agg.Name = "c_cas_pro_agg"
        Me.c_cas_pro_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_cas_pro_agg.TabIndex = 4
        Me.c_cas_pro_agg.Text = "    Aggiungi"
        Me.c_cas_pro_agg.UseVisualStyleBackColor = True
        '
        'c_cas_pro_eli
        '
        Me.c_cas_pro_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_cas_pro_eli.Image = CType(resources.GetObject("c_cas_pro_eli.Image"), System.Drawing.Image)
        Me.c_cas_pro_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cas_pro_eli.Location = New System.Drawing.Point(87, 155)
        Me.c_cas_pro_eli.Name = "c_cas_pro_eli"
        Me.c_cas_pro_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_cas_pro_eli.TabIndex = 5
        Me.c_cas_pro_eli.Text = "    Elimina"
        Me.c_cas_pro_eli.UseVisualStyleBackColor = True
        '
        'c_tabcas2_pal
        '
        Me.c_tabcas2_pal.Controls.Add(Me.c_cas_pal_pal)
        Me.c_tabcas2_pal.Controls.Add(Me.c_cas_pal_usa)
        Me.c_tabcas2_pal.Controls.Add(Label9)
        Me.c_tabcas2_pal.Controls.Add(Me.c_cas_pal_gb)
        Me.c_tabcas2_pal.Controls.Add(Me.c_cas_pal_gt)
        Me.c_tabcas2_pal.Controls.Add(Label8)
        Me.c_tabcas2_pal.Controls.Add(Label6)
        Me.c_tabcas2_pal.Controls.Add(Me.c_cas_pal_gs)
        Me.c_tabcas2_pal.Controls.Add(Me.c_cas_pal_gst)
        Me.c_tabcas2_pal.Controls.Add(Label7)
        Me.c_tabcas2_pal.Location = New System.Drawing.Point(4, 22)
        Me.c_tabcas2_pal.Name = "c_tabcas2_pal"
        Me.c_tabcas2_pal.Size = New System.Drawing.Size(281, 184)
        Me.c_tabcas2_pal.TabIndex = 2
        Me.c_tabcas2_pal.Text = "Portate"
        Me.c_tabcas2_pal.UseVisualStyleBackColor = True
        '
        'c_cas_pal_pal
        '
        Me.c_cas_pal_pal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas_pal_pal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_cas_pal_pal.FormattingEnabled = True
        Me.c_cas_pal_pal.Location = New System.Drawing.Point(9, 29)
        Me.c_cas_pal_pal.Name = "c_cas_pal_pal"
        Me.c_cas_pal_pal.Size = New System.Drawing.Size(266, 21)
        Me.c_cas_pal_pal.TabIndex = 21
        '
        'c_cas_pal_usa
        '
        Me.c_cas_pal_usa.AutoSize = True
        Me.c_cas_pal_usa.Location = New System.Drawing.Point(9, 6)
        Me.c_cas_pal_usa.Name = "c_cas_pal_usa"
        Me.c_cas_pal_usa.Size = New System.Drawing.Size(197, 17)
        Me.c_cas_pal_usa.TabIndex = 12
        Me.c_cas_pal_usa.Text = "Utilizza questo insieme di coefficienti"
        Me.c_cas_pal_usa.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Label9.AutoSize = True
        Label9.Location = New System.Drawing.Point(6, 136)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(119, 13)
        Label9.TabIndex = 20
        Label9.Text = "Portata totale (gamma t)"
        '
        'c_cas_pal_gb
        '
        Me.c_cas_pal_gb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas_pal_gb.DecimalPlaces = 2
        Me.c_cas_pal_gb.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.c_cas_pal_gb.Location = New System.Drawing.Point(216, 56)
        Me.c_cas_pal_gb.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.c_cas_pal_gb.Name = "c_cas_pal_gb"
        Me.c_cas_pal_gb.Size = New System.Drawing.Size(59, 20)
        Me.c_cas_pal_gb.TabIndex = 13
        '
        'c_cas_pal_gt
        '
        Me.c_cas_pal_gt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas_pal_gt.DecimalPlaces = 2
        Me.c_cas_pal_gt.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.c_cas_pal_gt.Location = New System.Drawing.Point(216, 134)
        Me.c_cas_pal_gt.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.c_cas_pal_gt.Name = "c_cas_pal_gt"
        Me.c_cas_pal_gt.Size = New System.Drawing.Size(59, 20)
        Me.c_cas_pal_gt.TabIndex = 19
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Location = New System.Drawing.Point(6, 58)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(130, 13)
        Label8.TabIndex = 14
        Label8.Text = "Portata di base (gamma b)"
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Location = New System.Drawing.Point(6, 110)
        Label6.Name = "Label6"
        Label6.Size = New System.Drawing.Size(158, 13)
        Label6.TabIndex = 18
        Label6.Text = "Portata laterale, traz. (gamma st)"
        '
        'c_cas_pal_gs
        '
        Me.c_cas_pal_gs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas_pal_gs.DecimalPlaces = 2
        Me.c_cas_pal_gs.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.c_cas_pal_gs.Location = New System.Drawing.Point(216, 82)
        Me.c_cas_pal_gs.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.c_cas_pal_gs.Name = "c_cas_pal_gs"
        Me.c_cas_pal_gs.Size = New System.Drawing.Size(59, 20)
        Me.c_cas_pal_gs.TabIndex = 15
        '
        'c_cas_pal_gst
        '
        Me.c_cas_pal_gst.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cas_pal_gst.DecimalPlaces = 2
        Me.c_cas_pal_gst.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.c_cas_pal_gst.Location = New System.Drawing.Point(216, 108)
        Me.c_cas_pal_gst.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.c_cas_pal_gst.Name = "c_cas_pal_gst"
        Me.c_cas_pal_gst.Size = New System.Drawing.Size(59, 20)
        Me.c_cas_pal_gst.TabIndex = 17
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Location = New System.Drawing.Point(6, 84)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(164, 13)
        Label7.TabIndex = 16
        Label7.Text = "Portata laterale, comp. (gamma s)"
        '
        'c_menu
        '
        Me.c_menu.Dock = System.Windows.Forms.DockStyle.None
        Me.c_menu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.c_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_menu_file, Me.c_menu_mod, Me.c_menu_imp, Me.c_menu_info})
        Me.c_menu.Location = New System.Drawing.Point(0, 0)
        Me.c_menu.Name = "c_menu"
        Me.c_menu.Size = New System.Drawing.Size(978, 24)
        Me.c_menu.TabIndex = 1
        Me.c_menu.Text = "MenuStrip1"
        '
        'c_menu_file
        '
        Me.c_menu_file.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_menu_file_nuovo, Me.c_menu_file_apri, Me.c_menu_sep0, Me.c_menu_file_salva, Me.c_menu_file_salva_cn, Me.c_menu_sep1, Me.c_menu_file_crearel, Me.c_menu_file_stampa, Me.c_menu_file_antestam, Me.c_menu_sep2, Me.c_menu_file_impdol, Me.c_menu_file_aggdol, Me.c_menu_file_saltut, Me.ToolStripSeparator6, Me.c_menu_file_esci})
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
        Me.c_menu_file_nuovo.Size = New System.Drawing.Size(198, 22)
        Me.c_menu_file_nuovo.Text = "&Nuovo"
        '
        'c_menu_file_apri
        '
        Me.c_menu_file_apri.Image = CType(resources.GetObject("c_menu_file_apri.Image"), System.Drawing.Image)
        Me.c_menu_file_apri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_file_apri.Name = "c_menu_file_apri"
        Me.c_menu_file_apri.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.c_menu_file_apri.Size = New System.Drawing.Size(198, 22)
        Me.c_menu_file_apri.Text = "&Apri"
        '
        'c_menu_sep0
        '
        Me.c_menu_sep0.Name = "c_menu_sep0"
        Me.c_menu_sep0.Size = New System.Drawing.Size(195, 6)
        '
        'c_menu_file_salva
        '
        Me.c_menu_file_salva.Image = CType(resources.GetObject("c_menu_file_salva.Image"), System.Drawing.Image)
        Me.c_menu_file_salva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_file_salva.Name = "c_menu_file_salva"
        Me.c_menu_file_salva.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.c_menu_file_salva.Size = New System.Drawing.Size(198, 22)
        Me.c_menu_file_salva.Text = "&Salva"
        '
        'c_menu_file_salva_cn
        '
        Me.c_menu_file_salva_cn.Name = "c_menu_file_salva_cn"
        Me.c_menu_file_salva_cn.Size = New System.Drawing.Size(198, 22)
        Me.c_menu_file_salva_cn.Text = "Salva &con nome"
        '
        'c_menu_sep1
        '
        Me.c_menu_sep1.Name = "c_menu_sep1"
        Me.c_menu_sep1.Size = New System.Drawing.Size(195, 6)
        '
        'c_menu_file_crearel
        '
        Me.c_menu_file_crearel.Image = CType(resources.GetObject("c_menu_file_crearel.Image"), System.Drawing.Image)
        Me.c_menu_file_crearel.Name = "c_menu_file_crearel"
        Me.c_menu_file_crearel.Size = New System.Drawing.Size(198, 22)
        Me.c_menu_file_crearel.Text = "Crea relazione"
        '
        'c_menu_file_stampa
        '
        Me.c_menu_file_stampa.Image = CType(resources.GetObject("c_menu_file_stampa.Image"), System.Drawing.Image)
        Me.c_menu_file_stampa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_file_stampa.Name = "c_menu_file_stampa"
        Me.c_menu_file_stampa.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.c_menu_file_stampa.Size = New System.Drawing.Size(198, 22)
        Me.c_menu_file_stampa.Text = "&Stampa"
        '
        'c_menu_file_antestam
        '
        Me.c_menu_file_antestam.Image = CType(resources.GetObject("c_menu_file_antestam.Image"), System.Drawing.Image)
        Me.c_menu_file_antestam.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_file_antestam.Name = "c_menu_file_antestam"
        Me.c_menu_file_antestam.Size = New System.Drawing.Size(198, 22)
        Me.c_menu_file_antestam.Text = "&Anteprima di stampa"
        '
        'c_menu_sep2
        '
        Me.c_menu_sep2.Name = "c_menu_sep2"
        Me.c_menu_sep2.Size = New System.Drawing.Size(195, 6)
        '
        'c_menu_file_impdol
        '
        Me.c_menu_file_impdol.Image = CType(resources.GetObject("c_menu_file_impdol.Image"), System.Drawing.Image)
        Me.c_menu_file_impdol.Name = "c_menu_file_impdol"
        Me.c_menu_file_impdol.Size = New System.Drawing.Size(198, 22)
        Me.c_menu_file_impdol.Text = "Importa da DolmenWin"
        '
        'c_menu_file_aggdol
        '
        Me.c_menu_file_aggdol.Image = CType(resources.GetObject("c_menu_file_aggdol.Image"), System.Drawing.Image)
        Me.c_menu_file_aggdol.Name = "c_menu_file_aggdol"
        Me.c_menu_file_aggdol.Size = New System.Drawing.Size(198, 22)
        Me.c_menu_file_aggdol.Text = "Aggiorna sollecitazioni"
        '
        'c_menu_file_saltut
        '
        Me.c_menu_file_saltut.Image = CType(resources.GetObject("c_menu_file_saltut.Image"), System.Drawing.Image)
        Me.c_menu_file_saltut.Name = "c_menu_file_saltut"
        Me.c_menu_file_saltut.Size = New System.Drawing.Size(198, 22)
        Me.c_menu_file_saltut.Text = "Salva tutto"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(195, 6)
        '
        'c_menu_file_esci
        '
        Me.c_menu_file_esci.Name = "c_menu_file_esci"
        Me.c_menu_file_esci.Size = New System.Drawing.Size(198, 22)
        Me.c_menu_file_esci.Text = "&Esci"
        '
        'c_menu_mod
        '
        Me.c_menu_mod.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_menu_mod_copiamod, Me.c_menu_mod_incollamod, Me.ToolStripSeparator5, Me.c_menu_mod_cas_wiz, Me.c_menu_mod_pal_lun, Me.c_menu_mod_pal_dia})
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
        Me.c_menu_mod_copiamod.Size = New System.Drawing.Size(207, 22)
        Me.c_menu_mod_copiamod.Text = "&Copia"
        '
        'c_menu_mod_incollamod
        '
        Me.c_menu_mod_incollamod.Image = CType(resources.GetObject("c_menu_mod_incollamod.Image"), System.Drawing.Image)
        Me.c_menu_mod_incollamod.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_mod_incollamod.Name = "c_menu_mod_incollamod"
        Me.c_menu_mod_incollamod.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.c_menu_mod_incollamod.Size = New System.Drawing.Size(207, 22)
        Me.c_menu_mod_incollamod.Text = "&Incolla"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(204, 6)
        '
        'c_menu_mod_cas_wiz
        '
        Me.c_menu_mod_cas_wiz.Image = CType(resources.GetObject("c_menu_mod_cas_wiz.Image"), System.Drawing.Image)
        Me.c_menu_mod_cas_wiz.Name = "c_menu_mod_cas_wiz"
        Me.c_menu_mod_cas_wiz.Size = New System.Drawing.Size(207, 22)
        Me.c_menu_mod_cas_wiz.Text = "Proponi ca&si di calcolo..."
        '
        'c_menu_mod_pal_lun
        '
        Me.c_menu_mod_pal_lun.Image = CType(resources.GetObject("c_menu_mod_pal_lun.Image"), System.Drawing.Image)
        Me.c_menu_mod_pal_lun.Name = "c_menu_mod_pal_lun"
        Me.c_menu_mod_pal_lun.Size = New System.Drawing.Size(207, 22)
        Me.c_menu_mod_pal_lun.Text = "Proponi &lunghezza palo..."
        '
        'c_menu_mod_pal_dia
        '
        Me.c_menu_mod_pal_dia.Image = CType(resources.GetObject("c_menu_mod_pal_dia.Image"), System.Drawing.Image)
        Me.c_menu_mod_pal_dia.Name = "c_menu_mod_pal_dia"
        Me.c_menu_mod_pal_dia.Size = New System.Drawing.Size(207, 22)
        Me.c_menu_mod_pal_dia.Text = "Proponi &diametro palo..."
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
        Me.c_tool.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_tool_nuovo, Me.c_tool_apri, Me.c_tool_salva, Me.c_tool_stampa, Me.c_tool_sep0, Me.c_tool_copia, Me.c_tool_incolla, Me.c_tool_sep1, Me.c_tool_info, Me.ToolStripSeparator7, Me.c_tool_cd_lab, Me.c_tool_cd_cmb, Me.c_tool_sep2, Me.c_tool_inp_lab, Me.c_tool_inp_txt})
        Me.c_tool.Location = New System.Drawing.Point(3, 24)
        Me.c_tool.Name = "c_tool"
        Me.c_tool.Size = New System.Drawing.Size(829, 25)
        Me.c_tool.TabIndex = 2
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
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'c_tool_cd_lab
        '
        Me.c_tool_cd_lab.Name = "c_tool_cd_lab"
        Me.c_tool_cd_lab.Size = New System.Drawing.Size(52, 22)
        Me.c_tool_cd_lab.Text = "Disegna:"
        '
        'c_tool_cd_cmb
        '
        Me.c_tool_cd_cmb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_tool_cd_cmb.Name = "c_tool_cd_cmb"
        Me.c_tool_cd_cmb.Size = New System.Drawing.Size(340, 25)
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
        'PortaPaloForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(978, 708)
        Me.Controls.Add(Me.c_tscont)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "PortaPaloForm"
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
        Me.c_tabctr_pal.ResumeLayout(False)
        Me.c_tabctr_pal.PerformLayout()
        CType(Me.c_colpal, System.Windows.Forms.Control).ResumeLayout(False)
        CType(Me.c_tenpal0, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_panpal0.ResumeLayout(False)
        Me.c_panpal0.PerformLayout()
        CType(Me.c_tenpal1, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_panpal1.ResumeLayout(False)
        Me.c_tabctr_str.ResumeLayout(False)
        Me.c_tabctr_str.PerformLayout()
        CType(Me.c_colstr, System.Windows.Forms.Control).ResumeLayout(False)
        CType(Me.c_tenstr0, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_panstr0.ResumeLayout(False)
        CType(Me.c_tenstr1, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_panstr1.ResumeLayout(False)
        Me.c_tabctr_pro.ResumeLayout(False)
        Me.c_tabctr_pro.PerformLayout()
        CType(Me.c_colpro, System.Windows.Forms.Control).ResumeLayout(False)
        CType(Me.c_tenpro0, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_panpro0.ResumeLayout(False)
        Me.c_panpro0.PerformLayout()
        CType(Me.c_tenpro1, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_panpro1.ResumeLayout(False)
        Me.c_panpro1.PerformLayout()
        Me.c_tabctr_cas.ResumeLayout(False)
        Me.c_tabctr_cas.PerformLayout()
        CType(Me.c_colcas, System.Windows.Forms.Control).ResumeLayout(False)
        CType(Me.c_tencas0, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pancas0.ResumeLayout(False)
        CType(Me.c_tencas1, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_pancas1.ResumeLayout(False)
        Me.c_pancas1.PerformLayout()
        CType(Me.c_tencas2, System.Windows.Forms.Control).ResumeLayout(False)
        Me.c_tabcas2.ResumeLayout(False)
        Me.c_tabcas2_sol.ResumeLayout(False)
        Me.c_tabcas2_sol.PerformLayout()
        CType(Me.c_cas_azi_gqifav, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_cas_azi_gqisfa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_cas_azi_gg2fav, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_cas_azi_gg2sfa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_cas_azi_gg1fav, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_cas_azi_gg1sfa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c_tabcas2_ter.ResumeLayout(False)
        Me.c_tabcas2_ter.PerformLayout()
        CType(Me.c_cas_ter_gfi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_cas_ter_ggam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_cas_ter_gcoe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_cas_ter_gqu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_cas_ter_gsu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c_tabcas2_pro.ResumeLayout(False)
        Me.c_tabcas2_pro.PerformLayout()
        Me.c_tabcas2_pal.ResumeLayout(False)
        Me.c_tabcas2_pal.PerformLayout()
        CType(Me.c_cas_pal_gb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_cas_pal_gt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_cas_pal_gs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c_cas_pal_gst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.c_menu.ResumeLayout(False)
        Me.c_menu.PerformLayout()
        Me.c_tool.ResumeLayout(False)
        Me.c_tool.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
