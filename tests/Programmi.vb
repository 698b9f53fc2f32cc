Imports System.Reflection
Imports OmniaIS
Imports OmniaIS.Est

''' <summary>
''' Starts a program behind its licence check, as Main does but with LivelloProtezione.Nessuna,
''' or at another level to see it in DEMO.
''' </summary>
Friend Module Programmi

    ''' <summary>
    ''' Calls a Private function of a program's start module.
    ''' </summary>
    Friend Function Chiama(modulo As Type, nome As String, ParamArray argomenti As Object()) As Object
        ' Only non-public static methods are found. If the name is missing, GetMethod returns
        ' Nothing and the call fails; exceptions thrown inside the method come wrapped in
        ' TargetInvocationException.
        Return modulo.GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, argomenti)
    End Function

    ''' <summary>
    ''' Each starter builds the program data, stores it in the program's own shared g_dp, which the
    ''' window and Chiudi read, and returns that same object. Calling again replaces it.
    ''' </summary>
    Friend Function DatiCedoEdo(Optional livello As LivelloProtezione = LivelloProtezione.Nessuna) As EstDatiProgramma
        ' The delegate defers the call to the program's private defaults generator until
        ' EstDatiProgramma needs default parameters, so defaults come from the program's own code.
        Dim genera As App.GeneraParametriDefault = Function(c) CType(Chiama(GetType(NormeRen.CedoEdo), "GeneraParametriGlobaliDefault", c), PrmParametri)
        ' The title is "IS " plus the module's name, which ProgrammaBase uses to find and delete
        ' the saved parameters folder. The fifth argument is the file extension.
        NormeRen.CedoEdo.g_dp = New EstDatiProgramma("", livello, "IS CedoEdo", "pg", "cde", "", "19",
                                                     New OmniaIS03.Chiave.IndiceModulo() {OmniaIS03.Chiave.IndiceModulo.ProGeo}, "0001",
                                                     genera, New String() {"NormeRen", "NormeRen_Relazione"}, Nothing, Nothing)
        Return NormeRen.CedoEdo.g_dp
    End Function

    ''' <summary>
    ''' This program is registered under IS_ProGeo, not ProGeo as in CedoEdo.
    ''' </summary>
    Friend Function DatiGeoRel(Optional livello As LivelloProtezione = LivelloProtezione.Nessuna) As EstDatiProgramma
        Dim genera As App.GeneraParametriDefault = Function(c) CType(Chiama(GetType(ISGeoRel.GeoRel), "GeneraParametriGlobaliDefault", c), PrmParametri)
        ISGeoRel.GeoRel.g_dp = New EstDatiProgramma("", livello, "IS GeoRel", "pg", "grl", "", "19",
                                                    New OmniaIS03.Chiave.IndiceModulo() {OmniaIS03.Chiave.IndiceModulo.IS_ProGeo}, "0001",
                                                    genera, New String() {"IS_GeoRel", "IS_GeoRel_Relazione"}, Nothing, Nothing)
        Return ISGeoRel.GeoRel.g_dp
    End Function

    ''' <summary>
    ''' This program is the only one with three names in its list, the third ending in _Dolmen, and
    ''' is registered under the Chiave index.
    ''' </summary>
    Friend Function DatiCedoGran(Optional livello As LivelloProtezione = LivelloProtezione.Nessuna) As EstDatiProgramma
        Dim genera As App.GeneraParametriDefault = Function(c) CType(Chiama(GetType(ISCedoGran.CedoGran), "GeneraParametriGlobaliDefault", c), PrmParametri)
        ISCedoGran.CedoGran.g_dp = New EstDatiProgramma("", livello, "IS CedoGran", "pg", "cgr", "", "19",
                                                        New OmniaIS03.Chiave.IndiceModulo() {OmniaIS03.Chiave.IndiceModulo.Chiave}, "0001",
                                                        genera, New String() {"IS_CedoGran", "IS_CedoGran_Relazione", "IS_CedoGran_Dolmen"}, Nothing, Nothing)
        Return ISCedoGran.CedoGran.g_dp
    End Function

    ''' <summary>
    ''' This program is the only one registered under two module indices.
    ''' </summary>
    Friend Function DatiPaliSol(Optional livello As LivelloProtezione = LivelloProtezione.Nessuna) As EstDatiProgramma
        Dim genera As App.GeneraParametriDefault = Function(c) CType(Chiama(GetType(ISPaliSol.PaliSol), "GeneraParametriGlobaliDefault", c), PrmParametri)
        ISPaliSol.PaliSol.g_dp = New EstDatiProgramma("", livello, "IS PaliSol", "pg", "pso", "", "19",
                                                      New OmniaIS03.Chiave.IndiceModulo() {OmniaIS03.Chiave.IndiceModulo.ProGeo, OmniaIS03.Chiave.IndiceModulo.ProGeoDirigente}, "0001",
                                                      genera, New String() {"IS_PaliSol", "IS_PaliSol_Relazione"}, Nothing, Nothing)
        Return ISPaliSol.PaliSol.g_dp
    End Function

    ''' <summary>
    ''' The extension pop is the one the assistance file in PortaPaloStrumentiTest carries;
    ''' PortaPalo.g_dp set here is what those tests read the options from.
    ''' </summary>
    Friend Function DatiPortaPalo(Optional livello As LivelloProtezione = LivelloProtezione.Nessuna) As EstDatiProgramma
        Dim genera As App.GeneraParametriDefault = Function(c) CType(Chiama(GetType(JaldaTo.PortaPalo), "GeneraParametriGlobaliDefault", c), PrmParametri)
        JaldaTo.PortaPalo.g_dp = New EstDatiProgramma("", livello, "IS PortaPalo", "pg", "pop", "", "19",
                                                      New OmniaIS03.Chiave.IndiceModulo() {OmniaIS03.Chiave.IndiceModulo.PortaPalo}, "0001",
                                                      genera, New String() {"JaldaTo", "JaldaTo_Relazione"}, Nothing, Nothing)
        Return JaldaTo.PortaPalo.g_dp
    End Function

    ''' <summary>
    ''' SpintaMuroBase passes this function to ProgrammaBase, which calls it on each Apri with the
    ''' protection level asked.
    ''' </summary>
    Friend Function DatiSpintaMuro(Optional livello As LivelloProtezione = LivelloProtezione.Nessuna) As EstDatiProgramma
        Dim genera As App.GeneraParametriDefault = Function(c) CType(Chiama(GetType(ISSpintaMuro.SpintaMuro), "GeneraParametriGlobaliDefault", c), PrmParametri)
        ISSpintaMuro.SpintaMuro.g_dp = New EstDatiProgramma("", livello, "IS SpintaMuro", "pg", "spm", "", "19",
                                                             New OmniaIS03.Chiave.IndiceModulo() {OmniaIS03.Chiave.IndiceModulo.ProGeo}, "0001",
                                                             genera, New String() {"ISSpintaMuro", "ISSpintaMuro_Relazione"}, Nothing, Nothing)
        Return ISSpintaMuro.SpintaMuro.g_dp
    End Function

    ''' <summary>
    ''' This starter follows the same pattern as the others, with extension sfd and the ProGeo
    ''' index.
    ''' </summary>
    Friend Function DatiSuperFond(Optional livello As LivelloProtezione = LivelloProtezione.Nessuna) As EstDatiProgramma
        Dim genera As App.GeneraParametriDefault = Function(c) CType(Chiama(GetType(ISSuperFond.SuperFond), "GeneraParametriGlobaliDefault", c), PrmParametri)
        ISSuperFond.SuperFond.g_dp = New EstDatiProgramma("", livello, "IS SuperFond", "pg", "sfd", "", "19",
                                                          New OmniaIS03.Chiave.IndiceModulo() {OmniaIS03.Chiave.IndiceModulo.ProGeo}, "0001",
                                                          genera, New String() {"IS_SuperFond", "IS_SuperFond_Relazione"}, Nothing, Nothing)
        Return ISSuperFond.SuperFond.g_dp
    End Function

End Module
