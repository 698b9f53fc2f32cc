Imports ISPaliElas
Imports OmniaIS
Imports OmniaIS.Est
Imports OmniaIS03.Chiave

''' <summary>
''' Checks how IS PaliElas starts and when it runs in demo. The first test runs Main with no key,
''' reads the window title through a callback, then checks the demo flag and the report parameter
''' set ParGlo(1). The second test assigns the shared g_dp before building the form, so the title
''' follows that protection level and has no DEMO suffix. The theory checks protection levels on
''' separate EstDatiProgramma objects: Nessuna and None leave demo off, and the other three turn it
''' on.
''' </summary>
Public Class PaliElasTest

    <Fact>
    Public Sub AvvioSenzaChiaveInDemoConIParametriDellaRelazione()
        Dim titolo As String = Nothing
        ' The callback reads the title while the window is still open, so titolo stays Nothing if
        ' it is never called.
        AvviaProgramma(Of PaliElasForm)(AddressOf PaliElas.Main, Sub(f) titolo = f.Text)

        Assert.Equal("IS PaliElas - Nuovo file - DEMO", titolo)
        Assert.True(PaliElas.g_dp.DemoAttiva)
        Dim rel As PrmParametri = PaliElas.g_dp.ParGlo(1)
        Assert.True(rel.ParBoolean(0))
        Assert.Equal(800, rel.ParInteger(0))
        Assert.Equal(8, rel.ParInteger(1))
        Assert.Equal(12, rel.ParInteger(2))
        Assert.Equal(16.5, rel.ParDouble(0))
        Assert.Equal(10.0, rel.ParDouble(1))
        Assert.Equal("Times New Roman", rel.ParString(2))
    End Sub

    <Fact>
    Public Sub DietroAlControlloLaFinestraEComplete()
        PaliElas.g_dp = New EstDatiProgramma("", LivelloProtezione.Nessuna, "IS PaliElas", "pg", "pel", "", "19",
                                             New IndiceModulo() {IndiceModulo.ModuloPaliElas}, "0001", Nothing, Nothing, Nothing, Nothing)
        Assert.True(PaliElas.g_dp.AvvioProgramma())
        Using f As New PaliElasForm
            Assert.Equal("IS PaliElas - Nuovo file", f.Text)
        End Using
    End Sub

    <Theory>
    <InlineData(LivelloProtezione.TipoIS, True)>
    <InlineData(LivelloProtezione.Tutti, True)>
    <InlineData(LivelloProtezione.NoEXE, True)>
    <InlineData(LivelloProtezione.Nessuna, False)>
    <InlineData(LivelloProtezione.None, False)>
    Public Sub SoloSenzaProtezioneNienteDemo(livello As LivelloProtezione, demo As Boolean)
        Dim dp As New EstDatiProgramma("", livello, "IS PaliElas", "pg", "pel", "", "19",
                                       New IndiceModulo() {IndiceModulo.ModuloPaliElas}, "0001", Nothing, Nothing, Nothing, Nothing)
        Assert.True(dp.AvvioProgramma())
        Assert.Equal(demo, dp.DemoAttiva)
    End Sub

End Class
