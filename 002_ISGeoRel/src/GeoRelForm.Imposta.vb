' Prepares the form's controls before any data is shown. It hides the tool input widgets and
' creates a "Modello" layer on the drawing control that cannot be trapped, selected or read. It
' lays out six grids with titles, widths, data types and unit formatting, and fills two option
' lists. The two correlation grids and the layer grid take their row count from
' m_db.Modello.Dati.StrNumero, the water table grid from FalNumero, and the two test grids start
' empty. The model data and g_dp.UnitaMisura must therefore be ready before this runs.
Imports OmniaIS
Imports OmniaIS.CtrGriStringhe
Imports OmniaIS.UMis
Imports OmniaIS.UMisGrandezza
Imports OmniaIS.UMisConvenzioni

Partial Public Class GeoRelForm
  Inherits Form

  ''' <summary>
  ''' Fixes grid geometry and column meaning but fills no cell values. Each grid's GriImposta call
  ''' sets its column count (9, 9, 9, 6, 2, 2), and every GriTitoloColonne(i) used below must fall
  ''' within that count. Code that later reads or writes these grids by column index depends on the
  ''' positions set here.
  ''' </summary>
  Private Sub CtrlImposta()

    ' The tool input label and text box start hidden; nothing here makes them visible again.
    c_tool_inp_lab.Visible = False
    c_tool_inp_txt.Visible = False

    ' Drawing is suspended while the layer is created and its three states are set, and released
    ' again before the trap is configured. The four layer changes are therefore made as one group
    ' on the drawing control.
    c_cad.CadSospendiDisegno = True
    ' "Modello" is the key for the layer in all four calls. A rename must change every one of
    ' these strings, or the state setters will address a different layer from the one created.
    c_cad.CadLivelli.Crea("Modello", False)
    c_cad.CadLivelli.StatoIntrappolabile("Modello") = False
    c_cad.CadLivelli.StatoSelezionabile("Modello") = False
    c_cad.CadLivelli.StatoLeggibile("Modello") = False
    c_cad.CadSospendiDisegno = False
    ' Called only after drawing is released, with False as the first argument; the meaning of the
    ' four numbers is not explained here.
    CtrlAttivaTrappola(False, 50, 50, 0, 0)

    '*** spt 
    c_metspt.GriImposta(m_db.Modello.Dati.StrNumero, 9, False)
    ' The SPT correlation grid has one row per layer, the same count as the layer grid, so row i
    ' in both refers to the same layer. Column 0 holds the layer name and is read-only here.
    ' Columns 1 to 8 form four pairs, one each for Dr, Ø, Su and Vs.
    c_metspt.GriTitoloRigAlt = 12
    c_metspt.GriTitoloColLar = 12
    c_metspt.GriTitoloColonne(0).Titolo = "Nome"
    c_metspt.GriTitoloColonne(0).Descrizione = "Nome dello strato"
    c_metspt.GriTitoloColonne(0).Larghezza = 50
    c_metspt.GriTitoloColonne(0).TipoDato = TabTipoDato.Stringa
    c_metspt.GriTitoloColonne(0).SolaLettura = True
    ' Each pair has a 50-wide SceltaListaStrAmp column followed by a 100-wide SceltaSigla column.
    ' Only the second column of a pair enables single and double click, so editing starts from the
    ' even-indexed columns 2, 4, 6 and 8.
    c_metspt.GriTitoloColonne(1).Titolo = "Dr"
    c_metspt.GriTitoloColonne(1).Descrizione = "Correlazioni per il calcolo della densità relativa"
    c_metspt.GriTitoloColonne(1).Larghezza = 50
    c_metspt.GriTitoloColonne(1).TipoDato = TabTipoDato.SceltaListaStrAmp
    c_metspt.GriTitoloColonne(2).Titolo = "Dr"
    c_metspt.GriTitoloColonne(2).Descrizione = "Correlazioni per il calcolo della densità relativa"
    c_metspt.GriTitoloColonne(2).Larghezza = 100
    c_metspt.GriTitoloColonne(2).TipoDato = TabTipoDato.SceltaSigla
    c_metspt.GriTitoloColonne(2).SingoloClickAttivo = True
    c_metspt.GriTitoloColonne(2).DoppioClickAttivo = True
    c_metspt.GriTitoloColonne(3).Titolo = "Ø"
    c_metspt.GriTitoloColonne(3).Descrizione = "Correlazioni per il calcolo dell'angolo di resistenza al taglio"
    c_metspt.GriTitoloColonne(3).Larghezza = 50
    c_metspt.GriTitoloColonne(3).TipoDato = TabTipoDato.SceltaListaStrAmp
    c_metspt.GriTitoloColonne(4).Titolo = "Ø"
    c_metspt.GriTitoloColonne(4).Descrizione = "Correlazioni per il calcolo dell'angolo di resistenza al taglio"
    c_metspt.GriTitoloColonne(4).Larghezza = 100
    c_metspt.GriTitoloColonne(4).TipoDato = TabTipoDato.SceltaSigla
    c_metspt.GriTitoloColonne(4).SingoloClickAttivo = True
    c_metspt.GriTitoloColonne(4).DoppioClickAttivo = True
    c_metspt.GriTitoloColonne(5).Titolo = "Su"
    c_metspt.GriTitoloColonne(5).Descrizione = "Correlazioni per il calcolo della resistenza a taglio non drenata"
    c_metspt.GriTitoloColonne(5).Larghezza = 50
    c_metspt.GriTitoloColonne(5).TipoDato = TabTipoDato.SceltaListaStrAmp
    c_metspt.GriTitoloColonne(6).Titolo = "Su"
    c_metspt.GriTitoloColonne(6).Descrizione = "Correlazioni per il calcolo della resistenza a taglio non drenata"
    c_metspt.GriTitoloColonne(6).Larghezza = 100
    c_metspt.GriTitoloColonne(6).TipoDato = TabTipoDato.SceltaSigla
    c_metspt.GriTitoloColonne(6).SingoloClickAttivo = True
    c_metspt.GriTitoloColonne(6).DoppioClickAttivo = True
    c_metspt.GriTitoloColonne(7).Titolo = "Vs"
    c_metspt.GriTitoloColonne(7).Descrizione = "Correlazioni per il calcolo della velocità delle onde di taglio"
    c_metspt.GriTitoloColonne(7).Larghezza = 50
    c_metspt.GriTitoloColonne(7).TipoDato = TabTipoDato.SceltaListaStrAmp
    c_metspt.GriTitoloColonne(8).Titolo = "Vs"
    c_metspt.GriTitoloColonne(8).Descrizione = "Correlazioni per il calcolo della velocità delle onde di taglio"
    c_metspt.GriTitoloColonne(8).Larghezza = 100
    c_metspt.GriTitoloColonne(8).TipoDato = TabTipoDato.SceltaSigla
    c_metspt.GriTitoloColonne(8).SingoloClickAttivo = True
    c_metspt.GriTitoloColonne(8).DoppioClickAttivo = True

    '*** cpt 
    c_metcpt.GriImposta(m_db.Modello.Dati.StrNumero, 9, False)
    ' The CPT correlation grid repeats the SPT correlation grid setup column by column. A change
    ' to one set of columns must be copied to the other to keep both grids aligned with the same
    ' layer rows and the same meaning per index.
    c_metcpt.GriTitoloRigAlt = 12
    c_metcpt.GriTitoloColLar = 12
    c_metcpt.GriTitoloColonne(0).Titolo = "Nome"
    c_metcpt.GriTitoloColonne(0).Descrizione = "Nome dello strato"
    c_metcpt.GriTitoloColonne(0).Larghezza = 50
    c_metcpt.GriTitoloColonne(0).TipoDato = TabTipoDato.Stringa
    c_metcpt.GriTitoloColonne(0).SolaLettura = True
    c_metcpt.GriTitoloColonne(1).Titolo = "Dr"
    c_metcpt.GriTitoloColonne(1).Descrizione = "Correlazioni per il calcolo della densità relativa"
    c_metcpt.GriTitoloColonne(1).Larghezza = 50
    c_metcpt.GriTitoloColonne(1).TipoDato = TabTipoDato.SceltaListaStrAmp
    c_metcpt.GriTitoloColonne(2).Titolo = "Dr"
    c_metcpt.GriTitoloColonne(2).Descrizione = "Correlazioni per il calcolo della densità relativa"
    c_metcpt.GriTitoloColonne(2).Larghezza = 100
    c_metcpt.GriTitoloColonne(2).TipoDato = TabTipoDato.SceltaSigla
    c_metcpt.GriTitoloColonne(2).SingoloClickAttivo = True
    c_metcpt.GriTitoloColonne(2).DoppioClickAttivo = True
    c_metcpt.GriTitoloColonne(3).Titolo = "Ø"
    c_metcpt.GriTitoloColonne(3).Descrizione = "Correlazioni per il calcolo dell'angolo di resistenza al taglio"
    c_metcpt.GriTitoloColonne(3).Larghezza = 50
    c_metcpt.GriTitoloColonne(3).TipoDato = TabTipoDato.SceltaListaStrAmp
    c_metcpt.GriTitoloColonne(4).Titolo = "Ø"
    c_metcpt.GriTitoloColonne(4).Descrizione = "Correlazioni per il calcolo dell'angolo di resistenza al taglio"
    c_metcpt.GriTitoloColonne(4).Larghezza = 100
    c_metcpt.GriTitoloColonne(4).TipoDato = TabTipoDato.SceltaSigla
    c_metcpt.GriTitoloColonne(4).SingoloClickAttivo = True
    c_metcpt.GriTitoloColonne(4).DoppioClickAttivo = True
    c_metcpt.GriTitoloColonne(5).Titolo = "Su"
    c_metcpt.GriTitoloColonne(5).Descrizione = "Correlazioni per il calcolo della resistenza a taglio non drenata"
    c_metcpt.GriTitoloColonne(5).Larghezza = 50
    c_metcpt.GriTitoloColonne(5).TipoDato = TabTipoDato.SceltaListaStrAmp
    c_metcpt.GriTitoloColonne(6).Titolo = "Su"
    c_metcpt.GriTitoloColonne(6).Descrizione = "Correlazioni per il calcolo della resistenza a taglio non drenata"
    c_metcpt.GriTitoloColonne(6).Larghezza = 100
    c_metcpt.GriTitoloColonne(6).TipoDato = TabTipoDato.SceltaSigla
    c_metcpt.GriTitoloColonne(6).SingoloClickAttivo = True
    c_metcpt.GriTitoloColonne(6).DoppioClickAttivo = True
    c_metcpt.GriTitoloColonne(7).Titolo = "Vs"
    c_metcpt.GriTitoloColonne(7).Descrizione = "Correlazioni per il calcolo della velocità delle onde di taglio"
    c_metcpt.GriTitoloColonne(7).Larghezza = 50
    c_metcpt.GriTitoloColonne(7).TipoDato = TabTipoDato.SceltaListaStrAmp
    c_metcpt.GriTitoloColonne(8).Titolo = "Vs"
    c_metcpt.GriTitoloColonne(8).Descrizione = "Correlazioni per il calcolo della velocità delle onde di taglio"
    c_metcpt.GriTitoloColonne(8).Larghezza = 100
    c_metcpt.GriTitoloColonne(8).TipoDato = TabTipoDato.SceltaSigla
    c_metcpt.GriTitoloColonne(8).SingoloClickAttivo = True
    c_metcpt.GriTitoloColonne(8).DoppioClickAttivo = True

    '*** sta 
    c_stra.GriTitoloRigAlt = 12
    ' Unlike the two correlation grids, this layer grid sets the title height and width before
    ' GriImposta rather than after. It also leaves column 0 editable, with no SolaLettura.
    c_stra.GriTitoloColLar = 12
    c_stra.GriImposta(m_db.Modello.Dati.StrNumero, 9, False)
    c_stra.GriTitoloColonne(0).Titolo = "Nome"
    c_stra.GriTitoloColonne(0).Descrizione = "Nome dello strato"
    c_stra.GriTitoloColonne(0).Larghezza = 50
    c_stra.GriTitoloColonne(0).TipoDato = TabTipoDato.Stringa
    ' The layer type is a SceltaSigla column with single and double click enabled, the same
    ' editing style as the second column of each correlation pair.
    c_stra.GriTitoloColonne(1).Titolo = "Tipo"
    c_stra.GriTitoloColonne(1).Descrizione = "Classificazione dello strato"
    c_stra.GriTitoloColonne(1).Larghezza = 100
    c_stra.GriTitoloColonne(1).TipoDato = TabTipoDato.SceltaSigla
    c_stra.GriTitoloColonne(1).SingoloClickAttivo = True
    c_stra.GriTitoloColonne(1).DoppioClickAttivo = True
    ' Elevation columns share one pattern: Lunghezza quantity, unit index taken from g_dp for the
    ' Lunghezza type, significant-figure rounding with OrdineBase -2. The same pattern appears in
    ' the water table grid and in the Quota column of both test grids.
    c_stra.GriTitoloColonne(2).Titolo = "Z ini."
    c_stra.GriTitoloColonne(2).Descrizione = "Quota iniziale"
    c_stra.GriTitoloColonne(2).Larghezza = 60
    c_stra.GriTitoloColonne(2).TipoDato = TabTipoDato.Numero
    c_stra.GriTitoloColonne(2).TipoDatoGrandezza = Lunghezza
    c_stra.GriTitoloColonne(2).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
    c_stra.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Significativo
    c_stra.GriTitoloColonne(2).TipoDatoOpzioniNumero.OrdineBase = -2
    c_stra.GriTitoloColonne(3).Titolo = "Z fin."
    c_stra.GriTitoloColonne(3).Descrizione = "Quota finale"
    c_stra.GriTitoloColonne(3).Larghezza = 60
    c_stra.GriTitoloColonne(3).TipoDato = TabTipoDato.Numero
    c_stra.GriTitoloColonne(3).TipoDatoGrandezza = Lunghezza
    c_stra.GriTitoloColonne(3).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
    c_stra.GriTitoloColonne(3).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Significativo
    c_stra.GriTitoloColonne(3).TipoDatoOpzioniNumero.OrdineBase = -2
    ' Both unit weight columns use the PrdrVlm unit index and OrdineBase -5, not -2 as the length
    ' columns do. The water table gw column repeats this setting.
    c_stra.GriTitoloColonne(4).Titolo = "gd"
    c_stra.GriTitoloColonne(4).Descrizione = "Peso di volume secco"
    c_stra.GriTitoloColonne(4).Larghezza = 70
    c_stra.GriTitoloColonne(4).TipoDato = TabTipoDato.Numero
    c_stra.GriTitoloColonne(4).TipoDatoGrandezza = PesoDiVolume
    c_stra.GriTitoloColonne(4).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.PrdrVlm)
    c_stra.GriTitoloColonne(4).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Significativo
    c_stra.GriTitoloColonne(4).TipoDatoOpzioniNumero.OrdineBase = -5
    c_stra.GriTitoloColonne(5).Titolo = "gt"
    c_stra.GriTitoloColonne(5).Descrizione = "Peso di volume saturo"
    c_stra.GriTitoloColonne(5).Larghezza = 70
    c_stra.GriTitoloColonne(5).TipoDato = TabTipoDato.Numero
    c_stra.GriTitoloColonne(5).TipoDatoGrandezza = PesoDiVolume
    c_stra.GriTitoloColonne(5).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.PrdrVlm)
    c_stra.GriTitoloColonne(5).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Significativo
    c_stra.GriTitoloColonne(5).TipoDatoOpzioniNumero.OrdineBase = -5
    ' OCR is the only numeric layer column with no physical quantity and no rounding. It therefore
    ' sets no unit index.
    c_stra.GriTitoloColonne(6).Titolo = "OCR"
    c_stra.GriTitoloColonne(6).Descrizione = "Rapporto di preconsolidazione"
    c_stra.GriTitoloColonne(6).Larghezza = 70
    c_stra.GriTitoloColonne(6).TipoDato = TabTipoDato.Numero
    c_stra.GriTitoloColonne(6).TipoDatoGrandezza = Nessuna
    c_stra.GriTitoloColonne(6).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.NoArrotondamento
    ' D50 is a Lunghezza like the elevations. It uses the MetriMillimetri unit index instead of
    ' the plain Lunghezza index, so it can display in a different unit from the elevation columns.
    c_stra.GriTitoloColonne(7).Titolo = "D50"
    c_stra.GriTitoloColonne(7).Descrizione = "Diametro al 50% di passante"
    c_stra.GriTitoloColonne(7).Larghezza = 70
    c_stra.GriTitoloColonne(7).TipoDato = TabTipoDato.Numero
    c_stra.GriTitoloColonne(7).TipoDatoGrandezza = Lunghezza
    c_stra.GriTitoloColonne(7).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.MetriMillimetri)
    c_stra.GriTitoloColonne(7).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Significativo
    c_stra.GriTitoloColonne(7).TipoDatoOpzioniNumero.OrdineBase = -2
    ' The free-text description sits in the last column, index 8, the highest index allowed by the
    ' 9 columns given to GriImposta.
    c_stra.GriTitoloColonne(8).Titolo = "Desc."
    c_stra.GriTitoloColonne(8).Descrizione = "Descrizione dello strato"
    c_stra.GriTitoloColonne(8).Larghezza = 50
    c_stra.GriTitoloColonne(8).TipoDato = TabTipoDato.Stringa

    '*** fal 

    c_fald.GriTitoloRigAlt = 12
    ' The water table grid has one row per FalNumero entry and 6 columns: three numbers, two
    ' yes/no choices, then the piezometric elevation.
    c_fald.GriTitoloColLar = 12
    c_fald.GriImposta(m_db.Modello.Dati.FalNumero, 6, False)
    c_fald.GriTitoloColonne(0).Titolo = "Z ini."
    c_fald.GriTitoloColonne(0).Descrizione = "Quota iniziale"
    c_fald.GriTitoloColonne(0).Larghezza = 70
    c_fald.GriTitoloColonne(0).TipoDato = TabTipoDato.Numero
    c_fald.GriTitoloColonne(0).TipoDatoGrandezza = Lunghezza
    c_fald.GriTitoloColonne(0).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
    c_fald.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Significativo
    c_fald.GriTitoloColonne(0).TipoDatoOpzioniNumero.OrdineBase = -2
    c_fald.GriTitoloColonne(1).Titolo = "Z fin."
    c_fald.GriTitoloColonne(1).Descrizione = "Quota finale"
    c_fald.GriTitoloColonne(1).Larghezza = 70
    c_fald.GriTitoloColonne(1).TipoDato = TabTipoDato.Numero
    c_fald.GriTitoloColonne(1).TipoDatoGrandezza = Lunghezza
    c_fald.GriTitoloColonne(1).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
    c_fald.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Significativo
    c_fald.GriTitoloColonne(1).TipoDatoOpzioniNumero.OrdineBase = -2
    c_fald.GriTitoloColonne(2).Titolo = "gw"
    c_fald.GriTitoloColonne(2).Descrizione = "Peso di volume"
    c_fald.GriTitoloColonne(2).Larghezza = 50
    c_fald.GriTitoloColonne(2).TipoDato = TabTipoDato.Numero
    c_fald.GriTitoloColonne(2).TipoDatoGrandezza = PesoDiVolume
    c_fald.GriTitoloColonne(2).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.PrdrVlm)
    c_fald.GriTitoloColonne(2).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Significativo
    c_fald.GriTitoloColonne(2).TipoDatoOpzioniNumero.OrdineBase = -5
    ' The two SceltaBooleana columns set no Larghezza, so they keep whatever width the grid gives
    ' by default. Their choice list is an array literal in the order No, Si.
    c_fald.GriTitoloColonne(3).Titolo = "Attiva"
    c_fald.GriTitoloColonne(3).Descrizione = "Falda attiva"
    c_fald.GriTitoloColonne(3).TipoDato = TabTipoDato.SceltaBooleana
    c_fald.GriTitoloColonne(3).TipoDatoElenco = {"No", "Si"}
    c_fald.GriTitoloColonne(4).Titolo = "Usa Zp"
    c_fald.GriTitoloColonne(4).Descrizione = "Usa quota piezometrica"
    c_fald.GriTitoloColonne(4).TipoDato = TabTipoDato.SceltaBooleana
    c_fald.GriTitoloColonne(4).TipoDatoElenco = {"No", "Si"}
    ' The piezometric elevation uses the same length formatting as the other elevation columns. It
    ' sits right after the Usa Zp choice that refers to it.
    c_fald.GriTitoloColonne(5).Titolo = "Z piez."
    c_fald.GriTitoloColonne(5).Descrizione = "Quota piezometrica"
    c_fald.GriTitoloColonne(5).Larghezza = 70
    c_fald.GriTitoloColonne(5).TipoDato = TabTipoDato.Numero
    c_fald.GriTitoloColonne(5).TipoDatoGrandezza = Lunghezza
    c_fald.GriTitoloColonne(5).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
    c_fald.GriTitoloColonne(5).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Significativo
    c_fald.GriTitoloColonne(5).TipoDatoOpzioniNumero.OrdineBase = -2

    '*** spt 
    c_spt.GriTitoloRigAlt = 18
    ' The SPT test grid is created with zero rows and two columns, so rows must be added elsewhere
    ' before any data shows. Its title row is taller (18) and its title column wider (20) than in
    ' the layer-based grids, which use 12.
    c_spt.GriTitoloColLar = 20
    c_spt.GriImposta(0, 2, False)
    c_spt.GriTitoloColonne(0).Titolo = "Quota"
    c_spt.GriTitoloColonne(0).Descrizione = "Quota sondaggio"
    c_spt.GriTitoloColonne(0).Larghezza = 80
    c_spt.GriTitoloColonne(0).TipoDato = TabTipoDato.Numero
    c_spt.GriTitoloColonne(0).TipoDatoGrandezza = Lunghezza
    c_spt.GriTitoloColonne(0).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
    c_spt.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Significativo
    c_spt.GriTitoloColonne(0).TipoDatoOpzioniNumero.OrdineBase = -2
    c_spt.GriTitoloColonne(1).Titolo = "Nspt"
    c_spt.GriTitoloColonne(1).Descrizione = "Numero di colpi (N2+N3)"
    c_spt.GriTitoloColonne(1).Larghezza = 80
    c_spt.GriTitoloColonne(1).TipoDato = TabTipoDato.Numero
    c_spt.GriTitoloColonne(1).TipoDatoGrandezza = Nessuna
    ' Nspt uses the Decimali rounding method with 0 decimals, so blow counts display with no
    ' decimal places. All other numeric columns here use significant-figure rounding or none.
    c_spt.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Decimali
    c_spt.GriTitoloColonne(1).TipoDatoOpzioniNumero.Decimali = 0

    '*** cpt 
    c_cpt.GriTitoloRigAlt = 18
    ' The CPT test grid has the same empty two-column layout as the SPT test grid. Its second
    ' column holds qc as a Pressione in the PressioneKPa unit index, with significant-figure
    ' rounding and OrdineBase -2.
    c_cpt.GriTitoloColLar = 20
    c_cpt.GriImposta(0, 2, False)
    c_cpt.GriTitoloColonne(0).Titolo = "Quota"
    c_cpt.GriTitoloColonne(0).Descrizione = "Quota sondaggio"
    c_cpt.GriTitoloColonne(0).Larghezza = 80
    c_cpt.GriTitoloColonne(0).TipoDato = TabTipoDato.Numero
    c_cpt.GriTitoloColonne(0).TipoDatoGrandezza = Lunghezza
    c_cpt.GriTitoloColonne(0).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
    c_cpt.GriTitoloColonne(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Significativo
    c_cpt.GriTitoloColonne(0).TipoDatoOpzioniNumero.OrdineBase = -2
    c_cpt.GriTitoloColonne(1).Titolo = "qc"
    c_cpt.GriTitoloColonne(1).Descrizione = "Resistenza alla punta"
    c_cpt.GriTitoloColonne(1).Larghezza = 80
    c_cpt.GriTitoloColonne(1).TipoDato = TabTipoDato.Numero
    c_cpt.GriTitoloColonne(1).TipoDatoGrandezza = Pressione
    c_cpt.GriTitoloColonne(1).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.PressioneKPa)
    c_cpt.GriTitoloColonne(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Significativo
    c_cpt.GriTitoloColonne(1).TipoDatoOpzioniNumero.OrdineBase = -2

    ' Items are cleared before adding, so calling this method again still leaves exactly two
    ' entries. BeginUpdate and EndUpdate bracket the changes so the list is redrawn once. Index 0
    ' is "Valore medio" and index 1 is "Valore più cautelativo", and any code that reads the
    ' choice by index depends on this order.
    c_opzscc.BeginUpdate()
    c_opzscc.Items.Clear()
    c_opzscc.Items.Add("Valore medio")
    c_opzscc.Items.Add("Valore più cautelativo")
    c_opzscc.EndUpdate()

    ' The second option list gets the same two entries in the same order, so both lists map each
    ' index to the same choice.
    c_opzscp.BeginUpdate()
    c_opzscp.Items.Clear()
    c_opzscp.Items.Add("Valore medio")
    c_opzscp.Items.Add("Valore più cautelativo")
    c_opzscp.EndUpdate()

  End Sub

End Class
