' Dialog that lets the user choose where imported data comes from and the identifier that goes
' with that choice. Four option controls map one-to-one to OrigineDati values, and text boxes hold
' a node number, a beam id, a shell-group id or a list of ids. The caller sets the properties
' before showing the dialog, then reads them back after DialogResult OK. The getters parse the
' text at read time, so invalid input only shows up as -1 or as the list parser's result.
Imports OmniaIS.ProGeo
Imports ISP = OmniaIS.ProGeo

Public Class DlgImportaDol3d

#Region "Costruttore"

    Public Sub New()

        ' Visualizza la finestra di progettazione.
        InitializeComponent()

    End Sub

#End Region

#Region "Proprietà"

    Friend Property Origine() As DatiCedoGran.OrigineDati
        Get
            ' The checks run in order, so the first checked option wins. If none is checked, the
            ' result is Nessuno.
            If c_imp0.Checked Then
                Return DatiCedoGran.OrigineDati.DWNodoVincolato
            ElseIf c_imp1.Checked Then
                Return DatiCedoGran.OrigineDati.DWTravataFondaz
            ElseIf c_imp2.Checked Then
                Return DatiCedoGran.OrigineDati.DWMacroguscio
            ElseIf c_imp3.Checked Then
                Return DatiCedoGran.OrigineDati.DWGusci
            Else
                Return DatiCedoGran.OrigineDati.Nessuno
            End If
        End Get
        Set(value As DatiCedoGran.OrigineDati)
            Select Case value
                Case DatiCedoGran.OrigineDati.DWNodoVincolato
                    c_imp0.Checked = True
                Case DatiCedoGran.OrigineDati.DWTravataFondaz
                    c_imp1.Checked = True
                Case DatiCedoGran.OrigineDati.DWMacroguscio
                    c_imp2.Checked = True
                Case DatiCedoGran.OrigineDati.DWGusci
                    c_imp3.Checked = True
                ' Any other value clears all four options, so the getter then returns Nessuno.
                Case Else
                    c_imp0.Checked = False
                    c_imp1.Checked = False
                    c_imp2.Checked = False
                    c_imp3.Checked = False
            End Select
        End Set
    End Property

    ''' <summary>
    ''' The getter returns -1 when the text is not a whole number: "12" gives 12, while "" or "12a"
    ''' gives -1. Setting -1 writes "-1", which reads back as -1.
    ''' </summary>
    Friend Property OriDWNodoNome() As Integer
        Get
            Dim val As Integer = -1
            If Integer.TryParse(c_dwn_nnod.Text, val) Then
                Return val
            End If
            Return -1
        End Get
        Set(value As Integer)
            c_dwn_nnod.Text = String.Format("{0}", value)
        End Set
    End Property

    Friend Property OriDWTravataId() As Integer
        Get
            Dim val As Integer = -1
            If Integer.TryParse(c_dwt_idtr.Text, val) Then
                Return val
            End If
            Return -1
        End Get
        Set(value As Integer)
            c_dwt_idtr.Text = String.Format("{0}", value)
        End Set
    End Property

    Friend Property OriDWMacroguscioId() As Integer
        Get
            Dim val As Integer = -1
            If Integer.TryParse(c_dwm_idmg.Text, val) Then
                Return val
            End If
            Return -1
        End Get
        Set(value As Integer)
            c_dwm_idmg.Text = String.Format("{0}", value)
        End Set
    End Property

    ''' <summary>
    ''' The text is parsed as a list of integers using "," and "-" as delimiters. The setter writes
    ''' through the matching formatter with the same delimiters, so both directions share one text
    ''' format.
    ''' </summary>
    Friend Property OriDWGusciId() As Integer()
        Get
            Return OmniaIS.Util.ParseListaInteri(c_dwm_idgu.Text, ",", "-")
        End Get
        Set(value As Integer())
            c_dwm_idgu.Text = OmniaIS.Util.StringaDaElencoInteriOrdinato(value, ",", "-", False)
        End Set
    End Property

#End Region

#Region "Eventi bottoni"

    ''' <summary>
    ''' DialogResult is set before Close so the caller of ShowDialog gets OK; Cancel works the same
    ''' way below.
    ''' </summary>
    Private Sub c_ok_Click(sender As System.Object, e As System.EventArgs) Handles c_ok.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub c_annulla_Click(sender As System.Object, e As System.EventArgs) Handles c_annulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

End Class
