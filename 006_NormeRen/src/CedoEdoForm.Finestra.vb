' Sets up a maximized, DPI-scaled form around a ProGeo.DBCedoEdo database, loads its model options
' and draws the model on c_cad. The constructor and ImpostaDB both end with the same CtrlAggiorna
' and DisAggiorna refresh, with m_evoff raised while it runs.
Imports OmniaIS

Partial Public Class CedoEdoForm
    Inherits Form

    ''' <summary>
    ''' Starts True and is cleared only after a refresh completes, so it stays set during setup and
    ''' database swaps.
    ''' </summary>
    Private m_evoff As Boolean = True
    Private m_wsold As FormWindowState = WindowState

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.WindowState = FormWindowState.Maximized

        WGui.ScalaFontDpi(Me, 96)

        c_colstr.Location = New Point(3, 3)
        ' Parent width minus 6 mirrors the 3-pixel left offset on the right, and the right anchor
        ' keeps that margin on resize.
        c_colstr.Width = c_colstr.Parent.ClientSize.Width - 6
        c_colstr.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or _
                      AnchorStyles.Right
        c_colfon.Location = New Point(3, 3)
        c_colfon.Width = c_colfon.Parent.ClientSize.Width - 6
        c_colfon.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or _
                      AnchorStyles.Right

        m_db = New ProGeo.DBCedoEdo

        ' A failed options read only shows the message, and construction continues with the
        ' options as they stand.
        Try
            m_db.Modello.Opzioni.LeggiValori(g_dp.ParGlo(0), Nothing)
        Catch ex As Exception
            MessageBox.Show(ex.Message, _
                g_dp.TitoloProg, _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        CtrlImposta()
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False

    End Sub

    ''' <summary>
    ''' Swaps in another database and repeats the constructor's refresh, but skips CtrlImposta.
    ''' </summary>
    Friend Sub ImpostaDB(d As ProGeo.DBCedoEdo)
        m_db = d
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(True)
        m_evoff = False
    End Sub

    Private Sub Disegna(rv As Boolean)

        Dim opz As New Model.IndicazioniDisegno

        opz.UMConvenzioni = g_dp.UnitaMisura

        c_cad.CadLivelli.Attiva("Disegno") 'Attiva layer di comodo per disegnare

        AppMod.ModelDisegna(m_db.Modello, c_cad, opz, rv)

    End Sub


End Class
