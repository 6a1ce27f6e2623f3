Imports System.Xml

Public Class VorlagenTests

    ''' <summary>
    ''' Invokes the grid's protected OnCellContentClick by reflection, so a cell click is raised
    ''' without the grid being hit-tested on screen.
    ''' </summary>
    Private Shared Sub Klick(ByVal Raster As DataGridView, ByVal Spalte As Integer, ByVal Zeile As Integer)
        GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Raster, {New DataGridViewCellEventArgs(Spalte, Zeile)})
    End Sub

    <Fact>
    Public Sub Neue_Symbolgruppe_mit_Zeichnung_und_90_Grad_Variante_bleibt_nach_Speichern_und_Laden_erhalten()
        Dim Tabelle As String = Nothing
        Dim form As Hauptfenster = TabelleTests.Mit_Tabelle_starten(Tabelle)
        Try
            form.TS_Button_Template.PerformClick()
            Assert.True(form.Panel_Template.Visible)
            ' Column 2 of the group grid holds the group names of the table's template.
            Assert.Equal(New String() {"Signale", "Bahnhof"}, form.DGV_Group.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(2).Value)).ToArray())
            ' The new group becomes row 2. With it selected, adding a symbol group and answering
            ' OK gives a drawing grid two columns wide.
            form.ButtonNeuGruppe.PerformClick()
            form.DGV_Group.CurrentCell = form.DGV_Group.Item(2, 2)
            Mit_Dialogen(Sub() form.ButtonNeuSG.PerformClick(), AddressOf OK)
            form.DGV_Symbolgroup.CurrentCell = form.DGV_Symbolgroup.Item(1, 0)
            Assert.Equal(2, form.DGV_SGzeichnen.ColumnCount)

            'Symbol 28 wählen und oben links einzeichnen
            form.DGV_Template.CurrentCell = form.DGV_Template.Item(0, 28)
            Klick(form.DGV_SGzeichnen, 0, 0)
            Assert.Equal("Symbolnummer 28", form.DGV_SGzeichnen.Item(0, 0).ToolTipText)
            'Flex X erlauben und für das Feld rechts oben setzen
            form.ButtonFlexXSG.PerformClick()
            form.DGV_Flex.CurrentCell = form.DGV_Flex.Item(0, 1)
            Klick(form.DGV_FlexZeichnen, 1, 0)

            '90°-Variante anlegen und aus der Hauptzeichnung gedreht übernehmen
            form.ToolStripMenuItem34.PerformClick()
            form.DGV_Rotation.CurrentCell = form.DGV_Rotation.Item(0, 1)
            form.ButtonCopyRotation.PerformClick()
            Assert.True(Init.ChangeTemplate)

            ' Saving reports Clear_8. Refresh is then confirmed with Yes.
            Assert.Contains(Mit_Dialogen(Sub() form.Button_Save.PerformClick(), AddressOf OK), Function(t) t.Contains(Clear_8))
            Mit_Dialogen(Sub() form.Button_Refresh.PerformClick(), AddressOf Ja)
        Finally
            form.Close()
        End Try

        ' Once the window is closed the saved XML is read back. Group[3] is the group created
        ' above.
        Dim Vorlage As New XmlDocument()
        Vorlage.Load(Path.Combine(Tabelle, "SG_Template.XML"))
        Dim Neu As XmlElement = CType(Vorlage.SelectSingleNode("/SymbolGroups/Group/Group[3]/SymbolGroup"), XmlElement)
        Assert.Equal("2", Neu.GetAttribute("DimensionX"))
        ' Grid cells are 0-based but XML coordinates are 1-based: cell (0,0) is stored at x=1,
        ' y=1. Numbers are stored with four digits.
        Assert.Equal("0028", Neu.SelectSingleNode("Main/Element[@x='1'][@y='1']").InnerText)
        Assert.Equal("1", CType(Neu.SelectSingleNode("Main/Element[@x='2'][@y='1']"), XmlElement).GetAttribute("FlexibleX"))
        Assert.Equal("90", CType(Neu.SelectSingleNode("Variant"), XmlElement).GetAttribute("Rotate"))
        ' The variant must contain symbol 28's rotated counterpart as GetSkipRotateSymbolnummer
        ' gives it, in four-digit form.
        Assert.Contains(SkipRotateSymbol.GetSkipRotateSymbolnummer(28, 90).ToString("0000"), Neu.SelectNodes("Variant/Element").Cast(Of XmlNode)().Select(Function(x) x.InnerText))
        'jede Drehung, gespiegelt oder nicht, gibt jedem Symbol ein eigenes
        For Each Grad As Integer In {0, 90, 180, 270}
            For Each Spiegel As Boolean In {False, True}
                Assert.Equal(1380, Enumerable.Range(0, 1380).Select(Function(n) SkipRotateSymbol.GetSkipRotateSymbolnummer(n, Grad, Spiegel)).Distinct().Count())
            Next
        Next
        ' Saving the template writes a single editTemplate entry to the table's history.
        Assert.Equal("editTemplate", XMLRead(Directory.GetFiles(Init.Verlaufordner, "SGE_Tabelle_*.VST").Single(), Tabelle, "Action", ""))
    End Sub

    Private Shared Function Gruppen(ByVal form As Hauptfenster) As String()
        ' Reads the group names in column 2, in row order.
        Return form.DGV_Group.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(2).Value)).ToArray()
    End Function

    <Fact>
    Public Sub Neue_Tabelle_zeigt_ihre_Vorlage_und_Tabellenwechsel_fragt_bei_Aenderungen()
        Dim Tabelle As String = Nothing
        Dim form As Hauptfenster = TabelleTests.Mit_Tabelle_starten(Tabelle)
        Try
            'die Quelltabelle der neuen Tabelle hat eine andere Vorlage als die gezeigte
            Dim Quelle As String = Path.Combine(Tabelle, "..", "Standard", "SG_Template.XML")
            ' The Standard template is changed first, so the groups shown for the new table prove
            ' they come from its copied source.
            File.WriteAllText(Quelle, File.ReadAllText(Quelle).Replace("Bahnhof", "Depot"))
            form.TS_Button_Template.PerformClick()
            form.Button_Tabelle_erstellen.PerformClick()
            Assert.Equal("Tabelle1", form.CB_Usertabellen.Text)
            Assert.Equal({"Signale", "Depot"}, Gruppen(form))

            'ungespeicherte Änderung, dann noch eine neue Tabelle: "Nein" behält Tabelle, Infobereich und Änderung
            form.ButtonNeuGruppe.PerformClick()
            Dim Texte As List(Of String) = Mit_Dialogen(Sub() form.Button_Tabelle_erstellen.PerformClick(), AddressOf Nein)
            Assert.Contains(Texte, Function(t) t.Contains(MB_speichern7))
            Assert.Equal("Tabelle1", form.CB_Usertabellen.Text)
            Assert.StartsWith("Name: Tabelle1", form.Label15.Text)
            Assert.Equal({"Signale", "Depot", "Neu"}, Gruppen(form))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Verzeichniswahl_fragt_bei_Vorlagenaenderungen_und_zeigt_dann_die_Tabelle_des_neuen_Verzeichnisses()
        'im anderen Verzeichnis hat "Meine Symbole" eine andere Vorlage
        Dim Neu As String = Neues_Hauptprogramm()
        Dim Neue_Vorlage As String = Path.Combine(Neu, "Symbole", "Meine Symbole", "SG_Template.XML")
        File.WriteAllText(Neue_Vorlage, File.ReadAllText(Neue_Vorlage).Replace("Bahnhof", "Depot"))
        Dim Tabelle As String = Nothing
        Dim form As Hauptfenster = TabelleTests.Mit_Tabelle_starten(Tabelle)
        Dim Alt As String = form.Label_WDPVerz.Text
        ' Antwort builds a reply: the program's own question, titled TE_Programname, gets the
        ' given answer, and every other dialog, such as the folder browser, gets OK.
        Dim Antwort = Function(Frage As Action(Of Form)) Sub(f As Form) If f.Text = TE_Programname Then Frage(f) Else OK(f)
        Try
            form.TS_Button_Template.PerformClick()
            form.ButtonNeuGruppe.PerformClick()
            form.FolderBrowserDialog1.SelectedPath = Neu
            '"Nein": Verzeichnis und Editor bleiben, wie sie waren
            Assert.Contains(Mit_Dialogen(Sub() form.Button_Verzeichnis.PerformClick(), Antwort(AddressOf Nein)), Function(t) t.Contains(MB_speichern7))
            Assert.Equal(Alt, form.Label_WDPVerz.Text)
            Assert.Equal({"Signale", "Bahnhof", "Neu"}, Gruppen(form))
            '"Ja": der Editor zeigt die Tabelle des neuen Verzeichnisses, Speichern schreibt deren Vorlage
            Mit_Dialogen(Sub() form.Button_Verzeichnis.PerformClick(), Antwort(AddressOf Ja))
            Assert.Equal(Neu, form.Label_WDPVerz.Text)
            Assert.Equal({"Signale", "Depot"}, Gruppen(form))
            form.ButtonNeuGruppe.PerformClick()
            Mit_Dialogen(Sub() form.Button_Save.PerformClick(), AddressOf OK)
        Finally
            form.Close()
        End Try
        ' The save went to the new directory's template; the old table's file has no Neu group.
        Assert.Contains("Name=""Depot""", File.ReadAllText(Neue_Vorlage))
        Assert.Contains("Name=""Neu""", File.ReadAllText(Neue_Vorlage))
        Assert.DoesNotContain("Name=""Neu""", File.ReadAllText(Path.Combine(Tabelle, "SG_Template.XML")))
    End Sub

    <Fact>
    Public Sub Neu_nummerieren_gibt_eindeutige_IDs_ueber_dem_bisherigen_Hoechstwert()
        Dim Tabelle As String = Nothing
        Dim form As Hauptfenster = TabelleTests.Mit_Tabelle_starten(Tabelle)
        Try
            form.TS_Button_Template.PerformClick()
            ' Renumbering is confirmed with Yes, and closing the window follows.
            Mit_Dialogen(Sub() form.Button_Renumber.PerformClick(), AddressOf Ja)
        Finally
            form.Close()
        End Try
        Dim Vorlage As New XmlDocument()
        Vorlage.Load(Path.Combine(Tabelle, "SG_Template.XML"))
        ' Both groups and symbol groups carry IDs. All three must be distinct and above 100.
        Dim IDs = Vorlage.SelectNodes("/SymbolGroups/Group/Group | /SymbolGroups/Group/Group/SymbolGroup").Cast(Of XmlElement)().Select(Function(e) CInt(e.GetAttribute("ID"))).ToList()
        Assert.Equal(3, IDs.Count)
        Assert.Equal(IDs.Count, IDs.Distinct().Count())
        Assert.True(IDs.All(Function(i) i > 100))
    End Sub

End Class
