''' <summary>
''' Dialog that passes pile data, calculation options and Qb methods to and from c_qb, keeping no
''' copy of its own, so whatever is set or read goes through c_qb at the time of the call.
''' </summary>
Public Class DlgMetQb

    Public Property QbDatiPalo As OmniaIS.GeoDatiPalo
        Set(value As OmniaIS.GeoDatiPalo)
            c_qb.QbDatiPalo = value
        End Set
        Get
            ' Get returns what c_qb currently holds, not a value remembered from the last Set.
            QbDatiPalo = c_qb.QbDatiPalo
        End Get
    End Property

    Public Property QbOpzioniCalcolo As OmniaIS.GeoPalo.OpzCalcolo
        Set(value As OmniaIS.GeoPalo.OpzCalcolo)
            c_qb.QbOpzioniCalcolo = value
        End Set
        Get
            QbOpzioniCalcolo = c_qb.QbOpzioniCalcolo
        End Get
    End Property

    Public Property QbMetodi As OmniaIS.GeoPaloInsMetQb
        Set(value As OmniaIS.GeoPaloInsMetQb)
            c_qb.QbMetodi = value
        End Set
        Get
            QbMetodi = c_qb.QbMetodi
        End Get
    End Property

    Private Sub c_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ok.Click

        ' Setting DialogResult before Close lets a ShowDialog caller tell confirmation apart from
        ' cancellation.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub c_annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_annulla.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
