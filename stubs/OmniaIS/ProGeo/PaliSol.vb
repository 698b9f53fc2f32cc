' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.Globalization
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Xml.Linq

Namespace OmniaIS.ProGeo

    ''' <summary>
    ''' The file of IS PaliSol: the model, saved as XML under a header that names the program, and
    ''' its exports.
    ''' </summary>
    Public Class DBPaliSol
        Inherits DBModello(Of ModPaliSol)

        ''' <summary>
        ''' Writes the piles, the soil and the loads for IS Pali as text, one record a line, fields
        ''' separated by tabs, numbers with a point for decimals, in m, kN, kPa and degrees:
        ''' TERRENO G dG/dz ν; PALO x y z D L Beta Teta E ν Impedita|Libera; PUNTO x0 y0 z0;
        ''' CONDIZIONE name Nz Tx Ty Mx My Mz.
        ''' </summary>
        Public Sub EsportaInISPali(ByVal fn As String, ByVal dp As EstDatiProgramma)
            Dim d As DatiPaliSol = Modello.Dati
            Dim righe As New List(Of String) From {"# " & dp.TitoloProg & ": pali e sollecitazioni",
                Riga("TERRENO", d.TerModG, d.TerDeltaModG, d.TerCoeffPoisson)}
            For i As Integer = 0 To d.PalNumero - 1
                righe.Add(Riga("PALO", d.PalX0(i), d.PalY0(i), d.PalZ0(i), d.PalDiametro(i), d.PalLunghezza(i), d.PalBeta(i), d.PalTeta(i), d.PalModEl(i), d.PalCoeffPoisson(i)) &
                          ControlChars.Tab & If(d.PalIncernierato(i), "Libera", "Impedita"))
            Next
            righe.Add(Riga("PUNTO", d.SolX0, d.SolY0, d.SolZ0))
            For i As Integer = 0 To d.SolNumero - 1
                righe.Add(Riga("CONDIZIONE" & ControlChars.Tab & d.SolNome(i), d.SolNz(i), d.SolTx(i), d.SolTy(i), d.SolMx(i), d.SolMy(i), d.SolMz(i)))
            Next
            File.WriteAllLines(fn, righe)
        End Sub

        Private Shared Function Riga(ByVal tipo As String, ByVal ParamArray v() As Double) As String
            Return String.Join(ControlChars.Tab, {tipo}.Concat(v.Select(Function(x) x.ToString("R", CultureInfo.InvariantCulture))))
        End Function

        ''' <summary>
        ''' Asks for DolmenWin's exchange file and writes there the 6×6 stiffness of the cap about
        ''' the point of application, as the support named after the current file.
        ''' </summary>
        Public Sub EsportaInDolmen(ByVal owner As IWin32Window, ByVal dp As EstDatiProgramma)
            Using dlg As New SaveFileDialog With {.Filter = "File di scambio di DolmenWin (*.str)|*.str", .DefaultExt = "str", .OverwritePrompt = False,
                                                  .InitialDirectory = dp.DirLavoro, .FileName = DolmenScambio.NomeFile}
                If dlg.ShowDialog(owner) <> DialogResult.OK Then Return
                Dim k As Double(,) = Modello.Rigidezza().K
                Dim nome As String = If(dp.NomeFile = "", dp.TitoloProg, Path.GetFileNameWithoutExtension(dp.NomeFile))
                DolmenScambio.Scrivi(dlg.FileName, "VINCOLO_RIGIDEZZA", {nome},
                                     Enumerable.Range(0, 6).Select(Function(i) {CStr(i + 1)}.Concat(Enumerable.Range(0, 6).Select(Function(j) DolmenScambio.Testo(k(i, j)))).ToArray()))
            End Using
        End Sub

    End Class

    ''' <summary>
    ''' Loads shared among piles joined by a rigid cap: the data, the calculation, its report and
    ''' its drawing in plan. Axes x, y in plan and z up; lengths in m, forces in kN, pressures in
    ''' kPa, angles in degrees.
    ''' </summary>
    <Serializable>
    Public Class ModPaliSol
        Inherits ModModello

        Private ReadOnly m_dati As New DatiPaliSol
        <NonSerialized>
        Private m_opzioni As New ModPaliSolOpzioni

        Public ReadOnly Property Dati As DatiPaliSol
            Get
                Return m_dati
            End Get
        End Property

        ''' <summary>
        ''' The options are global parameters, not data of the file: a model read from a file or
        ''' the clipboard takes the current ones.
        ''' </summary>
        Public ReadOnly Property Opzioni As ModPaliSolOpzioni
            Get
                Return m_opzioni
            End Get
        End Property

        <OnDeserialized>
        Private Sub DopoLettura(ByVal c As StreamingContext)
            m_opzioni = New ModPaliSolOpzioni
        End Sub

#Region "Calcolo"

        ''' <summary>
        ''' The head stiffness of a pile: axial Ka, lateral Kh, Khr, Kr in each plane through its
        ''' axis, torsional Kt; and the 6×6 matrix K on the head's displacements and rotations in
        ''' the global axes.
        ''' </summary>
        Friend Class RigidezzaPalo
            Friend Ka, Kh, Khr, Kr, Kt As Double
            Friend Asse As Double()
            Friend K As Double(,)
        End Class

        ''' <summary>
        ''' The piles' stiffness and the cap's, about the point of application.
        ''' </summary>
        Friend Class Rigidezze
            Friend Pali As New List(Of RigidezzaPalo)
            Friend T As New List(Of Double(,))
            Friend K As Double(,) = New Double(5, 5) {}
        End Class

        ''' <summary>
        ''' The cap's displacements ux uy uz and rotations rx ry rz (Nothing when the piles cannot
        ''' hold it), and for each pile N (compression positive), Tx, Ty, Mx, My, Mz at the head.
        ''' </summary>
        Friend Class Risultato
            Friend U As Double()
            Friend Forze As New List(Of Double())
        End Class

        ''' <summary>
        ''' The stiffness of pile i. G grows with the depth under the pile's head, along its axis
        ''' inclined by Beta from the vertical towards the azimuth Teta. Axial: Randolph and Wroth
        ''' (1978) for G growing with depth. Lateral and torsional: the pile is a beam on springs,
        ''' cut into elements, with the Winkler modulus of Vesić, k = 0.65·(Es·D⁴/EI)^(1/12)·Es/(1-ν²)
        ''' with Es = 2G(1+ν), and a torsional modulus 4πG·r0² per unit length; a hinged head has
        ''' its rotations free, so only its forces remain.
        ''' </summary>
        Friend Function PalRigidezza(ByVal i As Integer) As RigidezzaPalo
            Dim d As DatiPaliSol = m_dati
            Dim r As New RigidezzaPalo
            Dim dd As Double = d.PalDiametro(i), l As Double = d.PalLunghezza(i), ep As Double = d.PalModEl(i)
            Dim b As Double = d.PalBeta(i) * Math.PI / 180, t As Double = d.PalTeta(i) * Math.PI / 180
            Dim g0 As Double = d.TerModG, dg As Double = d.TerDeltaModG * Math.Cos(b), nu As Double = d.TerCoeffPoisson
            Dim r0 As Double = dd / 2

            Dim gl As Double = g0 + dg * l
            Dim rho As Double = (g0 + dg * l / 2) / gl
            Dim lambda As Double = ep / gl
            ' The soil under the tip is as stiff as at the tip (ξ = 1), so rm = 2.5·ρ·(1-ν)·L.
            Dim rm As Double = 2.5 * rho * (1 - nu) * l
            Dim zeta As Double = Math.Log(rm / r0)
            Dim mul As Double = Math.Sqrt(2 / (zeta * lambda)) * l / r0
            Dim th As Double = Math.Tanh(mul) / mul * l / r0
            r.Ka = r0 * gl * (4 / (1 - nu) + 2 * Math.PI * rho / zeta * th) / (1 + 4 / (Math.PI * lambda * (1 - nu)) * th)

            ' The beam: element length h, nodes from the head down, each with its lateral
            ' displacement, rotation and twist; the springs of an element are spread on its nodes
            ' as the beam's own shape functions spread them, with the soil at its middle.
            Dim ne As Integer = m_opzioni.NumeroElementi
            Dim h As Double = l / ne
            Dim ei As Double = ep * Math.PI * dd ^ 4 / 64
            Dim gj As Double = ep / (2 * (1 + d.PalCoeffPoisson(i))) * Math.PI * dd ^ 4 / 32
            Dim a(3 * ne + 2, 3 * ne + 2) As Double
            Dim kb As Double(,) = {{12, 6 * h, -12, 6 * h}, {6 * h, 4 * h * h, -6 * h, 2 * h * h}, {-12, -6 * h, 12, -6 * h}, {6 * h, 2 * h * h, -6 * h, 4 * h * h}}
            Dim kw As Double(,) = {{156, 22 * h, 54, -13 * h}, {22 * h, 4 * h * h, 13 * h, -3 * h * h}, {54, 13 * h, 156, -22 * h}, {-13 * h, -3 * h * h, -22 * h, 4 * h * h}}
            For e As Integer = 0 To ne - 1
                Dim g As Double = g0 + dg * (e + 0.5) * h
                Dim es As Double = 2 * g * (1 + nu)
                Dim k As Double = 0.65 * (es * dd ^ 4 / ei) ^ (1 / 12) * es / (1 - nu * nu)
                Dim q As Integer() = {3 * e, 3 * e + 1, 3 * e + 3, 3 * e + 4}
                For p As Integer = 0 To 3
                    For s As Integer = 0 To 3
                        a(q(p), q(s)) += ei / h ^ 3 * kb(p, s) + k * h / 420 * kw(p, s)
                    Next
                Next
                Dim kt As Double = 4 * Math.PI * g * r0 * r0 * h / 6
                a(3 * e + 2, 3 * e + 2) += gj / h + 2 * kt : a(3 * e + 5, 3 * e + 5) += gj / h + 2 * kt
                a(3 * e + 2, 3 * e + 5) += -gj / h + kt : a(3 * e + 5, 3 * e + 2) += -gj / h + kt
            Next
            Dim fh As Double() = Risolvi(a, Unitario(3 * ne + 3, 0))
            Dim fm As Double() = Risolvi(a, Unitario(3 * ne + 3, 1))
            If d.PalIncernierato(i) Then
                r.Kh = 1 / fh(0)
            Else
                Dim det As Double = fh(0) * fm(1) - fm(0) * fh(1)
                r.Kh = fm(1) / det
                r.Khr = -fm(0) / det
                r.Kr = fh(0) / det
                r.Kt = 1 / Risolvi(a, Unitario(3 * ne + 3, 2))(2)
            End If

            ' Local axes: e3 along the pile, downwards; e1 in its vertical plane; e2 = e3 × e1.
            ' A rotation about e2 turns e3 towards e1, one about e1 turns it away from e2.
            Dim e3 As Double() = {Math.Sin(b) * Math.Cos(t), Math.Sin(b) * Math.Sin(t), -Math.Cos(b)}
            Dim e1 As Double() = {Math.Cos(b) * Math.Cos(t), Math.Cos(b) * Math.Sin(t), Math.Sin(b)}
            Dim e2 As Double() = Vettoriale(e3, e1)
            r.Asse = e3
            Dim kl(5, 5) As Double
            kl(0, 0) = r.Kh : kl(1, 1) = r.Kh : kl(2, 2) = r.Ka
            kl(3, 3) = r.Kr : kl(4, 4) = r.Kr : kl(5, 5) = r.Kt
            kl(0, 4) = r.Khr : kl(4, 0) = r.Khr
            kl(1, 3) = -r.Khr : kl(3, 1) = -r.Khr
            Dim rot(5, 5) As Double
            For j As Integer = 0 To 2
                rot(0, j) = e1(j) : rot(1, j) = e2(j) : rot(2, j) = e3(j)
                rot(3, j + 3) = e1(j) : rot(4, j + 3) = e2(j) : rot(5, j + 3) = e3(j)
            Next
            r.K = Prodotto(Trasposta(rot), Prodotto(kl, rot))
            Return r
        End Function

        ''' <summary>
        ''' Sums the piles' stiffness on the cap: a pile's head moves as u + θ × r, r from the
        ''' point of application to the head, so K = Σ Tᵀ·k·T.
        ''' </summary>
        Friend Function Rigidezza() As Rigidezze
            Dim d As DatiPaliSol = m_dati
            Dim ris As New Rigidezze
            For i As Integer = 0 To d.PalNumero - 1
                Dim rp As RigidezzaPalo = PalRigidezza(i)
                Dim rx As Double = d.PalX0(i) - d.SolX0, ry As Double = d.PalY0(i) - d.SolY0, rz As Double = d.PalZ0(i) - d.SolZ0
                Dim t(5, 5) As Double
                For j As Integer = 0 To 5
                    t(j, j) = 1
                Next
                t(0, 4) = rz : t(0, 5) = -ry
                t(1, 3) = -rz : t(1, 5) = rx
                t(2, 3) = ry : t(2, 4) = -rx
                Dim kt As Double(,) = Prodotto(Trasposta(t), Prodotto(rp.K, t))
                For p As Integer = 0 To 5
                    For s As Integer = 0 To 5
                        ris.K(p, s) += kt(p, s)
                    Next
                Next
                ris.Pali.Add(rp)
                ris.T.Add(t)
            Next
            Return ris
        End Function

        ''' <summary>
        ''' Solves K·U = F for the load condition c, F = (Tx, Ty, -Nz, Mx, My, Mz) with Nz pushing
        ''' down, and the forces that the cap puts on each pile's head, k·T·U.
        ''' </summary>
        Friend Function Calcola(ByVal rig As Rigidezze, ByVal c As Integer) As Risultato
            Dim d As DatiPaliSol = m_dati
            Dim ris As New Risultato
            ris.U = Risolvi(rig.K, {d.SolTx(c), d.SolTy(c), -d.SolNz(c), d.SolMx(c), d.SolMy(c), d.SolMz(c)})
            If ris.U Is Nothing Then Return ris
            For i As Integer = 0 To rig.Pali.Count - 1
                Dim ui As Double() = Prodotto(rig.T(i), ris.U)
                Dim f As Double() = Prodotto(rig.Pali(i).K, ui)
                Dim e3 As Double() = rig.Pali(i).Asse
                ris.Forze.Add({f(0) * e3(0) + f(1) * e3(1) + f(2) * e3(2), f(0), f(1), f(3), f(4), f(5)})
            Next
            Return ris
        End Function

        ''' <summary>
        ''' Gauss elimination with partial pivoting; Nothing when the matrix is singular.
        ''' </summary>
        Private Shared Function Risolvi(ByVal a0 As Double(,), ByVal b0 As Double()) As Double()
            Dim n As Integer = b0.Length
            Dim a As Double(,) = CType(a0.Clone(), Double(,))
            Dim b As Double() = CType(b0.Clone(), Double())
            Dim scala As Double = 0
            For i As Integer = 0 To n - 1
                scala = Math.Max(scala, Math.Abs(a(i, i)))
            Next
            For k As Integer = 0 To n - 1
                Dim p As Integer = k
                For i As Integer = k + 1 To n - 1
                    If Math.Abs(a(i, k)) > Math.Abs(a(p, k)) Then p = i
                Next
                If Math.Abs(a(p, k)) <= 0.000000001 * scala Then Return Nothing
                For j As Integer = 0 To n - 1
                    Dim x As Double = a(k, j) : a(k, j) = a(p, j) : a(p, j) = x
                Next
                Dim y As Double = b(k) : b(k) = b(p) : b(p) = y
                For i As Integer = k + 1 To n - 1
                    Dim f As Double = a(i, k) / a(k, k)
                    If f = 0 Then Continue For
                    For j As Integer = k To n - 1
                        a(i, j) -= f * a(k, j)
                    Next
                    b(i) -= f * b(k)
                Next
            Next
            Dim u(n - 1) As Double
            For i As Integer = n - 1 To 0 Step -1
                Dim s As Double = b(i)
                For j As Integer = i + 1 To n - 1
                    s -= a(i, j) * u(j)
                Next
                u(i) = s / a(i, i)
            Next
            Return u
        End Function

        Private Shared Function Unitario(ByVal n As Integer, ByVal i As Integer) As Double()
            Dim v(n - 1) As Double
            v(i) = 1
            Return v
        End Function

        Private Shared Function Vettoriale(ByVal a As Double(), ByVal b As Double()) As Double()
            Return {a(1) * b(2) - a(2) * b(1), a(2) * b(0) - a(0) * b(2), a(0) * b(1) - a(1) * b(0)}
        End Function

        Private Shared Function Trasposta(ByVal a As Double(,)) As Double(,)
            Dim t(5, 5) As Double
            For i As Integer = 0 To 5
                For j As Integer = 0 To 5
                    t(j, i) = a(i, j)
                Next
            Next
            Return t
        End Function

        Private Shared Function Prodotto(ByVal a As Double(,), ByVal b As Double(,)) As Double(,)
            Dim c(5, 5) As Double
            For i As Integer = 0 To 5
                For j As Integer = 0 To 5
                    For k As Integer = 0 To 5
                        c(i, j) += a(i, k) * b(k, j)
                    Next
                Next
            Next
            Return c
        End Function

        Private Shared Function Prodotto(ByVal a As Double(,), ByVal v As Double()) As Double()
            Dim c(5) As Double
            For i As Integer = 0 To 5
                For k As Integer = 0 To 5
                    c(i) += a(i, k) * v(k)
                Next
            Next
            Return c
        End Function

#End Region

#Region "Relazione e disegno"

        Public Overrides Function CreaRelazione(ByVal ind As Model.IndicazioniRelazione) As RelRelazione
            Dim d As DatiPaliSol = m_dati
            Dim u As New UnitaRelazione(ind.UMConvenzioni, UMisConvenzioni.Tipologia.LunghezzaTerrain, UMisConvenzioni.Tipologia.ModuloElasticoPressione)
            Dim rel As New RelRelazione("Distribuzione delle sollecitazioni sui pali", ind)
            rel.Paragrafo("Calcolo della distribuzione di sollecitazioni su pali collegati da una fondazione rigida. Asse z verso l'alto; Nz positivo verso il basso, N positivo di compressione.")

            rel.Titolo("Pali", 2)
            rel.Tabella({"Palo", "X [" & u.L & "]", "Y [" & u.L & "]", "Z [" & u.L & "]", "D [" & u.D & "]", "L [" & u.L & "]", "Beta [°]", "Teta [°]", "E [" & u.P & "]", "ν", "Rotazione in testa"},
                        Enumerable.Range(0, d.PalNumero).Select(Function(i) New String() {
                            CStr(i + 1), u.Lun(d.PalX0(i)), u.Lun(d.PalY0(i)), u.Lun(d.PalZ0(i)), u.Dia(d.PalDiametro(i)), u.Lun(d.PalLunghezza(i)),
                            d.PalBeta(i).ToString("0.0"), d.PalTeta(i).ToString("0.0"), u.Pre(d.PalModEl(i), "0.##"), d.PalCoeffPoisson(i).ToString("0.000"), If(d.PalIncernierato(i), "Libera", "Impedita")}))

            rel.Titolo("Terreno", 2)
            rel.Paragrafo("Modulo di taglio G = " & u.Pre(d.TerModG, "0.##") & " " & u.P & " alla testa dei pali, crescente con la profondità di " &
                          d.TerDeltaModG.ToString("0.###") & " kN/m³; coefficiente di Poisson " & d.TerCoeffPoisson.ToString("0.00") & ".")

            rel.Titolo("Sollecitazioni applicate", 2)
            rel.Paragrafo("Punto di applicazione: x = " & u.Lun(d.SolX0) & ", y = " & u.Lun(d.SolY0) & ", z = " & u.Lun(d.SolZ0) & " " & u.L & ".")
            rel.Tabella({"Condizione", "Nz [" & u.F & "]", "Tx [" & u.F & "]", "Ty [" & u.F & "]", "Mx [" & u.M & "]", "My [" & u.M & "]", "Mz [" & u.M & "]"},
                        Enumerable.Range(0, d.SolNumero).Select(Function(c) New String() {
                            d.SolNome(c), u.[For](d.SolNz(c)), u.[For](d.SolTx(c)), u.[For](d.SolTy(c)), u.Mom(d.SolMx(c)), u.Mom(d.SolMy(c)), u.Mom(d.SolMz(c))}))
            rel.Immagine(Sub(g, r) DisegnaImmagine(g, r, New Model.IndicazioniDisegno With {.UMConvenzioni = ind.UMConvenzioni}), "Pianta dei pali e punto di applicazione")

            rel.Titolo("Metodo di calcolo", 2)
            rel.Paragrafo("Rigidezza assiale dei pali secondo Randolph e Wroth (1978) con G crescente con la profondità; rigidezza trasversale, rotazionale e torsionale " &
                          "di una trave su suolo elastico alla Winkler (modulo di Vesić) divisa in " & m_opzioni.NumeroElementi & " elementi. " &
                          "Fondazione rigida: K·U = F intorno al punto di applicazione.")
            If d.PalNumero = 0 Then
                rel.Paragrafo("Nessun palo definito.")
                Return rel
            End If
            Dim rig As Rigidezze = Rigidezza()
            rel.Titolo("Rigidezze dei pali", 2)
            rel.Tabella({"Palo", "ka [kN/m]", "kh [kN/m]", "khθ [kN/rad]", "kθ [kN·m/rad]", "kt [kN·m/rad]"},
                        Enumerable.Range(0, d.PalNumero).Select(Function(i) New String() {CStr(i + 1), Num(rig.Pali(i).Ka), Num(rig.Pali(i).Kh), Num(rig.Pali(i).Khr), Num(rig.Pali(i).Kr), Num(rig.Pali(i).Kt)}))
            rel.Titolo("Matrice di rigidezza della fondazione", 2)
            Dim gdl As String() = {"ux", "uy", "uz", "rx", "ry", "rz"}
            rel.Tabella({""}.Concat(gdl).ToArray(), Enumerable.Range(0, 6).Select(Function(i) {gdl(i)}.Concat(Enumerable.Range(0, 6).Select(Function(j) Num(rig.K(i, j)))).ToArray()))

            rel.Titolo("Risultati", 2)
            For c As Integer = 0 To d.SolNumero - 1
                rel.Titolo(d.SolNome(c), 3)
                Dim ris As Risultato = Calcola(rig, c)
                If ris.U Is Nothing Then
                    rel.Paragrafo("Fondazione labile: i pali non trattengono tutti gli spostamenti della fondazione.")
                    Continue For
                End If
                rel.Paragrafo("Spostamenti della fondazione [m]: ux = " & Num(ris.U(0)) & ", uy = " & Num(ris.U(1)) & ", uz = " & Num(ris.U(2)) &
                              "; rotazioni [rad]: rx = " & Num(ris.U(3)) & ", ry = " & Num(ris.U(4)) & ", rz = " & Num(ris.U(5)) & ".")
                rel.Tabella({"Palo", "N [" & u.F & "]", "Tx [" & u.F & "]", "Ty [" & u.F & "]", "Mx [" & u.M & "]", "My [" & u.M & "]", "Mz [" & u.M & "]"},
                            Enumerable.Range(0, d.PalNumero).Select(Function(i) New String() {CStr(i + 1), u.[For](ris.Forze(i)(0)), u.[For](ris.Forze(i)(1)), u.[For](ris.Forze(i)(2)),
                                                                                            u.Mom(ris.Forze(i)(3)), u.Mom(ris.Forze(i)(4)), u.Mom(ris.Forze(i)(5))}))
            Next
            Return rel
        End Function

        Private Shared Function Num(ByVal v As Double) As String
            Return v.ToString("0.000E+0")
        End Function

        ''' <summary>
        ''' The plan: each pile as a circle of its diameter with its number, the plan of an
        ''' inclined pile's axis down to its tip, and the point of application as a red cross.
        ''' </summary>
        Friend Overrides Sub Disegna(ByVal cad As CtrMiniCad, ByVal opz As Model.IndicazioniDisegno)
            Dim d As DatiPaliSol = m_dati
            Dim croce As Double = 0.3
            For i As Integer = 0 To d.PalNumero - 1
                Dim x As Double = d.PalX0(i), y As Double = d.PalY0(i), r As Double = d.PalDiametro(i) / 2
                croce = Math.Max(croce, r)
                cad.Poligono(Enumerable.Range(0, 24).Select(Function(k) New G2dPunto(x + r * Math.Cos(k * Math.PI / 12), y + r * Math.Sin(k * Math.PI / 12))).ToList(), Color.Silver, Color.Black)
                If d.PalBeta(i) <> 0 Then
                    Dim s As Double = d.PalLunghezza(i) * Math.Sin(d.PalBeta(i) * Math.PI / 180), t As Double = d.PalTeta(i) * Math.PI / 180
                    cad.Linea(New G2dPunto(x, y), New G2dPunto(x + s * Math.Cos(t), y + s * Math.Sin(t)), Color.DimGray)
                End If
                cad.Testo(New G2dPunto(x + r * 0.7, y + r * 0.7), CStr(i + 1), Color.Black, ContentAlignment.BottomLeft)
            Next
            Dim x0 As Double = d.SolX0, y0 As Double = d.SolY0
            cad.Linea(New G2dPunto(x0 - croce, y0), New G2dPunto(x0 + croce, y0), Color.Red)
            cad.Linea(New G2dPunto(x0, y0 - croce), New G2dPunto(x0, y0 + croce), Color.Red)
            cad.Testo(New G2dPunto(x0, y0 - croce), "P", Color.Red, ContentAlignment.TopCenter)
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' The data of IS PaliSol, in base units (m, kN, kPa, degrees). While
    ''' ControllaOgniDatoInserito is True a setter refuses a value out of its range with an
    ''' ArgumentException and leaves the data as they were.
    ''' </summary>
    <Serializable>
    Public Class DatiPaliSol
        Inherits ModDati

        <Serializable>
        Private Class Palo
            Friend X, Y, Z, D, L, Beta, Teta, E, Nu As Double
            Friend Cerniera As Boolean

            Friend Function Copia() As Palo
                Return CType(MemberwiseClone(), Palo)
            End Function
        End Class

        <Serializable>
        Private Class Condizione
            Friend Nome As String
            Friend Nz, Tx, Ty, Mx, My, Mz As Double
        End Class

        Private Shared ReadOnly s_palo As New Palo With {.D = 0.6, .L = 12, .E = 30000000.0, .Nu = 0.2}

        Private ReadOnly m_pali As New List(Of Palo) From {New Palo With {.X = -1.5, .Y = -1.5}, New Palo With {.X = 1.5, .Y = -1.5},
                                                          New Palo With {.X = 1.5, .Y = 1.5}, New Palo With {.X = -1.5, .Y = 1.5}}
        Private ReadOnly m_sol As New List(Of Condizione) From {New Condizione With {.Nome = "Cond. 1", .Nz = 2000}}
        Private m_g As Double = 10000
        Private m_dg As Double = 1000
        Private m_nu As Double = 0.3
        Private m_x0 As Double
        Private m_y0 As Double
        Private m_z0 As Double

        Public Sub New()
            For Each p In m_pali
                p.D = s_palo.D : p.L = s_palo.L : p.E = s_palo.E : p.Nu = s_palo.Nu
            Next
        End Sub

#Region "Pali"

        Public Property PalNumero As Integer
            Get
                Return m_pali.Count
            End Get
            Set(ByVal n As Integer)
                Verifica(n >= 0, "Il numero dei pali non può essere negativo.")
                Do While m_pali.Count > n
                    m_pali.RemoveAt(m_pali.Count - 1)
                Loop
                Do While m_pali.Count < n
                    PalAggiungi()
                Loop
            End Set
        End Property

        ''' <summary>
        ''' Adds a pile at the origin, last, with the section, material and head of the last one.
        ''' </summary>
        Public Sub PalAggiungi()
            Dim p As Palo = If(m_pali.Count > 0, m_pali.Last(), s_palo).Copia()
            p.X = 0 : p.Y = 0 : p.Z = 0
            m_pali.Add(p)
        End Sub

        Public Sub PalElimina(ByVal i As Integer)
            m_pali.RemoveAt(i)
        End Sub

        Public Property PalX0(ByVal i As Integer) As Double
            Get
                Return m_pali(i).X
            End Get
            Set(ByVal v As Double)
                m_pali(i).X = v
            End Set
        End Property

        Public Property PalY0(ByVal i As Integer) As Double
            Get
                Return m_pali(i).Y
            End Get
            Set(ByVal v As Double)
                m_pali(i).Y = v
            End Set
        End Property

        ''' <summary>
        ''' The elevation of the head.
        ''' </summary>
        Public Property PalZ0(ByVal i As Integer) As Double
            Get
                Return m_pali(i).Z
            End Get
            Set(ByVal v As Double)
                m_pali(i).Z = v
            End Set
        End Property

        Public Property PalDiametro(ByVal i As Integer) As Double
            Get
                Return m_pali(i).D
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il diametro del palo deve essere positivo.")
                m_pali(i).D = v
            End Set
        End Property

        Public Property PalLunghezza(ByVal i As Integer) As Double
            Get
                Return m_pali(i).L
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "La lunghezza del palo deve essere positiva.")
                m_pali(i).L = v
            End Set
        End Property

        ''' <summary>
        ''' The inclination of the axis from the vertical, in degrees.
        ''' </summary>
        Public Property PalBeta(ByVal i As Integer) As Double
            Get
                Return m_pali(i).Beta
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0 AndAlso v < 90, "L'inclinazione del palo deve essere compresa tra 0 e 90 gradi.")
                m_pali(i).Beta = v
            End Set
        End Property

        ''' <summary>
        ''' The direction in plan, from the x axis, towards which the axis goes down, in degrees.
        ''' </summary>
        Public Property PalTeta(ByVal i As Integer) As Double
            Get
                Return m_pali(i).Teta
            End Get
            Set(ByVal v As Double)
                m_pali(i).Teta = v
            End Set
        End Property

        Public Property PalModEl(ByVal i As Integer) As Double
            Get
                Return m_pali(i).E
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il modulo elastico del palo deve essere positivo.")
                m_pali(i).E = v
            End Set
        End Property

        Public Property PalCoeffPoisson(ByVal i As Integer) As Double
            Get
                Return m_pali(i).Nu
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0 AndAlso v < 0.5, "Il coefficiente di Poisson deve essere compreso tra 0 e 0.5.")
                m_pali(i).Nu = v
            End Set
        End Property

        ''' <summary>
        ''' True when the head is free to rotate on the cap.
        ''' </summary>
        Public Property PalIncernierato(ByVal i As Integer) As Boolean
            Get
                Return m_pali(i).Cerniera
            End Get
            Set(ByVal v As Boolean)
                m_pali(i).Cerniera = v
            End Set
        End Property

#End Region

#Region "Terreno"

        ''' <summary>
        ''' The shear modulus at the piles' heads.
        ''' </summary>
        Public Property TerModG As Double
            Get
                Return m_g
            End Get
            Set(ByVal v As Double)
                Verifica(v > 0, "Il modulo di taglio deve essere positivo.")
                m_g = v
            End Set
        End Property

        ''' <summary>
        ''' The growth of the shear modulus with depth.
        ''' </summary>
        Public Property TerDeltaModG As Double
            Get
                Return m_dg
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0, "La variazione del modulo di taglio non può essere negativa.")
                m_dg = v
            End Set
        End Property

        Public Property TerCoeffPoisson As Double
            Get
                Return m_nu
            End Get
            Set(ByVal v As Double)
                Verifica(v >= 0 AndAlso v < 0.5, "Il coefficiente di Poisson deve essere compreso tra 0 e 0.5.")
                m_nu = v
            End Set
        End Property

#End Region

#Region "Sollecitazioni"

        Public Property SolX0 As Double
            Get
                Return m_x0
            End Get
            Set(ByVal v As Double)
                m_x0 = v
            End Set
        End Property

        Public Property SolY0 As Double
            Get
                Return m_y0
            End Get
            Set(ByVal v As Double)
                m_y0 = v
            End Set
        End Property

        Public Property SolZ0 As Double
            Get
                Return m_z0
            End Get
            Set(ByVal v As Double)
                m_z0 = v
            End Set
        End Property

        Public Property SolNumero As Integer
            Get
                Return m_sol.Count
            End Get
            Set(ByVal n As Integer)
                Verifica(n >= 0, "Il numero delle condizioni di carico non può essere negativo.")
                Do While m_sol.Count > n
                    m_sol.RemoveAt(m_sol.Count - 1)
                Loop
                Do While m_sol.Count < n
                    SolAggiungi()
                Loop
            End Set
        End Property

        Public Sub SolAggiungi()
            m_sol.Add(New Condizione With {.Nome = "Cond. " & (m_sol.Count + 1)})
        End Sub

        Public Sub SolElimina(ByVal i As Integer)
            m_sol.RemoveAt(i)
        End Sub

        Public Property SolNome(ByVal i As Integer) As String
            Get
                Return m_sol(i).Nome
            End Get
            Set(ByVal v As String)
                m_sol(i).Nome = v
            End Set
        End Property

        ''' <summary>
        ''' The axial force, pushing down.
        ''' </summary>
        Public Property SolNz(ByVal i As Integer) As Double
            Get
                Return m_sol(i).Nz
            End Get
            Set(ByVal v As Double)
                m_sol(i).Nz = v
            End Set
        End Property

        Public Property SolTx(ByVal i As Integer) As Double
            Get
                Return m_sol(i).Tx
            End Get
            Set(ByVal v As Double)
                m_sol(i).Tx = v
            End Set
        End Property

        Public Property SolTy(ByVal i As Integer) As Double
            Get
                Return m_sol(i).Ty
            End Get
            Set(ByVal v As Double)
                m_sol(i).Ty = v
            End Set
        End Property

        ''' <summary>
        ''' The moments, counterclockwise about each axis.
        ''' </summary>
        Public Property SolMx(ByVal i As Integer) As Double
            Get
                Return m_sol(i).Mx
            End Get
            Set(ByVal v As Double)
                m_sol(i).Mx = v
            End Set
        End Property

        Public Property SolMy(ByVal i As Integer) As Double
            Get
                Return m_sol(i).My
            End Get
            Set(ByVal v As Double)
                m_sol(i).My = v
            End Set
        End Property

        Public Property SolMz(ByVal i As Integer) As Double
            Get
                Return m_sol(i).Mz
            End Get
            Set(ByVal v As Double)
                m_sol(i).Mz = v
            End Set
        End Property

#End Region

    End Class

    ''' <summary>
    ''' The options of IS PaliSol: into how many elements a pile is cut for its lateral and
    ''' torsional stiffness.
    ''' </summary>
    <Serializable>
    Public Class ModPaliSolOpzioni
        Inherits ModOpzioni

        Friend NumeroElementi As Integer

        Friend Sub New()
            Leggi(Salvati(CreaParametriDefault()))
        End Sub

        Public Shared Function CreaParametriDefault() As PrmParametri
            Dim p As New PrmParametri("Opzioni IS PaliSol")
            Dim c As PrmParCartella = p.AggiungiRamo("Calcolo delle rigidezze dei pali").AggiungiCartella("Discretizzazione")
            c.AggiungiParIntegerConvalidaMinMax(0, "Numero di elementi in cui è diviso un palo.", UMis.Dimensione.Niente, 40, 4, 200)
            Return p
        End Function

        Protected Overrides Sub Leggi(ByVal p As PrmParametri)
            NumeroElementi = p.ParInteger(0)
        End Sub

    End Class

End Namespace
