Partial Class SpintaMuroForm
    Inherits System.Windows.Forms.Form

    'NB: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata utilizzando Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SpintaMuroForm))
        Me.c_tscont = New System.Windows.Forms.ToolStripContainer
        Me.c_status = New System.Windows.Forms.StatusStrip
        Me.c_status_info = New System.Windows.Forms.ToolStripStatusLabel
        Me.c_status_mouse = New System.Windows.Forms.ToolStripStatusLabel
        Me.c_splcont = New System.Windows.Forms.SplitContainer
        Me.c_tabcad = New System.Windows.Forms.TabControl
        Me.c_tabcad_cad = New System.Windows.Forms.TabPage
        Me.c_cad = New OmniaIS.CtrMiniCad
        Me.c_cmcad = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.c_cmcad_ott = New System.Windows.Forms.ToolStripMenuItem
        Me.c_cmcad_rid = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.c_cmcad_zoomin = New System.Windows.Forms.ToolStripMenuItem
        Me.c_cmcad_zoomout = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.c_cmcad_tra = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.c_cmcad_gri = New System.Windows.Forms.ToolStripMenuItem
        Me.c_cmcad_grix = New System.Windows.Forms.ToolStripTextBox
        Me.c_cmcad_griy = New System.Windows.Forms.ToolStripTextBox
        Me.c_cmcad_grix0 = New System.Windows.Forms.ToolStripTextBox
        Me.c_cmcad_griy0 = New System.Windows.Forms.ToolStripTextBox
        Me.c_tabcad_rel = New System.Windows.Forms.TabPage
        Me.c_web = New System.Windows.Forms.WebBrowser
        Me.c_tab_ctr = New System.Windows.Forms.TabControl
        Me.c_tab_ctr0 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.c_mur_sv = New OmniaIS.CtrNumero
        Me.c_mur_sm = New OmniaIS.CtrNumero
        Me.c_mur_hs = New OmniaIS.CtrNumero
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.c_mur_lrp = New System.Windows.Forms.CheckBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.c_mur_g = New OmniaIS.CtrNumero
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.c_mur_iv = New OmniaIS.CtrNumero
        Me.c_mur_im = New OmniaIS.CtrNumero
        Me.c_mur_lun = New OmniaIS.CtrNumero
        Me.c_mur_binf = New OmniaIS.CtrNumero
        Me.c_mur_alt = New OmniaIS.CtrNumero
        Me.c_tab_ctr1 = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.c_tef_hfv = New OmniaIS.CtrNumero
        Me.c_fal_z0 = New OmniaIS.CtrNumero
        Me.c_fal_att = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.c_tef_avph = New OmniaIS.CtrNumero
        Me.c_tef_avp = New System.Windows.Forms.CheckBox
        Me.c_tef_avq = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.c_tef_hv = New OmniaIS.CtrNumero
        Me.c_tef_d = New OmniaIS.CtrNumero
        Me.c_tef_gt = New OmniaIS.CtrNumero
        Me.c_tef_gd = New OmniaIS.CtrNumero
        Me.c_tef_fi = New OmniaIS.CtrNumero
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.c_d = New OmniaIS.CtrNumero
        Me.c_i = New OmniaIS.CtrNumero
        Me.c_str_eli = New System.Windows.Forms.Button
        Me.c_str_agg = New System.Windows.Forms.Button
        Me.c_stra = New OmniaIS.CtrGriStringhe
        Me.c_tab_ctr2 = New System.Windows.Forms.TabPage
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.c_cna_att = New System.Windows.Forms.CheckBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.c_cna_q1 = New OmniaIS.CtrNumero
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.c_cna_q0 = New OmniaIS.CtrNumero
        Me.c_cna_la = New OmniaIS.CtrNumero
        Me.c_cna_dm = New OmniaIS.CtrNumero
        Me.c_tab_ctr3 = New System.Windows.Forms.TabPage
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.c_dm88_cis = New OmniaIS.CtrNumero
        Me.Label37 = New System.Windows.Forms.Label
        Me.c_ec8_ag = New OmniaIS.CtrNumero
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.c_ec8_gammafi = New OmniaIS.CtrNumero
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.c_ec8_kvneg = New System.Windows.Forms.RadioButton
        Me.c_ec8_kvpos = New System.Windows.Forms.RadioButton
        Me.c_ec8_cs = New System.Windows.Forms.ComboBox
        Me.c_ec8_ts = New System.Windows.Forms.ComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.c_ec8_r = New OmniaIS.CtrNumero
        Me.c_mcalc3 = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.c_ni_kvneg = New System.Windows.Forms.RadioButton
        Me.c_ni_kvpos = New System.Windows.Forms.RadioButton
        Me.c_ni_cs = New System.Windows.Forms.ComboBox
        Me.c_ni_zn = New System.Windows.Forms.ComboBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.c_ni_r = New OmniaIS.CtrNumero
        Me.c_mcalc2 = New System.Windows.Forms.RadioButton
        Me.c_dm88_ckp = New OmniaIS.CtrNumero
        Me.Label33 = New System.Windows.Forms.Label
        Me.c_dm88_qlim = New OmniaIS.CtrNumero
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.c_ec7_gre = New OmniaIS.CtrNumero
        Me.c_ec7_grh = New OmniaIS.CtrNumero
        Me.c_ec7_grv = New OmniaIS.CtrNumero
        Me.c_ec7_gfi = New OmniaIS.CtrNumero
        Me.c_ec7_gqs = New OmniaIS.CtrNumero
        Me.c_ec7_ggs = New OmniaIS.CtrNumero
        Me.c_dm88_cht = New OmniaIS.CtrNumero
        Me.c_dm88_cmr = New OmniaIS.CtrNumero
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.c_mcalc1 = New System.Windows.Forms.RadioButton
        Me.c_mcalc0 = New System.Windows.Forms.RadioButton
        Me.c_menu = New System.Windows.Forms.MenuStrip
        Me.c_menu_file = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_file_nuovo = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_file_apri = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_sep0 = New System.Windows.Forms.ToolStripSeparator
        Me.c_menu_file_salva = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_file_salva_cn = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.c_menu_file_crearel = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_file_stampa = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_file_antestam = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_sep2 = New System.Windows.Forms.ToolStripSeparator
        Me.c_menu_file_esci = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_mod = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_mod_copiamod = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_mod_incollamod = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_imp = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_imp_cmdanntut = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_imp_cmdannult = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.c_menu_imp_person = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_imp_opzioni = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_imp_opzrel = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_info = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_info_manu = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_sep3 = New System.Windows.Forms.ToolStripSeparator
        Me.c_menu_info_ifas = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_info_cont = New System.Windows.Forms.ToolStripMenuItem
        Me.c_tool = New System.Windows.Forms.ToolStrip
        Me.c_tool_nuovo = New System.Windows.Forms.ToolStripButton
        Me.c_tool_apri = New System.Windows.Forms.ToolStripButton
        Me.c_tool_salva = New System.Windows.Forms.ToolStripButton
        Me.c_tool_stampa = New System.Windows.Forms.ToolStripButton
        Me.c_tool_sep0 = New System.Windows.Forms.ToolStripSeparator
        Me.c_tool_copia = New System.Windows.Forms.ToolStripButton
        Me.c_tool_incolla = New System.Windows.Forms.ToolStripButton
        Me.c_tool_sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.c_tool_info = New System.Windows.Forms.ToolStripButton
        Me.c_tool_sep2 = New System.Windows.Forms.ToolStripSeparator
        Me.c_tool_inp_lab = New System.Windows.Forms.ToolStripLabel
        Me.c_tool_inp_txt = New System.Windows.Forms.ToolStripTextBox
        Me.c_aprifile = New System.Windows.Forms.OpenFileDialog
        Me.c_salvafile = New System.Windows.Forms.SaveFileDialog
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
        Me.c_tab_ctr.SuspendLayout()
        Me.c_tab_ctr0.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.c_tab_ctr1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.c_tab_ctr2.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.c_tab_ctr3.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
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
        Me.c_tscont.ContentPanel.Size = New System.Drawing.Size(921, 652)
        Me.c_tscont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tscont.Location = New System.Drawing.Point(0, 0)
        Me.c_tscont.Name = "c_tscont"
        Me.c_tscont.Size = New System.Drawing.Size(921, 723)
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
        Me.c_status.Size = New System.Drawing.Size(921, 22)
        Me.c_status.TabIndex = 0
        '
        'c_status_info
        '
        Me.c_status_info.Name = "c_status_info"
        Me.c_status_info.Size = New System.Drawing.Size(906, 17)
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
        Me.c_splcont.Panel2.Controls.Add(Me.c_tab_ctr)
        Me.c_splcont.Size = New System.Drawing.Size(921, 652)
        Me.c_splcont.SplitterDistance = 631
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
        Me.c_tabcad.Size = New System.Drawing.Size(631, 652)
        Me.c_tabcad.TabIndex = 1
        '
        'c_tabcad_cad
        '
        Me.c_tabcad_cad.Controls.Add(Me.c_cad)
        Me.c_tabcad_cad.Location = New System.Drawing.Point(4, 22)
        Me.c_tabcad_cad.Name = "c_tabcad_cad"
        Me.c_tabcad_cad.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabcad_cad.Size = New System.Drawing.Size(623, 626)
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
        Me.c_cad.Size = New System.Drawing.Size(617, 620)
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
        Me.c_tabcad_rel.Size = New System.Drawing.Size(623, 626)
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
        Me.c_web.Size = New System.Drawing.Size(617, 620)
        Me.c_web.TabIndex = 0
        '
        'c_tab_ctr
        '
        Me.c_tab_ctr.Controls.Add(Me.c_tab_ctr0)
        Me.c_tab_ctr.Controls.Add(Me.c_tab_ctr1)
        Me.c_tab_ctr.Controls.Add(Me.c_tab_ctr2)
        Me.c_tab_ctr.Controls.Add(Me.c_tab_ctr3)
        Me.c_tab_ctr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tab_ctr.Location = New System.Drawing.Point(0, 0)
        Me.c_tab_ctr.Name = "c_tab_ctr"
        Me.c_tab_ctr.SelectedIndex = 0
        Me.c_tab_ctr.Size = New System.Drawing.Size(286, 652)
        Me.c_tab_ctr.TabIndex = 0
        '
        'c_tab_ctr0
        '
        Me.c_tab_ctr0.AutoScroll = True
        Me.c_tab_ctr0.Controls.Add(Me.GroupBox2)
        Me.c_tab_ctr0.Controls.Add(Me.GroupBox3)
        Me.c_tab_ctr0.Controls.Add(Me.GroupBox1)
        Me.c_tab_ctr0.Location = New System.Drawing.Point(4, 22)
        Me.c_tab_ctr0.Name = "c_tab_ctr0"
        Me.c_tab_ctr0.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tab_ctr0.Size = New System.Drawing.Size(278, 626)
        Me.c_tab_ctr0.TabIndex = 0
        Me.c_tab_ctr0.Text = "Muro"
        Me.c_tab_ctr0.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.c_mur_sv)
        Me.GroupBox2.Controls.Add(Me.c_mur_sm)
        Me.GroupBox2.Controls.Add(Me.c_mur_hs)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 163)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(264, 99)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Suola"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 78)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Suola a valle"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Suola a monte"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Altezza suola"
        '
        'c_mur_sv
        '
        Me.c_mur_sv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_mur_sv.Location = New System.Drawing.Point(116, 71)
        Me.c_mur_sv.Name = "c_mur_sv"
        Me.c_mur_sv.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_mur_sv.Size = New System.Drawing.Size(127, 20)
        Me.c_mur_sv.TabIndex = 10
        '
        'c_mur_sm
        '
        Me.c_mur_sm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_mur_sm.Location = New System.Drawing.Point(116, 45)
        Me.c_mur_sm.Name = "c_mur_sm"
        Me.c_mur_sm.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_mur_sm.Size = New System.Drawing.Size(127, 20)
        Me.c_mur_sm.TabIndex = 9
        '
        'c_mur_hs
        '
        Me.c_mur_hs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_mur_hs.Location = New System.Drawing.Point(116, 19)
        Me.c_mur_hs.Name = "c_mur_hs"
        Me.c_mur_hs.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_mur_hs.Size = New System.Drawing.Size(127, 20)
        Me.c_mur_hs.TabIndex = 8
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.c_mur_lrp)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.c_mur_g)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 268)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(264, 65)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Altro"
        '
        'c_mur_lrp
        '
        Me.c_mur_lrp.AutoSize = True
        Me.c_mur_lrp.Location = New System.Drawing.Point(9, 42)
        Me.c_mur_lrp.Name = "c_mur_lrp"
        Me.c_mur_lrp.Size = New System.Drawing.Size(213, 17)
        Me.c_mur_lrp.TabIndex = 16
        Me.c_mur_lrp.Text = "Libero di ruotare al piede (no tiranti, pali)"
        Me.c_mur_lrp.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Peso di volume"
        '
        'c_mur_g
        '
        Me.c_mur_g.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_mur_g.Location = New System.Drawing.Point(116, 19)
        Me.c_mur_g.Name = "c_mur_g"
        Me.c_mur_g.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Peso_Volume, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_mur_g.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.DecimaleFisso, 2, 6, -5, 0)
        Me.c_mur_g.Size = New System.Drawing.Size(127, 20)
        Me.c_mur_g.TabIndex = 14
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.c_mur_iv)
        Me.GroupBox1.Controls.Add(Me.c_mur_im)
        Me.GroupBox1.Controls.Add(Me.c_mur_lun)
        Me.GroupBox1.Controls.Add(Me.c_mur_binf)
        Me.GroupBox1.Controls.Add(Me.c_mur_alt)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(264, 151)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Dimensioni"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Inclinazione a valle"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Inclinazione a monte"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Lunghezza"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Base"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Altezza"
        '
        'c_mur_iv
        '
        Me.c_mur_iv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_mur_iv.Location = New System.Drawing.Point(116, 123)
        Me.c_mur_iv.Name = "c_mur_iv"
        Me.c_mur_iv.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Angolo, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_mur_iv.Size = New System.Drawing.Size(127, 20)
        Me.c_mur_iv.TabIndex = 4
        '
        'c_mur_im
        '
        Me.c_mur_im.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_mur_im.Location = New System.Drawing.Point(116, 97)
        Me.c_mur_im.Name = "c_mur_im"
        Me.c_mur_im.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Angolo, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_mur_im.Size = New System.Drawing.Size(127, 20)
        Me.c_mur_im.TabIndex = 3
        '
        'c_mur_lun
        '
        Me.c_mur_lun.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_mur_lun.Location = New System.Drawing.Point(116, 71)
        Me.c_mur_lun.Name = "c_mur_lun"
        Me.c_mur_lun.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_mur_lun.Size = New System.Drawing.Size(127, 20)
        Me.c_mur_lun.TabIndex = 2
        '
        'c_mur_binf
        '
        Me.c_mur_binf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_mur_binf.Location = New System.Drawing.Point(116, 45)
        Me.c_mur_binf.Name = "c_mur_binf"
        Me.c_mur_binf.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_mur_binf.Size = New System.Drawing.Size(127, 20)
        Me.c_mur_binf.TabIndex = 1
        '
        'c_mur_alt
        '
        Me.c_mur_alt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_mur_alt.Location = New System.Drawing.Point(116, 19)
        Me.c_mur_alt.Name = "c_mur_alt"
        Me.c_mur_alt.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_mur_alt.Size = New System.Drawing.Size(127, 20)
        Me.c_mur_alt.TabIndex = 0
        '
        'c_tab_ctr1
        '
        Me.c_tab_ctr1.AutoScroll = True
        Me.c_tab_ctr1.Controls.Add(Me.GroupBox6)
        Me.c_tab_ctr1.Controls.Add(Me.GroupBox5)
        Me.c_tab_ctr1.Controls.Add(Me.GroupBox4)
        Me.c_tab_ctr1.Location = New System.Drawing.Point(4, 22)
        Me.c_tab_ctr1.Name = "c_tab_ctr1"
        Me.c_tab_ctr1.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tab_ctr1.Size = New System.Drawing.Size(278, 626)
        Me.c_tab_ctr1.TabIndex = 1
        Me.c_tab_ctr1.Text = "Strati"
        Me.c_tab_ctr1.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.c_tef_hfv)
        Me.GroupBox6.Controls.Add(Me.c_fal_z0)
        Me.GroupBox6.Controls.Add(Me.c_fal_att)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 476)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(268, 100)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Falda"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 77)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(101, 13)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "Altezza falda a valle"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 49)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(103, 13)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "Quota falda a monte"
        '
        'c_tef_hfv
        '
        Me.c_tef_hfv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tef_hfv.Location = New System.Drawing.Point(124, 68)
        Me.c_tef_hfv.Name = "c_tef_hfv"
        Me.c_tef_hfv.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_tef_hfv.Size = New System.Drawing.Size(121, 20)
        Me.c_tef_hfv.TabIndex = 14
        '
        'c_fal_z0
        '
        Me.c_fal_z0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fal_z0.Location = New System.Drawing.Point(124, 42)
        Me.c_fal_z0.Name = "c_fal_z0"
        Me.c_fal_z0.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_fal_z0.Size = New System.Drawing.Size(121, 20)
        Me.c_fal_z0.TabIndex = 13
        '
        'c_fal_att
        '
        Me.c_fal_att.AutoSize = True
        Me.c_fal_att.Location = New System.Drawing.Point(6, 19)
        Me.c_fal_att.Name = "c_fal_att"
        Me.c_fal_att.Size = New System.Drawing.Size(90, 17)
        Me.c_fal_att.TabIndex = 0
        Me.c_fal_att.Text = "Attiva la falda"
        Me.c_fal_att.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.c_tef_avph)
        Me.GroupBox5.Controls.Add(Me.c_tef_avp)
        Me.GroupBox5.Controls.Add(Me.c_tef_avq)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.c_tef_hv)
        Me.GroupBox5.Controls.Add(Me.c_tef_d)
        Me.GroupBox5.Controls.Add(Me.c_tef_gt)
        Me.GroupBox5.Controls.Add(Me.c_tef_gd)
        Me.GroupBox5.Controls.Add(Me.c_tef_fi)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 216)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(266, 250)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Terreno in fondazione e a valle"
        '
        'c_tef_avph
        '
        Me.c_tef_avph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tef_avph.Location = New System.Drawing.Point(168, 206)
        Me.c_tef_avph.Name = "c_tef_avph"
        Me.c_tef_avph.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_tef_avph.Size = New System.Drawing.Size(77, 20)
        Me.c_tef_avph.TabIndex = 12
        '
        'c_tef_avp
        '
        Me.c_tef_avp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tef_avp.Location = New System.Drawing.Point(9, 185)
        Me.c_tef_avp.Name = "c_tef_avp"
        Me.c_tef_avp.Size = New System.Drawing.Size(155, 69)
        Me.c_tef_avp.TabIndex = 11
        Me.c_tef_avp.Text = "Considera l'altezza a valle per la spinta passiva, per l'altezza massima specifica" & _
            "ta"
        Me.c_tef_avp.UseVisualStyleBackColor = True
        '
        'c_tef_avq
        '
        Me.c_tef_avq.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tef_avq.Location = New System.Drawing.Point(9, 146)
        Me.c_tef_avq.Name = "c_tef_avq"
        Me.c_tef_avq.Size = New System.Drawing.Size(236, 33)
        Me.c_tef_avq.TabIndex = 10
        Me.c_tef_avq.Text = "Considera l'intera altezza a valle per il calcolo della capacità portante"
        Me.c_tef_avq.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 130)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(111, 13)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Altezza terreno a valle"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 104)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(112, 13)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Attrito muro-terreno / fi"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 78)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(94, 13)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "Peso di vol. saturo"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 52)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(94, 13)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "Peso di vol. secco"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(110, 13)
        Me.Label16.TabIndex = 5
        Me.Label16.Text = "Angolo di res. al taglio"
        '
        'c_tef_hv
        '
        Me.c_tef_hv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tef_hv.Location = New System.Drawing.Point(124, 123)
        Me.c_tef_hv.Name = "c_tef_hv"
        Me.c_tef_hv.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_tef_hv.Size = New System.Drawing.Size(121, 20)
        Me.c_tef_hv.TabIndex = 4
        '
        'c_tef_d
        '
        Me.c_tef_d.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tef_d.Location = New System.Drawing.Point(124, 97)
        Me.c_tef_d.Name = "c_tef_d"
        Me.c_tef_d.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Numero_Puro, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_tef_d.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -1, 0)
        Me.c_tef_d.Size = New System.Drawing.Size(121, 20)
        Me.c_tef_d.TabIndex = 3
        '
        'c_tef_gt
        '
        Me.c_tef_gt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tef_gt.Location = New System.Drawing.Point(124, 71)
        Me.c_tef_gt.Name = "c_tef_gt"
        Me.c_tef_gt.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Peso_Volume, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_tef_gt.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.DecimaleFisso, 2, 6, -5, 0)
        Me.c_tef_gt.Size = New System.Drawing.Size(121, 20)
        Me.c_tef_gt.TabIndex = 2
        '
        'c_tef_gd
        '
        Me.c_tef_gd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tef_gd.Location = New System.Drawing.Point(124, 45)
        Me.c_tef_gd.Name = "c_tef_gd"
        Me.c_tef_gd.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Peso_Volume, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_tef_gd.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.DecimaleFisso, 2, 6, -5, 0)
        Me.c_tef_gd.Size = New System.Drawing.Size(121, 20)
        Me.c_tef_gd.TabIndex = 1
        '
        'c_tef_fi
        '
        Me.c_tef_fi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_tef_fi.Location = New System.Drawing.Point(124, 19)
        Me.c_tef_fi.Name = "c_tef_fi"
        Me.c_tef_fi.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Angolo, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_tef_fi.Size = New System.Drawing.Size(121, 20)
        Me.c_tef_fi.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.c_d)
        Me.GroupBox4.Controls.Add(Me.c_i)
        Me.GroupBox4.Controls.Add(Me.c_str_eli)
        Me.GroupBox4.Controls.Add(Me.c_str_agg)
        Me.GroupBox4.Controls.Add(Me.c_stra)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(266, 204)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Terreno a monte del muro"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 184)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(112, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Attrito muro-terreno / fi"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 158)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(99, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Inclinazione terreno"
        '
        'c_d
        '
        Me.c_d.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_d.Location = New System.Drawing.Point(124, 177)
        Me.c_d.Name = "c_d"
        Me.c_d.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Numero_Puro, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_d.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -1, 0)
        Me.c_d.Size = New System.Drawing.Size(119, 20)
        Me.c_d.TabIndex = 16
        '
        'c_i
        '
        Me.c_i.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_i.Location = New System.Drawing.Point(124, 151)
        Me.c_i.Name = "c_i"
        Me.c_i.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Angolo, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_i.Size = New System.Drawing.Size(119, 20)
        Me.c_i.TabIndex = 15
        '
        'c_str_eli
        '
        Me.c_str_eli.Location = New System.Drawing.Point(87, 122)
        Me.c_str_eli.Name = "c_str_eli"
        Me.c_str_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_str_eli.TabIndex = 14
        Me.c_str_eli.Text = "Elimina"
        Me.c_str_eli.UseVisualStyleBackColor = True
        '
        'c_str_agg
        '
        Me.c_str_agg.Location = New System.Drawing.Point(6, 122)
        Me.c_str_agg.Name = "c_str_agg"
        Me.c_str_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_str_agg.TabIndex = 13
        Me.c_str_agg.Text = "Aggiungi"
        Me.c_str_agg.UseVisualStyleBackColor = True
        '
        'c_stra
        '
        Me.c_stra.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_stra.AutoScroll = True
        Me.c_stra.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_stra.BackColor = System.Drawing.SystemColors.Window
        Me.c_stra.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_stra.GriBloccaIntestazione = True
        Me.c_stra.GriStessaUnita = True
        Me.c_stra.Location = New System.Drawing.Point(6, 19)
        Me.c_stra.Name = "c_stra"
        Me.c_stra.Size = New System.Drawing.Size(254, 97)
        Me.c_stra.TabIndex = 11
        '
        'c_tab_ctr2
        '
        Me.c_tab_ctr2.AutoScroll = True
        Me.c_tab_ctr2.Controls.Add(Me.GroupBox7)
        Me.c_tab_ctr2.Location = New System.Drawing.Point(4, 22)
        Me.c_tab_ctr2.Name = "c_tab_ctr2"
        Me.c_tab_ctr2.Size = New System.Drawing.Size(278, 626)
        Me.c_tab_ctr2.TabIndex = 2
        Me.c_tab_ctr2.Text = "Carico"
        Me.c_tab_ctr2.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.c_cna_att)
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Controls.Add(Me.c_cna_q1)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Controls.Add(Me.Label20)
        Me.GroupBox7.Controls.Add(Me.Label21)
        Me.GroupBox7.Controls.Add(Me.c_cna_q0)
        Me.GroupBox7.Controls.Add(Me.c_cna_la)
        Me.GroupBox7.Controls.Add(Me.c_cna_dm)
        Me.GroupBox7.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(272, 148)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Carico a monte"
        '
        'c_cna_att
        '
        Me.c_cna_att.AutoSize = True
        Me.c_cna_att.Location = New System.Drawing.Point(6, 19)
        Me.c_cna_att.Name = "c_cna_att"
        Me.c_cna_att.Size = New System.Drawing.Size(133, 17)
        Me.c_cna_att.TabIndex = 16
        Me.c_cna_att.Text = "Attiva il carico a monte"
        Me.c_cna_att.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 126)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(75, 13)
        Me.Label22.TabIndex = 15
        Me.Label22.Text = "Intensità finale"
        '
        'c_cna_q1
        '
        Me.c_cna_q1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cna_q1.Location = New System.Drawing.Point(116, 119)
        Me.c_cna_q1.Name = "c_cna_q1"
        Me.c_cna_q1.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Carico_Areale, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_cna_q1.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.DecimaleFisso, 2, 6, -2, 0)
        Me.c_cna_q1.Size = New System.Drawing.Size(135, 20)
        Me.c_cna_q1.TabIndex = 14
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 100)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(81, 13)
        Me.Label19.TabIndex = 13
        Me.Label19.Text = "Intensità iniziale"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 74)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 13)
        Me.Label20.TabIndex = 12
        Me.Label20.Text = "Larghezza"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 48)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 13)
        Me.Label21.TabIndex = 11
        Me.Label21.Text = "Distanza"
        '
        'c_cna_q0
        '
        Me.c_cna_q0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cna_q0.Location = New System.Drawing.Point(116, 93)
        Me.c_cna_q0.Name = "c_cna_q0"
        Me.c_cna_q0.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Carico_Areale, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_cna_q0.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.DecimaleFisso, 2, 6, -2, 0)
        Me.c_cna_q0.Size = New System.Drawing.Size(135, 20)
        Me.c_cna_q0.TabIndex = 10
        '
        'c_cna_la
        '
        Me.c_cna_la.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cna_la.Location = New System.Drawing.Point(116, 67)
        Me.c_cna_la.Name = "c_cna_la"
        Me.c_cna_la.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_cna_la.Size = New System.Drawing.Size(135, 20)
        Me.c_cna_la.TabIndex = 9
        '
        'c_cna_dm
        '
        Me.c_cna_dm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_cna_dm.Location = New System.Drawing.Point(116, 41)
        Me.c_cna_dm.Name = "c_cna_dm"
        Me.c_cna_dm.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_cna_dm.Size = New System.Drawing.Size(135, 20)
        Me.c_cna_dm.TabIndex = 8
        '
        'c_tab_ctr3
        '
        Me.c_tab_ctr3.AutoScroll = True
        Me.c_tab_ctr3.Controls.Add(Me.GroupBox8)
        Me.c_tab_ctr3.Location = New System.Drawing.Point(4, 22)
        Me.c_tab_ctr3.Name = "c_tab_ctr3"
        Me.c_tab_ctr3.Size = New System.Drawing.Size(278, 626)
        Me.c_tab_ctr3.TabIndex = 3
        Me.c_tab_ctr3.Text = "Calcolo"
        Me.c_tab_ctr3.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox8.Controls.Add(Me.c_dm88_cis)
        Me.GroupBox8.Controls.Add(Me.Label37)
        Me.GroupBox8.Controls.Add(Me.c_ec8_ag)
        Me.GroupBox8.Controls.Add(Me.Label36)
        Me.GroupBox8.Controls.Add(Me.Label35)
        Me.GroupBox8.Controls.Add(Me.c_ec8_gammafi)
        Me.GroupBox8.Controls.Add(Me.Panel2)
        Me.GroupBox8.Controls.Add(Me.c_ec8_cs)
        Me.GroupBox8.Controls.Add(Me.c_ec8_ts)
        Me.GroupBox8.Controls.Add(Me.Label34)
        Me.GroupBox8.Controls.Add(Me.c_ec8_r)
        Me.GroupBox8.Controls.Add(Me.c_mcalc3)
        Me.GroupBox8.Controls.Add(Me.Panel1)
        Me.GroupBox8.Controls.Add(Me.c_ni_cs)
        Me.GroupBox8.Controls.Add(Me.c_ni_zn)
        Me.GroupBox8.Controls.Add(Me.Label24)
        Me.GroupBox8.Controls.Add(Me.c_ni_r)
        Me.GroupBox8.Controls.Add(Me.c_mcalc2)
        Me.GroupBox8.Controls.Add(Me.c_dm88_ckp)
        Me.GroupBox8.Controls.Add(Me.Label33)
        Me.GroupBox8.Controls.Add(Me.c_dm88_qlim)
        Me.GroupBox8.Controls.Add(Me.Label32)
        Me.GroupBox8.Controls.Add(Me.Label27)
        Me.GroupBox8.Controls.Add(Me.Label26)
        Me.GroupBox8.Controls.Add(Me.Label25)
        Me.GroupBox8.Controls.Add(Me.Label23)
        Me.GroupBox8.Controls.Add(Me.Label28)
        Me.GroupBox8.Controls.Add(Me.Label29)
        Me.GroupBox8.Controls.Add(Me.c_ec7_gre)
        Me.GroupBox8.Controls.Add(Me.c_ec7_grh)
        Me.GroupBox8.Controls.Add(Me.c_ec7_grv)
        Me.GroupBox8.Controls.Add(Me.c_ec7_gfi)
        Me.GroupBox8.Controls.Add(Me.c_ec7_gqs)
        Me.GroupBox8.Controls.Add(Me.c_ec7_ggs)
        Me.GroupBox8.Controls.Add(Me.c_dm88_cht)
        Me.GroupBox8.Controls.Add(Me.c_dm88_cmr)
        Me.GroupBox8.Controls.Add(Me.Label30)
        Me.GroupBox8.Controls.Add(Me.Label31)
        Me.GroupBox8.Controls.Add(Me.c_mcalc1)
        Me.GroupBox8.Controls.Add(Me.c_mcalc0)
        Me.GroupBox8.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(272, 620)
        Me.GroupBox8.TabIndex = 1
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Metodo di calcolo"
        '
        'c_dm88_cis
        '
        Me.c_dm88_cis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dm88_cis.Location = New System.Drawing.Point(155, 146)
        Me.c_dm88_cis.Name = "c_dm88_cis"
        Me.c_dm88_cis.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Numero_Puro, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_dm88_cis.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -1, 0)
        Me.c_dm88_cis.Size = New System.Drawing.Size(97, 20)
        Me.c_dm88_cis.TabIndex = 44
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(21, 153)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(115, 13)
        Me.Label37.TabIndex = 43
        Me.Label37.Text = "Coeff. Intensità sismica"
        '
        'c_ec8_ag
        '
        Me.c_ec8_ag.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ec8_ag.Location = New System.Drawing.Point(155, 557)
        Me.c_ec8_ag.Name = "c_ec8_ag"
        Me.c_ec8_ag.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Accelerazione, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_ec8_ag.Size = New System.Drawing.Size(97, 20)
        Me.c_ec8_ag.TabIndex = 42
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(21, 564)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(95, 13)
        Me.Label36.TabIndex = 41
        Me.Label36.Text = "Accelerazione agd"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(21, 538)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(80, 13)
        Me.Label35.TabIndex = 39
        Me.Label35.Text = "Coeff. gamma fi"
        '
        'c_ec8_gammafi
        '
        Me.c_ec8_gammafi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ec8_gammafi.Location = New System.Drawing.Point(155, 531)
        Me.c_ec8_gammafi.Name = "c_ec8_gammafi"
        Me.c_ec8_gammafi.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Numero_Puro, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_ec8_gammafi.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -1, 0)
        Me.c_ec8_gammafi.Size = New System.Drawing.Size(97, 20)
        Me.c_ec8_gammafi.TabIndex = 38
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.c_ec8_kvneg)
        Me.Panel2.Controls.Add(Me.c_ec8_kvpos)
        Me.Panel2.Location = New System.Drawing.Point(6, 589)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(260, 25)
        Me.Panel2.TabIndex = 32
        '
        'c_ec8_kvneg
        '
        Me.c_ec8_kvneg.AutoSize = True
        Me.c_ec8_kvneg.Location = New System.Drawing.Point(151, 3)
        Me.c_ec8_kvneg.Name = "c_ec8_kvneg"
        Me.c_ec8_kvneg.Size = New System.Drawing.Size(91, 17)
        Me.c_ec8_kvneg.TabIndex = 1
        Me.c_ec8_kvneg.TabStop = True
        Me.c_ec8_kvneg.Text = "kv in basso (-)"
        Me.c_ec8_kvneg.UseVisualStyleBackColor = True
        '
        'c_ec8_kvpos
        '
        Me.c_ec8_kvpos.AutoSize = True
        Me.c_ec8_kvpos.Location = New System.Drawing.Point(19, 3)
        Me.c_ec8_kvpos.Name = "c_ec8_kvpos"
        Me.c_ec8_kvpos.Size = New System.Drawing.Size(83, 17)
        Me.c_ec8_kvpos.TabIndex = 0
        Me.c_ec8_kvpos.TabStop = True
        Me.c_ec8_kvpos.Text = "kv in alto (+)"
        Me.c_ec8_kvpos.UseVisualStyleBackColor = True
        '
        'c_ec8_cs
        '
        Me.c_ec8_cs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_ec8_cs.FormattingEnabled = True
        Me.c_ec8_cs.Location = New System.Drawing.Point(139, 479)
        Me.c_ec8_cs.Name = "c_ec8_cs"
        Me.c_ec8_cs.Size = New System.Drawing.Size(108, 21)
        Me.c_ec8_cs.TabIndex = 37
        '
        'c_ec8_ts
        '
        Me.c_ec8_ts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_ec8_ts.FormattingEnabled = True
        Me.c_ec8_ts.Location = New System.Drawing.Point(24, 479)
        Me.c_ec8_ts.Name = "c_ec8_ts"
        Me.c_ec8_ts.Size = New System.Drawing.Size(109, 21)
        Me.c_ec8_ts.TabIndex = 36
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(21, 512)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(69, 13)
        Me.Label34.TabIndex = 35
        Me.Label34.Text = "Coefficiente r"
        '
        'c_ec8_r
        '
        Me.c_ec8_r.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ec8_r.Location = New System.Drawing.Point(155, 505)
        Me.c_ec8_r.Name = "c_ec8_r"
        Me.c_ec8_r.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Numero_Puro, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_ec8_r.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -1, 0)
        Me.c_ec8_r.Size = New System.Drawing.Size(97, 20)
        Me.c_ec8_r.TabIndex = 34
        '
        'c_mcalc3
        '
        Me.c_mcalc3.AutoSize = True
        Me.c_mcalc3.Location = New System.Drawing.Point(6, 456)
        Me.c_mcalc3.Name = "c_mcalc3"
        Me.c_mcalc3.Size = New System.Drawing.Size(142, 17)
        Me.c_mcalc3.TabIndex = 33
        Me.c_mcalc3.TabStop = True
        Me.c_mcalc3.Text = "Metodo EN 1998 parte 5"
        Me.c_mcalc3.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.c_ni_kvneg)
        Me.Panel1.Controls.Add(Me.c_ni_kvpos)
        Me.Panel1.Location = New System.Drawing.Point(6, 425)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(260, 25)
        Me.Panel1.TabIndex = 2
        '
        'c_ni_kvneg
        '
        Me.c_ni_kvneg.AutoSize = True
        Me.c_ni_kvneg.Location = New System.Drawing.Point(151, 3)
        Me.c_ni_kvneg.Name = "c_ni_kvneg"
        Me.c_ni_kvneg.Size = New System.Drawing.Size(91, 17)
        Me.c_ni_kvneg.TabIndex = 1
        Me.c_ni_kvneg.TabStop = True
        Me.c_ni_kvneg.Text = "kv in basso (-)"
        Me.c_ni_kvneg.UseVisualStyleBackColor = True
        '
        'c_ni_kvpos
        '
        Me.c_ni_kvpos.AutoSize = True
        Me.c_ni_kvpos.Location = New System.Drawing.Point(19, 3)
        Me.c_ni_kvpos.Name = "c_ni_kvpos"
        Me.c_ni_kvpos.Size = New System.Drawing.Size(83, 17)
        Me.c_ni_kvpos.TabIndex = 0
        Me.c_ni_kvpos.TabStop = True
        Me.c_ni_kvpos.Text = "kv in alto (+)"
        Me.c_ni_kvpos.UseVisualStyleBackColor = True
        '
        'c_ni_cs
        '
        Me.c_ni_cs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_ni_cs.FormattingEnabled = True
        Me.c_ni_cs.Location = New System.Drawing.Point(139, 373)
        Me.c_ni_cs.Name = "c_ni_cs"
        Me.c_ni_cs.Size = New System.Drawing.Size(108, 21)
        Me.c_ni_cs.TabIndex = 31
        '
        'c_ni_zn
        '
        Me.c_ni_zn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.c_ni_zn.FormattingEnabled = True
        Me.c_ni_zn.Location = New System.Drawing.Point(24, 373)
        Me.c_ni_zn.Name = "c_ni_zn"
        Me.c_ni_zn.Size = New System.Drawing.Size(109, 21)
        Me.c_ni_zn.TabIndex = 30
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(21, 406)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(69, 13)
        Me.Label24.TabIndex = 29
        Me.Label24.Text = "Coefficiente r"
        '
        'c_ni_r
        '
        Me.c_ni_r.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ni_r.Location = New System.Drawing.Point(155, 399)
        Me.c_ni_r.Name = "c_ni_r"
        Me.c_ni_r.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Numero_Puro, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_ni_r.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -1, 0)
        Me.c_ni_r.Size = New System.Drawing.Size(97, 20)
        Me.c_ni_r.TabIndex = 28
        '
        'c_mcalc2
        '
        Me.c_mcalc2.AutoSize = True
        Me.c_mcalc2.Location = New System.Drawing.Point(6, 350)
        Me.c_mcalc2.Name = "c_mcalc2"
        Me.c_mcalc2.Size = New System.Drawing.Size(136, 17)
        Me.c_mcalc2.TabIndex = 27
        Me.c_mcalc2.TabStop = True
        Me.c_mcalc2.Text = "Ordinanza 3274 e 3431"
        Me.c_mcalc2.UseVisualStyleBackColor = True
        '
        'c_dm88_ckp
        '
        Me.c_dm88_ckp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dm88_ckp.Location = New System.Drawing.Point(155, 120)
        Me.c_dm88_ckp.Name = "c_dm88_ckp"
        Me.c_dm88_ckp.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Numero_Puro, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_dm88_ckp.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -1, 0)
        Me.c_dm88_ckp.Size = New System.Drawing.Size(97, 20)
        Me.c_dm88_ckp.TabIndex = 25
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(21, 127)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(107, 13)
        Me.Label33.TabIndex = 24
        Me.Label33.Text = "Coeff. Spinta passiva"
        '
        'c_dm88_qlim
        '
        Me.c_dm88_qlim.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dm88_qlim.Location = New System.Drawing.Point(155, 94)
        Me.c_dm88_qlim.Name = "c_dm88_qlim"
        Me.c_dm88_qlim.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Numero_Puro, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_dm88_qlim.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -1, 0)
        Me.c_dm88_qlim.Size = New System.Drawing.Size(97, 20)
        Me.c_dm88_qlim.TabIndex = 23
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(21, 101)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(94, 13)
        Me.Label32.TabIndex = 22
        Me.Label32.Text = "Coeff. Carico limite"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(21, 334)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(92, 13)
        Me.Label27.TabIndex = 21
        Me.Label27.Text = "Coeff. gamma R,e"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(21, 308)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(92, 13)
        Me.Label26.TabIndex = 20
        Me.Label26.Text = "Coeff. gamma R,h"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(21, 282)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(92, 13)
        Me.Label25.TabIndex = 19
        Me.Label25.Text = "Coeff. gamma R,v"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(21, 256)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 13)
        Me.Label23.TabIndex = 17
        Me.Label23.Text = "Coeff. gamma fi"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(21, 230)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(112, 13)
        Me.Label28.TabIndex = 16
        Me.Label28.Text = "Coeff. gamma Q, sfav."
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(21, 204)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(112, 13)
        Me.Label29.TabIndex = 15
        Me.Label29.Text = "Coeff. gamma G, sfav."
        '
        'c_ec7_gre
        '
        Me.c_ec7_gre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ec7_gre.Location = New System.Drawing.Point(155, 327)
        Me.c_ec7_gre.Name = "c_ec7_gre"
        Me.c_ec7_gre.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Numero_Puro, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_ec7_gre.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -1, 0)
        Me.c_ec7_gre.Size = New System.Drawing.Size(97, 20)
        Me.c_ec7_gre.TabIndex = 14
        '
        'c_ec7_grh
        '
        Me.c_ec7_grh.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ec7_grh.Location = New System.Drawing.Point(155, 301)
        Me.c_ec7_grh.Name = "c_ec7_grh"
        Me.c_ec7_grh.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Numero_Puro, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_ec7_grh.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -1, 0)
        Me.c_ec7_grh.Size = New System.Drawing.Size(97, 20)
        Me.c_ec7_grh.TabIndex = 13
        '
        'c_ec7_grv
        '
        Me.c_ec7_grv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ec7_grv.Location = New System.Drawing.Point(155, 275)
        Me.c_ec7_grv.Name = "c_ec7_grv"
        Me.c_ec7_grv.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Numero_Puro, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_ec7_grv.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -1, 0)
        Me.c_ec7_grv.Size = New System.Drawing.Size(97, 20)
        Me.c_ec7_grv.TabIndex = 12
        '
        'c_ec7_gfi
        '
        Me.c_ec7_gfi.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ec7_gfi.Location = New System.Drawing.Point(155, 249)
        Me.c_ec7_gfi.Name = "c_ec7_gfi"
        Me.c_ec7_gfi.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Numero_Puro, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_ec7_gfi.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -1, 0)
        Me.c_ec7_gfi.Size = New System.Drawing.Size(97, 20)
        Me.c_ec7_gfi.TabIndex = 10
        '
        'c_ec7_gqs
        '
        Me.c_ec7_gqs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ec7_gqs.Location = New System.Drawing.Point(155, 223)
        Me.c_ec7_gqs.Name = "c_ec7_gqs"
        Me.c_ec7_gqs.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Numero_Puro, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_ec7_gqs.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -1, 0)
        Me.c_ec7_gqs.Size = New System.Drawing.Size(97, 20)
        Me.c_ec7_gqs.TabIndex = 9
        '
        'c_ec7_ggs
        '
        Me.c_ec7_ggs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ec7_ggs.Location = New System.Drawing.Point(155, 197)
        Me.c_ec7_ggs.Name = "c_ec7_ggs"
        Me.c_ec7_ggs.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Numero_Puro, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_ec7_ggs.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -1, 0)
        Me.c_ec7_ggs.Size = New System.Drawing.Size(97, 20)
        Me.c_ec7_ggs.TabIndex = 8
        '
        'c_dm88_cht
        '
        Me.c_dm88_cht.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dm88_cht.Location = New System.Drawing.Point(155, 68)
        Me.c_dm88_cht.Name = "c_dm88_cht"
        Me.c_dm88_cht.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Numero_Puro, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_dm88_cht.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -1, 0)
        Me.c_dm88_cht.Size = New System.Drawing.Size(97, 20)
        Me.c_dm88_cht.TabIndex = 7
        '
        'c_dm88_cmr
        '
        Me.c_dm88_cmr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_dm88_cmr.Location = New System.Drawing.Point(155, 42)
        Me.c_dm88_cmr.Name = "c_dm88_cmr"
        Me.c_dm88_cmr.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Numero_Puro, OmniaIS.UMis.TipoDimensione.Standard, 1.0)
        Me.c_dm88_cmr.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -1, 0)
        Me.c_dm88_cmr.Size = New System.Drawing.Size(97, 20)
        Me.c_dm88_cmr.TabIndex = 6
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(21, 75)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(90, 13)
        Me.Label30.TabIndex = 5
        Me.Label30.Text = "Coeff. Slittamento"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(21, 49)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(128, 13)
        Me.Label31.TabIndex = 4
        Me.Label31.Text = "Coeff. Momento ribaltante"
        '
        'c_mcalc1
        '
        Me.c_mcalc1.AutoSize = True
        Me.c_mcalc1.Location = New System.Drawing.Point(6, 174)
        Me.c_mcalc1.Name = "c_mcalc1"
        Me.c_mcalc1.Size = New System.Drawing.Size(142, 17)
        Me.c_mcalc1.TabIndex = 3
        Me.c_mcalc1.TabStop = True
        Me.c_mcalc1.Text = "Metodo EN 1997 parte 1"
        Me.c_mcalc1.UseVisualStyleBackColor = True
        '
        'c_mcalc0
        '
        Me.c_mcalc0.AutoSize = True
        Me.c_mcalc0.Location = New System.Drawing.Point(6, 19)
        Me.c_mcalc0.Name = "c_mcalc0"
        Me.c_mcalc0.Size = New System.Drawing.Size(180, 17)
        Me.c_mcalc0.TabIndex = 2
        Me.c_mcalc0.TabStop = True
        Me.c_mcalc0.Text = "Metodo DM LL.PP. 11 marzo 88."
        Me.c_mcalc0.UseVisualStyleBackColor = True
        '
        'c_menu
        '
        Me.c_menu.Dock = System.Windows.Forms.DockStyle.None
        Me.c_menu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.c_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_menu_file, Me.c_menu_mod, Me.c_menu_imp, Me.c_menu_info})
        Me.c_menu.Location = New System.Drawing.Point(0, 0)
        Me.c_menu.Name = "c_menu"
        Me.c_menu.Size = New System.Drawing.Size(921, 24)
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
        'SpintaMuroForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(921, 723)
        Me.Controls.Add(Me.c_tscont)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "SpintaMuroForm"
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
        Me.c_tab_ctr.ResumeLayout(False)
        Me.c_tab_ctr0.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.c_tab_ctr1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.c_tab_ctr2.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.c_tab_ctr3.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.c_menu.ResumeLayout(False)
        Me.c_menu.PerformLayout()
        Me.c_tool.ResumeLayout(False)
        Me.c_tool.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
