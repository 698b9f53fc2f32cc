Imports System.Globalization
Imports System.Net
Imports System.Text.RegularExpressions
Imports ISSpintaMuro
Imports OmniaIS.ProGeo

''' <summary>
''' Opens the window of IS SpintaMuro as its start does, and gives the tests its model, the
''' numbers of the report and the wall worked out by hand.
''' </summary>
Public MustInherit Class SpintaMuroBase
    Inherits ProgrammaBase(Of SpintaMuroForm, DBSpintaMuro)

    Protected Sub New()
        MyBase.New(GetType(SpintaMuro), AddressOf DatiSpintaMuro)
    End Sub

    Protected Function Dati() As DatiSpintaMuro
        Return Db().Modello.Dati
    End Function

    ''' <summary>
    ''' The text of the report that "Crea relazione" writes, with its tags.
    ''' </summary>
    Protected Overrides Function Relazione() As String
        Return WebUtility.HtmlDecode(MyBase.Relazione())
    End Function

    ''' <summary>
    ''' The number that follows testo in the report.
    ''' </summary>
    Protected Shared Function Numero(html As String, testo As String) As Double
        Dim m As Match = Regex.Match(html, Regex.Escape(testo) & "([-0-9.,]+)")
        Assert.True(m.Success, testo)
        Return Double.Parse(m.Groups(1).Value.TrimEnd("."c), CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' The first cell after the cell that holds testo in a table of the report.
    ''' </summary>
    Protected Shared Function Cella(html As String, testo As String, Optional dopo As Integer = 1) As Double
        Dim m As Match = Regex.Match(html, "<td>" & Regex.Escape(testo) & "</td>(?:<td>[^<]*</td>){" & (dopo - 1) & "}<td>([^<]*)</td>")
        Assert.True(m.Success, testo)
        Return Double.Parse(m.Groups(1).Value, CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' The case worked out by hand: a vertical wall 4 m high and 2 m wide with no footing, of
    ''' 24 kN/m³, on one dry layer of 18 kN/m³ and φ = 30°, level backfill, no friction on the
    ''' wall, nothing in front, base friction δ = φ.
    ''' </summary>
    Protected Sub MuroDiProva()
        Scrivi(f.c_mur_binf, "2")
        Scrivi(f.c_mur_hs, "0")
        Scrivi(f.c_mur_sm, "0")
        Scrivi(f.c_mur_sv, "0")
        Scrivi(f.c_mur_g, "24")
        Scrivi(f.c_d, "0")
        Scrivi(f.c_tef_hv, "0")
    End Sub

End Class
