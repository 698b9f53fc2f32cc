Partial Class CedoGranForm
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CedoGranForm))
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
        Me.c_tabctr_str = New System.Windows.Forms.TabPage()
        Me.c_colter = New OmniaIS.CtrPanColonna()
        Me.c_tenter0 = New OmniaIS.CtrPanTendina()
        Me.c_panter0 = New System.Windows.Forms.Panel()
        Me.c_str_esp = New System.Windows.Forms.Button()
        Me.c_str_imp = New System.Windows.Forms.Button()
        Me.c_str_svu = New System.Windows.Forms.Button()
        Me.c_stra = New OmniaIS.CtrGriStringhe()
        Me.c_str_agg = New System.Windows.Forms.Button()
        Me.c_str_eli = New System.Windows.Forms.Button()
        Me.c_tenter1 = New OmniaIS.CtrPanTendina()
        Me.c_panter1 = New System.Windows.Forms.Panel()
        Me.c_fal_svu = New System.Windows.Forms.Button()
        Me.c_fal_agg = New System.Windows.Forms.Button()
        Me.c_fal_eli = New System.Windows.Forms.Button()
        Me.c_fald = New OmniaIS.CtrGriStringhe()
        Me.c_tenter2 = New OmniaIS.CtrPanTendina()
        Me.c_panter2 = New System.Windows.Forms.Panel()
        Me.c_spt_esp = New System.Windows.Forms.Button()
        Me.c_spt_imp = New System.Windows.Forms.Button()
        Me.c_spt = New OmniaIS.CtrGriStringhe()
        Me.c_spt_svu = New System.Windows.Forms.Button()
        Me.c_spt_agg = New System.Windows.Forms.Button()
        Me.c_spt_eli = New System.Windows.Forms.Button()
        Me.c_tenter3 = New OmniaIS.CtrPanTendina()
        Me.c_panter3 = New System.Windows.Forms.Panel()
        Me.c_cpt_esp = New System.Windows.Forms.Button()
        Me.c_cpt_imp = New System.Windows.Forms.Button()
        Me.c_cpt_svu = New System.Windows.Forms.Button()
        Me.c_cpt = New OmniaIS.CtrGriStringhe()
        Me.c_cpt_eli = New System.Windows.Forms.Button()
        Me.c_cpt_agg = New System.Windows.Forms.Button()
        Me.c_tabctr_fon = New System.Windows.Forms.TabPage()
        Me.c_colfon = New OmniaIS.CtrPanColonna()
        Me.c_tenfon0 = New OmniaIS.CtrPanTendina()
        Me.c_panfon0 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.c_fon_h = New OmniaIS.CtrNumero()
        Me.c_fon_d = New OmniaIS.CtrNumero()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.c_fon_fo1 = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.c_fon_fo0 = New System.Windows.Forms.RadioButton()
        Me.c_fon_x0 = New OmniaIS.CtrNumero()
        Me.c_fon_z0 = New OmniaIS.CtrNumero()
        Me.c_fon_ly = New OmniaIS.CtrNumero()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.c_fon_bx = New OmniaIS.CtrNumero()
        Me.c_tenfon1 = New OmniaIS.CtrPanTendina()
        Me.c_panfon1 = New System.Windows.Forms.Panel()
        Me.c_sol_svu = New System.Windows.Forms.Button()
        Me.c_sol = New OmniaIS.CtrGriStringhe()
        Me.c_sol_agg = New System.Windows.Forms.Button()
        Me.c_sol_eli = New System.Windows.Forms.Button()
        Me.c_tabctr_alt = New System.Windows.Forms.TabPage()
        Me.c_colcal = New OmniaIS.CtrPanColonna()
        Me.c_tencal0 = New OmniaIS.CtrPanTendina()
        Me.c_pancal0 = New System.Windows.Forms.Panel()
        Me.c_cml_val = New OmniaIS.CtrNumero()
        Me.c_cml_ver = New System.Windows.Forms.CheckBox()
        Me.c_cmi_val = New OmniaIS.CtrNumero()
        Me.c_cmi_ver = New System.Windows.Forms.CheckBox()
        Me.c_idpsm = New System.Windows.Forms.CheckBox()
        Me.c_tencal1 = New OmniaIS.CtrPanTendina()
        Me.c_pancal1 = New System.Windows.Forms.Panel()
        Me.c_mbur_spi = New System.Windows.Forms.CheckBox()
        Me.c_mbur_spi_zi = New OmniaIS.CtrNumero()
        Me.c_mbur_usa = New System.Windows.Forms.CheckBox()
        Me.c_mbur_aft_a = New OmniaIS.CtrNumero()
        Me.c_mbur_afs = New System.Windows.Forms.CheckBox()
        Me.c_mbur_afh_h = New OmniaIS.CtrNumero()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.c_mbur_afh = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.c_mbur_actp = New System.Windows.Forms.CheckBox()
        Me.c_mbur_aft = New System.Windows.Forms.CheckBox()
        Me.c_mbur_cci = New System.Windows.Forms.CheckBox()
        Me.c_tencal2 = New OmniaIS.CtrPanTendina()
        Me.c_pancal2 = New System.Windows.Forms.Panel()
        Me.c_msch_usa = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.c_msch_ac2 = New System.Windows.Forms.CheckBox()
        Me.c_msch_ac2_a = New OmniaIS.CtrNumero()
        Me.c_msch_dz = New OmniaIS.CtrNumero()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.c_msch_crs = New OmniaIS.CtrNumero()
        Me.c_tencal3 = New OmniaIS.CtrPanTendina()
        Me.c_pancal3 = New System.Windows.Forms.Panel()
        Me.c_mber_usa = New System.Windows.Forms.CheckBox()
        Me.c_mber_tsab = New System.Windows.Forms.ComboBox()
        Me.c_mber_metdr = New System.Windows.Forms.ComboBox()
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
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_menu_file_esci = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_mod = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_mod_copiamod = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_mod_incollamod = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_imp = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_imp_cmdanntut = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_imp_cmdannult = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_menu_imp_person = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_imp_opzioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_imp_opzrel = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_imp_opzdol3d = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.c_tabctr_str.SuspendLayout()
        Me.c_colter.SuspendLayout()
        Me.c_tenter0.SuspendLayout()
        Me.c_panter0.SuspendLayout()
        Me.c_tenter1.SuspendLayout()
        Me.c_panter1.SuspendLayout()
        Me.c_tenter2.SuspendLayout()
        Me.c_panter2.SuspendLayout()
        Me.c_tenter3.SuspendLayout()
        Me.c_panter3.SuspendLayout()
        Me.c_tabctr_fon.SuspendLayout()
        Me.c_colfon.SuspendLayout()
        Me.c_tenfon0.SuspendLayout()
        Me.c_panfon0.SuspendLayout()
        Me.c_tenfon1.SuspendLayout()
        Me.c_panfon1.SuspendLayout()
        Me.c_tabctr_alt.SuspendLayout()
        Me.c_colcal.SuspendLayout()
        Me.c_tencal0.SuspendLayout()
        Me.c_pancal0.SuspendLayout()
        Me.c_tencal1.SuspendLayout()
        Me.c_pancal1.SuspendLayout()
        Me.c_tencal2.SuspendLayout()
        Me.c_pancal2.SuspendLayout()
        Me.c_tencal3.SuspendLayout()
        Me.c_pancal3.SuspendLayout()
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
        Me.c_tscont.ContentPanel.Size = New System.Drawing.Size(1058, 676)
        Me.c_tscont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tscont.Location = New System.Drawing.Point(0, 0)
        Me.c_tscont.Name = "c_tscont"
        Me.c_tscont.Size = New System.Drawing.Size(1058, 747)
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
        Me.c_status.Size = New System.Drawing.Size(1058, 22)
        Me.c_status.TabIndex = 0
        '
        'c_status_info
        '
        Me.c_status_info.Name = "c_status_info"
        Me.c_status_info.Size = New System.Drawing.Size(1043, 17)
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
        Me.c_splcont.Size = New System.Drawing.Size(1058, 676)
        Me.c_splcont.SplitterDistance = 710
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
        Me.c_tabcad.Size = New System.Drawing.Size(710, 676)
        Me.c_tabcad.TabIndex = 1
        '
        'c_tabcad_cad
        '
        Me.c_tabcad_cad.Controls.Add(Me.c_cad)
        Me.c_tabcad_cad.Location = New System.Drawing.Point(4, 22)
        Me.c_tabcad_cad.Name = "c_tabcad_cad"
        Me.c_tabcad_cad.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabcad_cad.Size = New System.Drawing.Size(702, 650)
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
        Me.c_cad.Size = New System.Drawing.Size(696, 644)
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
        Me.c_tabcad_rel.Size = New System.Drawing.Size(702, 650)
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
        Me.c_web.Size = New System.Drawing.Size(696, 644)
        Me.c_web.TabIndex = 0
        '
        'c_tabctr
        '
        Me.c_tabctr.Controls.Add(Me.c_tabctr_str)
        Me.c_tabctr.Controls.Add(Me.c_tabctr_fon)
        Me.c_tabctr.Controls.Add(Me.c_tabctr_alt)
        Me.c_tabctr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tabctr.Location = New System.Drawing.Point(0, 0)
        Me.c_tabctr.Name = "c_tabctr"
        Me.c_tabctr.SelectedIndex = 0
        Me.c_tabctr.Size = New System.Drawing.Size(344, 676)
        Me.c_tabctr.TabIndex = 0
        '
        'c_tabctr_str
        '
        Me.c_tabctr_str.AutoScroll = True
        Me.c_tabctr_str.Controls.Add(Me.c_colter)
        Me.c_tabctr_str.Location = New System.Drawing.Point(4, 22)
        Me.c_tabctr_str.Name = "c_tabctr_str"
        Me.c_tabctr_str.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabctr_str.Size = New System.Drawing.Size(336, 650)
        Me.c_tabctr_str.TabIndex = 0
        Me.c_tabctr_str.Text = "Terreno"
        Me.c_tabctr_str.UseVisualStyleBackColor = True
        '
        'c_colter
        '
        Me.c_colter.AutoSize = True
        Me.c_colter.Controls.Add(Me.c_tenter0)
        Me.c_colter.Controls.Add(Me.c_tenter1)
        Me.c_colter.Controls.Add(Me.c_tenter2)
        Me.c_colter.Controls.Add(Me.c_tenter3)
        Me.c_colter.Location = New System.Drawing.Point(3, 3)
        Me.c_colter.Name = "c_colter"
        Me.c_colter.Size = New System.Drawing.Size(330, 920)
        Me.c_colter.TabIndex = 9
        '
        'c_tenter0
        '
        Me.c_tenter0.Controls.Add(Me.c_panter0)
        Me.c_tenter0.Location = New System.Drawing.Point(3, 3)
        Me.c_tenter0.Name = "c_tenter0"
        Me.c_tenter0.PanImmagine = Nothing
        Me.c_tenter0.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Folder
        Me.c_tenter0.PanTitolo = "Terreno"
        Me.c_tenter0.Size = New System.Drawing.Size(324, 350)
        Me.c_tenter0.TabIndex = 0
        '
        'c_panter0
        '
        Me.c_panter0.Controls.Add(Me.c_str_esp)
        Me.c_panter0.Controls.Add(Me.c_str_imp)
        Me.c_panter0.Controls.Add(Me.c_str_svu)
        Me.c_panter0.Controls.Add(Me.c_stra)
        Me.c_panter0.Controls.Add(Me.c_str_agg)
        Me.c_panter0.Controls.Add(Me.c_str_eli)
        Me.c_panter0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panter0.Location = New System.Drawing.Point(0, 20)
        Me.c_panter0.Name = "c_panter0"
        Me.c_panter0.Size = New System.Drawing.Size(324, 330)
        Me.c_panter0.TabIndex = 0
        '
        'c_str_esp
        '
        Me.c_str_esp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_str_esp.Image = CType(resources.GetObject("c_str_esp.Image"), System.Drawing.Image)
        Me.c_str_esp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_str_esp.Location = New System.Drawing.Point(84, 304)
        Me.c_str_esp.Name = "c_str_esp"
        Me.c_str_esp.Size = New System.Drawing.Size(75, 23)
        Me.c_str_esp.TabIndex = 12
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
        Me.c_str_imp.TabIndex = 11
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
        Me.c_str_svu.TabIndex = 10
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
        Me.c_stra.Size = New System.Drawing.Size(318, 266)
        Me.c_stra.TabIndex = 7
        '
        'c_str_agg
        '
        Me.c_str_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_str_agg.Image = CType(resources.GetObject("c_str_agg.Image"), System.Drawing.Image)
        Me.c_str_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_str_agg.Location = New System.Drawing.Point(3, 275)
        Me.c_str_agg.Name = "c_str_agg"
        Me.c_str_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_str_agg.TabIndex = 8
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
        Me.c_str_eli.TabIndex = 9
        Me.c_str_eli.Text = "    Elimina"
        Me.c_str_eli.UseVisualStyleBackColor = True
        '
        'c_tenter1
        '
        Me.c_tenter1.Controls.Add(Me.c_panter1)
        Me.c_tenter1.Location = New System.Drawing.Point(3, 359)
        Me.c_tenter1.Name = "c_tenter1"
        Me.c_tenter1.PanImmagine = Nothing
        Me.c_tenter1.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Folder
        Me.c_tenter1.PanTitolo = "Falda"
        Me.c_tenter1.Size = New System.Drawing.Size(324, 166)
        Me.c_tenter1.TabIndex = 0
        '
        'c_panter1
        '
        Me.c_panter1.Controls.Add(Me.c_fal_svu)
        Me.c_panter1.Controls.Add(Me.c_fal_agg)
        Me.c_panter1.Controls.Add(Me.c_fal_eli)
        Me.c_panter1.Controls.Add(Me.c_fald)
        Me.c_panter1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panter1.Location = New System.Drawing.Point(0, 20)
        Me.c_panter1.Name = "c_panter1"
        Me.c_panter1.Size = New System.Drawing.Size(324, 146)
        Me.c_panter1.TabIndex = 1
        '
        'c_fal_svu
        '
        Me.c_fal_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_fal_svu.Image = CType(resources.GetObject("c_fal_svu.Image"), System.Drawing.Image)
        Me.c_fal_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_fal_svu.Location = New System.Drawing.Point(165, 120)
        Me.c_fal_svu.Name = "c_fal_svu"
        Me.c_fal_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_fal_svu.TabIndex = 10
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
        Me.c_fal_agg.TabIndex = 8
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
        Me.c_fal_eli.TabIndex = 9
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
        Me.c_fald.Size = New System.Drawing.Size(318, 111)
        Me.c_fald.TabIndex = 7
        '
        'c_tenter2
        '
        Me.c_tenter2.Controls.Add(Me.c_panter2)
        Me.c_tenter2.Location = New System.Drawing.Point(3, 531)
        Me.c_tenter2.Name = "c_tenter2"
        Me.c_tenter2.PanAttivaPassoAltezza = True
        Me.c_tenter2.PanImmagine = Nothing
        Me.c_tenter2.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Folder
        Me.c_tenter2.PanTitolo = "Prova SPT"
        Me.c_tenter2.Size = New System.Drawing.Size(324, 190)
        Me.c_tenter2.TabIndex = 0
        '
        'c_panter2
        '
        Me.c_panter2.Controls.Add(Me.c_spt_esp)
        Me.c_panter2.Controls.Add(Me.c_spt_imp)
        Me.c_panter2.Controls.Add(Me.c_spt)
        Me.c_panter2.Controls.Add(Me.c_spt_svu)
        Me.c_panter2.Controls.Add(Me.c_spt_agg)
        Me.c_panter2.Controls.Add(Me.c_spt_eli)
        Me.c_panter2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panter2.Location = New System.Drawing.Point(0, 20)
        Me.c_panter2.Name = "c_panter2"
        Me.c_panter2.Size = New System.Drawing.Size(324, 170)
        Me.c_panter2.TabIndex = 1
        '
        'c_spt_esp
        '
        Me.c_spt_esp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_spt_esp.Image = CType(resources.GetObject("c_spt_esp.Image"), System.Drawing.Image)
        Me.c_spt_esp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_spt_esp.Location = New System.Drawing.Point(84, 144)
        Me.c_spt_esp.Name = "c_spt_esp"
        Me.c_spt_esp.Size = New System.Drawing.Size(75, 23)
        Me.c_spt_esp.TabIndex = 14
        Me.c_spt_esp.Text = "    Esporta"
        Me.c_spt_esp.UseVisualStyleBackColor = True
        '
        'c_spt_imp
        '
        Me.c_spt_imp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_spt_imp.Image = CType(resources.GetObject("c_spt_imp.Image"), System.Drawing.Image)
        Me.c_spt_imp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_spt_imp.Location = New System.Drawing.Point(3, 144)
        Me.c_spt_imp.Name = "c_spt_imp"
        Me.c_spt_imp.Size = New System.Drawing.Size(75, 23)
        Me.c_spt_imp.TabIndex = 13
        Me.c_spt_imp.Text = "    Importa"
        Me.c_spt_imp.UseVisualStyleBackColor = True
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
        Me.c_spt.Location = New System.Drawing.Point(3, 3)
        Me.c_spt.Name = "c_spt"
        Me.c_spt.Size = New System.Drawing.Size(318, 106)
        Me.c_spt.TabIndex = 0
        '
        'c_spt_svu
        '
        Me.c_spt_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_spt_svu.Image = CType(resources.GetObject("c_spt_svu.Image"), System.Drawing.Image)
        Me.c_spt_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_spt_svu.Location = New System.Drawing.Point(165, 115)
        Me.c_spt_svu.Name = "c_spt_svu"
        Me.c_spt_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_spt_svu.TabIndex = 6
        Me.c_spt_svu.Text = "    Svuota"
        Me.c_spt_svu.UseVisualStyleBackColor = True
        '
        'c_spt_agg
        '
        Me.c_spt_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_spt_agg.Image = CType(resources.GetObject("c_spt_agg.Image"), System.Drawing.Image)
        Me.c_spt_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_spt_agg.Location = New System.Drawing.Point(3, 115)
        Me.c_spt_agg.Name = "c_spt_agg"
        Me.c_spt_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_spt_agg.TabIndex = 1
        Me.c_spt_agg.Text = "    Aggiungi"
        Me.c_spt_agg.UseVisualStyleBackColor = True
        '
        'c_spt_eli
        '
        Me.c_spt_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_spt_eli.Image = CType(resources.GetObject("c_spt_eli.Image"), System.Drawing.Image)
        Me.c_spt_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_spt_eli.Location = New System.Drawing.Point(84, 115)
        Me.c_spt_eli.Name = "c_spt_eli"
        Me.c_spt_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_spt_eli.TabIndex = 2
        Me.c_spt_eli.Text = "    Elimina"
        Me.c_spt_eli.UseVisualStyleBackColor = True
        '
        'c_tenter3
        '
        Me.c_tenter3.Controls.Add(Me.c_panter3)
        Me.c_tenter3.Location = New System.Drawing.Point(3, 727)
        Me.c_tenter3.Name = "c_tenter3"
        Me.c_tenter3.PanAttivaPassoAltezza = True
        Me.c_tenter3.PanImmagine = Nothing
        Me.c_tenter3.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Folder
        Me.c_tenter3.PanTitolo = "Prova CPT"
        Me.c_tenter3.Size = New System.Drawing.Size(324, 190)
        Me.c_tenter3.TabIndex = 0
        '
        'c_panter3
        '
        Me.c_panter3.Controls.Add(Me.c_cpt_esp)
        Me.c_panter3.Controls.Add(Me.c_cpt_imp)
        Me.c_panter3.Controls.Add(Me.c_cpt_svu)
        Me.c_panter3.Controls.Add(Me.c_cpt)
        Me.c_panter3.Controls.Add(Me.c_cpt_eli)
        Me.c_panter3.Controls.Add(Me.c_cpt_agg)
        Me.c_panter3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panter3.Location = New System.Drawing.Point(0, 20)
        Me.c_panter3.Name = "c_panter3"
        Me.c_panter3.Size = New System.Drawing.Size(324, 170)
        Me.c_panter3.TabIndex = 1
        '
        'c_cpt_esp
        '
        Me.c_cpt_esp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_cpt_esp.Image = CType(resources.GetObject("c_cpt_esp.Image"), System.Drawing.Image)
        Me.c_cpt_esp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cpt_esp.Location = New System.Drawing.Point(84, 144)
        Me.c_cpt_esp.Name = "c_cpt_esp"
        Me.c_cpt_esp.Size = New System.Drawing.Size(75, 23)
        Me.c_cpt_esp.TabIndex = 16
        Me.c_cpt_esp.Text = "    Esporta"
        Me.c_cpt_esp.UseVisualStyleBackColor = True
        '
        'c_cpt_imp
        '
        Me.c_cpt_imp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_cpt_imp.Image = CType(resources.GetObject("c_cpt_imp.Image"), System.Drawing.Image)
        Me.c_cpt_imp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cpt_imp.Location = New System.Drawing.Point(3, 144)
        Me.c_cpt_imp.Name = "c_cpt_imp"
        Me.c_cpt_imp.Size = New System.Drawing.Size(75, 23)
        Me.c_cpt_imp.TabIndex = 15
        Me.c_cpt_imp.Text = "    Importa"
        Me.c_cpt_imp.UseVisualStyleBackColor = True
        '
        'c_cpt_svu
        '
        Me.c_cpt_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_cpt_svu.Image = CType(resources.GetObject("c_cpt_svu.Image"), System.Drawing.Image)
        Me.c_cpt_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cpt_svu.Location = New System.Drawing.Point(165, 115)
        Me.c_cpt_svu.Name = "c_cpt_svu"
        Me.c_cpt_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_cpt_svu.TabIndex = 7
        Me.c_cpt_svu.Text = "    Svuota"
        Me.c_cpt_svu.UseVisualStyleBackColor = True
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
        Me.c_cpt.Location = New System.Drawing.Point(3, 3)
        Me.c_cpt.Name = "c_cpt"
        Me.c_cpt.Size = New System.Drawing.Size(318, 106)
        Me.c_cpt.TabIndex = 3
        '
        'c_cpt_eli
        '
        Me.c_cpt_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_cpt_eli.Image = CType(resources.GetObject("c_cpt_eli.Image"), System.Drawing.Image)
        Me.c_cpt_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cpt_eli.Location = New System.Drawing.Point(84, 115)
        Me.c_cpt_eli.Name = "c_cpt_eli"
        Me.c_cpt_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_cpt_eli.TabIndex = 5
        Me.c_cpt_eli.Text = "    Elimina"
        Me.c_cpt_eli.UseVisualStyleBackColor = True
        '
        'c_cpt_agg
        '
        Me.c_cpt_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_cpt_agg.Image = CType(resources.GetObject("c_cpt_agg.Image"), System.Drawing.Image)
        Me.c_cpt_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_cpt_agg.Location = New System.Drawing.Point(3, 115)
        Me.c_cpt_agg.Name = "c_cpt_agg"
        Me.c_cpt_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_cpt_agg.TabIndex = 4
        Me.c_cpt_agg.Text = "    Aggiungi"
        Me.c_cpt_agg.UseVisualStyleBackColor = True
        '
        'c_tabctr_fon
        '
        Me.c_tabctr_fon.AutoScroll = True
        Me.c_tabctr_fon.Controls.Add(Me.c_colfon)
        Me.c_tabctr_fon.Location = New System.Drawing.Point(4, 22)
        Me.c_tabctr_fon.Name = "c_tabctr_fon"
        Me.c_tabctr_fon.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabctr_fon.Size = New System.Drawing.Size(336, 650)
        Me.c_tabctr_fon.TabIndex = 1
        Me.c_tabctr_fon.Text = "Fondazione"
        Me.c_tabctr_fon.UseVisualStyleBackColor = True
        '
        'c_colfon
        '
        Me.c_colfon.AutoSize = True
        Me.c_colfon.Controls.Add(Me.c_tenfon0)
        Me.c_colfon.Controls.Add(Me.c_tenfon1)
        Me.c_colfon.Location = New System.Drawing.Point(3, 6)
        Me.c_colfon.Name = "c_colfon"
        Me.c_colfon.Size = New System.Drawing.Size(283, 0)
        Me.c_colfon.TabIndex = 1
        '
        'c_tenfon0
        '
        Me.c_tenfon0.Controls.Add(Me.c_panfon0)
        Me.c_tenfon0.Location = New System.Drawing.Point(3, 3)
        Me.c_tenfon0.Name = "c_tenfon0"
        Me.c_tenfon0.PanImmagine = Nothing
        Me.c_tenfon0.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Folder
        Me.c_tenfon0.PanTitolo = "Fondazione"
        Me.c_tenfon0.Size = New System.Drawing.Size(277, 233)
        Me.c_tenfon0.TabIndex = 1
        '
        'c_panfon0
        '
        Me.c_panfon0.Controls.Add(Me.Label12)
        Me.c_panfon0.Controls.Add(Me.c_fon_h)
        Me.c_panfon0.Controls.Add(Me.c_fon_d)
        Me.c_panfon0.Controls.Add(Me.Label11)
        Me.c_panfon0.Controls.Add(Me.c_fon_fo1)
        Me.c_panfon0.Controls.Add(Me.Label10)
        Me.c_panfon0.Controls.Add(Me.c_fon_fo0)
        Me.c_panfon0.Controls.Add(Me.c_fon_x0)
        Me.c_panfon0.Controls.Add(Me.c_fon_z0)
        Me.c_panfon0.Controls.Add(Me.c_fon_ly)
        Me.c_panfon0.Controls.Add(Me.Label7)
        Me.c_panfon0.Controls.Add(Me.Label9)
        Me.c_panfon0.Controls.Add(Me.Label8)
        Me.c_panfon0.Controls.Add(Me.c_fon_bx)
        Me.c_panfon0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panfon0.Location = New System.Drawing.Point(0, 20)
        Me.c_panfon0.Name = "c_panfon0"
        Me.c_panfon0.Size = New System.Drawing.Size(277, 213)
        Me.c_panfon0.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(3, 66)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Altezza:"
        '
        'c_fon_h
        '
        Me.c_fon_h.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fon_h.Location = New System.Drawing.Point(103, 62)
        Me.c_fon_h.Name = "c_fon_h"
        Me.c_fon_h.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.dimNessuna, 1.0R)
        Me.c_fon_h.Size = New System.Drawing.Size(148, 20)
        Me.c_fon_h.TabIndex = 12
        '
        'c_fon_d
        '
        Me.c_fon_d.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fon_d.Location = New System.Drawing.Point(103, 185)
        Me.c_fon_d.Name = "c_fon_d"
        Me.c_fon_d.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.dimNessuna, 1.0R)
        Me.c_fon_d.Size = New System.Drawing.Size(148, 20)
        Me.c_fon_d.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 189)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(52, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Diametro:"
        '
        'c_fon_fo1
        '
        Me.c_fon_fo1.AutoSize = True
        Me.c_fon_fo1.Location = New System.Drawing.Point(6, 162)
        Me.c_fon_fo1.Name = "c_fon_fo1"
        Me.c_fon_fo1.Size = New System.Drawing.Size(123, 17)
        Me.c_fon_fo1.TabIndex = 9
        Me.c_fon_fo1.TabStop = True
        Me.c_fon_fo1.Text = "Fondazione circolare"
        Me.c_fon_fo1.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Quota piano posa:"
        '
        'c_fon_fo0
        '
        Me.c_fon_fo0.AutoSize = True
        Me.c_fon_fo0.Location = New System.Drawing.Point(6, 87)
        Me.c_fon_fo0.Name = "c_fon_fo0"
        Me.c_fon_fo0.Size = New System.Drawing.Size(139, 17)
        Me.c_fon_fo0.TabIndex = 8
        Me.c_fon_fo0.TabStop = True
        Me.c_fon_fo0.Text = "Fondazione rettangolare"
        Me.c_fon_fo0.UseVisualStyleBackColor = True
        '
        'c_fon_x0
        '
        Me.c_fon_x0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fon_x0.Location = New System.Drawing.Point(103, 10)
        Me.c_fon_x0.Name = "c_fon_x0"
        Me.c_fon_x0.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.dimNessuna, 1.0R)
        Me.c_fon_x0.Size = New System.Drawing.Size(148, 20)
        Me.c_fon_x0.TabIndex = 0
        '
        'c_fon_z0
        '
        Me.c_fon_z0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fon_z0.Location = New System.Drawing.Point(103, 36)
        Me.c_fon_z0.Name = "c_fon_z0"
        Me.c_fon_z0.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.dimNessuna, 1.0R)
        Me.c_fon_z0.Size = New System.Drawing.Size(148, 20)
        Me.c_fon_z0.TabIndex = 3
        '
        'c_fon_ly
        '
        Me.c_fon_ly.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fon_ly.Location = New System.Drawing.Point(103, 136)
        Me.c_fon_ly.Name = "c_fon_ly"
        Me.c_fon_ly.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.dimNessuna, 1.0R)
        Me.c_fon_ly.Size = New System.Drawing.Size(148, 20)
        Me.c_fon_ly.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 14)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "X centrale:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 140)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Lunghezza:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 114)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Base:"
        '
        'c_fon_bx
        '
        Me.c_fon_bx.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fon_bx.Location = New System.Drawing.Point(103, 110)
        Me.c_fon_bx.Name = "c_fon_bx"
        Me.c_fon_bx.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.dimNessuna, 1.0R)
        Me.c_fon_bx.Size = New System.Drawing.Size(148, 20)
        Me.c_fon_bx.TabIndex = 1
        '
        'c_tenfon1
        '
        Me.c_tenfon1.Controls.Add(Me.c_panfon1)
        Me.c_tenfon1.Location = New System.Drawing.Point(3, 242)
        Me.c_tenfon1.Name = "c_tenfon1"
        Me.c_tenfon1.PanAttivaPassoAltezza = True
        Me.c_tenfon1.PanImmagine = Nothing
        Me.c_tenfon1.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Folder
        Me.c_tenfon1.PanTitolo = "Sollecitazioni"
        Me.c_tenfon1.Size = New System.Drawing.Size(277, 165)
        Me.c_tenfon1.TabIndex = 0
        '
        'c_panfon1
        '
        Me.c_panfon1.Controls.Add(Me.c_sol_svu)
        Me.c_panfon1.Controls.Add(Me.c_sol)
        Me.c_panfon1.Controls.Add(Me.c_sol_agg)
        Me.c_panfon1.Controls.Add(Me.c_sol_eli)
        Me.c_panfon1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panfon1.Location = New System.Drawing.Point(0, 20)
        Me.c_panfon1.Name = "c_panfon1"
        Me.c_panfon1.Size = New System.Drawing.Size(277, 145)
        Me.c_panfon1.TabIndex = 1
        '
        'c_sol_svu
        '
        Me.c_sol_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_sol_svu.Image = CType(resources.GetObject("c_sol_svu.Image"), System.Drawing.Image)
        Me.c_sol_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_sol_svu.Location = New System.Drawing.Point(165, 119)
        Me.c_sol_svu.Name = "c_sol_svu"
        Me.c_sol_svu.Size = New System.Drawing.Size(71, 23)
        Me.c_sol_svu.TabIndex = 5
        Me.c_sol_svu.Text = "    Svuota"
        Me.c_sol_svu.UseVisualStyleBackColor = True
        '
        'c_sol
        '
        Me.c_sol.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_sol.AutoScroll = True
        Me.c_sol.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_sol.BackColor = System.Drawing.SystemColors.Window
        Me.c_sol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_sol.GriAttivaCSV = True
        Me.c_sol.GriBloccaIntestazione = True
        Me.c_sol.GriStessaUnita = True
        Me.c_sol.Location = New System.Drawing.Point(3, 3)
        Me.c_sol.Name = "c_sol"
        Me.c_sol.Size = New System.Drawing.Size(271, 110)
        Me.c_sol.TabIndex = 2
        '
        'c_sol_agg
        '
        Me.c_sol_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_sol_agg.Image = CType(resources.GetObject("c_sol_agg.Image"), System.Drawing.Image)
        Me.c_sol_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_sol_agg.Location = New System.Drawing.Point(3, 119)
        Me.c_sol_agg.Name = "c_sol_agg"
        Me.c_sol_agg.Size = New System.Drawing.Size(71, 23)
        Me.c_sol_agg.TabIndex = 3
        Me.c_sol_agg.Text = "    Aggiungi"
        Me.c_sol_agg.UseVisualStyleBackColor = True
        '
        'c_sol_eli
        '
        Me.c_sol_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_sol_eli.Image = CType(resources.GetObject("c_sol_eli.Image"), System.Drawing.Image)
        Me.c_sol_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_sol_eli.Location = New System.Drawing.Point(84, 119)
        Me.c_sol_eli.Name = "c_sol_eli"
        Me.c_sol_eli.Size = New System.Drawing.Size(71, 23)
        Me.c_sol_eli.TabIndex = 4
        Me.c_sol_eli.Text = "    Elimina"
        Me.c_sol_eli.UseVisualStyleBackColor = True
        '
        'c_tabctr_alt
        '
        Me.c_tabctr_alt.AutoScroll = True
        Me.c_tabctr_alt.Controls.Add(Me.c_colcal)
        Me.c_tabctr_alt.Location = New System.Drawing.Point(4, 22)
        Me.c_tabctr_alt.Name = "c_tabctr_alt"
        Me.c_tabctr_alt.Size = New System.Drawing.Size(336, 650)
        Me.c_tabctr_alt.TabIndex = 2
        Me.c_tabctr_alt.Text = "Calcolo"
        Me.c_tabctr_alt.UseVisualStyleBackColor = True
        '
        'c_colcal
        '
        Me.c_colcal.AutoSize = True
        Me.c_colcal.Controls.Add(Me.c_tencal0)
        Me.c_colcal.Controls.Add(Me.c_tencal1)
        Me.c_colcal.Controls.Add(Me.c_tencal2)
        Me.c_colcal.Controls.Add(Me.c_tencal3)
        Me.c_colcal.Location = New System.Drawing.Point(3, 3)
        Me.c_colcal.Name = "c_colcal"
        Me.c_colcal.Size = New System.Drawing.Size(283, 0)
        Me.c_colcal.TabIndex = 2
        '
        'c_tencal0
        '
        Me.c_tencal0.Controls.Add(Me.c_pancal0)
        Me.c_tencal0.Location = New System.Drawing.Point(3, 3)
        Me.c_tencal0.Name = "c_tencal0"
        Me.c_tencal0.PanImmagine = Nothing
        Me.c_tencal0.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Folder
        Me.c_tencal0.PanTitolo = "Opzioni di calcolo"
        Me.c_tencal0.Size = New System.Drawing.Size(277, 96)
        Me.c_tencal0.TabIndex = 0
        '
        'c_pancal0
        '
        Me.c_pancal0.Controls.Add(Me.c_cml_val)
        Me.c_pancal0.Controls.Add(Me.c_cml_ver)
        Me.c_pancal0.Controls.Add(Me.c_cmi_val)
        Me.c_pancal0.Controls.Add(Me.c_cmi_ver)
        Me.c_pancal0.Controls.Add(Me.c_idpsm)
        Me.c_pancal0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pancal0.Location = New System.Drawing.Point(0, 20)
        Me.c_pancal0.Name = "c_pancal0"
        Me.c_pancal0.Size = New System.Drawing.Size(277, 76)
        Me.c_pancal0.TabIndex = 0
        '
        'c_cml_val
        '
        Me.c_cml_val.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cml_val.Location = New System.Drawing.Point(214, 50)
        Me.c_cml_val.Name = "c_cml_val"
        Me.c_cml_val.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.dimNessuna, 1.0R)
        Me.c_cml_val.NumToolTip = "Cedimento massimo ammissibile"
        Me.c_cml_val.Size = New System.Drawing.Size(60, 20)
        Me.c_cml_val.TabIndex = 20
        '
        'c_cml_ver
        '
        Me.c_cml_ver.AutoSize = True
        Me.c_cml_ver.Location = New System.Drawing.Point(3, 52)
        Me.c_cml_ver.Name = "c_cml_ver"
        Me.c_cml_ver.Size = New System.Drawing.Size(176, 17)
        Me.c_cml_ver.TabIndex = 19
        Me.c_cml_ver.Text = "Verifica ced. max lungo termine:"
        Me.c_cml_ver.UseVisualStyleBackColor = True
        '
        'c_cmi_val
        '
        Me.c_cmi_val.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cmi_val.Location = New System.Drawing.Point(214, 24)
        Me.c_cmi_val.Name = "c_cmi_val"
        Me.c_cmi_val.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.dimNessuna, 1.0R)
        Me.c_cmi_val.NumToolTip = "Cedimento massimo ammissibile"
        Me.c_cmi_val.Size = New System.Drawing.Size(60, 20)
        Me.c_cmi_val.TabIndex = 18
        '
        'c_cmi_ver
        '
        Me.c_cmi_ver.AutoSize = True
        Me.c_cmi_ver.Location = New System.Drawing.Point(3, 26)
        Me.c_cmi_ver.Name = "c_cmi_ver"
        Me.c_cmi_ver.Size = New System.Drawing.Size(160, 17)
        Me.c_cmi_ver.TabIndex = 17
        Me.c_cmi_ver.Text = "Verifica ced. max immediato:"
        Me.c_cmi_ver.UseVisualStyleBackColor = True
        '
        'c_idpsm
        '
        Me.c_idpsm.AutoSize = True
        Me.c_idpsm.Location = New System.Drawing.Point(3, 3)
        Me.c_idpsm.Name = "c_idpsm"
        Me.c_idpsm.Size = New System.Drawing.Size(202, 17)
        Me.c_idpsm.TabIndex = 8
        Me.c_idpsm.Text = "Interpola dati delle prove se mancanti"
        Me.c_idpsm.UseVisualStyleBackColor = True
        '
        'c_tencal1
        '
        Me.c_tencal1.Controls.Add(Me.c_pancal1)
        Me.c_tencal1.Location = New System.Drawing.Point(3, 105)
        Me.c_tencal1.Name = "c_tencal1"
        Me.c_tencal1.PanImmagine = Nothing
        Me.c_tencal1.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Folder
        Me.c_tencal1.PanTitolo = "Metodo di Burland e Burbridge (SPT)"
        Me.c_tencal1.Size = New System.Drawing.Size(277, 260)
        Me.c_tencal1.TabIndex = 1
        '
        'c_pancal1
        '
        Me.c_pancal1.Controls.Add(Me.c_mbur_spi)
        Me.c_pancal1.Controls.Add(Me.c_mbur_spi_zi)
        Me.c_pancal1.Controls.Add(Me.c_mbur_usa)
        Me.c_pancal1.Controls.Add(Me.c_mbur_aft_a)
        Me.c_pancal1.Controls.Add(Me.c_mbur_afs)
        Me.c_pancal1.Controls.Add(Me.c_mbur_afh_h)
        Me.c_pancal1.Controls.Add(Me.Label14)
        Me.c_pancal1.Controls.Add(Me.c_mbur_afh)
        Me.c_pancal1.Controls.Add(Me.Label13)
        Me.c_pancal1.Controls.Add(Me.c_mbur_actp)
        Me.c_pancal1.Controls.Add(Me.c_mbur_aft)
        Me.c_pancal1.Controls.Add(Me.c_mbur_cci)
        Me.c_pancal1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pancal1.Location = New System.Drawing.Point(0, 20)
        Me.c_pancal1.Name = "c_pancal1"
        Me.c_pancal1.Size = New System.Drawing.Size(277, 240)
        Me.c_pancal1.TabIndex = 0
        '
        'c_mbur_spi
        '
        Me.c_mbur_spi.AutoSize = True
        Me.c_mbur_spi.Location = New System.Drawing.Point(24, 210)
        Me.c_mbur_spi.Name = "c_mbur_spi"
        Me.c_mbur_spi.Size = New System.Drawing.Size(139, 17)
        Me.c_mbur_spi.TabIndex = 28
        Me.c_mbur_spi.Text = "Specifica prof. influenza"
        Me.c_mbur_spi.UseVisualStyleBackColor = True
        '
        'c_mbur_spi_zi
        '
        Me.c_mbur_spi_zi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_mbur_spi_zi.Location = New System.Drawing.Point(177, 207)
        Me.c_mbur_spi_zi.Name = "c_mbur_spi_zi"
        Me.c_mbur_spi_zi.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.dimNessuna, 1.0R)
        Me.c_mbur_spi_zi.Size = New System.Drawing.Size(77, 20)
        Me.c_mbur_spi_zi.TabIndex = 29
        '
        'c_mbur_usa
        '
        Me.c_mbur_usa.AutoSize = True
        Me.c_mbur_usa.Location = New System.Drawing.Point(3, 3)
        Me.c_mbur_usa.Name = "c_mbur_usa"
        Me.c_mbur_usa.Size = New System.Drawing.Size(255, 17)
        Me.c_mbur_usa.TabIndex = 27
        Me.c_mbur_usa.Text = "Attiva questo metodo: Burland e Burbridge (SPT)"
        Me.c_mbur_usa.UseVisualStyleBackColor = True
        '
        'c_mbur_aft_a
        '
        Me.c_mbur_aft_a.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_mbur_aft_a.Location = New System.Drawing.Point(177, 126)
        Me.c_mbur_aft_a.Name = "c_mbur_aft_a"
        Me.c_mbur_aft_a.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.AngFase, OmniaIS.UMis.TipoDimensione.dimNessuna, 1.0R)
        Me.c_mbur_aft_a.Size = New System.Drawing.Size(77, 20)
        Me.c_mbur_aft_a.TabIndex = 17
        '
        'c_mbur_afs
        '
        Me.c_mbur_afs.AutoSize = True
        Me.c_mbur_afs.Location = New System.Drawing.Point(24, 26)
        Me.c_mbur_afs.Name = "c_mbur_afs"
        Me.c_mbur_afs.Size = New System.Drawing.Size(133, 17)
        Me.c_mbur_afs.TabIndex = 9
        Me.c_mbur_afs.Text = "Applica coefficiente Fs"
        Me.c_mbur_afs.UseVisualStyleBackColor = True
        '
        'c_mbur_afh_h
        '
        Me.c_mbur_afh_h.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_mbur_afh_h.Location = New System.Drawing.Point(177, 79)
        Me.c_mbur_afh_h.Name = "c_mbur_afh_h"
        Me.c_mbur_afh_h.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.dimNessuna, 1.0R)
        Me.c_mbur_afh_h.Size = New System.Drawing.Size(77, 20)
        Me.c_mbur_afh_h.TabIndex = 16
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(42, 122)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(129, 27)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "Numero di anni per il calcolo di Ft:"
        '
        'c_mbur_afh
        '
        Me.c_mbur_afh.AutoSize = True
        Me.c_mbur_afh.Location = New System.Drawing.Point(24, 49)
        Me.c_mbur_afh.Name = "c_mbur_afh"
        Me.c_mbur_afh.Size = New System.Drawing.Size(134, 17)
        Me.c_mbur_afh.TabIndex = 10
        Me.c_mbur_afh.Text = "Applica coefficiente Fh"
        Me.c_mbur_afh.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(42, 69)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(129, 30)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "Spessore dello strato comprimibile per Fh:"
        '
        'c_mbur_actp
        '
        Me.c_mbur_actp.Location = New System.Drawing.Point(24, 175)
        Me.c_mbur_actp.Name = "c_mbur_actp"
        Me.c_mbur_actp.Size = New System.Drawing.Size(244, 31)
        Me.c_mbur_actp.TabIndex = 13
        Me.c_mbur_actp.Text = "Applica correzione Nspt di Terzaghi e Peck per sabbie fini o limose"
        Me.c_mbur_actp.UseVisualStyleBackColor = True
        '
        'c_mbur_aft
        '
        Me.c_mbur_aft.AutoSize = True
        Me.c_mbur_aft.Location = New System.Drawing.Point(24, 102)
        Me.c_mbur_aft.Name = "c_mbur_aft"
        Me.c_mbur_aft.Size = New System.Drawing.Size(131, 17)
        Me.c_mbur_aft.TabIndex = 11
        Me.c_mbur_aft.Text = "Applica coefficiente Ft"
        Me.c_mbur_aft.UseVisualStyleBackColor = True
        '
        'c_mbur_cci
        '
        Me.c_mbur_cci.AutoSize = True
        Me.c_mbur_cci.Location = New System.Drawing.Point(45, 152)
        Me.c_mbur_cci.Name = "c_mbur_cci"
        Me.c_mbur_cci.Size = New System.Drawing.Size(144, 17)
        Me.c_mbur_cci.TabIndex = 12
        Me.c_mbur_cci.Text = "Formula per carichi ciclici"
        Me.c_mbur_cci.UseVisualStyleBackColor = True
        '
        'c_tencal2
        '
        Me.c_tencal2.Controls.Add(Me.c_pancal2)
        Me.c_tencal2.Location = New System.Drawing.Point(3, 371)
        Me.c_tencal2.Name = "c_tencal2"
        Me.c_tencal2.PanImmagine = Nothing
        Me.c_tencal2.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Folder
        Me.c_tencal2.PanTitolo = "Metodo di Schmertmann (CPT)"
        Me.c_tencal2.Size = New System.Drawing.Size(277, 169)
        Me.c_tencal2.TabIndex = 2
        '
        'c_pancal2
        '
        Me.c_pancal2.Controls.Add(Me.c_msch_usa)
        Me.c_pancal2.Controls.Add(Me.Label15)
        Me.c_pancal2.Controls.Add(Me.c_msch_ac2)
        Me.c_pancal2.Controls.Add(Me.c_msch_ac2_a)
        Me.c_pancal2.Controls.Add(Me.c_msch_dz)
        Me.c_pancal2.Controls.Add(Me.Label17)
        Me.c_pancal2.Controls.Add(Me.Label16)
        Me.c_pancal2.Controls.Add(Me.c_msch_crs)
        Me.c_pancal2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pancal2.Location = New System.Drawing.Point(0, 20)
        Me.c_pancal2.Name = "c_pancal2"
        Me.c_pancal2.Size = New System.Drawing.Size(277, 149)
        Me.c_pancal2.TabIndex = 0
        '
        'c_msch_usa
        '
        Me.c_msch_usa.AutoSize = True
        Me.c_msch_usa.Location = New System.Drawing.Point(3, 3)
        Me.c_msch_usa.Name = "c_msch_usa"
        Me.c_msch_usa.Size = New System.Drawing.Size(227, 17)
        Me.c_msch_usa.TabIndex = 28
        Me.c_msch_usa.Text = "Attiva questo metodo: Schmertmann (CPT)"
        Me.c_msch_usa.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(42, 62)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(129, 30)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "Numero di anni per il calcolo di C2:"
        '
        'c_msch_ac2
        '
        Me.c_msch_ac2.AutoSize = True
        Me.c_msch_ac2.Location = New System.Drawing.Point(24, 42)
        Me.c_msch_ac2.Name = "c_msch_ac2"
        Me.c_msch_ac2.Size = New System.Drawing.Size(135, 17)
        Me.c_msch_ac2.TabIndex = 20
        Me.c_msch_ac2.Text = "Applica coefficiente C2"
        Me.c_msch_ac2.UseVisualStyleBackColor = True
        '
        'c_msch_ac2_a
        '
        Me.c_msch_ac2_a.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_msch_ac2_a.Location = New System.Drawing.Point(177, 72)
        Me.c_msch_ac2_a.Name = "c_msch_ac2_a"
        Me.c_msch_ac2_a.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.AngFase, OmniaIS.UMis.TipoDimensione.dimNessuna, 1.0R)
        Me.c_msch_ac2_a.Size = New System.Drawing.Size(77, 20)
        Me.c_msch_ac2_a.TabIndex = 22
        '
        'c_msch_dz
        '
        Me.c_msch_dz.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_msch_dz.Location = New System.Drawing.Point(177, 23)
        Me.c_msch_dz.Name = "c_msch_dz"
        Me.c_msch_dz.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.dimNessuna, 1.0R)
        Me.c_msch_dz.Size = New System.Drawing.Size(77, 20)
        Me.c_msch_dz.TabIndex = 23
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(21, 103)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(150, 44)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "Coefficiente riduttore del cedimento per sabbie sovraconsolidate:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(21, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(87, 13)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = "Passo di calcolo:"
        '
        'c_msch_crs
        '
        Me.c_msch_crs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_msch_crs.Location = New System.Drawing.Point(177, 115)
        Me.c_msch_crs.Name = "c_msch_crs"
        Me.c_msch_crs.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Generico, OmniaIS.UMis.TipoDimensione.dimNessuna, 1.0R)
        Me.c_msch_crs.Size = New System.Drawing.Size(77, 20)
        Me.c_msch_crs.TabIndex = 25
        '
        'c_tencal3
        '
        Me.c_tencal3.Controls.Add(Me.c_pancal3)
        Me.c_tencal3.Location = New System.Drawing.Point(3, 546)
        Me.c_tencal3.Name = "c_tencal3"
        Me.c_tencal3.PanImmagine = Nothing
        Me.c_tencal3.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Folder
        Me.c_tencal3.PanTitolo = "Metodo di Berardi e Lancellotta (SPT e CPT)"
        Me.c_tencal3.Size = New System.Drawing.Size(277, 106)
        Me.c_tencal3.TabIndex = 3
        '
        'c_pancal3
        '
        Me.c_pancal3.Controls.Add(Me.c_mber_usa)
        Me.c_pancal3.Controls.Add(Me.c_mber_tsab)
        Me.c_pancal3.Controls.Add(Me.c_mber_metdr)
        Me.c_pancal3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pancal3.Location = New System.Drawing.Point(0, 20)
        Me.c_pancal3.Name = "c_pancal3"
        Me.c_pancal3.Size = New System.Drawing.Size(277, 86)
        Me.c_pancal3.TabIndex = 0
        '
        'c_mber_usa
        '
        Me.c_mber_usa.AutoSize = True
        Me.c_mber_usa.Location = New System.Drawing.Point(3, 3)
        Me.c_mber_usa.Name = "c_mber_usa"
        Me.c_mber_usa.Size = New System.Drawing.Size(292, 17)
        Me.c_mber_usa.TabIndex = 29
        Me.c_mber_usa.Text = "Attiva questo metodo: Berardi e Lancellotta (SPT e CPT)"
        Me.c_mber_usa.UseVisualStyleBackColor = True
        '
        'c_mber_tsab
        '
        Me.c_mber_tsab.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_mber_tsab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_mber_tsab.FormattingEnabled = True
        Me.c_mber_tsab.Location = New System.Drawing.Point(24, 53)
        Me.c_mber_tsab.Name = "c_mber_tsab"
        Me.c_mber_tsab.Size = New System.Drawing.Size(230, 21)
        Me.c_mber_tsab.TabIndex = 31
        '
        'c_mber_metdr
        '
        Me.c_mber_metdr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_mber_metdr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_mber_metdr.FormattingEnabled = True
        Me.c_mber_metdr.Location = New System.Drawing.Point(24, 26)
        Me.c_mber_metdr.Name = "c_mber_metdr"
        Me.c_mber_metdr.Size = New System.Drawing.Size(230, 21)
        Me.c_mber_metdr.TabIndex = 30
        '
        'c_menu
        '
        Me.c_menu.Dock = System.Windows.Forms.DockStyle.None
        Me.c_menu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.c_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_menu_file, Me.c_menu_mod, Me.c_menu_imp, Me.c_menu_info})
        Me.c_menu.Location = New System.Drawing.Point(0, 0)
        Me.c_menu.Name = "c_menu"
        Me.c_menu.Size = New System.Drawing.Size(1058, 24)
        Me.c_menu.TabIndex = 0
        Me.c_menu.Text = "MenuStrip1"
        '
        'c_menu_file
        '
        Me.c_menu_file.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_menu_file_nuovo, Me.c_menu_file_apri, Me.c_menu_sep0, Me.c_menu_file_salva, Me.c_menu_file_salva_cn, Me.c_menu_sep1, Me.c_menu_file_crearel, Me.c_menu_file_stampa, Me.c_menu_file_antestam, Me.c_menu_sep2, Me.c_menu_file_impdol, Me.c_menu_file_aggdol, Me.c_menu_file_saltut, Me.ToolStripSeparator5, Me.c_menu_file_esci})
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
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(195, 6)
        '
        'c_menu_file_esci
        '
        Me.c_menu_file_esci.Name = "c_menu_file_esci"
        Me.c_menu_file_esci.Size = New System.Drawing.Size(198, 22)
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
        Me.c_menu_imp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_menu_imp_cmdanntut, Me.c_menu_imp_cmdannult, Me.ToolStripSeparator4, Me.c_menu_imp_person, Me.c_menu_imp_opzioni, Me.c_menu_imp_opzrel, Me.c_menu_imp_opzdol3d})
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
        'c_menu_imp_opzdol3d
        '
        Me.c_menu_imp_opzdol3d.Image = CType(resources.GetObject("c_menu_imp_opzdol3d.Image"), System.Drawing.Image)
        Me.c_menu_imp_opzdol3d.Name = "c_menu_imp_opzdol3d"
        Me.c_menu_imp_opzdol3d.Size = New System.Drawing.Size(168, 22)
        Me.c_menu_imp_opzdol3d.Text = "Opzioni &Dolmen"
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
        'CedoGranForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1058, 747)
        Me.Controls.Add(Me.c_tscont)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "CedoGranForm"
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
        Me.c_colter.ResumeLayout(False)
        Me.c_tenter0.ResumeLayout(False)
        Me.c_panter0.ResumeLayout(False)
        Me.c_tenter1.ResumeLayout(False)
        Me.c_panter1.ResumeLayout(False)
        Me.c_tenter2.ResumeLayout(False)
        Me.c_panter2.ResumeLayout(False)
        Me.c_tenter3.ResumeLayout(False)
        Me.c_panter3.ResumeLayout(False)
        Me.c_tabctr_fon.ResumeLayout(False)
        Me.c_tabctr_fon.PerformLayout()
        Me.c_colfon.ResumeLayout(False)
        Me.c_tenfon0.ResumeLayout(False)
        Me.c_panfon0.ResumeLayout(False)
        Me.c_panfon0.PerformLayout()
        Me.c_tenfon1.ResumeLayout(False)
        Me.c_panfon1.ResumeLayout(False)
        Me.c_tabctr_alt.ResumeLayout(False)
        Me.c_tabctr_alt.PerformLayout()
        Me.c_colcal.ResumeLayout(False)
        Me.c_tencal0.ResumeLayout(False)
        Me.c_pancal0.ResumeLayout(False)
        Me.c_pancal0.PerformLayout()
        Me.c_tencal1.ResumeLayout(False)
        Me.c_pancal1.ResumeLayout(False)
        Me.c_pancal1.PerformLayout()
        Me.c_tencal2.ResumeLayout(False)
        Me.c_pancal2.ResumeLayout(False)
        Me.c_pancal2.PerformLayout()
        Me.c_tencal3.ResumeLayout(False)
        Me.c_pancal3.ResumeLayout(False)
        Me.c_pancal3.PerformLayout()
        Me.c_menu.ResumeLayout(False)
        Me.c_menu.PerformLayout()
        Me.c_tool.ResumeLayout(False)
        Me.c_tool.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
