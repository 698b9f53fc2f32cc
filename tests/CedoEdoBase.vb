Imports NormeRen
Imports OmniaIS.ProGeo

''' <summary>
''' Opens the window of IS CedoEdo as its start does, and gives the tests its model.
''' </summary>
Public MustInherit Class CedoEdoBase
    Inherits ProgrammaBase(Of CedoEdoForm, DBCedoEdo)

    Protected Sub New()
        MyBase.New(GetType(CedoEdo), AddressOf DatiCedoEdo)
    End Sub

    Protected Function Modello() As ModCedoEdo
        Return Db().Modello
    End Function

    Protected Function Dati() As DatiCedoEdo
        Return Modello().Dati
    End Function

End Class
