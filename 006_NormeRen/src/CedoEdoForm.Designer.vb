Partial Class CedoEdoForm
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CedoEdoForm))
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
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.c_menu_imp_person = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_imp_opzioni = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_imp_opzrel = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_info = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_info_manu = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_sep3 = New System.Windows.Forms.ToolStripSeparator
        Me.c_menu_info_ifas = New System.Windows.Forms.ToolStripMenuItem
        Me.c_menu_info_cont = New System.Windows.Forms.ToolStripMenuItem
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
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.c_cmcad_gri = New System.Windows.Forms.ToolStripMenuItem
        Me.c_cmcad_grix = New System.Windows.Forms.ToolStripTextBox
        Me.c_cmcad_griy = New System.Windows.Forms.ToolStripTextBox
        Me.c_cmcad_grix0 = New System.Windows.Forms.ToolStripTextBox
        Me.c_cmcad_griy0 = New System.Windows.Forms.ToolStripTextBox
        Me.c_tabcad_rel = New System.Windows.Forms.TabPage
        Me.c_web = New System.Windows.Forms.WebBrowser
        Me.c_tabctr = New System.Windows.Forms.TabControl
        Me.c_tabctr_str = New System.Windows.Forms.TabPage
        Me.c_colstr = New OmniaIS.CtrPanColonna
        Me.c_tenstr0 = New OmniaIS.CtrPanTendina
        Me.c_panstr0 = New System.Windows.Forms.Panel
        Me.c_stra = New OmniaIS.CtrGriStringhe
        Me.c_str_agg = New System.Windows.Forms.Button
        Me.c_str_eli = New System.Windows.Forms.Button
        Me.c_tenstr1 = New OmniaIS.CtrPanTendina
        Me.c_panstr1 = New System.Windows.Forms.Panel
        Me.Label7 = New System.Windows.Forms.Label
        Me.c_fal_att = New System.Windows.Forms.CheckBox
        Me.c_fal_z0 = New OmniaIS.CtrNumero
        Me.Label8 = New System.Windows.Forms.Label
        Me.c_fal_gw = New OmniaIS.CtrNumero
        Me.c_tenstr2 = New OmniaIS.CtrPanTendina
        Me.c_panstr2 = New System.Windows.Forms.Panel
        Me.c_mvMCalc4 = New System.Windows.Forms.RadioButton
        Me.c_mvMCalc3 = New System.Windows.Forms.RadioButton
        Me.c_mvMCalc2 = New System.Windows.Forms.RadioButton
        Me.c_mvMCalc0 = New System.Windows.Forms.RadioButton
        Me.c_mvMCalc1 = New System.Windows.Forms.RadioButton
        Me.c_tabctr_fon = New System.Windows.Forms.TabPage
        Me.c_colfon = New OmniaIS.CtrPanColonna
        Me.c_tenfon0 = New OmniaIS.CtrPanTendina
        Me.c_panfon0 = New System.Windows.Forms.Panel
        Me.c_car_r = New OmniaIS.CtrNumero
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.c_car_tc1 = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.c_car_tc0 = New System.Windows.Forms.RadioButton
        Me.c_car_bx = New OmniaIS.CtrNumero
        Me.c_car_z = New OmniaIS.CtrNumero
        Me.c_car_hy = New OmniaIS.CtrNumero
        Me.c_tenfon1 = New OmniaIS.CtrPanTendina
        Me.c_panfon1 = New System.Windows.Forms.Panel
        Me.c_car_svu = New System.Windows.Forms.Button
        Me.c_car = New OmniaIS.CtrGriStringhe
        Me.c_car_eli = New System.Windows.Forms.Button
        Me.c_car_agg = New System.Windows.Forms.Button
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
        Me.c_tip = New System.Windows.Forms.ToolTip(Me.components)
        Me.c_menu.SuspendLayout()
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
        Me.c_tenstr2.SuspendLayout()
        Me.c_panstr2.SuspendLayout()
        Me.c_tabctr_fon.SuspendLayout()
        Me.c_colfon.SuspendLayout()
        Me.c_tenfon0.SuspendLayout()
        Me.c_panfon0.SuspendLayout()
        Me.c_tenfon1.SuspendLayout()
        Me.c_panfon1.SuspendLayout()
        Me.c_tool.SuspendLayout()
        Me.SuspendLayout()
        '
        'c_menu
        '
        Me.c_menu.Dock = System.Windows.Forms.DockStyle.None
        Me.c_menu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.c_menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.c_menu_file, Me.c_menu_mod, Me.c_menu_imp, Me.c_menu_info})
        Me.c_menu.Location = New System.Drawing.Point(0, 0)
        Me.c_menu.Name = "c_menu"
        Me.c_menu.Size = New System.Drawing.Size(872, 24)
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
        Me.c_tscont.ContentPanel.Size = New System.Drawing.Size(872, 559)
        Me.c_tscont.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tscont.Location = New System.Drawing.Point(0, 0)
        Me.c_tscont.Name = "c_tscont"
        Me.c_tscont.Size = New System.Drawing.Size(872, 630)
        Me.c_tscont.TabIndex = 1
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
        Me.c_status.Size = New System.Drawing.Size(872, 22)
        Me.c_status.TabIndex = 0
        '
        'c_status_info
        '
        Me.c_status_info.Name = "c_status_info"
        Me.c_status_info.Size = New System.Drawing.Size(857, 17)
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
        Me.c_splcont.Size = New System.Drawing.Size(872, 559)
        Me.c_splcont.SplitterDistance = 564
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
        Me.c_tabcad.Size = New System.Drawing.Size(564, 559)
        Me.c_tabcad.TabIndex = 0
        '
        'c_tabcad_cad
        '
        Me.c_tabcad_cad.Controls.Add(Me.c_cad)
        Me.c_tabcad_cad.Location = New System.Drawing.Point(4, 22)
        Me.c_tabcad_cad.Name = "c_tabcad_cad"
        Me.c_tabcad_cad.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabcad_cad.Size = New System.Drawing.Size(556, 533)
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
        Me.c_cad.Size = New System.Drawing.Size(550, 527)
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
        Me.c_tabcad_rel.Size = New System.Drawing.Size(556, 533)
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
        Me.c_web.Size = New System.Drawing.Size(550, 527)
        Me.c_web.TabIndex = 0
        '
        'c_tabctr
        '
        Me.c_tabctr.Controls.Add(Me.c_tabctr_str)
        Me.c_tabctr.Controls.Add(Me.c_tabctr_fon)
        Me.c_tabctr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_tabctr.Location = New System.Drawing.Point(0, 0)
        Me.c_tabctr.Name = "c_tabctr"
        Me.c_tabctr.SelectedIndex = 0
        Me.c_tabctr.Size = New System.Drawing.Size(304, 559)
        Me.c_tabctr.TabIndex = 0
        '
        'c_tabctr_str
        '
        Me.c_tabctr_str.AutoScroll = True
        Me.c_tabctr_str.Controls.Add(Me.c_colstr)
        Me.c_tabctr_str.Location = New System.Drawing.Point(4, 22)
        Me.c_tabctr_str.Name = "c_tabctr_str"
        Me.c_tabctr_str.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabctr_str.Size = New System.Drawing.Size(296, 533)
        Me.c_tabctr_str.TabIndex = 0
        Me.c_tabctr_str.Text = "Stratigrafia"
        Me.c_tabctr_str.UseVisualStyleBackColor = True
        '
        'c_colstr
        '
        Me.c_colstr.AutoSize = True
        Me.c_colstr.Controls.Add(Me.c_tenstr0)
        Me.c_colstr.Controls.Add(Me.c_tenstr1)
        Me.c_colstr.Controls.Add(Me.c_tenstr2)
        Me.c_colstr.Location = New System.Drawing.Point(0, 0)
        Me.c_colstr.Name = "c_colstr"
        Me.c_colstr.Size = New System.Drawing.Size(296, 494)
        Me.c_colstr.TabIndex = 2
        '
        'c_tenstr0
        '
        Me.c_tenstr0.Controls.Add(Me.c_panstr0)
        Me.c_tenstr0.Location = New System.Drawing.Point(3, 3)
        Me.c_tenstr0.Name = "c_tenstr0"
        Me.c_tenstr0.PanAttivaPassoAltezza = True
        Me.c_tenstr0.PanImmagine = Nothing
        Me.c_tenstr0.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Linea
        Me.c_tenstr0.PanTitolo = "Stratigrafia"
        Me.c_tenstr0.Size = New System.Drawing.Size(290, 233)
        Me.c_tenstr0.TabIndex = 0
        '
        'c_panstr0
        '
        Me.c_panstr0.Controls.Add(Me.c_stra)
        Me.c_panstr0.Controls.Add(Me.c_str_agg)
        Me.c_panstr0.Controls.Add(Me.c_str_eli)
        Me.c_panstr0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panstr0.Location = New System.Drawing.Point(0, 20)
        Me.c_panstr0.Name = "c_panstr0"
        Me.c_panstr0.Size = New System.Drawing.Size(290, 213)
        Me.c_panstr0.TabIndex = 0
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
        Me.c_stra.Size = New System.Drawing.Size(284, 178)
        Me.c_stra.TabIndex = 1
        '
        'c_str_agg
        '
        Me.c_str_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_str_agg.Image = CType(resources.GetObject("c_str_agg.Image"), System.Drawing.Image)
        Me.c_str_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_str_agg.Location = New System.Drawing.Point(3, 187)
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
        Me.c_str_eli.Location = New System.Drawing.Point(84, 187)
        Me.c_str_eli.Name = "c_str_eli"
        Me.c_str_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_str_eli.TabIndex = 3
        Me.c_str_eli.Text = "    Elimina"
        Me.c_str_eli.UseVisualStyleBackColor = True
        '
        'c_tenstr1
        '
        Me.c_tenstr1.Controls.Add(Me.c_panstr1)
        Me.c_tenstr1.Location = New System.Drawing.Point(3, 242)
        Me.c_tenstr1.Name = "c_tenstr1"
        Me.c_tenstr1.PanImmagine = Nothing
        Me.c_tenstr1.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Linea
        Me.c_tenstr1.PanTitolo = "Falda"
        Me.c_tenstr1.Size = New System.Drawing.Size(290, 103)
        Me.c_tenstr1.TabIndex = 1
        '
        'c_panstr1
        '
        Me.c_panstr1.Controls.Add(Me.Label7)
        Me.c_panstr1.Controls.Add(Me.c_fal_att)
        Me.c_panstr1.Controls.Add(Me.c_fal_z0)
        Me.c_panstr1.Controls.Add(Me.Label8)
        Me.c_panstr1.Controls.Add(Me.c_fal_gw)
        Me.c_panstr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panstr1.Location = New System.Drawing.Point(0, 20)
        Me.c_panstr1.Name = "c_panstr1"
        Me.c_panstr1.Size = New System.Drawing.Size(290, 83)
        Me.c_panstr1.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Peso di volume:"
        '
        'c_fal_att
        '
        Me.c_fal_att.AutoSize = True
        Me.c_fal_att.Location = New System.Drawing.Point(3, 10)
        Me.c_fal_att.Name = "c_fal_att"
        Me.c_fal_att.Size = New System.Drawing.Size(90, 17)
        Me.c_fal_att.TabIndex = 4
        Me.c_fal_att.Text = "Attiva la falda"
        Me.c_fal_att.UseVisualStyleBackColor = True
        '
        'c_fal_z0
        '
        Me.c_fal_z0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fal_z0.Location = New System.Drawing.Point(126, 33)
        Me.c_fal_z0.Name = "c_fal_z0"
        Me.c_fal_z0.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Generico, 1.0R)
        Me.c_fal_z0.Size = New System.Drawing.Size(147, 20)
        Me.c_fal_z0.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Quota falda:"
        '
        'c_fal_gw
        '
        Me.c_fal_gw.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_fal_gw.Location = New System.Drawing.Point(126, 59)
        Me.c_fal_gw.Name = "c_fal_gw"
        Me.c_fal_gw.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Densita, OmniaIS.UMis.TipoDimensione.Generico, 1.0R)
        Me.c_fal_gw.NumOpzioni = New OmniaIS.UMis.OpzTestoNumero(OmniaIS.UMis.OpzTestoNumero.MetodoArrotondamento.NumFisso, 2, 6, -5, 0)
        Me.c_fal_gw.Size = New System.Drawing.Size(147, 20)
        Me.c_fal_gw.TabIndex = 6
        '
        'c_tenstr2
        '
        Me.c_tenstr2.Controls.Add(Me.c_panstr2)
        Me.c_tenstr2.Location = New System.Drawing.Point(3, 351)
        Me.c_tenstr2.Name = "c_tenstr2"
        Me.c_tenstr2.PanImmagine = Nothing
        Me.c_tenstr2.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Linea
        Me.c_tenstr2.PanTitolo = "Metodo di calcolo deformabilità"
        Me.c_tenstr2.Size = New System.Drawing.Size(290, 140)
        Me.c_tenstr2.TabIndex = 2
        '
        'c_panstr2
        '
        Me.c_panstr2.Controls.Add(Me.c_mvMCalc4)
        Me.c_panstr2.Controls.Add(Me.c_mvMCalc3)
        Me.c_panstr2.Controls.Add(Me.c_mvMCalc2)
        Me.c_panstr2.Controls.Add(Me.c_mvMCalc0)
        Me.c_panstr2.Controls.Add(Me.c_mvMCalc1)
        Me.c_panstr2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panstr2.Location = New System.Drawing.Point(0, 20)
        Me.c_panstr2.Name = "c_panstr2"
        Me.c_panstr2.Size = New System.Drawing.Size(290, 120)
        Me.c_panstr2.TabIndex = 1
        '
        'c_mvMCalc4
        '
        Me.c_mvMCalc4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_mvMCalc4.Location = New System.Drawing.Point(3, 95)
        Me.c_mvMCalc4.Name = "c_mvMCalc4"
        Me.c_mvMCalc4.Size = New System.Drawing.Size(282, 17)
        Me.c_mvMCalc4.TabIndex = 4
        Me.c_mvMCalc4.TabStop = True
        Me.c_mvMCalc4.Text = "Direttamente da cr e cc"
        Me.c_tip.SetToolTip(Me.c_mvMCalc4, "Utilizza l'indice di ricompressione cr e l'indice di compressione cc")
        Me.c_mvMCalc4.UseVisualStyleBackColor = True
        '
        'c_mvMCalc3
        '
        Me.c_mvMCalc3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_mvMCalc3.Location = New System.Drawing.Point(3, 72)
        Me.c_mvMCalc3.Name = "c_mvMCalc3"
        Me.c_mvMCalc3.Size = New System.Drawing.Size(282, 17)
        Me.c_mvMCalc3.TabIndex = 3
        Me.c_mvMCalc3.TabStop = True
        Me.c_mvMCalc3.Text = "Direttamente da RR e CR"
        Me.c_tip.SetToolTip(Me.c_mvMCalc3, "Utilizza il rapporto di ricompressione RR e il rapporto di compressione CR")
        Me.c_mvMCalc3.UseVisualStyleBackColor = True
        '
        'c_mvMCalc2
        '
        Me.c_mvMCalc2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_mvMCalc2.Location = New System.Drawing.Point(3, 49)
        Me.c_mvMCalc2.Name = "c_mvMCalc2"
        Me.c_mvMCalc2.Size = New System.Drawing.Size(282, 17)
        Me.c_mvMCalc2.TabIndex = 2
        Me.c_mvMCalc2.TabStop = True
        Me.c_mvMCalc2.Text = "Da mv medio calcolato con cr e cc"
        Me.c_tip.SetToolTip(Me.c_mvMCalc2, "Utilizza il coefficiente di compressibilità mv medio," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "calcolato con indice" & _
                " di ricompressione cr e indice di compressione cc")
        Me.c_mvMCalc2.UseVisualStyleBackColor = True
        '
        'c_mvMCalc0
        '
        Me.c_mvMCalc0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_mvMCalc0.Location = New System.Drawing.Point(3, 3)
        Me.c_mvMCalc0.Name = "c_mvMCalc0"
        Me.c_mvMCalc0.Size = New System.Drawing.Size(282, 17)
        Me.c_mvMCalc0.TabIndex = 0
        Me.c_mvMCalc0.TabStop = True
        Me.c_mvMCalc0.Text = "Direttamente da mv"
        Me.c_tip.SetToolTip(Me.c_mvMCalc0, "Utilizza direttamente il coefficiente di compressibilità mv")
        Me.c_mvMCalc0.UseVisualStyleBackColor = True
        '
        'c_mvMCalc1
        '
        Me.c_mvMCalc1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_mvMCalc1.Location = New System.Drawing.Point(3, 26)
        Me.c_mvMCalc1.Name = "c_mvMCalc1"
        Me.c_mvMCalc1.Size = New System.Drawing.Size(282, 17)
        Me.c_mvMCalc1.TabIndex = 1
        Me.c_mvMCalc1.TabStop = True
        Me.c_mvMCalc1.Text = "Da mv medio calcolato con RR e CR"
        Me.c_tip.SetToolTip(Me.c_mvMCalc1, "Utilizza il coefficiente di compressibilità mv medio," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "calcolato con rapport" & _
                "o di ricompressione RR e rapporto di compressione CR")
        Me.c_mvMCalc1.UseVisualStyleBackColor = True
        '
        'c_tabctr_fon
        '
        Me.c_tabctr_fon.AutoScroll = True
        Me.c_tabctr_fon.Controls.Add(Me.c_colfon)
        Me.c_tabctr_fon.Location = New System.Drawing.Point(4, 22)
        Me.c_tabctr_fon.Name = "c_tabctr_fon"
        Me.c_tabctr_fon.Padding = New System.Windows.Forms.Padding(3)
        Me.c_tabctr_fon.Size = New System.Drawing.Size(296, 533)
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
        Me.c_colfon.TabIndex = 2
        '
        'c_tenfon0
        '
        Me.c_tenfon0.Controls.Add(Me.c_panfon0)
        Me.c_tenfon0.Location = New System.Drawing.Point(3, 3)
        Me.c_tenfon0.Name = "c_tenfon0"
        Me.c_tenfon0.PanImmagine = Nothing
        Me.c_tenfon0.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Linea
        Me.c_tenfon0.PanTitolo = "Fondazione"
        Me.c_tenfon0.Size = New System.Drawing.Size(284, 187)
        Me.c_tenfon0.TabIndex = 0
        '
        'c_panfon0
        '
        Me.c_panfon0.Controls.Add(Me.c_car_r)
        Me.c_panfon0.Controls.Add(Me.Label4)
        Me.c_panfon0.Controls.Add(Me.Label6)
        Me.c_panfon0.Controls.Add(Me.Label2)
        Me.c_panfon0.Controls.Add(Me.c_car_tc1)
        Me.c_panfon0.Controls.Add(Me.Label3)
        Me.c_panfon0.Controls.Add(Me.c_car_tc0)
        Me.c_panfon0.Controls.Add(Me.c_car_bx)
        Me.c_panfon0.Controls.Add(Me.c_car_z)
        Me.c_panfon0.Controls.Add(Me.c_car_hy)
        Me.c_panfon0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panfon0.Location = New System.Drawing.Point(0, 20)
        Me.c_panfon0.Name = "c_panfon0"
        Me.c_panfon0.Size = New System.Drawing.Size(284, 167)
        Me.c_panfon0.TabIndex = 0
        '
        'c_car_r
        '
        Me.c_car_r.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_car_r.Location = New System.Drawing.Point(103, 138)
        Me.c_car_r.Name = "c_car_r"
        Me.c_car_r.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Generico, 1.0R)
        Me.c_car_r.Size = New System.Drawing.Size(162, 20)
        Me.c_car_r.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Quota piano posa:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 145)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Raggio:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Base:"
        '
        'c_car_tc1
        '
        Me.c_car_tc1.AutoSize = True
        Me.c_car_tc1.Location = New System.Drawing.Point(6, 115)
        Me.c_car_tc1.Name = "c_car_tc1"
        Me.c_car_tc1.Size = New System.Drawing.Size(123, 17)
        Me.c_car_tc1.TabIndex = 7
        Me.c_car_tc1.TabStop = True
        Me.c_car_tc1.Text = "Fondazione circolare"
        Me.c_car_tc1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Lunghezza:"
        '
        'c_car_tc0
        '
        Me.c_car_tc0.AutoSize = True
        Me.c_car_tc0.Location = New System.Drawing.Point(6, 34)
        Me.c_car_tc0.Name = "c_car_tc0"
        Me.c_car_tc0.Size = New System.Drawing.Size(139, 17)
        Me.c_car_tc0.TabIndex = 6
        Me.c_car_tc0.TabStop = True
        Me.c_car_tc0.Text = "Fondazione rettangolare"
        Me.c_car_tc0.UseVisualStyleBackColor = True
        '
        'c_car_bx
        '
        Me.c_car_bx.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_car_bx.Location = New System.Drawing.Point(103, 57)
        Me.c_car_bx.Name = "c_car_bx"
        Me.c_car_bx.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Generico, 1.0R)
        Me.c_car_bx.Size = New System.Drawing.Size(162, 20)
        Me.c_car_bx.TabIndex = 3
        '
        'c_car_z
        '
        Me.c_car_z.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_car_z.Location = New System.Drawing.Point(103, 5)
        Me.c_car_z.Name = "c_car_z"
        Me.c_car_z.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Generico, 1.0R)
        Me.c_car_z.Size = New System.Drawing.Size(162, 20)
        Me.c_car_z.TabIndex = 5
        '
        'c_car_hy
        '
        Me.c_car_hy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_car_hy.Location = New System.Drawing.Point(103, 83)
        Me.c_car_hy.Name = "c_car_hy"
        Me.c_car_hy.NumGrandezza = New OmniaIS.UMisGrandezza("", OmniaIS.UMis.Dimensione.Lunghezza, OmniaIS.UMis.TipoDimensione.Generico, 1.0R)
        Me.c_car_hy.Size = New System.Drawing.Size(162, 20)
        Me.c_car_hy.TabIndex = 4
        '
        'c_tenfon1
        '
        Me.c_tenfon1.Controls.Add(Me.c_panfon1)
        Me.c_tenfon1.Location = New System.Drawing.Point(3, 196)
        Me.c_tenfon1.Name = "c_tenfon1"
        Me.c_tenfon1.PanAttivaPassoAltezza = True
        Me.c_tenfon1.PanImmagine = Nothing
        Me.c_tenfon1.PanTipoDisegno = OmniaIS.CtrPanTendina.TipoDisegno.Linea
        Me.c_tenfon1.PanTitolo = "Sollecitazioni"
        Me.c_tenfon1.Size = New System.Drawing.Size(284, 217)
        Me.c_tenfon1.TabIndex = 0
        '
        'c_panfon1
        '
        Me.c_panfon1.Controls.Add(Me.c_car_svu)
        Me.c_panfon1.Controls.Add(Me.c_car)
        Me.c_panfon1.Controls.Add(Me.c_car_eli)
        Me.c_panfon1.Controls.Add(Me.c_car_agg)
        Me.c_panfon1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.c_panfon1.Location = New System.Drawing.Point(0, 20)
        Me.c_panfon1.Name = "c_panfon1"
        Me.c_panfon1.Size = New System.Drawing.Size(284, 197)
        Me.c_panfon1.TabIndex = 0
        '
        'c_car_svu
        '
        Me.c_car_svu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_car_svu.Image = CType(resources.GetObject("c_car_svu.Image"), System.Drawing.Image)
        Me.c_car_svu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_car_svu.Location = New System.Drawing.Point(168, 171)
        Me.c_car_svu.Name = "c_car_svu"
        Me.c_car_svu.Size = New System.Drawing.Size(75, 23)
        Me.c_car_svu.TabIndex = 12
        Me.c_car_svu.Text = "    Svuota"
        Me.c_car_svu.UseVisualStyleBackColor = True
        '
        'c_car
        '
        Me.c_car.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.c_car.AutoScroll = True
        Me.c_car.AutoScrollMinSize = New System.Drawing.Size(41, 21)
        Me.c_car.BackColor = System.Drawing.SystemColors.Window
        Me.c_car.ForeColor = System.Drawing.SystemColors.WindowText
        Me.c_car.GriAttivaCSV = True
        Me.c_car.GriBloccaIntestazione = True
        Me.c_car.GriStessaUnita = True
        Me.c_car.Location = New System.Drawing.Point(3, 3)
        Me.c_car.Name = "c_car"
        Me.c_car.Size = New System.Drawing.Size(278, 162)
        Me.c_car.TabIndex = 9
        '
        'c_car_eli
        '
        Me.c_car_eli.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_car_eli.Image = CType(resources.GetObject("c_car_eli.Image"), System.Drawing.Image)
        Me.c_car_eli.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_car_eli.Location = New System.Drawing.Point(87, 171)
        Me.c_car_eli.Name = "c_car_eli"
        Me.c_car_eli.Size = New System.Drawing.Size(75, 23)
        Me.c_car_eli.TabIndex = 11
        Me.c_car_eli.Text = "    Elimina"
        Me.c_car_eli.UseVisualStyleBackColor = True
        '
        'c_car_agg
        '
        Me.c_car_agg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.c_car_agg.Image = CType(resources.GetObject("c_car_agg.Image"), System.Drawing.Image)
        Me.c_car_agg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.c_car_agg.Location = New System.Drawing.Point(6, 171)
        Me.c_car_agg.Name = "c_car_agg"
        Me.c_car_agg.Size = New System.Drawing.Size(75, 23)
        Me.c_car_agg.TabIndex = 10
        Me.c_car_agg.Text = "    Aggiungi"
        Me.c_car_agg.UseVisualStyleBackColor = True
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
        'CedoEdoForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(872, 630)
        Me.Controls.Add(Me.c_tscont)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.c_menu
        Me.Name = "CedoEdoForm"
        Me.Text = "omnia IS"
        Me.c_menu.ResumeLayout(False)
        Me.c_menu.PerformLayout()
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
        Me.c_panstr1.PerformLayout()
        Me.c_tenstr2.ResumeLayout(False)
        Me.c_panstr2.ResumeLayout(False)
        Me.c_tabctr_fon.ResumeLayout(False)
        Me.c_tabctr_fon.PerformLayout()
        Me.c_colfon.ResumeLayout(False)
        Me.c_tenfon0.ResumeLayout(False)
        Me.c_panfon0.ResumeLayout(False)
        Me.c_panfon0.PerformLayout()
        Me.c_tenfon1.ResumeLayout(False)
        Me.c_panfon1.ResumeLayout(False)
        Me.c_tool.ResumeLayout(False)
        Me.c_tool.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
