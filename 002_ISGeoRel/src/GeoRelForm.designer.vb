Partial Class GeoRelForm
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice sorgente.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GeoRelForm))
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
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_cmcad_gri = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_cmcad_grix = New System.Windows.Forms.ToolStripTextBox()
        Me.c_cmcad_griy = New System.Windows.Forms.ToolStripTextBox()
        Me.c_cmcad_grix0 = New System.Windows.Forms.ToolStripTextBox()
        Me.c_cmcad_griy0 = New System.Windows.Forms.ToolStripTextBox()
        Me.c_tabcad_rel = New System.Windows.Forms.TabPage()
        Me.c_web = New System.Windows.Forms.WebBrowser()
        Me.c_tabctr = New System.Windows.Forms.TabControl()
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
        Me.c_spt_ds = New OmniaIS.CtrDatiStrumentoSpt()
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
        Me.c_cpt_ds = New OmniaIS.CtrDatiStrumentoCpt()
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
        Me.c_tabctr_par = New System.Windows.Forms.TabPage()
        Me.c_colpar = New OmniaIS.CtrPanColonna()
        Me.c_tenpar0 = New OmniaIS.CtrPanTendina()
        Me.c_panpar0 = New System.Windows.Forms.Panel()
        Me.c_metspt_wiz = New System.Windows.Forms.Button()
        Me.c_metspt = New OmniaIS.CtrGriStringhe()
        Me.c_tenpar1 = New OmniaIS.CtrPanTendina()
        Me.c_panpar1 = New System.Windows.Forms.Panel()
        Me.c_metcpt_wiz = New System.Windows.Forms.Button()
        Me.c_metcpt = New OmniaIS.CtrGriStringhe()
        Me.c_tabctr_ana = New System.Windows.Forms.TabPage()
        Me.c_colana = New OmniaIS.CtrPanColonna()
        Me.c_tenana0 = New OmniaIS.CtrPanTendina()
        Me.c_panana0 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.c_opzscp = New System.Windows.Forms.ComboBox()
        Me.c_opzscc = New System.Windows.Forms.ComboBox()
        Me.c_opzsta = New OmniaIS.CtrIntOpzStatistica()
        Me.c_tenana1 = New OmniaIS.CtrPanTendina()
        Me.c_panana1 = New System.Windows.Forms.Panel()
        Me.c_opzspt = New OmniaIS.CtrIntOpzCalcoloSpt()
        Me.c_tenana2 = New OmniaIS.CtrPanTendina()
        Me.c_panana2 = New System.Windows.Forms.Panel()
        Me.c_opzcpt = New OmniaIS.CtrIntOpzCalcoloCpt()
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
        Me.c_menu_file_esci = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_mod = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_mod_copiamod = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_mod_incollamod = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_imp = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_imp_cmdanntut = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_imp_cmdannult = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.ToolTipHelper = New System.Windows.Forms.ToolTip(Me.components)
        Me.c_msg_box = New OmniaIS.AppMsgMessageBox(Me.components)
        Me.c_salvafile = New System.Windows.Forms.SaveFileDialog()
        Me.c_cmd_coda = New OmniaIS.AppCodaComandi(Me.components)
        Me.c_aprifile = New System.Windows.Forms.OpenFileDialog()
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
        Me.c_tabctr_str.SuspendLayout()
        Me.c_colstr.SuspendLayout()
        Me.c_tenstr0.SuspendLayout()
        Me.c_panstr0.SuspendLayout()
        Me.c_tenstr1.SuspendLayout()
        Me.c_panstr1.SuspendLayout()
        Me.c_tabctr_pro.SuspendLayout()
        Me.c_colpro.SuspendLayout()
        Me.c_tenpro0.SuspendLayout()
        Me.c_panpro0.SuspendLayout()
        Me.c_tenpro1.SuspendLayout()
        Me.c_panpro1.SuspendLayout()
        Me.c_tabctr_par.SuspendLayout()
        Me.c_colpar.SuspendLayout()
        Me.c_tenpar0.SuspendLayout()
        Me.c_panpar0.SuspendLayout()
        Me.c_tenpar1.SuspendLayout()
        Me.c_panpar1.SuspendLayout()
        Me.c_tabctr_ana.SuspendLayout()
        Me.c_colana.SuspendLayout()
        Me.c_tenana0.SuspendLayout()
        Me.c_panana0.SuspendLayout()
        Me.c_tenana1.SuspendLayout()
        Me.c_panana1.SuspendLayout()
        Me.c_tenana2.SuspendLayout()
        Me.c_panana2.SuspendLayout()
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
        Me.c_tscont.ContentPanel.Size = New System.Drawing.Size(978, 681)
        Me.c_tscont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tscont.Location = New System.Drawing.Point(0, 0)
        Me.c_tscont.Name = "c_tscont"
        Me.c_tscont.Size = New System.Drawing.Size(978, 752)
        Me.c_tscont.TabIndex = 2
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
        Me.c_status.TabIndex = 0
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
        Me.c_splcont.Size = New System.Drawing.Size(978, 681)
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
        Me.c_tabcad.Size = New System.Drawing.Size(648, 681)
        Me.c_tabcad.TabIndex = 0
        '
        'c_tabcad_cad
        '
        Me.c_tabcad_cad.Controls.Add(Me.c_cad)
        Me.c_tabcad_cad.Location = New System.Drawing.Point(4, 22)
        Me.c_tabcad_cad.Name = "c_tabcad_cad"
        Me.c_tabcad_cad.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabcad_cad.Size = New System.Drawing.Size(640, 655)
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
        Me.c_cad.Size = New System.Drawing.Size(634, 649)
        Me.c_cad.TabIndex = 0
        '
        'c_cmcad
        '
        Me.c_cmcad.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_cmcad_ott, Me.c_cmcad_rid, Me.ToolStripSeparator2, Me.c_cmcad_zoomin, Me.c_cmcad_zoomout, Me.ToolStripSeparator1, Me.c_cmcad_tra, Me.ToolStripSeparator4, Me.c_cmcad_gri, Me.c_cmcad_grix, Me.c_cmcad_griy, Me.c_cmcad_grix0, Me.c_cmcad_griy0})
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
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(166, 6)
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
        Me.c_tabcad_rel.Size = New System.Drawing.Size(640, 655)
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
        Me.c_web.Size = New System.Drawing.Size(634, 649)
        Me.c_web.TabIndex = 0
        '
        'c_tabctr
        '
        Me.c_tabctr.Controls.Add(Me.c_tabctr_str)
        Me.c_tabctr.Controls.Add(Me.c_tabctr_pro)
        Me.c_tabctr.Controls.Add(Me.c_tabctr_par)
        Me.c_tabctr.Controls.Add(Me.c_tabctr_ana)
        Me.c_tabctr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tabctr.Location = New System.Drawing.Point(0, 0)
        Me.c_tabctr.Name = "c_tabctr"
        Me.c_tabctr.SelectedIndex = 0
        Me.c_tabctr.Size = New System.Drawing.Size(326, 681)
        Me.c_tabctr.TabIndex = 0
        '
        'c_tabctr_str
        '
        Me.c_tabctr_str.AutoScroll = True
        Me.c_tabctr_str.Controls.Add(Me.c_colstr)
        Me.c_tabctr_str.Location = New System.Drawing.Point(4, 22)
        Me.c_tabctr_str.Name = "c_tabctr_str"
        Me.c_tabctr_str.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabctr_str.Size = New System.Drawing.Size(318, 655)
        Me.c_tabctr_str.TabIndex = 0
        Me.c_tabctr_str.Text = "Stratigrafia"
        Me.c_tabctr_str.UseVisualStyleBackColor = True
        '
        'c_colstr
        '
        Me.c_colstr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_colstr.AutoSize = True
        Me.c_colstr.Controls.Add(Me.c_tenstr0)
        Me.c_colstr.Controls.Add(Me.c_tenstr1)
        Me.c_colstr.Location = New System.Drawing.Point(3, 3)
        Me.c_colstr.Name = "c_colstr"
        Me.c_colstr.Size = New System.Drawing.Size(312, 528)
        Me.c_colstr.TabIndex = 5
        '
        'c_tenstr0
        '
        Me.c_tenstr0.Controls.Add(Me.c_panstr0)
        Me.c_tenstr0.Location = New System.Drawing.Point(3, 3)
        Me.c_tenstr0.Name = "c_tenstr0"
        Me.c_tenstr0.PanAttivaPassoAltezza = True
        Me.c_tenstr0.PanImmagine = Nothing
        Me.c_tenstr0.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Riempimento
        Me.c_tenstr0.PanTitolo = "Stratigrafia"
        Me.c_tenstr0.Size = New System.Drawing.Size(306, 350)
        Me.c_tenstr0.TabIndex = 2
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
        Me.c_tenstr1.Controls.Add(Me.c_panstr1)
        Me.c_tenstr1.Location = New System.Drawing.Point(3, 359)
        Me.c_tenstr1.Name = "c_tenstr1"
        Me.c_tenstr1.PanAttivaPassoAltezza = True
        Me.c_tenstr1.PanImmagine = Nothing
        Me.c_tenstr1.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Riempimento
        Me.c_tenstr1.PanTitolo = "Falda"
        Me.c_tenstr1.Size = New System.Drawing.Size(306, 166)
        Me.c_tenstr1.TabIndex = 3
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
        Me.c_tabctr_pro.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabctr_pro.Size = New System.Drawing.Size(318, 655)
        Me.c_tabctr_pro.TabIndex = 1
        Me.c_tabctr_pro.Text = "Prove"
        Me.c_tabctr_pro.UseVisualStyleBackColor = True
        '
        'c_colpro
        '
        Me.c_colpro.AutoSize = True
        Me.c_colpro.Controls.Add(Me.c_tenpro0)
        Me.c_colpro.Controls.Add(Me.c_tenpro1)
        Me.c_colpro.Location = New System.Drawing.Point(3, 3)
        Me.c_colpro.Name = "c_colpro"
        Me.c_colpro.Size = New System.Drawing.Size(292, 0)
        Me.c_colpro.TabIndex = 6
        '
        'c_tenpro0
        '
        Me.c_tenpro0.Controls.Add(Me.c_panpro0)
        Me.c_tenpro0.Location = New System.Drawing.Point(3, 3)
        Me.c_tenpro0.Name = "c_tenpro0"
        Me.c_tenpro0.PanAttivaPassoAltezza = True
        Me.c_tenpro0.PanImmagine = Nothing
        Me.c_tenpro0.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Riempimento
        Me.c_tenpro0.PanTitolo = "Prove SPT"
        Me.c_tenpro0.Size = New System.Drawing.Size(286, 440)
        Me.c_tenpro0.TabIndex = 2
        '
        'c_panpro0
        '
        Me.c_panpro0.Controls.Add(Me.c_spt_ds)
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
        Me.c_panpro0.Size = New System.Drawing.Size(286, 420)
        Me.c_panpro0.TabIndex = 0
        '
        'c_spt_ds
        '
        Me.c_spt_ds.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_spt_ds.Location = New System.Drawing.Point(3, 88)
        Me.c_spt_ds.Name = "c_spt_ds"
        Me.c_spt_ds.Size = New System.Drawing.Size(280, 159)
        Me.c_spt_ds.TabIndex = 13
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
        Me.c_sptl_nome.Size = New System.Drawing.Size(147, 20)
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
        Me.c_spt_svu.Location = New System.Drawing.Point(165, 394)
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
        Me.c_spt.Location = New System.Drawing.Point(3, 253)
        Me.c_spt.Name = "c_spt"
        Me.c_spt.Size = New System.Drawing.Size(280, 135)
        Me.c_spt.TabIndex = 1
        '
        'c_spt_agg
        '
        Me.c_spt_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_spt_agg.Image = CType(resources.GetObject("c_spt_agg.Image"), System.Drawing.Image)
        Me.c_spt_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_spt_agg.Location = New System.Drawing.Point(3, 394)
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
        Me.c_spt_eli.Location = New System.Drawing.Point(84, 394)
        Me.c_spt_eli.Name = "c_spt_eli"
        Me.c_spt_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_spt_eli.TabIndex = 3
        Me.c_spt_eli.Text = "    Elimina"
        Me.c_spt_eli.UseVisualStyleBackColor = True
        '
        'c_tenpro1
        '
        Me.c_tenpro1.Controls.Add(Me.c_panpro1)
        Me.c_tenpro1.Location = New System.Drawing.Point(3, 449)
        Me.c_tenpro1.Name = "c_tenpro1"
        Me.c_tenpro1.PanAttivaPassoAltezza = True
        Me.c_tenpro1.PanImmagine = Nothing
        Me.c_tenpro1.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Riempimento
        Me.c_tenpro1.PanTitolo = "Prove CPT"
        Me.c_tenpro1.Size = New System.Drawing.Size(286, 460)
        Me.c_tenpro1.TabIndex = 3
        '
        'c_panpro1
        '
        Me.c_panpro1.Controls.Add(Me.c_cpt_ds)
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
        Me.c_panpro1.Size = New System.Drawing.Size(286, 440)
        Me.c_panpro1.TabIndex = 0
        '
        'c_cpt_ds
        '
        Me.c_cpt_ds.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cpt_ds.Location = New System.Drawing.Point(3, 88)
        Me.c_cpt_ds.Name = "c_cpt_ds"
        Me.c_cpt_ds.Size = New System.Drawing.Size(280, 184)
        Me.c_cpt_ds.TabIndex = 16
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
        Me.c_cptl_nome.Size = New System.Drawing.Size(147, 20)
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
        Me.c_cpt_svu.Location = New System.Drawing.Point(165, 414)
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
        Me.c_cpt_agg.Location = New System.Drawing.Point(3, 414)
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
        Me.c_cpt_eli.Location = New System.Drawing.Point(84, 414)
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
        Me.c_cpt.Location = New System.Drawing.Point(3, 278)
        Me.c_cpt.Name = "c_cpt"
        Me.c_cpt.Size = New System.Drawing.Size(280, 130)
        Me.c_cpt.TabIndex = 2
        '
        'c_tabctr_par
        '
        Me.c_tabctr_par.AutoScroll = True
        Me.c_tabctr_par.Controls.Add(Me.c_colpar)
        Me.c_tabctr_par.Location = New System.Drawing.Point(4, 22)
        Me.c_tabctr_par.Name = "c_tabctr_par"
        Me.c_tabctr_par.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabctr_par.Size = New System.Drawing.Size(318, 655)
        Me.c_tabctr_par.TabIndex = 2
        Me.c_tabctr_par.Text = "Parametri"
        Me.c_tabctr_par.UseVisualStyleBackColor = True
        '
        'c_colpar
        '
        Me.c_colpar.AutoSize = True
        Me.c_colpar.Controls.Add(Me.c_tenpar0)
        Me.c_colpar.Controls.Add(Me.c_tenpar1)
        Me.c_colpar.Location = New System.Drawing.Point(3, 3)
        Me.c_colpar.Name = "c_colpar"
        Me.c_colpar.Size = New System.Drawing.Size(312, 0)
        Me.c_colpar.TabIndex = 6
        '
        'c_tenpar0
        '
        Me.c_tenpar0.Controls.Add(Me.c_panpar0)
        Me.c_tenpar0.Location = New System.Drawing.Point(3, 3)
        Me.c_tenpar0.Name = "c_tenpar0"
        Me.c_tenpar0.PanAttivaPassoAltezza = True
        Me.c_tenpar0.PanImmagine = Nothing
        Me.c_tenpar0.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Riempimento
        Me.c_tenpar0.PanTitolo = "Correlazioni con Prove SPT"
        Me.c_tenpar0.Size = New System.Drawing.Size(306, 280)
        Me.c_tenpar0.TabIndex = 3
        '
        'c_panpar0
        '
        Me.c_panpar0.Controls.Add(Me.c_metspt_wiz)
        Me.c_panpar0.Controls.Add(Me.c_metspt)
        Me.c_panpar0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panpar0.Location = New System.Drawing.Point(0, 20)
        Me.c_panpar0.Name = "c_panpar0"
        Me.c_panpar0.Size = New System.Drawing.Size(306, 260)
        Me.c_panpar0.TabIndex = 0
        '
        'c_metspt_wiz
        '
        Me.c_metspt_wiz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_metspt_wiz.Image = CType(resources.GetObject("c_metspt_wiz.Image"), System.Drawing.Image)
        Me.c_metspt_wiz.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_metspt_wiz.Location = New System.Drawing.Point(3, 234)
        Me.c_metspt_wiz.Name = "c_metspt_wiz"
        Me.c_metspt_wiz.Size = New System.Drawing.Size(301, 23)
        Me.c_metspt_wiz.TabIndex = 12
        Me.c_metspt_wiz.Text = "Proponi le correlazioni da utilizzare"
        Me.c_metspt_wiz.UseVisualStyleBackColor = True
        '
        'c_metspt
        '
        Me.c_metspt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_metspt.AutoScroll = True
        Me.c_metspt.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_metspt.BackColor = System.Drawing.SystemColors.Window
        Me.c_metspt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_metspt.GriBloccaIntestazione = True
        Me.c_metspt.GriStessaUnita = True
        Me.c_metspt.Location = New System.Drawing.Point(3, 3)
        Me.c_metspt.Name = "c_metspt"
        Me.c_metspt.Size = New System.Drawing.Size(300, 225)
        Me.c_metspt.TabIndex = 2
        '
        'c_tenpar1
        '
        Me.c_tenpar1.Controls.Add(Me.c_panpar1)
        Me.c_tenpar1.Location = New System.Drawing.Point(3, 289)
        Me.c_tenpar1.Name = "c_tenpar1"
        Me.c_tenpar1.PanAttivaPassoAltezza = True
        Me.c_tenpar1.PanImmagine = Nothing
        Me.c_tenpar1.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Riempimento
        Me.c_tenpar1.PanTitolo = "Correlazioni con Prove CPT"
        Me.c_tenpar1.Size = New System.Drawing.Size(306, 280)
        Me.c_tenpar1.TabIndex = 4
        '
        'c_panpar1
        '
        Me.c_panpar1.Controls.Add(Me.c_metcpt_wiz)
        Me.c_panpar1.Controls.Add(Me.c_metcpt)
        Me.c_panpar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panpar1.Location = New System.Drawing.Point(0, 20)
        Me.c_panpar1.Name = "c_panpar1"
        Me.c_panpar1.Size = New System.Drawing.Size(306, 260)
        Me.c_panpar1.TabIndex = 0
        '
        'c_metcpt_wiz
        '
        Me.c_metcpt_wiz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_metcpt_wiz.Image = CType(resources.GetObject("c_metcpt_wiz.Image"), System.Drawing.Image)
        Me.c_metcpt_wiz.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_metcpt_wiz.Location = New System.Drawing.Point(3, 234)
        Me.c_metcpt_wiz.Name = "c_metcpt_wiz"
        Me.c_metcpt_wiz.Size = New System.Drawing.Size(301, 23)
        Me.c_metcpt_wiz.TabIndex = 12
        Me.c_metcpt_wiz.Text = "Proponi le correlazioni da utilizzare"
        Me.c_metcpt_wiz.UseVisualStyleBackColor = True
        '
        'c_metcpt
        '
        Me.c_metcpt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_metcpt.AutoScroll = True
        Me.c_metcpt.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_metcpt.BackColor = System.Drawing.SystemColors.Window
        Me.c_metcpt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_metcpt.GriBloccaIntestazione = True
        Me.c_metcpt.GriStessaUnita = True
        Me.c_metcpt.Location = New System.Drawing.Point(3, 3)
        Me.c_metcpt.Name = "c_metcpt"
        Me.c_metcpt.Size = New System.Drawing.Size(300, 225)
        Me.c_metcpt.TabIndex = 2
        '
        'c_tabctr_ana
        '
        Me.c_tabctr_ana.Controls.Add(Me.c_colana)
        Me.c_tabctr_ana.Location = New System.Drawing.Point(4, 22)
        Me.c_tabctr_ana.Name = "c_tabctr_ana"
        Me.c_tabctr_ana.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabctr_ana.Size = New System.Drawing.Size(318, 655)
        Me.c_tabctr_ana.TabIndex = 3
        Me.c_tabctr_ana.Text = "Analisi"
        Me.c_tabctr_ana.UseVisualStyleBackColor = True
        '
        'c_colana
        '
        Me.c_colana.AutoSize = True
        Me.c_colana.Controls.Add(Me.c_tenana0)
        Me.c_colana.Controls.Add(Me.c_tenana1)
        Me.c_colana.Controls.Add(Me.c_tenana2)
        Me.c_colana.Location = New System.Drawing.Point(3, 3)
        Me.c_colana.Name = "c_colana"
        Me.c_colana.Size = New System.Drawing.Size(312, 0)
        Me.c_colana.TabIndex = 7
        '
        'c_tenana0
        '
        Me.c_tenana0.Controls.Add(Me.c_panana0)
        Me.c_tenana0.Location = New System.Drawing.Point(3, 3)
        Me.c_tenana0.Name = "c_tenana0"
        Me.c_tenana0.PanAttivaPassoAltezza = True
        Me.c_tenana0.PanImmagine = Nothing
        Me.c_tenana0.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Riempimento
        Me.c_tenana0.PanTitolo = "Analisi statistica"
        Me.c_tenana0.Size = New System.Drawing.Size(306, 289)
        Me.c_tenana0.TabIndex = 5
        '
        'c_panana0
        '
        Me.c_panana0.Controls.Add(Me.Label2)
        Me.c_panana0.Controls.Add(Me.Label1)
        Me.c_panana0.Controls.Add(Me.c_opzscp)
        Me.c_panana0.Controls.Add(Me.c_opzscc)
        Me.c_panana0.Controls.Add(Me.c_opzsta)
        Me.c_panana0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panana0.Location = New System.Drawing.Point(0, 20)
        Me.c_panana0.Name = "c_panana0"
        Me.c_panana0.Size = New System.Drawing.Size(306, 269)
        Me.c_panana0.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Scelta tra prove:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Scelta tra correlazioni:"
        '
        'c_opzscp
        '
        Me.c_opzscp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_opzscp.FormattingEnabled = True
        Me.c_opzscp.Location = New System.Drawing.Point(132, 30)
        Me.c_opzscp.Name = "c_opzscp"
        Me.c_opzscp.Size = New System.Drawing.Size(171, 21)
        Me.c_opzscp.TabIndex = 2
        '
        'c_opzscc
        '
        Me.c_opzscc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_opzscc.FormattingEnabled = True
        Me.c_opzscc.Location = New System.Drawing.Point(132, 3)
        Me.c_opzscc.Name = "c_opzscc"
        Me.c_opzscc.Size = New System.Drawing.Size(171, 21)
        Me.c_opzscc.TabIndex = 1
        '
        'c_opzsta
        '
        Me.c_opzsta.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_opzsta.Location = New System.Drawing.Point(3, 57)
        Me.c_opzsta.Name = "c_opzsta"
        Me.c_opzsta.Size = New System.Drawing.Size(300, 209)
        Me.c_opzsta.TabIndex = 0
        '
        'c_tenana1
        '
        Me.c_tenana1.Controls.Add(Me.c_panana1)
        Me.c_tenana1.Location = New System.Drawing.Point(3, 298)
        Me.c_tenana1.Name = "c_tenana1"
        Me.c_tenana1.PanAttivaPassoAltezza = True
        Me.c_tenana1.PanImmagine = Nothing
        Me.c_tenana1.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Riempimento
        Me.c_tenana1.PanTitolo = "Correzioni SPT"
        Me.c_tenana1.Size = New System.Drawing.Size(306, 163)
        Me.c_tenana1.TabIndex = 3
        '
        'c_panana1
        '
        Me.c_panana1.Controls.Add(Me.c_opzspt)
        Me.c_panana1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panana1.Location = New System.Drawing.Point(0, 20)
        Me.c_panana1.Name = "c_panana1"
        Me.c_panana1.Size = New System.Drawing.Size(306, 143)
        Me.c_panana1.TabIndex = 0
        '
        'c_opzspt
        '
        Me.c_opzspt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_opzspt.Location = New System.Drawing.Point(3, 3)
        Me.c_opzspt.Name = "c_opzspt"
        Me.c_opzspt.Size = New System.Drawing.Size(300, 136)
        Me.c_opzspt.TabIndex = 0
        '
        'c_tenana2
        '
        Me.c_tenana2.Controls.Add(Me.c_panana2)
        Me.c_tenana2.Location = New System.Drawing.Point(3, 467)
        Me.c_tenana2.Name = "c_tenana2"
        Me.c_tenana2.PanAttivaPassoAltezza = True
        Me.c_tenana2.PanImmagine = Nothing
        Me.c_tenana2.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Riempimento
        Me.c_tenana2.PanTitolo = "Correzioni CPT"
        Me.c_tenana2.Size = New System.Drawing.Size(306, 107)
        Me.c_tenana2.TabIndex = 4
        '
        'c_panana2
        '
        Me.c_panana2.Controls.Add(Me.c_opzcpt)
        Me.c_panana2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panana2.Location = New System.Drawing.Point(0, 20)
        Me.c_panana2.Name = "c_panana2"
        Me.c_panana2.Size = New System.Drawing.Size(306, 87)
        Me.c_panana2.TabIndex = 0
        '
        'c_opzcpt
        '
        Me.c_opzcpt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_opzcpt.Location = New System.Drawing.Point(3, 3)
        Me.c_opzcpt.Name = "c_opzcpt"
        Me.c_opzcpt.Size = New System.Drawing.Size(300, 81)
        Me.c_opzcpt.TabIndex = 0
        '
        'c_menu
        '
        Me.c_menu.Dock = System.Windows.Forms.DockStyle.None
        Me.c_menu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.c_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_menu_file, Me.c_menu_mod, Me.c_menu_imp, Me.c_menu_info})
        Me.c_menu.Location = New System.Drawing.Point(0, 0)
        Me.c_menu.Name = "c_menu"
        Me.c_menu.Size = New System.Drawing.Size(978, 24)
        Me.c_menu.TabIndex = 0
        Me.c_menu.Text = "MenuStrip1"
        '
        'c_menu_file
        '
        Me.c_menu_file.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_menu_file_nuovo, Me.c_menu_file_apri, Me.c_menu_sep0, Me.c_menu_file_salva, Me.c_menu_file_salva_cn, Me.c_menu_sep1, Me.c_menu_file_crearel, Me.c_menu_file_stampa, Me.c_menu_file_antestam, Me.c_menu_sep2, Me.c_menu_file_esci})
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
        Me.c_menu_file_nuovo.Size = New System.Drawing.Size(185, 22)
        Me.c_menu_file_nuovo.Text = "&Nuovo"
        '
        'c_menu_file_apri
        '
        Me.c_menu_file_apri.Image = CType(resources.GetObject("c_menu_file_apri.Image"), System.Drawing.Image)
        Me.c_menu_file_apri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_file_apri.Name = "c_menu_file_apri"
        Me.c_menu_file_apri.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.c_menu_file_apri.Size = New System.Drawing.Size(185, 22)
        Me.c_menu_file_apri.Text = "&Apri"
        '
        'c_menu_sep0
        '
        Me.c_menu_sep0.Name = "c_menu_sep0"
        Me.c_menu_sep0.Size = New System.Drawing.Size(182, 6)
        '
        'c_menu_file_salva
        '
        Me.c_menu_file_salva.Image = CType(resources.GetObject("c_menu_file_salva.Image"), System.Drawing.Image)
        Me.c_menu_file_salva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_file_salva.Name = "c_menu_file_salva"
        Me.c_menu_file_salva.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.c_menu_file_salva.Size = New System.Drawing.Size(185, 22)
        Me.c_menu_file_salva.Text = "&Salva"
        '
        'c_menu_file_salva_cn
        '
        Me.c_menu_file_salva_cn.Name = "c_menu_file_salva_cn"
        Me.c_menu_file_salva_cn.Size = New System.Drawing.Size(185, 22)
        Me.c_menu_file_salva_cn.Text = "Salva &con nome"
        '
        'c_menu_sep1
        '
        Me.c_menu_sep1.Name = "c_menu_sep1"
        Me.c_menu_sep1.Size = New System.Drawing.Size(182, 6)
        '
        'c_menu_file_crearel
        '
        Me.c_menu_file_crearel.Image = CType(resources.GetObject("c_menu_file_crearel.Image"), System.Drawing.Image)
        Me.c_menu_file_crearel.Name = "c_menu_file_crearel"
        Me.c_menu_file_crearel.Size = New System.Drawing.Size(185, 22)
        Me.c_menu_file_crearel.Text = "Crea relazione"
        '
        'c_menu_file_stampa
        '
        Me.c_menu_file_stampa.Image = CType(resources.GetObject("c_menu_file_stampa.Image"), System.Drawing.Image)
        Me.c_menu_file_stampa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_file_stampa.Name = "c_menu_file_stampa"
        Me.c_menu_file_stampa.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.c_menu_file_stampa.Size = New System.Drawing.Size(185, 22)
        Me.c_menu_file_stampa.Text = "&Stampa"
        '
        'c_menu_file_antestam
        '
        Me.c_menu_file_antestam.Image = CType(resources.GetObject("c_menu_file_antestam.Image"), System.Drawing.Image)
        Me.c_menu_file_antestam.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_file_antestam.Name = "c_menu_file_antestam"
        Me.c_menu_file_antestam.Size = New System.Drawing.Size(185, 22)
        Me.c_menu_file_antestam.Text = "&Anteprima di stampa"
        '
        'c_menu_sep2
        '
        Me.c_menu_sep2.Name = "c_menu_sep2"
        Me.c_menu_sep2.Size = New System.Drawing.Size(182, 6)
        '
        'c_menu_file_esci
        '
        Me.c_menu_file_esci.Name = "c_menu_file_esci"
        Me.c_menu_file_esci.Size = New System.Drawing.Size(185, 22)
        Me.c_menu_file_esci.Text = "&Esci"
        '
        'c_menu_mod
        '
        Me.c_menu_mod.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_menu_mod_copiamod, Me.c_menu_mod_incollamod})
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
        Me.c_menu_mod_copiamod.Size = New System.Drawing.Size(159, 22)
        Me.c_menu_mod_copiamod.Text = "&Copia"
        '
        'c_menu_mod_incollamod
        '
        Me.c_menu_mod_incollamod.Image = CType(resources.GetObject("c_menu_mod_incollamod.Image"), System.Drawing.Image)
        Me.c_menu_mod_incollamod.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_mod_incollamod.Name = "c_menu_mod_incollamod"
        Me.c_menu_mod_incollamod.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.c_menu_mod_incollamod.Size = New System.Drawing.Size(159, 22)
        Me.c_menu_mod_incollamod.Text = "&Incolla"
        '
        'c_menu_imp
        '
        Me.c_menu_imp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_menu_imp_cmdanntut, Me.c_menu_imp_cmdannult, Me.ToolStripSeparator7, Me.c_menu_imp_person, Me.c_menu_imp_opzioni, Me.c_menu_imp_opzrel})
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
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(165, 6)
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
        'c_cmd_coda
        '
        Me.c_cmd_coda.NumeroMax = 2
        '
        'c_aprifile
        '
        Me.c_aprifile.FileName = "OpenFileDialog1"
        '
        'GeoRelForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(978, 752)
        Me.Controls.Add(Me.c_tscont)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.c_menu
        Me.Name = "GeoRelForm"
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
        Me.c_tabctr_str.ResumeLayout(False)
        Me.c_tabctr_str.PerformLayout()
        Me.c_colstr.ResumeLayout(False)
        Me.c_tenstr0.ResumeLayout(False)
        Me.c_panstr0.ResumeLayout(False)
        Me.c_tenstr1.ResumeLayout(False)
        Me.c_panstr1.ResumeLayout(False)
        Me.c_tabctr_pro.ResumeLayout(False)
        Me.c_tabctr_pro.PerformLayout()
        Me.c_colpro.ResumeLayout(False)
        Me.c_tenpro0.ResumeLayout(False)
        Me.c_panpro0.ResumeLayout(False)
        Me.c_panpro0.PerformLayout()
        Me.c_tenpro1.ResumeLayout(False)
        Me.c_panpro1.ResumeLayout(False)
        Me.c_panpro1.PerformLayout()
        Me.c_tabctr_par.ResumeLayout(False)
        Me.c_tabctr_par.PerformLayout()
        Me.c_colpar.ResumeLayout(False)
        Me.c_tenpar0.ResumeLayout(False)
        Me.c_panpar0.ResumeLayout(False)
        Me.c_tenpar1.ResumeLayout(False)
        Me.c_panpar1.ResumeLayout(False)
        Me.c_tabctr_ana.ResumeLayout(False)
        Me.c_tabctr_ana.PerformLayout()
        Me.c_colana.ResumeLayout(False)
        Me.c_tenana0.ResumeLayout(False)
        Me.c_panana0.ResumeLayout(False)
        Me.c_panana0.PerformLayout()
        Me.c_tenana1.ResumeLayout(False)
        Me.c_panana1.ResumeLayout(False)
        Me.c_tenana2.ResumeLayout(False)
        Me.c_panana2.ResumeLayout(False)
        Me.c_menu.ResumeLayout(False)
        Me.c_menu.PerformLayout()
        Me.c_tool.ResumeLayout(False)
        Me.c_tool.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
