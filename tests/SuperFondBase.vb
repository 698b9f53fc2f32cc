Imports System.Globalization
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports ISSuperFond
Imports OmniaIS.ProGeo

''' <summary>
''' Opens the window of IS SuperFond as its start does, and gives the tests its model, the text of
''' a message box and the numbers of the report.
''' </summary>
Public MustInherit Class SuperFondBase
    Inherits ProgrammaBase(Of SuperFondForm, DBSuperFond)

    Protected Sub New()
        MyBase.New(GetType(SuperFond), AddressOf DatiSuperFond, True, "_database")
    End Sub

    Protected Function Modello() As ModSuperFond
        Return Db().Modello
    End Function

    Protected Function Dati() As OmniaIS.ProGeo.DatiSuperFond
        Return Modello().Dati
    End Function

    ''' <summary>
    ''' The text of a message box, which Mono's box keeps in a field of its own.
    ''' </summary>
    Protected Shared Function TestoMessaggio(m As Form) As String
        Return CStr(m.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(m))
    End Function

    ''' <summary>
    ''' A number written with the current culture's decimal separator.
    ''' </summary>
    Protected Shared Function T(v As Double) As String
        Return v.ToString(CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' The numbers that follow each label in the report's line that starts with riga, such as
    ''' Valori("Condizioni drenate:", "qlim", "Qlim").
    ''' </summary>
    Protected Function Valori(riga As String, ParamArray etichette As String()) As Double()
        Dim testo As String = Net.WebUtility.HtmlDecode(Regex.Match(Relazione(), "<p>" & Regex.Escape(riga) & "[^<]*</p>").Value)
        Return etichette.Select(Function(e) Double.Parse(Regex.Match(testo, "\b" & e & " = (-?[0-9.,]+)").Groups(1).Value.TrimEnd("."c, ","c), CultureInfo.CurrentCulture)).ToArray()
    End Function

End Class
