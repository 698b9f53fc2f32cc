' Implements the pile-editing commands of a CAD editor: adding piles at a picked point or along a
' segment, setting the diameter or length of the piles inside a window, and deleting the piles
' inside a window. The command base classes collect the user's input as a point, a segment, a
' window or typed text, and each OnEsegui then changes the pile arrays in m_m.Dati. Every command
' ends the same way: it sets m_evoff on the form, calls CtrlAggiorna and DisAggiorna(False), and
' then clears m_evoff. This refresh runs even after an error, which is shown in a message box.
' None of the commands can suspend another one, but each of them can itself be suspended.
Option Explicit On
Option Strict On
Option Infer Off

Imports OmniaIS

''' <summary>
''' Adds one pile at the picked point, with its Z set to zero. The mouse point first passes through
''' TrasformaPuntoDaMouse.
''' </summary>
Friend Class CmdAggiungiPaliPun
  Inherits AppComandoPuntoMinicad

  Private m_m As OmniaIS.ProGeo.ModPaliSol
  Private m_f As PaliSolForm

  Friend Sub New(ByVal m As OmniaIS.ProGeo.ModPaliSol, ByVal f As PaliSolForm)
    MyBase.New(f.c_cad, False, True)
    m_m = m
    m_f = f
  End Sub

  Public Overrides ReadOnly Property Nome() As String
    Get
      Return "Aggiungi pali per punti"
    End Get
  End Property
  Protected Overrides Function OnEsegui() As String
    Dim p0 As G2dPunto = PuntoReale
    Try
      ' The next three lines take the pile at index PalNumero - 1 to be the one just added, so
      ' this call must run before them.
      m_m.Dati.PalAggiungi()
      m_m.Dati.PalX0(m_m.Dati.PalNumero - 1) = p0.x
      m_m.Dati.PalY0(m_m.Dati.PalNumero - 1) = p0.y
      m_m.Dati.PalZ0(m_m.Dati.PalNumero - 1) = 0.0
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    ' This runs outside the Try, so the form also refreshes after a failure and shows the data as
    ' far as it got.
    m_f.m_evoff = True
    m_f.CtrlAggiorna()
    m_f.DisAggiorna(False)
    m_f.m_evoff = False
    Return String.Empty
  End Function
  Public Overrides Function PuoSospendere(ByVal info As IAppCmdInformazioni) As Boolean
    Return False
  End Function
  Public Overrides Function PuoEssereSospeso(ByVal info As IAppCmdInformazioni) As Boolean
    Return True
  End Function
  ''' <summary>
  ''' Every mouse point is replaced by p.Arrotondato(2) before the command uses it.
  ''' </summary>
  Protected Overrides Function TrasformaPuntoDaMouse(ByVal p As G2dPunto) As G2dPunto
    Return p.Arrotondato(2)
  End Function
End Class
''' <summary>
''' Adds m_nc piles evenly spaced along the picked segment, with both endpoints included.
''' </summary>
Friend Class CmdAggiungiPaliSeg
  Inherits AppComandoTestoSegmentoMinicad

  Private m_m As OmniaIS.ProGeo.ModPaliSol
  Private m_f As PaliSolForm

  ''' <summary>
  ''' Set by VerificaTesto; OnEsegui uses whatever value was stored there last.
  ''' </summary>
  Private m_nc As Integer

  Friend Sub New(ByVal m As OmniaIS.ProGeo.ModPaliSol, ByVal f As PaliSolForm)
    MyBase.New(f.c_cad, True, True, True)
    m_m = m
    m_f = f
  End Sub
  Public Overrides ReadOnly Property Nome() As String
    Get
      Return "Aggiungi pali segmento"
    End Get
  End Property
  Protected Overrides ReadOnly Property RichiestaTesto() As String
    Get
      Return "Inserire il numero di pali."
    End Get
  End Property
  ''' <summary>
  ''' Returning False rejects the input. This happens for text that is not an integer and for counts
  ''' of one or less, since both ends of the segment get a pile.
  ''' </summary>
  Protected Overrides Function VerificaTesto(ByVal txtint As String, ByVal txtsep() As String, ByVal info As IAppInfoComandi) As Boolean
    Try
      m_nc = Integer.Parse(txtint)
    Catch ex As Exception
      Return False
    End Try
    ' Any count of one or less is rejected, because with one pile the divisor m_nc - 1 in OnEsegui
    ' would be zero.
    If m_nc <= 1 Then Return False
    Return True
  End Function
  Protected Overrides Function OnEsegui() As String
    Dim p0 As G2dPunto = PuntoRealeIni
    Dim p1 As G2dPunto = PuntoRealeFin

    Dim i As Integer
    Dim xl As Double
    Dim yl As Double

    Try
      For i = 0 To m_nc - 1
        ' For example, with p0 = (0,0), p1 = (10,0) and m_nc = 3, the step is 10 / 2 = 5, which
        ' gives piles at x = 0, 5 and 10.
        xl = p0.x + i * (p1.x - p0.x) / (m_nc - 1)
        yl = p0.y + i * (p1.y - p0.y) / (m_nc - 1)
        m_m.Dati.PalAggiungi()
        m_m.Dati.PalX0(m_m.Dati.PalNumero - 1) = xl
        m_m.Dati.PalY0(m_m.Dati.PalNumero - 1) = yl
        m_m.Dati.PalZ0(m_m.Dati.PalNumero - 1) = 0.0
      Next
    Catch ex As Exception
      ' An exception stops the loop partway through, and the piles already added stay in the data.
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_f.m_evoff = True
    m_f.CtrlAggiorna()
    m_f.DisAggiorna(False)
    m_f.m_evoff = False
    Return String.Empty
  End Function
  Public Overrides Function PuoSospendere(ByVal info As IAppCmdInformazioni) As Boolean
    Return False
  End Function
  Public Overrides Function PuoEssereSospeso(ByVal info As IAppCmdInformazioni) As Boolean
    Return True
  End Function
  Protected Overrides Function TrasformaPuntoDaMouse(ByVal p As G2dPunto) As G2dPunto
    Return p.Arrotondato(2)
  End Function
End Class
''' <summary>
''' Sets the diameter of every pile whose centre lies inside the picked window.
''' </summary>
Friend Class CmdAssegnaDiametroPali
  Inherits AppComandoTestoFinestraMinicad

  Private m_m As OmniaIS.ProGeo.ModPaliSol
  Private m_f As PaliSolForm

  ''' <summary>
  ''' The diameter as typed, in cm; it stays at zero until VerificaTesto accepts a value.
  ''' </summary>
  Private m_dp As Double

  Friend Sub New(ByVal m As OmniaIS.ProGeo.ModPaliSol, ByVal f As PaliSolForm)
    MyBase.New(f.c_cad, True, True)
    m_m = m
    m_f = f
    m_dp = 0
  End Sub
  Public Overrides ReadOnly Property Nome() As String
    Get
      Return "Assegna Diametro Pali"
    End Get
  End Property
  Protected Overrides ReadOnly Property RichiestaTesto() As String
    Get
      Return "Inserire il diametro [cm]"
    End Get
  End Property
  Protected Overrides Function VerificaTesto(ByVal txtint As String, ByVal txtsep() As String, ByVal info As IAppInfoComandi) As Boolean
    Try
      ' Double.Parse reads the text using the current culture's decimal separator.
      m_dp = Double.Parse(txtint)
    Catch ex As Exception
      Return False
    End Try
    ' Zero and negative diameters are rejected, so the command can only store a positive value.
    If m_dp <= 0 Then Return False
    Return True
  End Function

  Protected Overrides Function OnEsegui() As String
    Dim p0 As G2dPunto = PuntoRealeInfSin
    Dim p1 As G2dPunto = PuntoRealeSupDes
    Dim i As Integer
    Try
      For i = 0 To m_m.Dati.PalNumero - 1
        ' The bounds are inclusive, so a pile lying exactly on an edge of the window also counts.
        ' p0 is treated as the minimum corner and p1 as the maximum.
        If m_m.Dati.PalX0(i) >= p0.x AndAlso m_m.Dati.PalX0(i) <= p1.x AndAlso _
           m_m.Dati.PalY0(i) >= p0.y AndAlso m_m.Dati.PalY0(i) <= p1.y Then
          'Se è dentro assegno il diametro
          m_m.Dati.PalDiametro(i) = m_dp / 100 ' typed in cm, kept in m
        End If
      Next
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_f.m_evoff = True
    m_f.CtrlAggiorna()
    m_f.DisAggiorna(False)
    m_f.m_evoff = False
    Return String.Empty
  End Function
  Public Overrides Function PuoSospendere(ByVal info As IAppCmdInformazioni) As Boolean
    Return False
  End Function
  Public Overrides Function PuoEssereSospeso(ByVal info As IAppCmdInformazioni) As Boolean
    Return True
  End Function
End Class

''' <summary>
''' Sets the length of every pile whose centre lies inside the picked window, using the same
''' inclusive test and the same cm to m conversion as the diameter command.
''' </summary>
Friend Class CmdAssegnaLunghezzaPali
  Inherits AppComandoTestoFinestraMinicad

  Private m_m As OmniaIS.ProGeo.ModPaliSol
  Private m_f As PaliSolForm

  Private m_lun As Double

  Friend Sub New(ByVal m As OmniaIS.ProGeo.ModPaliSol, ByVal f As PaliSolForm)
    MyBase.New(f.c_cad, True, True)
    m_m = m
    m_f = f
    m_lun = 0
  End Sub
  Public Overrides ReadOnly Property Nome() As String
    Get
      Return "Assegna Lunghezza Pali"
    End Get
  End Property
  Protected Overrides ReadOnly Property RichiestaTesto() As String
    Get
      Return "Inserire la lunghezza [cm]"
    End Get
  End Property
  Protected Overrides Function VerificaTesto(ByVal txtint As String, ByVal txtsep() As String, ByVal info As IAppInfoComandi) As Boolean
    Try
      ' As with the diameter, text that cannot be parsed leaves the prompt unanswered instead of
      ' raising an error.
      m_lun = Double.Parse(txtint)
    Catch ex As Exception
      Return False
    End Try
    If m_lun <= 0 Then Return False
    Return True
  End Function

  Protected Overrides Function OnEsegui() As String
    Dim p0 As G2dPunto = PuntoRealeInfSin
    Dim p1 As G2dPunto = PuntoRealeSupDes
    Dim i As Integer
    Try
      For i = 0 To m_m.Dati.PalNumero - 1
        If m_m.Dati.PalX0(i) >= p0.x AndAlso m_m.Dati.PalX0(i) <= p1.x AndAlso _
           m_m.Dati.PalY0(i) >= p0.y AndAlso m_m.Dati.PalY0(i) <= p1.y Then
          'Se è dentro assegno la lunghezza
          m_m.Dati.PalLunghezza(i) = m_lun / 100 ' typed in cm, kept in m
        End If
      Next
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_f.m_evoff = True
    m_f.CtrlAggiorna()
    m_f.DisAggiorna(False)
    m_f.m_evoff = False
    Return String.Empty
  End Function
  Public Overrides Function PuoSospendere(ByVal info As IAppCmdInformazioni) As Boolean
    Return False
  End Function
  Public Overrides Function PuoEssereSospeso(ByVal info As IAppCmdInformazioni) As Boolean
    Return True
  End Function
End Class
''' <summary>
''' Deletes every pile whose centre lies inside the picked window, with inclusive bounds.
''' </summary>
Friend Class CmdEliminaPali
  Inherits AppComandoFinestraMinicad

  Private m_m As OmniaIS.ProGeo.ModPaliSol
  Private m_f As PaliSolForm

  Friend Sub New(ByVal m As OmniaIS.ProGeo.ModPaliSol, ByVal f As PaliSolForm)
    MyBase.New(f.c_cad, True, True)
    m_m = m
    m_f = f
  End Sub
  Public Overrides ReadOnly Property Nome() As String
    Get
      Return "Elimina Pali"
    End Get
  End Property
  Protected Overrides Function OnEsegui() As String
    Dim p0 As G2dPunto = PuntoRealeInfSin
    Dim p1 As G2dPunto = PuntoRealeSupDes
    Dim i As Integer
    Try
      i = 0
      ' A Do loop is used so that PalNumero is read again on each pass as deletions shrink the
      ' list. For example, with three piles where the first two are inside, index 0 is deleted
      ' twice, then the last remaining pile is tested at index 0.
      Do While i < m_m.Dati.PalNumero
        If m_m.Dati.PalX0(i) >= p0.x AndAlso m_m.Dati.PalX0(i) <= p1.x AndAlso _
           m_m.Dati.PalY0(i) >= p0.y AndAlso m_m.Dati.PalY0(i) <= p1.y Then
          'Se è dentro elimino il palo
          m_m.Dati.PalElimina(i)
          'Non devo fare niente per ripetere il ciclo nello stesso indice
          'in quanto al prossimo giro il palo riempirà il buco....
        Else
          i = i + 1
        End If
      Loop
    Catch ex As Exception
      MessageBox.Show(ex.Message, g_dp.TitoloProg, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
    m_f.m_evoff = True
    m_f.CtrlAggiorna()
    m_f.DisAggiorna(False)
    m_f.m_evoff = False
    Return String.Empty
  End Function

  ''' <summary>
  ''' Like the other commands, this one never suspends another command but can be suspended itself.
  ''' </summary>
  Public Overrides Function PuoSospendere(ByVal info As IAppCmdInformazioni) As Boolean
    Return False
  End Function
  Public Overrides Function PuoEssereSospeso(ByVal info As IAppCmdInformazioni) As Boolean
    Return True
  End Function
End Class
