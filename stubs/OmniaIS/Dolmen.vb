' Stand-in for the missing OmniaIS library, written from the way this project calls it.
'
' DolmenWin, the structural program that these programs import from and export to, is a host
' these machines lack. Its data stand in this one plain text file, read and written here:
'
'   struttur.str, in the working folder (EstDatiProgramma.DirLavoro)
'
' One record a line, its fields separated by tabs: the kind of record first, then its fields.
' Numbers are written with a point for decimals. Empty lines and lines that start with # are
' skipped. The kinds of record, with their fields, are:
'
'   (each program that reads or writes a kind lists it here)
'   VINCOLO_RIGIDEZZA name row(1-6) k1..k6: 6×6 stiffness of a support, ux uy uz rx ry rz (kN, m, rad); IS PaliSol writes it
'   nodo         n  descrizione  z     a constrained node n of the structure, its description
'                                      (the name of its file) and its level z (m) (IS PortaPalo)
'   nodo_sol     n  combinazione  N  [tipo]
'                                      the axial force N (kN, compression positive) on node n in
'                                      a combination of loads (IS PortaPalo); tipo, the kind of
'                                      combination: Rara, Frequente or QuasiPermanente (IS CedoGran)
'   nodo_spt     n  prova  z  N        a reading of an SPT test under node n: level z (m) and blow
'                                      count N (IS PortaPalo)
'   nodo_strato  n  nome  tipo  classe  z0  z1  gd  gt  c  fi  su  qu
'                                      a layer under node n: Terreno or Roccia, its category
'                                      (Ghiaia ... Torba) or class (R0 ... R6), top and bottom
'                                      levels (m), dry and saturated unit weights (kN/m³), c', φ'
'                                      (degrees), su, qu (kPa) (IS PortaPalo); then OCR, 1 when
'                                      missing (IS CedoGran)
'   IS CedoGran reads the four above and these (levels z in m, loads in kN, compression positive):
'   nodo_cpt     n  prova  z  qc       a reading of a CPT test under node n: cone resistance (kPa)
'   nodo_plinto  n  B  L  H            the footing under node n: its sides and its height (m)
'   travata      id  descrizione  z  B  L  H  nodo
'                                      a foundation beam: its level, width, length and height, and
'                                      the node whose tests and layers lie under it (IS SuperFond
'                                      reads id, descrizione and the layers of the node too)
'   travata_sol  id  combinazione  N  tipo  [T  M]
'                                      the load of beam id in a combination, as nodo_sol; IS
'                                      SuperFond reads the combinations of tipo slu or slu_geo with
'                                      their shear T (kN) and moment M (kNm)
'   macroguscio  id  descrizione  nodo a macro-shell (a raft) and the node of its tests and layers
'   guscio       id  macroguscio  x1  y1  x2  y2  z  spessore
'                                      a shell of the macro-shell, rectangular in plan from (x1, y1)
'                                      to (x2, y2), at level z, and its thickness
'   guscio_sol   id  combinazione  N  tipo    the load of shell id in a combination, as nodo_sol
'   p_leggi3D.LegStr.legstr reads the ids and descriptions of the travata records.
'
' A reader takes the fields it knows and leaves any that follow them.

Imports System.Globalization
Imports System.IO

Namespace OmniaIS

    ''' <summary>
    ''' Reads and writes the records of DolmenWin's exchange file.
    ''' </summary>
    Friend NotInheritable Class DolmenScambio

        Friend Const NomeFile As String = "struttur.str"

        Private Sub New()
        End Sub

        Friend Shared Function Percorso(ByVal dp As EstDatiProgramma) As String
            Return Path.Combine(dp.DirLavoro, NomeFile)
        End Function

        ''' <summary>
        ''' The records of the kind tipo whose first fields equal chiave, each as the fields that
        ''' follow the key. Throws when the file is missing.
        ''' </summary>
        Friend Shared Function Leggi(ByVal dp As EstDatiProgramma, ByVal tipo As String, ByVal ParamArray chiave() As String) As List(Of String())
            Return Leggi(Percorso(dp), tipo, chiave)
        End Function

        ''' <summary>
        ''' As above, in the exchange file fn.
        ''' </summary>
        Friend Shared Function Leggi(ByVal fn As String, ByVal tipo As String, ByVal ParamArray chiave() As String) As List(Of String())
            If Not File.Exists(fn) Then Throw New FileNotFoundException("File di scambio di DolmenWin non trovato: " & fn & ".", fn)
            Dim l As New List(Of String())
            For Each r In Records(File.ReadAllLines(fn))
                If Corrisponde(r, tipo, chiave) Then l.Add(r.Skip(1 + chiave.Length).ToArray())
            Next
            Return l
        End Function

        ''' <summary>
        ''' Replaces the records of the kind tipo whose first fields equal chiave with righe, each
        ''' written after the kind and the key. The other records stay.
        ''' </summary>
        Friend Shared Sub Scrivi(ByVal dp As EstDatiProgramma, ByVal tipo As String, ByVal chiave() As String, ByVal righe As IEnumerable(Of String()))
            Scrivi(Percorso(dp), tipo, chiave, righe)
        End Sub

        ''' <summary>
        ''' As above, in the exchange file fn.
        ''' </summary>
        Friend Shared Sub Scrivi(ByVal fn As String, ByVal tipo As String, ByVal chiave() As String, ByVal righe As IEnumerable(Of String()))
            Dim testo As New List(Of String)
            If File.Exists(fn) Then testo.AddRange(File.ReadAllLines(fn).Where(Function(s) Not Corrisponde(s.Split(ControlChars.Tab), tipo, chiave)))
            For Each r In righe
                testo.Add(String.Join(ControlChars.Tab, {tipo}.Concat(chiave).Concat(r)))
            Next
            File.WriteAllLines(fn, testo)
        End Sub

        Private Shared Function Records(ByVal righe As IEnumerable(Of String)) As IEnumerable(Of String())
            Return From s In righe Where s.Trim() <> "" AndAlso Not s.StartsWith("#") Select s.Split(ControlChars.Tab)
        End Function

        Private Shared Function Corrisponde(ByVal r As String(), ByVal tipo As String, ByVal chiave() As String) As Boolean
            If r.Length < 1 + chiave.Length OrElse r(0) <> tipo Then Return False
            For i As Integer = 0 To chiave.Length - 1
                If r(1 + i) <> chiave(i) Then Return False
            Next
            Return True
        End Function

        ''' <summary>
        ''' The layers under node n, from its nodo_strato records.
        ''' </summary>
        Friend Shared Function Stratigrafia(ByVal dp As EstDatiProgramma, ByVal nodo As String) As CtlStratigrafia
            Dim ctl As New CtlStratigrafia
            For Each r In Leggi(dp, "nodo_strato", nodo)
                Dim s As New CtlStrato With {.Nome = r(0), .Tipo = CType([Enum].Parse(GetType(Geo.TipoTerreno), r(1)), Geo.TipoTerreno),
                                             .Z0 = Num(r(3)), .Z1 = Num(r(4)), .Gd = Num(r(5)), .Gt = Num(r(6)),
                                             .Coe = Num(r(7)), .Fi = Num(r(8)), .Su = Num(r(9)), .Qu = Num(r(10)), .OCR = If(r.Length > 11, Num(r(11)), 1)}
                If s.Tipo = Geo.TipoTerreno.Roccia Then
                    s.ClasseRoccia.ClasseResistenza = CType([Enum].Parse(GetType(GeoClasseRoccia.Classe), r(2)), GeoClasseRoccia.Classe)
                Else
                    s.ClasseTerreno.Categoria = CType([Enum].Parse(GetType(GeoClasseTerreno.CategoriaTerreno), r(2)), GeoClasseTerreno.CategoriaTerreno)
                End If
                ctl.Strati.Add(s)
            Next
            Return ctl
        End Function

        Friend Shared Function Num(ByVal s As String) As Double
            Return Double.Parse(s, CultureInfo.InvariantCulture)
        End Function

        Friend Shared Function Testo(ByVal d As Double) As String
            Return d.ToString("R", CultureInfo.InvariantCulture)
        End Function

    End Class

End Namespace
