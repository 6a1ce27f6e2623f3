''' <summary>
''' Round-trips values through XMLRead, XMLWrite and XMLClearGroup on a fresh temp file, checking
''' defaults, overwrites, group isolation and removal of the cleared group's element.
''' </summary>
Public Class XMLSpeicherTests

    <Fact>
    Public Sub Schreibt_liest_ueberschreibt_und_loescht_Gruppen()
        ' A unique folder per run means the file does not exist yet, so the first read must return
        ' the default.
        Dim Datei As String = Path.Combine(Path.GetTempPath(), "sge_" & Guid.NewGuid().ToString("N"), "Speicher.xml")
        Assert.Equal("vorgabe", XMLRead(Datei, "A", "x", "vorgabe"))
        XMLWrite(Datei, "A", "x", "1")
        XMLWrite(Datei, "A", "y", "2")
        XMLWrite(Datei, "B", "x", "3")
        ' The later write to A/x must win, so the read below returns "4".
        XMLWrite(Datei, "A", "x", "4")
        Assert.Equal("4", XMLRead(Datei, "A", "x", ""))
        Assert.Equal("2", XMLRead(Datei, "A", "y", ""))
        XMLClearGroup(Datei, "A")
        Assert.Equal("", XMLRead(Datei, "A", "y", ""))
        Assert.Equal("3", XMLRead(Datei, "B", "x", ""))
        ' Reads the raw XML to confirm that clearing A left only group B's element.
        Dim Gruppen = XDocument.Load(Datei).Root.Elements("Group").Select(Function(g) g.Attribute("Name").Value)
        Assert.Equal(New String() {"B"}, Gruppen.ToArray())
    End Sub

End Class
