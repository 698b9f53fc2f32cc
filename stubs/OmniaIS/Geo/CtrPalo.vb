' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS

    ''' <summary>
    ''' The choice of the methods of a layer for one resistance of a pile: the list of the methods,
    ''' each ticked when active and shown with its value for the pile as it stands, the step of
    ''' caution that combines them, the formula of the method selected and the combined result.
    ''' </summary>
    Public MustInherit Class CtrPaloMetodi
        Inherits UserControl

        Friend ReadOnly c_metodi As New CheckedListBox With {.CheckOnClick = True, .IntegralHeight = False}
        Friend ReadOnly c_scala As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Friend ReadOnly c_formula As New Label With {.AutoSize = False}
        Friend ReadOnly c_risultato As New Label With {.AutoSize = False, .Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold)}
        Private m_evoff As Boolean

        Protected Sub New()
            Dim tab As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 1, .RowCount = 5}
            tab.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
            tab.RowStyles.Add(New RowStyle(SizeType.Absolute, 28))
            tab.RowStyles.Add(New RowStyle(SizeType.Absolute, 28))
            tab.RowStyles.Add(New RowStyle(SizeType.Absolute, 60))
            tab.RowStyles.Add(New RowStyle(SizeType.Absolute, 44))
            c_metodi.Dock = DockStyle.Fill
            c_scala.Dock = DockStyle.Fill
            c_formula.Dock = DockStyle.Fill
            c_risultato.Dock = DockStyle.Fill
            c_scala.Items.AddRange(New Object() {"Livello 1: il valore minore dei metodi attivi.", "Livello 2.", "Livello 3: la media dei metodi attivi.", "Livello 4.", "Livello 5: il valore maggiore dei metodi attivi."})
            tab.Controls.Add(c_metodi, 0, 0)
            tab.Controls.Add(New Label With {.Text = "Combinazione dei metodi attivi:", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.BottomLeft}, 0, 1)
            tab.Controls.Add(c_scala, 0, 2)
            tab.Controls.Add(c_formula, 0, 3)
            tab.Controls.Add(c_risultato, 0, 4)
            Controls.Add(tab)
            AddHandler c_metodi.ItemCheck, AddressOf c_metodi_ItemCheck
            AddHandler c_metodi.SelectedIndexChanged, Sub() If Not m_evoff Then MostraFormula()
            AddHandler c_scala.SelectedIndexChanged, Sub() If Not m_evoff Then DaControlli()
        End Sub

        Protected MustOverride Function NomiMetodi() As String()
        Protected MustOverride Function Formula(ByVal i As Integer) As String
        ''' <summary>
        ''' The value of method i for the pile as it stands, with its unit.
        ''' </summary>
        Protected MustOverride Function Valore(ByVal i As Integer) As String
        Protected MustOverride Function Adatto(ByVal i As Integer) As Boolean
        Protected MustOverride Function Attivi() As IEnumerable(Of Integer)
        Protected MustOverride Function Scala() As Util.Scala5Valori
        Protected MustOverride Sub Imposta(ByVal attivi As IEnumerable(Of Integer), ByVal scala As Util.Scala5Valori)
        Protected MustOverride Function Risultato() As String
        Protected MustOverride Function Pronto() As Boolean

        ''' <summary>
        ''' Fills the controls from the methods and the pile.
        ''' </summary>
        Protected Sub Aggiorna()
            If Not Pronto() Then Return
            m_evoff = True
            Dim sel As Integer = c_metodi.SelectedIndex
            Dim nomi As String() = NomiMetodi()
            Dim att As List(Of Integer) = Attivi().ToList()
            c_metodi.Items.Clear()
            For i As Integer = 0 To nomi.Length - 1
                c_metodi.Items.Add(nomi(i) & ": " & Valore(i) & If(Adatto(i), "", "  (non adatto allo strato)"), att.Contains(i))
            Next
            c_metodi.SelectedIndex = sel
            c_scala.SelectedIndex = Scala()
            c_risultato.Text = Risultato()
            m_evoff = False
            MostraFormula()
        End Sub

        ''' <summary>
        ''' A tick changes after this event: the methods take the state it is going to.
        ''' </summary>
        Private Sub c_metodi_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs)
            If m_evoff Then Return
            Dim att As List(Of Integer) = c_metodi.CheckedIndices.Cast(Of Integer)().Where(Function(i) i <> e.Index).ToList()
            If e.NewValue = CheckState.Checked Then att.Add(e.Index)
            Imposta(att.OrderBy(Function(i) i), CType(Math.Max(0, c_scala.SelectedIndex), Util.Scala5Valori))
            c_risultato.Text = Risultato()
        End Sub

        Private Sub DaControlli()
            Imposta(c_metodi.CheckedIndices.Cast(Of Integer)(), CType(Math.Max(0, c_scala.SelectedIndex), Util.Scala5Valori))
            Aggiorna()
        End Sub

        Private Sub MostraFormula()
            c_formula.Text = If(c_metodi.SelectedIndex >= 0, Formula(c_metodi.SelectedIndex), "")
        End Sub

        Protected Sub Seleziona(ByVal i As Integer)
            If i < c_metodi.Items.Count Then c_metodi.SelectedIndex = i
        End Sub

    End Class

    ''' <summary>
    ''' The methods of base resistance of the layer that holds the tip of the pile.
    ''' </summary>
    Public Class CtrPaloQb
        Inherits CtrPaloMetodi

        Private Shared ReadOnly s_formule As String() = {
            "Terreni granulari: qb = c'·Nc + σ'v·Nq, con Nq = e^(π·tanφ')·tan²(45° + φ'/2) e Nc = (Nq - 1)·cotφ'.",
            "Terreni coesivi: qb = 9·su.",
            "Da prove SPT (Meyerhof 1976): qb = 40·N·Lb/D ≤ 400·N kPa, N medio da 10 D sopra la punta a 4 D sotto; un terzo per i pali non infissi.",
            "Da prove CPT (Robertson 1999, metodo LCPC): qb = kc·qc, qc medio entro 1.5 D dalla punta.",
            "Roccia (Zhang e Einstein 1998): qb = 4.83·qu^0.51 (MPa)."}

        Private m_dati As GeoDatiPalo
        Private m_opz As GeoPalo.OpzCalcolo
        Private m_met As New GeoPaloInsMetQb
        Private m_sel As Geo.MCalPaloQb

        Public Property QbMetodoSelezionato As Geo.MCalPaloQb
            Get
                Return If(c_metodi.SelectedIndex >= 0, CType(c_metodi.SelectedIndex, Geo.MCalPaloQb), m_sel)
            End Get
            Set(ByVal value As Geo.MCalPaloQb)
                m_sel = value
                Seleziona(value)
            End Set
        End Property

        Public Property QbDatiPalo As GeoDatiPalo
            Get
                Return m_dati
            End Get
            Set(ByVal value As GeoDatiPalo)
                m_dati = value
                Aggiorna()
            End Set
        End Property

        Public Property QbOpzioniCalcolo As GeoPalo.OpzCalcolo
            Get
                Return m_opz
            End Get
            Set(ByVal value As GeoPalo.OpzCalcolo)
                m_opz = value
                Aggiorna()
            End Set
        End Property

        Public Property QbMetodi As GeoPaloInsMetQb
            Get
                Return m_met.Copia()
            End Get
            Set(ByVal value As GeoPaloInsMetQb)
                m_met = value.Copia()
                Aggiorna()
                Seleziona(m_sel)
            End Set
        End Property

        Private ReadOnly Property Strato As Integer
            Get
                Return m_dati.StratoA(m_dati.QuotaPunta)
            End Get
        End Property

        Protected Overrides Function Pronto() As Boolean
            Return m_dati IsNot Nothing
        End Function

        Protected Overrides Function NomiMetodi() As String()
            Return [Enum].GetValues(GetType(Geo.MCalPaloQb)).Cast(Of Object)().Select(Function(m) GeoPalo.NomeMetodo(m)).ToArray()
        End Function

        Protected Overrides Function Formula(ByVal i As Integer) As String
            Return s_formule(i)
        End Function

        Protected Overrides Function Valore(ByVal i As Integer) As String
            If Strato < 0 Then Return "-"
            Return GeoPalo.Qb(m_dati, Strato, CType(i, Geo.MCalPaloQb), -1).ToString("0.0") & " kPa"
        End Function

        Protected Overrides Function Adatto(ByVal i As Integer) As Boolean
            Return Strato >= 0 AndAlso GeoPalo.MetodiQbAdatti(m_dati.Strati(Strato), m_dati).Contains(CType(i, Geo.MCalPaloQb))
        End Function

        Protected Overrides Function Attivi() As IEnumerable(Of Integer)
            Return m_met.Attivi.Select(Function(m) CInt(m))
        End Function

        Protected Overrides Function Scala() As Util.Scala5Valori
            Return m_met.Scala
        End Function

        Protected Overrides Sub Imposta(ByVal attivi As IEnumerable(Of Integer), ByVal scala As Util.Scala5Valori)
            m_met.Imposta(attivi.Select(Function(i) CType(i, Geo.MCalPaloQb)), scala)
        End Sub

        Protected Overrides Function Risultato() As String
            If Strato < 0 Then Return "La punta del palo non è in alcuno strato."
            Dim d As GeoDatiPalo = m_dati.Copia()
            d.Strati(Strato).MetQb = m_met.Copia()
            Dim qb As Double = GeoPalo.QbStrato(d, -1)
            Return String.Format("{0}, punta a quota {1:0.00} m: qb = {2:0.0} kPa, Qb = {3:0.0} kN", m_dati.Strati(Strato).Nome, m_dati.QuotaPunta, qb, qb * d.Area)
        End Function

    End Class

    ''' <summary>
    ''' The methods of shaft resistance of one layer: each value is the mean fs along the part of
    ''' the shaft in the layer.
    ''' </summary>
    Public Class CtrPaloQs
        Inherits CtrPaloMetodi

        Private Shared ReadOnly s_formule As String() = {
            "Terreni granulari: fs = K·σ'v·tanδ, con K = (1 - sinφ')·m, m = 1.5 per pali infissi, 0.9 trivellati, 1 ad elica continua e micropali; δ = 0.75 φ' per pali infissi, φ' per gli altri.",
            "Terreni coesivi: fs = α·su, α da 0.7 a 0.4 al crescere di su (da 1 a 0.5 per pali infissi).",
            "Da prove SPT (Meyerhof 1976): fs = 2·N kPa per pali infissi, N kPa per gli altri.",
            "Da prove CPT (Robertson 1999, metodo LCPC): fs = qc/α ≤ fmax.",
            "Roccia (Rowe e Armitage 1987): fs = 0.45·√qu (MPa)."}

        Private m_dati As GeoDatiPalo
        Private m_opz As New GeoPalo.OpzCalcolo
        Private m_met As New GeoPaloInsMetQs
        Private m_strato As Integer
        Private m_sel As Geo.MCalPaloQs

        Public Property QsMetodoSelezionato As Geo.MCalPaloQs
            Get
                Return If(c_metodi.SelectedIndex >= 0, CType(c_metodi.SelectedIndex, Geo.MCalPaloQs), m_sel)
            End Get
            Set(ByVal value As Geo.MCalPaloQs)
                m_sel = value
                Seleziona(value)
            End Set
        End Property

        Public Property QsDatiPalo As GeoDatiPalo
            Get
                Return m_dati
            End Get
            Set(ByVal value As GeoDatiPalo)
                m_dati = value
                Aggiorna()
            End Set
        End Property

        Public Property QsOpzioniCalcolo As GeoPalo.OpzCalcolo
            Get
                Return m_opz
            End Get
            Set(ByVal value As GeoPalo.OpzCalcolo)
                m_opz = value
                Aggiorna()
            End Set
        End Property

        Public Property QsMetodi As GeoPaloInsMetQs
            Get
                Return m_met.Copia()
            End Get
            Set(ByVal value As GeoPaloInsMetQs)
                m_met = value.Copia()
                Aggiorna()
                Seleziona(m_sel)
            End Set
        End Property

        ''' <summary>
        ''' The layer whose methods are chosen.
        ''' </summary>
        Public Property QsIndiceStrato As Integer
            Get
                Return m_strato
            End Get
            Set(ByVal value As Integer)
                m_strato = value
                Aggiorna()
            End Set
        End Property

        Protected Overrides Function Pronto() As Boolean
            Return m_dati IsNot Nothing AndAlso m_strato >= 0 AndAlso m_strato < m_dati.Strati.Count
        End Function

        Protected Overrides Function NomiMetodi() As String()
            Return [Enum].GetValues(GetType(Geo.MCalPaloQs)).Cast(Of Object)().Select(Function(m) GeoPalo.NomeMetodo(m)).ToArray()
        End Function

        Protected Overrides Function Formula(ByVal i As Integer) As String
            Return s_formule(i)
        End Function

        ''' <summary>
        ''' The mean of a unit resistance along the slices of the layer, "-" when the shaft does
        ''' not cross it.
        ''' </summary>
        Private Function Media(ByVal fs As Func(Of Double, Double)) As String
            Dim conci = GeoPalo.Conci(m_dati, m_opz, m_strato).ToList()
            If conci.Count = 0 Then Return "-"
            Return (conci.Sum(Function(c) fs(c.Item1) * c.Item3) / conci.Sum(Function(c) c.Item3)).ToString("0.0") & " kPa"
        End Function

        Protected Overrides Function Valore(ByVal i As Integer) As String
            Return Media(Function(q) GeoPalo.Fs(m_dati, m_strato, q, CType(i, Geo.MCalPaloQs), -1))
        End Function

        Protected Overrides Function Adatto(ByVal i As Integer) As Boolean
            Return GeoPalo.MetodiQsAdatti(m_dati.Strati(m_strato), m_dati).Contains(CType(i, Geo.MCalPaloQs))
        End Function

        Protected Overrides Function Attivi() As IEnumerable(Of Integer)
            Return m_met.Attivi.Select(Function(m) CInt(m))
        End Function

        Protected Overrides Function Scala() As Util.Scala5Valori
            Return m_met.Scala
        End Function

        Protected Overrides Sub Imposta(ByVal attivi As IEnumerable(Of Integer), ByVal scala As Util.Scala5Valori)
            m_met.Imposta(attivi.Select(Function(i) CType(i, Geo.MCalPaloQs)), scala)
        End Sub

        Protected Overrides Function Risultato() As String
            Dim d As GeoDatiPalo = m_dati.Copia()
            d.Strati(m_strato).MetQs = m_met.Copia()
            Return String.Format("{0}: fs medio = {1}, Qs dello strato = {2:0.0} kN", m_dati.Strati(m_strato).Nome,
                                 Media(Function(q) GeoPalo.FsStrato(d, m_strato, q, -1)), GeoPalo.QsTotale(d, m_opz, -1, m_strato))
        End Function

    End Class

End Namespace
