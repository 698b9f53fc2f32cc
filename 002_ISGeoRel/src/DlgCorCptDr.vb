' Dialog that edits a GeoIntCptDr value through IntCorrelazioni, forwarding each read and write to
' c_dr.IntDati, and closes with OK or Cancel as its result.
Imports OmniaIS
Public Class DlgCorCptDr
    Public Property IntCorrelazioni() As GeoIntCptDr
        Get
            Return Me.c_dr.IntDati()
        End Get
        Set(ByVal Value As GeoIntCptDr)
            Me.c_dr.IntDati() = Value
        End Set
    End Property
    Private Sub c_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ok.Click
        ' Setting DialogResult before Close lets the ShowDialog caller tell confirmation from
        ' cancellation.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub c_annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_annulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
