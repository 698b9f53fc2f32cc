''' <summary>
''' Modal Windows Forms dialog that holds import options. Each radio pair is exposed as an integer
''' flag (1 for c_cas_geo or c_tr_perind, otherwise 0), the two text boxes as strings and c_tef_imp
''' as a Boolean. Callers can set these properties before showing the dialog and read them after it
''' returns OK.
''' </summary>
Public Class DlgImportaDol3d

    Public Sub New()
        InitializeComponent()
        ' Preselects one button in each pair, so both integer getters return 1 until the user
        ' changes them.
        c_cas_geo.Checked = True
        c_tr_perind.Checked = True
    End Sub


    Friend Property DolTipoCaso() As Integer
        Get
            ' The value is taken from c_cas_geo alone, so any state where it is unchecked reads as
            ' 0.
            If c_cas_geo.Checked Then
                Return 1
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            ' Any value other than 1 (for example 0 or 2) checks c_cas_str.
            If value = 1 Then
                c_cas_geo.Checked = True
            Else
                c_cas_str.Checked = True
            End If
        End Set
    End Property

    Friend Property DolTipoIdTrave() As Integer
        Get
            If c_tr_perind.Checked Then
                Return 1
            Else
                Return 0
            End If
        End Get
        Set(ByVal value As Integer)
            ' Same mapping as DolTipoCaso: only 1 checks c_tr_perind, and any other value checks
            ' c_tr_pernome.
            If value = 1 Then
                c_tr_perind.Checked = True
            Else
                c_tr_pernome.Checked = True
            End If
        End Set
    End Property

    Friend Property DolNomeTrave() As String
        Get
            Return c_tr_nome.Text
        End Get
        Set(ByVal value As String)
            c_tr_nome.Text = value
        End Set
    End Property

    Friend Property DolIndiceTrave() As String
        Get
            Return c_tr_ind.Text
        End Get
        Set(ByVal value As String)
            c_tr_ind.Text = value
        End Set
    End Property


    Friend Property DolImportaStratigrafia() As Boolean
        Get
            Return c_tef_imp.Checked
        End Get
        Set(ByVal value As Boolean)
            c_tef_imp.Checked = value
        End Set
    End Property

    Private Sub c_ok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_ok.Click
        ' A ShowDialog caller receives OK and can still read the properties after Close.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub c_annulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles c_annulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


End Class
