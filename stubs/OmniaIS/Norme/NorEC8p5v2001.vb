' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS

    ''' <summary>
    ''' EN 1998 (Eurocode 8), part 5 (foundations and retaining structures), with the ground types
    ''' and the soil factor of the elastic response spectra of part 1.
    ''' </summary>
    Public Class NorEC8p5v2001

        ''' <summary>
        ''' The type of the elastic response spectrum: type 1 for the stronger earthquakes, type 2
        ''' for those of surface-wave magnitude up to 5.5. The programs write Tipo1, Tipo2 and read
        ''' tipo_1, tipo_2: each pair is one type.
        ''' </summary>
        Public Enum TipoSpettro
            Tipo1 = 0
            tipo_1 = 0
            Tipo2 = 1
            tipo_2 = 1
        End Enum

        ''' <summary>
        ''' The ground type, A (rock) to E.
        ''' </summary>
        Public Enum CategoriaSuolo
            A
            B
            C
            D
            E
        End Enum

        ''' <summary>
        ''' The soil factor S of the ground type for the spectrum type.
        ''' </summary>
        Public Shared Function S(ByVal tipo As TipoSpettro, ByVal categoria As CategoriaSuolo) As Double
            If tipo = TipoSpettro.Tipo1 Then Return New Double() {1.0, 1.2, 1.15, 1.35, 1.4}(categoria)
            Return New Double() {1.0, 1.35, 1.5, 1.8, 1.6}(categoria)
        End Function

    End Class

End Namespace
