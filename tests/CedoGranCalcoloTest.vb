Imports OmniaIS.ProGeo

''' <summary>
''' IS CedoGran: settlements worked out by hand for the default model: one sand layer from 0 to
''' -20, gd 18, no water table; a 2 x 2 m footing with its base at -1 under N = 400 kN of long
''' duration, so q = 100 kPa and σ'v0 = 18 kPa at the base.
''' </summary>
Public Class CedoGranCalcoloTest
    Inherits CedoGranBase

    ''' <summary>
    ''' Burland and Burbidge, N = 20 at every depth: zI = 2^0.763 = 1.697 m, Ic = 1.71/20^1.4 =
    ''' 0.025796, s = q·B^0.7·Ic = 100·1.6245·0.025796 = 4.19 mm (square: fs = 1). Long term, 30
    ''' years: ft = 1 + 0.3 + 0.2·log(30/3) = 1.5, 6.29 mm; 300 years typed: ft = 1.7, 7.12 mm.
    ''' A short load does not creep.
    ''' </summary>
    <Fact>
    Public Sub BurlandEBurbidgeNCostante()
        Apri()
        Incolla(f.c_spt, "0 20", "-20 20")
        Assert.Equal({4.19, 6.29}, Cedimenti("Burland e Burbidge (SPT)"))
        Scrivi(f.c_mbur_aft_a, "300")
        Assert.Equal(300.0, Dati().MetBurApplicaFtAnni, 6)
        Assert.Equal("300", f.c_mbur_aft_a.Casella.Text)
        Assert.Equal({4.19, 7.12}, Cedimenti("Burland e Burbidge (SPT)"))
        Scrivi(f.c_sol, 0, 2, "Breve")
        Assert.Equal({4.19, 4.19}, Cedimenti("Burland e Burbidge (SPT)"))
    End Sub

    ''' <summary>
    ''' Schmertmann, qc = 5000 kPa at every depth: Δq = 100 - 18 = 82 kPa, C1 = 1 - 0.5·18/82 =
    ''' 0.89024; the peak at B/2 = 1 m under the base, σ'vp = 36 kPa, Izp = 0.5 + 0.1·√(82/36) =
    ''' 0.65092; ∫Iz dz = (0.1 + Izp)/2·1 + Izp·3/2 = 1.35185 m; E = 2.5·qc = 12500 kPa;
    ''' s = C1·Δq·∫Iz/E = 7.89 mm. Long term, 30 years: C2 = 1 + 0.2·log(300) = 1.49542, 11.81
    ''' mm; 10 years typed: C2 = 1.4, 11.05 mm.
    ''' </summary>
    <Fact>
    Public Sub SchmertmannQcCostante()
        Apri()
        Incolla(f.c_cpt, "0 5000", "-20 5000")
        Assert.Equal({7.89, 11.81}, Cedimenti("Schmertmann (CPT)"))
        Scrivi(f.c_msch_ac2_a, "10")
        Assert.Equal(10.0, Dati().MetSchApplicaC2Anni, 6)
        Assert.Equal({7.89, 11.05}, Cedimenti("Schmertmann (CPT)"))
    End Sub

    ''' <summary>
    ''' The rules the results rest on: a method with no test is not applied; an overconsolidated
    ''' layer settles a third under q' below σ'p (Burland) and by the reduction of the data
    ''' (Schmertmann, 0.5); a limit below the settlement fails the check.
    ''' </summary>
    <Fact>
    Public Sub SovraconsolidazioneEVerifiche()
        Apri()
        Dim html As String = Relazione()
        Assert.Contains("Non applicabile: prova SPT assente", html)
        Assert.Contains("Non applicabile: prova CPT assente", html)
        Incolla(f.c_spt, "0 20", "-20 20")
        Incolla(f.c_cpt, "0 5000", "-20 5000")
        Assert.Contains("Tutte le verifiche sono soddisfatte.", Relazione())
        Assert.True(Db().TuttoVerificato)
        ' OCR 10: σ'p = 180 kPa > q' = 100 kPa, s = 4.19/3.
        Scrivi(f.c_stra, 0, 6, "10")
        Assert.Equal({1.4, 2.1}, Cedimenti("Burland e Burbidge (SPT)"))
        Assert.Equal({3.95, 5.9}, Cedimenti("Schmertmann (CPT)"))
        Scrivi(f.c_cmi_val, "0.001")
        Assert.Contains("Alcune verifiche NON sono soddisfatte.", Relazione())
        Assert.False(Db().TuttoVerificato)
    End Sub

End Class
