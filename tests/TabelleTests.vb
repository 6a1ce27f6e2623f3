''' <summary>
''' These tests cover transferring a saved group into a symbol table. They check what changes: the
''' sheet image of each size, the free flags in Name.DAT, the history file and a backup folder.
''' Mit_Tabelle_starten records the copied program folder in the settings before the window opens,
''' so the table "Meine Symbole" is available at startup. Its path comes back through ByRef. Zelle
''' reads the pixel at the centre of one symbol's cell on a sheet.
''' </summary>
Public Class TabelleTests

    ''' <summary>Startet mit dem Stand-in-Verzeichnis und der Tabelle "Meine Symbole".</summary>
    Public Shared Function Mit_Tabelle_starten(ByRef Tabelle As String) As Hauptfenster
        ' WDPordner is written before the window is created so the new window picks up this
        ' folder.
        Dim Ordner As String = Neues_Hauptprogramm()
        XMLWrite(Init.Einstellungsdatei, "Einstellungen", "WDPordner", Ordner)
        Tabelle = Path.Combine(Ordner, "Symbole", "Meine Symbole")
        Return Hauptfenster_starten()
    End Function

    ''' <summary>Mittelpunkt des Feldes von Symbol Nummer (Zustand: Zeilen darunter) auf einem Blatt.</summary>
    Public Shared Function Zelle(ByVal Blatt As String, ByVal Nummer As Integer, ByVal Größe As Integer, Optional ByVal Zustand As Integer = 0) As Color
        Using b As New Bitmap(Blatt)
            ' Each cell is Größe pixels plus a 1-pixel separator, after a 1-pixel border. For
            ' example, Größe 16 and xMatrix 3 give x = 3*17+1+8 = 60. Zustand moves down whole
            ' rows to later states.
            Return b.GetPixel(Symbol.Matrix(Nummer).xMatrix * (Größe + 1) + 1 + Größe \ 2, (Symbol.Matrix(Nummer).yMatrix + Zustand) * (Größe + 1) + 1 + Größe \ 2)
        End Using
    End Function

    <Fact>
    Public Sub Uebertragen_stempelt_die_Zielfelder_aller_Blaetter_und_schreibt_die_Historie()
        Dim Tabelle As String = Nothing
        Dim form As Hauptfenster = Mit_Tabelle_starten(Tabelle)
        Try
            'rot oben links, blau unten rechts: zwischen den beiden gespeicherten Feldern zwei leere
            form.NumericUD_X.Value = 2
            form.NumericUD_Y.Value = 2
            ' A 56x56 image on a 2 x 2 grid gives four 28-pixel fields: red top-left and blue
            ' bottom-right.
            BildTests.Bild_laden(form, BildTests.Testbild(56, 56, Sub(g)
                                                                      g.FillRectangle(Brushes.Red, 0, 0, 28, 28)
                                                                      g.FillRectangle(Brushes.Blue, 28, 28, 28, 28)
                                                                  End Sub))
            BildTests.Typ_setzen(form, 1, 1, form.ToolStripMenuItem3)
            form.TextBoxSymbolname.Text = "Uebertrag"
            Mit_Dialogen(Sub() form.TS_Button_Save.PerformClick(), AddressOf OK)
            form.TS_Button_Tabelle.PerformClick()
            Assert.True(form.PanelSzT.Visible)
            'ES auf das erste freie ES-Symbol 468, MA2 auf das erste freie MA2-Symbol 664
            Assert.Equal(New String() {"468", "664"}, form.DGV_Übertrag.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(6).Value)).ToArray())
            Assert.True(form.ButtonÜbertrag.Enabled)
            ' Symbol 470 is not a target. Its pixel is kept to show that the transfer leaves other
            ' cells alone.
            Dim Vorher As Color = Zelle(Path.Combine(Tabelle, "Symbole16.png"), 470, 16)
            Assert.Contains(Mit_Dialogen(Sub() form.ButtonÜbertrag.PerformClick(), AddressOf Ja), Function(t) t.Contains(MB_übertragen5))
            ' Every size sheet, not just one, must receive both stamps.
            For Each Größe As Integer In {12, 16, 20, 24, 28}
                Dim Blatt As String = Path.Combine(Tabelle, "Symbole" & Größe & ".png")
                Assert.Equal(Color.Red.ToArgb, Zelle(Blatt, 468, Größe).ToArgb)
                'MA2: erster Zustand grau, zweiter farbig
                Assert.Equal(Color.Blue.ToArgb, Zelle(Blatt, 664, Größe, 1).ToArgb)
            Next
            Assert.Equal(Vorher, Zelle(Path.Combine(Tabelle, "Symbole16.png"), 470, 16))
            ' Single() also checks that exactly one history file exists for this group.
            Dim Verlauf As String = Directory.GetFiles(Init.Verlaufordner, "SGE_Uebertrag_*.VSG").Single()
            Assert.Equal("468", XMLRead(Verlauf, Tabelle, "Uebertrag_Ze1_Sp1_ES.PNG", ""))
            ' Frei "0" marks 468 as no longer free, which is why the next proposal moves to 469.
            Assert.Equal("0", XMLRead(Path.Combine(Tabelle, "Name.DAT"), "Symbol0468", "Frei", ""))
            Assert.Single(Directory.GetDirectories(Path.Combine(Tabelle, "..", "Backup")))
            'die nächste Übertragung nimmt die nächsten freien Nummern
            Assert.Equal("469", CStr(form.DGV_Übertrag.Rows(0).Cells(6).Value))
            'fehlt eine Vorlagendatei, bricht das Übertragen ab und die Blätter bleiben, wie sie waren
            File.Delete(Path.Combine(Init.LetzterVorlagenpfad, "Uebertrag_Ze1_Sp1_ES.PNG"))
            ' Record.Exception absorbs whatever the aborted transfer throws, so the next check can
            ' show the red stamp is unchanged.
            Record.Exception(Sub() Mit_Dialogen(Sub() form.ButtonÜbertrag.PerformClick(), AddressOf Ja))
            Assert.Equal(Color.Red.ToArgb, Zelle(Path.Combine(Tabelle, "Symbole16.png"), 468, 16).ToArgb)
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Ohne_genug_freie_Symbole_ist_Uebertragen_gesperrt()
        Dim Tabelle As String = Nothing
        Dim form As Hauptfenster = Mit_Tabelle_starten(Tabelle)
        Try
            ' Marking 468 to 479 as taken leaves no free number to propose. The button is then
            ' disabled, the number cell empty and the wanted row red.
            For n As Integer = 468 To 479
                XMLWrite(Path.Combine(Tabelle, "Name.DAT"), Init.Symbolgruppe(n), "Frei", "0")
            Next
            SymbolgruppeTests.Gruppe_speichern(form, "Zuviel")
            form.TS_Button_Tabelle.PerformClick()
            Assert.False(form.ButtonÜbertrag.Enabled)
            Assert.Equal("", CStr(form.DGV_Übertrag.Rows(0).Cells(6).Value))
            Assert.Equal(Color.Red, form.DGV_Soll.Rows(0).DefaultCellStyle.ForeColor)
        Finally
            form.Close()
        End Try
    End Sub

End Class
