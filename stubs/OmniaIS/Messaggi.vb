' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.ComponentModel

Namespace OmniaIS.Msg

    ''' <summary>
    ''' The kind of a message of a procedure. Informazione and Testo are one kind, Avviso and
    ''' Avvertimento another.
    ''' </summary>
    Public Enum TipoMessaggio
        Informazione = 0
        Testo = 0
        Avviso = 1
        Avvertimento = 1
        Errore = 2
    End Enum

End Namespace

Namespace OmniaIS

    ''' <summary>
    ''' Receives the messages of a procedure.
    ''' </summary>
    Public Interface IMsgAscoltatore
        Sub Messaggio(ByVal testo As String, ByVal tipo As Msg.TipoMessaggio)
    End Interface

    ''' <summary>
    ''' What a procedure run by FrmMsgEsecuzioneBgt writes to: its errors and its messages.
    ''' </summary>
    Public Interface IMsgEsecuzione
        ReadOnly Property ErrAscoltatore As IErrAscoltatore
        ReadOnly Property MsgAscoltatore As IMsgAscoltatore
    End Interface

    ''' <summary>
    ''' Keeps the errors of an operation in a list, to read after it.
    ''' </summary>
    Public Class ErrAscoltaElenco
        Implements IErrAscoltatore

        Friend ReadOnly Elenco As New List(Of String)

        Public Sub Errore(ByVal msg As String, ByVal livello As Err.LivelloErrore) Implements IErrAscoltatore.Errore
            Elenco.Add(msg)
        End Sub

    End Class

    ''' <summary>
    ''' A window that runs a procedure in the background once shown and lists the messages and the
    ''' errors it writes. The user cannot close it while the procedure runs.
    ''' </summary>
    Public Class FrmMsgEsecuzioneBgt
        Inherits Form
        Implements IMsgEsecuzione, IMsgAscoltatore, IErrAscoltatore

        ''' <summary>
        ''' Manuale: once the procedure has ended the window stays until the user closes it.
        ''' EscludiChiusuraDaInterfaccia: the user never closes it; it closes itself at the end.
        ''' </summary>
        Public Enum OpzioniChiusura
            Manuale
            EscludiChiusuraDaInterfaccia
        End Enum

        Public Delegate Sub FunzioneAvvio(ByVal ies As IMsgEsecuzione)

        Friend ReadOnly c_msg As New ListBox
        Friend ReadOnly c_stato As New Label
        Friend ReadOnly c_chiudi As New Button
        Private WithEvents m_bgw As New BackgroundWorker
        Private m_incorso As Boolean

        Public Sub New()
            Text = "Esecuzione"
            Size = New Size(560, 380)
            StartPosition = FormStartPosition.CenterScreen
            c_msg.Dock = DockStyle.Fill
            c_msg.IntegralHeight = False
            c_msg.HorizontalScrollbar = True
            c_stato.Dock = DockStyle.Top
            c_stato.Height = 24
            c_stato.TextAlign = ContentAlignment.MiddleLeft
            c_chiudi.Text = "Chiudi"
            c_chiudi.Enabled = False
            AddHandler c_chiudi.Click, Sub() Close()
            Dim pul As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
            pul.Controls.Add(c_chiudi)
            Controls.Add(c_msg)
            Controls.Add(c_stato)
            Controls.Add(pul)
        End Sub

        Public Property MsgOpzioniChiusura As OpzioniChiusura

        Public Property MsgFunzioneAvvio As FunzioneAvvio

        ''' <summary>
        ''' True shows the list of messages; False only the state of the procedure.
        ''' </summary>
        Public Property MsgMostraMessaggi As Boolean
            Get
                Return c_msg.Visible
            End Get
            Set(ByVal value As Boolean)
                c_msg.Visible = value
            End Set
        End Property

        Public ReadOnly Property ErrAscoltatore As IErrAscoltatore Implements IMsgEsecuzione.ErrAscoltatore
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property MsgAscoltatore As IMsgAscoltatore Implements IMsgEsecuzione.MsgAscoltatore
            Get
                Return Me
            End Get
        End Property

        ''' <summary>
        ''' True while the procedure runs.
        ''' </summary>
        Friend ReadOnly Property InEsecuzione As Boolean
            Get
                Return m_incorso
            End Get
        End Property

        ''' <summary>
        ''' Adds a message to the list; called from the procedure's thread too.
        ''' </summary>
        Public Sub Messaggio(ByVal testo As String, ByVal tipo As Msg.TipoMessaggio) Implements IMsgAscoltatore.Messaggio
            Dim s As String = testo
            Select Case tipo
                Case Msg.TipoMessaggio.Avviso : s = "ATTENZIONE: " & testo
                Case Msg.TipoMessaggio.Errore : s = "ERRORE: " & testo
            End Select
            If InvokeRequired Then
                BeginInvoke(New Action(Of String)(AddressOf Aggiungi), s)
            Else
                Aggiungi(s)
            End If
        End Sub

        Public Sub Errore(ByVal msg As String, ByVal livello As Err.LivelloErrore) Implements IErrAscoltatore.Errore
            Messaggio(msg, OmniaIS.Msg.TipoMessaggio.Errore)
        End Sub

        Private Sub Aggiungi(ByVal s As String)
            c_msg.Items.Add(s)
            c_msg.TopIndex = c_msg.Items.Count - 1
        End Sub

        Protected Overrides Sub OnShown(ByVal e As EventArgs)
            MyBase.OnShown(e)
            m_incorso = True
            c_chiudi.Visible = MsgOpzioniChiusura = OpzioniChiusura.Manuale
            c_stato.Text = "Procedura in corso..."
            m_bgw.RunWorkerAsync()
        End Sub

        Private Sub m_bgw_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles m_bgw.DoWork
            If MsgFunzioneAvvio IsNot Nothing Then MsgFunzioneAvvio.Invoke(Me)
        End Sub

        Private Sub m_bgw_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles m_bgw.RunWorkerCompleted
            If e.Error IsNot Nothing Then Aggiungi("ERRORE: " & e.Error.Message)
            m_incorso = False
            c_stato.Text = "Procedura conclusa."
            c_chiudi.Enabled = True
            If MsgOpzioniChiusura = OpzioniChiusura.EscludiChiusuraDaInterfaccia Then Close()
        End Sub

        Protected Overrides Sub OnFormClosing(ByVal e As FormClosingEventArgs)
            MyBase.OnFormClosing(e)
            If m_incorso Then e.Cancel = True
        End Sub

    End Class

End Namespace
