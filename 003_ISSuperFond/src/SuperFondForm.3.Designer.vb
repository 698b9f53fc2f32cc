Partial Class SuperFondForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents c_tef_fi As OmniaIS.CtrNumero
    Friend WithEvents c_tef_i As OmniaIS.CtrNumero
    Friend WithEvents c_tef_z0 As OmniaIS.CtrNumero
    Friend WithEvents c_fal_att As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents c_fal_gw As OmniaIS.CtrNumero
    Friend WithEvents c_fal_z0 As OmniaIS.CtrNumero
    Friend WithEvents c_fal_ssi As System.Windows.Forms.CheckBox
    Friend WithEvents c_fon_app As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents c_fon_g As OmniaIS.CtrNumero
    Friend WithEvents c_fon_hz As OmniaIS.CtrNumero
    Friend WithEvents c_fon_ly As OmniaIS.CtrNumero
    Friend WithEvents c_fon_bx As OmniaIS.CtrNumero
    Friend WithEvents c_fon_i As OmniaIS.CtrNumero
    Friend WithEvents c_fon_z0 As OmniaIS.CtrNumero
    Friend WithEvents c_fon_x0 As OmniaIS.CtrNumero
    Friend WithEvents c_sol_aab As System.Windows.Forms.CheckBox
    Friend WithEvents c_sol_eli As System.Windows.Forms.Button
    Friend WithEvents c_sol_agg As System.Windows.Forms.Button
    Friend WithEvents c_sol As OmniaIS.CtrGriStringhe
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents c_sol_x0 As OmniaIS.CtrNumero
    Friend WithEvents c_ec7_gre As OmniaIS.CtrNumero
    Friend WithEvents c_ec7_grh As OmniaIS.CtrNumero
    Friend WithEvents c_ec7_grv As OmniaIS.CtrNumero
    Friend WithEvents c_ec7_gsu As OmniaIS.CtrNumero
    Friend WithEvents c_ec7_gcoe As OmniaIS.CtrNumero
    Friend WithEvents c_ec7_gfi As OmniaIS.CtrNumero
    Friend WithEvents c_ec7_gaG As OmniaIS.CtrNumero
    Friend WithEvents c_dm88_cht As OmniaIS.CtrNumero
    Friend WithEvents c_dm88_qlim As OmniaIS.CtrNumero
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
End Class
