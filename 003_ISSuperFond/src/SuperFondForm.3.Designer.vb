Partial Class SuperFondForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TefFiNumber As OmniaIS.CtrNumero
    Friend WithEvents TefINumber As OmniaIS.CtrNumero
    Friend WithEvents TefZ0Number As OmniaIS.CtrNumero
    Friend WithEvents FalAttCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents FalGwNumber As OmniaIS.CtrNumero
    Friend WithEvents FalZ0Number As OmniaIS.CtrNumero
    Friend WithEvents FalSsiCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents c_fon_app As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents FonGNumber As OmniaIS.CtrNumero
    Friend WithEvents FonHzNumber As OmniaIS.CtrNumero
    Friend WithEvents FonLyNumber As OmniaIS.CtrNumero
    Friend WithEvents FonBxNumber As OmniaIS.CtrNumero
    Friend WithEvents FonINumber As OmniaIS.CtrNumero
    Friend WithEvents FonZ0Number As OmniaIS.CtrNumero
    Friend WithEvents FonX0Number As OmniaIS.CtrNumero
    Friend WithEvents SolAabCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SolEliButton As System.Windows.Forms.Button
    Friend WithEvents SolAggButton As System.Windows.Forms.Button
    Friend WithEvents SolGrid As OmniaIS.CtrGriStringhe
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents SolX0Number As OmniaIS.CtrNumero
    Friend WithEvents Ec7GreNumber As OmniaIS.CtrNumero
    Friend WithEvents Ec7GrhNumber As OmniaIS.CtrNumero
    Friend WithEvents Ec7GrvNumber As OmniaIS.CtrNumero
    Friend WithEvents Ec7GsuNumber As OmniaIS.CtrNumero
    Friend WithEvents Ec7GcoeNumber As OmniaIS.CtrNumero
    Friend WithEvents Ec7GfiNumber As OmniaIS.CtrNumero
    Friend WithEvents Ec7GaGNumber As OmniaIS.CtrNumero
    Friend WithEvents Dm88ChtNumber As OmniaIS.CtrNumero
    Friend WithEvents c_dm88_qlim As OmniaIS.CtrNumero
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
End Class
