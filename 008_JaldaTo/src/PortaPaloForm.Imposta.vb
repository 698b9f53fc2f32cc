' Configures the controls of the pile form: the toolbar, a CAD layer, the pile inputs and lists,
' and the grids for methods, strata, water tables, SPT and CPT soundings, load cases, actions and
' coefficients. Each grid follows one pattern: GriImposta sets a starting row count and a column
' count, then each column gets a title, description, width and data type. Numeric columns also get
' a quantity, a unit index from g_dp.UnitaMisura and rounding options. Row counts for methods,
' strata, water tables and cases are read from m_db.Modello.Dati, and unit indexes from g_dp, so
' both must be set before CtrlImposta runs.
Imports OmniaIS
Imports OmniaIS.UMis
Imports OmniaIS.UMisConvenzioni

Partial Public Class PortaPaloForm
  Inherits Form

#Region " CtrlImposta "

  ''' <summary>
  ''' Runs top to bottom with no branching except the guard on c_met_wiz_liv. Each grid's columns
  ''' are configured only after its GriImposta call, and every column index used stays below the
  ''' column count passed there: 3 for c_met, 10 for c_stra, 6 for c_fald, 2 for c_spt, c_cpt and
  ''' c_cas_sol, 1 for c_cas and 3 for c_cas_pro_coe. Adding a column means raising that count as
  ''' well as adding its settings.
  ''' </summary>
  Private Sub CtrlImposta()

    ' ******************************************************************************************
    ' CONTROLLI GENERALI
    '

    ' Toolbar

    c_tool_inp_lab.Visible = False
    ' Both toolbar input controls start hidden here.
    c_tool_inp_txt.Visible = False

    ' With OwnerDrawFixed the hosted ComboBox raises DrawItem for each item and paints nothing
    ' itself, so the handler attached on the next line is what makes the items appear. The two
    ' lines belong together.
    c_tool_cd_cmb.ComboBox.DrawMode = DrawMode.OwnerDrawFixed
    AddHandler c_tool_cd_cmb.ComboBox.DrawItem, AddressOf c_tool_cd_cmb_DrawItem

    ' Disegno

    c_cad.CadSospendiDisegno = True
    ' The layer is named by the literal "Modello" in all four calls, so renaming it means changing
    ' every one of them. Its creation and state changes sit between CadSospendiDisegno = True and
    ' = False, and the flag is back to False before CtrlAttivaTrappola runs.
    c_cad.CadLivelli.Crea("Modello", False)
    ' All three layer states are set to False right after creation.
    c_cad.CadLivelli.StatoIntrappolabile("Modello") = False
    c_cad.CadLivelli.StatoSelezionabile("Modello") = False
    c_cad.CadLivelli.StatoLeggibile("Modello") = False
    c_cad.CadSospendiDisegno = False

    ' Called after the "Modello" layer exists and after CadSospendiDisegno has been reset, with
    ' False as its first argument.
    CtrlAttivaTrappola(False, 50, 50, 0, 0)

    ' -----------------
    ' DATI GENERALI
    '

    c_pal_z0.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Lunghezza)
    ' The three pile inputs take the same length unit index as the length columns of the grids
    ' below, so they all display in one length unit.
    c_pal_lun.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Lunghezza)
    c_pal_dia.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Lunghezza)

    ' BeginUpdate and EndUpdate wrap the additions so the list is redrawn once rather than after
    ' each Add. Clear runs first, so calling CtrlImposta again rebuilds the same four entries
    ' instead of appending duplicates.
    c_pal_tip.BeginUpdate()
    c_pal_tip.Items.Clear()
    c_pal_tip.Items.Add("Palo infisso")
    c_pal_tip.Items.Add("Palo trivellato")
    c_pal_tip.Items.Add("Palo a elica continua")
    c_pal_tip.Items.Add("Micropalo")
    ' Index 0 selects the first entry, "Palo infisso".
    c_pal_tip.SelectedIndex = 0
    c_pal_tip.EndUpdate()

    ' -----------------
    ' METODI
    '

    c_met.GriImposta(m_db.Modello.Dati.StrNumero, 3, False)

    ' c_met and c_stra are both sized with m_db.Modello.Dati.StrNumero rows, so the methods grid
    ' and the strata grid start with the same row count.
    c_met.GriTitoloRigAlt = 12
    c_met.GriTitoloColLar = 12

    c_met.GriTitoloColonne(0).Titolo = "Nome"
    c_met.GriTitoloColonne(0).Descrizione = "Nome dello strato"
    c_met.GriTitoloColonne(0).Larghezza = 50
    c_met.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Stringa
    ' In c_met the name column is read-only. The matching column 0 of c_stra has no SolaLettura,
    ' so strata names can only be typed in the strata grid.
    c_met.GriTitoloColonne(0).SolaLettura = True

    c_met.GriTitoloColonne(1).Titolo = "Qb"
    c_met.GriTitoloColonne(1).Descrizione = "Metodo per il calcolo della portata di base"
    c_met.GriTitoloColonne(1).Larghezza = 100
    ' Personalizzato columns get no quantity, unit or rounding settings. Their content is left to
    ' the single-click and double-click handling enabled on the next lines.
    c_met.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Personalizzato
    c_met.GriTitoloColonne(1).SingoloClickAttivo = True
    c_met.GriTitoloColonne(1).DoppioClickAttivo = True

    ' Set up exactly like column 1, differing only in title and description.
    c_met.GriTitoloColonne(2).Titolo = "Qs"
    c_met.GriTitoloColonne(2).Descrizione = "Metodo per il calcolo della portata laterale"
    c_met.GriTitoloColonne(2).Larghezza = 100
    c_met.GriTitoloColonne(2).TipoDato = CtrGriStringhe.TabTipoDato.Personalizzato
    c_met.GriTitoloColonne(2).SingoloClickAttivo = True
    c_met.GriTitoloColonne(2).DoppioClickAttivo = True

    ' The list is filled only when it does not already hold five entries. A later call to
    ' CtrlImposta with five entries present keeps both the entries and the user's current
    ' selection.
    If c_met_wiz_liv.Items.Count <> 5 Then
      c_met_wiz_liv.BeginUpdate()
      c_met_wiz_liv.Items.Add("Livello 1: massima cautela.")
      c_met_wiz_liv.Items.Add("Livello 2.")
      c_met_wiz_liv.Items.Add("Livello 3: valori medi.")
      c_met_wiz_liv.Items.Add("Livello 4.")
      c_met_wiz_liv.Items.Add("Livello 5: minima cautela.")
      ' Index 2 is the third of the five entries, "Livello 3: valori medi.", the middle level.
      c_met_wiz_liv.SelectedIndex = 2
      c_met_wiz_liv.EndUpdate()
    End If

    ' -----------------
    ' STRATI
    '

    c_stra.GriTitoloRigAlt = 12
    c_stra.GriTitoloColLar = 12
    ' Ten columns: name, classification, two quotas, two unit weights, and four strength
    ' parameters, each tied by its background colour to a soil class.
    c_stra.GriImposta(m_db.Modello.Dati.StrNumero, 10, False)

    c_stra.GriTitoloColonne(0).Titolo = "Nome"
    c_stra.GriTitoloColonne(0).Descrizione = "Nome dello strato"
    c_stra.GriTitoloColonne(0).Larghezza = 50
    c_stra.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Stringa
    c_stra.GriTitoloColonne(1).Titolo = "Tipo"
    c_stra.GriTitoloColonne(1).Descrizione = "Classificazione dello strato"
    c_stra.GriTitoloColonne(1).Larghezza = 100
    c_stra.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Personalizzato
    c_stra.GriTitoloColonne(1).SingoloClickAttivo = True
    c_stra.GriTitoloColonne(1).DoppioClickAttivo = True
    c_stra.GriTitoloColonne(2).Titolo = "Z ini."
    c_stra.GriTitoloColonne(2).Descrizione = "Quota iniziale"
    c_stra.GriTitoloColonne(2).Larghezza = 60
    c_stra.GriTitoloColonne(2).TipoDato = CtrGriStringhe.TabTipoDato.Numerico
    ' Within this method each quantity keeps one rounding setup: lengths and pressures use Virgola
    ' with OrdineBase -2, unit weights -5, and the friction angle -1. New columns of the same
    ' quantity should follow that pairing to display consistently.
    c_stra.GriTitoloColonne(2).TipoDatoGrandezza = UMisGrandezza.Lunghezza
    c_stra.GriTitoloColonne(2).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Lunghezza)
    c_stra.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Virgola
    c_stra.GriTitoloColonne(2).TipoDatoOpzioniNumero.OrdineBase = -2
    c_stra.GriTitoloColonne(3).Titolo = "Z fin."
    c_stra.GriTitoloColonne(3).Descrizione = "Quota finale"
    c_stra.GriTitoloColonne(3).Larghezza = 60
    c_stra.GriTitoloColonne(3).TipoDato = CtrGriStringhe.TabTipoDato.Numerico
    c_stra.GriTitoloColonne(3).TipoDatoGrandezza = UMisGrandezza.Lunghezza
    c_stra.GriTitoloColonne(3).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Lunghezza)
    c_stra.GriTitoloColonne(3).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Virgola
    c_stra.GriTitoloColonne(3).TipoDatoOpzioniNumero.OrdineBase = -2
    c_stra.GriTitoloColonne(4).Titolo = "gd"
    c_stra.GriTitoloColonne(4).Descrizione = "Peso di volume secco"
    c_stra.GriTitoloColonne(4).Larghezza = 70
    c_stra.GriTitoloColonne(4).TipoDato = CtrGriStringhe.TabTipoDato.Numerico
    c_stra.GriTitoloColonne(4).TipoDatoGrandezza = UMisGrandezza.PesoDiVolume
    ' The two unit-weight columns take their unit index from the PesoDiVolume typology, not the
    ' length one.
    c_stra.GriTitoloColonne(4).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.PesoDiVolume)
    c_stra.GriTitoloColonne(4).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Virgola
    c_stra.GriTitoloColonne(4).TipoDatoOpzioniNumero.OrdineBase = -5
    c_stra.GriTitoloColonne(5).Titolo = "gt"
    c_stra.GriTitoloColonne(5).Descrizione = "Peso di volume saturo"
    c_stra.GriTitoloColonne(5).Larghezza = 70
    c_stra.GriTitoloColonne(5).TipoDato = CtrGriStringhe.TabTipoDato.Numerico
    c_stra.GriTitoloColonne(5).TipoDatoGrandezza = UMisGrandezza.PesoDiVolume
    c_stra.GriTitoloColonne(5).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.PesoDiVolume)
    c_stra.GriTitoloColonne(5).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Virgola
    c_stra.GriTitoloColonne(5).TipoDatoOpzioniNumero.OrdineBase = -5
    c_stra.GriTitoloColonne(6).Titolo = "c'"
    c_stra.GriTitoloColonne(6).Descrizione = "Coesione efficace (terreno non coesivo)"
    c_stra.GriTitoloColonne(6).Larghezza = 70
    c_stra.GriTitoloColonne(6).TipoDato = CtrGriStringhe.TabTipoDato.Numerico
    c_stra.GriTitoloColonne(6).TipoDatoGrandezza = UMisGrandezza.Pressione
    c_stra.GriTitoloColonne(6).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Pressione)
    c_stra.GriTitoloColonne(6).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Virgola
    c_stra.GriTitoloColonne(6).TipoDatoOpzioniNumero.OrdineBase = -2
    ' Columns 6 and 7 share the non-cohesive soil colour, column 8 the cohesive colour, and column
    ' 9 the rock colour. These match the soil class named in each column's description.
    c_stra.GriTitoloColonne(6).ColSfondo = AppColoriStandard.ColoreTerrenoNonCoesivo
    c_stra.GriTitoloColonne(7).Titolo = "fi"
    c_stra.GriTitoloColonne(7).Descrizione = "Angolo di res. al taglio (terreno non coesivo)"
    c_stra.GriTitoloColonne(7).Larghezza = 50
    c_stra.GriTitoloColonne(7).TipoDato = CtrGriStringhe.TabTipoDato.Numerico
    c_stra.GriTitoloColonne(7).TipoDatoGrandezza = UMisGrandezza.AngoloPiano
    ' This angle column gets no TipoDatoIndiceUnita, unlike the other numeric columns that have a
    ' quantity. The N column of c_cas_sol is the only other one without it.
    c_stra.GriTitoloColonne(7).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Virgola
    c_stra.GriTitoloColonne(7).TipoDatoOpzioniNumero.OrdineBase = -1
    c_stra.GriTitoloColonne(7).ColSfondo = AppColoriStandard.ColoreTerrenoNonCoesivo
    c_stra.GriTitoloColonne(8).Titolo = "su"
    c_stra.GriTitoloColonne(8).Descrizione = "Res. al taglio non drenata (terreno coesivo)"
    c_stra.GriTitoloColonne(8).Larghezza = 70
    c_stra.GriTitoloColonne(8).TipoDato = CtrGriStringhe.TabTipoDato.Numerico
    c_stra.GriTitoloColonne(8).TipoDatoGrandezza = UMisGrandezza.Pressione
    c_stra.GriTitoloColonne(8).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Pressione)
    c_stra.GriTitoloColonne(8).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Virgola
    c_stra.GriTitoloColonne(8).TipoDatoOpzioniNumero.OrdineBase = -2
    c_stra.GriTitoloColonne(8).ColSfondo = AppColoriStandard.ColoreTerrenoCoesivo
    c_stra.GriTitoloColonne(9).Titolo = "qu"
    c_stra.GriTitoloColonne(9).Descrizione = "Res. a compressione uniassiale (roccia)"
    c_stra.GriTitoloColonne(9).Larghezza = 70
    c_stra.GriTitoloColonne(9).TipoDato = CtrGriStringhe.TabTipoDato.Numerico
    c_stra.GriTitoloColonne(9).TipoDatoGrandezza = UMisGrandezza.Pressione
    c_stra.GriTitoloColonne(9).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Pressione)
    c_stra.GriTitoloColonne(9).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Virgola
    c_stra.GriTitoloColonne(9).TipoDatoOpzioniNumero.OrdineBase = -2
    c_stra.GriTitoloColonne(9).ColSfondo = AppColoriStandard.ColoreRoccia

    ' -----------------
    ' FALDE ACQUIFERE
    '

    c_fald.GriTitoloRigAlt = 12
    c_fald.GriTitoloColLar = 12
    ' The water-table grid is sized from FalNumero, not StrNumero, so its row count is independent
    ' of the strata.
    c_fald.GriImposta(m_db.Modello.Dati.FalNumero, 6, False)

    c_fald.GriTitoloColonne(0).Titolo = "Z ini."
    c_fald.GriTitoloColonne(0).Descrizione = "Quota iniziale"
    c_fald.GriTitoloColonne(0).Larghezza = 70
    c_fald.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Numerico
    c_fald.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
    c_fald.GriTitoloColonne(0).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Lunghezza)
    c_fald.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Virgola
    c_fald.GriTitoloColonne(0).TipoDatoOpzioniNumero.OrdineBase = -2

    c_fald.GriTitoloColonne(1).Titolo = "Z fin."
    c_fald.GriTitoloColonne(1).Descrizione = "Quota finale"
    c_fald.GriTitoloColonne(1).Larghezza = 70
    c_fald.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numerico
    c_fald.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Lunghezza
    c_fald.GriTitoloColonne(1).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Lunghezza)
    c_fald.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Virgola
    c_fald.GriTitoloColonne(1).TipoDatoOpzioniNumero.OrdineBase = -2

    c_fald.GriTitoloColonne(2).Titolo = "gw"
    c_fald.GriTitoloColonne(2).Descrizione = "Peso di volume"
    c_fald.GriTitoloColonne(2).Larghezza = 50
    c_fald.GriTitoloColonne(2).TipoDato = CtrGriStringhe.TabTipoDato.Numerico
    c_fald.GriTitoloColonne(2).TipoDatoGrandezza = UMisGrandezza.PesoDiVolume
    c_fald.GriTitoloColonne(2).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.PesoDiVolume)
    c_fald.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Virgola
    c_fald.GriTitoloColonne(2).TipoDatoOpzioniNumero.OrdineBase = -5

    c_fald.GriTitoloColonne(3).Titolo = "Attiva"
    c_fald.GriTitoloColonne(3).Descrizione = "Falda attiva"
    ' Elenco columns take their choices from TipoDatoElenco and are given no width, unit or
    ' rounding. Both yes/no columns use the same array order, "No" first and "Si" second.
    c_fald.GriTitoloColonne(3).TipoDato = CtrGriStringhe.TabTipoDato.Elenco
    c_fald.GriTitoloColonne(3).TipoDatoElenco = New String() {"No", "Si"}

    c_fald.GriTitoloColonne(4).Titolo = "Usa Zp"
    c_fald.GriTitoloColonne(4).Descrizione = "Usa quota piezometrica"
    c_fald.GriTitoloColonne(4).TipoDato = CtrGriStringhe.TabTipoDato.Elenco
    c_fald.GriTitoloColonne(4).TipoDatoElenco = New String() {"No", "Si"}

    ' The piezometric quota is set up like the other length columns, with OrdineBase -2.
    c_fald.GriTitoloColonne(5).Titolo = "Z piez."
    c_fald.GriTitoloColonne(5).Descrizione = "Quota piezometrica"
    c_fald.GriTitoloColonne(5).Larghezza = 70
    c_fald.GriTitoloColonne(5).TipoDato = CtrGriStringhe.TabTipoDato.Numerico
    c_fald.GriTitoloColonne(5).TipoDatoGrandezza = UMisGrandezza.Lunghezza
    c_fald.GriTitoloColonne(5).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Lunghezza)
    c_fald.GriTitoloColonne(5).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Virgola
    c_fald.GriTitoloColonne(5).TipoDatoOpzioniNumero.OrdineBase = -2

    ' -----------------
    ' SPT
    '

    c_spt.GriTitoloRigAlt = 18
    c_spt.GriTitoloColLar = 20
    ' Unlike the model-sized grids above, the SPT grid starts with zero rows. The same holds for
    ' c_cpt, c_cas_sol and c_cas_pro_coe.
    c_spt.GriImposta(0, 2, False)

    c_spt.GriTitoloColonne(0).Titolo = "Quota"
    c_spt.GriTitoloColonne(0).Descrizione = "Quota sondaggio"
    c_spt.GriTitoloColonne(0).Larghezza = 80
    c_spt.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Numerico
    c_spt.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
    c_spt.GriTitoloColonne(0).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Lunghezza)
    c_spt.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Virgola
    c_spt.GriTitoloColonne(0).TipoDatoOpzioniNumero.OrdineBase = -2

    c_spt.GriTitoloColonne(1).Titolo = "Nspt"
    c_spt.GriTitoloColonne(1).Descrizione = "Numero di colpi (N2+N3)"
    c_spt.GriTitoloColonne(1).Larghezza = 80
    c_spt.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numerico
    c_spt.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Nessuna
    ' Count columns use MinEsatto with Decimali 0 and no quantity. These are Nspt here and N in
    ' c_cas_pro_coe. The two coefficient columns of c_cas_pro_coe use MinEsatto with Decimali 2.
    c_spt.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.MinEsatto
    c_spt.GriTitoloColonne(1).TipoDatoOpzioniNumero.Decimali = 0

    ' -----------------
    ' CPT
    '

    c_cpt.GriTitoloRigAlt = 18
    c_cpt.GriTitoloColLar = 20
    ' Configured like c_spt. The second column is a pressure rather than a dimensionless count.
    c_cpt.GriImposta(0, 2, False)

    c_cpt.GriTitoloColonne(0).Titolo = "Quota"
    c_cpt.GriTitoloColonne(0).Descrizione = "Quota sondaggio"
    c_cpt.GriTitoloColonne(0).Larghezza = 80
    c_cpt.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Numerico
    c_cpt.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
    c_cpt.GriTitoloColonne(0).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Lunghezza)
    c_cpt.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Virgola
    c_cpt.GriTitoloColonne(0).TipoDatoOpzioniNumero.OrdineBase = -2

    c_cpt.GriTitoloColonne(1).Titolo = "qc"
    c_cpt.GriTitoloColonne(1).Descrizione = "Resistenza alla punta"
    c_cpt.GriTitoloColonne(1).Larghezza = 80
    c_cpt.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numerico
    c_cpt.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Pressione
    c_cpt.GriTitoloColonne(1).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Pressione)
    c_cpt.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Virgola
    c_cpt.GriTitoloColonne(1).TipoDatoOpzioniNumero.OrdineBase = -2

    ' -----------------
    ' CASI
    '

    c_cas.GriTitoloRigAlt = 12
    c_cas.GriTitoloColLar = 50
    ' Cases are sized from CasNumero with a single description column. That column sets both
    ' Larghezza and LarghezzaPredefinita to 200.
    c_cas.GriImposta(m_db.Modello.Dati.CasNumero, 1, False)

    c_cas.GriTitoloColonne(0).Titolo = "Descrizione"
    c_cas.GriTitoloColonne(0).Descrizione = "Descrizione del caso di carico"
    c_cas.GriTitoloColonne(0).Larghezza = 200
    c_cas.GriTitoloColonne(0).LarghezzaPredefinita = 200
    c_cas.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Stringa

    ' This input uses the same length unit index as the pile inputs at the top.
    c_cas_sol_cedamm_val.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Lunghezza)

    c_cas_sol.GriTitoloRigAlt = 18
    c_cas_sol.GriTitoloColLar = 20
    c_cas_sol.GriImposta(0, 2, False)

    c_cas_sol.GriTitoloColonne(0).Titolo = "Nome"
    c_cas_sol.GriTitoloColonne(0).Descrizione = "Nome della sollecitazione"
    c_cas_sol.GriTitoloColonne(0).Larghezza = 160
    c_cas_sol.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Stringa

    c_cas_sol.GriTitoloColonne(1).Titolo = "N"
    c_cas_sol.GriTitoloColonne(1).Descrizione = "Sforzo normale applicato"
    c_cas_sol.GriTitoloColonne(1).Larghezza = 80
    c_cas_sol.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numerico
    c_cas_sol.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Forza
    ' The force column uses Intero rounding and sets only the quantity, with no unit index or
    ' OrdineBase.
    c_cas_sol.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Intero

    c_cas_pro_coe.GriTitoloRigAlt = 18
    c_cas_pro_coe.GriTitoloColLar = 20
    ' Three columns: a dimensionless count with no decimals, then two coefficients with two
    ' decimals each.
    c_cas_pro_coe.GriImposta(0, 3, False)

    c_cas_pro_coe.GriTitoloColonne(0).Titolo = "N"
    c_cas_pro_coe.GriTitoloColonne(0).Descrizione = "Numero di verticali indagate"
    c_cas_pro_coe.GriTitoloColonne(0).Larghezza = 80
    c_cas_pro_coe.GriTitoloColonne(0).TipoDato = CtrGriStringhe.TabTipoDato.Numerico
    c_cas_pro_coe.GriTitoloColonne(0).TipoDatoGrandezza = UMisGrandezza.Nessuna
    c_cas_pro_coe.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.MinEsatto
    c_cas_pro_coe.GriTitoloColonne(0).TipoDatoOpzioniNumero.Decimali = 0

    c_cas_pro_coe.GriTitoloColonne(1).Titolo = "Min"
    c_cas_pro_coe.GriTitoloColonne(1).Descrizione = "Coefficiente per valore minimo"
    c_cas_pro_coe.GriTitoloColonne(1).Larghezza = 80
    c_cas_pro_coe.GriTitoloColonne(1).TipoDato = CtrGriStringhe.TabTipoDato.Numerico
    c_cas_pro_coe.GriTitoloColonne(1).TipoDatoGrandezza = UMisGrandezza.Nessuna
    c_cas_pro_coe.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.MinEsatto
    c_cas_pro_coe.GriTitoloColonne(1).TipoDatoOpzioniNumero.Decimali = 2

    c_cas_pro_coe.GriTitoloColonne(2).Titolo = "Med"
    c_cas_pro_coe.GriTitoloColonne(2).Descrizione = "Coefficiente per valore medio"
    c_cas_pro_coe.GriTitoloColonne(2).Larghezza = 80
    c_cas_pro_coe.GriTitoloColonne(2).TipoDato = CtrGriStringhe.TabTipoDato.Numerico
    c_cas_pro_coe.GriTitoloColonne(2).TipoDatoGrandezza = UMisGrandezza.Nessuna
    c_cas_pro_coe.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.MinEsatto
    c_cas_pro_coe.GriTitoloColonne(2).TipoDatoOpzioniNumero.Decimali = 2

    ' Filled with the same four entries, in the same order, as c_pal_tip, so a given index names
    ' the same pile type in both lists. Both lists must be edited together to keep them in step.
    ' Clearing first again prevents duplicates on a repeat call, and index 0 is selected.
    c_cas_pal_pal.BeginUpdate()
    c_cas_pal_pal.Items.Clear()
    c_cas_pal_pal.Items.Add("Palo infisso")
    c_cas_pal_pal.Items.Add("Palo trivellato")
    c_cas_pal_pal.Items.Add("Palo a elica continua")
    c_cas_pal_pal.Items.Add("Micropalo")
    c_cas_pal_pal.SelectedIndex = 0
    c_cas_pal_pal.EndUpdate()

  End Sub


#End Region

End Class
