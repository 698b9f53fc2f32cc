' Builds the main window: the constructor lays out the two column panels, creates the database,
' loads its options from global parameters, then fills the controls, draws and refreshes them.
' ImpostaDB swaps in another database and refreshes the same way. Disegna renders the model onto
' the CAD control. m_evoff stays True throughout each of these programmatic updates and is cleared
' only at the end.
Imports OmniaIS
Imports OmniaIS.ProGeo

Partial Public Class PaliSolForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        m_evoff = True
        ' Captures the window state before the form is maximised below.
        m_wsold = WindowState
        InitializeComponent()

        ' Impostazioni iniziali
        Me.WindowState = FormWindowState.Maximized
        WGui.ScalaFontDpi(Me, 96)

        c_colpal.Location = New Drawing.Point(3, 3)
        ' Subtracting 6 leaves a 3-pixel margin on both sides, matching the X offset of 3.
        c_colpal.Width = c_colpal.Parent.ClientSize.Width - 6
        c_colpal.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

        c_colsol.Location = New Drawing.Point(3, 3)
        c_colsol.Width = c_colsol.Parent.ClientSize.Width - 6
        c_colsol.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

        ' Create a database
        m_db = New DBPaliSol()
        Try
            ' If reading the options fails, the error is shown and construction carries on
            ' regardless.
            m_db.Modello.Opzioni.LeggiValori(PaliSol.g_dp.ParGlo(PaliSol.ParGloIdx.Opzioni), Nothing)
        Catch ex As Exception
            MessageBox.Show(ex.Message, PaliSol.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Riempi i dati dei controlli dal database
        CtrlImposta()

        ' Disegno
        DisAggiorna(True)

        ' Aggiorna i controlli dal database
        CtrlAggiorna()
        m_evoff = False
    End Sub


    '--------------------------------------------------------------------------
    Friend Sub ImpostaDB(ByVal d As DBPaliSol)
        m_db = d

        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub

    '--------------------------------------------------------------------------
    Private Sub Disegna(ByVal rv As Boolean)
        Dim opt As New Model.IndicazioniDisegno
        opt.UMConvenzioni = PaliSol.g_dp.UnitaMisura
        ' The "Disegno" layer is made active before the model is drawn.
        c_cad.CadLivelli.Attiva("Disegno")
        AppMod.ModelDisegna(m_db.Modello, c_cad, opt, rv)
    End Sub

End Class
