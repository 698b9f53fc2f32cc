' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.ComponentModel
Imports System.Globalization

Namespace OmniaIS

    ''' <summary>
    ''' What a command may ask about the queue that runs it, when it decides whether it may suspend
    ''' or be suspended. The queue passes itself.
    ''' </summary>
    Public Interface IAppCmdInformazioni
    End Interface

    ''' <summary>
    ''' The base of every command. The queue hands it the points picked on the CAD or typed, one
    ''' for each prompt given to the constructor, and runs it once it has them all.
    ''' </summary>
    Public MustInherit Class AppComando

        Private ReadOnly m_cad As CtrMiniCad
        Private ReadOnly m_finestra As Boolean
        Private ReadOnly m_richieste As String()
        Private ReadOnly m_punti As New List(Of G2dPunto)

        ''' <summary>
        ''' cad is the control that shows the rubber band from the last point picked (Nothing:
        ''' none); finestra True makes that band a rectangle, False a line. richieste are the
        ''' prompts of the points, in order; with none the command runs as soon as it starts.
        ''' </summary>
        Friend Sub New(ByVal cad As CtrMiniCad, ByVal finestra As Boolean, ByVal ParamArray richieste As String())
            m_cad = cad
            m_finestra = finestra
            m_richieste = richieste
        End Sub

        ''' <summary>
        ''' The title of the command, shown with its prompts.
        ''' </summary>
        Public MustOverride ReadOnly Property Nome As String

        ''' <summary>
        ''' Does the work with the input collected. Returns an empty string when all went well,
        ''' otherwise the error that the queue shows to the user.
        ''' </summary>
        Protected MustOverride Function OnEsegui() As String

        ''' <summary>
        ''' Whether this command may be started on top of the active one, which waits below.
        ''' </summary>
        Public Overridable Function PuoSospendere(ByVal info As IAppCmdInformazioni) As Boolean
            Return False
        End Function

        ''' <summary>
        ''' Whether this command may wait below another one started while it is active.
        ''' </summary>
        Public Overridable Function PuoEssereSospeso(ByVal info As IAppCmdInformazioni) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Turns a point picked with the mouse into the point the command takes; typed points
        ''' are taken as they are.
        ''' </summary>
        Protected Overridable Function TrasformaPuntoDaMouse(ByVal p As G2dPunto) As G2dPunto
            Return p
        End Function

        Friend ReadOnly Property Cad As CtrMiniCad
            Get
                Return m_cad
            End Get
        End Property

        ''' <summary>
        ''' The points collected so far.
        ''' </summary>
        Friend ReadOnly Property Punti As List(Of G2dPunto)
            Get
                Return m_punti
            End Get
        End Property

        ''' <summary>
        ''' True when the command has all its input and can run.
        ''' </summary>
        Friend Overridable ReadOnly Property Completo As Boolean
            Get
                Return m_punti.Count >= m_richieste.Length
            End Get
        End Property

        ''' <summary>
        ''' The prompt of the next input; empty when the command has all its input.
        ''' </summary>
        Friend Overridable Function Richiesta() As String
            If m_punti.Count < m_richieste.Length Then Return m_richieste(m_punti.Count)
            Return String.Empty
        End Function

        ''' <summary>
        ''' Takes the next point; False when the command wants no more points.
        ''' </summary>
        Friend Overridable Function AggiungiPunto(ByVal p As G2dPunto) As Boolean
            If m_punti.Count >= m_richieste.Length Then Return False
            m_punti.Add(p)
            Return True
        End Function

        Friend Function PuntoDaMouse(ByVal p As G2dPunto) As G2dPunto
            Return TrasformaPuntoDaMouse(p)
        End Function

        ''' <summary>
        ''' Takes typed input: a point written "x;y" or "x y" in the current culture. False when
        ''' the text is not a point or no point is wanted.
        ''' </summary>
        Friend Overridable Function AggiungiTesto(ByVal testo As String) As Boolean
            Dim parti As String() = testo.Split(New Char() {";"c, " "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            Dim x As Double
            Dim y As Double
            If parti.Length <> 2 Then Return False
            If Not Double.TryParse(parti(0), NumberStyles.Float, CultureInfo.CurrentCulture, x) Then Return False
            If Not Double.TryParse(parti(1), NumberStyles.Float, CultureInfo.CurrentCulture, y) Then Return False
            Return AggiungiPunto(New G2dPunto(x, y))
        End Function

        Friend Function Esegui() As String
            Return OnEsegui()
        End Function

        ''' <summary>
        ''' True makes the command start again for new input each time it has run, until it is
        ''' closed or cancelled.
        ''' </summary>
        Friend Ripeti As Boolean

        ''' <summary>
        ''' The queue that runs the command, set when it starts.
        ''' </summary>
        Friend Coda As AppCodaComandi

        ''' <summary>
        ''' Forgets the input, before the command starts again.
        ''' </summary>
        Friend Overridable Sub Riparti()
            m_punti.Clear()
        End Sub

        ''' <summary>
        ''' Shows the rubber band from the last point picked while more points are wanted.
        ''' </summary>
        Friend Overridable Sub AggiornaElastico()
            If m_cad Is Nothing Then Return
            m_cad.ElasticoFinestra = m_finestra
            m_cad.Elastico = If(m_punti.Count > 0 AndAlso Not Completo, m_punti(m_punti.Count - 1), Nothing)
        End Sub

        Friend Sub TogliElastico()
            If m_cad IsNot Nothing Then m_cad.Elastico = Nothing
        End Sub

    End Class

    ''' <summary>
    ''' Runs commands from mouse picks and typed input. The active command is the last one started;
    ''' up to NumeroMax commands may stack, each waiting for the one above it to end.
    ''' </summary>
    Public Class AppCodaComandi
        Inherits Component
        Implements IAppCmdInformazioni, IAppInfoComandi

        ''' <summary>
        ''' Raised after a command has run; the programs read nothing from it.
        ''' </summary>
        Public Class AppComandoEventArgs
            Inherits EventArgs

        End Class

        ''' <summary>
        ''' The active command's name and prompt; both empty when no command is active.
        ''' </summary>
        Public Class AppRichiestaEventArgs
            Inherits EventArgs

            Private ReadOnly m_titolo As String
            Private ReadOnly m_testo As String

            Friend Sub New(ByVal titolo As String, ByVal testo As String)
                m_titolo = titolo
                m_testo = testo
            End Sub

            Public ReadOnly Property Titolo As String
                Get
                    Return m_titolo
                End Get
            End Property

            Public ReadOnly Property Testo As String
                Get
                    Return m_testo
                End Get
            End Property

        End Class

        ''' <summary>
        ''' Raised after a command has run.
        ''' </summary>
        Public Event IsCmdEseguito(ByVal sender As Object, ByVal e As AppComandoEventArgs)

        ''' <summary>
        ''' Raised whenever the prompt changes.
        ''' </summary>
        Public Event IsCmdRichiesta(ByVal sender As Object, ByVal e As AppRichiestaEventArgs)

        Private Const TestoNonValido As String = "Dato non valido. "

        Private ReadOnly m_pila As New List(Of AppComando)
        Private m_max As Integer = 2

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>
        ''' How many commands may stack by suspension.
        ''' </summary>
        Public Property NumeroMax As Integer
            Get
                Return m_max
            End Get
            Set(ByVal value As Integer)
                m_max = value
            End Set
        End Property

        ''' <summary>
        ''' The commands active or waiting.
        ''' </summary>
        Public ReadOnly Property Numero As Integer
            Get
                Return m_pila.Count
            End Get
        End Property

        Private ReadOnly Property Attivo As AppComando
            Get
                Return m_pila(m_pila.Count - 1)
            End Get
        End Property

        ''' <summary>
        ''' Starts a command. It goes on top of the active one when there is room and both agree;
        ''' otherwise every command is cancelled first.
        ''' </summary>
        Public Sub Avvia(ByVal cmd As AppComando)
            If Numero > 0 Then
                If Numero < m_max AndAlso cmd.PuoSospendere(Me) AndAlso Attivo.PuoEssereSospeso(Me) Then
                    Attivo.TogliElastico()
                Else
                    AnnullaTutto(False)
                End If
            End If
            cmd.Coda = Me
            m_pila.Add(cmd)
            Avanza()
        End Sub

        ''' <summary>
        ''' Ends the active command: it runs if it has all its input, else it is cancelled. The
        ''' command below it, if any, goes on. aggiorna True raises IsCmdRichiesta.
        ''' </summary>
        Public Sub ChiudiOAnnulla(ByVal aggiorna As Boolean)
            If Numero = 0 Then Return
            Chiudi(Attivo.Completo, aggiorna)
        End Sub

        ''' <summary>
        ''' Cancels every command. aggiorna True raises IsCmdRichiesta.
        ''' </summary>
        Public Sub AnnullaTutto(ByVal aggiorna As Boolean)
            For Each c As AppComando In m_pila
                c.TogliElastico()
            Next
            m_pila.Clear()
            If aggiorna Then Richiesta(String.Empty)
        End Sub

        ''' <summary>
        ''' A point picked on the CAD goes to the active command.
        ''' </summary>
        Public Sub DatiCadMouseClick(ByVal sender As Object, ByVal e As CtrMiniCad.ISCadMouseEventArgs)
            If Numero = 0 Then Return
            If Attivo.AggiungiPunto(Attivo.PuntoDaMouse(e.TrappolaPuntoReale)) Then Avanza()
        End Sub

        ''' <summary>
        ''' Moves the end of the active command's rubber band to the mouse.
        ''' </summary>
        Public Sub DatiCadMouseMove(ByVal sender As Object, ByVal e As CtrMiniCad.ISCadMouseEventArgs)
            If Numero = 0 OrElse Attivo.Cad Is Nothing Then Return
            Attivo.Cad.MuoviElastico(Attivo.PuntoDaMouse(e.TrappolaPuntoReale))
        End Sub

        ''' <summary>
        ''' Enter with text gives it to the active command (a point "x;y" or "x y"); Enter with no
        ''' text ends the command as ChiudiOAnnulla(True) does.
        ''' </summary>
        Public Sub DatiKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs, ByVal testo As String)
            If e.KeyCode <> Keys.Enter OrElse Numero = 0 Then Return
            e.Handled = True
            e.SuppressKeyPress = True
            If testo.Trim() = String.Empty Then
                ChiudiOAnnulla(True)
            ElseIf Attivo.AggiungiTesto(testo) Then
                Avanza()
            Else
                Richiesta(TestoNonValido)
            End If
        End Sub

        ''' <summary>
        ''' After new input: runs the active command if it has all it needs, else asks for the
        ''' next input.
        ''' </summary>
        Private Sub Avanza()
            If Attivo.Completo Then
                Chiudi(True, True)
            Else
                Attivo.AggiornaElastico()
                Richiesta(String.Empty)
            End If
        End Sub

        Private Sub Chiudi(ByVal esegui As Boolean, ByVal aggiorna As Boolean)
            Dim cmd As AppComando = Attivo
            m_pila.RemoveAt(m_pila.Count - 1)
            cmd.TogliElastico()
            If esegui Then
                Dim err As String = cmd.Esegui()
                If err <> String.Empty Then MessageBox.Show(err, cmd.Nome, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                RaiseEvent IsCmdEseguito(Me, New AppComandoEventArgs())
                If cmd.Ripeti Then
                    cmd.Riparti()
                    m_pila.Add(cmd)
                End If
            End If
            If Numero > 0 Then Attivo.AggiornaElastico()
            If aggiorna Then Richiesta(String.Empty)
        End Sub

        ''' <summary>
        ''' Raises IsCmdRichiesta with the active command's prompt, after prefisso.
        ''' </summary>
        Private Sub Richiesta(ByVal prefisso As String)
            If Numero = 0 Then
                RaiseEvent IsCmdRichiesta(Me, New AppRichiestaEventArgs(String.Empty, String.Empty))
            Else
                RaiseEvent IsCmdRichiesta(Me, New AppRichiestaEventArgs(Attivo.Nome, prefisso & Attivo.Richiesta()))
            End If
        End Sub

    End Class

    ''' <summary>
    ''' The view commands of the CAD control. They may suspend other commands and be suspended.
    ''' </summary>
    Public NotInheritable Class AppComandiStandard

        Private Const Angolo1 As String = "Primo angolo della finestra:"
        Private Const Angolo2 As String = "Secondo angolo della finestra:"

        Private Sub New()
        End Sub

        ''' <summary>
        ''' A view command: it may suspend another command and be suspended.
        ''' </summary>
        Public MustInherit Class ComandoVista
            Inherits AppComando

            Friend Sub New(ByVal cad As CtrMiniCad, ByVal finestra As Boolean, ByVal ParamArray richieste As String())
                MyBase.New(cad, finestra, richieste)
            End Sub

            Public Overrides Function PuoSospendere(ByVal info As IAppCmdInformazioni) As Boolean
                Return True
            End Function

            Public Overrides Function PuoEssereSospeso(ByVal info As IAppCmdInformazioni) As Boolean
                Return True
            End Function

        End Class

        ''' <summary>
        ''' Fits the view to the drawing; it needs no input.
        ''' </summary>
        Public Class CadOttimizza
            Inherits ComandoVista

            Public Sub New(ByVal cad As CtrMiniCad)
                MyBase.New(cad, False)
            End Sub

            Public Overrides ReadOnly Property Nome As String
                Get
                    Return "Ottimizza"
                End Get
            End Property

            Protected Overrides Function OnEsegui() As String
                Cad.CadVistaOttimizza()
                Return String.Empty
            End Function

        End Class

        ''' <summary>
        ''' Two corners; the window between them fills the view.
        ''' </summary>
        Public Class CadZoomIn
            Inherits ComandoVista

            Public Sub New(ByVal cad As CtrMiniCad)
                MyBase.New(cad, True, Angolo1, Angolo2)
            End Sub

            Public Overrides ReadOnly Property Nome As String
                Get
                    Return "Zoom Finestra (+)"
                End Get
            End Property

            Protected Overrides Function OnEsegui() As String
                Dim p1 As G2dPunto = Punti(0)
                Dim p2 As G2dPunto = Punti(1)
                If p1.x = p2.x AndAlso p1.y = p2.y Then Return "I due angoli della finestra coincidono."
                Cad.VistaFinestra(p1, p2)
                Return String.Empty
            End Function

        End Class

        ''' <summary>
        ''' Two corners; what the view shows now shrinks into the window between them.
        ''' </summary>
        Public Class CadZoomOut
            Inherits ComandoVista

            Public Sub New(ByVal cad As CtrMiniCad)
                MyBase.New(cad, True, Angolo1, Angolo2)
            End Sub

            Public Overrides ReadOnly Property Nome As String
                Get
                    Return "Zoom Finestra (-)"
                End Get
            End Property

            ''' <summary>
            ''' The scale shrinks by the factor that makes the view fit the window, and the centre
            ''' moves so that the old view lands where the window was drawn.
            ''' </summary>
            Protected Overrides Function OnEsegui() As String
                Dim p1 As G2dPunto = Punti(0)
                Dim p2 As G2dPunto = Punti(1)
                Dim lw As Double = Math.Abs(p2.x - p1.x)
                Dim lh As Double = Math.Abs(p2.y - p1.y)
                If lw = 0 AndAlso lh = 0 Then Return "I due angoli della finestra coincidono."
                Dim a As G2dPunto = Cad.DaSchermo(0, Cad.ClientSize.Height)
                Dim b As G2dPunto = Cad.DaSchermo(Cad.ClientSize.Width, 0)
                Dim vc As New G2dPunto((a.x + b.x) / 2, (a.y + b.y) / 2)
                Dim fx As Double = lw / (b.x - a.x)
                Dim fy As Double = lh / (b.y - a.y)
                Dim f As Double = If(lw = 0, fy, If(lh = 0, fx, Math.Min(fx, fy)))
                Dim wcx As Double = (p1.x + p2.x) / 2
                Dim wcy As Double = (p1.y + p2.y) / 2
                Cad.VistaScala(f, New G2dPunto(vc.x - (wcx - vc.x) / f, vc.y - (wcy - vc.y) / f))
                Return String.Empty
            End Function

        End Class

        ''' <summary>
        ''' Two points; the drawing moves by the vector from the first to the second.
        ''' </summary>
        Public Class CadPan
            Inherits ComandoVista

            Public Sub New(ByVal cad As CtrMiniCad)
                MyBase.New(cad, False, "Punto base:", "Secondo punto:")
            End Sub

            Public Overrides ReadOnly Property Nome As String
                Get
                    Return "Trasla"
                End Get
            End Property

            Protected Overrides Function OnEsegui() As String
                Cad.VistaTrasla(Punti(1).x - Punti(0).x, Punti(1).y - Punti(0).y)
                Return String.Empty
            End Function

        End Class

    End Class

End Namespace
