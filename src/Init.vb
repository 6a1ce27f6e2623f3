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
    Public Const WDPVersionsdatei As String = "Version.xml"
    Public Const Quelltabelle As String = "Standard"

    'Ordner der eigenen Daten (Einstellungen, Symbolgruppen, Historie)
    Public Datenordner As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Symbolgruppen-Editor")

    Public WDPordner As String = ""
    Public WDPSymbolordner As String = ""
    Public WDPVersion As Boolean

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

    Public Symboltyp(64) As Integer
    Public SyNrManuell(64) As Integer

    Public ReadOnly Property Einstellungsdatei As String
        Get
            Return Backslash(Datenordner, True) & "Einstellungen.xml"
        End Get
    End Property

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
            For Each t As String In Directory.GetDirectories(Backslash(WDPordner, True) & WDPSymbolordner)
                If Path.GetFileName(t) <> Quelltabelle AndAlso Directory.GetFiles(t, "Name*.DAT").Length > 0 Then Tabellen.Add(t)
            Next
            Tabellen.Sort()
        End If
        Anzahl_UT = Tabellen.Count
        ReDim User_Symboltabellen(Anzahl_UT), Symbolpfad(Anzahl_UT), NameDAT_Datei(Anzahl_UT), Sprache(Anzahl_UT), Template_Datei(Anzahl_UT)
        ReDim Sym12Bild_Datei(Anzahl_UT), Sym16Bild_Datei(Anzahl_UT), Sym20Bild_Datei(Anzahl_UT), Sym24Bild_Datei(Anzahl_UT), Sym28Bild_Datei(Anzahl_UT)
        ReDim Sym12Bild_Datei_PNG(Anzahl_UT), Sym16Bild_Datei_PNG(Anzahl_UT), Sym20Bild_Datei_PNG(Anzahl_UT), Sym24Bild_Datei_PNG(Anzahl_UT), Sym28Bild_Datei_PNG(Anzahl_UT)
        For i As Integer = 1 To Anzahl_UT
            Dim t As String = Tabellen(i - 1)
            Symbolpfad(i) = t
            User_Symboltabellen(i) = Path.GetFileName(t)
            NameDAT_Datei(i) = Directory.GetFiles(t, "Name*.DAT")(0)
            'Name.DAT hat keine Sprachendung, Name_ENG.DAT die Endung "_ENG"
            Sprache(i) = Path.GetFileNameWithoutExtension(NameDAT_Datei(i)).Substring(4)
            Template_Datei(i) = Backslash(t, True) & "SG_Template.XML"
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
        Dim Datei As String = Backslash(Tabelle, True) & "Symbole" & Größe.ToString
        If Endung > "" Then Return Datei & Endung
        Return If(File.Exists(Datei & ".png"), Datei & ".png", Datei & ".bmp")
    End Function

    Public Function TableBeschreibungRead(ByVal Datei As String) As String
        Return XMLRead(Datei, "Tabelle", "Beschreibung", "")
    End Function

#Region "XML-Speicher: <Daten><Group Name=""…""><Parameter Name=""…"">Wert</Parameter></Group></Daten>"

    Public Sub XMLCreate(ByVal Datei As String)
        Directory.CreateDirectory(Path.GetDirectoryName(Datei))
        Dim doc As New XmlDocument()
        doc.AppendChild(doc.CreateXmlDeclaration("1.0", "utf-8", Nothing))
        doc.AppendChild(doc.CreateElement("Daten"))
        doc.Save(Datei)
    End Sub

    Private Function XMLLaden(ByVal Datei As String) As XmlDocument
        Dim doc As New XmlDocument()
        doc.Load(Datei)
        Return doc
    End Function

    Private Function XMLGruppe(ByVal doc As XmlDocument, ByVal Gruppe As String) As XmlElement
        For Each g As XmlElement In doc.DocumentElement.SelectNodes("Group")
            If g.GetAttribute("Name") = Gruppe Then Return g
        Next
        Return Nothing
    End Function

    Public Sub XMLWrite(ByVal Datei As String, ByVal Gruppe As String, ByVal Parameter As String, ByVal Wert As String)
        If Not File.Exists(Datei) Then XMLCreate(Datei)
        Dim doc As XmlDocument = XMLLaden(Datei)
        Dim g As XmlElement = XMLGruppe(doc, Gruppe)
        If g Is Nothing Then
            g = doc.CreateElement("Group")
            g.SetAttribute("Name", Gruppe)
            doc.DocumentElement.AppendChild(g)
        End If
        Dim p As XmlElement = Nothing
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
        If Not File.Exists(Datei) Then Exit Sub
        Dim doc As XmlDocument = XMLLaden(Datei)
        Dim g As XmlElement = XMLGruppe(doc, Gruppe)
        If g IsNot Nothing Then
            doc.DocumentElement.RemoveChild(g)
            doc.Save(Datei)
        End If
    End Sub

#End Region

End Module
