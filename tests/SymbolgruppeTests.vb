''' <summary>
''' These tests drive a symbol group through the main window: save, reopen, the recent-files list,
''' export and import, special symbols and delete. Gruppe_speichern is the shared setup. It sets a 2
''' x 2 grid, loads the test image, types one field, names and saves the group, and returns the .SGE
''' path that saving leaves in Init.LetzteVorlage. The tests then read the written files directly,
''' or read the XML through XMLRead, or open a new window to show that the state comes back from
''' disk.
''' </summary>
Public Class SymbolgruppeTests

    ''' <summary>Bild laden (2 x 1 Felder mit Daten in einer 2 x 2 Fläche), benennen und speichern; gibt die .SGE zurück.</summary>
    Public Shared Function Gruppe_speichern(ByVal form As Hauptfenster, ByVal Name As String) As String
        form.NumericUD_X.Value = 2
        form.NumericUD_Y.Value = 2
        BildTests.Bild_laden(form, BildTests.Testbild())
        ' Column 1, row 0 with this menu item is the field whose sheet is later named Ze1_Sp2_MA2
        ' and written with Type 2.
        BildTests.Typ_setzen(form, 1, 0, form.ToolStripMenuItem3)
        form.TextBoxSymbolname.Text = Name
        form.CB_Kategorie.Text = "Signale"
        Dim Texte As List(Of String) = Mit_Dialogen(Sub() form.TS_Button_Save.PerformClick(), AddressOf OK)
        ' Every dialog is answered with OK whatever it says, so only this text check tells a
        ' successful save from a failed one.
        Assert.Contains(Texte, Function(t) t.Contains("erfolgreich gespeichert"))
        Return Init.LetzteVorlage
    End Function

    <Fact>
    Public Sub Speichern_schreibt_Symboldateien_und_SGE_und_oeffnet_sie_wieder()
        Neues_Hauptprogramm()
        Dim form As Hauptfenster = Hauptfenster_starten()
        Dim SGE As String
        ' The window is closed before the folder is inspected. The later new window therefore
        ' starts only from what the save wrote.
        Try
            SGE = Gruppe_speichern(form, "Test")
        Finally
            form.Close()
        End Try
        Dim Ordner As String = Path.GetDirectoryName(SGE)
        ' Only the prefix of the group folder is fixed: the symbol name under the configured group
        ' folder.
        Assert.StartsWith(Path.Combine(Init.Symbolgruppenordner, "SGE_Test_"), Ordner)
        ' Ordinal ordering keeps the expected array independent of culture. Sheet names encode row
        ' (Ze), column (Sp) and type.
        Assert.Equal(New String() {"Test.PNG", "Test.SGE", "Test1.PNG", "Test_Ze1_Sp1_ES.PNG", "Test_Ze1_Sp2_MA2.PNG"},
                     Directory.GetFiles(Ordner).Select(Function(d) Path.GetFileName(d)).OrderBy(Function(d) d, StringComparer.Ordinal).ToArray())
        Assert.Equal("Test_Ze1_Sp2_MA2.PNG", XMLRead(SGE, "Symbolnummer2", "File", ""))
        Assert.Equal("2", XMLRead(SGE, "Symbolnummer2", "Type", ""))
        ' Only the typed fields get a sheet, so the third symbol entry yields no file name.
        Assert.Equal("", XMLRead(SGE, "Symbolnummer3", "File", ""))
        'erster Zustand des MA2 grau, zweiter farbig: Blau links oben in der 28er Spalte
        Using Blatt As New Bitmap(Path.Combine(Ordner, "Test_Ze1_Sp2_MA2.PNG"))
            ' Both pixels lie in the same column: y=14 falls in the first-state row and y=44 in
            ' the second. Grey means R=G=B.
            Dim Grau As Color = Blatt.GetPixel(134, 14)
            Assert.True(Grau.R = Grau.G And Grau.G = Grau.B)
            Assert.Equal(Color.Blue.ToArgb, Blatt.GetPixel(134, 44).ToArgb)
        End Using

        'nach einem neuen Start über die Liste der zuletzt geöffneten wieder öffnen
        Dim neu As Hauptfenster = Hauptfenster_starten()
        Try
            ' Neues_Hauptprogramm is not called again, so the recent-files list written by the
            ' save survives. Symboltyp(2) reads 0 until the load below, which shows the 2 comes
            ' from the file.
            Assert.Equal(0, Init.Symboltyp(2))
            ' The first drop-down item is the most recently saved group.
            neu.TS_SplitButton_Load.DropDownItems(0).PerformClick()
            Assert.Equal(SGE, Init.LetzteVorlage)
            Assert.Equal(2, Init.Symboltyp(2))
            Assert.Equal(2D, neu.NumericUD_Y.Value)
            Assert.Equal("Test", neu.TextBoxSymbolname.Text)
            Assert.Equal("Signale", neu.CB_Kategorie.Text)
            ' The reloaded 28-pixel preview must show the blue second state again.
            Assert.Equal(Color.Blue.ToArgb, CType(neu.PBoxMA1_28.Image, Bitmap).GetPixel(42, 14).ToArgb)
            Assert.Equal("Status: gespeichert", neu.ToolStripStatusLabel3.Text)
        Finally
            neu.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Zuletzt_geoeffnete_neueste_zuerst_und_ohne_fehlende_Dateien()
        Neues_Hauptprogramm()
        Dim form As Hauptfenster = Hauptfenster_starten()
        Try
            Dim Erste As String = Gruppe_speichern(form, "Eins")
            ' Waiting over a second makes the second save clearly newer than the first, which the
            ' newest-first order relies on.
            Threading.Thread.Sleep(1100)
            Dim Zweite As String = Gruppe_speichern(form, "Zwei")
            ' Only items with a Tag are recent entries, and the Tag holds the full .SGE path.
            ' Einträge is a lambda so the list can be read again after changes.
            Dim Einträge = Function() form.TS_SplitButton_Load.DropDownItems.Cast(Of ToolStripItem)().Where(Function(i) i.Tag IsNot Nothing).Select(Function(i) CStr(i.Tag)).ToArray()
            Assert.Equal(New String() {Zweite, Erste}, Einträge())
            ' After the newer .SGE is deleted and New is pressed, a fresh LastFiles read of the
            ' data file must drop the missing entry and keep only the older one.
            File.Delete(Zweite)
            form.TS_Button_New.PerformClick()
            Dim Rest As New LastFiles
            Assert.Equal(New String() {Erste}, Rest.GetLastFiles(Init._Datafile.FullName).Select(Function(f) f.FullName).ToArray())
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Export_und_Import_ergeben_dieselbe_Gruppe()
        Neues_Hauptprogramm()
        Dim form As Hauptfenster = Hauptfenster_starten()
        Try
            Dim SGE As String = Gruppe_speichern(form, "Weg")
            Dim Gruppenordner As String = Path.GetDirectoryName(SGE)
            ' A unique temp folder keeps archives from other runs out of this test.
            Dim Ziel As String = Path.Combine(Path.GetTempPath(), "sge_export_" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(Ziel)
            form.FolderBrowserDialog1.SelectedPath = Ziel
            Mit_Dialogen(Sub() form.TS_Button_Export.PerformClick(), AddressOf OK)
            ' The archive is named after the group's folder plus .zip.
            Dim Archiv As String = Path.Combine(Ziel, Path.GetFileName(Gruppenordner) & ".zip")
            Assert.True(File.Exists(Archiv))
            'vorhandene Gruppe wird nicht überschrieben
            Assert.Contains(Mit_Dialogen(Sub() form.TS_Button_Import.PerformClick(), Datei_wählen(Archiv)), Function(t) t.Contains(Imp_6))
            ' Import is only accepted once the group folder is gone. It must restore the same .SGE
            ' path and reload the group into the editor.
            Directory.Delete(Gruppenordner, True)
            Mit_Dialogen(Sub() form.TS_Button_Import.PerformClick(), Datei_wählen(Archiv))
            Assert.Equal(SGE, Init.LetzteVorlage)
            Assert.Equal(2, Init.Symboltyp(2))
            Assert.NotNull(form.PBoxOriginal1.Image)
            'ein Archiv ohne .SGE wird abgelehnt
            Dim Leer As String = Path.Combine(Ziel, "SGE_Leer.zip")
            ' This archive has an entry but no .SGE, so it must be refused with the Imp_4 message.
            Using z = IO.Compression.ZipFile.Open(Leer, IO.Compression.ZipArchiveMode.Create)
                z.CreateEntry("nichts.txt")
            End Using
            Assert.Contains(Mit_Dialogen(Sub() form.TS_Button_Import.PerformClick(), Datei_wählen(Leer)), Function(t) t.Contains(Imp_4))
            'eine Datei, die kein Archiv ist, ebenso; das Programm läuft weiter
            Dim Falsch As String = Path.Combine(Ziel, "SGE_fake.zip")
            ' A text file with a .zip name cannot be opened as an archive. It must give the same
            ' message without stopping the program and leave LetzteVorlage as it was.
            File.WriteAllText(Falsch, "kein Archiv")
            Assert.Contains(Mit_Dialogen(Sub() form.TS_Button_Import.PerformClick(), Datei_wählen(Falsch)), Function(t) t.Contains(Imp_4))
            Assert.Equal(SGE, Init.LetzteVorlage)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Sondersymbol_ohne_Nummer_verhindert_das_Speichern()
        Neues_Hauptprogramm()
        Init.Expertenmodus = True
        Dim form As Hauptfenster = Hauptfenster_starten()
        Try
            ' The flag is set both before and after the window is created, so it holds during
            ' startup and afterwards.
            Init.Expertenmodus = True
            BildTests.Bild_laden(form, BildTests.Testbild())
            form.TextBoxSymbolname.Text = "Sonder"
            'SymNumManuell öffnet sich für das Feld; abbrechen lässt es ohne Nummer
            Mit_Dialogen(Sub() BildTests.Typ_setzen(form, 0, 0, form.SondersymbolToolStripMenuItem), Sub(f) CType(f, SymNumManuell).Button2.PerformClick())
            ' Cancelling the number dialog still gives field 1 type 10 but no number.
            Assert.Equal(10, Init.Symboltyp(1))
            'OK ohne gewählten Eintrag lässt es ebenso ohne Nummer
            Mit_Dialogen(Sub() BildTests.Typ_setzen(form, 0, 0, form.SondersymbolToolStripMenuItem), Sub(f) CType(f, SymNumManuell).Button1.PerformClick())
            ' A value of -1 marks a field without a manual number, which makes the save below
            ' refuse.
            Assert.Equal(-1, Init.SyNrManuell(1))
            Assert.Contains(Mit_Dialogen(Sub() form.TS_Button_Save.PerformClick(), AddressOf OK), Function(t) t.Contains("keine Symbolnummer"))
            Assert.Equal("", Init.LetzteVorlage)
            'mit einer Nummer aus der Liste wird gespeichert
            Mit_Dialogen(Sub() BildTests.Typ_setzen(form, 0, 0, form.SondersymbolToolStripMenuItem),
                         Sub(f)
                             Dim d As SymNumManuell = CType(f, SymNumManuell)
                             ' Picking "140" and pressing OK stores it as the manual number, which
                             ' saving writes under Manuell.
                             d.ListBox1.SelectedItem = "140"
                             d.Button1.PerformClick()
                         End Sub)
            Assert.Equal(140, Init.SyNrManuell(1))
            Mit_Dialogen(Sub() form.TS_Button_Save.PerformClick(), AddressOf OK)
            Assert.Equal("140", XMLRead(Init.LetzteVorlage, "Symbolnummer1", "Manuell", ""))
        Finally
            Init.Expertenmodus = False
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Loeschen_entfernt_den_Ordner_der_Gruppe_und_leert_den_Editor()
        Neues_Hauptprogramm()
        Dim form As Hauptfenster = Hauptfenster_starten()
        Try
            Dim SGE As String = Gruppe_speichern(form, "Loesch")
            ' Yes to the delete question must remove the folder, clear the editor and drop the
            ' entry from the recent list.
            Mit_Dialogen(Sub() form.TS_Button_Löschen.PerformClick(), AddressOf Ja)
            Assert.False(Directory.Exists(Path.GetDirectoryName(SGE)))
            Assert.Equal("", Init.LetzteVorlage)
            Assert.Null(form.PBoxOriginal1.Image)
            Assert.DoesNotContain(form.TS_SplitButton_Load.DropDownItems.Cast(Of ToolStripItem)(), Function(i) CStr(i.Tag) = SGE)
        Finally
            form.Close()
        End Try
    End Sub

End Class
