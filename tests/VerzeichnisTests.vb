''' <summary>
''' These tests cover choosing the program directory. A valid copied folder fills the table list,
''' enables the table actions and is saved to the settings, so a new window shows it again. A folder
''' without the version file is refused, and nothing is saved. Creating a table copies a source
''' table and writes that into a history file.
''' </summary>
Public Class VerzeichnisTests

    <Fact>
    Public Sub Verzeichnis_waehlen_listet_Tabellen_und_wird_beim_naechsten_Start_wieder_gelesen()
        Dim Ordner As String = Neues_Hauptprogramm()
        Dim form As Hauptfenster = Hauptfenster_starten()
        Try
            ' With SelectedPath preset, answering the folder dialog with OK selects this folder.
            form.FolderBrowserDialog1.SelectedPath = Ordner
            Mit_Dialogen(Sub() form.Button_Verzeichnis.PerformClick(), AddressOf OK)
            Assert.Equal(New String() {"Meine Symbole"}, form.CB_Usertabellen.Items.Cast(Of String)().ToArray())
            Assert.Equal("Symboltabelle: Meine Symbole", form.ToolStripStatusLabel1.Text)
            Assert.True(form.Button_Tabelle_erstellen.Enabled)
            Assert.True(form.TS_Button_Template.Enabled)
        Finally
            form.Close()
        End Try
        ' A new window with the same data folder must read the directory back from the settings
        ' file.
        Dim neu As Hauptfenster = Hauptfenster_starten()
        Try
            Assert.Equal(Ordner, neu.Label_WDPVerz.Text)
            Assert.Equal(1, neu.CB_Usertabellen.Items.Count)
        Finally
            neu.Close()
        End Try
    End Sub

End Class

Public Class VerzeichnisFehlerTests

    <Fact>
    Public Sub Verzeichnis_ohne_Versionsdatei_wird_abgelehnt()
        Dim Ordner As String = Neues_Hauptprogramm()
        ' Without the version file the copied folder is no longer a valid directory.
        File.Delete(Path.Combine(Ordner, Init.WDPVersionsdatei))
        Dim form As Hauptfenster = Hauptfenster_starten()
        Try
            form.FolderBrowserDialog1.SelectedPath = Ordner
            Dim Texte As List(Of String) = Mit_Dialogen(Sub() form.Button_Verzeichnis.PerformClick(), AddressOf OK)
            Assert.Contains(Texte, Function(t) t.Contains("keine gültige"))
            Assert.Equal(0, form.CB_Usertabellen.Items.Count)
            Assert.False(form.Button_Tabelle_erstellen.Enabled)
            ' The setting stays unwritten, so a later start does not pick up the refused folder.
            Assert.Equal("", XMLRead(Init.Einstellungsdatei, "Einstellungen", "WDPordner", ""))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Neue_Tabelle_ist_Kopie_der_Quelltabelle_mit_Historie()
        Dim Ordner As String = Neues_Hauptprogramm()
        ' Writing the setting before start means no folder dialog is needed.
        XMLWrite(Init.Einstellungsdatei, "Einstellungen", "WDPordner", Ordner)
        Dim form As Hauptfenster = Hauptfenster_starten()
        Try
            ' The new table gets the name Tabelle1 and becomes current. Its history records the
            ' action "creation" and the Standard table as its source.
            form.Button_Tabelle_erstellen.PerformClick()
            Assert.Equal(New String() {"Meine Symbole", "Tabelle1"}, form.CB_Usertabellen.Items.Cast(Of String)().ToArray())
            Assert.Equal("Symboltabelle: Tabelle1", form.ToolStripStatusLabel1.Text)
            Dim Neu As String = Path.Combine(Ordner, "Symbole", "Tabelle1")
            Assert.True(File.Exists(Path.Combine(Neu, "Symbole16.png")))
            Dim Verlauf As String = Directory.GetFiles(Init.Verlaufordner, "SGE_Tabelle_*.VST").Single()
            Assert.Equal("creation", XMLRead(Verlauf, Neu, "Action", ""))
            Assert.Equal(Path.Combine(Ordner, "Symbole", "Standard"), XMLRead(Verlauf, Neu, "Quelle", ""))
        Finally
            form.Close()
        End Try
    End Sub

End Class
