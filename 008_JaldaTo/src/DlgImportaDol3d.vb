' Shows a modal import dialog whose checkboxes and node-number text box are exposed as typed
' Friend properties. A caller can preset these properties before showing the dialog and read them
' back after it closes. The OK and Cancel handlers set DialogResult and close the form, so the
' caller learns which button ended it.
Imports OmniaIS.ProGeo
Imports OmniaIS.ProGeo.Base
Public Class DlgImportaDol3d
#Region "membri"
#End Region
#Region "costruttore"
    Public Sub New()
        Call InitializeComponent()

    End Sub
#End Region
#Region "proprieta'"
    Friend Property Origine As DatiPortaPal.OrigineDati
        Get
            ' The origin has only two states: c_imp0 checked means NodoVicoli, unchecked means
            ' manual insertion.
            Return If(c_imp0.Checked, DatiPortaPal.OrigineDati.NodoVicoli, DatiPortaPal.OrigineDati.InserimentoManuale)
        End Get
        Set(value As DatiPortaPal.OrigineDati)
            Select Case value
                Case DatiPortaPal.OrigineDati.NodoVicoli
                    c_imp0.Checked = True

                ' Any enum value other than NodoVicoli unchecks the box, so reading it back gives
                ' InserimentoManuale.
                Case Else
                    c_imp0.Checked = False
            End Select
        End Set
    End Property

    Friend Property OriDWNodoNome As Int32
        Get
            Dim Nn As Int32 = -1
            ' Empty or non-numeric text returns -1, e.g. "12" gives 12 and "abc" gives -1.
            If Int32.TryParse(c_dwn_nnod.Text, Nn) Then
                Return Nn
            Else
                Return -1
            End If

        End Get
        Set(value As Int32)
            ' The value is written in decimal form, so the getter parses it back to the same
            ' number.
            c_dwn_nnod.Text = String.Format("{0}", value)
        End Set
    End Property

    Friend Property OriDWImportaProvaSpt As Boolean
        Get
            Return c_imps.Checked
        End Get
        Set(Valore As Boolean)
            c_imps.Checked = Valore
        End Set
    End Property
    Friend Property OriDWImportaStratigrafia As Boolean
        Get
            Return c_imst.Checked
        End Get
        Set(Valore As Boolean)
            c_imst.Checked = Valore
        End Set
    End Property

    Friend Property OriDWImpostaMetCal As Boolean
        Get
            Return c_prmc.Checked
        End Get
        Set(Valore As Boolean)
            c_prmc.Checked = Valore
        End Set
    End Property

    Friend Property OriDWProponiLunPal As Boolean
        Get
            Return c_clpmn.Checked
        End Get
        Set(Valore As Boolean)
            c_clpmn.Checked = Valore
        End Set
    End Property

#End Region

#Region "funzioni"
    Private Sub c_ok_Click(sender As Object, e As System.EventArgs) Handles c_ok.Click
        ' DialogResult is set before Close, so the caller can tell OK from Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub c_annulla_Click(sender As Object, e As System.EventArgs) Handles c_annulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region
End Class
