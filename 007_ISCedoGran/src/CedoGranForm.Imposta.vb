' Prepares the form's controls before data is shown: the CAD view, the editing grids for strata,
' water tables, SPT and CPT tests and load conditions, the foundation and method input fields, and
' two lists of method choices. Each grid gets its row count from a count in m_db.Modello.Dati and
' a fixed column count, and every column index configured afterwards must be below that column
' count. Numeric fields and columns take their unit index from g_dp.UnitaMisura for their quantity
' type, except two output fields given the fixed index 5. CtrlImposta reads only counts from m_db,
' never cell values, so it fixes layout, types, units and list contents only.
Imports OmniaIS
Imports IS_Esterni
Partial Public Class CedoGranForm
    Inherits System.Windows.Forms.Form

    ' Impostazioni controlli
    ' -----------------------------------------------
    Private Sub CtrlImposta()

        ' Condizione iniziale
        ' -------------------------------------------
        c_tool_inp_lab.Visible = False                                      ' disabilita visualizzazione controllo etichette input
        ' Both input controls start hidden, so no input prompt shows when the form opens.
        c_tool_inp_txt.Visible = False                                      ' disabilita visualizzazione controllo testo input
        ' Drawing is suspended while the layer is created and configured, so the view is not
        ' redrawn after each property change; it is resumed right after the last one.
        c_cad.CadSospendiDisegno = True                                     ' sospende il disegno
        ' The layer name "Modello" is repeated as the key of each following state call, so
        ' renaming it means changing all four lines together.
        c_cad.CadLivelli.Crea("Modello", False)                             ' crea il livello
        ' All three states are turned off for this layer, so what is drawn on it is neither
        ' trapped nor selectable.
        c_cad.CadLivelli.StatoIntrappolabile("Modello") = False             ' stabilisce se il livello è intrappolabile
        c_cad.CadLivelli.StatoSelezionabile("Modello") = False              ' stabilisce se il livello è selezionabile
        c_cad.CadLivelli.StatoLeggibile("Modello") = False                  ' stabilisce se il livello è leggibile
        c_cad.CadSospendiDisegno = False                                    ' riprende il disegno
        ' The trap is switched off with the arguments 50, 50, 0, 0, so the view starts with no
        ' trap active.
        CtrlAttivaTrappola(False, 50, 50, 0, 0)                             ' disattiva trappola

        ' Modello/Strati
        ' -------------------------------------------
        ' titolo griglia
        c_stra.GriTitoloRigAlt = 12
        ' Header row height and column width are 12 here, as in the water table and load grids;
        ' the SPT and CPT grids use 18 and 20.
        c_stra.GriTitoloColLar = 12

        'crea le colonne della griglia
        c_stra.GriImposta(m_db.Modello.Dati.StrNumero, 7, False)

        ' dati delle colonne
        With c_stra.GriTitoloColonne
            ' GriImposta has just created the grid with the strata count as rows and 7 columns, so
            ' indices 0 to 6 exist; adding a column means raising that 7 as well.
            .Item(0).Titolo = "Nome"
            .Item(0).Descrizione = "Nome dello strato"
            .Item(0).Larghezza = 50
            .Item(0).TipoDato = CtrGriStringhe.TabTipoDato.Stringa

            .Item(1).Titolo = "Tipo"
            .Item(1).Descrizione = "Classificazione dello strato"
            .Item(1).Larghezza = 100
            ' The type cell is a button, not an editable value, and both single and double clicks
            ' on it are enabled.
            .Item(1).TipoDato = CtrGriStringhe.TabTipoDato.Pulsante
            .Item(1).SingoloClickAttivo = True
            .Item(1).DoppioClickAttivo = True

            .Item(2).Titolo = "Z ini."
            .Item(2).Descrizione = "Quota iniziale"
            .Item(2).Larghezza = 60
            .Item(2).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            .Item(2).TipoDatoGrandezza = UMisGrandezza.Lunghezza
            ' The unit index is looked up in g_dp.UnitaMisura for the length typology, so the
            ' column follows that setting instead of a fixed unit.
            .Item(2).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
            ' Rounding keeps significant digits, with OrdineBase -2 for every length column in
            ' this method.
            .Item(2).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.MantieniCifreSignificative
            .Item(2).TipoDatoOpzioniNumero.OrdineBase = -2

            .Item(3).Titolo = "Z fin."
            .Item(3).Descrizione = "Quota finale"
            .Item(3).Larghezza = 60
            .Item(3).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            .Item(3).TipoDatoGrandezza = UMisGrandezza.Lunghezza
            .Item(3).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
            .Item(3).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.MantieniCifreSignificative
            .Item(3).TipoDatoOpzioniNumero.OrdineBase = -2

            ' Dry and saturated unit weights both use the unit weight typology and OrdineBase -5,
            ' so they round alike and differently from lengths.
            .Item(4).Titolo = "gd"
            .Item(4).Descrizione = "Peso di volume secco"
            .Item(4).Larghezza = 70
            .Item(4).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            .Item(4).TipoDatoGrandezza = UMisGrandezza.PesoDiVolume
            .Item(4).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.PesoDiVolume)
            .Item(4).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.MantieniCifreSignificative
            .Item(4).TipoDatoOpzioniNumero.OrdineBase = -5

            .Item(5).Titolo = "gt"
            .Item(5).Descrizione = "Peso di volume saturo"
            .Item(5).Larghezza = 70
            .Item(5).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            .Item(5).TipoDatoGrandezza = UMisGrandezza.PesoDiVolume
            .Item(5).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.PesoDiVolume)
            .Item(5).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.MantieniCifreSignificative
            .Item(5).TipoDatoOpzioniNumero.OrdineBase = -5

            ' OCR is dimensionless: its quantity is Nessuna, no unit index is set, and rounding
            ' keeps decimals instead of significant digits.
            .Item(6).Titolo = "OCR"
            .Item(6).Descrizione = "Indice di sovraconsolidazione (>= 1.0)"
            .Item(6).Larghezza = 70
            .Item(6).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            .Item(6).TipoDatoGrandezza = UMisGrandezza.Nessuna
            .Item(6).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.MantieniDecimali
        End With

        ' Modello/Falde
        ' -------------------------------------------
        ' titolo griglia
        c_fald.GriTitoloRigAlt = 12
        ' The water table grid is created below with the water table count as rows and 6 columns,
        ' indices 0 to 5.
        c_fald.GriTitoloColLar = 12

        'crea le colonne della griglia
        c_fald.GriImposta(m_db.Modello.Dati.FalNumero, 6, False)

        ' dati delle colonne
        With c_fald.GriTitoloColonne
            .Item(0).Titolo = "Z ini."
            .Item(0).Descrizione = "Quota iniziale"
            .Item(0).Larghezza = 70
            .Item(0).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            .Item(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
            .Item(0).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
            .Item(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.MantieniCifreSignificative
            .Item(0).TipoDatoOpzioniNumero.OrdineBase = -2

            .Item(1).Titolo = "Z fin."
            .Item(1).Descrizione = "Quota finale"
            .Item(1).Larghezza = 70
            .Item(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            .Item(1).TipoDatoGrandezza = UMisGrandezza.Lunghezza
            .Item(1).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
            .Item(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.MantieniCifreSignificative
            .Item(1).TipoDatoOpzioniNumero.OrdineBase = -2

            ' The water unit weight uses the same typology and OrdineBase -5 as the strata
            ' weights.
            .Item(2).Titolo = "gw"
            .Item(2).Descrizione = "Peso di volume"
            .Item(2).Larghezza = 50
            .Item(2).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            .Item(2).TipoDatoGrandezza = UMisGrandezza.PesoDiVolume
            .Item(2).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.PesoDiVolume)
            .Item(2).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.MantieniCifreSignificative
            .Item(2).TipoDatoOpzioniNumero.OrdineBase = -5

            ' The two yes/no columns set no width, unlike the others; each is a list with "No" at
            ' position 0 and "Si" at position 1.
            .Item(3).Titolo = "Attiva"
            .Item(3).Descrizione = "Falda attiva"
            .Item(3).TipoDato = CtrGriStringhe.TabTipoDato.Elenco
            .Item(3).TipoDatoElenco = {"No", "Si"}
            .Item(4).Titolo = "Usa Zp"
            .Item(4).Descrizione = "Usa quota piezometrica"
            .Item(4).TipoDato = CtrGriStringhe.TabTipoDato.Elenco
            .Item(4).TipoDatoElenco = {"No", "Si"}

            ' This column holds the piezometric height, next to the column that chooses whether to
            ' use it.
            .Item(5).Titolo = "Z piez."
            .Item(5).Descrizione = "Quota piezometrica"
            .Item(5).Larghezza = 70
            .Item(5).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            .Item(5).TipoDatoGrandezza = UMisGrandezza.Lunghezza
            .Item(5).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
            .Item(5).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.MantieniCifreSignificative
            .Item(5).TipoDatoOpzioniNumero.OrdineBase = -2
        End With

        ' Prove/SPT
        ' -------------------------------------------
        ' titolo griglia
        c_spt.GriTitoloRigAlt = 18
        ' The test grids have taller header rows and wider header columns than the model grids, 18
        ' and 20 instead of 12 and 12, and only two columns each: depth and the test reading.
        c_spt.GriTitoloColLar = 20

        ' crea le colonne della griglia
        c_spt.GriImposta(m_db.Modello.Dati.SptNum, 2, False)

        ' dati delle colonne
        With c_spt.GriTitoloColonne
            .Item(0).Titolo = "Quota"
            .Item(0).Descrizione = "Quota sondaggio"
            .Item(0).Larghezza = 80
            .Item(0).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            .Item(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
            .Item(0).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
            .Item(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.MantieniCifreSignificative
            .Item(0).TipoDatoOpzioniNumero.OrdineBase = -2

            ' Nspt is a blow count, so it has no quantity and no unit index.
            .Item(1).Titolo = "Nspt"
            .Item(1).Descrizione = "Numero di colpi (N2+N3)"
            .Item(1).Larghezza = 80
            .Item(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            .Item(1).TipoDatoGrandezza = UMisGrandezza.Nessuna
            ' Rounding keeps a number of digits, and with Decimali at zero a count shows as a
            ' whole number, e.g. 23 instead of 23.0.
            .Item(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.MantieniNumeroDiCifre
            .Item(1).TipoDatoOpzioniNumero.Decimali = 0                 ' impostati zero decimali

        End With

        ' Prove/CPT
        ' -------------------------------------------
        ' titolo griglia
        c_cpt.GriTitoloRigAlt = 18
        c_cpt.GriTitoloColLar = 20

        ' crea le colonne della griglia
        c_cpt.GriImposta(m_db.Modello.Dati.CptNum, 2, False)

        ' dati delle colonne
        With c_cpt.GriTitoloColonne
            .Item(0).Titolo = "Quota"
            .Item(0).Descrizione = "Quota sondaggio"
            .Item(0).Larghezza = 80
            .Item(0).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            .Item(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
            .Item(0).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
            .Item(0).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.MantieniCifreSignificative
            .Item(0).TipoDatoOpzioniNumero.OrdineBase = -2

            ' Cone resistance is a pressure, so its unit index comes from the pressure typology,
            ' while the depth column beside it uses length.
            .Item(1).Titolo = "qc"
            .Item(1).Descrizione = "Resistenza alla punta"
            .Item(1).Larghezza = 80
            .Item(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            .Item(1).TipoDatoGrandezza = UMisGrandezza.Pressione
            .Item(1).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Pressione)
            .Item(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.MantieniCifreSignificative
            .Item(1).TipoDatoOpzioniNumero.OrdineBase = -2

        End With

        ' Prove/Fondazioni
        ' -------------------------------------------
        c_fon_x0.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
        ' All six foundation fields take the same length unit index, so they all follow one
        ' setting.
        c_fon_z0.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
        c_fon_h.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
        c_fon_bx.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
        c_fon_ly.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)
        c_fon_d.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)

        ' Prove/Condizioni di carico
        ' ----------------------------------------------------------
        ' titolo griglia
        c_sol.GriTitoloRigAlt = 12
        ' The load condition grid has the condition count as rows and 3 columns: name, normal
        ' force and duration.
        c_sol.GriTitoloColLar = 12

        ' crea griglia
        c_sol.GriImposta(m_db.Modello.Dati.SolNumero, 3, False)

        ' titolo delle colonne
        With c_sol.GriTitoloColonne
            .Item(0).Titolo = "Nome"
            .Item(0).Descrizione = "Nome della condizione di carico"
            .Item(0).Larghezza = 160
            .Item(0).TipoDato = CtrGriStringhe.TabTipoDato.Stringa

            ' Normal force uses the force typology for its unit and the same rounding settings as
            ' the length columns.
            .Item(1).Titolo = "N"
            .Item(1).Descrizione = "Sforzo normale"
            .Item(1).Larghezza = 80
            .Item(1).TipoDato = CtrGriStringhe.TabTipoDato.Numero
            .Item(1).TipoDatoGrandezza = UMisGrandezza.Forza
            .Item(1).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Forza)
            .Item(1).TipoDatoOpzioniNumero.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.MantieniCifreSignificative
            .Item(1).TipoDatoOpzioniNumero.OrdineBase = -2

            .Item(2).Titolo = "Durata"
            .Item(2).Descrizione = "Durata del carico"
            .Item(2).Larghezza = 80
            .Item(2).TipoDato = CtrGriStringhe.TabTipoDato.Elenco
            ' The duration list puts "Media" first, then "Breve" and "Lunga"; an entry's place in
            ' this array is its position in the list, so reordering changes which entry each
            ' position means.
            .Item(2).TipoDatoElenco = {"Media", "Breve", "Lunga"}

        End With

        ' Calcoli/Metodi di calcolo/Capacitá di carico/Meyerhof
        ' ----------------------------------------------------------
        c_cmi_val.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)

        ' Calcoli/Metodi di calcolo/Capacitá di carico/Hansen
        ' ----------------------------------------------------------
        c_cml_val.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)

        ' Calcoli/Metodi di calcolo/Verifiche/Analisi stratigrafica ([input] h)
        ' ----------------------------------------------------------
        c_mbur_afh_h.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)

        ' Calcoli/Metodi di calcolo/Verifiche/Analisi stratigrafica ([output] Qim)
        ' ----------------------------------------------------------
        c_mbur_aft_a.NumIndiceUnita = 5

        ' Calcoli/Metodi di calcolo/Verifiche/Cedimenti ([output] Qim)
        ' ----------------------------------------------------------
        c_msch_ac2_a.NumIndiceUnita = 5

        ' Calcoli/Metodi di calcolo/Verifiche/Cedimenti ([input] dz)
        ' ----------------------------------------------------------
        c_msch_dz.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(UMisConvenzioni.Tipologia.Lunghezza)

        ' metodo per il calcolo del DR (elenco)
        c_mber_metdr.BeginUpdate()
        ' Clearing before adding keeps the list from doubling if this method runs again, and
        ' BeginUpdate with EndUpdate holds back repainting until all three items are in.
        c_mber_metdr.Items.Clear()
        ' Items keep this order, so index 0 is Skempton from SPT, 1 is Jamiolkowski from CPT and 2
        ' is the average of both.
        c_mber_metdr.Items.Add("Calcola DR con metodo di Skempton (SPT)")
        c_mber_metdr.Items.Add("Calcola DR con metodo di Jamiolkowski (CPT)")
        c_mber_metdr.Items.Add("Calcola DR come media dei due metodi")
        c_mber_metdr.EndUpdate()

        ' metodo per il calcolo del terreno sabbioso
        c_mber_tsab.BeginUpdate()
        c_mber_tsab.Items.Clear()
        ' Both sandy soil choices use Skempton's SPT method: index 0 for fine sands, 1 for coarse
        ' sands.
        c_mber_tsab.Items.Add("Metodo di Skempton (SPT): sabbie fini")
        c_mber_tsab.Items.Add("Metodo di Skempton (SPT): sabbie grosse")
        c_mber_tsab.EndUpdate()

    End Sub

End Class
