''' <summary>
''' Exercises the delete panel opened by TS_Button_Clear on a table from
''' TabelleTests.Mit_Tabelle_starten. One test deletes a free and an occupied symbol and resets a
''' free marking, checking Name.DAT, the sheet cells, the backup folder, the history and both grids;
''' the other checks that no selection or a failing delete leaves the table as it was. Anhaken ticks
''' a grid cell by symbol number, Nummern lists the numbers in column 0.
''' </summary>
Public Class LoeschenTests

    ''' <summary>Hakt in einem Raster das Kästchen in Spalte der Zeile mit der Symbolnummer an, mit einem Mausklick; der Haken bleibt.</summary>
    Private Shared Sub Anhaken(ByVal Raster As DataGridView, ByVal Nummer As Integer, ByVal Spalte As Integer)
        ' Rows are found by the four-digit text in column 0, e.g. 482 becomes "0482"; First throws
        ' if the number is not listed.
        Dim Zeile As Integer = Raster.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = Nummer.ToString("0000")).Index
        Zelle_klicken(Raster, Spalte, Zeile)
        ' EditedFormattedValue also reflects a tick still in edit mode, which Value would not yet
        ' show.
        Assert.True(CBool(Raster(Spalte, Zeile).EditedFormattedValue))
    End Sub

    Private Shared Function Nummern(ByVal Raster As DataGridView) As String()
        Return Raster.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)).ToArray()
    End Function

    <Fact>
    Public Sub Geloeschtes_Symbol_wird_frei_mit_Sicherung_und_Historie()
        Dim Tabelle As String = Nothing
        Dim form As Hauptfenster = TabelleTests.Mit_Tabelle_starten(Tabelle)
        Try
            form.TS_Button_Clear.PerformClick()
            Assert.True(form.PanelTabClear.Visible)
            'ohne Expertenmodus: keine elementaren (unter 364) und keine im Projekt verwendeten (480, 481)
            Assert.Contains("0482", Nummern(form.DGV_belegteSymbole))
            Assert.DoesNotContain("0480", Nummern(form.DGV_belegteSymbole))
            Assert.DoesNotContain("0100", Nummern(form.DGV_belegteSymbole))
            Assert.Contains("0468", Nummern(form.DGV_freieSymbole))

            'freies Symbol mit Zustand 4 als erstes Löschen nach dem Start: überzeichnet aus der Vorlage von Zustand 5
            Anhaken(form.DGV_freieSymbole, 588, 4)
            Mit_Dialogen(Sub() form.Button_Clear.PerformClick(), AddressOf Ja)
            ' After the first delete Frei is "1", the 28 px cell is white and exactly one backup
            ' folder exists.
            Assert.Equal("1", XMLRead(Path.Combine(Tabelle, "Name.DAT"), "Symbol0588", "Frei", ""))
            Assert.Equal(Color.White.ToArgb, TabelleTests.Zelle(Path.Combine(Tabelle, "Symbole28.png"), 588, 28).ToArgb)
            Assert.Single(Directory.GetDirectories(Path.Combine(Tabelle, "..", "Backup")))

            ' Column 4 ticks deletion in the occupied list as well, and ticking enables
            ' Button_ResetAuswahl.
            Anhaken(form.DGV_belegteSymbole, 482, 4)
            Assert.True(form.Button_ResetAuswahl.Enabled)
            Mit_Dialogen(Sub() form.Button_Clear.PerformClick(), AddressOf Ja)
            Assert.Equal("1", XMLRead(Path.Combine(Tabelle, "Name.DAT"), "Symbol0482", "Frei", ""))
            ' The old name stays in Bemerkung behind the prefix "(frei) ".
            Assert.Equal("(frei) einfaches Symbol", XMLRead(Path.Combine(Tabelle, "Name.DAT"), "Symbol0482", "Bemerkung", ""))
            For Each Größe As Integer In {12, 16, 20, 24, 28}
                Assert.Equal(Color.White.ToArgb, TabelleTests.Zelle(Path.Combine(Tabelle, "Symbole" & Größe & ".png"), 482, Größe).ToArgb)
            Next
            Assert.Contains("0482", Nummern(form.DGV_freieSymbole))
            Assert.DoesNotContain("0482", Nummern(form.DGV_belegteSymbole))
            ' Some SGE_Clear history file must hold the old name under the table path and number
            ' 0482.
            Assert.Contains(Directory.GetFiles(Init.Verlaufordner, "SGE_Clear_*.VSL"), Function(v) XMLRead(v, Tabelle, "0482", "") = "einfaches Symbol")

            'Freimeldung zurücksetzen: wieder belegt
            Anhaken(form.DGV_freieSymbole, 482, 6)
            Mit_Dialogen(Sub() form.Button_Clear.PerformClick(), AddressOf Ja)
            Assert.Contains("0482", Nummern(form.DGV_belegteSymbole))
            Assert.Equal("0", XMLRead(Path.Combine(Tabelle, "Name.DAT"), "Symbol0482", "Frei", ""))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Ohne_Auswahl_oder_bei_einem_Fehler_bleibt_die_Tabelle_wie_sie_war()
        Dim Tabelle As String = Nothing
        Dim form As Hauptfenster = TabelleTests.Mit_Tabelle_starten(Tabelle)
        Try
            XMLWrite(Path.Combine(Tabelle, "Name.DAT"), "Symbol0588", "Zustand", "8")
            form.TS_Button_Clear.PerformClick()
            Dim Vorher As String = File.ReadAllText(Path.Combine(Tabelle, "Name.DAT"))
            ' Without a ticked symbol only the message appears; Name.DAT stays byte for byte and
            ' no Backup folder is created.
            Assert.Contains(Mit_Dialogen(Sub() form.Button_Clear.PerformClick(), AddressOf OK), Function(t) t.Contains("noch keine Symbole"))
            Assert.Equal(Vorher, File.ReadAllText(Path.Combine(Tabelle, "Name.DAT")))
            Assert.False(Directory.Exists(Path.Combine(Tabelle, "..", "Backup")))
            'Zustand 8 hat keine Vorlage zum Überzeichnen: das Löschen bricht ab, die Blätter bleiben, das Fenster ist wieder bedienbar
            Anhaken(form.DGV_freieSymbole, 588, 4)
            ' The exception reaches the test through Mit_Dialogen; afterwards all five sheets
            ' still exist and the form is enabled again.
            Assert.NotNull(Record.Exception(Sub() Mit_Dialogen(Sub() form.Button_Clear.PerformClick(), AddressOf Ja)))
            Assert.Equal(5, Directory.GetFiles(Tabelle, "Symbole*.png").Length)
            Assert.True(form.Enabled)
        Finally
            form.Close()
        End Try
    End Sub

End Class
