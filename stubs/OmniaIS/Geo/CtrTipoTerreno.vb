' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS

    ''' <summary>
    ''' The choice of what a layer is made of: soil with its category, or rock with its strength
    ''' class.
    ''' </summary>
    Public Class CtrTipoTerreno
        Inherits UserControl

        Friend ReadOnly c_terreno As New RadioButton With {.Text = "Terreno", .AutoSize = True, .Location = New Point(6, 8), .Checked = True}
        Friend ReadOnly c_categoria As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(24, 32), .Width = 300}
        Friend ReadOnly c_roccia As New RadioButton With {.Text = "Roccia", .AutoSize = True, .Location = New Point(6, 66)}
        Friend ReadOnly c_classe As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(24, 90), .Width = 300}

        Public Sub New()
            For Each c As GeoClasseTerreno.CategoriaTerreno In [Enum].GetValues(GetType(GeoClasseTerreno.CategoriaTerreno))
                c_categoria.Items.Add(GeoClasseTerreno.DescrizioneCategoria(c))
            Next
            For Each c As GeoClasseRoccia.Classe In [Enum].GetValues(GetType(GeoClasseRoccia.Classe))
                c_classe.Items.Add(GeoClasseRoccia.DescrizioneClasseResistenza(c, False))
            Next
            c_categoria.SelectedIndex = New GeoClasseTerreno().Categoria
            c_classe.SelectedIndex = New GeoClasseRoccia().ClasseResistenza
            AddHandler c_terreno.CheckedChanged, Sub() Abilita()
            Controls.AddRange(New Control() {c_terreno, c_categoria, c_roccia, c_classe})
            Size = New Size(348, 129)
            Abilita()
        End Sub

        Private Sub Abilita()
            c_categoria.Enabled = c_terreno.Checked
            c_classe.Enabled = Not c_terreno.Checked
        End Sub

        Public Property TerTipo As Geo.TipoTerreno
            Get
                Return If(c_terreno.Checked, Geo.TipoTerreno.Terreno, Geo.TipoTerreno.Roccia)
            End Get
            Set(ByVal value As Geo.TipoTerreno)
                c_terreno.Checked = value = Geo.TipoTerreno.Terreno
                c_roccia.Checked = value = Geo.TipoTerreno.Roccia
            End Set
        End Property

        ''' <summary>
        ''' The soil class chosen, a new object.
        ''' </summary>
        Public Property TerClasseTerreno As GeoClasseTerreno
            Get
                Return New GeoClasseTerreno With {.Categoria = CType(c_categoria.SelectedIndex, GeoClasseTerreno.CategoriaTerreno)}
            End Get
            Set(ByVal value As GeoClasseTerreno)
                c_categoria.SelectedIndex = value.Categoria
            End Set
        End Property

        ''' <summary>
        ''' The rock class chosen, a new object.
        ''' </summary>
        Public Property TerClasseRoccia As GeoClasseRoccia
            Get
                Return New GeoClasseRoccia With {.ClasseResistenza = CType(c_classe.SelectedIndex, GeoClasseRoccia.Classe)}
            End Get
            Set(ByVal value As GeoClasseRoccia)
                c_classe.SelectedIndex = value.ClasseResistenza
            End Set
        End Property

    End Class

End Namespace
