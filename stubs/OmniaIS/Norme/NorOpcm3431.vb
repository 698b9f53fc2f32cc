' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS

    ''' <summary>
    ''' The seismic rules of the Ordinanza PCM 3274 of 2003, as amended by the Ordinanza 3431 of
    ''' 2005: the seismic zones with their peak ground acceleration and the soil categories with
    ''' their soil factor.
    ''' </summary>
    Public Class NorOpcm3431

        ''' <summary>
        ''' The seismic zone. The programs write Zona1..Zona4 and read z1..z4: each pair is one
        ''' zone.
        ''' </summary>
        Public Enum ZonaSismica
            Zona1 = 0
            z1 = 0
            Zona2 = 1
            z2 = 1
            Zona3 = 2
            z3 = 2
            Zona4 = 3
            z4 = 3
        End Enum

        ''' <summary>
        ''' The category of the ground under the foundation, A (rock) to E.
        ''' </summary>
        Public Enum CategoriaSuolo
            A
            B
            C
            D
            E
        End Enum

        ''' <summary>
        ''' The peak ground acceleration on rock of the zone, as a fraction of g.
        ''' </summary>
        Public Shared Function Ag(ByVal zona As ZonaSismica) As Double
            Return New Double() {0.35, 0.25, 0.15, 0.05}(zona)
        End Function

        ''' <summary>
        ''' The soil factor S of the category.
        ''' </summary>
        Public Shared Function S(ByVal categoria As CategoriaSuolo) As Double
            Return New Double() {1.0, 1.25, 1.25, 1.35, 1.25}(categoria)
        End Function

    End Class

End Namespace
