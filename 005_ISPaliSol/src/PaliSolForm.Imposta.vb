' Configures the pile-and-load editing form when it is set up: it hides the tool input controls
' and creates a non-interactive "Modello" layer on the CAD control. It then defines two grids, one
' with a row per pile and one with a row per load condition. Row counts come from
' m_db.Modello.Dati. Every dimensional column and scalar field takes its unit index from
' g_dp.UnitaMisura, so all displayed values follow the same unit settings. The data column indices
' used in each With block must stay within the column count passed to the matching GriImposta
' call.
Imports OmniaIS
Imports OmniaIS.UMis
Imports OmniaIS.UMisConvenzioni
Imports OmniaIS.UtilityDB
Imports OmniaIS.ProGeo
Imports OmniaIS.CadClassi
Imports OmniaIS.CtrGriStringhe

Partial Public Class PaliSolForm
    Inherits System.Windows.Forms.Form

#Region "FinestraCtrl"
#End Region

#Region "Membri"
#End Region

#Region "Controlli"
    ''' <summary>
    ''' Requires m_db.Modello.Dati and g_dp.UnitaMisura to be ready before it runs, because it reads
    ''' both the grid row counts and the unit indices from them.
    ''' </summary>
    Private Sub CtrlImposta()
        ' The tool input label and text box start hidden.
        c_tool_inp_lab.Visible = False
        c_tool_inp_txt.Visible = False

        'inibisce il disegno
        c_cad.CadSospendiDisegno = True
        'crea livelli Modello
        c_cad.CadLivelli.Crea("Modello", False)
        ' The three state flags are looked up by layer name, so the string must match the one
        ' passed to Crea exactly.
        c_cad.CadLivelli.StatoIntrappolabile("Modello") = False
        c_cad.CadLivelli.StatoSelezionabile("Modello") = False
        c_cad.CadLivelli.StatoLeggibile("Modello") = False
        ' Drawing is suspended while the layer is created and its states are set, so no redraw
        ' happens in between. It is switched back on only after all three flags are set.
        c_cad.CadSospendiDisegno = False
        'disabilita la trappola
        CtrlAttivaTrappola(False, 50, 50, 0, 0)

        c_pal.GriTitoloRigAlt = 12
        c_pal.GriTitoloColLar = 12
        ' Creates one row per pile, using PalNumero, and ten columns. Items 0 to 9 below rely on
        ' this count, so adding a column means raising the 10 as well.
        c_pal.GriImposta(m_db.Modello.Dati.PalNumero, 10, False)
        With c_pal.GriTitoloColonne
            .Item(0).Titolo = "X"
            .Item(0).Descrizione = "Coordinata x del palo"
            .Item(0).TipoDato = TabTipoDato.Reale
            .Item(0).TipoDatoGrandezza = UMisGrandezza.Lunghezza
            ' X, Y, Z and L all use the LunghezzaTerrain unit. The diameter column is the only
            ' length column that uses a different tipologia.
            .Item(0).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.LunghezzaTerrain)
            .Item(0).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Normale
            ' The length columns use OrdineBase -1. The angle columns and E use -2, so changing
            ' one group does not affect the other.
            .Item(0).TipoDatoOpzioniNumero.OrdineBase = -1
            .Item(1).Titolo = "Y"
            .Item(1).Descrizione = "Coordinata y del palo"
            .Item(1).TipoDato = TabTipoDato.Reale
            .Item(1).TipoDatoGrandezza = UMisGrandezza.Lunghezza
            .Item(1).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.LunghezzaTerrain)
            .Item(1).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Normale
            .Item(1).TipoDatoOpzioniNumero.OrdineBase = -1
            .Item(2).Titolo = "Z"
            .Item(2).Descrizione = "Coordinata z del palo"
            .Item(2).TipoDato = TabTipoDato.Reale
            .Item(2).TipoDatoGrandezza = UMisGrandezza.Lunghezza
            .Item(2).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.LunghezzaTerrain)
            .Item(2).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Normale
            .Item(2).TipoDatoOpzioniNumero.OrdineBase = -1
            .Item(3).Titolo = "D"
            .Item(3).Descrizione = "Diametro del palo"
            .Item(3).TipoDato = TabTipoDato.Reale
            .Item(3).TipoDatoGrandezza = UMisGrandezza.Lunghezza
            ' The diameter has its own unit tipologia, LunghezzaPaliDiametro, so it can be shown
            ' in a different unit from the pile coordinates and length.
            .Item(3).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.LunghezzaPaliDiametro)
            .Item(3).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Normale
            .Item(3).TipoDatoOpzioniNumero.OrdineBase = -1
            .Item(4).Titolo = "L"
            .Item(4).Descrizione = "Lunghezza del palo"
            .Item(4).TipoDato = TabTipoDato.Reale
            .Item(4).TipoDatoGrandezza = UMisGrandezza.Lunghezza
            .Item(4).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.LunghezzaTerrain)
            .Item(4).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Normale
            .Item(4).TipoDatoOpzioniNumero.OrdineBase = -1
            .Item(5).Titolo = "Beta"
            .Item(5).Descrizione = "Inclinazione del palo"
            .Item(5).TipoDato = TabTipoDato.Reale
            ' The angle columns set a magnitude but no TipoDatoIndiceUnita. They keep whatever
            ' unit index the column holds by default.
            .Item(5).TipoDatoGrandezza = UMisGrandezza.AngoloPiano
            .Item(5).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Normale
            .Item(5).TipoDatoOpzioniNumero.OrdineBase = -2
            .Item(6).Titolo = "Teta"
            .Item(6).Descrizione = "Inclinazione del palo"
            .Item(6).TipoDato = TabTipoDato.Reale
            .Item(6).TipoDatoGrandezza = UMisGrandezza.AngoloPiano
            .Item(6).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Normale
            .Item(6).TipoDatoOpzioniNumero.OrdineBase = -2
            .Item(7).Titolo = "E"
            .Item(7).Descrizione = "Modulo elastico del palo"
            .Item(7).TipoDato = TabTipoDato.Reale
            .Item(7).TipoDatoGrandezza = UMisGrandezza.Pressione
            .Item(7).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.ModuloElasticoPressione)
            .Item(7).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Normale
            .Item(7).TipoDatoOpzioniNumero.OrdineBase = -2
            .Item(8).Titolo = "nu"
            .Item(8).Descrizione = "Coeff. di Poisson del palo"
            .Item(8).TipoDato = TabTipoDato.Reale
            .Item(8).TipoDatoGrandezza = UMisGrandezza.Nessuna
            ' Poisson's coefficient has no magnitude, so it is rounded by digits to three decimals
            ' rather than by OrdineBase.
            .Item(8).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Cifre
            .Item(8).TipoDatoOpzioniNumero.Decimali = 3
            .Item(9).Titolo = "Rot"
            .Item(9).Descrizione = "Rotazione in testa al palo"
            .Item(9).Larghezza = 50
            ' The rotation column is a two-entry list rather than a number. A cell holds one of
            ' these two choices, and the column is narrowed to width 50.
            .Item(9).TipoDato = TabTipoDato.Elenco
            .Item(9).TipoDatoElenco = {"Impedita", "Libera"}
        End With

        ' These single-value fields take their unit index from the same g_dp.UnitaMisura table as
        ' the grid columns. The three origin fields share the terrain length unit with the pile
        ' coordinates X, Y and Z.
        c_ter_modg.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.ModuloElasticoPressione)
        c_ter_delg.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.GiacituraMomentoVolumico)
        c_sol_x0.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.LunghezzaTerrain)
        c_sol_y0.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.LunghezzaTerrain)
        c_sol_z0.NumIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.LunghezzaTerrain)

        c_sol.GriTitoloRigAlt = 12
        c_sol.GriTitoloColLar = 12
        ' Creates one row per load condition, using SolNumero, and seven columns. Items 0 to 6
        ' below depend on this count.
        c_sol.GriImposta(m_db.Modello.Dati.SolNumero, 7, False)
        With c_sol.GriTitoloColonne
            ' Column 0 holds the condition name as free text at width 80. The numeric columns
            ' after it keep the default width.
            .Item(0).Titolo = "Nome"
            .Item(0).Descrizione = "Nome della condizione di carico"
            .Item(0).Larghezza = 80
            .Item(0).TipoDato = TabTipoDato.Testo
            .Item(1).Titolo = "Nz"
            .Item(1).Descrizione = "Sforzo normale (lungo z)"
            .Item(1).TipoDato = TabTipoDato.Reale
            .Item(1).TipoDatoGrandezza = UMisGrandezza.Forza
            .Item(1).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Forza)
            .Item(1).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Normale
            .Item(1).TipoDatoOpzioniNumero.OrdineBase = -1
            .Item(2).Titolo = "Tx"
            .Item(2).Descrizione = "Sforzo trasversale (lungo x)"
            .Item(2).TipoDato = TabTipoDato.Reale
            .Item(2).TipoDatoGrandezza = UMisGrandezza.Forza
            .Item(2).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Forza)
            .Item(2).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Normale
            .Item(2).TipoDatoOpzioniNumero.OrdineBase = -1
            .Item(3).Titolo = "Ty"
            .Item(3).Descrizione = "Sforzo trasversale (lungo y)"
            .Item(3).TipoDato = TabTipoDato.Reale
            .Item(3).TipoDatoGrandezza = UMisGrandezza.Forza
            .Item(3).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Forza)
            .Item(3).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Normale
            .Item(3).TipoDatoOpzioniNumero.OrdineBase = -1
            .Item(4).Titolo = "Mx"
            .Item(4).Descrizione = "Momento antiorario (attorno a x)"
            .Item(4).TipoDato = TabTipoDato.Reale
            ' The three moment columns use the Coppia magnitude with the Momento unit tipologia.
            ' The three force columns pair Forza with Forza.
            .Item(4).TipoDatoGrandezza = UMisGrandezza.Coppia
            .Item(4).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Momento)
            .Item(4).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Normale
            .Item(4).TipoDatoOpzioniNumero.OrdineBase = -1
            .Item(5).Titolo = "My"
            .Item(5).Descrizione = "Momento antiorario (attorno a y)"
            .Item(5).TipoDato = TabTipoDato.Reale
            .Item(5).TipoDatoGrandezza = UMisGrandezza.Coppia
            .Item(5).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Momento)
            .Item(5).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Normale
            .Item(5).TipoDatoOpzioniNumero.OrdineBase = -1
            .Item(6).Titolo = "Mz"
            .Item(6).Descrizione = "Momento antiorario (attorno a z)"
            .Item(6).TipoDato = TabTipoDato.Reale
            .Item(6).TipoDatoGrandezza = UMisGrandezza.Coppia
            .Item(6).TipoDatoIndiceUnita = g_dp.UnitaMisura.IndiceTipologia(Tipologia.Momento)
            .Item(6).TipoDatoOpzioniNumero.Arrotondamento = OpzTestoNumero.MetodoArrotondamento.Normale
            .Item(6).TipoDatoOpzioniNumero.OrdineBase = -1
        End With

    End Sub

#End Region

End Class
