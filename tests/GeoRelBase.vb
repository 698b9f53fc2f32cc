Imports System.Net
Imports ISGeoRel
Imports OmniaIS.ProGeo

''' <summary>
''' Opens the window of IS GeoRel as its start does, with the archive of no earlier test, and gives
''' the tests its model, its report and the correlations of a layer.
''' </summary>
Public MustInherit Class GeoRelBase
    Inherits ProgrammaBase(Of GeoRelForm, DBCarTer)

    Protected Sub New()
        MyBase.New(GetType(GeoRel), AddressOf DatiGeoRel, True)
    End Sub

    Protected Function Dati() As ModCarTerDati
        Return Db().Modello.Dati
    End Function

    ''' <summary>
    ''' Ticks the correlations of the dialog that a cell of a correlation grid opens, and confirms.
    ''' </summary>
    Protected Shared Function Correlazioni(ParamArray nomi As String()) As Action(Of Form)
        Return Sub(w)
                   For Each c In Tutti(w).OfType(Of CheckBox)()
                       c.Checked = nomi.Contains(c.Text)
                   Next
                   Premi("OK")(w)
               End Sub
    End Function

    ''' <summary>
    ''' The text of the report that "Crea relazione" writes, with "." as decimal separator.
    ''' </summary>
    Protected Overrides Function Relazione() As String
        Return WebUtility.HtmlDecode(MyBase.Relazione()).Replace(",", ".")
    End Function

End Class
