Imports System.IO

Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form
    'Partielles Formular - Symbolgruppe in eine User-Symboltabelle übertragen

    Private Sub TS_Button_Tabelle_Click(sender As Object, e As EventArgs) Handles TS_Button_Tabelle.Click
        ' The transfer check runs only when Panel_wechseln returns True, so the grids are rebuilt
        ' each time the panel is opened this way.
        If Panel_wechseln(PanelSzT, MB_speichern4) Then Pruefe_Uebertrag()
    End Sub

    'Pfad der Tabelle, deren Vorlagen der Vorlagen-Editor zeigt
    Private Vorlagentabelle As String

    Private Sub CB_Usertabellen_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CB_Usertabellen.SelectionChangeCommitted
        If Not Vorlage_verwerfen() Then
            ' Puts the combo back on the table still shown. The minus one undoes the offset used
            ' in Tabelle_zeigen, where combo index 0 stands for Symbolpfad(1).
            CB_Usertabellen.SelectedIndex = Array.IndexOf(Symbolpfad, Vorlagentabelle) - 1
            Infobereich()
            Exit Sub
        End If
        Tabelle_zeigen()
    End Sub

    ''' <summary>Fragt vor dem Wechsel der Tabelle oder des Verzeichnisses, ob ungespeicherte Vorlagenänderungen verloren gehen dürfen; Ja (oder keine) = True.</summary>
    Private Function Vorlage_verwerfen() As Boolean
        ' Returns True without asking unless the template panel is visible and ChangeTemplate is
        ' set; only then does Änderungen_verwerfen decide.
        Return Not (Panel_Template.Visible And ChangeTemplate) OrElse Änderungen_verwerfen(MB_speichern7)
    End Function

    ''' <summary>Zeigt die gewählte Tabelle im Infobereich und im gezeigten Arbeitsbereich.</summary>
    Private Sub Tabelle_zeigen()
        ' Vorlagentabelle remembers the chosen path so that a refused change can select it again.
        Vorlagentabelle = Symbolpfad(CB_Usertabellen.SelectedIndex + 1)
        Infobereich()
        ' Each visible work area is refreshed for the new table; hidden ones are left as they are.
        If PanelSzT.Visible Then Pruefe_Uebertrag()
        If PanelTabClear.Visible Then Freie_Symbole_ermitteln() : Check_Clear()
        If Panel_Template.Visible And Anzahl_UT > 0 Then SymQuell_laden()
        If Panel_Template.Visible Then Template_laden()
    End Sub

    ''' <summary>
    ''' Stellt für die geladene Symbolgruppe und die gewählte Tabelle gegenüber, was die Gruppe je
    ''' Symboltyp braucht (DGV_Soll) und was die Tabelle frei hat (DGV_Haben), und legt in
    ''' DGV_Übertrag je Feld die Zielnummer fest. Übertragen lässt sich nur, wenn jedes Feld eine hat.
    ''' </summary>
    Private Sub Pruefe_Uebertrag()
        DGV_Soll.Rows.Clear()
        DGV_Haben.Rows.Clear()
        DGV_Übertrag.Rows.Clear()
        Übertrag = False
        ButtonÜbertrag.Enabled = False
        TextBoxKategorieanzeige.Text = Kategorie
        TextBoxNotizanzeige.Text = NotizInhalt
        ' Without a loaded group, or with Anzahl_UT = 0, the grids stay empty and the button stays
        ' disabled.
        If LetzteVorlage = "" Or Anzahl_UT = 0 Then Exit Sub

        'freie Nummern der Tabelle je Bereich, aufsteigend
        Dim Frei As New Dictionary(Of Integer, Queue(Of Integer))
        ' Range 5 has no queue because type 5 fields are mapped to range 4 below, just as type 8
        ' fields are mapped to range 1.
        For Each Bereich As Integer In {0, 1, 2, 3, 4, 6, 7}
            Frei(Bereich) = New Queue(Of Integer)
        Next
        Dim Freie As New HashSet(Of Integer)
        ' Sorting by number fills each queue in ascending order, so Dequeue hands out the lowest
        ' free number of a range first. Freie keeps every free number, including those outside the
        ' queued ranges, for manually placed fields.
        For Each Eintrag As SSymboleintrag In Symboleinträge(NameDAT_Datei(CB_Usertabellen.SelectedIndex + 1)).OrderBy(Function(x) x.Nummer)
            If Eintrag.Frei Then
                Freie.Add(Eintrag.Nummer)
                If Frei.ContainsKey(Symbolbereich(Eintrag.Nummer)) Then Frei(Symbolbereich(Eintrag.Nummer)).Enqueue(Eintrag.Nummer)
            End If
        Next
        Dim Namen As New Dictionary(Of Integer, String) From {{0, ST_0}, {1, ST_1 & "/" & ST_8}, {2, ST_2}, {3, ST_3}, {4, ST_4 & "/" & ST_5}, {6, ST_6}, {7, ST_7}, {10, "Sondersymbol"}}
        Dim Bedarf As New Dictionary(Of Integer, Integer), Fehlt As New Dictionary(Of Integer, Integer)
        For Each Bereich As Integer In Namen.Keys
            Bedarf(Bereich) = 0
            Fehlt(Bereich) = 0
            ' Range 10 is listed in Namen but has no queue, so it gets no row in DGV_Haben.
            If Frei.ContainsKey(Bereich) Then DGV_Haben.Rows.Add(Frei(Bereich).Count.ToString, "", Namen(Bereich))
        Next

        Übertrag = True
        'die Felder sind nach ihrer Lage in der Symbolfläche nummeriert; leere Felder fehlen in der .SGE
        Dim Felder As Integer = CInt(Val(XMLRead(LetzteVorlage, "Einstellungen", "Spalten", "1")) * Val(XMLRead(LetzteVorlage, "Einstellungen", "Zeilen", "1")))
        ' Fields are numbered from 1 to columns times rows. With 4 columns and 3 rows, the groups
        ' Symbolnummer1 to Symbolnummer12 are read, and those without a File entry are skipped.
        For nr As Integer = 1 To Felder
            Dim Gruppe As String = "Symbolnummer" & nr.ToString
            Dim Datei As String = XMLRead(LetzteVorlage, Gruppe, "File", "")
            If Datei = "" Then Continue For
            Dim Typ As Integer = CInt(XMLRead(LetzteVorlage, Gruppe, "Type", "0"))
            ' The array turns the field type into its range. For example, type 5 reads index 5,
            ' which holds 4, so it draws from the same queue as type 4.
            Dim Bereich As Integer = {0, 1, 2, 3, 4, 4, 6, 7, 1, -1, 10}(Typ)
            Dim Ziel As Integer = -1
            ' Type 10 fields keep their stored Manuell number, which is accepted only if it is
            ' free in the table. Other types take the next free number of their range, or keep -1
            ' when that queue is empty.
            If Typ = 10 Then
                Dim Manuell As Integer = CInt(XMLRead(LetzteVorlage, Gruppe, "Manuell", "-1"))
                If Freie.Contains(Manuell) Then Ziel = Manuell
            ElseIf Frei(Bereich).Count > 0 Then
                Ziel = Frei(Bereich).Dequeue()
            End If
            Bedarf(Bereich) += 1
            ' Column 5 holds the file and column 6 the target number, and ButtonÜbertrag_Click
            ' reads both back. Image 0 of ImageListÜbertrag marks a found target and image 1 a
            ' missing one.
            Dim Zeile As Integer = DGV_Übertrag.Rows.Add(nr.ToString, ImageListÜbertrag.Images(If(Ziel > -1, 0, 1)), XMLRead(LetzteVorlage, Gruppe, "Zeile", ""),
                                                         XMLRead(LetzteVorlage, Gruppe, "Spalte", ""), Typ.ToString, Datei, If(Ziel > -1, Ziel.ToString, ""))
            DGV_Übertrag.Rows(Zeile).Cells(7).Value = Zellbild(LetzterVorlagenpfad & Datei)
            DGV_Übertrag.Rows(Zeile).Cells(8).Value = XMLRead(LetzteVorlage, Gruppe, "Outputs", "0")
            ' A single field without a target blocks the whole transfer and is counted in Fehlt,
            ' which marks its range red.
            If Ziel = -1 Then
                Übertrag = False
                Fehlt(Bereich) += 1
                DGV_Übertrag.Rows(Zeile).DefaultCellStyle.ForeColor = Color.Red
            End If
        Next

        ' Example: three fields of range 2 against two free numbers leave the third field red,
        ' DGV_Soll shows 3 in red and DGV_Haben shows 2.
        For Each Bereich As Integer In Namen.Keys
            If Bedarf(Bereich) > 0 Then
                Dim Zeile As Integer = DGV_Soll.Rows.Add(Bedarf(Bereich).ToString, "", Namen(Bereich))
                If Fehlt(Bereich) > 0 Then
                    DGV_Soll.Rows(Zeile).DefaultCellStyle.ForeColor = Color.Red
                End If
            End If
        Next
        Label5.Text = If(Übertrag, "Symbolgruppe benötigt:", "Symbolgruppe benötigt (rot: fehlt in der Tabelle):")
        ' The button is enabled only when every field has a target and wdpAktiv is False.
        ButtonÜbertrag.Enabled = Übertrag And Not wdpAktiv
    End Sub

    ''' <summary>Grundbild (28 px) einer gespeicherten Symboldatei.</summary>
    Private Function Zellbild(ByVal Datei As String) As Image
        ' A missing file yields an empty 28 by 28 bitmap instead of an error.
        Dim Bild As New Bitmap(28, 28)
        If File.Exists(Datei) Then
            ' Copies the unscaled 28 by 28 tile that starts at x = 120 of the stored image. The
            ' Using block releases the source image after the copy.
            Using Quelle As Image = Image.FromFile(Datei), g As Graphics = Graphics.FromImage(Bild)
                g.DrawImage(Quelle, New Rectangle(0, 0, 28, 28), New Rectangle(120, 0, 28, 28), GraphicsUnit.Pixel)
            End Using
        End If
        Return Bild
    End Function

    Private Sub ButtonÜbertrag_Click(sender As Object, e As EventArgs) Handles ButtonÜbertrag.Click
        Dim Tabelle As String = Symbolpfad(CB_Usertabellen.SelectedIndex + 1)
        ' The folder name of LetzterVorlagenpfad loses its first four characters, so a folder
        ' named SGE_Test gives Test and the history file SGE_Test.VSG.
        Dim Gruppe As String = Path.GetFileName(Backslash(LetzterVorlagenpfad, False)).Substring(4)
        Dim Verlauf As String = Backslash(Verlaufordner, True) & "SGE_" & Gruppe & ".VSG"
        Dim Frage As String = MB_übertragen4
        ' A stored Time for this table means the group was transferred to it before, so the longer
        ' three-line question is asked.
        If XMLRead(Verlauf, Tabelle, "Time", "") > "" Then Frage = MB_übertragen1 & vbNewLine & MB_übertragen2 & vbNewLine & MB_übertragen3
        If MessageBox.Show(Me, Frage, TE_Programname, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        Cursor = Cursors.WaitCursor
        ' The same Zeit names the backup through Dateistempel and is written as Time into the
        ' history, which links the two.
        Dim Zeit As String = DateTime.Now.ToString
        ' The backup is made before Uebertragen changes anything.
        BackupTabelle(Dateistempel(Zeit))
        ' The loop below adds one step per grid row. ProgBar stops at Maximum, so extra steps
        ' cannot overflow it.
        ProgressBar1.Maximum = 5 + DGV_Übertrag.RowCount
        ProgressBar1.Value = 0
        ProgressBar1.Visible = True
        Uebertragen()

        Dim Name As String = XMLRead(LetzteVorlage, "Symbolgruppe", "Gruppenname", Gruppe)
        XMLWrite(Verlauf, Tabelle, "Time", Zeit)
        For Each Zeile As DataGridViewRow In DGV_Übertrag.Rows
            ' CInt does not meet an empty target here, because the button is only enabled when
            ' every row has one.
            Dim Nummer As Integer = CInt(Zeile.Cells(6).Value)
            Dim Datei As String = CStr(Zeile.Cells(5).Value)
            ' Marks the number as used in the table and stores the group name plus the symbol file
            ' name as its remark. The history maps each file to its number.
            XMLWrite(NameDAT_Datei(CB_Usertabellen.SelectedIndex + 1), Symbolgruppe(Nummer), "Frei", "0")
            XMLWrite(NameDAT_Datei(CB_Usertabellen.SelectedIndex + 1), Symbolgruppe(Nummer), "Bemerkung", Name & " " & Path.GetFileNameWithoutExtension(Datei))
            XMLWrite(Verlauf, Tabelle, Datei, Nummer.ToString)
            ProgBar()
        Next
        ProgressBar1.Visible = False
        Cursor = Cursors.Default
        MessageBox.Show(Me, MB_übertragen5, TE_Programname, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Rebuilds the grids so they show the table as it is after the transfer.
        Pruefe_Uebertrag()
    End Sub

    ''' <summary>Sichert den Ordner der gewählten Tabelle in den Ordner Backup neben ihr, mit der Endung im Namen.</summary>
    Private Sub BackupTabelle(ByVal Endung As String)
        Dim Tabelle As String = Symbolpfad(CB_Usertabellen.SelectedIndex + 1)
        ' The copy goes into a Backup folder beside the table folder and is named after the table
        ' plus the suffix.
        Dim Ziel As String = Backslash(Path.GetDirectoryName(Tabelle), True) & "Backup" & Path.DirectorySeparatorChar & Path.GetFileName(Tabelle) & Endung
        ' True overwrites any files already present in that target.
        My.Computer.FileSystem.CopyDirectory(Tabelle, Ziel, True)
    End Sub

    Private Sub ProgBar()
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value += 1
    End Sub

End Class
