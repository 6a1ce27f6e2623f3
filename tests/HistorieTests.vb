''' <summary>
''' Checks the history dialog against a transfer, a deletion and a template edit. The test saves and
''' transfers group "Hist", writes a deletion entry and an editTemplate entry straight into the
''' history folder with the table path as section, and adds two empty history files that must give
''' no row. In the Historie dialog it deletes the first row up to three times, records the row texts
''' after each delete, and finally reopens the emptied history.
''' </summary>
Public Class HistorieTests

    <Fact>
    Public Sub Historie_listet_Uebertragung_Loeschung_und_Vorlage_und_loescht_sie_einzeln_bis_keiner_bleibt()
        Dim Tabelle As String = Nothing
        Dim form As Hauptfenster = TabelleTests.Mit_Tabelle_starten(Tabelle)
        Try
            SymbolgruppeTests.Gruppe_speichern(form, "Hist")
            form.TS_Button_Tabelle.PerformClick()
            Mit_Dialogen(Sub() form.ButtonÜbertrag.PerformClick(), AddressOf Ja)
            Dim Zeit As String = DateTime.Now.ToString
            XMLWrite(Path.Combine(Init.Verlaufordner, "SGE_Clear__1.VSL"), Tabelle, "Time", Zeit)
            XMLWrite(Path.Combine(Init.Verlaufordner, "SGE_Clear__1.VSL"), Tabelle, "0482", "einfaches Symbol")
            XMLWrite(Path.Combine(Init.Verlaufordner, "SGE_Tabelle__1.VST"), Tabelle, "Time", Zeit)
            XMLWrite(Path.Combine(Init.Verlaufordner, "SGE_Tabelle__1.VST"), Tabelle, "Action", "editTemplate")
            'Verlaufsdateien ohne Gruppe geben keine Zeile und ändern keine andere
            XMLCreate(Path.Combine(Init.Verlaufordner, "SGE_Clear__2.VSL"))
            XMLCreate(Path.Combine(Init.Verlaufordner, "SGE_Tabelle__2.VST"))

            'Einträge einzeln löschen, bis keiner bleibt; die übrigen behalten jeweils ihren eigenen Text
            Dim Zeilen As String() = Nothing, Rest As New List(Of String())
            Mit_Dialogen(Sub() form.TS_Button_Historie.PerformClick(),
                         Sub(f)
                             Dim h As Historie = CType(f, Historie)
                             ' Each row reads as column 0 and column 2 joined by "|", e.g.
                             ' "0482|Meine Symbole".
                             Dim Texte = Function() h.DGV_Verlauf.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value) & "|" & CStr(r.Cells(2).Value)).ToArray()
                             Zeilen = Texte()
                             ' Rest.Count < 3 bounds the loop to three deletes, so a delete that
                             ' removes no row cannot loop forever.
                             Do While h.DGV_Verlauf.RowCount > 0 And Rest.Count < 3
                                 Zelle_klicken(h.DGV_Verlauf, 4, 0)
                                 h.Button_Auswahl.PerformClick()
                                 Rest.Add(Texte())
                             Loop
                             h.Close()
                         End Sub)
            Assert.Equal(3, Zeilen.Length)
            Assert.Contains(Zeilen, Function(z) z.StartsWith("Hist_") And z.EndsWith("|Meine Symbole"))
            Assert.Contains("0482|Meine Symbole", Zeilen)
            Assert.Contains("Symbolgruppen-Vorlagen bearbeitet|Meine Symbole", Zeilen)
            ' Lengths 2, 1, 0 show each press removed exactly one row; the subset check shows the
            ' remaining rows kept their texts.
            Assert.Equal({2, 1, 0}, Rest.Select(Function(r) r.Length).ToArray())
            Assert.All(Rest, Sub(r) Assert.Subset(New HashSet(Of String)(Zeilen), New HashSet(Of String)(r)))
            'die leere Historie öffnet wieder
            Dim Anzahl As Integer = -1
            Mit_Dialogen(Sub() form.TS_Button_Historie.PerformClick(),
                         Sub(f)
                             Anzahl = CType(f, Historie).DGV_Verlauf.RowCount
                             f.Close()
                         End Sub)
            Assert.Equal(0, Anzahl)
        Finally
            form.Close()
        End Try
    End Sub

End Class

''' <summary>
''' Checks that a running process named Hauptprogramm shows the warning and disables deleting, and
''' that its end re-enables the panel and reloads the lists from the table.
''' </summary>
Public Class UeberwachungTests

    <Fact>
    Public Sub Laufendes_Hauptprogramm_zeigt_die_Warnung_und_sein_Ende_baut_die_Listen_neu()
        Dim Tabelle As String = Nothing
        Dim form As Hauptfenster = TabelleTests.Mit_Tabelle_starten(Tabelle)
        Dim Programm As String = Path.Combine(Path.GetTempPath(), "sge_" & Guid.NewGuid().ToString("N"), "Hauptprogramm")
        Directory.CreateDirectory(Path.GetDirectoryName(Programm))
        ' Copying /bin/sleep under the name Hauptprogramm gives a process with that name; this
        ' needs a Unix system.
        File.Copy("/bin/sleep", Programm)
        Dim Prozess As Process = Nothing
        Try
            form.TS_Button_Clear.PerformClick()
            Prozess = Process.Start(Programm, "60")
            ' Waits until the warning shows and confirms every message box with OK; the collected
            ' texts must include MB_WDPaktiv.
            Dim Texte As List(Of String) = Mit_Dialogen(Sub() Warten(Function() form.TS_Label_Warnung.Visible), AddressOf OK)
            Assert.Contains(Texte, Function(t) t.Contains(MB_WDPaktiv))
            Assert.False(form.TS_Button_Clear.Enabled)
            'während es läuft, ändert es die Tabelle; nach seinem Ende stehen die Listen neu da
            XMLWrite(Path.Combine(Tabelle, "Name.DAT"), "Symbol0490", "Frei", "1")
            Prozess.Kill()
            Prozess.WaitForExit()
            Warten(Function() form.TS_Button_Clear.Enabled)
            Assert.False(form.TS_Label_Warnung.Visible)
            'Beenden steht wieder nach Hilfe auf der Leiste
            Assert.Equal(ToolStripItemPlacement.Main, form.TS_Button_Exit.Placement)
            Assert.True(form.TS_Button_Exit.Bounds.Left >= form.TS_SplitButton_Help.Bounds.Right, form.TS_Button_Exit.Bounds.ToString)
            Assert.Contains(form.DGV_freieSymbole.Rows.Cast(Of DataGridViewRow)(), Function(r) CStr(r.Cells(0).Value) = "0490")
        Finally
            ' Kills the sleep process if an assert failed before it was killed.
            If Prozess IsNot Nothing AndAlso Not Prozess.HasExited Then Prozess.Kill()
            form.Close()
        End Try
    End Sub

    Private Shared Sub Warten(ByVal Bedingung As Func(Of Boolean))
        Dim Ende As DateTime = DateTime.Now.AddSeconds(10)
        ' Or evaluates both operands; the loop polls every 50 ms with DoEvents so the form's
        ' events run, and gives up silently after 10 seconds, leaving the following assert to
        ' fail.
        Do Until Bedingung() Or DateTime.Now > Ende
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
    End Sub

End Class
