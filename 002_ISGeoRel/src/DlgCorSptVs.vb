''' <summary>
''' Modal Windows Forms dialog whose property reads and writes an OmniaIS.GeoIntSptVs through
''' c_vs.IntDati; the OK and Cancel buttons close it with a result for the caller to check.
''' </summary>
Public Class DlgCorSptVs

    Public Property IntCorrelazioni() As OmniaIS.GeoIntSptVs
        Get
            Return c_vs.IntDati
        End Get
        Set(ByVal value As OmniaIS.GeoIntSptVs)
            c_vs.IntDati = value
        End Set
    End Property

    Private Sub c_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ok.Click
        ' ShowDialog returns this result, so the caller can tell confirmation from cancellation.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub c_annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_annulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
