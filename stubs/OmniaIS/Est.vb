' Stand-in for the missing OmniaIS library, written from the way this project calls it.

Namespace OmniaIS.Est

    ''' <summary>
    ''' Protection level of a program. None and Nessuna are one level, the program runs without the
    ''' protection key; at every other level the program needs the key and runs in DEMO without it.
    ''' </summary>
    Public Enum LivelloProtezione
        None = 0
        Nessuna = 0
        NoEXE = 1
        Tutti = 2
        TipoIS = 3
    End Enum

End Namespace

Namespace OmniaIS03

    ''' <summary>
    ''' The protection key, a device plugged into the machine, which enables the listed modules.
    ''' The machines this project runs on have no such device and no driver for it, so the key is
    ''' never found.
    ''' </summary>
    Public Class Chiave

        Public Enum IndiceModulo
            Chiave
            ModuloPaliElas
            PortaPalo
            IS_ProGeo
            ProGeo
            ProGeoDirigente
        End Enum

        ''' <summary>
        ''' True when a key that enables every module of the list is plugged in.
        ''' </summary>
        Friend Shared Function Trovata(ByVal moduli() As IndiceModulo) As Boolean
            Return False
        End Function

    End Class

    ''' <summary>
    ''' Small helpers on strings.
    ''' </summary>
    Public Class FunzioniBanali

        ''' <summary>
        ''' Looks in testo for a word "chiave" followed by sep, such as fileinp=dati.cde, and puts
        ''' what follows sep in valore, up to the next blank or, when it opens with a quote, up to
        ''' the closing quote. The key is matched ignoring case. False when the key is absent.
        ''' </summary>
        Public Shared Function EstraiStringaDaTesto(ByVal testo As String, ByVal chiave As String, ByRef valore As String, ByVal sep As String) As Boolean
            If String.IsNullOrEmpty(testo) Then Return False
            Dim cerca As String = chiave & sep
            Dim i As Integer = testo.IndexOf(cerca, StringComparison.OrdinalIgnoreCase)
            ' The key counts only at the start of the text or after a blank.
            Do While i > 0 AndAlso Not Char.IsWhiteSpace(testo(i - 1))
                i = testo.IndexOf(cerca, i + 1, StringComparison.OrdinalIgnoreCase)
            Loop
            If i < 0 Then Return False
            Dim ini As Integer = i + cerca.Length
            Dim fin As Integer
            If ini < testo.Length AndAlso testo(ini) = """"c Then
                ini += 1
                fin = testo.IndexOf(""""c, ini)
            Else
                fin = testo.IndexOfAny(New Char() {" "c, ControlChars.Tab}, ini)
            End If
            If fin < 0 Then fin = testo.Length
            valore = testo.Substring(ini, fin - ini)
            Return True
        End Function

        ''' <summary>
        ''' Reads the first line of a data file, "#tipo versione" such as "#jaldato_3d 1", into
        ''' tipo and versione. False when the line is not such a header.
        ''' </summary>
        Public Shared Function VersioneFileDati(ByVal riga As String, ByRef tipo As String, ByRef versione As String) As Boolean
            If riga Is Nothing OrElse Not riga.StartsWith("#") Then Return False
            Dim parti As String() = riga.Substring(1).Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If parti.Length < 2 Then Return False
            tipo = parti(0)
            versione = parti(1)
            Return True
        End Function

        ''' <summary>
        ''' Reads a record "chiave=valore" of a data file, the key matched ignoring case: valore
        ''' gets the text after "=" up to the first blank, numeri the whole numbers that follow it,
        ''' as many as it holds. False when the line is not a record of that key.
        ''' </summary>
        Public Shared Function RecordFileDati(ByVal riga As String, ByVal chiave As String, ByRef valore As String, ByVal numeri() As Integer) As Boolean
            If riga Is Nothing Then Return False
            Dim i As Integer = riga.IndexOf("="c)
            If i < 0 OrElse String.Compare(riga.Substring(0, i).Trim(), chiave, True) <> 0 Then Return False
            Dim parti As String() = riga.Substring(i + 1).Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            valore = If(parti.Length > 0, parti(0), String.Empty)
            For k As Integer = 1 To Math.Min(parti.Length - 1, numeri.Length)
                Integer.TryParse(parti(k), numeri(k - 1))
            Next
            Return True
        End Function

    End Class

End Namespace
