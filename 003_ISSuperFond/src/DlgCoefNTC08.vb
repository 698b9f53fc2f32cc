' A modal dialog where the user picks a design approach and combination and optional seismic data,
' and sees the resulting partial factors and the Kh value. Every input change goes to CtrAggiorna:
' the radio buttons, the seismic check box, the Fo and Ag fields and the two category combo boxes.
' CtrAggiorna reads the current choices back through the public read-only properties, blanks the
' result boxes and refills them from the NorNTC14gen08 tables. The form keeps no state outside its
' controls, so those properties are the only way to get the chosen values out.
Imports OmniaIS

Public Class DlgCoefNTC08
    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().

        '--- inizializzo le categorie topografiche e di sottosuolo --- 
        With c_ntc08_sisct
            ' BeginUpdate and EndUpdate suspend repainting of the list while its items are added.
            .BeginUpdate()
            ' Clearing first guarantees the list holds exactly these entries, whatever the
            ' designer may have put in it.
            .Items.Clear()
            ' The order of these Add calls fixes the index mapping in NTC08CategoriaTopografica:
            ' index 0 is T1, 1 is T2, 2 is T3, 3 is T4 and 4 is NonDefinita. If the order changes
            ' here, that Select Case must change with it.
            .Items.Add(NorNTC14gen08.NomeCategoria(NorNTC14gen08.CategoriaTopografica.T1))
            .Items.Add(NorNTC14gen08.NomeCategoria(NorNTC14gen08.CategoriaTopografica.T2))
            .Items.Add(NorNTC14gen08.NomeCategoria(NorNTC14gen08.CategoriaTopografica.T3))
            .Items.Add(NorNTC14gen08.NomeCategoria(NorNTC14gen08.CategoriaTopografica.T4))
            .Items.Add(NorNTC14gen08.NomeCategoria(NorNTC14gen08.CategoriaTopografica.NonDefinita))
            ' Setting SelectedIndex can already raise SelectedIndexChanged and run CtrAggiorna. At
            ' that moment the other combo box is still at index -1, which its property reads as A.
            ' The explicit CtrAggiorna call at the end of the constructor recomputes once every
            ' control is set.
            .SelectedIndex = 0
            .EndUpdate()
        End With

        With c_ntc08_siscs
            .BeginUpdate()
            .Items.Clear()
            ' As above, the Add order defines the mapping read back by NTC08CategoriaSottosuolo: 0
            ' is A, 1 is B, 2 is C, 3 is D, 4 is E and 5 is S1.
            .Items.Add(NorNTC14gen08.NomeCategoria(NorNTC14gen08.CategoriaSottosuolo.A))
            .Items.Add(NorNTC14gen08.NomeCategoria(NorNTC14gen08.CategoriaSottosuolo.B))
            .Items.Add(NorNTC14gen08.NomeCategoria(NorNTC14gen08.CategoriaSottosuolo.C))
            .Items.Add(NorNTC14gen08.NomeCategoria(NorNTC14gen08.CategoriaSottosuolo.D))
            .Items.Add(NorNTC14gen08.NomeCategoria(NorNTC14gen08.CategoriaSottosuolo.E))
            .Items.Add(NorNTC14gen08.NomeCategoria(NorNTC14gen08.CategoriaSottosuolo.S1))
            .SelectedIndex = 0
            .EndUpdate()
        End With

        'imposto l'unità di misura in percentuale (g)
        c_ntc08_sisag.NumIndiceUnita = 1

        '--- aggriorno i dati dei vari controlli
        Me.CtrAggiorna()
    End Sub
#Region " --- proprietà pubbliche aggiunte a causa dell'inserimento dei radiobutton  --- "
    '===========================================================================
    ''' <summary>Legge l'approccio scelto, può essere 1 o 2.<para>Vedi anche: <seealso cref="NTC08Combinazione"/> </para></summary>
    Public ReadOnly Property NTC08Approccio() As Integer
        Get
            ' Either approach-1 radio button yields 1. When no radio button is checked the result
            ' is 0, and CtrAggiorna then matches no branch and leaves every coefficient box empty.
            If (c_ntc08_ap1c1.Checked = True) OrElse (c_ntc08_ap1c2.Checked = True) Then
                Return 1
            ElseIf (c_ntc08_ap2.Checked = True) Then
                Return 2
            End If
            Return 0
        End Get
    End Property
    '---------------------------------------------------------------------------
    ''' <summary>Legge la combinazione scelta per l'approccio 1, può essere 1 (STR) o 2 (GEO).<para>Vedi anche: <seealso cref="NTC08Approccio"/> </para></summary>
    Public ReadOnly Property NTC08Combinazione() As Integer
        Get
            ' Approach 2 also reports combination 1, so the combination value only tells STR from
            ' GEO when NTC08Approccio is 1.
            If (c_ntc08_ap1c1.Checked = True) Then
                Return 1
            ElseIf (c_ntc08_ap1c2.Checked = True) Then
                Return 2
            ElseIf (c_ntc08_ap2.Checked = True) Then
                Return 1
            End If
            Return 0
        End Get
    End Property

    '===========================================================================
    ''' <summary>Legge se è attivo l'utilizzo dell'azione sismica.</summary>
    Public ReadOnly Property NTC08SismaAttivo() As Boolean
        Get
            Return c_ntc08_sisatt.Checked
        End Get
    End Property

    '===========================================================================
    ''' <summary>Legge l'attuale categoria topografica.</summary>
    Public ReadOnly Property NTC08CategoriaTopografica() As NorNTC14gen08.CategoriaTopografica
        Get
            ' Maps the combo box index back to the enum in the order the items were added. Index
            ' -1 (nothing selected) and any unmatched index fall to Case Else and return T1.
            Select Case c_ntc08_sisct.SelectedIndex
                Case 1
                    Return NorNTC14gen08.CategoriaTopografica.T2
                Case 2
                    Return NorNTC14gen08.CategoriaTopografica.T3
                Case 3
                    Return NorNTC14gen08.CategoriaTopografica.T4
                Case 4
                    Return NorNTC14gen08.CategoriaTopografica.NonDefinita
                Case Else
                    ' la restituisco come T1
                    Return NorNTC14gen08.CategoriaTopografica.T1
            End Select
        End Get
    End Property

    '===========================================================================
    ''' <summary>Legge l'attuale categoria di sottosuolo.</summary>
    Public ReadOnly Property NTC08CategoriaSottosuolo() As NorNTC14gen08.CategoriaSottosuolo
        Get
            ' Same index-to-enum mapping for the subsoil list. No selection, or any unlisted
            ' index, returns A.
            Select Case c_ntc08_siscs.SelectedIndex
                Case 1
                    Return NorNTC14gen08.CategoriaSottosuolo.B
                Case 2
                    Return NorNTC14gen08.CategoriaSottosuolo.C
                Case 3
                    Return NorNTC14gen08.CategoriaSottosuolo.D
                Case 4
                    Return NorNTC14gen08.CategoriaSottosuolo.E
                Case 5
                    Return NorNTC14gen08.CategoriaSottosuolo.S1
                Case 6
                    Return NorNTC14gen08.CategoriaSottosuolo.S2
                Case 7
                    Return NorNTC14gen08.CategoriaSottosuolo.X
                Case Else
                    ' la restituisco come A
                    Return NorNTC14gen08.CategoriaSottosuolo.A

            End Select
        End Get
    End Property

    '===========================================================================
    ''' <summary>Legge Fo, in valori assoluti (NON percentuale).</summary>
    Public ReadOnly Property NTC08SismaFo() As Double
        Get
            ' Returned exactly as the numeric control holds it, with no conversion.
            Return c_ntc08_sisfo.NumValore
        End Get
    End Property
    ''' <summary>Legge Ag.</summary>
    Public ReadOnly Property NTC08SismaAg() As Double
        Get
            ' Returned unconverted. CtrAggiorna converts this value from m/s² to g only for its
            ' own Kh computation, so a caller reading this property gets the raw control value.
            Return c_ntc08_sisag.NumValore
        End Get
    End Property

#End Region
    '===========================================================================
    ''' <summary>Aggiorna i valori dei controlli.</summary>
    Private Sub CtrAggiorna()
        ' Both choices are read once here, so every branch below works from the same radio button
        ' state.
        Dim approc As Integer = Me.NTC08Approccio
        Dim combinaz As Integer = Me.NTC08Combinazione
        '--- azzero il valore dei coefficienti finali
        c_ntc08_gaG1f.Text = String.Empty
        ' All eight result boxes are blanked before the branches run. If the approach is 0 or no
        ' combination matches, the boxes end up empty instead of showing factors left over from
        ' the previous choice.
        c_ntc08_gaG1s.Text = String.Empty
        c_ntc08_gfi.Text = String.Empty
        c_ntc08_gcoe.Text = String.Empty
        c_ntc08_gsu.Text = String.Empty
        c_ntc08_ggt.Text = String.Empty
        c_ntc08_gRcp.Text = String.Empty
        c_ntc08_gRsc.Text = String.Empty


        '--- scelta dell'approccio 
        Select Case approc
            ' Approach 1 takes every column from the chosen combination: combination 1 uses R1 for
            ' G1, M1 for materials and R1 for resistances. Combination 2 uses R2, M2 and R2.
            Case 1
                '--- approccio 1 
                Select Case combinaz
                    Case 1  ' ---> A1+M1+R1
                        '--- Tabella 6.2.I in C6.2.2.3.1.1 e tabella 6.2.I in C6.2.2.4.1 - Tipo 1
                        If Me.NTC08SismaAttivo = True Then
                            '--- sisma attivo, uso le equazione 2.13
                            c_ntc08_gaG1f.Text = "1.0"
                            ' With seismic action on, both the favourable and unfavourable G1
                            ' factors are the fixed text "1.0" instead of a table lookup.
                            c_ntc08_gaG1s.Text = "1.0"
                        Else
                            '--- sisma non attivo
                            c_ntc08_gaG1f.Text = String.Format("{0}", NorNTC14gen08.TabCap6p2pI.GammaG1(NorNTC14gen08.TipoEffetto.Favorevole, NorNTC14gen08.TipoSLU.R1))
                            ' Without seismic action, GammaG1 is looked up twice with the same
                            ' TipoSLU, once for each effect type, giving the favourable and the
                            ' unfavourable factor.
                            c_ntc08_gaG1s.Text = String.Format("{0}", NorNTC14gen08.TabCap6p2pI.GammaG1(NorNTC14gen08.TipoEffetto.Sfavorevole, NorNTC14gen08.TipoSLU.R1))
                        End If
                        '--- Tabella 6.2.II - Colonna A1
                        c_ntc08_gfi.Text = String.Format("{0}", NorNTC14gen08.TabCap6p2pII.GammaFi(NorNTC14gen08.ColonnaMateriale.M1))
                        ' The four material factors always come from one and the same
                        ' ColonnaMateriale, so they change together when the combination changes.
                        c_ntc08_gcoe.Text = String.Format("{0}", NorNTC14gen08.TabCap6p2pII.GammaCoe(NorNTC14gen08.ColonnaMateriale.M1))
                        c_ntc08_gsu.Text = String.Format("{0}", NorNTC14gen08.TabCap6p2pII.GammaSu(NorNTC14gen08.ColonnaMateriale.M1))
                        c_ntc08_ggt.Text = String.Format("{0}", NorNTC14gen08.TabCap6p2pII.GammaGt(NorNTC14gen08.ColonnaMateriale.M1))
                        '--- Tabella 6.4.I
                        c_ntc08_gRcp.Text = String.Format("{0}", NorNTC14gen08.TabCap6p4pI.GammaCapPor(NorNTC14gen08.ColonnaResistenza.R1))
                        ' The two resistance factors share the ColonnaResistenza used by this
                        ' branch.
                        c_ntc08_gRsc.Text = String.Format("{0}", NorNTC14gen08.TabCap6p4pI.GammaSco(NorNTC14gen08.ColonnaResistenza.R1))
                    ' Same structure as combination 1, with every table column switched to its
                    ' second variant.
                    Case 2  ' ---> A2+M2+R2
                        '--- Tabella 6.2.I in C6.2.2.3.1.1 e tabella 6.2.I in C6.2.2.4.1 - Tipo 2
                        If Me.NTC08SismaAttivo = True Then
                            '--- sisma attivo, uso le equazione 2.13
                            c_ntc08_gaG1f.Text = "1.0"
                            c_ntc08_gaG1s.Text = "1.0"
                        Else
                            '--- sisma non attivo
                            c_ntc08_gaG1f.Text = String.Format("{0}", NorNTC14gen08.TabCap6p2pI.GammaG1(NorNTC14gen08.TipoEffetto.Favorevole, NorNTC14gen08.TipoSLU.R2))
                            c_ntc08_gaG1s.Text = String.Format("{0}", NorNTC14gen08.TabCap6p2pI.GammaG1(NorNTC14gen08.TipoEffetto.Sfavorevole, NorNTC14gen08.TipoSLU.R2))
                        End If
                        '--- Tabella 6.2.II - Colonna A2
                        c_ntc08_gfi.Text = String.Format("{0}", NorNTC14gen08.TabCap6p2pII.GammaFi(NorNTC14gen08.ColonnaMateriale.M2))
                        c_ntc08_gcoe.Text = String.Format("{0}", NorNTC14gen08.TabCap6p2pII.GammaCoe(NorNTC14gen08.ColonnaMateriale.M2))
                        c_ntc08_gsu.Text = String.Format("{0}", NorNTC14gen08.TabCap6p2pII.GammaSu(NorNTC14gen08.ColonnaMateriale.M2))
                        c_ntc08_ggt.Text = String.Format("{0}", NorNTC14gen08.TabCap6p2pII.GammaGt(NorNTC14gen08.ColonnaMateriale.M2))
                        '--- Tabella 6.4.I
                        c_ntc08_gRcp.Text = String.Format("{0}", NorNTC14gen08.TabCap6p4pI.GammaCapPor(NorNTC14gen08.ColonnaResistenza.R2))
                        c_ntc08_gRsc.Text = String.Format("{0}", NorNTC14gen08.TabCap6p4pI.GammaSco(NorNTC14gen08.ColonnaResistenza.R2))
                End Select
            ' Approach 2 uses the same G1 and material columns as approach 1, combination 1 (R1
            ' and M1). It differs only in taking the resistance factors from column R3.
            Case 2
                '--- approccio 2 
                If Me.NTC08SismaAttivo = True Then
                    '--- sisma attivo, uso le equazione 2.13
                    c_ntc08_gaG1f.Text = "1.0"
                    c_ntc08_gaG1s.Text = "1.0"
                Else
                    '--- sisma non attivo
                    '--- Tabella 6.2.I - Tipo 1 - in Capitolo 6.2.2 e tabella 6.2.I in C6.2.2.4.1 - Tipo 1
                    c_ntc08_gaG1f.Text = String.Format("{0}", NorNTC14gen08.TabCap6p2pI.GammaG1(NorNTC14gen08.TipoEffetto.Favorevole, NorNTC14gen08.TipoSLU.R1))
                    c_ntc08_gaG1s.Text = String.Format("{0}", NorNTC14gen08.TabCap6p2pI.GammaG1(NorNTC14gen08.TipoEffetto.Sfavorevole, NorNTC14gen08.TipoSLU.R1))
                End If
                '--- Tabella 6.2.II - Colonna M1
                c_ntc08_gfi.Text = String.Format("{0}", NorNTC14gen08.TabCap6p2pII.GammaFi(NorNTC14gen08.ColonnaMateriale.M1))
                c_ntc08_gcoe.Text = String.Format("{0}", NorNTC14gen08.TabCap6p2pII.GammaCoe(NorNTC14gen08.ColonnaMateriale.M1))
                c_ntc08_gsu.Text = String.Format("{0}", NorNTC14gen08.TabCap6p2pII.GammaSu(NorNTC14gen08.ColonnaMateriale.M1))
                c_ntc08_ggt.Text = String.Format("{0}", NorNTC14gen08.TabCap6p2pII.GammaGt(NorNTC14gen08.ColonnaMateriale.M1))
                '--- Tabella 6.4.I
                c_ntc08_gRcp.Text = String.Format("{0}", NorNTC14gen08.TabCap6p4pI.GammaCapPor(NorNTC14gen08.ColonnaResistenza.R3))
                ' R3 here is the only column that sets approach 2 apart from approach 1,
                ' combination 1.
                c_ntc08_gRsc.Text = String.Format("{0}", NorNTC14gen08.TabCap6p4pI.GammaSco(NorNTC14gen08.ColonnaResistenza.R3))
        End Select

        '--- determino lo spettro legato all'sisma
        Dim t1 As NorNTC14gen08.CategoriaTopografica = Me.NTC08CategoriaTopografica
        Dim t2 As NorNTC14gen08.CategoriaSottosuolo = Me.NTC08CategoriaSottosuolo
        ' Fo and Ag are read and converted even when seismic action is off, but they are used only
        ' for Kh. Kh is formatted with N4, so 0.12345 shows as 0.1235, with separators following
        ' the current culture. The Kh box shows "0" whenever seismic action is off.
        Dim Foccc As Double = Me.NTC08SismaFo
        ' The Kh routine gets ag in g. The control value is converted from m/s², so about 2.45
        ' m/s² becomes about 0.25 g.
        Dim Agccc As Double = Units.ConvertiAccelerazione(Me.NTC08SismaAg, Units.UnitaAccelerazione.ms2, Units.UnitaAccelerazione.g)

        ' lo abilito solo se l'analisi sismica è attiva
        c_ntc08_sisfo.Enabled = Me.NTC08SismaAttivo
        ' Disabling a control does not clear it, so turning seismic action back on restores the
        ' previous Fo, Ag and category values.
        c_ntc08_sisag.Enabled = Me.NTC08SismaAttivo
        c_ntc08_sisct.Enabled = Me.NTC08SismaAttivo
        ' The enable state is refreshed on every call, so it always follows the seismic check box,
        ' including at construction.
        c_ntc08_siscs.Enabled = Me.NTC08SismaAttivo


        '--- determino i parametri sismici
        If Me.NTC08SismaAttivo = True Then
            '--- calcolo di Kh - inserito qui perchè dipende da t1, t2, Fo e Ag.
            c_ntc08_kh.Text = String.Format("{0:N4}", NorNTC14gen08.CoeffKhPendiiCap7p11p3p5p2(t1, t2, Foccc, Agccc))
        Else
            '--- sisma non attivo
            c_ntc08_kh.Text = "0"
        End If

    End Sub
    '===========================================================================
    Private Sub c_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ok.Click
        ' Setting DialogResult is what ShowDialog returns to the caller. A form shown modally is
        ' hidden, not disposed, by Close, so the NTC08 properties can still be read afterwards.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    '===========================================================================
    Private Sub c_annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_annulla.Click
        ' Cancel returns without changing any control, so the properties still reflect whatever
        ' the user last set.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    '===========================================================================
    Private Sub c_ntc08_ap1c1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ntc08_ap1c1.CheckedChanged
        ' Switching radio buttons raises CheckedChanged on both the button being cleared and the
        ' one being set. Acting only when Checked is True runs the refresh once per switch.
        If (c_ntc08_ap1c1.Checked = True) Then Me.CtrAggiorna()
    End Sub
    '===========================================================================
    Private Sub c_ntc08_ap1c2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ntc08_ap1c2.CheckedChanged
        ' Same filter as above: only the button becoming checked triggers the refresh.
        If (c_ntc08_ap1c2.Checked = True) Then Me.CtrAggiorna()
    End Sub
    '===========================================================================
    Private Sub c_ntc08_ap2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ntc08_ap2.CheckedChanged
        ' Same filter as above, for the approach-2 button.
        If (c_ntc08_ap2.Checked = True) Then Me.CtrAggiorna()
    End Sub
    '===========================================================================
    Private Sub c_ntc08_sisatt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ntc08_sisatt.CheckedChanged
        'aggiorno tutti i controlli
        Me.CtrAggiorna()
    End Sub
    '===========================================================================
    ''' <summary>Il valore è stato modificato.</summary>
    Private Sub c_ntc08_sisfo_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ntc08_sisfo.ISNumTextChanged
        ' Runs after the new Fo value is accepted, so Kh and the enable state reflect it.
        Me.CtrAggiorna()
    End Sub
    '---------------------------------------------------------------------------
    ''' <summary>Il valore sta per essere cambiato.</summary>
    Private Sub c_ntc08_sisfo_ISNumTextChanging(ByVal sender As System.Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ntc08_sisfo.ISNumTextChanging
        ' Negative Fo values are refused and the control keeps its previous value. Zero and
        ' positive values are accepted.
        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
        Else
            ' permetto la modifica
            e.ConsentiModifica = True
        End If
    End Sub
    '===========================================================================
    ''' <summary>Il valore è stato modificato.</summary>
    Private Sub c_ntc08_sisag_ISNumTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ntc08_sisag.ISNumTextChanged
        ' Runs after the new Ag value is accepted, so Kh is recomputed from it.
        Me.CtrAggiorna()
    End Sub
    '---------------------------------------------------------------------------
    ''' <summary>Il valore sta per essere cambiato.</summary>
    Private Sub c_ntc08_sisag_ISNumTextChanging(ByVal sender As System.Object, ByVal e As OmniaIS.CtrNumero.ISNumTextChangingEventArgs) Handles c_ntc08_sisag.ISNumTextChanging
        ' Same rule as for Fo: a negative Ag is refused, while 0 passes and makes the converted Ag
        ' 0 for Kh.
        If e.ValoreNuovo < 0 Then
            e.ConsentiModifica = False
        Else
            ' permetto la modifica
            e.ConsentiModifica = True
        End If
    End Sub
    '===========================================================================
    Private Sub c_ntc08_sisct_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ntc08_sisct.SelectedIndexChanged
        ' Also fires while the constructor fills the list, so CtrAggiorna must cope with the other
        ' combo box being unset.
        Me.CtrAggiorna()
    End Sub
    '===========================================================================
    Private Sub c_ntc08_siscs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ntc08_siscs.SelectedIndexChanged
        ' Any subsoil change recomputes Kh, which depends on both categories, Fo and Ag.
        Me.CtrAggiorna()
    End Sub
End Class
