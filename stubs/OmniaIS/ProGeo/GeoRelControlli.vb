' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS

    ''' <summary>
    ''' The base of the editors of IS GeoRel: rows of a label and a box, one under the other, and
    ''' ISDatoCambiato raised by the user's edits only, never when code sets the values.
    ''' </summary>
    Public Class CtrGeoRelEditor
        Inherits UserControl

        Public Event ISDatoCambiato(ByVal sender As Object, ByVal e As EventArgs)

        ''' <summary>
        ''' True while code writes the boxes.
        ''' </summary>
        Protected m_dacodice As Boolean
        Private m_y As Integer = 3

        ''' <summary>
        ''' The size the rows are laid out for; the boxes follow the width that the form gives.
        ''' </summary>
        Public Sub New()
            Size = New Size(280, 160)
        End Sub

        Protected Sub Cambiato()
            If Not m_dacodice Then RaiseEvent ISDatoCambiato(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Adds a row: the label and, on its right, the box; with no label, the box alone, a check
        ''' box or a label as wide as its text, any other box as wide as the row.
        ''' </summary>
        Protected Sub Riga(ByVal testo As String, ByVal c As Control)
            If testo IsNot Nothing Then
                Controls.Add(New Label With {.Text = testo, .Location = New Point(3, m_y + 3), .Size = New Size(170, 20)})
                c.Location = New Point(176, m_y)
                c.Width = Width - 179
                c.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            Else
                c.Location = New Point(3, m_y)
                If TypeOf c Is CheckBox OrElse TypeOf c Is Label Then
                    c.AutoSize = True
                Else
                    c.Width = Width - 6
                    c.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                End If
            End If
            Controls.Add(c)
            m_y += 26
            Dim n As CtrNumero = TryCast(c, CtrNumero)
            If n IsNot Nothing Then AddHandler n.ISNumTextChanged, Sub() Cambiato()
            Dim k As CheckBox = TryCast(c, CheckBox)
            If k IsNot Nothing Then AddHandler k.CheckedChanged, Sub() Cambiato()
            Dim l As ComboBox = TryCast(c, ComboBox)
            If l IsNot Nothing Then AddHandler l.SelectedIndexChanged, Sub() Cambiato()
        End Sub

        Protected Shared Function Numero() As CtrNumero
            Return New CtrNumero With {.NumOpzioni = New UMis.OpzTestoNumero With {.Arrotondamento = UMis.OpzTestoNumero.MetodoArrotondamento.Significativo, .OrdineBase = -3}}
        End Function

        Protected Shared Function Elenco(ByVal voci As String()) As ComboBox
            Dim c As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
            c.Items.AddRange(voci)
            Return c
        End Function

    End Class

    ''' <summary>
    ''' The instrument of an SPT test; Nothing leaves the boxes disabled.
    ''' </summary>
    Public Class CtrDatiStrumentoSpt
        Inherits CtrGeoRelEditor

        Friend ReadOnly c_er As CtrNumero = Numero()
        Friend ReadOnly c_foro As CtrNumero = Numero()
        Friend ReadOnly c_aste As CtrNumero = Numero()
        Friend ReadOnly c_astuccio As New CheckBox With {.Text = "Campionatore con astuccio"}

        Public Sub New()
            Riga("Rapporto di energia ER (%)", c_er)
            Riga("Diametro del foro (mm)", c_foro)
            Riga("Aste fuori terra (m)", c_aste)
            Riga(Nothing, c_astuccio)
            SptDatiStrumento = Nothing
        End Sub

        Public Property SptDatiStrumento As GeoStrumentoSpt
            Get
                If Not Enabled Then Return Nothing
                Return New GeoStrumentoSpt With {.Energia = c_er.NumValore, .DiametroForo = c_foro.NumValore, .AsteFuoriTerra = c_aste.NumValore, .ConAstuccio = c_astuccio.Checked}
            End Get
            Set(ByVal value As GeoStrumentoSpt)
                m_dacodice = True
                Enabled = value IsNot Nothing
                Dim s As GeoStrumentoSpt = If(value, New GeoStrumentoSpt)
                c_er.NumValore = s.Energia
                c_foro.NumValore = s.DiametroForo
                c_aste.NumValore = s.AsteFuoriTerra
                c_astuccio.Checked = s.ConAstuccio
                m_dacodice = False
            End Set
        End Property

    End Class

    ''' <summary>
    ''' The instrument of a CPT test; Nothing leaves the boxes disabled.
    ''' </summary>
    Public Class CtrDatiStrumentoCpt
        Inherits CtrGeoRelEditor

        Friend ReadOnly c_punta As ComboBox = Elenco({"Meccanica", "Elettrica"})
        Friend ReadOnly c_aree As CtrNumero = Numero()

        Public Sub New()
            Riga("Punta", c_punta)
            Riga("Rapporto delle aree a", c_aree)
            CptDatiStrumento = Nothing
        End Sub

        Public Property CptDatiStrumento As GeoStrumentoCpt
            Get
                If Not Enabled Then Return Nothing
                Return New GeoStrumentoCpt With {.Elettrica = c_punta.SelectedIndex = 1, .RapportoAree = c_aree.NumValore}
            End Get
            Set(ByVal value As GeoStrumentoCpt)
                m_dacodice = True
                Enabled = value IsNot Nothing
                Dim s As GeoStrumentoCpt = If(value, New GeoStrumentoCpt)
                c_punta.SelectedIndex = If(s.Elettrica, 1, 0)
                c_aree.NumValore = s.RapportoAree
                m_dacodice = False
            End Set
        End Property

    End Class

    ''' <summary>
    ''' The characteristic value of the tests.
    ''' </summary>
    Public Class CtrIntOpzStatistica
        Inherits CtrGeoRelEditor

        Friend ReadOnly c_metodo As ComboBox = Elenco(GeoIntOpzStatistica.Descrizioni)

        Public Sub New()
            Riga(Nothing, New Label With {.Text = "Valore caratteristico di ogni prova:"})
            Riga(Nothing, c_metodo)
        End Sub

        Public Property StatOpzioni As GeoIntOpzStatistica
            Get
                Return New GeoIntOpzStatistica With {.Metodo = CType(c_metodo.SelectedIndex, GeoIntOpzStatistica.MetodoCaratteristico)}
            End Get
            Set(ByVal value As GeoIntOpzStatistica)
                m_dacodice = True
                c_metodo.SelectedIndex = value.Metodo
                m_dacodice = False
            End Set
        End Property

    End Class

    ''' <summary>
    ''' The corrections of the blow counts, each on or off.
    ''' </summary>
    Public Class CtrIntOpzCalcoloSpt
        Inherits CtrGeoRelEditor

        Friend ReadOnly c_energia As New CheckBox With {.Text = "Energia del maglio (ER/60)"}
        Friend ReadOnly c_aste As New CheckBox With {.Text = "Lunghezza delle aste"}
        Friend ReadOnly c_campionatore As New CheckBox With {.Text = "Campionatore senza astuccio"}
        Friend ReadOnly c_foro As New CheckBox With {.Text = "Diametro del foro"}
        Friend ReadOnly c_sovraccarico As New CheckBox With {.Text = "Pressione di confinamento (CN)"}

        Public Sub New()
            For Each c In {c_energia, c_aste, c_campionatore, c_foro, c_sovraccarico}
                Riga(Nothing, c)
            Next
        End Sub

        Public Property SptOpzioni As GeoIntOpzSpt
            Get
                Return New GeoIntOpzSpt With {.Energia = c_energia.Checked, .Aste = c_aste.Checked, .Campionatore = c_campionatore.Checked, .Foro = c_foro.Checked, .Sovraccarico = c_sovraccarico.Checked}
            End Get
            Set(ByVal value As GeoIntOpzSpt)
                m_dacodice = True
                c_energia.Checked = value.Energia
                c_aste.Checked = value.Aste
                c_campionatore.Checked = value.Campionatore
                c_foro.Checked = value.Foro
                c_sovraccarico.Checked = value.Sovraccarico
                m_dacodice = False
            End Set
        End Property

    End Class

    ''' <summary>
    ''' The corrections of the cone resistance.
    ''' </summary>
    Public Class CtrIntOpzCalcoloCpt
        Inherits CtrGeoRelEditor

        Friend ReadOnly c_area As New CheckBox With {.Text = "Area netta delle punte elettriche"}
        Friend ReadOnly c_esponente As CtrNumero = Numero()

        Public Sub New()
            Riga(Nothing, c_area)
            Riga("Esponente n di qc1", c_esponente)
        End Sub

        Public Property CptOpzioni As GeoIntOpzCpt
            Get
                Return New GeoIntOpzCpt With {.AreaNetta = c_area.Checked, .Esponente = c_esponente.NumValore}
            End Get
            Set(ByVal value As GeoIntOpzCpt)
                m_dacodice = True
                c_area.Checked = value.AreaNetta
                c_esponente.NumValore = value.Esponente
                m_dacodice = False
            End Set
        End Property

    End Class

    ''' <summary>
    ''' The correlations of one parameter from one kind of test, a box for each: the object shown
    ''' is edited in place as the user ticks the boxes.
    ''' </summary>
    Public Class CtrIntCorrelazioni
        Inherits UserControl

        Friend ReadOnly c_metodi As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True}
        Private m_dati As GeoIntCorrelazioni

        Public Sub New()
            Controls.Add(c_metodi)
        End Sub

        Protected Property Dati As GeoIntCorrelazioni
            Get
                Return m_dati
            End Get
            Set(ByVal value As GeoIntCorrelazioni)
                m_dati = value
                c_metodi.Controls.Clear()
                If value Is Nothing Then Return
                For k As Integer = 0 To value.Nomi.Length - 1
                    Dim m As Integer = k
                    Dim c As New CheckBox With {.Text = value.Nomi(k), .AutoSize = True, .Checked = value.Metodi.Contains(k)}
                    AddHandler c.CheckedChanged,
                        Sub()
                            value.Metodi.Remove(m)
                            If c.Checked Then value.Metodi.Add(m)
                            value.Metodi.Sort()
                        End Sub
                    c_metodi.Controls.Add(c)
                Next
            End Set
        End Property

    End Class

    Public Class CtrIntSptDr
        Inherits CtrIntCorrelazioni

        Public Property IntDati As GeoIntSptDr
            Get
                Return CType(Dati, GeoIntSptDr)
            End Get
            Set(ByVal value As GeoIntSptDr)
                Dati = value
            End Set
        End Property
    End Class

    Public Class CtrIntSptFi
        Inherits CtrIntCorrelazioni

        Public Property IntDati As GeoIntSptFi
            Get
                Return CType(Dati, GeoIntSptFi)
            End Get
            Set(ByVal value As GeoIntSptFi)
                Dati = value
            End Set
        End Property
    End Class

    Public Class CtrIntSptSu
        Inherits CtrIntCorrelazioni

        Public Property IntDati As GeoIntSptSu
            Get
                Return CType(Dati, GeoIntSptSu)
            End Get
            Set(ByVal value As GeoIntSptSu)
                Dati = value
            End Set
        End Property
    End Class

    Public Class CtrIntSptVs
        Inherits CtrIntCorrelazioni

        Public Property IntDati As GeoIntSptVs
            Get
                Return CType(Dati, GeoIntSptVs)
            End Get
            Set(ByVal value As GeoIntSptVs)
                Dati = value
            End Set
        End Property
    End Class

    Public Class CtrIntCptDr
        Inherits CtrIntCorrelazioni

        Public Property IntDati As GeoIntCptDr
            Get
                Return CType(Dati, GeoIntCptDr)
            End Get
            Set(ByVal value As GeoIntCptDr)
                Dati = value
            End Set
        End Property
    End Class

    Public Class CtrIntCptFi
        Inherits CtrIntCorrelazioni

        Public Property IntDati As GeoIntCptFi
            Get
                Return CType(Dati, GeoIntCptFi)
            End Get
            Set(ByVal value As GeoIntCptFi)
                Dati = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The correlation of su from CPT, with its cone factor Nk.
    ''' </summary>
    Public Class CtrIntCptSu
        Inherits CtrIntCorrelazioni

        Friend ReadOnly c_nk As New CtrNumero With {.Dock = DockStyle.Bottom}

        Public Sub New()
            Controls.Add(New Label With {.Text = "Fattore di cono Nk", .Dock = DockStyle.Bottom, .Height = 18})
            Controls.Add(c_nk)
            AddHandler c_nk.ISNumTextChanged, Sub() If IntDati IsNot Nothing Then IntDati.Nk = c_nk.NumValore
        End Sub

        Public Property IntDati As GeoIntCptSu
            Get
                Return CType(Dati, GeoIntCptSu)
            End Get
            Set(ByVal value As GeoIntCptSu)
                Dati = value
                If value IsNot Nothing Then c_nk.NumValore = value.Nk
            End Set
        End Property
    End Class

    Public Class CtrIntCptVs
        Inherits CtrIntCorrelazioni

        Public Property IntDati As GeoIntCptVs
            Get
                Return CType(Dati, GeoIntCptVs)
            End Get
            Set(ByVal value As GeoIntCptVs)
                Dati = value
            End Set
        End Property
    End Class

End Namespace
