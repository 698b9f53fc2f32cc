' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS

    ''' <summary>
    ''' A point of the plane in world units. It never changes once made.
    ''' </summary>
    Public Class G2dPunto

        Private ReadOnly m_x As Double
        Private ReadOnly m_y As Double

        Public Sub New(ByVal x As Double, ByVal y As Double)
            m_x = x
            m_y = y
        End Sub

        Public ReadOnly Property x As Double
            Get
                Return m_x
            End Get
        End Property

        Public ReadOnly Property y As Double
            Get
                Return m_y
            End Get
        End Property

        ''' <summary>
        ''' The point with both coordinates rounded to the given decimals.
        ''' </summary>
        Public Function Arrotondato(ByVal cifre As Integer) As G2dPunto
            Return New G2dPunto(Math.Round(m_x, cifre), Math.Round(m_y, cifre))
        End Function

    End Class

End Namespace
