' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS.Geo

    ''' <summary>
    ''' What a layer is made of: soil, classified by GeoClasseTerreno, or rock, by GeoClasseRoccia.
    ''' </summary>
    Public Enum TipoTerreno
        Terreno
        Roccia
    End Enum

End Namespace

Namespace OmniaIS

    ''' <summary>
    ''' The class of a soil by its main fraction: gravel and sand are granular (drained), silt, clay
    ''' and peat cohesive (undrained).
    ''' </summary>
    <Serializable>
    Public Class GeoClasseTerreno

        Public Enum CategoriaTerreno
            Ghiaia
            Sabbia
            Limo
            Argilla
            Torba
        End Enum

        Private Shared ReadOnly s_descrizioni As String() = {"Ghiaia", "Sabbia", "Limo", "Argilla", "Torba"}

        Public Property Categoria As CategoriaTerreno = CategoriaTerreno.Sabbia

        Public Shared Function DescrizioneCategoria(ByVal categoria As CategoriaTerreno) As String
            Return s_descrizioni(categoria)
        End Function

        ''' <summary>
        ''' True for gravel and sand, whose strength is drained friction.
        ''' </summary>
        Friend ReadOnly Property Granulare As Boolean
            Get
                Return Categoria <= CategoriaTerreno.Sabbia
            End Get
        End Property

    End Class

    ''' <summary>
    ''' The class of a rock by its uniaxial compressive strength, in the grades R0 to R6 of the
    ''' International Society for Rock Mechanics.
    ''' </summary>
    <Serializable>
    Public Class GeoClasseRoccia

        Public Enum Classe
            R0
            R1
            R2
            R3
            R4
            R5
            R6
        End Enum

        Private Shared ReadOnly s_descrizioni As String() = {"Estremamente debole (0.25-1 MPa)", "Molto debole (1-5 MPa)", "Debole (5-25 MPa)",
                                                             "Mediamente resistente (25-50 MPa)", "Resistente (50-100 MPa)",
                                                             "Molto resistente (100-250 MPa)", "Estremamente resistente (> 250 MPa)"}

        Public Property ClasseResistenza As Classe = Classe.R2

        ''' <summary>
        ''' The grade, such as "R2", followed by its description unless breve is True.
        ''' </summary>
        Public Shared Function DescrizioneClasseResistenza(ByVal classe As Classe, ByVal breve As Boolean) As String
            Return If(breve, classe.ToString(), classe.ToString() & " - " & s_descrizioni(classe))
        End Function

    End Class

    ''' <summary>
    ''' A layer of soil or rock from the level Z0 down to Z1, with its class and its unit weights
    ''' dry (Gd) and saturated (Gt); each program's layer adds its own parameters.
    ''' </summary>
    <Serializable>
    Public Class GeoStrato
        Friend Nome As String = ""
        Friend Tipo As Geo.TipoTerreno
        Friend ClasseTerreno As New GeoClasseTerreno
        Friend ClasseRoccia As New GeoClasseRoccia
        Friend Z0, Z1, Gd, Gt As Double

        ''' <summary>
        ''' A copy with classes of its own.
        ''' </summary>
        Friend Function Copia() As GeoStrato
            Dim s As GeoStrato = CType(MemberwiseClone(), GeoStrato)
            s.ClasseTerreno = New GeoClasseTerreno With {.Categoria = ClasseTerreno.Categoria}
            s.ClasseRoccia = New GeoClasseRoccia With {.ClasseResistenza = ClasseRoccia.ClasseResistenza}
            Return s
        End Function

        ''' <summary>
        ''' The soil category, or the rock class.
        ''' </summary>
        Friend Function Classe() As String
            If Tipo = Geo.TipoTerreno.Roccia Then Return "Roccia " & GeoClasseRoccia.DescrizioneClasseResistenza(ClasseRoccia.ClasseResistenza, True)
            Return GeoClasseTerreno.DescrizioneCategoria(ClasseTerreno.Categoria)
        End Function

        ''' <summary>
        ''' The colour of the layer in a drawing: rock, granular or cohesive soil.
        ''' </summary>
        Friend Function Colore() As Color
            Return If(Tipo = Geo.TipoTerreno.Roccia, AppColoriStandard.ColoreRoccia, If(ClasseTerreno.Granulare, AppColoriStandard.ColoreTerrenoNonCoesivo, AppColoriStandard.ColoreTerrenoCoesivo))
        End Function
    End Class

End Namespace
