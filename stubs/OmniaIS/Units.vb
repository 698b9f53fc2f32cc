' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS

    ''' <summary>
    ''' Units under the name IS SuperFond gives them: the same dimensions, kinds and number
    ''' options as UMis, which it inherits, and the conversion of accelerations.
    ''' </summary>
    Public Class Units
        Inherits UMis

        Public Enum UnitaAccelerazione
            ms2
            cms2
            g
        End Enum

        ''' <summary>
        ''' The acceleration v, given in the unit da, in the unit a (g = 9.80665 m/s²).
        ''' </summary>
        Public Shared Function ConvertiAccelerazione(ByVal v As Double, ByVal da As UnitaAccelerazione, ByVal a As UnitaAccelerazione) As Double
            Return v * InMetriAlSecondoQuadro(da) / InMetriAlSecondoQuadro(a)
        End Function

        Private Shared Function InMetriAlSecondoQuadro(ByVal u As UnitaAccelerazione) As Double
            Select Case u
                Case UnitaAccelerazione.cms2 : Return 0.01
                Case UnitaAccelerazione.g : Return 9.80665
                Case Else : Return 1
            End Select
        End Function

    End Class

End Namespace
