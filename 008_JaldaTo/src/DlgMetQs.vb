''' <summary>
''' Dialog that passes pile data, calculation options, Qs methods and a layer index to and from
''' c_qs, storing nothing itself, so every property reads or writes c_qs directly when it is called.
''' </summary>
Public Class DlgMetQs

    Public Property QsDatiPalo As OmniaIS.GeoDatiPalo
        Set(value As OmniaIS.GeoDatiPalo)
            c_qs.QsDatiPalo = value
        End Set
        Get
            QsDatiPalo = c_qs.QsDatiPalo
        End Get
    End Property

    Public Property QsOpzioniCalcolo As OmniaIS.GeoPalo.OpzCalcolo
        Set(value As OmniaIS.GeoPalo.OpzCalcolo)
            c_qs.QsOpzioniCalcolo = value
        End Set
        Get
            QsOpzioniCalcolo = c_qs.QsOpzioniCalcolo
        End Get
    End Property

    Public Property QsMetodi As OmniaIS.GeoPaloInsMetQs
        Set(value As OmniaIS.GeoPaloInsMetQs)
            c_qs.QsMetodi = value
        End Set
        Get
            QsMetodi = c_qs.QsMetodi
        End Get
    End Property

    ''' <summary>
    ''' No range check is made here, so any Integer, including negative ones, reaches c_qs
    ''' unchanged.
    ''' </summary>
    Public Property QsIndiceStrato As Integer
        Set(value As Integer)
            c_qs.QsIndiceStrato = value
        End Set
        Get
            QsIndiceStrato = c_qs.QsIndiceStrato
        End Get
    End Property

    Private Sub c_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_ok.Click

        ' ShowDialog returns OK to the caller; the properties still read from c_qs after the
        ' dialog closes.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub c_annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c_annulla.Click

        ' Cancel is returned, but values already pushed into c_qs are not rolled back here.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
