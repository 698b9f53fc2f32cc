' Handles the form's CAD menu and the command queue that drives the drawing view. Zoom and pan
' buttons do not act on the view themselves: each one queues a new command object bound to c_cad
' in c_cmd_coda. The grid checkbox and its four text boxes all lead to CtrlAttivaTrappolaDaMenu.
' The queue's events then refresh the controls and the drawing and show or hide the input prompt.
' The m_evoff flag is shared by every handler, so a change made by code inside one handler does
' not run the others.
Imports OmniaIS.Norme
Imports OmniaIS.Cad
Imports OmniaIS.WinForm
Imports OmniaIS.AppComandiStandard
Imports OmniaIS.AppComandiSpecifici
Imports OmniaIS.DB.Magazzino
Imports OmniaIS.DB.Utility
Partial Public Class SpintaMuroForm
    Inherits System.Windows.Forms.Form

    '' -------------------- FORM VARI CAMBI VALORI',' CICLO ----------------------------------

    Private Sub c_cmcad_rid_Click(sender As System.Object, e As System.EventArgs) Handles c_cmcad_rid.Click
        ' While m_evoff is set, the event was raised by code already inside a handler, so it is
        ' ignored; setting it here keeps Disegna's control updates from re-entering.
        If m_evoff Then Exit Sub
        m_evoff = True
        Disegna(False)
        m_evoff = False
    End Sub

    Private Sub c_cmcad_zoomin_Click(sender As System.Object, e As System.EventArgs) Handles c_cmcad_zoomin.Click
        If m_evoff Then Exit Sub
        ' The zoom runs through the command queue, so its completion comes back through
        ' IsCmdEseguito, which refreshes controls and drawing.
        c_cmd_coda.Avvia(New CadZoomIn(c_cad))
    End Sub

    Private Sub c_cmcad_zoomout_Click(sender As System.Object, e As System.EventArgs) Handles c_cmcad_zoomout.Click
        If m_evoff Then Exit Sub
        c_cmd_coda.Avvia(New CadZoomOut(c_cad))
    End Sub
    Private Sub c_cmcad_tra_Click(sender As System.Object, e As System.EventArgs) Handles c_cmcad_tra.Click
        If m_evoff Then Exit Sub
        c_cmd_coda.Avvia(New CadPan(c_cad))
    End Sub
    Private Sub c_cmcad_gri_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles c_cmcad_gri.CheckedChanged
        If m_evoff Then Exit Sub
        m_evoff = True
        ' Toggling the grid and editing any of the four grid boxes below make the same call, so
        ' every edit re-applies the whole grid setting.
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
    End Sub
    Private Sub c_cmcad_grix_TextChanged(sender As System.Object, e As System.EventArgs) Handles c_cmcad_grix.TextChanged
        If m_evoff Then Exit Sub
        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
    End Sub

    Private Sub c_cmcad_griy_TextChanged(sender As System.Object, e As System.EventArgs) Handles c_cmcad_griy.TextChanged
        If m_evoff Then Exit Sub
        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
    End Sub

    Private Sub c_cmcad_grix0_TextChanged(sender As System.Object, e As System.EventArgs) Handles c_cmcad_grix0.TextChanged
        If m_evoff Then Exit Sub
        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
    End Sub

    Private Sub c_cmcad_griy0_TextChanged(sender As System.Object, e As System.EventArgs) Handles c_cmcad_griy0.TextChanged
        If m_evoff Then Exit Sub
        m_evoff = True
        CtrlAttivaTrappolaDaMenu()
        m_evoff = False
    End Sub

    Private Sub c_cmd_coda_IsCmdEseguito(sender As Object, e As OmniaIS.AppCodaComandi.AppComandoEventArgs) Handles c_cmd_coda.IsCmdEseguito
        If m_evoff Then Exit Sub
        m_evoff = True
        ' Controls are refreshed before the drawing is updated, both with the flag set, so values
        ' written into the controls do not start the grid handlers.
        CtrlAggiorna()
        DisAggiorna(False)
        m_evoff = False
    End Sub

    Private Sub c_cmd_coda_IsCmdRichiesta(sender As Object, e As OmniaIS.AppCodaComandi.AppRichiestaEventArgs) Handles c_cmd_coda.IsCmdRichiesta
        If m_evoff Then Exit Sub
        m_evoff = True
        ' A request with empty title and empty text means no command is active, so the prompt is
        ' reset instead of showing text.
        If e.Titolo = String.Empty AndAlso e.Testo = String.Empty Then
            c_tool_inp_lab.Text = "Nessun comando attivo."
            c_tool_inp_txt.Text = String.Empty
        Else
            c_tool_inp_lab.Text = e.Testo
            c_tool_inp_txt.SelectAll()
        End If
        ' The prompt is shown and focused only while the queue holds at least one command, so the
        ' user can type the reply straight away.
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
End Class
