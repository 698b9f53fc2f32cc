' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.Runtime.CompilerServices

Namespace OmniaIS

    ''' <summary>
    ''' Indices shared by the programs.
    ''' </summary>
    Public Class GEN

        ''' <summary>
        ''' The categories of global parameters in the order a program lists them: its options
        ''' first, then those of its report.
        ''' </summary>
        Public Enum IndGruGlo
            OpzGen = 0
            RelGen = 1
        End Enum

    End Class

    ''' <summary>
    ''' The parameters of the report category, each by the index of its value type: the boolean
    ''' Img; the integers PixImg, AltImgTes, AltParTes, AltTabTes; the doubles MaxLarImg,
    ''' MaxAltImg; the strings FonImgTes, FonParTes, FonTabTes.
    ''' </summary>
    Public Enum GenRelGen
        Img = 0
        PixImg = 0
        AltImgTes = 1
        AltParTes = 2
        AltTabTes = 3
        MaxLarImg = 0
        MaxAltImg = 1
        FonImgTes = 0
        FonParTes = 1
        FonTabTes = 2
    End Enum

    ''' <summary>
    ''' The colours that mark the kind of soil a value applies to.
    ''' </summary>
    Public NotInheritable Class AppColoriStandard

        Private Sub New()
        End Sub

        Public Shared ReadOnly Property ColoreTerrenoNonCoesivo As Color = Color.FromArgb(255, 242, 204)
        Public Shared ReadOnly Property ColoreTerrenoCoesivo As Color = Color.FromArgb(221, 235, 247)
        Public Shared ReadOnly Property ColoreRoccia As Color = Color.FromArgb(226, 226, 226)

    End Class

    ''' <summary>
    ''' Helpers for the strips of a window.
    ''' </summary>
    Public Module WGuiStrisce

        ''' <summary>
        ''' Scales the text and the images of a tool strip by fattore.
        ''' </summary>
        <Extension>
        Public Sub ScalaToolStrip(ByVal f As Form, ByVal ts As ToolStrip, ByVal fattore As Double)
            ts.Font = New Font(ts.Font.FontFamily, CSng(ts.Font.Size * fattore), ts.Font.Style)
            ts.ImageScalingSize = New Size(CInt(ts.ImageScalingSize.Width * fattore), CInt(ts.ImageScalingSize.Height * fattore))
        End Sub

        ''' <summary>
        ''' Scales the text of a menu strip and of its menus by fattore.
        ''' </summary>
        <Extension>
        Public Sub ScalaMenuStrip(ByVal f As Form, ByVal ms As MenuStrip, ByVal fattore As Double)
            ScalaToolStrip(f, ms, fattore)
            For Each v As ToolStripItem In ms.Items
                Dim m As ToolStripMenuItem = TryCast(v, ToolStripMenuItem)
                If m IsNot Nothing Then m.DropDown.Font = ms.Font
            Next
        End Sub

    End Module

End Namespace

Namespace OmniaIS.Util

    ''' <summary>
    ''' Five steps from the lowest to the highest, such as the caution of a choice: MoltoBassa
    ''' takes the least of several values, Media their mean, MoltoAlta the greatest.
    ''' </summary>
    Public Enum Scala5Valori
        MoltoBassa
        Bassa
        Media
        Alta
        MoltoAlta
    End Enum

End Namespace
