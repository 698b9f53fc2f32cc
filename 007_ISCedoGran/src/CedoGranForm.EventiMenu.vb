' Handles the toolbar and CAD context-menu events of the main form, passing most actions to the
' command queue c_cmd_coda as command objects built on c_cad, or to the form's own refresh
' routines. The flag m_evoff is the shared guard: nearly every handler returns at once while it is
' set, and handlers that change controls set it for the length of that work. Events raised by
' those changes are then ignored rather than handled again. The queue reports back through
' IsCmdEseguito and IsCmdRichiesta, which refresh the drawing and the prompt row at the bottom of
' the toolbar.
Imports Etabs.Esterni
Imports OmniaIS
Imports GRE = System.Runtime.InteropServices
Imports STL = System.Math


Partial Public Class CedoGranForm
    Inherits System.Windows.Forms.Form

#Region "Variabili private"

#End Region

#Region "Eventi Form di base"

#End Region

#Region "Toolbar di disegno"

    Private Sub c_tool_incolla_Click(sender As System.Object, e As System.EventArgs) Handles c_tool_incolla.Click
        CtrlAppuntiIncolla()
    End Sub

    Private Sub c_tool_info_Click(sender As System.Object, e As System.EventArgs) Handles c_tool_info.Click
        ' Apre il manuale del programma
        CedoGran.g_dp.ApriManualePDF("pg_cdg_manuale.pdf")
    End Sub

#End Region

#Region "Toolbar oggetti attivi"

    ''' <summary>
    ''' Each key in the input box goes to the command queue together with the box's current text, so
    ''' the active command decides what the key means.
    ''' </summary>
    Private Sub c_tool_inp_txt_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles c_tool_inp_txt.KeyDown
        If m_evoff Then Return
        c_cmd_coda.DatiKeyDown(sender, e, c_tool_inp_txt.Text)
    End Sub

    Private Sub c_tool_inp_txt_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles c_tool_inp_txt.KeyPress
        If m_evoff Then Return
        ' Character code 27 is Escape; it closes or cancels only while the queue holds at least
        ' one command, otherwise it is ignored.
        If Asc(e.KeyChar) = 27 AndAlso c_cmd_coda.Numero > 0 Then
            c_cmd_coda.ChiudiOAnnulla(True)
        End If
    End Sub

#End Region

#Region "Evento menu principale"

    ''' <summary>
    ''' The guard is held while the menu is refreshed before it opens, so any CheckedChanged or
    ''' TextChanged raised by that refresh returns early instead of re-applying the grid settings.
    ''' </summary>
    Private Sub c_cmcad_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles c_cmcad.Opening
        If m_evoff Then Return
        m_evoff = True
        CtrlAggiornaMenuCad()
        m_evoff = False
    End Sub

#End Region

#Region "Menù standard CAD"

    ''' <summary>
    ''' Optimise, zoom and pan run as queued commands on c_cad, unlike redraw below, which calls
    ''' Disegna directly and bypasses the queue.
    ''' </summary>
    Private Sub c_cmcad_ott_Click(sender As System.Object, e As System.EventArgs) Handles c_cmcad_ott.Click
        If m_evoff Then Return
        ' Avvia il comando
        c_cmd_coda.Avvia(New AppComandiStandard.CadOttimizza(c_cad))
    End Sub

    Private Sub c_cmcad_rid_Click(sender As System.Object, e As System.EventArgs) Handles c_cmcad_rid.Click
        If m_evoff Then Return
        m_evoff = True
        Disegna(False)
        m_evoff = False
    End Sub

    Private Sub c_cmcad_zoomin_Click(sender As System.Object, e As System.EventArgs) Handles c_cmcad_zoomin.Click
        If m_evoff Then Return
        ' Avvia il comando
        c_cmd_coda.Avvia(New AppComandiStandard.CadZoomIn(c_cad))
    End Sub

    Private Sub c_cmcad_zoomout_Click(sender As System.Object, e As System.EventArgs) Handles c_cmcad_zoomout.Click
        If m_evoff Then Return
        ' Avvia il comando
        c_cmd_coda.Avvia(New AppComandiStandard.CadZoomOut(c_cad))
    End Sub

    Private Sub c_cmcad_tra_Click(sender As System.Object, e As System.EventArgs) Handles c_cmcad_tra.Click
        If m_evoff Then Return
        ' Avvia il comando
        c_cmd_coda.Avvia(New AppComandiStandard.CadPan(c_cad))
    End Sub

    ''' <summary>
    ''' The grid checkbox and the four grid text fields all call the same routine, which reads the
    ''' menu state as a whole. The guard stops that routine's own control updates from re-entering
    ''' it.
    ''' </summary>
    Private Sub c_cmcad_gri_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_cmcad_gri.CheckedChanged
        If m_evoff Then Return
        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
    End Sub

    Private Sub c_cmcad_grix_TextChanged(sender As System.Object, e As System.EventArgs) Handles c_cmcad_grix.TextChanged
        If m_evoff Then Return
        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
    End Sub

    Private Sub c_cmcad_griy_TextChanged(sender As System.Object, e As System.EventArgs) Handles c_cmcad_griy.TextChanged
        If m_evoff Then Return
        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
    End Sub

    Private Sub c_cmcad_grix0_TextChanged(sender As System.Object, e As System.EventArgs) Handles c_cmcad_grix0.TextChanged
        If m_evoff Then Return
        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
    End Sub

    Private Sub c_cmcad_griy0_TextChanged(sender As System.Object, e As System.EventArgs) Handles c_cmcad_griy0.TextChanged
        If m_evoff Then Return
        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
    End Sub

#End Region

#Region "Comandi base"

    ''' <summary>
    ''' Once a command finishes, the controls are refreshed before the drawing, all under the guard.
    ''' </summary>
    Private Sub c_cmd_coda_IsCmdEseguito(sender As Object, e As AppCodaComandi.AppComandoEventArgs) Handles c_cmd_coda.IsCmdEseguito
        If m_evoff Then Return
        m_evoff = True
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    Private Sub c_cmd_coda_IsCmdRichiesta(sender As Object, e As AppCodaComandi.AppRichiestaEventArgs) Handles c_cmd_coda.IsCmdRichiesta
        If m_evoff Then Return
        m_evoff = True
        ' An empty title and empty text mean there is no prompt, so the label shows the idle
        ' message and the input text is cleared.
        If e.Titolo = String.Empty AndAlso e.Testo = String.Empty Then
            c_tool_inp_lab.Text = "Nessun comando attivo."
            c_tool_inp_txt.Text = String.Empty
        Else
            c_tool_inp_lab.Text = e.Testo
            ' Selecting the old text lets the next typed value replace it.
            c_tool_inp_txt.SelectAll()
        End If
        ' The prompt row is shown only while the queue is not empty, and it takes focus so
        ' keystrokes reach the KeyDown handler above.
        If c_cmd_coda.Numero > 0 Then
            c_tool_inp_lab.Visible = True
            c_tool_inp_txt.Visible = True
            c_tool_inp_txt.Focus()
        Else
            c_tool_inp_lab.Visible = False
            c_tool_inp_txt.Visible = False
        End If
        m_evoff = False
    End Sub

#End Region

End Class
