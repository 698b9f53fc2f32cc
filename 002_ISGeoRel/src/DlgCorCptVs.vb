''' <summary>
''' Hosts the c_vs control as a dialog. IntCorrelazioni passes straight through to c_vs.IntDati, so
''' the getter returns whatever the control holds at that moment. The OK and Cancel handlers set
''' DialogResult before closing, so the caller can tell which button ended the dialog.
''' </summary>
Public Class DlgCorCptVs

    Public Property IntCorrelazioni() As OmniaIS.GeoIntCptVs
        Get
            Return c_vs.IntDati
        End Get
        Set(ByVal value As OmniaIS.GeoIntCptVs)
            c_vs.IntDati = value
        End Set
    End Property

    Private Sub c_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ok.Click

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub c_annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_annulla.Click

        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

End Class
