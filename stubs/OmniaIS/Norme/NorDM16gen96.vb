' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS

    ''' <summary>
    ''' D.M. 16 gennaio 1996, the seismic zones and the seismic coefficient C = (S - 2)/100 of the
    ''' degree of seismicity S: 12, 9 and 6 for the zones of first, second and third category.
    ''' </summary>
    Public NotInheritable Class NorDM16gen96

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Zona0 is a zone not classified as seismic. ZonaIV, which the decree does not have, is
        ''' the fourth zone of the later classification (ag = 0.05 g): S = 3.5 gives it C = 0.015,
        ''' in the proportion of C to ag of the other three (0.10, 0.07, 0.04 for 0.35, 0.25,
        ''' 0.15 g).
        ''' </summary>
        Public Enum ZonaSismica
            Zona0
            ZonaI
            ZonaII
            ZonaIII
            ZonaIV
        End Enum

        Private Shared ReadOnly s_nomi As String() = {"Zona non sismica", "Zona di I categoria (S = 12)", "Zona di II categoria (S = 9)",
                                                      "Zona di III categoria (S = 6)", "Zona 4 (S = 3.5)"}
        Private Shared ReadOnly s_gradi As Double() = {2, 12, 9, 6, 3.5}

        Public Shared Function NomeZonaSismica(ByVal z As ZonaSismica) As String
            Return s_nomi(z)
        End Function

        ''' <summary>
        ''' The degree of seismicity S of the zone; 2 for a zone not classified, whose C is 0.
        ''' </summary>
        Public Shared Function GradoDiSismicita(ByVal z As ZonaSismica) As Double
            Return s_gradi(z)
        End Function

        ''' <summary>
        ''' The seismic coefficient C = (S - 2)/100.
        ''' </summary>
        Public Shared Function CoeffIntSismica(ByVal s As Double) As Double
            Return (s - 2) / 100
        End Function

    End Class

End Namespace
