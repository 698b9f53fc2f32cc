Partial Class PaliSolForm
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PaliSolForm))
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
        Me.c_pal_svu = New System.Windows.Forms.Button()
        Me.c_pal = New OmniaIS.CtrGriStringhe()
        Me.c_pal_agg = New System.Windows.Forms.Button()
        Me.c_pal_eli = New System.Windows.Forms.Button()
        Me.c_tenpal1 = New OmniaIS.CtrPanTendina()
        Me.c_panpal1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.c_ter_modg = New OmniaIS.CtrNumero()
        Me.c_ter_delg = New OmniaIS.CtrNumero()
        Me.c_ter_nu = New OmniaIS.CtrNumero()
        Me.c_tabctr_sol = New System.Windows.Forms.TabPage()
        Me.c_colsol = New OmniaIS.CtrPanColonna()
        Me.c_tensol0 = New OmniaIS.CtrPanTendina()
        Me.c_pansol0 = New System.Windows.Forms.Panel()
        Me.c_sol_svu = New System.Windows.Forms.Button()
        Me.c_sol = New OmniaIS.CtrGriStringhe()
        Me.c_sol_eli = New System.Windows.Forms.Button()
        Me.c_sol_agg = New System.Windows.Forms.Button()
        Me.c_tensol1 = New OmniaIS.CtrPanTendina()
        Me.c_pansol1 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.c_sol_x0 = New OmniaIS.CtrNumero()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.c_sol_z0 = New OmniaIS.CtrNumero()
        Me.c_sol_y0 = New OmniaIS.CtrNumero()
        Me.Label6 = New System.Windows.Forms.Label()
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
        Me.c_menu_sep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_menu_file_esppali = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_file_espdolsv = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.c_menu_file_esci = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_mod = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_mod_copiamod = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_mod_incollamod = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_imp = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_imp_cmdpalagp = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_imp_cmdpalags = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_imp_cmdpaleli = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_imp_cmdpaldia = New System.Windows.Forms.ToolStripMenuItem()
        Me.c_menu_imp_cmdpallun = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.c_tabctr_pal.SuspendLayout()
        Me.c_colpal.SuspendLayout()
        Me.c_tenpal0.SuspendLayout()
        Me.c_panpal0.SuspendLayout()
        Me.c_tenpal1.SuspendLayout()
        Me.c_panpal1.SuspendLayout()
        Me.c_tabctr_sol.SuspendLayout()
        Me.c_colsol.SuspendLayout()
        Me.c_tensol0.SuspendLayout()
        Me.c_pansol0.SuspendLayout()
        Me.c_tensol1.SuspendLayout()
        Me.c_pansol1.SuspendLayout()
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
        Me.c_tscont.ContentPanel.Size = New System.Drawing.Size(920, 560)
        Me.c_tscont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tscont.Location = New System.Drawing.Point(0, 0)
        Me.c_tscont.Name = "c_tscont"
        Me.c_tscont.Size = New System.Drawing.Size(920, 631)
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
        Me.c_status.Size = New System.Drawing.Size(920, 22)
        Me.c_status.TabIndex = 0
        '
        'c_status_info
        '
        Me.c_status_info.Name = "c_status_info"
        Me.c_status_info.Size = New System.Drawing.Size(905, 17)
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
        Me.c_splcont.Size = New System.Drawing.Size(920, 560)
        Me.c_splcont.SplitterDistance = 549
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
        Me.c_tabcad.Size = New System.Drawing.Size(549, 560)
        Me.c_tabcad.TabIndex = 1
        '
        'c_tabcad_cad
        '
        Me.c_tabcad_cad.Controls.Add(Me.c_cad)
        Me.c_tabcad_cad.Location = New System.Drawing.Point(4, 22)
        Me.c_tabcad_cad.Name = "c_tabcad_cad"
        Me.c_tabcad_cad.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabcad_cad.Size = New System.Drawing.Size(541, 534)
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
        Me.c_cad.Size = New System.Drawing.Size(535, 528)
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
        Me.c_tabcad_rel.Size = New System.Drawing.Size(541, 534)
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
        Me.c_web.Size = New System.Drawing.Size(535, 528)
        Me.c_web.TabIndex = 0
        '
        'c_tabctr
        '
        Me.c_tabctr.Controls.Add(Me.c_tabctr_pal)
        Me.c_tabctr.Controls.Add(Me.c_tabctr_sol)
        Me.c_tabctr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tabctr.Location = New System.Drawing.Point(0, 0)
        Me.c_tabctr.Name = "c_tabctr"
        Me.c_tabctr.SelectedIndex = 0
        Me.c_tabctr.Size = New System.Drawing.Size(367, 560)
        Me.c_tabctr.TabIndex = 1
        '
        'c_tabctr_pal
        '
        Me.c_tabctr_pal.AutoScroll = True
        Me.c_tabctr_pal.Controls.Add(Me.c_colpal)
        Me.c_tabctr_pal.Location = New System.Drawing.Point(4, 22)
        Me.c_tabctr_pal.Name = "c_tabctr_pal"
        Me.c_tabctr_pal.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabctr_pal.Size = New System.Drawing.Size(359, 534)
        Me.c_tabctr_pal.TabIndex = 0
        Me.c_tabctr_pal.Text = "Pali e Terreno"
        Me.c_tabctr_pal.UseVisualStyleBackColor = True
        '
        'c_colpal
        '
        Me.c_colpal.AutoSize = True
        Me.c_colpal.Controls.Add(Me.c_tenpal0)
        Me.c_colpal.Controls.Add(Me.c_tenpal1)
        Me.c_colpal.Location = New System.Drawing.Point(3, 3)
        Me.c_colpal.Name = "c_colpal"
        Me.c_colpal.Size = New System.Drawing.Size(353, 424)
        Me.c_colpal.TabIndex = 0
        '
        'c_tenpal0
        '
        Me.c_tenpal0.Controls.Add(Me.c_panpal0)
        Me.c_tenpal0.Location = New System.Drawing.Point(3, 3)
        Me.c_tenpal0.Name = "c_tenpal0"
        Me.c_tenpal0.PanAttivaPassoAltezza = True
        Me.c_tenpal0.PanImmagine = Nothing
        Me.c_tenpal0.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.NomeEValoreInBarra
        Me.c_tenpal0.PanTitolo = "Pali definiti"
        Me.c_tenpal0.Size = New System.Drawing.Size(347, 300)
        Me.c_tenpal0.TabIndex = 4
        '
        'c_panpal0
        '
        Me.c_panpal0.Controls.Add(Me.c_pal_svu)
        Me.c_panpal0.Controls.Add(Me.c_pal)
        Me.c_panpal0.Controls.Add(Me.c_pal_agg)
        Me.c_panpal0.Controls.Add(Me.c_pal_eli)
        Me.c_panpal0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panpal0.Location = New System.Drawing.Point(0, 20)
        Me.c_panpal0.Name = "c_panpal0"
        Me.c_panpal0.Size = New System.Drawing.Size(347, 280)
        Me.c_panpal0.TabIndex = 0
        '
        'c_pal_svu
        '
        Me.c_pal_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_pal_svu.Image = CType(resources.GetObject("c_pal_svu.Image"), System.Drawing.Image)
        Me.c_pal_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_pal_svu.Location = New System.Drawing.Point(165, 254)
        Me.c_pal_svu.Name = "c_pal_svu"
        Me.c_pal_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_pal_svu.TabIndex = 25
        Me.c_pal_svu.Text = "    Svuota"
        Me.c_pal_svu.UseVisualStyleBackColor = True
        '
        'c_pal
        '
        Me.c_pal.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_pal.AutoScroll = True
        Me.c_pal.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_pal.BackColor = System.Drawing.SystemColors.Window
        Me.c_pal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_pal.GriAttivaCSV = True
        Me.c_pal.GriBloccaIntestazione = True
        Me.c_pal.GriStessaUnita = True
        Me.c_pal.Location = New System.Drawing.Point(3, 3)
        Me.c_pal.Name = "c_pal"
        Me.c_pal.Size = New System.Drawing.Size(341, 245)
        Me.c_pal.TabIndex = 13
        '
        'c_pal_agg
        '
        Me.c_pal_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_pal_agg.Image = CType(resources.GetObject("c_pal_agg.Image"), System.Drawing.Image)
        Me.c_pal_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_pal_agg.Location = New System.Drawing.Point(3, 254)
        Me.c_pal_agg.Name = "c_pal_agg"
        Me.c_pal_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_pal_agg.TabIndex = 14
        Me.c_pal_agg.Text = "    Aggiungi"
        Me.c_pal_agg.UseVisualStyleBackColor = True
        '
        'c_pal_eli
        '
        Me.c_pal_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_pal_eli.Image = CType(resources.GetObject("c_pal_eli.Image"), System.Drawing.Image)
        Me.c_pal_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_pal_eli.Location = New System.Drawing.Point(84, 254)
        Me.c_pal_eli.Name = "c_pal_eli"
        Me.c_pal_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_pal_eli.TabIndex = 15
        Me.c_pal_eli.Text = "    Elimina"
        Me.c_pal_eli.UseVisualStyleBackColor = True
        '
        'c_tenpal1
        '
        Me.c_tenpal1.Controls.Add(Me.c_panpal1)
        Me.c_tenpal1.Location = New System.Drawing.Point(3, 309)
        Me.c_tenpal1.Name = "c_tenpal1"
        Me.c_tenpal1.PanAttivaPassoAltezza = True
        Me.c_tenpal1.PanImmagine = Nothing
        Me.c_tenpal1.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.NomeEValoreInBarra
        Me.c_tenpal1.PanTitolo = "Terreno"
        Me.c_tenpal1.Size = New System.Drawing.Size(347, 112)
        Me.c_tenpal1.TabIndex = 3
        '
        'c_panpal1
        '
        Me.c_panpal1.Controls.Add(Me.Label4)
        Me.c_panpal1.Controls.Add(Me.Label2)
        Me.c_panpal1.Controls.Add(Me.Label3)
        Me.c_panpal1.Controls.Add(Me.c_ter_modg)
        Me.c_panpal1.Controls.Add(Me.c_ter_delg)
        Me.c_panpal1.Controls.Add(Me.c_ter_nu)
        Me.c_panpal1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panpal1.Location = New System.Drawing.Point(0, 20)
        Me.c_panpal1.Name = "c_panpal1"
        Me.c_panpal1.Size = New System.Drawing.Size(347, 92)
        Me.c_panpal1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Coefficiente di Poisson:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Modulo di taglio G:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Variazione G / z:"
        '
        'c_ter_modg
        '
        Me.c_ter_modg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ter_modg.Location = New System.Drawing.Point(137, 8)
        Me.c_ter_modg.Name = "c_ter_modg"
        Me.c_ter_modg.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Forza_Area, OmniaIS.UMis.TipoDimensione.NonSpecificata, 1.0R)
        Me.c_ter_modg.Size = New System.Drawing.Size(207, 20)
        Me.c_ter_modg.TabIndex = 0
        '
        'c_ter_delg
        '
        Me.c_ter_delg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ter_delg.Location = New System.Drawing.Point(137, 34)
        Me.c_ter_delg.Name = "c_ter_delg"
        Me.c_ter_delg.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.VarArea_Z, OmniaIS.UMis.TipoDimensione.NonSpecificata, 1.0R)
        Me.c_ter_delg.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.CifreSignificative, 2, 6, -5, 0)
        Me.c_ter_delg.Size = New System.Drawing.Size(207, 20)
        Me.c_ter_delg.TabIndex = 1
        '
        'c_ter_nu
        '
        Me.c_ter_nu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_ter_nu.Location = New System.Drawing.Point(137, 60)
        Me.c_ter_nu.Name = "c_ter_nu"
        Me.c_ter_nu.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Numero, OmniaIS.UMis.TipoDimensione.NonSpecificata, 1.0R)
        Me.c_ter_nu.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.Decimali, 2, 6, -1, 0)
        Me.c_ter_nu.Size = New System.Drawing.Size(207, 20)
        Me.c_ter_nu.TabIndex = 2
        '
        'c_tabctr_sol
        '
        Me.c_tabctr_sol.AutoScroll = True
        Me.c_tabctr_sol.Controls.Add(Me.c_colsol)
        Me.c_tabctr_sol.Location = New System.Drawing.Point(4, 22)
        Me.c_tabctr_sol.Name = "c_tabctr_sol"
        Me.c_tabctr_sol.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabctr_sol.Size = New System.Drawing.Size(359, 534)
        Me.c_tabctr_sol.TabIndex = 1
        Me.c_tabctr_sol.Text = "Sollecitazioni"
        Me.c_tabctr_sol.UseVisualStyleBackColor = True
        '
        'c_colsol
        '
        Me.c_colsol.AutoSize = True
        Me.c_colsol.Controls.Add(Me.c_tensol0)
        Me.c_colsol.Controls.Add(Me.c_tensol1)
        Me.c_colsol.Location = New System.Drawing.Point(3, 3)
        Me.c_colsol.Name = "c_colsol"
        Me.c_colsol.Size = New System.Drawing.Size(353, 0)
        Me.c_colsol.TabIndex = 1
        '
        'c_tensol0
        '
        Me.c_tensol0.Controls.Add(Me.c_pansol0)
        Me.c_tensol0.Location = New System.Drawing.Point(3, 3)
        Me.c_tensol0.Name = "c_tensol0"
        Me.c_tensol0.PanAttivaPassoAltezza = True
        Me.c_tensol0.PanImmagine = Nothing
        Me.c_tensol0.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.NomeEValoreInBarra
        Me.c_tensol0.PanTitolo = "Sollecitazioni applicate"
        Me.c_tensol0.Size = New System.Drawing.Size(347, 300)
        Me.c_tensol0.TabIndex = 2
        '
        'c_pansol0
        '
        Me.c_pansol0.Controls.Add(Me.c_sol_svu)
        Me.c_pansol0.Controls.Add(Me.c_sol)
        Me.c_pansol0.Controls.Add(Me.c_sol_eli)
        Me.c_pansol0.Controls.Add(Me.c_sol_agg)
        Me.c_pansol0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pansol0.Location = New System.Drawing.Point(0, 20)
        Me.c_pansol0.Name = "c_pansol0"
        Me.c_pansol0.Size = New System.Drawing.Size(347, 280)
        Me.c_pansol0.TabIndex = 0
        '
        'c_sol_svu
        '
        Me.c_sol_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_sol_svu.Image = CType(resources.GetObject("c_sol_svu.Image"), System.Drawing.Image)
        Me.c_sol_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_sol_svu.Location = New System.Drawing.Point(165, 254)
        Me.c_sol_svu.Name = "c_sol_svu"
        Me.c_sol_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_sol_svu.TabIndex = 30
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
        Me.c_sol.Size = New System.Drawing.Size(341, 245)
        Me.c_sol.TabIndex = 20
        '
        'c_sol_eli
        '
        Me.c_sol_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_sol_eli.Image = CType(resources.GetObject("c_sol_eli.Image"), System.Drawing.Image)
        Me.c_sol_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_sol_eli.Location = New System.Drawing.Point(84, 254)
        Me.c_sol_eli.Name = "c_sol_eli"
        Me.c_sol_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_sol_eli.TabIndex = 29
        Me.c_sol_eli.Text = "    Elimina"
        Me.c_sol_eli.UseVisualStyleBackColor = True
        '
        'c_sol_agg
        '
        Me.c_sol_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_sol_agg.Image = CType(resources.GetObject("c_sol_agg.Image"), System.Drawing.Image)
        Me.c_sol_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_sol_agg.Location = New System.Drawing.Point(3, 254)
        Me.c_sol_agg.Name = "c_sol_agg"
        Me.c_sol_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_sol_agg.TabIndex = 28
        Me.c_sol_agg.Text = "    Aggiungi"
        Me.c_sol_agg.UseVisualStyleBackColor = True
        '
        'c_tensol1
        '
        Me.c_tensol1.Controls.Add(Me.c_pansol1)
        Me.c_tensol1.Location = New System.Drawing.Point(3, 309)
        Me.c_tensol1.Name = "c_tensol1"
        Me.c_tensol1.PanAttivaPassoAltezza = True
        Me.c_tensol1.PanImmagine = Nothing
        Me.c_tensol1.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.NomeEValoreInBarra
        Me.c_tensol1.PanTitolo = "Coordinate di applicazione"
        Me.c_tensol1.Size = New System.Drawing.Size(347, 108)
        Me.c_tensol1.TabIndex = 3
        '
        'c_pansol1
        '
        Me.c_pansol1.Controls.Add(Me.Label8)
        Me.c_pansol1.Controls.Add(Me.c_sol_x0)
        Me.c_pansol1.Controls.Add(Me.Label5)
        Me.c_pansol1.Controls.Add(Me.c_sol_z0)
        Me.c_pansol1.Controls.Add(Me.c_sol_y0)
        Me.c_pansol1.Controls.Add(Me.Label6)
        Me.c_pansol1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_pansol1.Location = New System.Drawing.Point(0, 20)
        Me.c_pansol1.Name = "c_pansol1"
        Me.c_pansol1.Size = New System.Drawing.Size(347, 88)
        Me.c_pansol1.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Coordinata X di applicazione:"
        '
        'c_sol_x0
        '
        Me.c_sol_x0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_sol_x0.Location = New System.Drawing.Point(165, 7)
        Me.c_sol_x0.Name = "c_sol_x0"
        Me.c_sol_x0.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.LunghezzaXY, OmniaIS.UMis.TipoDimensione.NonSpecificata, 1.0R)
        Me.c_sol_x0.Size = New System.Drawing.Size(179, 20)
        Me.c_sol_x0.TabIndex = 23
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Coordinata Y di applicazione:"
        '
        'c_sol_z0
        '
        Me.c_sol_z0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_sol_z0.Location = New System.Drawing.Point(165, 59)
        Me.c_sol_z0.Name = "c_sol_z0"
        Me.c_sol_z0.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.LunghezzaXY, OmniaIS.UMis.TipoDimensione.NonSpecificata, 1.0R)
        Me.c_sol_z0.Size = New System.Drawing.Size(179, 20)
        Me.c_sol_z0.TabIndex = 27
        '
        'c_sol_y0
        '
        Me.c_sol_y0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_sol_y0.Location = New System.Drawing.Point(165, 33)
        Me.c_sol_y0.Name = "c_sol_y0"
        Me.c_sol_y0.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.LunghezzaXY, OmniaIS.UMis.TipoDimensione.NonSpecificata, 1.0R)
        Me.c_sol_y0.Size = New System.Drawing.Size(179, 20)
        Me.c_sol_y0.TabIndex = 25
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 13)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Coordinata Z di applicazione:"
        '
        'c_menu
        '
        Me.c_menu.Dock = System.Windows.Forms.DockStyle.None
        Me.c_menu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.c_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_menu_file, Me.c_menu_mod, Me.c_menu_imp, Me.c_menu_info})
        Me.c_menu.Location = New System.Drawing.Point(0, 0)
        Me.c_menu.Name = "c_menu"
        Me.c_menu.Size = New System.Drawing.Size(920, 24)
        Me.c_menu.TabIndex = 0
        Me.c_menu.Text = "MenuStrip1"
        '
        'c_menu_file
        '
        Me.c_menu_file.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_menu_file_nuovo, Me.c_menu_file_apri, Me.c_menu_sep0, Me.c_menu_file_salva, Me.c_menu_file_salva_cn, Me.c_menu_sep1, Me.c_menu_file_crearel, Me.c_menu_file_stampa, Me.c_menu_file_antestam, Me.c_menu_sep4, Me.c_menu_file_esppali, Me.c_menu_file_espdolsv, Me.c_menu_sep2, Me.c_menu_file_esci})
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
        Me.c_menu_file_nuovo.Size = New System.Drawing.Size(287, 22)
        Me.c_menu_file_nuovo.Text = "&Nuovo"
        '
        'c_menu_file_apri
        '
        Me.c_menu_file_apri.Image = CType(resources.GetObject("c_menu_file_apri.Image"), System.Drawing.Image)
        Me.c_menu_file_apri.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_file_apri.Name = "c_menu_file_apri"
        Me.c_menu_file_apri.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.c_menu_file_apri.Size = New System.Drawing.Size(287, 22)
        Me.c_menu_file_apri.Text = "&Apri"
        '
        'c_menu_sep0
        '
        Me.c_menu_sep0.Name = "c_menu_sep0"
        Me.c_menu_sep0.Size = New System.Drawing.Size(284, 6)
        '
        'c_menu_file_salva
        '
        Me.c_menu_file_salva.Image = CType(resources.GetObject("c_menu_file_salva.Image"), System.Drawing.Image)
        Me.c_menu_file_salva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_file_salva.Name = "c_menu_file_salva"
        Me.c_menu_file_salva.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.c_menu_file_salva.Size = New System.Drawing.Size(287, 22)
        Me.c_menu_file_salva.Text = "&Salva"
        '
        'c_menu_file_salva_cn
        '
        Me.c_menu_file_salva_cn.Name = "c_menu_file_salva_cn"
        Me.c_menu_file_salva_cn.Size = New System.Drawing.Size(287, 22)
        Me.c_menu_file_salva_cn.Text = "Salva &con nome"
        '
        'c_menu_sep1
        '
        Me.c_menu_sep1.Name = "c_menu_sep1"
        Me.c_menu_sep1.Size = New System.Drawing.Size(284, 6)
        '
        'c_menu_file_crearel
        '
        Me.c_menu_file_crearel.Image = CType(resources.GetObject("c_menu_file_crearel.Image"), System.Drawing.Image)
        Me.c_menu_file_crearel.Name = "c_menu_file_crearel"
        Me.c_menu_file_crearel.Size = New System.Drawing.Size(287, 22)
        Me.c_menu_file_crearel.Text = "Crea relazione"
        '
        'c_menu_file_stampa
        '
        Me.c_menu_file_stampa.Image = CType(resources.GetObject("c_menu_file_stampa.Image"), System.Drawing.Image)
        Me.c_menu_file_stampa.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_file_stampa.Name = "c_menu_file_stampa"
        Me.c_menu_file_stampa.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.c_menu_file_stampa.Size = New System.Drawing.Size(287, 22)
        Me.c_menu_file_stampa.Text = "&Stampa"
        '
        'c_menu_file_antestam
        '
        Me.c_menu_file_antestam.Image = CType(resources.GetObject("c_menu_file_antestam.Image"), System.Drawing.Image)
        Me.c_menu_file_antestam.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.c_menu_file_antestam.Name = "c_menu_file_antestam"
        Me.c_menu_file_antestam.Size = New System.Drawing.Size(287, 22)
        Me.c_menu_file_antestam.Text = "&Anteprima di stampa"
        '
        'c_menu_sep4
        '
        Me.c_menu_sep4.Name = "c_menu_sep4"
        Me.c_menu_sep4.Size = New System.Drawing.Size(284, 6)
        '
        'c_menu_file_esppali
        '
        Me.c_menu_file_esppali.Name = "c_menu_file_esppali"
        Me.c_menu_file_esppali.Size = New System.Drawing.Size(287, 22)
        Me.c_menu_file_esppali.Text = "Esporta in IS Pali"
        Me.c_menu_file_esppali.Visible = False
        '
        'c_menu_file_espdolsv
        '
        Me.c_menu_file_espdolsv.Name = "c_menu_file_espdolsv"
        Me.c_menu_file_espdolsv.Size = New System.Drawing.Size(287, 22)
        Me.c_menu_file_espdolsv.Text = "Esporta in scheda vincolo di PrineraWin"
        '
        'c_menu_sep2
        '
        Me.c_menu_sep2.Name = "c_menu_sep2"
        Me.c_menu_sep2.Size = New System.Drawing.Size(284, 6)
        '
        'c_menu_file_esci
        '
        Me.c_menu_file_esci.Name = "c_menu_file_esci"
        Me.c_menu_file_esci.Size = New System.Drawing.Size(287, 22)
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
        Me.c_menu_imp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_menu_imp_cmdpalagp, Me.c_menu_imp_cmdpalags, Me.c_menu_imp_cmdpaleli, Me.c_menu_imp_cmdpaldia, Me.c_menu_imp_cmdpallun, Me.ToolStripSeparator5, Me.c_menu_imp_cmdanntut, Me.c_menu_imp_cmdannult, Me.ToolStripSeparator4, Me.c_menu_imp_person, Me.c_menu_imp_opzioni, Me.c_menu_imp_opzrel})
        Me.c_menu_imp.Name = "c_menu_imp"
        Me.c_menu_imp.Size = New System.Drawing.Size(71, 20)
        Me.c_menu_imp.Text = "&Strumenti"
        '
        'c_menu_imp_cmdpalagp
        '
        Me.c_menu_imp_cmdpalagp.Image = CType(resources.GetObject("c_menu_imp_cmdpalagp.Image"), System.Drawing.Image)
        Me.c_menu_imp_cmdpalagp.Name = "c_menu_imp_cmdpalagp"
        Me.c_menu_imp_cmdpalagp.Size = New System.Drawing.Size(201, 22)
        Me.c_menu_imp_cmdpalagp.Text = "Aggiungi pali per punti"
        '
        'c_menu_imp_cmdpalags
        '
        Me.c_menu_imp_cmdpalags.Image = CType(resources.GetObject("c_menu_imp_cmdpalags.Image"), System.Drawing.Image)
        Me.c_menu_imp_cmdpalags.Name = "c_menu_imp_cmdpalags"
        Me.c_menu_imp_cmdpalags.Size = New System.Drawing.Size(201, 22)
        Me.c_menu_imp_cmdpalags.Text = "Aggiungi pali per strisce"
        '
        'c_menu_imp_cmdpaleli
        '
        Me.c_menu_imp_cmdpaleli.Image = CType(resources.GetObject("c_menu_imp_cmdpaleli.Image"), System.Drawing.Image)
        Me.c_menu_imp_cmdpaleli.Name = "c_menu_imp_cmdpaleli"
        Me.c_menu_imp_cmdpaleli.Size = New System.Drawing.Size(201, 22)
        Me.c_menu_imp_cmdpaleli.Text = "Elimina"
        '
        'c_menu_imp_cmdpaldia
        '
        Me.c_menu_imp_cmdpaldia.Image = CType(resources.GetObject("c_menu_imp_cmdpaldia.Image"), System.Drawing.Image)
        Me.c_menu_imp_cmdpaldia.Name = "c_menu_imp_cmdpaldia"
        Me.c_menu_imp_cmdpaldia.Size = New System.Drawing.Size(201, 22)
        Me.c_menu_imp_cmdpaldia.Text = "Assegna diametro pali"
        '
        'c_menu_imp_cmdpallun
        '
        Me.c_menu_imp_cmdpallun.Image = CType(resources.GetObject("c_menu_imp_cmdpallun.Image"), System.Drawing.Image)
        Me.c_menu_imp_cmdpallun.Name = "c_menu_imp_cmdpallun"
        Me.c_menu_imp_cmdpallun.Size = New System.Drawing.Size(201, 22)
        Me.c_menu_imp_cmdpallun.Text = "Assegna lunghezza pali"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(198, 6)
        '
        'c_menu_imp_cmdanntut
        '
        Me.c_menu_imp_cmdanntut.Image = CType(resources.GetObject("c_menu_imp_cmdanntut.Image"), System.Drawing.Image)
        Me.c_menu_imp_cmdanntut.Name = "c_menu_imp_cmdanntut"
        Me.c_menu_imp_cmdanntut.Size = New System.Drawing.Size(201, 22)
        Me.c_menu_imp_cmdanntut.Text = "Interrompi tutti"
        '
        'c_menu_imp_cmdannult
        '
        Me.c_menu_imp_cmdannult.Image = CType(resources.GetObject("c_menu_imp_cmdannult.Image"), System.Drawing.Image)
        Me.c_menu_imp_cmdannult.Name = "c_menu_imp_cmdannult"
        Me.c_menu_imp_cmdannult.Size = New System.Drawing.Size(201, 22)
        Me.c_menu_imp_cmdannult.Text = "Interrompi ultimo"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(198, 6)
        '
        'c_menu_imp_person
        '
        Me.c_menu_imp_person.Enabled = False
        Me.c_menu_imp_person.Name = "c_menu_imp_person"
        Me.c_menu_imp_person.Size = New System.Drawing.Size(201, 22)
        Me.c_menu_imp_person.Text = "&Personalizza"
        '
        'c_menu_imp_opzioni
        '
        Me.c_menu_imp_opzioni.Name = "c_menu_imp_opzioni"
        Me.c_menu_imp_opzioni.Size = New System.Drawing.Size(201, 22)
        Me.c_menu_imp_opzioni.Text = "&Opzioni"
        '
        'c_menu_imp_opzrel
        '
        Me.c_menu_imp_opzrel.Image = CType(resources.GetObject("c_menu_imp_opzrel.Image"), System.Drawing.Image)
        Me.c_menu_imp_opzrel.Name = "c_menu_imp_opzrel"
        Me.c_menu_imp_opzrel.Size = New System.Drawing.Size(201, 22)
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
        'PaliSolForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(920, 631)
        Me.Controls.Add(Me.c_tscont)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "PaliSolForm"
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
        Me.c_colpal.ResumeLayout(False)
        Me.c_tenpal0.ResumeLayout(False)
        Me.c_panpal0.ResumeLayout(False)
        Me.c_tenpal1.ResumeLayout(False)
        Me.c_panpal1.ResumeLayout(False)
        Me.c_panpal1.PerformLayout()
        Me.c_tabctr_sol.ResumeLayout(False)
        Me.c_tabctr_sol.PerformLayout()
        Me.c_colsol.ResumeLayout(False)
        Me.c_tensol0.ResumeLayout(False)
        Me.c_pansol0.ResumeLayout(False)
        Me.c_tensol1.ResumeLayout(False)
        Me.c_pansol1.ResumeLayout(False)
        Me.c_pansol1.PerformLayout()
        Me.c_menu.ResumeLayout(False)
        Me.c_menu.PerformLayout()
        Me.c_tool.ResumeLayout(False)
        Me.c_tool.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
