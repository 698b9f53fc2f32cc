' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS

    ''' <summary>
    ''' Plane geometry.
    ''' </summary>
    Public Class G2d

        ''' <summary>
        ''' The shape of a footing in plan. The programs write a rectangular footing as Punto and a
        ''' circular one as LineaSegmento, and read them as RettangoloXY and Circolo: each pair is
        ''' one shape.
        ''' </summary>
        Public Enum Forma
            RettangoloXY = 0
            Punto = 0
            Circolo = 1
            LineaSegmento = 1
            ' IS CedoGran writes them as useria_fo0 and useria_fo1, reads them as Forma0 and Forma1.
            Forma0 = 0
            useria_fo0 = 0
            Forma1 = 1
            useria_fo1 = 1
        End Enum

    End Class

End Namespace
