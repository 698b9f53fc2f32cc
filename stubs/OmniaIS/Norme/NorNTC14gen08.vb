' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS

    ''' <summary>
    ''' D.M. 14 gennaio 2008 (NTC 08): the partial factors of the ultimate limit states of shallow
    ''' foundations and the seismic coefficient kh of §7.11.3.5.2.
    ''' </summary>
    Public NotInheritable Class NorNTC14gen08

        Private Sub New()
        End Sub

        ''' <summary>
        ''' The topographic categories of table 3.2.IV; NonDefinita stands for a site whose
        ''' category is not given, with no topographic amplification.
        ''' </summary>
        Public Enum CategoriaTopografica
            T1
            T2
            T3
            T4
            NonDefinita
        End Enum

        ''' <summary>
        ''' The subsoil categories of tables 3.2.II and 3.2.III; X stands for one not given.
        ''' </summary>
        Public Enum CategoriaSottosuolo
            A
            B
            C
            D
            E
            S1
            S2
            X
        End Enum

        Public Enum TipoEffetto
            Favorevole
            Sfavorevole
        End Enum

        ''' <summary>
        ''' The column of table 6.2.I: R1 is A1 (STR), R2 is A2 (GEO).
        ''' </summary>
        Public Enum TipoSLU
            R1
            R2
        End Enum

        Public Enum ColonnaMateriale
            M1
            M2
        End Enum

        Public Enum ColonnaResistenza
            R1
            R2
            R3
        End Enum

        Private Shared ReadOnly s_topografiche As String() = {"T1 - Superficie pianeggiante, pendii con i <= 15°", "T2 - Pendii con i > 15°",
                                                              "T3 - Rilievi con 15° <= i <= 30°", "T4 - Rilievi con i > 30°",
                                                              "Categoria topografica non definita"}
        Private Shared ReadOnly s_st As Double() = {1.0, 1.2, 1.2, 1.4, 1.0}
        Private Shared ReadOnly s_sottosuolo As String() = {"A - Ammassi rocciosi o terreni molto rigidi", "B - Terreni a grana grossa molto addensati o a grana fina molto consistenti",
                                                            "C - Terreni a grana grossa mediamente addensati o a grana fina mediamente consistenti",
                                                            "D - Terreni a grana grossa scarsamente addensati o a grana fina scarsamente consistenti",
                                                            "E - Terreni dei sottosuoli C o D con spessore non superiore a 20 m su substrato rigido",
                                                            "S1 - Depositi con strati di argille o limi di bassa consistenza", "S2 - Depositi liquefacibili o argille sensitive",
                                                            "Categoria di sottosuolo non definita"}

        Public Shared Function NomeCategoria(ByVal c As CategoriaTopografica) As String
            Return s_topografiche(c)
        End Function

        Public Shared Function NomeCategoria(ByVal c As CategoriaSottosuolo) As String
            Return s_sottosuolo(c)
        End Function

        ''' <summary>
        ''' The stratigraphic amplification Ss of table 3.2.V for Fo and ag (in g). S1, S2 and X
        ''' need a study of the site: they take no amplification.
        ''' </summary>
        Private Shared Function CoeffSs(ByVal c As CategoriaSottosuolo, ByVal fo As Double, ByVal ag As Double) As Double
            Select Case c
                Case CategoriaSottosuolo.B : Return Math.Min(Math.Max(1.4 - 0.4 * fo * ag, 1.0), 1.2)
                Case CategoriaSottosuolo.C : Return Math.Min(Math.Max(1.7 - 0.6 * fo * ag, 1.0), 1.5)
                Case CategoriaSottosuolo.D : Return Math.Min(Math.Max(2.4 - 1.5 * fo * ag, 0.9), 1.8)
                Case CategoriaSottosuolo.E : Return Math.Min(Math.Max(2.0 - 1.1 * fo * ag, 1.0), 1.6)
                Case Else : Return 1.0
            End Select
        End Function

        ''' <summary>
        ''' kh = βs·Ss·St·ag/g (§7.11.3.5.2), βs from table 7.11.I; ag is given in g.
        ''' </summary>
        Public Shared Function CoeffKhPendiiCap7p11p3p5p2(ByVal ct As CategoriaTopografica, ByVal cs As CategoriaSottosuolo, ByVal fo As Double, ByVal ag As Double) As Double
            Dim roccia As Boolean = cs = CategoriaSottosuolo.A
            Dim beta As Double
            If ag > 0.2 Then
                beta = If(roccia, 0.3, 0.28)
            ElseIf ag > 0.1 Then
                beta = If(roccia, 0.27, 0.24)
            Else
                beta = 0.2
            End If
            Return beta * CoeffSs(cs, fo, ag) * s_st(ct) * ag
        End Function

        ''' <summary>
        ''' Table 6.2.I: the partial factor of the permanent actions G1.
        ''' </summary>
        Public NotInheritable Class TabCap6p2pI
            Private Sub New()
            End Sub

            Public Shared Function GammaG1(ByVal effetto As TipoEffetto, ByVal colonna As TipoSLU) As Double
                If effetto = TipoEffetto.Favorevole Then Return 1.0
                Return If(colonna = TipoSLU.R1, 1.3, 1.0)
            End Function
        End Class

        ''' <summary>
        ''' Table 6.2.II: the partial factors of the soil's parameters.
        ''' </summary>
        Public NotInheritable Class TabCap6p2pII
            Private Sub New()
            End Sub

            ''' <summary>
            ''' On tan φ'.
            ''' </summary>
            Public Shared Function GammaFi(ByVal m As ColonnaMateriale) As Double
                Return If(m = ColonnaMateriale.M1, 1.0, 1.25)
            End Function

            Public Shared Function GammaCoe(ByVal m As ColonnaMateriale) As Double
                Return If(m = ColonnaMateriale.M1, 1.0, 1.25)
            End Function

            Public Shared Function GammaSu(ByVal m As ColonnaMateriale) As Double
                Return If(m = ColonnaMateriale.M1, 1.0, 1.4)
            End Function

            Public Shared Function GammaGt(ByVal m As ColonnaMateriale) As Double
                Return 1.0
            End Function
        End Class

        ''' <summary>
        ''' Table 6.4.I: the partial factors of the resistances of shallow foundations.
        ''' </summary>
        Public NotInheritable Class TabCap6p4pI
            Private Sub New()
            End Sub

            Private Shared ReadOnly s_capacita As Double() = {1.0, 1.8, 2.3}
            Private Shared ReadOnly s_scorrimento As Double() = {1.0, 1.1, 1.1}

            Public Shared Function GammaCapPor(ByVal r As ColonnaResistenza) As Double
                Return s_capacita(r)
            End Function

            Public Shared Function GammaSco(ByVal r As ColonnaResistenza) As Double
                Return s_scorrimento(r)
            End Function
        End Class

    End Class

End Namespace
