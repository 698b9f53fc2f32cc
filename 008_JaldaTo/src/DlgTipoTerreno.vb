' Dialog that edits a soil type with its soil and rock classes, passing each property straight
' through to the c_cte control, so the caller sets values before showing it and reads them back
' afterwards.
Imports OmniaIS

Public Class DlgTipoTerreno

    Public Property TerTipo() As Geo.TipoTerreno
        Get
            Return c_cte.TerTipo
        End Get
        Set(Value As Geo.TipoTerreno)
            c_cte.TerTipo = Value
        End Set
    End Property

    Public Property TerClasseTerreno() As GeoClasseTerreno
        Get
            Return c_cte.TerClasseTerreno
        End Get
        Set(Value As GeoClasseTerreno)
            c_cte.TerClasseTerreno = Value
        End Set
    End Property


    Public Property TerClasseRoccia() As GeoClasseRoccia
        Get
            Return c_cte.TerClasseRoccia
        End Get
        Set(Value As GeoClasseRoccia)
            c_cte.TerClasseRoccia = Value
        End Set
    End Property

    ''' <summary>
    ''' OK and cancel differ only in the DialogResult the caller sees; neither touches the values
    ''' held in c_cte.
    ''' </summary>
    Private Sub c_ok_Click(sender As System.Object, e As System.EventArgs) Handles c_ok.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub c_annulla_Click(sender As System.Object, e As System.EventArgs) Handles c_annulla.Click
        DialogResult = DialogResult.Cancel
        Close()
    End Sub
End Class
