' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.Globalization

Namespace OmniaIS

    ''' <summary>
    ''' A number typed in a text box, with the name of its unit on the right. The value is kept in
    ''' base units and shown in the unit that NumIndiceUnita picks from NumGrandezza. The user's
    ''' edit is committed by Enter or by leaving the box, and reaches NumValore only when a handler
    ''' of ISNumTextChanging accepts it.
    ''' </summary>
    Public Class CtrNumero
        Inherits UserControl

        ''' <summary>
        ''' The value typed by the user, in base units. ConsentiModifica starts False: the handler
        ''' sets it True once the model has taken the value.
        ''' </summary>
        Public Class ISNumTextChangingEventArgs
            Inherits EventArgs

            Private ReadOnly m_nuovo As Double

            Friend Sub New(ByVal nuovo As Double)
                m_nuovo = nuovo
            End Sub

            Public ReadOnly Property ValoreNuovo As Double
                Get
                    Return m_nuovo
                End Get
            End Property

            Public Property ConsentiModifica As Boolean

        End Class

        ''' <summary>
        ''' Raised when the user commits a new number, before it is kept.
        ''' </summary>
        Public Event ISNumTextChanging(ByVal sender As Object, ByVal e As ISNumTextChangingEventArgs)
        ''' <summary>
        ''' Raised after a number typed by the user has been kept.
        ''' </summary>
        Public Event ISNumTextChanged(ByVal sender As Object, ByVal e As EventArgs)

        Friend ReadOnly Casella As New TextBox
        Friend ReadOnly Unita As New Label

        Private m_grandezza As UMisGrandezza = UMisGrandezza.Nessuna
        Private m_opzioni As New UMis.OpzTestoNumero
        Private m_indice As Integer
        Private m_valore As Double
        ''' <summary>
        ''' The text last written in the box from the value, to tell whether the user changed it.
        ''' </summary>
        Private m_testo As String = ""

        Public Sub New()
            Unita.AutoSize = True
            Unita.Dock = DockStyle.Right
            Unita.TextAlign = ContentAlignment.MiddleLeft
            Casella.Dock = DockStyle.Fill
            Casella.TextAlign = HorizontalAlignment.Right
            AddHandler Casella.KeyDown, AddressOf Casella_KeyDown
            AddHandler Casella.Leave, Sub() Conferma()
            Controls.Add(Casella)
            Controls.Add(Unita)
            Size = New Size(150, 20)
            Mostra()
        End Sub

        Public Property NumGrandezza As UMisGrandezza
            Get
                Return m_grandezza
            End Get
            Set(ByVal value As UMisGrandezza)
                m_grandezza = value
                Mostra()
            End Set
        End Property

        Public Property NumOpzioni As UMis.OpzTestoNumero
            Get
                Return m_opzioni
            End Get
            Set(ByVal value As UMis.OpzTestoNumero)
                m_opzioni = value
                Mostra()
            End Set
        End Property

        Public Property NumIndiceUnita As Integer
            Get
                Return m_indice
            End Get
            Set(ByVal value As Integer)
                m_indice = value
                Mostra()
            End Set
        End Property

        ''' <summary>
        ''' The tip shown when the mouse rests on the box.
        ''' </summary>
        Public Property NumToolTip As String
            Get
                Return If(m_tip Is Nothing, "", m_tip.GetToolTip(Casella))
            End Get
            Set(ByVal value As String)
                If m_tip Is Nothing Then m_tip = New ToolTip
                m_tip.SetToolTip(Casella, value)
            End Set
        End Property

        Private m_tip As ToolTip

        ''' <summary>
        ''' The value in base units. Setting it shows it and raises no event.
        ''' </summary>
        Public Property NumValore As Double
            Get
                Return m_valore
            End Get
            Set(ByVal value As Double)
                m_valore = value
                Mostra()
            End Set
        End Property

        ''' <summary>
        ''' Writes the value in the box and the unit in the label.
        ''' </summary>
        Private Sub Mostra()
            m_testo = m_opzioni.Formatta(m_grandezza.DaBase(m_valore, m_indice))
            Casella.Text = m_testo
            Unita.Text = m_grandezza.NomeUnita(m_indice)
        End Sub

        ''' <summary>
        ''' Commits the text of the box: an unchanged text does nothing, a text that is not a
        ''' number is put back, a number is offered to ISNumTextChanging and then kept or put back.
        ''' </summary>
        Friend Sub Conferma()
            If Casella.Text = m_testo Then Return
            Dim v As Double
            If Not Double.TryParse(Casella.Text, NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, v) Then
                Mostra()
                Return
            End If
            Dim e As New ISNumTextChangingEventArgs(m_grandezza.ABase(v, m_indice))
            ' A box that no handler watches, as in a dialog, keeps the number typed.
            If ISNumTextChangingEvent Is Nothing Then e.ConsentiModifica = True
            RaiseEvent ISNumTextChanging(Me, e)
            If e.ConsentiModifica Then m_valore = e.ValoreNuovo
            Mostra()
            If e.ConsentiModifica Then RaiseEvent ISNumTextChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub Casella_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then
                Conferma()
                Casella.SelectAll()
                e.SuppressKeyPress = True
            End If
        End Sub

        ''' <summary>
        ''' Copy, cut and paste go to the box, before the form's menu shortcuts can take them.
        ''' </summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            If Casella.Focused Then
                Select Case keyData
                    Case Keys.Control Or Keys.C : Casella.Copy() : Return True
                    Case Keys.Control Or Keys.X : Casella.Cut() : Return True
                    Case Keys.Control Or Keys.V : Casella.Paste() : Return True
                End Select
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

    End Class

End Namespace
