' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Imports System.Drawing.Imaging
Imports System.IO
Imports System.Net
Imports System.Text

Namespace OmniaIS.Model

    ''' <summary>
    ''' How a model is drawn.
    ''' </summary>
    Public Class IndicazioniDisegno
        Public Property UMConvenzioni As UMisConvenzioni
    End Class

    ''' <summary>
    ''' How a report is written: units, images and the fonts of captions, paragraphs and tables.
    ''' </summary>
    Public Class IndicazioniRelazione
        Public Property UMConvenzioni As UMisConvenzioni
        Public Property InserisciImmagini As Boolean = True
        ''' <summary>
        ''' Longest side in pixels of the bitmap of an image.
        ''' </summary>
        Public Property PixelImmagini As Integer = 800
        ''' <summary>
        ''' Largest width and height of an image on the page, in cm.
        ''' </summary>
        Public Property MaxLarghezzaImmagini As Double = 16.5
        Public Property MaxAltezzaImmagini As Double = 10
        Public Property StiImgAllineamento As RelStileImg.RelAllImmagine
        Public Property StiImgAltezzaTesto As Integer = 8
        Public Property StiImgNomeFont As String = "Times New Roman"
        Public Property StiParAltezzaTesto As Integer = 12
        Public Property StiParNomeFont As String = "Times New Roman"
        Public Property StiTabAltezzaTesto As Integer = 8
        Public Property StiTabNomeFont As String = "Times New Roman"
    End Class

End Namespace

Namespace OmniaIS

    ''' <summary>
    ''' The style of the images of a report.
    ''' </summary>
    Public Class RelStileImg
        ''' <summary>
        ''' Automatico, Centro and Centrato, one value, centre an image on the page; Left and Top_Left
        ''' put it on the left margin.
        ''' </summary>
        Public Enum RelAllImmagine
            Automatico
            Left
            ''' <summary>
            ''' IS PortaPalo's name of the same alignment.
            ''' </summary>
            Centro = Automatico
            Centrato = Automatico
            Top_Left = Left
            ''' <summary>
            ''' IS GeoRel's name of Left.
            ''' </summary>
            RelAllFixTopLeft = Left
            ' IS CedoGran
            ISAllineato = Automatico
        End Enum
    End Class

    ''' <summary>
    ''' A report: headings, paragraphs, tables and images, written as one HTML page with the
    ''' fonts and image limits of its IndicazioniRelazione.
    ''' </summary>
    Public Class RelRelazione

        Private ReadOnly m_ind As Model.IndicazioniRelazione
        Private ReadOnly m_titolo As String
        Private ReadOnly m_corpo As New StringBuilder

        Friend Sub New(ByVal nome As String, ByVal ind As Model.IndicazioniRelazione)
            m_titolo = nome
            m_ind = ind
            Titolo(nome, 1)
        End Sub

        Friend Sub Titolo(ByVal testo As String, ByVal livello As Integer)
            m_corpo.AppendFormat("<h{0}>{1}</h{0}>", livello, WebUtility.HtmlEncode(testo)).AppendLine()
        End Sub

        Friend Sub Paragrafo(ByVal testo As String)
            m_corpo.Append("<p>").Append(WebUtility.HtmlEncode(testo)).AppendLine("</p>")
        End Sub

        ''' <summary>
        ''' A table with a header row; every row has as many cells as the header.
        ''' </summary>
        Friend Sub Tabella(ByVal intestazione As String(), ByVal righe As IEnumerable(Of String()))
            m_corpo.AppendLine("<table>")
            m_corpo.Append("<tr>")
            For Each s In intestazione
                m_corpo.Append("<th>").Append(WebUtility.HtmlEncode(s)).Append("</th>")
            Next
            m_corpo.AppendLine("</tr>")
            For Each r In righe
                m_corpo.Append("<tr>")
                For Each s In r
                    m_corpo.Append("<td>").Append(WebUtility.HtmlEncode(s)).Append("</td>")
                Next
                m_corpo.AppendLine("</tr>")
            Next
            m_corpo.AppendLine("</table>")
        End Sub

        ''' <summary>
        ''' An image with its caption, left out when the indications ask for no images. The bitmap
        ''' is drawn by disegna at PixelImmagini on its longer side, with the proportions of the
        ''' page limits, and kept in the page as PNG.
        ''' </summary>
        Friend Sub Immagine(ByVal disegna As Action(Of Graphics, Rectangle), ByVal didascalia As String)
            If Not m_ind.InserisciImmagini Then Return
            Dim rap As Double = m_ind.MaxAltezzaImmagini / m_ind.MaxLarghezzaImmagini
            Dim w As Integer = If(rap <= 1, m_ind.PixelImmagini, CInt(m_ind.PixelImmagini / rap))
            Dim h As Integer = If(rap <= 1, CInt(m_ind.PixelImmagini * rap), m_ind.PixelImmagini)
            Dim png As String
            Using bmp As New Bitmap(Math.Max(1, w), Math.Max(1, h))
                Using g As Graphics = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    disegna(g, New Rectangle(0, 0, bmp.Width, bmp.Height))
                End Using
                Using ms As New MemoryStream
                    bmp.Save(ms, ImageFormat.Png)
                    png = Convert.ToBase64String(ms.ToArray())
                End Using
            End Using
            m_corpo.AppendFormat("<div class=""img""><img src=""data:image/png;base64,{0}"" alt=""{1}""/><div class=""did"">{1}</div></div>", png, WebUtility.HtmlEncode(didascalia)).AppendLine()
        End Sub

        ''' <summary>
        ''' The whole page.
        ''' </summary>
        Friend Function Html() As String
            Dim inv = Globalization.CultureInfo.InvariantCulture
            Dim s As New StringBuilder
            s.AppendLine("<!DOCTYPE html>")
            s.AppendLine("<html><head><meta charset=""utf-8""/>")
            s.Append("<title>").Append(WebUtility.HtmlEncode(m_titolo)).AppendLine("</title>")
            s.AppendLine("<style>")
            s.AppendFormat("body, p, h1, h2, h3 {{ font-family: '{0}'; }} p {{ font-size: {1}pt; }}", m_ind.StiParNomeFont, m_ind.StiParAltezzaTesto).AppendLine()
            s.AppendFormat("table {{ border-collapse: collapse; font-family: '{0}'; font-size: {1}pt; }} th, td {{ border: 1px solid #888; padding: 2px 6px; text-align: right; }}", m_ind.StiTabNomeFont, m_ind.StiTabAltezzaTesto).AppendLine()
            s.AppendFormat(inv, "div.img {{ text-align: {2}; }} img {{ max-width: {0}cm; max-height: {1}cm; }}", m_ind.MaxLarghezzaImmagini, m_ind.MaxAltezzaImmagini,
                           If(m_ind.StiImgAllineamento = RelStileImg.RelAllImmagine.Left, "left", "center")).AppendLine()
            s.AppendFormat("div.did {{ font-family: '{0}'; font-size: {1}pt; }}", m_ind.StiImgNomeFont, m_ind.StiImgAltezzaTesto).AppendLine()
            s.AppendLine("</style></head><body>")
            s.Append(m_corpo)
            s.AppendLine("</body></html>")
            Return s.ToString()
        End Function

        Friend Sub Salva(ByVal fn As String)
            File.WriteAllText(fn, Html(), New UTF8Encoding(False))
        End Sub

    End Class

End Namespace
