Imports OmniaIS.ProGeo
Imports OmniaIS.IS
Imports OmniaIS
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PortaPaloForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The DesignerGenerated attribute marks this half of the partial class as owned by the Windows
    ''' Forms designer. Its declarations are rewritten whenever the form is edited in the designer,
    ''' so hand edits here can be lost. The container holds the form's non-visual components.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' SelectedIndex is -1 while nothing is selected, so code that reads the selection of c_sptl,
    ''' c_cptl and the other combo boxes has to handle that case.
    ''' </summary>
    Friend WithEvents c_sptl As System.Windows.Forms.ComboBox
    Friend WithEvents c_cptl As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' WithEvents makes each of these fields a property whose setter detaches Handles-clause
    ''' handlers from the previous object and attaches them to the new one, so a control replaced at
    ''' run time keeps its handlers, and assigning Nothing leaves no handler attached.
    ''' </summary>
    Friend WithEvents c_colcas As OmniaIS.CtrPanColonna
    Friend WithEvents c_tencas0 As OmniaIS.CtrPanTendina
    Friend WithEvents c_pancas0 As System.Windows.Forms.Panel
    ''' <summary>
    ''' A Button raises Click only while it is Enabled, so disabling one of these buttons stops its
    ''' Click handler from running through the mouse, the keyboard or PerformClick.
    ''' </summary>
    Friend WithEvents c_cas_svu As System.Windows.Forms.Button
    Friend WithEvents c_cas_agg As System.Windows.Forms.Button
    Friend WithEvents c_cas_eli As System.Windows.Forms.Button
    Friend WithEvents c_tencas1 As OmniaIS.CtrPanTendina
    Friend WithEvents c_pancas1 As System.Windows.Forms.Panel
    Friend WithEvents c_tencas2 As OmniaIS.CtrPanTendina
    Friend WithEvents c_cas_pro_svu As System.Windows.Forms.Button
    Friend WithEvents c_cas_pro_agg As System.Windows.Forms.Button
    Friend WithEvents c_cas_pro_eli As System.Windows.Forms.Button
    Friend WithEvents c_cas_pro_coe As OmniaIS.CtrGriStringhe
    ''' <summary>
    ''' A NumericUpDown keeps Value as a Decimal between Minimum and Maximum. Setting Value outside
    ''' that range in code throws ArgumentOutOfRangeException rather than clamping, so a value
    ''' loaded from a saved project has to lie within the range set on each of these boxes.
    ''' </summary>
    Friend WithEvents c_cas_ter_gfi As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Friend scope lets any code in the same assembly reach these controls, so their state can be
    ''' changed from outside this form as well as from its own handlers.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents c_cas_ter_gsu As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' ValueChanged is raised when Value is set from code as well as by the user, so loading saved
    ''' values into these boxes runs their handlers too.
    ''' </summary>
    Friend WithEvents c_cas_ter_gcoe As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents c_cas_ter_ggam As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents c_cas_ter_gqu As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' CheckedChanged fires for a Checked value set in code as well as for a click, so a handler
    ''' that enables or disables other controls from it also runs while values are being loaded.
    ''' </summary>
    Friend WithEvents c_cas_ter_usa As System.Windows.Forms.CheckBox
    Friend WithEvents c_cas_pro_usa As System.Windows.Forms.CheckBox
    Friend WithEvents c_cas_pal_usa As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' Value is a Decimal, so Double arithmetic needs an explicit conversion such as CDbl, and
    ''' DecimalPlaces governs only how many digits are displayed.
    ''' </summary>
    Friend WithEvents c_cas_pal_gst As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents c_cas_pal_gs As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents c_cas_pal_gb As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents c_cas_pal_gt As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Setting SelectedIndex or SelectedItem in code raises SelectedIndexChanged, and clearing
    ''' Items puts SelectedIndex back at -1; with the default DropDown style, Text can also hold
    ''' typed text that matches no item.
    ''' </summary>
    Friend WithEvents c_cas_pal_pal As System.Windows.Forms.ComboBox
    Friend WithEvents c_colpal As OmniaIS.CtrPanColonna
    Friend WithEvents c_tenpal0 As OmniaIS.CtrPanTendina
    Friend WithEvents c_panpal0 As System.Windows.Forms.Panel
    Friend WithEvents c_tenpal1 As OmniaIS.CtrPanTendina
    Friend WithEvents c_panpal1 As System.Windows.Forms.Panel
    Friend WithEvents c_pal_z0 As OmniaIS.CtrNumero
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents c_str_svu As System.Windows.Forms.Button
    Friend WithEvents c_fal_svu As System.Windows.Forms.Button
    Friend WithEvents c_pal_lun As OmniaIS.CtrNumero
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents c_pal_tip As System.Windows.Forms.ComboBox
    Friend WithEvents c_pal_dia As OmniaIS.CtrNumero
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents c_pal_inc As OmniaIS.CtrNumero
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents c_met As OmniaIS.CtrGriStringhe
    ''' <summary>
    ''' Separators only draw a dividing line between neighbouring items and hold no value of their
    ''' own.
    ''' </summary>
    Friend WithEvents c_tool_sep2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The toolbar text box accepts free text as well, so its content may be empty or malformed
    ''' when it is read.
    ''' </summary>
    Friend WithEvents c_tool_inp_lab As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' The ToolStripTextBox hosts a Windows Forms TextBox, and its TextBox property exposes that
    ''' inner control for events or settings the wrapper does not surface.
    ''' </summary>
    Friend WithEvents c_tool_inp_txt As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents c_cmd_coda As OmniaIS.AppCodaComandi
    ''' <summary>
    ''' A ContextMenuStrip appears only when it is assigned to a control's ContextMenuStrip property
    ''' or opened with Show, and its Opening event can be cancelled to keep it shut.
    ''' </summary>
    Friend WithEvents c_cmcad As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents c_cmcad_ott As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_cmcad_rid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_cmcad_zoomin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_cmcad_zoomout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_cmcad_tra As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' CheckOnClick is False by default, so the Checked state of a menu item does not flip on a
    ''' click unless that property is set or a handler changes Checked itself.
    ''' </summary>
    Friend WithEvents c_cmcad_gri As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These menu text boxes hold free text, so each value has to be parsed and may be empty or not
    ''' a number.
    ''' </summary>
    Friend WithEvents c_cmcad_grix As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents c_cmcad_griy As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents c_cmcad_grix0 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents c_cmcad_griy0 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents c_met_wiz As System.Windows.Forms.Button
    Friend WithEvents c_met_wiz_sum As System.Windows.Forms.CheckBox
    Friend WithEvents c_met_wiz_liv As System.Windows.Forms.ComboBox
    Friend WithEvents c_str_imp As System.Windows.Forms.Button
    Friend WithEvents c_str_esp As System.Windows.Forms.Button
    ''' <summary>
    ''' TextChanged fires on each keystroke and whenever Text is assigned in code, so a handler on
    ''' these name boxes runs many times while a name is being typed.
    ''' </summary>
    Friend WithEvents c_sptl_nome As System.Windows.Forms.TextBox
    Friend WithEvents c_cptl_nome As System.Windows.Forms.TextBox
    Friend WithEvents c_sptl_esp As System.Windows.Forms.Button
    Friend WithEvents c_sptl_imp As System.Windows.Forms.Button
    Friend WithEvents c_cas_pro As System.Windows.Forms.Button
    Friend WithEvents c_pal_dia_pro As System.Windows.Forms.Button
    Friend WithEvents c_pal_lun_pro As System.Windows.Forms.Button
    Friend WithEvents c_menu As System.Windows.Forms.MenuStrip
    Friend WithEvents c_menu_file As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_file_nuovo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_file_apri As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_sep0 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A menu item whose Enabled is False cannot be clicked and raises no Click, so disabling a
    ''' file command removes it from use through the menu.
    ''' </summary>
    Friend WithEvents c_menu_file_salva As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_file_salva_cn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_menu_file_crearel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_file_stampa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_file_antestam As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_menu_file_esci As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_mod As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_mod_copiamod As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_mod_incollamod As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_menu_mod_cas_wiz As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_mod_pal_lun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_mod_pal_dia As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_imp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_imp_cmdanntut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_imp_cmdannult As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_menu_imp_person As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_imp_opzioni As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_info As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_info_manu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents c_menu_info_ifas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_info_cont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_menu_file_impdol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A control on a TabPage that is not selected reports Visible as False, so a setting's own
    ''' state, not Visible, tells whether it applies.
    ''' </summary>
    Friend WithEvents c_tabcas2 As System.Windows.Forms.TabControl
    ''' <summary>
    ''' Setting Enabled to False on a TabPage disables its child controls, but the page's tab can
    ''' still be selected and shown.
    ''' </summary>
    Friend WithEvents c_tabcas2_ter As System.Windows.Forms.TabPage
    Friend WithEvents c_tabcas2_pro As System.Windows.Forms.TabPage
    Friend WithEvents c_tabcas2_pal As System.Windows.Forms.TabPage
    Friend WithEvents c_cas_sol As OmniaIS.CtrGriStringhe
    Friend WithEvents c_cas_sol_svu As System.Windows.Forms.Button
    Friend WithEvents c_cas_sol_agg As System.Windows.Forms.Button
    Friend WithEvents c_cas_sol_eli As System.Windows.Forms.Button
    Friend WithEvents c_cas_sol_cedamm As System.Windows.Forms.CheckBox
    Friend WithEvents c_cas_sol_cappor As System.Windows.Forms.CheckBox
    Friend WithEvents c_cas_sol_cedamm_val As OmniaIS.CtrNumero
    Friend WithEvents c_cas_sol_pp As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Text typed into a NumericUpDown is parsed and brought into the Minimum to Maximum range only
    ''' when the control validates it, which differs from a Value set in code.
    ''' </summary>
    Friend WithEvents c_cas_azi_gg1fav As System.Windows.Forms.NumericUpDown
    Friend WithEvents c_cas_azi_gg1sfa As System.Windows.Forms.NumericUpDown
    Friend WithEvents c_menu_file_aggdol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_tabcas2_sol As System.Windows.Forms.TabPage
    Friend WithEvents c_cas As OmniaIS.CtrGriStringhe
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A ToolStripLabel only shows text and cannot take focus; it reacts to clicks like a link only
    ''' when IsLink is set.
    ''' </summary>
    Friend WithEvents c_tool_cd_lab As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' The ToolStripComboBox also reports SelectedIndex -1 when there is no selection.
    ''' </summary>
    Friend WithEvents c_tool_cd_cmb As System.Windows.Forms.ToolStripComboBox
    ''' <summary>
    ''' Checked distinguishes just two states, while CheckState also holds Indeterminate, which
    ''' Checked reads as True when ThreeState is enabled.
    ''' </summary>
    Friend WithEvents c_cas_azi_usa As System.Windows.Forms.CheckBox
    Friend WithEvents c_cas_azi_gqifav As System.Windows.Forms.NumericUpDown
    Friend WithEvents c_cas_azi_gqisfa As System.Windows.Forms.NumericUpDown
    Friend WithEvents c_cas_azi_gg2fav As System.Windows.Forms.NumericUpDown
    Friend WithEvents c_cas_azi_gg2sfa As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' A Label does not take focus itself, but with UseMnemonic on, an ampersand access key in its
    ''' Text moves focus to the next control in tab order.
    ''' </summary>
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents c_menu_file_saltut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents c_cptl_esp As System.Windows.Forms.Button
    Friend WithEvents c_cptl_imp As System.Windows.Forms.Button
    Friend WithEvents c_menu_imp_opzrel As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This stays Nothing until it is assigned, so any code that reads it before then finds
    ''' Nothing.
    ''' </summary>
    Private m_db As DBPortaPal
End Class
