Imports System.Globalization
Imports System.Text.RegularExpressions

''' <summary>
''' IS PaliSol: loads shared among the four equal piles of the default model, at the corners of a
''' 3 x 3 m square (x, y = ±1.5), worked out by hand.
''' </summary>
Public Class PaliSolCalcoloTest
    Inherits PaliSolBase

    ''' <summary>
    ''' The numbers of a table row of the report, after its first cell.
    ''' </summary>
    Private Shared Function Riga(html As String, tabella As Integer, prima As String) As Double()
        Dim t As String = Regex.Matches(html, "<table>.*?</table>", RegexOptions.Singleline)(tabella).Value
        Dim r As Match = Regex.Match(t, "<tr><td>" & Regex.Escape(prima) & "</td>(.*?)</tr>")
        Return Regex.Matches(r.Groups(1).Value, "<td>(.*?)</td>").Cast(Of Match)().Select(Function(m) Double.Parse(m.Groups(1).Value, CultureInfo.CurrentCulture)).ToArray()
    End Function

    ''' <summary>
    ''' Heads hinged, the load at their level, (0, 0, 0). A rotation ry of the cap (My turns z
    ''' towards x) moves head i down by ry·xi and no head sideways, so only the axial stiffness ka
    ''' works:
    ''' Ni = Nz/4 + My·xi/Σx², Σx² = 4·1.5² = 9. Nz = 1000, My = 180: 250 ± 30 kN.
    ''' ka after Randolph and Wroth, G 10000 kPa + 1000 kN/m³·z, ν 0.3, L 12 m, r0 0.3 m, E 3e7 kPa:
    ''' GL = 22000, ρ = 16000/22000 = 0.7273, rm = 2.5·ρ·(1-ν)·L = 15.27, ζ = ln(rm/r0) = 3.930,
    ''' λ = E/GL = 1363.6, μL = (2/ζλ)^½·L/r0 = 0.7727, tanh(μL)/μL·L/r0 = 33.57;
    ''' ka = r0·GL·(4/(1-ν) + 2πρ/ζ·33.57)/(1 + 4/(πλ(1-ν))·33.57) = 6600·44.75/1.0448 = 282700 kN/m.
    ''' </summary>
    <Fact>
    Public Sub CarichiDivisiComeSullaTraveRigida()
        Apri()
        For i As Integer = 0 To 3
            Scrivi(f.c_pal, i, 9, "Libera")
        Next
        f.c_tabctr.SelectedTab = f.c_tabctr_sol
        Scrivi(f.c_sol, 0, 1, "1000")
        f.c_sol_agg.PerformClick()
        Scrivi(f.c_sol, 1, 1, "1000")
        Scrivi(f.c_sol, 1, 5, "180")
        Dim html As String = Relazione()
        ' Tables: piles, loads, stiffness of the piles, of the cap, then one for each condition.
        Assert.InRange(Riga(html, 2, "1")(0), 282700 * 0.998, 282700 * 1.002)
        For i As Integer = 1 To 4
            Assert.Equal(250.0, Riga(html, 4, CStr(i))(0), 6)
        Next
        Assert.Equal({220.0, 280.0, 280.0, 220.0}, Enumerable.Range(1, 4).Select(Function(i) Math.Round(Riga(html, 5, CStr(i))(0), 6)))
        ' No moment at the hinged heads.
        Assert.Equal(0.0, Riga(html, 5, "1")(4), 6)
    End Sub

    ''' <summary>
    ''' Uniform soil (dG/dz = 0): G = 10000 kPa, ν = 0.3, Es = 2G(1+ν) = 26000 kPa. Piles D 0.6 m,
    ''' E 3e7 kPa: EI = 3e7·π·0.6⁴/64 = 190852 kN·m². Vesić: k = 0.65·(Es·D⁴/EI)^(1/12)·Es/(1-ν²)
    ''' = 0.65·0.71437·28571.4 = 13267 kPa; β = (k/4EI)^¼ = 0.36308 1/m. On piles 20 m long
    ''' (βL = 7.3, long), Hetényi: kh = k/β = 36539 kN/m with the head held, k/(2β) = 18270 kN/m
    ''' when it is hinged.
    ''' </summary>
    <Fact>
    Public Sub RigidezzaTrasversaleDiHetenyi()
        Apri()
        Scrivi(f.c_ter_delg, "0")
        For i As Integer = 0 To 3
            Scrivi(f.c_pal, i, 4, "20")
        Next
        Scrivi(f.c_pal, 0, 9, "Libera")
        Dim html As String = Relazione()
        Assert.InRange(Riga(html, 2, "1")(1), 18270 * 0.998, 18270 * 1.002)
        Assert.InRange(Riga(html, 2, "2")(1), 36539 * 0.998, 36539 * 1.002)
    End Sub

    ''' <summary>
    ''' One pile with a hinged head holds no rotation of the cap: the report says so.
    ''' </summary>
    <Fact>
    Public Sub UnPaloIncernieratoELabile()
        Apri()
        For i As Integer = 0 To 2
            f.c_pal_eli.PerformClick()
        Next
        Scrivi(f.c_pal, 0, 9, "Libera")
        Assert.Contains("Fondazione labile", Relazione())
    End Sub

End Class
