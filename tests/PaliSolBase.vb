Imports ISPaliSol
Imports OmniaIS.ProGeo

''' <summary>
''' Opens the window of IS PaliSol as its start does, and gives the tests its model. The default
''' model has four equal piles at (±1.5, ±1.5), heads at z = 0, and one load condition.
''' </summary>
Public MustInherit Class PaliSolBase
    Inherits ProgrammaBase(Of PaliSolForm, DBPaliSol)

    Protected Sub New()
        MyBase.New(GetType(PaliSol), AddressOf DatiPaliSol)
    End Sub

    Protected Function Modello() As ModPaliSol
        Return Db().Modello
    End Function

    Protected Function Dati() As OmniaIS.ProGeo.DatiPaliSol
        Return Modello().Dati
    End Function

End Class
