' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS

    ''' <summary>
    ''' An in-situ test along a vertical: the readings V (SPT blow counts N, or CPT cone resistances
    ''' qc in kPa) at the levels Z (m). Between two readings the value is interpolated linearly;
    ''' above the first and below the last it is the nearest reading.
    ''' </summary>
    <Serializable>
    Public Class GeoProva

        Friend Nome As String = ""
        Friend ReadOnly Z As New List(Of Double)
        Friend ReadOnly V As New List(Of Double)

        Friend Function Copia() As GeoProva
            Dim p As New GeoProva With {.Nome = Nome}
            p.Z.AddRange(Z)
            p.V.AddRange(V)
            Return p
        End Function

        ''' <summary>
        ''' Adds a reading under the last one, 1 m deeper, with its value.
        ''' </summary>
        Friend Sub AggiungiDato()
            If Z.Count = 0 Then
                Z.Add(0)
                V.Add(0)
            Else
                Z.Add(Z(Z.Count - 1) - 1)
                V.Add(V(V.Count - 1))
            End If
        End Sub

        Friend Sub EliminaDato(ByVal j As Integer)
            Z.RemoveAt(j)
            V.RemoveAt(j)
        End Sub

        Friend Property NumeroDati As Integer
            Get
                Return Z.Count
            End Get
            Set(ByVal n As Integer)
                Do While Z.Count > n
                    EliminaDato(Z.Count - 1)
                Loop
                Do While Z.Count < n
                    AggiungiDato()
                Loop
            End Set
        End Property

        ''' <summary>
        ''' Puts the readings in order of level, from the highest down.
        ''' </summary>
        Friend Sub Ordina()
            Dim ord = Enumerable.Range(0, Z.Count).OrderByDescending(Function(j) Z(j)).ToList()
            Dim z1 = ord.Select(Function(j) Z(j)).ToList()
            Dim v1 = ord.Select(Function(j) V(j)).ToList()
            Z.Clear()
            Z.AddRange(z1)
            V.Clear()
            V.AddRange(v1)
        End Sub

        ''' <summary>
        ''' The value at level q; 0 with no readings.
        ''' </summary>
        Friend Function Valore(ByVal q As Double) As Double
            If Z.Count = 0 Then Return 0
            Dim ord = Enumerable.Range(0, Z.Count).OrderByDescending(Function(j) Z(j)).ToList()
            If q >= Z(ord(0)) Then Return V(ord(0))
            For k As Integer = 1 To ord.Count - 1
                Dim a As Integer = ord(k - 1)
                Dim b As Integer = ord(k)
                If q >= Z(b) Then
                    If Z(a) = Z(b) Then Return V(b)
                    Return V(b) + (V(a) - V(b)) * (q - Z(b)) / (Z(a) - Z(b))
                End If
            Next
            Return V(ord(ord.Count - 1))
        End Function

        ''' <summary>
        ''' The mean value between the levels q1 and q2, taken at 20 equal steps.
        ''' </summary>
        Friend Function Media(ByVal q1 As Double, ByVal q2 As Double) As Double
            Dim s As Double = 0
            For k As Integer = 0 To 19
                s += Valore(q1 + (q2 - q1) * (k + 0.5) / 20)
            Next
            Return s / 20
        End Function

        ''' <summary>
        ''' A new test of type P with the readings of a test of the archive.
        ''' </summary>
        Friend Shared Function DaCtl(Of P As {GeoProva, New})(ByVal c As CtlProvaSpt) As P
            Dim t As New P With {.Nome = c.Nome}
            t.Z.AddRange(c.Z)
            t.V.AddRange(c.N.Select(Function(n) CDbl(n)))
            Return t
        End Function

        Friend Shared Function DaCtl(Of P As {GeoProva, New})(ByVal c As CtlProvaCpt) As P
            Dim t As New P With {.Nome = c.Nome}
            t.Z.AddRange(c.Z)
            t.V.AddRange(c.Qc)
            Return t
        End Function

        Friend Function CtlSpt() As CtlProvaSpt
            Dim c As New CtlProvaSpt With {.Nome = Nome}
            c.Z.AddRange(Z)
            c.N.AddRange(V.Select(Function(n) CInt(Math.Round(n))))
            Return c
        End Function

        Friend Function CtlCpt() As CtlProvaCpt
            Dim c As New CtlProvaCpt With {.Nome = Nome}
            c.Z.AddRange(Z)
            c.Qc.AddRange(V)
            Return c
        End Function

        ''' <summary>
        ''' Draws the readings, from the highest down, as a line through x0 + lar·V/vmax at each
        ''' level; with scritta, also the name of the test at the highest.
        ''' </summary>
        Friend Sub Disegna(ByVal cad As CtrMiniCad, ByVal x0 As Double, ByVal lar As Double, ByVal vmax As Double, ByVal colore As Color, ByVal scritta As Boolean)
            Dim ord = Enumerable.Range(0, Z.Count).OrderByDescending(Function(j) Z(j)).ToList()
            For k As Integer = 1 To ord.Count - 1
                cad.Linea(New G2dPunto(x0 + lar * V(ord(k - 1)) / vmax, Z(ord(k - 1))), New G2dPunto(x0 + lar * V(ord(k)) / vmax, Z(ord(k))), colore)
            Next
            If scritta AndAlso ord.Count > 0 Then cad.Testo(New G2dPunto(x0 + lar * V(ord(0)) / vmax, Z(ord(0))), Nome, colore, ContentAlignment.BottomLeft)
        End Sub

    End Class

End Namespace
