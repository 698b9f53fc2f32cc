' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS

    ''' <summary>
    ''' The data of a model. While ControllaOgniDatoInserito is True a setter refuses a value out
    ''' of its range with an ArgumentException and leaves the data as they were; False lets a whole
    ''' table be written value by value with no check.
    ''' </summary>
    <Serializable>
    Public MustInherit Class ModDati

        Private m_controlla As Boolean = True

        Public Overridable Property ControllaOgniDatoInserito As Boolean
            Get
                Return m_controlla
            End Get
            Set(ByVal v As Boolean)
                m_controlla = v
            End Set
        End Property

        Protected Sub Verifica(ByVal ok As Boolean, ByVal msg As String)
            If m_controlla AndAlso Not ok Then Throw New ArgumentException(msg)
        End Sub

    End Class

End Namespace
