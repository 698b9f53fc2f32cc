' Takes the user's edits from the form's data-entry areas and writes each one straight into
' m_db.Modello.Dati. These areas are a layer grid, a water-table grid, settlement check options
' and an SPT grid. The TextChanging handlers push a cell's new value into the model and refuse the
' edit when the model setter throws. TextChanged, click and paste handlers then reload the
' controls with CtrlAggiorna and redraw with DisAggiorna. The shared flag m_evoff is raised around
' CtrlAggiorna, so events fired while the controls are reloaded return early instead of writing
' the reloaded values back. Paste handlers rebuild a whole table with ControllaOgniDatoInserito
' off and always turn it back on afterwards.
Option Strict Off
Option Explicit On

Imports OmniaIS
Imports OmniaIS.Geo
Imports OmniaIS.OIS
Imports OmniaIS.Ogr
Imports OmniaIS.ProGeo
Imports ISDwgNet

Partial Public Class CedoGranForm
Inherits Form

#Region " User "

#Region " Grid "

''' <summary>
''' Each handled column maps to one per-row property of the layer data. Column 1 has no case here,
''' because its type is set through the dialog in the click handlers. Unlisted columns leave
''' ConsentiModifica as the grid passed it.
''' </summary>
Private Sub c_stra_ISGriTextChanging(sender As Object, e As CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_stra.ISGriTextChanging
  ' When m_evoff is set, the change comes from the form reloading the grid, so nothing is written
  ' back to the model.
  If m_evoff Then Return
  Select Case e.ICol
    Case 0 ' Nome
      Try
        m_db.Modello.Dati.StrNome(e.IRig) = e.ValoreStringaNuovo
      Catch ex As Exception
        ' A throwing model setter is the only way a value is rejected here; clearing
        ' ConsentiModifica tells the grid the edit is refused.
        e.ConsentiModifica = False
      End Try
    Case 2 ' Z0
      Try
        m_db.Modello.Dati.StrZ0(e.IRig) = e.ValoreNumeroNuovo
      Catch ex As Exception
        e.ConsentiModifica = False
      End Try
    Case 3 ' Z1
      Try
        m_db.Modello.Dati.StrZ1(e.IRig) = e.ValoreNumeroNuovo
      Catch ex As Exception
        e.ConsentiModifica = False
      End Try
    Case 4 ' Gd
      ' In demo mode, columns 4 to 6 are refused before the model is touched, and a message is
      ' shown.
      If CedoGran.g_dp.DemoAttiva Then
        MessageBox.Show("Operazione non consentita in modalità DEMO", CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        e.ConsentiModifica = False
        Exit Sub
      End If
      Try
        m_db.Modello.Dati.StrGd(e.IRig) = e.ValoreNumeroNuovo
      Catch ex As Exception
        e.ConsentiModifica = False
      End Try
    Case 5 ' Gt
      If CedoGran.g_dp.DemoAttiva Then
        MessageBox.Show("Operazione non consentita in modalità DEMO", CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        e.ConsentiModifica = False
        Exit Sub
      End If
      Try
        m_db.Modello.Dati.StrGt(e.IRig) = e.ValoreNumeroNuovo
      Catch ex As Exception
        e.ConsentiModifica = False
      End Try
    Case 6 ' OCR
      If CedoGran.g_dp.DemoAttiva Then
        MessageBox.Show("Operazione non consentita in modalità DEMO", CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        e.ConsentiModifica = False
        Exit Sub
      End If
      Try
        m_db.Modello.Dati.StrOCR(e.IRig) = e.ValoreNumeroNuovo
      Catch ex As Exception
        e.ConsentiModifica = False
      End Try
  End Select
End Sub
''' <summary>
''' After a committed edit, the form reloads its controls and redraws. m_evoff stays raised during
''' CtrlAggiorna so the grid's own events do not re-enter the TextChanging handler.
''' </summary>
Private Sub c_stra_ISGriTextChanged(sender As Object, e As CtrGriStringhe.ISGriIndexEventArgs) Handles c_stra.ISGriTextChanged
  If m_evoff Then Return
  m_evoff = True
  CtrlAggiorna()
  DisAggiorna()
  m_evoff = False
End Sub
''' <summary>
''' A click on column 1 opens the type dialog, filled from the row. Only OK copies the three values
''' back, so Cancel leaves the row unchanged. The refresh below runs for every click in any column,
''' even when no dialog was shown.
''' </summary>
Private Sub c_stra_ISGriMouseClick(sender As Object, e As CtrGriStringhe.ISGriMouseClickEventArgs) Handles c_stra.ISGriMouseClick
  Select Case e.ICol
    Case 1
      Try
        Using dlg As New DlgTipoTerreno
          dlg.TerTipo = m_db.Modello.Dati.StrTipo(e.IRig)
          dlg.TerClasseTerreno = m_db.Modello.Dati.StrClasseTerreno(e.IRig)
          dlg.TerClasseRoccia = m_db.Modello.Dati.StrClasseRoccia(e.IRig)
          If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            m_db.Modello.Dati.StrTipo(e.IRig) = dlg.TerTipo
            m_db.Modello.Dati.StrClasseTerreno(e.IRig) = dlg.TerClasseTerreno
            m_db.Modello.Dati.StrClasseRoccia(e.IRig) = dlg.TerClasseRoccia
          End If
        End Using
      Catch ex As Exception
        MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Stop)
      End Try
  End Select
  m_evoff = True
  CtrlAggiorna()
  DisAggiorna()
  m_evoff = False
End Sub
''' <summary>
''' A double-click behaves exactly like the single click, so column 1 can be opened either way.
''' </summary>
Private Sub c_stra_ISGriMouseDoubleClick(sender As Object, e As CtrGriStringhe.ISGriMouseDoubleClickEventArgs) Handles c_stra.ISGriMouseDoubleClick
  Select Case e.ICol
    Case 1
      Try
        Using dlg As New DlgTipoTerreno
          dlg.TerTipo = m_db.Modello.Dati.StrTipo(e.IRig)
          dlg.TerClasseTerreno = m_db.Modello.Dati.StrClasseTerreno(e.IRig)
          dlg.TerClasseRoccia = m_db.Modello.Dati.StrClasseRoccia(e.IRig)
          If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            m_db.Modello.Dati.StrTipo(e.IRig) = dlg.TerTipo
            m_db.Modello.Dati.StrClasseTerreno(e.IRig) = dlg.TerClasseTerreno
            m_db.Modello.Dati.StrClasseRoccia(e.IRig) = dlg.TerClasseRoccia
          End If
        End Using
      Catch ex As Exception
        MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Stop)
      End Try
  End Select
  m_evoff = True
  CtrlAggiorna()
  DisAggiorna()
  m_evoff = False
End Sub
''' <summary>
''' Column 1 holds no text of its own, so its cell is painted with a description chosen by the row's
''' type: the terrain category, or the rock strength class. For any other column, or a type that is
''' neither, s stays empty and an empty text is drawn.
''' </summary>
Private Sub c_stra_ISGriUserPaint(sender As Object, e As CtrGriStringhe.ISGriUserPaintEventArgs) Handles c_stra.ISGriUserPaint
  If m_evoff Then Return
  Dim s As String = String.Empty
  Select Case e.ICol
    Case 1
      Select Case m_db.Modello.Dati.StrTipo(e.IRig)
        Case TipoTerreno.Terreno
          s = GeoClasseTerreno.DescrizioneCategoria(m_db.Modello.Dati.StrClasseTerreno(e.IRig).Categoria)
        Case TipoTerreno.Roccia
          s = GeoClasseRoccia.DescrizioneClasseResistenza(m_db.Modello.Dati.StrClasseRoccia(e.IRig).ClasseResistenza, False)
      End Select
  End Select
  e.DisegnaTesto(s, Brushes.Black)
  e.DisegnaStato()
End Sub
''' <summary>
''' Only the drawing is refreshed here; the model and controls are handled by the ISGriPaste
''' handler.
''' </summary>
Private Sub c_stra_ISGriRegionPasted(sender As Object, e As CtrGriStringhe.ISGriSelectionEventArgs) Handles c_stra.ISGriRegionPasted
  DisAggiorna()
End Sub
''' <summary>
''' The pasted matrix replaces the whole layer table. StrNumero is set to the pasted row count, then
''' each row's name and numbers are written. Column 1 is never read, so a row's type is not set from
''' the paste.
''' </summary>
Private Sub c_stra_ISGriPaste(sender As Object, e As CtrGriStringhe.ISGriClipboardEventArgs) Handles c_stra.ISGriPaste
  If m_evoff Then Return
  If CedoGran.g_dp.DemoAttiva Then
    MessageBox.Show("Operazione non consentita in modalità DEMO", CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    Exit Sub
  End If
  ' Per-value checking is off while the whole table is rewritten, so rows can be filled one
  ' column at a time. It is turned back on once the pasted rows are written, or a row fails.
  m_db.Modello.Dati.ControllaOgniDatoInserito = False
  Try
    ' Every number is read before anything changes, so a cell that is not a number leaves the
    ' table as it was.
    For r As Integer = 0 To e.NumRig - 1
      For c As Integer = 2 To 6
        ' Double.Parse uses the current culture, so the decimal separator in the pasted text must
        ' match it. For example, "abc" in column 4 of row 2 throws here, before StrNumero changes,
        ' and the catch shows the message.
        Double.Parse(e.Matrice(r, c))
      Next
    Next
    ' If a setter throws partway through this loop, the new row count and any rows already written
    ' stay in place; the catch only reports the message.
    m_db.Modello.Dati.StrNumero = e.NumRig
    Dim i As Integer
    For i = 0 To e.NumRig - 1
      m_db.Modello.Dati.StrNome(i) = e.Matrice(i, 0)
      m_db.Modello.Dati.StrZ0(i) = Double.Parse(e.Matrice(i, 2))
      m_db.Modello.Dati.StrZ1(i) = Double.Parse(e.Matrice(i, 3))
      m_db.Modello.Dati.StrGd(i) = Double.Parse(e.Matrice(i, 4))
      m_db.Modello.Dati.StrGt(i) = Double.Parse(e.Matrice(i, 5))
      m_db.Modello.Dati.StrOCR(i) = Double.Parse(e.Matrice(i, 6))
    Next i
  Catch ex As Exception
    MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Stop)
  End Try
  ' This runs after success or failure alike, so per-value checking is always restored.
  m_db.Modello.Dati.ControllaOgniDatoInserito = True
  m_evoff = True
  CtrlAggiorna()
  DisAggiorna(True)
  m_evoff = False
End Sub

#End Region

#Region " Falde "

''' <summary>
''' The refresh runs even when FalAggiungi throws, so the grid is reloaded from whatever state the
''' model is in.
''' </summary>
Private Sub c_fal_agg_Click(sender As Object, e As EventArgs) Handles c_fal_agg.Click
  Try
    m_db.Modello.Dati.FalAggiungi()
  Catch ex As Exception
    MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Stop)
  End Try
  m_evoff = True
  CtrlAggiorna()
  DisAggiorna()
  m_evoff = False
End Sub
Private Sub c_fal_eli_Click(sender As Object, e As EventArgs) Handles c_fal_eli.Click
  ' With no valid selection, the last row is deleted. Example: 3 rows and GriSelRig = -1 gives i =
  ' 2. With 0 rows, i becomes -1 and nothing happens.
  Dim i As Integer = c_fald.GriSelRig
  If i < 0 OrElse i >= m_db.Modello.Dati.FalNumero Then i = m_db.Modello.Dati.FalNumero - 1
  If i >= 0 Then
    Try
      m_db.Modello.Dati.FalElimina(i)
    Catch ex As Exception
      MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Stop)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna()
    m_evoff = False
  End If
End Sub
''' <summary>
''' The table is emptied through FalSvuota, and the controls are then reloaded to match.
''' </summary>
Private Sub c_fal_svu_Click(sender As Object, e As EventArgs) Handles c_fal_svu.Click
  Try
    m_db.Modello.Dati.FalSvuota()
  Catch ex As Exception
    MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Stop)
  End Try
  m_evoff = True
  CtrlAggiorna()
  DisAggiorna()
  m_evoff = False
End Sub
''' <summary>
''' Columns 0 to 2 and 5 take numbers; columns 3 and 4 are list cells. For a list cell, index 1 sets
''' the flag True and any other index sets it False. Example: index 0 gives False.
''' </summary>
Private Sub c_fald_ISGriTextChanging(sender As Object, e As CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_fald.ISGriTextChanging
  If m_evoff Then Return
  Select Case e.ICol
    Case 0
      Try
        m_db.Modello.Dati.FalZ0(e.IRig) = e.ValoreNumeroNuovo
      Catch ex As Exception
        e.ConsentiModifica = False
      End Try
    Case 1
      Try
        m_db.Modello.Dati.FalZ1(e.IRig) = e.ValoreNumeroNuovo
      Catch ex As Exception
        e.ConsentiModifica = False
      End Try
    Case 2
      Try
        m_db.Modello.Dati.FalGw(e.IRig) = e.ValoreNumeroNuovo
      Catch ex As Exception
        e.ConsentiModifica = False
      End Try
    Case 3
      Try
        If e.ValoreElencoStringheNuovo = 1 Then
          m_db.Modello.Dati.FalAttiva(e.IRig) = True
        Else
          m_db.Modello.Dati.FalAttiva(e.IRig) = False
        End If
      Catch ex As Exception
        e.ConsentiModifica = False
      End Try
    Case 4
      Try
        If e.ValoreElencoStringheNuovo = 1 Then
          m_db.Modello.Dati.FalUsaZp(e.IRig) = True
        Else
          m_db.Modello.Dati.FalUsaZp(e.IRig) = False
        End If
      Catch ex As Exception
        e.ConsentiModifica = False
      End Try
    Case 5
      Try
        m_db.Modello.Dati.FalZp(e.IRig) = e.ValoreNumeroNuovo
      Catch ex As Exception
        e.ConsentiModifica = False
      End Try
  End Select
End Sub
''' <summary>
''' Unlike the layer grid, a committed water-table edit only redraws; the controls are not reloaded.
''' </summary>
Private Sub c_fald_ISGriTextChanged(sender As Object, e As CtrGriStringhe.ISGriIndexEventArgs) Handles c_fald.ISGriTextChanged
  DisAggiorna()
End Sub
Private Sub c_fald_ISGriRegionPasted(sender As Object, e As CtrGriStringhe.ISGriSelectionEventArgs) Handles c_fald.ISGriRegionPasted
  DisAggiorna()
End Sub
''' <summary>
''' The paste replaces the whole water-table list. Only columns 0, 1, 2 and 5 are checked as numbers
''' in advance. Columns 3 and 4 are read as text flags.
''' </summary>
Private Sub c_fald_ISGriPaste(sender As Object, e As CtrGriStringhe.ISGriClipboardEventArgs) Handles c_fald.ISGriPaste
  If m_evoff Then Return
  If CedoGran.g_dp.DemoAttiva Then
    MessageBox.Show("Operazione non consentita in modalità DEMO", CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    Exit Sub
  End If
  m_db.Modello.Dati.ControllaOgniDatoInserito = False
  Try
    ' Every number is read before anything changes, so a cell that is not a number leaves the
    ' table as it was.
    For r As Integer = 0 To e.NumRig - 1
      Double.Parse(e.Matrice(r, 0))
      Double.Parse(e.Matrice(r, 1))
      Double.Parse(e.Matrice(r, 2))
      Double.Parse(e.Matrice(r, 5))
    Next
    m_db.Modello.Dati.FalNumero = e.NumRig
    Dim i As Integer
    For i = 0 To e.NumRig - 1
      m_db.Modello.Dati.FalZ0(i) = Double.Parse(e.Matrice(i, 0))
      m_db.Modello.Dati.FalZ1(i) = Double.Parse(e.Matrice(i, 1))
      m_db.Modello.Dati.FalGw(i) = Double.Parse(e.Matrice(i, 2))
      ' The compare ignores case, so "si", "Si" and "SI" give True. Any other text, including an
      ' empty cell, gives False.
      If String.Compare(e.Matrice(i, 3), "Si", True) = 0 Then
        m_db.Modello.Dati.FalAttiva(i) = True
      Else
        m_db.Modello.Dati.FalAttiva(i) = False
      End If
      If String.Compare(e.Matrice(i, 4), "Si", True) = 0 Then
        m_db.Modello.Dati.FalUsaZp(i) = True
      Else
        m_db.Modello.Dati.FalUsaZp(i) = False
      End If
      m_db.Modello.Dati.FalZp(i) = Double.Parse(e.Matrice(i, 5))
    Next i
  Catch ex As Exception
    MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Stop)
  End Try
  m_db.Modello.Dati.ControllaOgniDatoInserito = True
  m_evoff = True
  CtrlAggiorna()
  DisAggiorna(True)
  m_evoff = False
End Sub

#End Region

#Region " Cedimenti "

''' <summary>
''' The checkbox state is copied straight into InterpolaDatiProve, then the drawing is refreshed.
''' </summary>
Private Sub c_idpsm_CheckedChanged(sender As Object, e As EventArgs) Handles c_idpsm.CheckedChanged
  If m_evoff Then Return
  m_db.Modello.Dati.InterpolaDatiProve = c_idpsm.Checked
  DisAggiorna()
End Sub
Private Sub c_cmi_ver_CheckedChanged(sender As Object, e As EventArgs) Handles c_cmi_ver.CheckedChanged
  If m_evoff Then Return
  Try
    If c_cmi_ver.Checked Then
      ' TipoVerifica is a set of bit flags. Or sets only this bit, and And Not clears only this
      ' bit. Example: if both settlement flags are set, unchecking this box leaves only
      ' CedimentoLungTerm. Exceptions are ignored, and DisAggiorna still runs.
      m_db.Modello.Dati.TipoVerifica = m_db.Modello.Dati.TipoVerifica Or ModCedoGranDati.ModTipoVerifica.CedimentoImmediato
    Else
      m_db.Modello.Dati.TipoVerifica = m_db.Modello.Dati.TipoVerifica And (Not ModCedoGranDati.ModTipoVerifica.CedimentoImmediato)
    End If
  Catch ex As Exception
  End Try
  DisAggiorna()
End Sub
''' <summary>
''' Negative limits are refused, while zero is accepted. Example: -1 is refused and 0 is stored. If
''' the setter throws, the exception is swallowed and ConsentiModifica is left as the control passed
''' it.
''' </summary>
Private Sub c_cmi_val_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_cmi_val.ISNumTextChanging
  If m_evoff Then Return
  Try
    If e.ValoreNuovo >= 0 Then
      m_db.Modello.Dati.CedimentoImmMax = e.ValoreNuovo
      e.ConsentiModifica = True
    Else
      e.ConsentiModifica = False
    End If
  Catch ex As Exception
  End Try
End Sub
''' <summary>
''' Once a value is committed, only the drawing is refreshed.
''' </summary>
Private Sub c_cmi_val_ISNumTextChanged(sender As Object, e As EventArgs) Handles c_cmi_val.ISNumTextChanged
  DisAggiorna()
End Sub
''' <summary>
''' Works like the immediate-settlement box, but for the CedimentoLungTerm bit.
''' </summary>
Private Sub c_cml_ver_CheckedChanged(sender As Object, e As EventArgs) Handles c_cml_ver.CheckedChanged
  If m_evoff Then Return
  Try
    If c_cml_ver.Checked Then
      m_db.Modello.Dati.TipoVerifica = m_db.Modello.Dati.TipoVerifica Or ModCedoGranDati.ModTipoVerifica.CedimentoLungTerm
    Else
      m_db.Modello.Dati.TipoVerifica = m_db.Modello.Dati.TipoVerifica And (Not ModCedoGranDati.ModTipoVerifica.CedimentoLungTerm)
    End If
  Catch ex As Exception
  End Try
  DisAggiorna()
End Sub
''' <summary>
''' Uses the same rule as the immediate limit: values of 0 or more are stored, and negative ones are
''' refused.
''' </summary>
Private Sub c_cml_val_ISNumTextChanging(sender As Object, e As CtrNumero.ISNumTextChangingEventArgs) Handles c_cml_val.ISNumTextChanging
  If m_evoff Then Return
  Try
    If e.ValoreNuovo >= 0 Then
      m_db.Modello.Dati.CedimentoLunTerMax = e.ValoreNuovo
      e.ConsentiModifica = True
    Else
      e.ConsentiModifica = False
    End If
  Catch ex As Exception
  End Try
End Sub
Private Sub c_cml_val_ISNumTextChanged(sender As Object, e As EventArgs) Handles c_cml_val.ISNumTextChanged
  DisAggiorna()
End Sub

#End Region

#Region " Liquefazione "

''' <summary>
''' Column 0 is the depth and column 1 is the count. In demo mode the count cannot be changed.
''' </summary>
Private Sub c_spt_ISGriTextChanging(sender As Object, e As CtrGriStringhe.ISGriTextChangingEventArgs) Handles c_spt.ISGriTextChanging
  If m_evoff Then Return
  Select Case e.ICol
    Case 0 ' Z
      Try
        m_db.Modello.Dati.SptZ(e.IRig) = e.ValoreNumeroNuovo
      Catch ex As Exception
        e.ConsentiModifica = False
      End Try
    Case 1 ' N
      If CedoGran.g_dp.DemoAttiva Then
        MessageBox.Show("Operazione non consentita in modalità DEMO", CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        e.ConsentiModifica = False
        Exit Sub
      End If
      Try
        ' Math.Floor rounds toward negative infinity before CInt. Example: 12.7 becomes 12 and
        ' -0.5 becomes -1.
        m_db.Modello.Dati.SptN(e.IRig) = CInt(Math.Floor(e.ValoreNumeroNuovo))
      Catch ex As Exception
        e.ConsentiModifica = False
      End Try
  End Select
End Sub
Private Sub c_spt_ISGriTextChanged(sender As Object, e As CtrGriStringhe.ISGriIndexEventArgs) Handles c_spt.ISGriTextChanged
  DisAggiorna()
End Sub
''' <summary>
''' Changing the selected row reloads the controls. m_evoff blocks the events raised during that
''' reload.
''' </summary>
Private Sub c_spt_ISGriSelectedIndexChanged(sender As Object, e As CtrGriStringhe.ISGriSelectedIndexChangedEventArgs) Handles c_spt.ISGriSelectedIndexChanged
  If m_evoff Then Return
  m_evoff = True
  CtrlAggiorna()
  DisAggiorna()
  m_evoff = False
End Sub
Private Sub c_spt_ISGriRegionPasted(sender As Object, e As CtrGriStringhe.ISGriSelectionEventArgs) Handles c_spt.ISGriRegionPasted
  DisAggiorna()
End Sub
''' <summary>
''' Unlike the other two grids, this paste has no demo check. Column 1 is parsed with Integer.Parse,
''' so a pasted "12.5" rejects the whole paste, while typing 12.5 in the cell stores 12.
''' </summary>
Private Sub c_spt_ISGriPaste(sender As Object, e As CtrGriStringhe.ISGriClipboardEventArgs) Handles c_spt.ISGriPaste
  If m_evoff Then Return
  m_db.Modello.Dati.ControllaOgniDatoInserito = False
  Try
    ' Every number is read before anything changes, so a cell that is not a number leaves the
    ' table as it was.
    For r As Integer = 0 To e.NumRig - 1
      Double.Parse(e.Matrice(r, 0))
      Integer.Parse(e.Matrice(r, 1))
    Next
    m_db.Modello.Dati.SptNum = e.NumRig
    Dim i As Integer
    For i = 0 To e.NumRig - 1
      m_db.Modello.Dati.SptZ(i) = Double.Parse(e.Matrice(i, 0))
      m_db.Modello.Dati.SptN(i) = Integer.Parse(e.Matrice(i, 1))
    Next i
  Catch ex As Exception
    MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Stop)
  End Try
  m_db.Modello.Dati.ControllaOgniDatoInserito = True

  m_evoff = True
  CtrlAggiorna()
  DisAggiorna(True)
  m_evoff = False
End Sub

''' <summary>
''' The refresh runs whether or not SptAggiungi throws.
''' </summary>
Private Sub c_spt_agg_Click(sender As Object, e As EventArgs) Handles c_spt_agg.Click
  Try
    m_db.Modello.Dati.SptAggiungi()
  Catch ex As Exception
    MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Stop)
  End Try
  m_evoff = True
  CtrlAggiorna()
  DisAggiorna()
  m_evoff = False
End Sub
''' <summary>
''' Uses the same rule as the water-table delete: an invalid selection removes the last row, and an
''' empty table does nothing.
''' </summary>
Private Sub c_spt_eli_Click(sender As Object, e As EventArgs) Handles c_spt_eli.Click
  Dim i As Integer = c_spt.GriSelRig
  If i < 0 OrElse i >= m_db.Modello.Dati.SptNum Then i = m_db.Modello.Dati.SptNum - 1
  If i >= 0 Then
    Try
      m_db.Modello.Dati.SptElimina(i)
    Catch ex As Exception
      MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Stop)
    End Try
    m_evoff = True
    CtrlAggiorna()
    DisAggiorna()
    m_evoff = False
  End If
End Sub
Private Sub c_spt_svu_Click(sender As Object, e As EventArgs) Handles c_spt_svu.Click
  ' When the table is already empty, the handler returns before any refresh.
  If m_db.Modello.Dati.SptNum <= 0 Then Exit Sub
  Try
    m_db.Modello.Dati.SptNum = 0
  Catch ex As Exception
    MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Stop)
  End Try
  m_evoff = True
  CtrlAggiorna()
  DisAggiorna()
  m_evoff = False
End Sub
''' <summary>
''' CtlProvaSptScegliLocale returns Nothing when no test is picked. The Exit Sub inside the Try then
''' leaves the handler before the refresh, so the model and controls stay as they were.
''' </summary>
Private Sub c_spt_imp_Click(sender As Object, e As EventArgs) Handles c_spt_imp.Click
  Try
    Dim c As CtlProvaSpt = CedoGran.g_dp.CtlProvaSptScegliLocale()
    If c Is Nothing Then Exit Sub
    m_db.Modello.Dati.SptCopiaDatiCtl(c)
  Catch ex As Exception
    MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Stop)
  End Try
  m_evoff = True
  CtrlAggiorna()
  DisAggiorna()
  m_evoff = False
End Sub
''' <summary>
''' The current SPT rows are copied out through the parameterless SptCopiaDatiCtl and added to the
''' local list. No refresh follows, because the model is not changed.
''' </summary>
Private Sub c_spt_esp_Click(sender As Object, e As EventArgs) Handles c_spt_esp.Click
  If m_db.Modello.Dati.SptNum <= 0 Then Exit Sub
  Try
    Dim c As CtlProvaSpt = m_db.Modello.Dati.SptCopiaDatiCtl()
    CedoGran.g_dp.CtlProvaSptAggiungiLocale(c)
  Catch ex As Exception
    MessageBox.Show(ex.Message, CedoGran.g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Stop)
  End Try
End Sub

#End Region

#End Region

#Region " Field "

#End Region

#Region " Controls "

#End Region

End Class
