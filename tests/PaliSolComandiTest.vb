Imports OmniaIS

''' <summary>
''' IS PaliSol: the pile commands of the Strumenti menu, typed at the prompt and picked with the
''' mouse, and the queue that runs them.
''' </summary>
Public Class PaliSolComandiTest
    Inherits PaliSolBase

    <Fact>
    Public Sub AggiungiPaliPerPuntiEPerStrisce()
        Apri()
        f.c_menu_imp_cmdpalagp.PerformClick()
        Assert.Equal("Punto:", f.c_tool_inp_lab.Text)
        Mouse(0.5, 0.5)
        Assert.Equal(5, Dati().PalNumero)
        Assert.InRange(Dati().PalX0(4), 0.45, 0.55)
        ' The command asks for the next pile until Esc.
        Digita("6;0")
        Assert.Equal({6.0, 0.0}, {Dati().PalX0(5), Dati().PalY0(5)})
        Assert.Equal(6, f.c_pal.GriNumRig)
        Evento(f, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.Equal(0, f.c_cmd_coda.Numero)

        f.c_menu_imp_cmdpalags.PerformClick()
        Assert.Equal("Inserire il numero di pali.", f.c_tool_inp_lab.Text)
        Digita("0")
        Assert.Equal("Dato non valido. Inserire il numero di pali.", f.c_tool_inp_lab.Text)
        ' Both ends of the strip get a pile, so one pile is refused too.
        Digita("1")
        Assert.Equal("Dato non valido. Inserire il numero di pali.", f.c_tool_inp_lab.Text)
        Digita("3")
        Assert.Equal("Primo punto del segmento:", f.c_tool_inp_lab.Text)
        Digita("0;-5")
        Mouse(4, -5)
        Assert.Equal(9, Dati().PalNumero)
        Assert.Equal({0.0, -5.0}, {Dati().PalX0(6), Dati().PalY0(6)})
        Assert.InRange(Dati().PalX0(7), 1.95, 2.05)
        ' Each new strip asks for its number again.
        Assert.Equal("Inserire il numero di pali.", f.c_tool_inp_lab.Text)
    End Sub

    <Fact>
    Public Sub EliminaEAssegnaDiametroELunghezzaInFinestra()
        Apri()
        f.c_menu_imp_cmdpaleli.PerformClick()
        Assert.Equal("Primo angolo della finestra:", f.c_tool_inp_lab.Text)
        Digita("0;0")
        Digita("-2;-2")
        Assert.Equal(3, Dati().PalNumero)
        Assert.Equal(3, f.c_pal.GriNumRig)

        f.c_menu_imp_cmdpaldia.PerformClick()
        Assert.Equal("Inserire il diametro [cm]", f.c_tool_inp_lab.Text)
        Digita("80")
        Mouse(2, 2)
        Mouse(0, -2)
        Digita("2;2")
        Digita("1;-2")
        ' The diameter typed once serves every window.
        Assert.Equal({0.8, 0.8, 0.6}, Enumerable.Range(0, 3).Select(Function(i) Dati().PalDiametro(i)))
        Assert.Equal(80.0, CDbl(f.c_pal.TestoCella(0, 3)))

        f.c_menu_imp_cmdpallun.PerformClick()
        Assert.Equal("Inserire la lunghezza [cm]", f.c_tool_inp_lab.Text)
        Digita("1500")
        Digita("-2;2")
        Digita("0;1")
        Assert.Equal({12, 12, 15}, Enumerable.Range(0, 3).Select(Function(i) Dati().PalLunghezza(i)))
    End Sub

    <Fact>
    Public Sub SospensioneEInterruzioni()
        Apri()
        f.c_menu_imp.ShowDropDown()
        Assert.False(f.c_menu_imp_cmdannult.Enabled)
        f.c_menu_imp.HideDropDown()
        f.c_menu_imp_cmdpalagp.PerformClick()
        ' A zoom waits on top of the pile command, which then goes on.
        f.c_cmcad_zoomin.PerformClick()
        Assert.Equal(2, f.c_cmd_coda.Numero)
        Mouse(-2, -2)
        Mouse(2, 2)
        Assert.Equal(1, f.c_cmd_coda.Numero)
        Assert.Equal("Punto:", f.c_tool_inp_lab.Text)
        Assert.Equal(4, Dati().PalNumero)
        f.c_menu_imp.ShowDropDown()
        Assert.True(f.c_menu_imp_cmdannult.Enabled)
        f.c_menu_imp.HideDropDown()
        f.c_menu_imp_cmdannult.PerformClick()
        Assert.Equal(0, f.c_cmd_coda.Numero)
        Assert.False(f.c_tool_inp_txt.Available)

        f.c_menu_imp_cmdpaldia.PerformClick()
        f.c_cmcad_tra.PerformClick()
        Assert.Equal(2, f.c_cmd_coda.Numero)
        f.c_menu_imp_cmdanntut.PerformClick()
        Assert.Equal(0, f.c_cmd_coda.Numero)
        Assert.Equal("Nessun comando attivo.", f.c_tool_inp_lab.Text)
    End Sub

End Class
