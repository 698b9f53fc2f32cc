' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS

    ''' <summary>
    ''' D.M. LL.PP. 11 marzo 1988, the safety factors of shallow foundations checked by allowable
    ''' stresses.
    ''' </summary>
    Public NotInheritable Class NorDM11mar88

        Private Sub New()
        End Sub

        ''' <summary>
        ''' C.4.2: the bearing capacity must be at least 3 times the load.
        ''' </summary>
        Public Const C_4_2_FSQamm As Double = 3.0

        ''' <summary>
        ''' D.4.2 (C.4.2): the resistance to sliding must be at least 1.3 times the horizontal load.
        ''' </summary>
        Public Const D_4_2_RappTrasl As Double = 1.3

    End Class

End Namespace
