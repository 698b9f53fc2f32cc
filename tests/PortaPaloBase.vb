Imports JaldaTo
Imports OmniaIS.ProGeo

''' <summary>
''' Opens the window of IS PortaPalo as its start does, in a working folder of its own, and gives
''' the tests its model and the choice of a case.
''' </summary>
Public MustInherit Class PortaPaloBase
    Inherits ProgrammaBase(Of PortaPaloForm, DBPortaPal)

    Protected Sub New()
        MyBase.New(GetType(PortaPalo), AddressOf DatiPortaPalo, True)
    End Sub

    Protected Function Dati() As ModPortaPalDati
        Return Db().Modello.Dati
    End Function

    ''' <summary>
    ''' Chooses a case row, as a click on it does.
    ''' </summary>
    Protected Sub Caso(r As Integer)
        Dim g As DataGridView = f.c_cas.Griglia
        Evento(g, "OnCellMouseDown", New DataGridViewCellMouseEventArgs(0, r, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
        g.CurrentCell = g(0, r)
        Evento(g, "OnCellMouseUp", New DataGridViewCellMouseEventArgs(0, r, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)))
    End Sub

End Class
