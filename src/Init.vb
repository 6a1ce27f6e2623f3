Imports System.IO
Imports System.Xml

''' <summary>
''' Gemeinsame Werte des Programms: Verzeichnisse des Hauptprogramms und seiner Symboltabellen,
''' Zustand der bearbeiteten Symbolgruppe und der XML-Speicher, in dem Einstellungen, Symbolgruppen
''' und Historie stehen.
''' </summary>
Module Init

    'Version des Hauptprogramms, die ein gültiges Verzeichnis in seiner Versionsdatei nennt
    Public Const WDPErforderlicheVersion As String = "2018"
    ''' <summary>
    ''' Quelltabelle is the name of the one folder inside the symbol folder that
    ''' Symboltabellen_einlesen skips when it collects user tables.
    ''' </summary>
    Public Const WDPVersionsdatei As String = "Version.xml"
    Public Const Quelltabelle As String = "Standard"

    'Ordner der eigenen Daten (Einstellungen, Symbolgruppen, Historie)
    Public Datenordner As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Symbolgruppen-Editor")

    ''' <summary>
    ''' Symboltabellen_einlesen joins these as Backslash(WDPordner, True) &amp; WDPSymbolordner, so
    ''' WDPSymbolordner is used as a path relative to WDPordner, without a leading separator.
    ''' </summary>
    Public WDPordner As String = ""
    Public WDPSymbolordner As String = ""
    ''' <summary>
    ''' When WDPVersion is False, Symboltabellen_einlesen reads no folders and sets Anzahl_UT to 0.
    ''' </summary>
    Public WDPVersion As Boolean

    ''' <summary>
    ''' The arrays below are parallel, one slot per user table at indices 1 to Anzahl_UT; the single
    ''' "" element lets index 0 exist before the first read.
    ''' </summary>
    Public Anzahl_UT As Integer
    Public User_Symboltabellen() As String = {""}
    Public Symbolpfad() As String = {""}
    Public Sym12Bild_Datei() As String = {""}
    Public Sym16Bild_Datei() As String = {""}
    Public Sym20Bild_Datei() As String = {""}
    Public Sym24Bild_Datei() As String = {""}
    Public Sym28Bild_Datei() As String = {""}
    Public Sym12Bild_Datei_PNG() As String = {""}
    Public Sym16Bild_Datei_PNG() As String = {""}
    Public Sym20Bild_Datei_PNG() As String = {""}
    Public Sym24Bild_Datei_PNG() As String = {""}
    Public Sym28Bild_Datei_PNG() As String = {""}
    Public NameDAT_Datei() As String = {""}
    Public Sprache() As String = {""}
    Public Template_Datei() As String = {""}

    Public LetzteVorlage As String = ""
    Public LetzterVorlagenpfad As String = ""
    Public ChangeSymbol As Boolean
    Public ChangeTemplate As Boolean
    Public Expertenmodus As Boolean
    Public NoTooltip As Boolean
    'Standard-Hintergrundfarbe der Symboltabellen
    Public MyColor As Color = Color.Silver
    Public MyProgVer As String = My.Application.Info.Version.ToString

    ''' <summary>
    ''' Declared with upper bound 64, so each array has 65 elements, indices 0 to 64.
    ''' </summary>
    Public Symboltyp(64) As Integer
    Public SyNrManuell(64) As Integer

    'Texte 1 bis 4 auf den Bildern (Position und Größe für die 28er Symbolgröße); TextBildNummer wählt den Text, den Text_im_Bild bearbeitet
    Public TextBildNummer As Integer
    ''' <summary>
    ''' Each of the four texts has its own set of name, font, colour, position, angle, size and
    ''' style fields, selected by TextBildNummer.
    ''' </summary>
    Public Text1 As String = "", Textfontname1 As String = "Arial", Textfarbe1 As Color = Color.Black
    Public Textposition1_X As Single, Textposition1_Y As Single, Textwinkel1 As Single, Textgröße1 As Single = 20
    Public Textfett1 As Boolean, Textunterstrichen1 As Boolean, Textdurchgestrichen1 As Boolean, Textkursiv1 As Boolean
    Public Text2 As String = "", Textfontname2 As String = "Arial", Textfarbe2 As Color = Color.Black
    Public Textposition2_X As Single, Textposition2_Y As Single, Textwinkel2 As Single, Textgröße2 As Single = 20
    Public Textfett2 As Boolean, Textunterstrichen2 As Boolean, Textdurchgestrichen2 As Boolean, Textkursiv2 As Boolean
    Public Text3 As String = "", Textfontname3 As String = "Arial", Textfarbe3 As Color = Color.Black
    Public Textposition3_X As Single, Textposition3_Y As Single, Textwinkel3 As Single, Textgröße3 As Single = 20
    Public Textfett3 As Boolean, Textunterstrichen3 As Boolean, Textdurchgestrichen3 As Boolean, Textkursiv3 As Boolean
    Public Text4 As String = "", Textfontname4 As String = "Arial", Textfarbe4 As Color = Color.Black
    Public Textposition4_X As Single, Textposition4_Y As Single, Textwinkel4 As Single, Textgröße4 As Single = 20
    Public Textfett4 As Boolean, Textunterstrichen4 As Boolean, Textdurchgestrichen4 As Boolean, Textkursiv4 As Boolean
    'Abzug von der Schriftgröße für die Vorschauen 28, 24, 20, 16 und 12 (Schriftgröße * (1 - Größe / 28), gerundet)
    Public Punktweite20() As Single = {0, 3, 6, 9, 11}
    Public Punktweite22() As Single = {0, 3, 6, 9, 13}
    Public Punktweite24() As Single = {0, 3, 7, 10, 14}
    Public Punktweite26() As Single = {0, 4, 7, 11, 15}
    Public Punktweite28() As Single = {0, 4, 8, 12, 16}
    Public Punktweite36() As Single = {0, 5, 10, 15, 21}
    Public Punktweite48() As Single = {0, 7, 14, 21, 27}
    ''' <summary>
    ''' Arrays are reference types, so PunktweiteTemp starts as the same array as Punktweite20;
    ''' changing one of its elements changes Punktweite20 too, while assigning another array to
    ''' PunktweiteTemp does not.
    ''' </summary>
    Public PunktweiteTemp() As Single = Punktweite20

    'bearbeitete Symbolgruppe: Feld, das SymNumManuell bearbeitet, Ausgänge der Felder (Expertenmodus), Kategorie und Notiz
    Public Symbolnummer As Integer
    Public Koordinaten(64) As Integer
    Public Kategorie As String = ""
    Public NotizInhalt As String = ""
    Public _LastFiles As New LastFiles

    'Symbolgruppen-Vorlagen: Eingaben und Ergebnisse der Dialoge des Vorlagen-Editors
    Public Beta As Boolean = True
    Public KleinstesSGTemlate As Integer = 4
    Public Gruppensymbolnummer As Integer
    Public XAusdehnung As Integer
    Public YAusdehnung As Integer
    Public TempNoTab() As String = {""}
    Public TempNoTabGesamt As Integer
    Public TempNoTabVar As Integer
    Public pNFS As Point

    ''' <summary>
    ''' A new FileInfo is built on each access from the current Datenordner, so changing Datenordner
    ''' moves this file and the three locations below.
    ''' </summary>
    Public ReadOnly Property _Datafile As FileInfo
        Get
            Return New FileInfo(Backslash(Datenordner, True) & "LastFiles.xml")
        End Get
    End Property

    Public ReadOnly Property Einstellungsdatei As String
        Get
            Return Backslash(Datenordner, True) & "Einstellungen.xml"
        End Get
    End Property

    ''' <summary>
    ''' Unlike the files above, the two folder properties end without a trailing separator.
    ''' </summary>
    Public ReadOnly Property Verlaufordner As String
        Get
            Return Backslash(Datenordner, True) & "Verlauf"
        End Get
    End Property

    Public ReadOnly Property Symbolgruppenordner As String
        Get
            Return Backslash(Datenordner, True) & "Symbolgruppen"
        End Get
    End Property

    ''' <summary>
    ''' Gibt den Pfad mit (Trennzeichen = True) oder ohne abschließendes Verzeichnistrennzeichen
    ''' zurück.
    ''' </summary>
    Public Function Backslash(ByVal Pfad As String, ByVal Trennzeichen As Boolean) As String
        ' TrimEnd removes every trailing Path.DirectorySeparatorChar, so "a\\" and "a\" both
        ' become "a"; Path.AltDirectorySeparatorChar is not trimmed, and a Nothing path throws.
        Dim Ohne As String = Pfad.TrimEnd(Path.DirectorySeparatorChar)
        If Trennzeichen Then Return Ohne & Path.DirectorySeparatorChar
        Return Ohne
    End Function

    ''' <summary>
    ''' Liest die User-Symboltabellen (jeder Ordner im Symbolordner außer der Quelltabelle, der eine
    ''' Textdatei Name*.DAT hat) ab Index 1 in die Tabellenlisten.
    ''' </summary>
    Public Sub Symboltabellen_einlesen()
        Dim Tabellen As New List(Of String)
        If WDPVersion Then
            ' Directory.GetDirectories throws if the combined folder does not exist, so WDPVersion
            ' must only be True for an existing folder.
            For Each t As String In Directory.GetDirectories(Backslash(WDPordner, True) & WDPSymbolordner)
                If Path.GetFileName(t) <> Quelltabelle AndAlso Directory.GetFiles(t, "Name*.DAT").Length > 0 Then Tabellen.Add(t)
            Next
            ' Sorting the full paths fixes the order, and thus the index, of the tables in all
            ' parallel arrays.
            Tabellen.Sort()
        End If
        Anzahl_UT = Tabellen.Count
        ' ReDim without Preserve discards the previous contents; each array gets Anzahl_UT + 1
        ' elements, index 0 stays Nothing, and with no tables each array holds a single Nothing
        ' element.
        ReDim User_Symboltabellen(Anzahl_UT), Symbolpfad(Anzahl_UT), NameDAT_Datei(Anzahl_UT), Sprache(Anzahl_UT), Template_Datei(Anzahl_UT)
        ReDim Sym12Bild_Datei(Anzahl_UT), Sym16Bild_Datei(Anzahl_UT), Sym20Bild_Datei(Anzahl_UT), Sym24Bild_Datei(Anzahl_UT), Sym28Bild_Datei(Anzahl_UT)
        ReDim Sym12Bild_Datei_PNG(Anzahl_UT), Sym16Bild_Datei_PNG(Anzahl_UT), Sym20Bild_Datei_PNG(Anzahl_UT), Sym24Bild_Datei_PNG(Anzahl_UT), Sym28Bild_Datei_PNG(Anzahl_UT)
        For i As Integer = 1 To Anzahl_UT
            Dim t As String = Tabellen(i - 1)
            Symbolpfad(i) = t
            User_Symboltabellen(i) = Path.GetFileName(t)
            ' If several Name*.DAT files match, the one GetFiles lists first is used.
            NameDAT_Datei(i) = Directory.GetFiles(t, "Name*.DAT")(0)
            'Name.DAT hat keine Sprachendung, Name_ENG.DAT die Endung "_ENG"
            Sprache(i) = Path.GetFileNameWithoutExtension(NameDAT_Datei(i)).Substring(4)
            ' Only the path is built; whether the template file exists is not checked here.
            Template_Datei(i) = Backslash(t, True) & "SG_Template.XML"
            ' The _PNG entries always name the .png file, whether it exists or not, while the
            ' other entries name whichever file Symbolblatt finds.
            Sym12Bild_Datei_PNG(i) = Symbolblatt(t, 12, ".png") : Sym12Bild_Datei(i) = Symbolblatt(t, 12)
            Sym16Bild_Datei_PNG(i) = Symbolblatt(t, 16, ".png") : Sym16Bild_Datei(i) = Symbolblatt(t, 16)
            Sym20Bild_Datei_PNG(i) = Symbolblatt(t, 20, ".png") : Sym20Bild_Datei(i) = Symbolblatt(t, 20)
            Sym24Bild_Datei_PNG(i) = Symbolblatt(t, 24, ".png") : Sym24Bild_Datei(i) = Symbolblatt(t, 24)
            Sym28Bild_Datei_PNG(i) = Symbolblatt(t, 28, ".png") : Sym28Bild_Datei(i) = Symbolblatt(t, 28)
        Next
    End Sub

    ''' <summary>
    ''' Symbolblatt einer Größe; ohne Endung das vorhandene, PNG vor BMP.
    ''' </summary>
    Private Function Symbolblatt(ByVal Tabelle As String, ByVal Größe As Integer, Optional ByVal Endung As String = "") As String
        ' For example, table folder "X" and size 12 give "X\Symbole12", to which an extension is
        ' appended.
        Dim Datei As String = Backslash(Tabelle, True) & "Symbole" & Größe.ToString
        ' The string comparison Endung > "" is True for any non-empty extension, which is then
        ' used as given.
        If Endung > "" Then Return Datei & Endung
        ' If no PNG exists, the BMP name is returned without checking that it exists.
        Return If(File.Exists(Datei & ".png"), Datei & ".png", Datei & ".bmp")
    End Function

    ''' <summary>Zeitpunkt als Endung für Datei- und Ordnernamen, wie die Sicherungen ihn schreiben: "_" und Trennzeichen als "_".</summary>
    Public Function Dateistempel(ByVal Zeit As String) As String
        ' Every separator becomes an underscore and an underscore is prefixed, so "10:30.15"
        ' becomes "_10_30_15".
        Return "_" & Zeit.Replace(".", "_").Replace(":", "_").Replace(" ", "_").Replace("/", "_").Replace("-", "_")
    End Function

    ''' <summary>Wert eines Zahlenfeldes mit dem eingetippten Text, auch wenn das Feld nicht verlassen wurde (Mono übernimmt ihn erst dann).</summary>
    Public Function Eingabe(ByVal Feld As NumericUpDown) As Decimal
        ' Val reads only the leading numeric part of the text, and non-numeric text gives 0; the
        ' result is clamped, so with a range of 1 to 64 the text "80" gives 64 and "abc" gives 1.
        ' A number beyond the Decimal range makes CDec throw.
        Feld.Value = Math.Max(Feld.Minimum, Math.Min(Feld.Maximum, CDec(Val(Feld.Text))))
        Return Feld.Value
    End Function

    Public Function TableBeschreibungRead(ByVal Datei As String) As String
        ' Returns "" when the file, the group "Tabelle" or its "Beschreibung" parameter is
        ' missing.
        Return XMLRead(Datei, "Tabelle", "Beschreibung", "")
    End Function

#Region "Textdatei einer Symboltabelle: je Symbol eine Gruppe ""Symbol0000"" mit Zustand, Bemerkung und Frei (""1"" = frei)"

    Public Structure SSymboleintrag
        Dim Nummer As Integer
        Dim Zustand As Integer
        Dim Bemerkung As String
        Dim Frei As Boolean
    End Structure

    Public Function Symbolgruppe(ByVal Nummer As Integer) As String
        ' "0000" sets a minimum of four digits: 7 gives "Symbol0007" and 12345 gives
        ' "Symbol12345".
        Return "Symbol" & Nummer.ToString("0000")
    End Function

    ''' <summary>Liest alle Symbole der Textdatei einer Symboltabelle auf einmal.</summary>
    Public Function Symboleinträge(ByVal Datei As String) As List(Of SSymboleintrag)
        Dim Liste As New List(Of SSymboleintrag)
        ' Only a missing file yields an empty list; an existing file that is not valid XML makes
        ' XMLLaden throw.
        If Not File.Exists(Datei) Then Return Liste
        ' Only Group elements directly under the root whose Name starts with "Symbol" are read, in
        ' document order.
        For Each g As XmlElement In XMLLaden(Datei).DocumentElement.SelectNodes("Group[starts-with(@Name, 'Symbol')]")
            ' Substring(6) removes "Symbol"; a remainder that is not a number, such as for a group
            ' named just "Symbol", makes CInt throw.
            Dim e As New SSymboleintrag With {.Nummer = CInt(g.GetAttribute("Name").Substring(6)), .Bemerkung = ""}
            ' Unknown parameter names are ignored, and a repeated name overwrites the earlier
            ' value; without the parameters, Zustand stays 0 and Frei stays False.
            For Each p As XmlElement In g.SelectNodes("Parameter")
                Select Case p.GetAttribute("Name")
                    Case "Zustand" : e.Zustand = CInt(p.InnerText)
                    Case "Bemerkung" : e.Bemerkung = p.InnerText
                    ' Only the exact text "1" counts as free.
                    Case "Frei" : e.Frei = p.InnerText = "1"
                End Select
            Next
            Liste.Add(e)
        Next
        Return Liste
    End Function

    ''' <summary>
    ''' Bereich, zu dem eine Symbolnummer gehört, wie SymNumManuell die Nummern den Symboltypen
    ''' zuordnet: 0, 1 (auch 8), 2, 3, 4 (auch 5), 6, 7, 10 für Sondersymbole, -1 für keinen.
    ''' </summary>
    Public Function Symbolbereich(ByVal Nummer As Integer) As Integer
        ' The cases are tested from top to bottom and the first match wins; for example, 140
        ' returns 10, while 141 and 300 fall through every case and return -1.
        Select Case Nummer
            Case 96 To 139, 143, 147, 151, 156 To 163, 468 To 587, 852 To 947 : Return 0
            Case 68 To 69, 72 To 93, 388 To 393, 396 To 421, 428 To 467, 788 To 851, 948 To 1091 : Return 1
            Case 8 To 23, 44 To 61, 164 To 195, 256 To 299, 301 To 345, 356 To 363, 660 To 755 : Return 2
            Case 28 To 43, 196 To 227, 364 To 387, 756 To 787, 1164 To 1235 : Return 3
            Case 228 To 243, 604 To 627, 1236 To 1307 : Return 7
            Case 62 To 67, 94 To 95, 244 To 255, 628 To 659 : Return 6
            Case 0 To 7, 588 To 595, 1092 To 1139 : Return 4
            Case 140, 142, 145, 148, 150 : Return 10
        End Select
        Return -1
    End Function

    ''' <summary>Vermerkt ein gelöschtes Symbol als frei, mit Gruppentext, Kennung, Bemerkung und Farbe.</summary>
    Public Sub SymbolnummerClearWrite(ByVal Datei As String, ByVal Gruppe As String, ByVal Kennung As String, ByVal Nummer As Integer, ByVal Bemerkung As String, ByVal Frei As String, ByVal Farbe As Integer)
        ' Each XMLWrite loads and saves the whole file, so this sub writes the file five times; if
        ' one call fails, the earlier parameters are already saved.
        XMLWrite(Datei, Symbolgruppe(Nummer), "Gruppe", Gruppe)
        XMLWrite(Datei, Symbolgruppe(Nummer), "Kennung", Kennung)
        XMLWrite(Datei, Symbolgruppe(Nummer), "Bemerkung", Bemerkung)
        XMLWrite(Datei, Symbolgruppe(Nummer), "Frei", Frei)
        XMLWrite(Datei, Symbolgruppe(Nummer), "Farbe", Farbe.ToString)
    End Sub

    ''' <summary>Nimmt die Freimeldung eines Symbols zurück.</summary>
    Public Sub SymbolnummerFreeClear(ByVal Datei As String, ByVal Nummer As Integer)
        ' Only the Frei parameter is changed; Gruppe, Kennung, Bemerkung and Farbe keep their
        ' values.
        XMLWrite(Datei, Symbolgruppe(Nummer), "Frei", "0")
    End Sub

    ''' <summary>Entfernt Gruppen ohne Parameter aus der Textdatei.</summary>
    Public Sub ClearNothingFolder(ByVal Datei As String)
        ' Unlike XMLRead and XMLWrite, this sub does not check that the file exists, so a missing
        ' file throws.
        Dim doc As XmlDocument = XMLLaden(Datei)
        ' A group counts as empty when it has no Parameter child element, whatever other content
        ' it has.
        For Each g As XmlElement In doc.DocumentElement.SelectNodes("Group[not(Parameter)]")
            doc.DocumentElement.RemoveChild(g)
        Next
        ' The file is saved even when no group was removed.
        doc.Save(Datei)
    End Sub

    ''' <summary>Farbe n der Farbpalette (6 x 6 x 6 Farbwürfel, ab 216 Grautöne) als HTML-Farbe "#rrggbb".</summary>
    Public Function FarbenHex(ByVal n As Integer) As String
        ' Below 216 the index is read as base-6 digits times 51: n = 100 gives 2, 4, 4, so 102,
        ' 204, 204, which is "#66cccc". From 216 on, the grey level is (n - 216) * 6, so 226 gives
        ' "#3c3c3c". FromArgb throws for negative n or n above 258.
        Dim Farbe As Color = If(n < 216, Color.FromArgb((n \ 36) * 51, ((n \ 6) Mod 6) * 51, (n Mod 6) * 51), Color.FromArgb((n - 216) * 6, (n - 216) * 6, (n - 216) * 6))
        ' "x2" writes two lower-case hexadecimal digits per channel.
        Return "#" & Farbe.R.ToString("x2") & Farbe.G.ToString("x2") & Farbe.B.ToString("x2")
    End Function

    ''' <summary>Bemerkung ohne die Zustandsmarke in Klammern am Anfang oder Ende: "(frei) einfaches Symbol" wird "einfaches Symbol".</summary>
    Public Function ClearNumber(ByVal Text As String) As String
        ' Only a parenthesised part at the very start or end is removed, with its adjoining
        ' spaces, and both are removed when present; parentheses in the middle stay.
        Return System.Text.RegularExpressions.Regex.Replace(Text, "^\([^)]*\)\s*|\s*\([^)]*\)$", "")
    End Function

#End Region

#Region "XML-Speicher: <Daten><Group Name=""…""><Parameter Name=""…"">Wert</Parameter></Group></Daten>"

    Public Sub XMLCreate(ByVal Datei As String)
        ' CreateDirectory also creates missing parent folders and does nothing for existing ones;
        ' an existing file at Datei is overwritten by Save.
        Directory.CreateDirectory(Path.GetDirectoryName(Datei))
        Dim doc As New XmlDocument()
        doc.AppendChild(doc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
        doc.AppendChild(doc.CreateElement("Daten"))
        doc.Save(Datei)
    End Sub

    Private Function XMLLaden(ByVal Datei As String) As XmlDocument
        Dim doc As New XmlDocument()
        ' Load throws for a missing or malformed file; XMLWrite, XMLRead and XMLClearGroup check
        ' that the file exists before calling this.
        doc.Load(Datei)
        Return doc
    End Function

    Private Function XMLGruppe(ByVal doc As XmlDocument, ByVal Gruppe As String) As XmlElement
        ' The first group with the given Name in document order is returned; later groups with the
        ' same Name are never found.
        For Each g As XmlElement In doc.DocumentElement.SelectNodes("Group")
            If g.GetAttribute("Name") = Gruppe Then Return g
        Next
        Return Nothing
    End Function

    Public Sub XMLWrite(ByVal Datei As String, ByVal Gruppe As String, ByVal Parameter As String, ByVal Wert As String)
        ' A missing file is created with an empty root, so the first write of a new settings file
        ' needs no separate setup.
        If Not File.Exists(Datei) Then XMLCreate(Datei)
        Dim doc As XmlDocument = XMLLaden(Datei)
        Dim g As XmlElement = XMLGruppe(doc, Gruppe)
        If g Is Nothing Then
            g = doc.CreateElement("Group")
            g.SetAttribute("Name", Gruppe)
            doc.DocumentElement.AppendChild(g)
        End If
        Dim p As XmlElement = Nothing
        ' The loop does not stop at a match, so with duplicate parameter names the last one is
        ' overwritten, while XMLRead returns the first.
        For Each e As XmlElement In g.SelectNodes("Parameter")
            If e.GetAttribute("Name") = Parameter Then p = e
        Next
        If p Is Nothing Then
            p = doc.CreateElement("Parameter")
            p.SetAttribute("Name", Parameter)
            g.AppendChild(p)
        End If
        p.InnerText = Wert
        doc.Save(Datei)
    End Sub

    Public Function XMLRead(ByVal Datei As String, ByVal Gruppe As String, ByVal Parameter As String, ByVal Standard As String) As String
        ' A missing file, group or parameter gives Standard, but an existing empty parameter gives
        ' "".
        If Not File.Exists(Datei) Then Return Standard
        Dim g As XmlElement = XMLGruppe(XMLLaden(Datei), Gruppe)
        If g IsNot Nothing Then
            For Each e As XmlElement In g.SelectNodes("Parameter")
                If e.GetAttribute("Name") = Parameter Then Return e.InnerText
            Next
        End If
        Return Standard
    End Function

    Public Sub XMLClearGroup(ByVal Datei As String, ByVal Gruppe As String)
        ' With a missing file or a missing group nothing is written.
        If Not File.Exists(Datei) Then Exit Sub
        Dim doc As XmlDocument = XMLLaden(Datei)
        Dim g As XmlElement = XMLGruppe(doc, Gruppe)
        If g IsNot Nothing Then
            ' Only the first group with the given Name is removed.
            doc.DocumentElement.RemoveChild(g)
            'eine Datei ohne Gruppe wird gelöscht
            If doc.DocumentElement.SelectNodes("Group").Count = 0 Then File.Delete(Datei) Else doc.Save(Datei)
        End If
    End Sub

#End Region

End Module
