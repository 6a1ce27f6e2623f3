''' <summary>
''' Drives the image page of Hauptfenster through its real controls and dialogs. Each Fact resets
''' the program with Neues_Hauptprogramm, opens the main form, sets the cell grid through
''' NumericUD_X and NumericUD_Y, loads a generated PNG through the file dialog with Bild_laden, then
''' checks preview bitmaps, counters, the type picture or the saved template, and closes the form in
''' Finally. Cells are 28 px wide in the 28 preview and 12 px in the 12 preview, so (42, 14) is the
''' centre of cell (1, 0) and (18, 6) its counterpart at 12 px.
''' </summary>
Public Class BildTests

    ''' <summary>Bild 56 x 28: links rot, rechts blau, also zwei Felder à 28 px mit Bilddaten.</summary>
    Public Shared Function Testbild() As String
        ' Two 28 px cells side by side: red in cell (0, 0), blue in cell (1, 0).
        Return Testbild(56, 28, Sub(g)
                                    g.FillRectangle(Brushes.Red, 0, 0, 28, 28)
                                    g.FillRectangle(Brushes.Blue, 28, 0, 28, 28)
                                End Sub)
    End Function

    ''' <summary>Durchsichtiges Bild Breite x Höhe, auf das Zeichnen malt, als PNG-Datei.</summary>
    Public Shared Function Testbild(ByVal Breite As Integer, ByVal Höhe As Integer, ByVal Zeichnen As Action(Of Graphics)) As String
        'eigener Ordner: Monos Dateidialog macht Vorschaubilder aller Bilder im Ordner und hängt, wenn er währenddessen schließt
        Dim Datei As String = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "sge_bild_" & Guid.NewGuid().ToString("N"))).FullName, "Bild.png")
        ' A new Bitmap starts fully transparent, so every pixel Zeichnen leaves alone carries no
        ' image data.
        Using Bild As New Bitmap(Breite, Höhe), g As Graphics = Graphics.FromImage(Bild)
            Zeichnen(g)
            Bild.Save(Datei, Imaging.ImageFormat.Png)
        End Using
        Return Datei
    End Function

    ''' <summary>Lädt ein Bild über den Dialog in Bild Nummer.</summary>
    Public Shared Sub Bild_laden(ByVal form As Hauptfenster, ByVal Datei As String)
        ' The preset file name is what the open dialog returns when Mit_Dialogen confirms it with
        ' OK.
        form.OpenFileDialog1.FileName = Datei
        Mit_Dialogen(Sub() form.ButtonMA1_Load.PerformClick(), AddressOf OK)
    End Sub

    <Fact>
    Public Sub Bild_laden_ergibt_Vorschau_und_Felder_mit_Bilddaten()
        Neues_Hauptprogramm()
        Dim form As Hauptfenster = Hauptfenster_starten()
        Try
            ' A 2 x 2 grid with a 56 x 28 image: only the top row gets image data, which the
            ' counter "(2)" and the silver lower row confirm.
            form.NumericUD_X.Value = 2
            form.NumericUD_Y.Value = 2
            Bild_laden(form, Testbild())
            Assert.True(form.PBoxOriginal1.Image IsNot Nothing)
            Dim v28 As Bitmap = CType(form.PBoxMA1_28.Image, Bitmap), v12 As Bitmap = CType(form.PBoxMA1_12.Image, Bitmap)
            Assert.Equal(Color.Red.ToArgb, v28.GetPixel(14, 14).ToArgb)
            Assert.Equal(Color.Blue.ToArgb, v28.GetPixel(42, 14).ToArgb)
            Assert.Equal(Color.Blue.ToArgb, v12.GetPixel(18, 6).ToArgb)
            'untere Zeile ohne Bild: Hintergrundfarbe, keine Bilddaten
            Assert.Equal(Color.Silver.ToArgb, v28.GetPixel(14, 42).ToArgb)
            Assert.Contains("(2)", form.CBox_Abwahl.Text)
            Assert.Equal("leer (2)", form.LabelSymbolartLeer_2.Text)
            Assert.True(form.TS_Button_Save.Enabled)
        Finally
            form.Close()
        End Try
    End Sub

    ''' <summary>Öffnet das Kontextmenü von PBoxSymbolart über Feld (Spalte, Zeile) und wählt Eintrag.</summary>
    Public Shared Sub Typ_setzen(ByVal form As Hauptfenster, ByVal Spalte As Integer, ByVal Zeile As Integer, ByVal Eintrag As ToolStripMenuItem)
        ' OnMouseDown is protected, so it is called through reflection; the point lies 10 px
        ' inside the cell, e.g. Spalte 1, Zeile 0 gives (38, 10).
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(form.PBoxSymbolart,
            {New MouseEventArgs(MouseButtons.Right, 1, Spalte * 28 + 10, Zeile * 28 + 10, 0)})
        Eintrag.PerformClick()
    End Sub

    <Fact>
    Public Sub Typ_aus_dem_Kontextmenue_wird_gezeichnet_und_gezaehlt()
        Neues_Hauptprogramm()
        Dim form As Hauptfenster = Hauptfenster_starten()
        Try
            form.NumericUD_X.Value = 2
            Bild_laden(form, Testbild())
            ' In a two-column grid cell (1, 0) is Symboltyp(2); the asserts bear out the numbering
            ' Zeile * X + Spalte + 1.
            Typ_setzen(form, 1, 0, form.ToolStripMenuItem2)
            Assert.Equal(1, Init.Symboltyp(2))
            Assert.Equal(Color.Yellow.ToArgb, CType(form.PBoxSymbolart.Image, Bitmap).GetPixel(42, 14).ToArgb)
            Assert.Equal("RMmFS (1)", form.LabelSymbolartRM_2.Text)
            Assert.Equal("ES (1)", form.LabelSymbolartES_2.Text)
            'ganze Zeile wie dieses Feld, dann alle gesperrt und Sperren wieder aufgehoben
            Typ_setzen(form, 1, 0, form.ToolStripMenuItem22)
            Assert.Equal(1, Init.Symboltyp(1))
            Typ_setzen(form, 0, 0, form.ToolStripMenuItem21)
            Assert.False(form.TS_Button_Save.Enabled)
            Typ_setzen(form, 0, 0, form.ToolStripMenuItem24)
            ' Index 0 is skipped because the types are counted from 1.
            Assert.True(Init.Symboltyp.Skip(1).All(Function(t) t = 0))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Text_1_an_getippter_Position_ohne_Bild_darunter_zaehlt_als_Inhalt_und_wird_gespeichert()
        Neues_Hauptprogramm()
        Dim form As Hauptfenster = Hauptfenster_starten()
        Try
            ' A 5 x 3 grid: the image fills only cells 0 and 1 of the top row, so cell (0, 1)
            ' holds nothing but the text.
            form.NumericUD_X.Value = 5
            form.NumericUD_Y.Value = 3
            Bild_laden(form, Testbild())
            'Text in Zeile 2, Spalte 1, wo Bild 1 keine Pixel hat
            Mit_Dialogen(Sub() form.Button_Load_Text1.PerformClick(),
                Sub(f)
                    Dim d As Text_im_Bild = CType(f, Text_im_Bild)
                    d.TextBox_Text.Text = "XX"
                    d.NumericUpDown_Größe.Value = 16
                    'getippt, ohne das Feld zu verlassen
                    d.NumericUpDown_X.Text = "2"
                    d.NumericUpDown_Y.Text = "30"
                    d.CheckBox_Fett.Checked = True
                    d.ComboBox_Schrift.Text = FontFamily.GenericSansSerif.Name
                    d.Button_OK.PerformClick()
                End Sub)
            Assert.Equal("XX", Init.Text1)
            Dim v28 As Bitmap = CType(form.PBoxMA1_28.Image, Bitmap)
            ' Scans cell (0, 1) of the 28 preview, x 0 to 27 and y 28 to 55, for a dark text
            ' pixel; the silver background has red 192 and cannot match.
            Assert.Contains(Enumerable.Range(0, 28).SelectMany(Function(x) Enumerable.Range(28, 28).Select(Function(y) v28.GetPixel(x, y))), Function(c) c.R < 100)
            Assert.Contains("(3)", form.CBox_Abwahl.Text)
            Assert.Equal(Color.LightGreen.ToArgb, CType(form.PBoxSymbolart.Image, Bitmap).GetPixel(14, 42).ToArgb)
            form.TextBoxSymbolname.Text = "Text"
            Mit_Dialogen(Sub() form.TS_Button_Save.PerformClick(), AddressOf OK)
            ' The text cell (0, 1) is number 1 * 5 + 0 + 1 = 6, its file named with one-based row
            ' and column; number 11, cell (0, 2), gets no file.
            Assert.Equal("Text_Ze2_Sp1_ES.PNG", XMLRead(Init.LetzteVorlage, "Symbolnummer6", "File", ""))
            Assert.Equal("", XMLRead(Init.LetzteVorlage, "Symbolnummer11", "File", ""))
        Finally
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Spiegeln_bringt_ein_Pixel_auf_die_andere_Seite()
        Neues_Hauptprogramm()
        Dim form As Hauptfenster = Hauptfenster_starten()
        Try
            form.NumericUD_X.Value = 2
            form.NumericUD_Y.Value = 2
            ' A 56 x 56 image that is red only in cell (0, 0).
            Bild_laden(form, Testbild(56, 56, Sub(g) g.FillRectangle(Brushes.Red, 0, 0, 28, 28)))
            form.Button_MirHorrizontal.PerformClick()
            ' Horizontal mirroring moves the red to cell (1, 0) in both the original and the 28
            ' preview.
            Assert.Equal(Color.Red.ToArgb, CType(form.PBoxOriginal1.Image, Bitmap).GetPixel(42, 14).ToArgb)
            Assert.Equal(Color.Red.ToArgb, CType(form.PBoxMA1_28.Image, Bitmap).GetPixel(42, 14).ToArgb)
            form.Button_MirVertikal.PerformClick()
            ' After the vertical mirror as well, the red sits in cell (1, 1) and cell (0, 0) is
            ' transparent; (18, 18) is the centre of cell (1, 1) in the 12 preview.
            Assert.Equal(Color.Red.ToArgb, CType(form.PBoxOriginal1.Image, Bitmap).GetPixel(42, 42).ToArgb)
            Assert.Equal(0, CType(form.PBoxOriginal1.Image, Bitmap).GetPixel(14, 14).A)
            Assert.Equal(Color.Red.ToArgb, CType(form.PBoxMA1_12.Image, Bitmap).GetPixel(18, 18).ToArgb)
        Finally
            form.Close()
        End Try
    End Sub

End Class
