Partial Class SpintaMuroForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents c_mur_sm As OmniaIS.CtrNumero
    Friend WithEvents c_mur_hs As OmniaIS.CtrNumero
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents c_mur_g As OmniaIS.CtrNumero
    Friend WithEvents c_mur_lrp As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents c_stra As OmniaIS.CtrGriStringhe
    Friend WithEvents c_str_eli As System.Windows.Forms.Button
    Friend WithEvents c_str_agg As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents c_d As OmniaIS.CtrNumero
    Friend WithEvents c_i As OmniaIS.CtrNumero
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents c_tef_hv As OmniaIS.CtrNumero
    Friend WithEvents c_tef_d As OmniaIS.CtrNumero
    Friend WithEvents c_tef_gt As OmniaIS.CtrNumero
    Friend WithEvents c_tef_gd As OmniaIS.CtrNumero
    Friend WithEvents c_tef_fi As OmniaIS.CtrNumero
    Friend WithEvents c_tef_avph As OmniaIS.CtrNumero
    Friend WithEvents c_tef_avp As System.Windows.Forms.CheckBox
    Friend WithEvents c_tef_avq As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents c_tef_hfv As OmniaIS.CtrNumero
    Friend WithEvents c_fal_z0 As OmniaIS.CtrNumero
    Friend WithEvents c_fal_att As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents c_cna_q1 As OmniaIS.CtrNumero
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents c_cna_q0 As OmniaIS.CtrNumero
    Friend WithEvents c_cna_la As OmniaIS.CtrNumero
    Friend WithEvents c_cna_dm As OmniaIS.CtrNumero
    Friend WithEvents c_tab_ctr3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents c_ec7_gre As OmniaIS.CtrNumero
    Friend WithEvents c_ec7_grh As OmniaIS.CtrNumero

End Class
