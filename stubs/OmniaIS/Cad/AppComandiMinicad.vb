' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS

    ''' <summary>
    ''' What a command may ask about the queue that runs it, when it checks a typed text. The queue
    ''' passes itself.
    ''' </summary>
    Public Interface IAppInfoComandi
    End Interface

    ''' <summary>
    ''' A command that takes one point picked on the CAD or typed "x;y". elastico True draws a
    ''' line from the point picked last to the mouse; ripeti True asks for a new point each time
    ''' the command has run, until it is closed.
    ''' </summary>
    Public MustInherit Class AppComandoPuntoMinicad
        Inherits AppComando

        Private m_ultimo As G2dPunto

        Public Sub New(ByVal cad As CtrMiniCad, ByVal elastico As Boolean, ByVal ripeti As Boolean)
            MyBase.New(If(elastico, cad, Nothing), False, "Punto:")
            Me.Ripeti = ripeti
        End Sub

        Protected ReadOnly Property PuntoReale As G2dPunto
            Get
                Return Punti(0)
            End Get
        End Property

        Friend Overrides Sub Riparti()
            m_ultimo = Punti(0)
            MyBase.Riparti()
        End Sub

        Friend Overrides Sub AggiornaElastico()
            If Cad Is Nothing Then Return
            Cad.ElasticoFinestra = False
            Cad.Elastico = m_ultimo
        End Sub

    End Class

    ''' <summary>
    ''' A command that takes the two corners of a window, picked or typed, and gives them as its
    ''' lower left and upper right corners whatever the order of the picks. elastico True draws
    ''' the window from the first corner to the mouse; ripeti as for AppComandoPuntoMinicad.
    ''' </summary>
    Public MustInherit Class AppComandoFinestraMinicad
        Inherits AppComando

        Public Sub New(ByVal cad As CtrMiniCad, ByVal elastico As Boolean, ByVal ripeti As Boolean)
            MyBase.New(If(elastico, cad, Nothing), True, "Primo angolo della finestra:", "Secondo angolo della finestra:")
            Me.Ripeti = ripeti
        End Sub

        Protected ReadOnly Property PuntoRealeInfSin As G2dPunto
            Get
                Return AppComandoTestoMinicad.Angolo(Punti, False)
            End Get
        End Property

        Protected ReadOnly Property PuntoRealeSupDes As G2dPunto
            Get
                Return AppComandoTestoMinicad.Angolo(Punti, True)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' A command that first asks for a text, which VerificaTesto checks, and then for points. The
    ''' text is kept when the command starts again, unless testoOgniVolta asks for it each time.
    ''' </summary>
    Public MustInherit Class AppComandoTestoMinicad
        Inherits AppComando

        Private ReadOnly m_testoogni As Boolean
        Private m_testo As Boolean

        Friend Sub New(ByVal cad As CtrMiniCad, ByVal finestra As Boolean, ByVal ripeti As Boolean, ByVal testoOgniVolta As Boolean, ByVal ParamArray richieste As String())
            MyBase.New(cad, finestra, richieste)
            Me.Ripeti = ripeti
            m_testoogni = testoOgniVolta
        End Sub

        ''' <summary>
        ''' The prompt of the text.
        ''' </summary>
        Protected MustOverride ReadOnly Property RichiestaTesto As String

        ''' <summary>
        ''' Checks the text typed, whole in txtint and split at blanks and ';' in txtsep, and keeps
        ''' what it needs. False refuses it and the text is asked again.
        ''' </summary>
        Protected MustOverride Function VerificaTesto(ByVal txtint As String, ByVal txtsep() As String, ByVal info As IAppInfoComandi) As Boolean

        Friend Overrides ReadOnly Property Completo As Boolean
            Get
                Return m_testo AndAlso MyBase.Completo
            End Get
        End Property

        Friend Overrides Function Richiesta() As String
            Return If(m_testo, MyBase.Richiesta(), RichiestaTesto)
        End Function

        ''' <summary>
        ''' Points are taken once the text has been.
        ''' </summary>
        Friend Overrides Function AggiungiPunto(ByVal p As G2dPunto) As Boolean
            Return m_testo AndAlso MyBase.AggiungiPunto(p)
        End Function

        Friend Overrides Function AggiungiTesto(ByVal testo As String) As Boolean
            If m_testo Then Return MyBase.AggiungiTesto(testo)
            Dim sep As String() = testo.Split(New Char() {";"c, " "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            m_testo = VerificaTesto(testo.Trim(), sep, Coda)
            Return m_testo
        End Function

        Friend Overrides Sub Riparti()
            MyBase.Riparti()
            If m_testoogni Then m_testo = False
        End Sub

        ''' <summary>
        ''' The lower left (sup False) or upper right (sup True) corner of the window of two points.
        ''' </summary>
        Friend Shared Function Angolo(ByVal p As List(Of G2dPunto), ByVal sup As Boolean) As G2dPunto
            If sup Then Return New G2dPunto(Math.Max(p(0).x, p(1).x), Math.Max(p(0).y, p(1).y))
            Return New G2dPunto(Math.Min(p(0).x, p(1).x), Math.Min(p(0).y, p(1).y))
        End Function

    End Class

    ''' <summary>
    ''' A text, then the two ends of a segment. elastico True draws the segment from the first end
    ''' to the mouse; ripeti as for AppComandoPuntoMinicad; testoOgniVolta True asks for the text
    ''' again each time.
    ''' </summary>
    Public MustInherit Class AppComandoTestoSegmentoMinicad
        Inherits AppComandoTestoMinicad

        Public Sub New(ByVal cad As CtrMiniCad, ByVal elastico As Boolean, ByVal ripeti As Boolean, ByVal testoOgniVolta As Boolean)
            MyBase.New(If(elastico, cad, Nothing), False, ripeti, testoOgniVolta, "Primo punto del segmento:", "Secondo punto del segmento:")
        End Sub

        Protected ReadOnly Property PuntoRealeIni As G2dPunto
            Get
                Return Punti(0)
            End Get
        End Property

        Protected ReadOnly Property PuntoRealeFin As G2dPunto
            Get
                Return Punti(1)
            End Get
        End Property

    End Class

    ''' <summary>
    ''' A text, then the two corners of a window, given as for AppComandoFinestraMinicad. The text
    ''' is kept when the command starts again.
    ''' </summary>
    Public MustInherit Class AppComandoTestoFinestraMinicad
        Inherits AppComandoTestoMinicad

        Public Sub New(ByVal cad As CtrMiniCad, ByVal elastico As Boolean, ByVal ripeti As Boolean)
            MyBase.New(If(elastico, cad, Nothing), True, ripeti, False, "Primo angolo della finestra:", "Secondo angolo della finestra:")
        End Sub

        Protected ReadOnly Property PuntoRealeInfSin As G2dPunto
            Get
                Return Angolo(Punti, False)
            End Get
        End Property

        Protected ReadOnly Property PuntoRealeSupDes As G2dPunto
            Get
                Return Angolo(Punti, True)
            End Get
        End Property

    End Class

End Namespace
