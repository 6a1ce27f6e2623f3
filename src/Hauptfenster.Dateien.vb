Imports System.IO
Imports System.IO.Compression

Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form
    'Partielles Formular - Symbolgruppen öffnen, neu, zuletzt geöffnete, Export und Import, Sondersymbole

    ''' <summary>
    ''' Lädt eine gespeicherte Symbolgruppe (.SGE): Einstellungen, Typen, Symbolnummern und Ausgänge,
    ''' Texte 1 bis 4, Bilder 1 bis 4 aus ihrem Ordner, Kategorie und Notiz.
    ''' </summary>
    Private Sub SymboleLaden(ByVal Datei As String)
        ' The folder of the group file, passed through Backslash with True; the image file names
        ' read below are appended straight to it, so it has to end with a separator.
        Dim Ordner As String = Backslash(Path.GetDirectoryName(Datei), True)
        ' While StopRefresh is set, CB_Kategorie_TextChanged does not mark the group as changed,
        ' so filling the controls from the file does not count as an edit; it is released at the
        ' end of loading.
        StopRefresh = True
        ' Val reads the leading number, so the default "1" gives 1 when the key is missing and a
        ' non-numeric entry gives 0.
        NumericUD_Y.Value = CDec(Val(XMLRead(Datei, "Einstellungen", "Zeilen", "1")))
        NumericUD_X.Value = CDec(Val(XMLRead(Datei, "Einstellungen", "Spalten", "1")))
        ComboBoxColor.Text = XMLRead(Datei, "Einstellungen", "Hintergrundfarbe", "Standard")
        TextBoxSymbolname.Text = XMLRead(Datei, "Einstellungen", "Symbolname", "")
        ' A missing key falls back to "Linie", and any unknown value selects the dot grid.
        Select Case XMLRead(Datei, "Einstellungen", "Gitterart", "Linie")
            Case "Off" : RButtonGitter_Off.Checked = True
            Case "Linie" : RButtonGitter_Linie.Checked = True
            Case Else : RButtonGitter_Punkte.Checked = True
        End Select
        ' A missing or unknown colour selects white.
        Select Case XMLRead(Datei, "Einstellungen", "Gitterfarbe", "weiss")
            Case "rot" : RButtonGitter_rot.Checked = True
            Case "schwarz" : RButtonGitter_schwarz.Checked = True
            Case Else : RButtonGitter_weiss.Checked = True
        End Select
        ' A missing or unknown alignment selects top left (OL).
        Select Case XMLRead(Datei, "Einstellungen", "Ausrichtung", "OL")
            Case "OR" : RButtonOR.Checked = True
            Case "UL" : RButtonUL.Checked = True
            Case "UR" : RButtonUR.Checked = True
            Case "ZE" : RButtonZentriert.Checked = True
            Case Else : RButtonOL.Checked = True
        End Select
        ' There are 64 cells, numbered 1 to 64. The defaults match the reset menu commands below:
        ' type 0, manual number -1 (none) and output 0. The keys "Outputs_n" fill Koordinaten.
        For i As Integer = 1 To 64
            Symboltyp(i) = CInt(Val(XMLRead(Datei, "Einstellungen", "Symboltyp" & i.ToString, "0")))
            SyNrManuell(i) = CInt(Val(XMLRead(Datei, "Einstellungen", "SymbolnummerManuell" & i.ToString, "-1")))
            Koordinaten(i) = CInt(Val(XMLRead(Datei, "Einstellungen", "Outputs_" & i.ToString, "0")))
        Next
        ' The current mode is passed as the default, so a file without this key leaves the expert
        ' mode as it is. Only the exact text "True" switches it on, and any other value switches
        ' it off.
        Expertenmodus = XMLRead(Datei, "Einstellungen", "Expertenmodus", Expertenmodus.ToString) = "True"

        ' Collects the font names that are not installed on this system, so they can be reported
        ' together in one message after loading.
        Dim Fehlend As New List(Of String)
        Text_laden(Datei, 1, Text1, Textposition1_X, Textposition1_Y, Textwinkel1, Textfarbe1, Textfontname1, Textgröße1, Textfett1, Textunterstrichen1, Textdurchgestrichen1, Textkursiv1, Fehlend)
        Text_laden(Datei, 2, Text2, Textposition2_X, Textposition2_Y, Textwinkel2, Textfarbe2, Textfontname2, Textgröße2, Textfett2, Textunterstrichen2, Textdurchgestrichen2, Textkursiv2, Fehlend)
        Text_laden(Datei, 3, Text3, Textposition3_X, Textposition3_Y, Textwinkel3, Textfarbe3, Textfontname3, Textgröße3, Textfett3, Textunterstrichen3, Textdurchgestrichen3, Textkursiv3, Fehlend)
        Text_laden(Datei, 4, Text4, Textposition4_X, Textposition4_Y, Textwinkel4, Textfarbe4, Textfontname4, Textgröße4, Textfett4, Textunterstrichen4, Textdurchgestrichen4, Textkursiv4, Fehlend)

        ' Each of the four images is cleared first, so a missing entry or missing file does not
        ' leave the previous group's picture behind. The file is copied into a new Bitmap and the
        ' source is disposed, so the image file is not held open.
        For Nummer As Integer = 1 To 4
            Dim Bild As String = XMLRead(Datei, "Symbolbild", "Bild" & Nummer.ToString, "")
            Originalbild(Nummer).Image = Nothing
            If Bild > "" AndAlso File.Exists(Ordner & Bild) Then
                Using Quelle As Image = Image.FromFile(Ordner & Bild)
                    Originalbild(Nummer).Image = New Bitmap(Quelle)
                End Using
            End If
        Next
        ' The flags record which of the four original picture boxes holds an image after loading.
        Pic1 = PBoxOriginal1.Image IsNot Nothing : Pic2 = PBoxOriginal2.Image IsNot Nothing
        Pic3 = PBoxOriginal3.Image IsNot Nothing : Pic4 = PBoxOriginal4.Image IsNot Nothing

        CB_Kategorie.Text = XMLRead(Datei, "Symbolgruppe", "Kategorie", "")
        TextBoxNotiz.Text = XMLRead(Datei, "Symbolgruppe", "Notiz", "")
        ' These two values are what Export zips and what the status bar shows as the loaded group.
        LetzteVorlage = Datei
        LetzterVorlagenpfad = Ordner
        ' Refresh is released only after every control has been set, and ChangeSymbol is then
        ' cleared, so the freshly loaded group counts as unchanged.
        StopRefresh = False
        ChangeSymbol = False

        ' Fonts are listed only for texts that are not empty. Those texts have already been
        ' switched to Arial.
        If Fehlend.Count > 0 Then
            MessageBox.Show(Me, MB_TTFont_noexist1 & vbNewLine & String.Join(", ", Fehlend) & vbNewLine & MB_TTFont_noexist2, TE_Programname, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Neu_zeichnen()
    End Sub

    ''' <summary>
    ''' Fills one of the four text blocks through its ByRef arguments from the XML group
    ''' "SymboltextMA" plus n. For example, n=2 reads keys such as "Text2" and "Textposition2_X"
    ''' from group "SymboltextMA2". A missing key takes the default given here.
    ''' </summary>
    Private Sub Text_laden(ByVal Datei As String, ByVal n As Integer, ByRef Text As String, ByRef X As Single, ByRef Y As Single, ByRef Winkel As Single,
                           ByRef Farbe As Color, ByRef Fontname As String, ByRef Größe As Single, ByRef Fett As Boolean, ByRef Unterstrichen As Boolean,
                           ByRef Durchgestrichen As Boolean, ByRef Kursiv As Boolean, ByVal Fehlend As List(Of String))
        Dim Gruppe As String = "SymboltextMA" & n.ToString
        Text = XMLRead(Datei, Gruppe, "Text" & n, "")
        X = CSng(Val(XMLRead(Datei, Gruppe, "Textposition" & n & "_X", "0")))
        Y = CSng(Val(XMLRead(Datei, Gruppe, "Textposition" & n & "_Y", "0")))
        Winkel = CSng(Val(XMLRead(Datei, Gruppe, "Textwinkel" & n, "0")))
        ' The colour is stored as a signed ARGB integer. When the key is missing, the default is
        ' black's ARGB value as text.
        Farbe = Color.FromArgb(CInt(Val(XMLRead(Datei, Gruppe, "Textfarbe" & n, Color.Black.ToArgb.ToString))))
        Fontname = XMLRead(Datei, Gruppe, "Textfontname" & n, "Arial")
        ' An unavailable font is replaced by Arial. It is reported only when its text is not
        ' empty, because an empty text draws nothing.
        If Not SystemFontExists(Fontname) Then
            If Text > "" Then Fehlend.Add(Fontname)
            Fontname = "Arial"
        End If
        ' A missing size defaults to 20.
        Größe = CSng(Val(XMLRead(Datei, Gruppe, "Textgroesse" & n, "20")))
        Fett = XMLRead(Datei, Gruppe, "Textfett" & n, "False") = "True"
        Unterstrichen = XMLRead(Datei, Gruppe, "Textunterstrichen" & n, "False") = "True"
        Durchgestrichen = XMLRead(Datei, Gruppe, "Textdurchgestrichen" & n, "False") = "True"
        Kursiv = XMLRead(Datei, Gruppe, "Textkursiv" & n, "False") = "True"
    End Sub

    ''' <summary>
    ''' One handler serves both the category box and the note box. It always copies both texts into
    ''' the fields, but it marks the group as changed only outside of loading.
    ''' </summary>
    Private Sub CB_Kategorie_TextChanged(sender As Object, e As EventArgs) Handles CB_Kategorie.TextChanged, TextBoxNotiz.TextChanged
        Kategorie = CB_Kategorie.Text
        NotizInhalt = TextBoxNotiz.Text
        If Not StopRefresh Then ChangeSymbol = True
    End Sub

    Private Sub TS_Button_New_Click(sender As Object, e As EventArgs) Handles TS_Button_New.Click
        ' Only when there are unsaved changes does it ask, and No keeps the current group.
        If ChangeSymbol AndAlso MessageBox.Show(Me, Neu_1, TE_Programname, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        SymboleNeu()
    End Sub

#Region "Öffnen und zuletzt geöffnete Symbolgruppen"

    ''' <summary>Füllt das Menü von TS_SplitButton_Load mit den zuletzt geöffneten Symbolgruppen.</summary>
    Private Sub Refresh_LastFiles()
        ' The menu is rebuilt from scratch on each call. Each recent file gets an entry whose Tag
        ' holds the full path for Zuletzt_geöffnet_Click, followed by a separator, an "open" entry
        ' and a "clear list" entry.
        TS_SplitButton_Load.DropDownItems.Clear()
        For Each Datei As FileInfo In _LastFiles.GetLastFiles(_Datafile.FullName)
            Dim Eintrag As ToolStripItem = TS_SplitButton_Load.DropDownItems.Add(Path.GetFileNameWithoutExtension(Datei.Name))
            Eintrag.Tag = Datei.FullName
            Eintrag.ToolTipText = Datei.FullName
            AddHandler Eintrag.Click, AddressOf Zuletzt_geöffnet_Click
        Next
        TS_SplitButton_Load.DropDownItems.Add(New ToolStripSeparator())
        AddHandler TS_SplitButton_Load.DropDownItems.Add(VL_2 & " …").Click, AddressOf TS_SplitButton_Load_ButtonClick
        ' Clearing the stored list also rebuilds the menu right away, so only the separator and
        ' the two fixed entries remain.
        AddHandler TS_SplitButton_Load.DropDownItems.Add("Liste leeren").Click, Sub()
                                                                                   _LastFiles.ClearLastFiles(_Datafile.FullName)
                                                                                   Refresh_LastFiles()
                                                                               End Sub
    End Sub

    ''' <summary>
    ''' The group is loaded first, and only then is the path added to the recent list and the menu
    ''' rebuilt. Saying No to the unsaved-changes question therefore leaves the list unchanged too.
    ''' </summary>
    Private Sub Symbolgruppe_öffnen(ByVal Datei As String)
        If ChangeSymbol AndAlso MessageBox.Show(Me, VL_1, TE_Programname, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        SymboleLaden(Datei)
        _LastFiles.AddFileToList(Datei, _Datafile.FullName)
        Refresh_LastFiles()
    End Sub

    Private Sub Zuletzt_geöffnet_Click(sender As Object, e As EventArgs)
        ' The Tag holds the full path that Refresh_LastFiles stored.
        Symbolgruppe_öffnen(CStr(CType(sender, ToolStripItem).Tag))
    End Sub

    Private Sub TS_SplitButton_Load_ButtonClick(sender As Object, e As EventArgs) Handles TS_SplitButton_Load.ButtonClick
        OpenFileDialog1.Title = VL_2
        OpenFileDialog1.Filter = "Symbolgruppen|*.SGE"
        OpenFileDialog1.InitialDirectory = Symbolgruppenordner
        'der Dialog dient auch den Bildern; ein behaltener Dateiname ginge dem Ordner vor
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then Symbolgruppe_öffnen(OpenFileDialog1.FileName)
    End Sub

#End Region

#Region "Export und Import"

    Private Sub TS_Button_Export_Click(sender As Object, e As EventArgs) Handles TS_Button_Export.Click
        FolderBrowserDialog1.Description = Exp_1
        If FolderBrowserDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        ' The archive is named after the folder of the loaded group. For example, a group folder
        ' ending in "Bahnhof" becomes "Bahnhof.zip" in the chosen folder.
        Dim Name As String = Path.GetFileName(Backslash(LetzterVorlagenpfad, False))
        Dim Archiv As String = Backslash(FolderBrowserDialog1.SelectedPath, True) & Name & ".zip"
        ' An existing archive is never overwritten; the export stops with a message instead.
        If File.Exists(Archiv) Then
            MessageBox.Show(Me, Imp_0 & Name & " " & Exp_3, TE_Programname, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The whole group folder is packed, including the image files that sit next to the .SGE
        ' file.
        ZipFile.CreateFromDirectory(Backslash(LetzterVorlagenpfad, False), Archiv)
        MessageBox.Show(Me, Imp_0 & Name & " " & Exp_2, TE_Programname, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub TS_Button_Import_Click(sender As Object, e As EventArgs) Handles TS_Button_Import.Click
        OpenFileDialog1.Title = Imp_2
        OpenFileDialog1.Filter = Imp_3
        OpenFileDialog1.FileName = ""
        If OpenFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        ' The target folder inside Symbolgruppenordner is named after the archive without its
        ' extension.
        Dim Name As String = Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
        Dim Ziel As String = Backslash(Symbolgruppenordner, True) & Name
        Dim SGE As String = Nothing
        Try
            Using Archiv As ZipArchive = ZipFile.OpenRead(OpenFileDialog1.FileName)
                ' Takes the first entry ending in ".SGE", in any letter case. Its FullName can
                ' include a subfolder, which is later appended to the target folder, so the path
                ' still resolves after extraction.
                SGE = Archiv.Entries.Select(Function(x) x.FullName).FirstOrDefault(Function(x) x.EndsWith(".SGE", StringComparison.OrdinalIgnoreCase))
            End Using
        Catch ex As InvalidDataException
            'keine Zip-Datei: gilt wie ein Archiv ohne Symbolgruppe
        End Try
        ' An archive without a group is rejected before anything else. An existing target folder
        ' is never overwritten, so nothing is extracted in either case.
        If SGE Is Nothing Then
            MessageBox.Show(Me, Imp_4, TE_Programname, MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf Directory.Exists(Ziel) Then
            MessageBox.Show(Me, Imp_0 & Name & " " & Imp_6, TE_Programname, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ZipFile.ExtractToDirectory(OpenFileDialog1.FileName, Ziel)
            MessageBox.Show(Me, Imp_0 & Name & " " & Imp_1, TE_Programname, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Opening goes through Symbolgruppe_öffnen, so the unsaved-changes question and the
            ' recent-file list apply here as well.
            Symbolgruppe_öffnen(Backslash(Ziel, True) & SGE)
        End If
    End Sub

#End Region

#Region "Sondersymbole im Expertenmodus"

    Private Sub SondersymbolToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SondersymbolToolStripMenuItem.Click
        ' Sets the clicked cell to type 10 and passes the cell to the manual-number dialog. If
        ' that cell keeps the manual number -1, Prüfung_vor_Speichern refuses to save.
        Symboltyp(KlickZelle) = 10
        Symbolnummer = KlickZelle
        SymNumManuell.ShowDialog(Me)
        ' The group is marked as changed whatever the dialog returns.
        ChangeSymbol = True
        Neu_zeichnen()
    End Sub

    Private Sub AlleSymbolnummernLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlleSymbolnummernLöschenToolStripMenuItem.Click
        ' -1 is the same "no manual number" value that loading uses as its default. After this,
        ' every type-10 cell blocks saving.
        For i As Integer = 1 To 64
            SyNrManuell(i) = -1
        Next
        ChangeSymbol = True
        Neu_zeichnen()
    End Sub

    Private Sub AlleKoordinatenLöschenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlleKoordinatenLöschenToolStripMenuItem.Click
        ' 0 is the same default that loading gives to missing "Outputs_" entries.
        For i As Integer = 1 To 64
            Koordinaten(i) = 0
        Next
        ChangeSymbol = True
        Neu_zeichnen()
    End Sub

#End Region

End Class
