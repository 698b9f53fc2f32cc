' A dialog where the user picks a seismic zone from a combo box and sees default coefficients. Two
' values come from NorDM11mar88 constants, and a third is derived from the chosen zone through
' NorDM16gen96. The combo items must be added in the same order that DM88SismaZona maps indexes
' back to zones. Changing the selection recomputes the derived coefficient. OK and Cancel set
' DialogResult before closing.
Imports OmniaIS

Public Class DlgCoefDM88


    Public Sub New()
        InitializeComponent()

        c_dm88_zn.BeginUpdate()
        c_dm88_zn.Items.Clear()
        c_dm88_zn.Items.Add(NorDM16gen96.NomeZonaSismica(NorDM16gen96.ZonaSismica.Zona0))
        c_dm88_zn.Items.Add(NorDM16gen96.NomeZonaSismica(NorDM16gen96.ZonaSismica.ZonaI))
        c_dm88_zn.Items.Add(NorDM16gen96.NomeZonaSismica(NorDM16gen96.ZonaSismica.ZonaII))
        c_dm88_zn.Items.Add(NorDM16gen96.NomeZonaSismica(NorDM16gen96.ZonaSismica.ZonaIII))
        c_dm88_zn.Items.Add(NorDM16gen96.NomeZonaSismica(NorDM16gen96.ZonaSismica.ZonaIV))
        ' Selecting index 0 can raise SelectedIndexChanged, which writes a computed value; the
        ' branch below then overwrites it.
        c_dm88_zn.SelectedIndex = 0
        c_dm88_zn.EndUpdate()

        c_dm88_qlim.Text = String.Format("{0}", NorDM11mar88.C_4_2_FSQamm)
        c_dm88_cht.Text = String.Format("{0}", NorDM11mar88.D_4_2_RappTrasl)

        ' Right after selecting index 0 this is always Zona0, so the coefficient starts as "0".
        If DM88SismaZona = NorDM16gen96.ZonaSismica.Zona0 Then
            c_dm88_kh.Text = "0"
        Else
            c_dm88_kh.Text = String.Format("{0}", NorDM16gen96.CoeffIntSismica(NorDM16gen96.GradoDiSismicita(DM88SismaZona)))
        End If

    End Sub

    Public ReadOnly Property DM88SismaZona() As NorDM16gen96.ZonaSismica
        Get
            Select Case c_dm88_zn.SelectedIndex
                Case 1
                    Return NorDM16gen96.ZonaSismica.ZonaI
                Case 2
                    Return NorDM16gen96.ZonaSismica.ZonaII
                Case 3
                    Return NorDM16gen96.ZonaSismica.ZonaIII
                Case 4
                    Return NorDM16gen96.ZonaSismica.ZonaIV
                ' Covers index -1 (no selection) as well as any index outside 1 to 4.
                Case Else
                    Return NorDM16gen96.ZonaSismica.Zona0
            End Select
        End Get
    End Property


    Private Sub c_dm88_zn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_dm88_zn.SelectedIndexChanged
        ' Recomputes for every selected zone, including Zona0, through GradoDiSismicita then
        ' CoeffIntSismica.
        c_dm88_kh.Text = String.Format("{0}", NorDM16gen96.CoeffIntSismica(NorDM16gen96.GradoDiSismicita(DM88SismaZona)))
    End Sub

    Private Sub c_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ok.Click

        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    Private Sub c_annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_annulla.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

        Me.Close()
    End Sub

End Class
