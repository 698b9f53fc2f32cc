' Stand-in for the missing OmniaIS library, written from the way this project calls it.
'
' DolmenWin's structure file is the exchange file of Dolmen.vb: its travata records are the
' foundation beams that p_leggi3D.LegStr reads.

Imports System.IO

Namespace OmniaIS.EstPLeggi3D

    ''' <summary>
    ''' The readers of DolmenWin's files.
    ''' </summary>
    Public Class p_leggi3D

        ''' <summary>
        ''' The structure of DolmenWin, as far as its foundation beams: their ids and descriptions.
        ''' </summary>
        Public Class LegStr

            Public m3d_trvid As Integer() = {}
            Public m3d_trvdes As String() = {}

            ''' <summary>
            ''' Reads the file nomefile of the folder dir. When leggiTravate is not 0 its beams are
            ''' read; riserva is 0 in every call. errore is left 1 when the file was read, 0 when it
            ''' could not be.
            ''' </summary>
            Public Sub legstr(ByVal dir As String, ByVal nomefile As String, ByRef errore As Integer, ByVal leggiTravate As Integer, ByVal riserva As Integer)
                Dim fn As String = Path.Combine(dir, nomefile)
                If Not File.Exists(fn) Then
                    errore = 0
                    Return
                End If
                If leggiTravate <> 0 Then
                    Dim t As List(Of String()) = DolmenScambio.Leggi(fn, "travata")
                    m3d_trvid = t.Select(Function(r) CInt(r(0))).ToArray()
                    m3d_trvdes = t.Select(Function(r) r(1)).ToArray()
                End If
                errore = 1
            End Sub

        End Class

    End Class

    Public Module Dol3d

        ''' <summary>
        ''' The position of the beam id among those of the structure, -1 when it is not there.
        ''' </summary>
        Public Function Dol3dCercaTravataDaId(ByVal id As Integer, ByVal s As p_leggi3D.LegStr) As Integer
            Return Array.IndexOf(s.m3d_trvid, id)
        End Function

    End Module

End Namespace

Namespace OmniaIS.Util

    ''' <summary>
    ''' Lists of whole numbers written as text, such as "1,3,5-8".
    ''' </summary>
    Public Module ElenchiInteri

        ''' <summary>
        ''' The numbers of a list of numbers and ranges, separated by sep, a range by intervallo;
        ''' text that is not a number is skipped.
        ''' </summary>
        Public Function ParseListaInteri(ByVal s As String, ByVal sep As String, ByVal intervallo As String) As Integer()
            Dim l As New List(Of Integer)
            For Each parte In s.Split({sep}, StringSplitOptions.RemoveEmptyEntries)
                Dim e As String() = parte.Split({intervallo}, StringSplitOptions.None)
                Dim a, b As Integer
                If e.Length = 2 AndAlso Integer.TryParse(e(0), a) AndAlso Integer.TryParse(e(1), b) Then
                    For k As Integer = Math.Min(a, b) To Math.Max(a, b)
                        l.Add(k)
                    Next
                ElseIf e.Length = 1 AndAlso Integer.TryParse(e(0), a) Then
                    l.Add(a)
                End If
            Next
            Return l.ToArray()
        End Function

        ''' <summary>
        ''' The numbers in order as a list of ParseListaInteri, three or more in a row as a range;
        ''' ripetuti keeps a number as often as it is given, else once.
        ''' </summary>
        Public Function StringaDaElencoInteriOrdinato(ByVal v As Integer(), ByVal sep As String, ByVal intervallo As String, ByVal ripetuti As Boolean) As String
            Dim n As List(Of Integer) = If(ripetuti, v.OrderBy(Function(x) x), v.Distinct().OrderBy(Function(x) x)).ToList()
            Dim parti As New List(Of String)
            Dim i As Integer = 0
            Do While i < n.Count
                Dim j As Integer = i
                Do While j + 1 < n.Count AndAlso n(j + 1) = n(j) + 1
                    j += 1
                Loop
                If j - i >= 2 Then
                    parti.Add(n(i) & intervallo & n(j))
                Else
                    For k As Integer = i To j
                        parti.Add(n(k).ToString())
                    Next
                End If
                i = j + 1
            Loop
            Return String.Join(sep, parti)
        End Function

    End Module

End Namespace
