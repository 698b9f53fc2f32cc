Imports System.Text.RegularExpressions
Imports ISCedoGran
Imports OmniaIS
Imports OmniaIS.ProGeo

''' <summary>
''' Opens the window of IS CedoGran as its start does, in a working folder of its own, and gives
''' the tests its model, its pasting and the settlements of the report.
''' </summary>
Public MustInherit Class CedoGranBase
    Inherits ProgrammaBase(Of CedoGranForm, DBCedoGran)

    Protected Sub New()
        MyBase.New(GetType(CedoGran), AddressOf DatiCedoGran, True)
    End Sub

    Protected Function Dati() As ModCedoGranDati
        Return Db().Modello.Dati
    End Function

    ''' <summary>
    ''' Pastes a table (rows of cells separated by blanks, turned into tabs) on the whole grid.
    ''' </summary>
    Protected Shared Shadows Sub Incolla(c As CtrGriStringhe, ParamArray righe As String())
        ProgrammaBase(Of CedoGranForm, DBCedoGran).Incolla(c, righe.Select(Function(r) r.Replace(" ", vbTab)).ToArray())
    End Sub

    ''' <summary>
    ''' The immediate and long-term settlements in mm of a method under the first load, from the
    ''' report's table.
    ''' </summary>
    Protected Function Cedimenti(metodo As String) As Double()
        Dim m = Regex.Match(Relazione(), "<td>" & Regex.Escape(metodo) & "</td><td>[^<]*</td><td>([0-9.,]+)</td><td>([0-9.,]+)</td>")
        Return {Double.Parse(m.Groups(1).Value), Double.Parse(m.Groups(2).Value)}
    End Function

End Class
