Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form
    'Partielles Formular - Bilder zu Symbolen: Bilder 1 bis 4, Vorschau, Gitter und Symboltypen

    Private Const Zellgröße As Integer = 28
    'Farben der Symboltypen 0 bis 10 in PBoxSymbolart und der Legende; leere Felder rot, Felder außerhalb der Symbolfläche grau
    Private ReadOnly Typfarben() As Color = {Color.LightGreen, Color.Yellow, Color.Orange, Color.Cyan, Color.Violet, Color.Pink,
                                             Color.SandyBrown, Color.DeepSkyBlue, Color.Khaki, Color.DimGray, Color.Gold}
    Private ReadOnly Farbe_leer As Color = Color.Red
    Private ReadOnly Farbe_NC As Color = Color.LightGray
    'Feld (Zeile * 8 + Spalte + 1), auf dem das Kontextmenü von PBoxSymbolart geöffnet wurde
    Private KlickZelle As Integer = 1
    'Anzahl der Zeilen und Spalten, in denen Felder mit Bilddaten liegen
    Private SymbolV As Integer
    Private SymbolH As Integer

    ''' <summary>
    ''' An empty box or "Standard" falls back to MyColor; any other text is taken as a colour name.
    ''' </summary>
    Private Function Hintergrundfarbe() As Color
        If ComboBoxColor.Text = "" Or ComboBoxColor.Text = "Standard" Then Return MyColor
        Return Color.FromName(ComboBoxColor.Text)
    End Function

    ''' <summary>
    ''' Lage eines Bildes in der Symbolfläche bei Größe px je Feld: bei 28 px in Originalgröße, sonst
    ''' im Verhältnis Größe / 28, ausgerichtet nach RButtonOL … RButtonZentriert.
    ''' </summary>
    Private Function Bildrechteck(ByVal Bild As Image, ByVal Größe As Integer) As RectangleF
        ' Scales the image by Größe / 28, so a 56 x 28 px image at 20 px per field becomes 40 x
        ' 20, while at 28 px it keeps its pixel size.
        Dim w As Single = Bild.Width * Größe / Zellgröße, h As Single = Bild.Height * Größe / Zellgröße
        ' Size of the whole symbol area at this scale, e.g. 3 columns at 20 px give a width of 60.
        Dim Breite As Single = NumericUD_X.Value * Größe, Höhe As Single = NumericUD_Y.Value * Größe
        Dim x As Single = 0, y As Single = 0
        ' RButtonOL sets nothing and keeps x and y at 0, the top left corner. With width 60 and w
        ' 40 the right-aligned buttons give x 20. An image wider than the area gets a negative x
        ' and overhangs on the left.
        If RButtonOR.Checked Or RButtonUR.Checked Then x = Breite - w
        If RButtonUL.Checked Or RButtonUR.Checked Then y = Höhe - h
        ' Centring overrides the other settings, so the same numbers give x 10.
        If RButtonZentriert.Checked Then x = (Breite - w) / 2 : y = (Höhe - h) / 2
        Return New RectangleF(x, y, w, h)
    End Function

    ''' <summary>
    ''' Baut aus den Bildern 1 bis 4 die Vorschauen PBoxMA1_12 … PBoxMA4_28 (ganze Symbolfläche in
    ''' 12 bis 28 px je Feld), legt die Texte 1 bis 4 darüber und ermittelt, welche Felder Bilddaten
    ''' haben. Symbol_Dateninhalt(nr) ist True für ein Feld ohne Bilddaten, das nicht gespeichert wird
    ''' (CBox_Abwahl); nr zählt die Felder zeilenweise ab 1.
    ''' </summary>
    Private Sub Bild_Symbol()
        ' A box only counts while its Pic flag is set, which Bild_setzen keeps in step with the
        ' image.
        Dim Spalten As Integer = CInt(NumericUD_X.Value), Zeilen As Integer = CInt(NumericUD_Y.Value)
        Dim Originale() As Image = {If(Pic1, PBoxOriginal1.Image, Nothing), If(Pic2, PBoxOriginal2.Image, Nothing),
                                    If(Pic3, PBoxOriginal3.Image, Nothing), If(Pic4, PBoxOriginal4.Image, Nothing)}
        ' Index g in each row matches Größen(g). Index 0 is the 28 px preview that the text
        ' comparison and Gitter use.
        Dim Vorschau()() As PictureBox = {New PictureBox() {PBoxMA1_28, PBoxMA1_24, PBoxMA1_20, PBoxMA1_16, PBoxMA1_12},
                                          New PictureBox() {PBoxMA2_28, PBoxMA2_24, PBoxMA2_20, PBoxMA2_16, PBoxMA2_12},
                                          New PictureBox() {PBoxMA3_28, PBoxMA3_24, PBoxMA3_20, PBoxMA3_16, PBoxMA3_12},
                                          New PictureBox() {PBoxMA4_28, PBoxMA4_24, PBoxMA4_20, PBoxMA4_16, PBoxMA4_12}}
        Dim Größen() As Integer = {28, 24, 20, 16, 12}
        'alle vier Bilder übereinander, ohne Hintergrund, zum Prüfen der Felder
        Dim Inhalt As New Bitmap(Spalten * Zellgröße, Zeilen * Zellgröße)

        Using gi As Graphics = Graphics.FromImage(Inhalt), Pinsel As New SolidBrush(Hintergrundfarbe())
            For b As Integer = 0 To 3
                For g As Integer = 0 To 4
                    ' Each preview is eight fields square whatever the area size. Only the area in
                    ' the top left corner gets the background; the rest stays transparent.
                    Dim Bild As New Bitmap(8 * Größen(g), 8 * Größen(g))
                    Using gr As Graphics = Graphics.FromImage(Bild)
                        gr.FillRectangle(Pinsel, 0, 0, Spalten * Größen(g), Zeilen * Größen(g))
                        If Originale(b) IsNot Nothing Then
                            ' The clip keeps an overhanging image inside the area instead of
                            ' spilling into the transparent rest of the 8 x 8 bitmap.
                            gr.SetClip(New Rectangle(0, 0, Spalten * Größen(g), Zeilen * Größen(g)))
                            gr.InterpolationMode = InterpolationMode.HighQualityBicubic
                            gr.DrawImage(Originale(b), Bildrechteck(Originale(b), Größen(g)))
                        End If
                    End Using
                    Vorschau(b)(g).Image = Bild
                Next
                ' Inhalt gets the images at 28 px without background, so only the images' own
                ' non-transparent pixels raise alpha, and a transparent source pixel leaves a
                ' field empty.
                If Originale(b) IsNot Nothing Then gi.DrawImage(Originale(b), Bildrechteck(Originale(b), Zellgröße))
            Next
        End Using

        'Texte 1 bis 4 zählen wie Bildinhalt: jedes Pixel, das ein Text an der 28-px-Vorschau ändert
        Dim Ohne_Text() As Image = Array.ConvertAll(Vorschau, Function(v) v(0).Image)
        Text1_zu_Bild1()
        Text2_zu_Bild2()
        Text3_zu_Bild3()
        Text4_zu_Bild4()
        ' Only non-empty texts are compared. Each entry pairs the image before with the image
        ' after the text, both read as Bitmap for GetPixel.
        Dim Mit_Text = Enumerable.Range(0, 4).Where(Function(b) {Text1, Text2, Text3, Text4}(b) > "").Select(Function(b) {CType(Ohne_Text(b), Bitmap), CType(Vorschau(b)(0).Image, Bitmap)}).ToArray()

        ' Spalten * Zeilen + 1 elements, so index 0 stays unused and nr runs from 1; 3 columns and
        ' 2 rows give indices 1 to 6.
        ReDim Symbol_Dateninhalt(Spalten * Zeilen)
        Anzahl_belegt = 0
        Anzahl_speichern = 0
        ' These mark which rows and columns contain at least one field with data, for SymbolV and
        ' SymbolH.
        Dim ZeileBelegt(Zeilen - 1) As Boolean, SpalteBelegt(Spalten - 1) As Boolean
        Dim nr As Integer = 0
        For Zn As Integer = 0 To Zeilen - 1
            For Sp As Integer = 0 To Spalten - 1
                nr += 1
                ' A field is occupied when any of its 28 x 28 pixels has alpha above 0 in Inhalt
                ' or was changed by a text. Feld_hat_Bilddaten stops at the first such pixel.
                Dim Belegt As Boolean = Feld_hat_Bilddaten(Function(x, y) Inhalt.GetPixel(x, y).A > 0 OrElse Mit_Text.Any(Function(t) t(0).GetPixel(x, y) <> t(1).GetPixel(x, y)), Sp, Zn)
                If Belegt Then
                    Anzahl_belegt += 1
                    ZeileBelegt(Zn) = True
                    SpalteBelegt(Sp) = True
                End If
                ' True only for an empty field while CBox_Abwahl is checked. With it unchecked,
                ' every field is kept, empty or not.
                Symbol_Dateninhalt(nr) = Not Belegt And CBox_Abwahl.Checked
                ' Symboltyp is always indexed eight fields wide, while nr counts Spalten per row.
                ' With 3 columns, the first field of row 1 is nr 4 but Symboltyp(9).
                Dim Typ As Integer = Symboltyp(Zn * 8 + Sp + 1)
                ' Counts the fields that will be stored: not deselected and of type 0 to 8, or
                ' type 10 in expert mode. Type 9 is never counted.
                If Not Symbol_Dateninhalt(nr) And (Typ < 9 Or (Typ = 10 And Expertenmodus)) Then Anzahl_speichern += 1
            Next
        Next
        Inhalt.Dispose()
        ' Counts rows with data, not their span, so data in rows 0 and 2 only gives SymbolV 2.
        SymbolV = Array.FindAll(ZeileBelegt, Function(x) x).Length
        SymbolH = Array.FindAll(SpalteBelegt, Function(x) x).Length
        CBox_Abwahl.Text = TE_CBoxLeereSymbole1 & Anzahl_belegt.ToString & TE_CBoxLeereSymbole2
        TBox_Abwahl.Text = Anzahl_speichern.ToString
    End Sub

    Private Function Feld_hat_Bilddaten(ByVal Pixel_belegt As Func(Of Integer, Integer, Boolean), ByVal Sp As Integer, ByVal Zn As Integer) As Boolean
        ' Scans the 28 x 28 pixel square of the field at column Sp, row Zn. The callback gets
        ' absolute pixel coordinates, e.g. Sp 2, Zn 1 covers x 56 to 83 and y 28 to 55.
        For x As Integer = Sp * Zellgröße To Sp * Zellgröße + Zellgröße - 1
            For y As Integer = Zn * Zellgröße To Zn * Zellgröße + Zellgröße - 1
                If Pixel_belegt(x, y) Then Return True
            Next
        Next
        Return False
    End Function

    ''' <summary>Graue Kopie eines Bildes, wie sie der erste Zustand der Typen 2 bis 7 zeigt.</summary>
    Private Function GrayScale(ByVal Bild As Image) As Image
        Dim Grau As New Bitmap(Bild.Width, Bild.Height)
        ' Each output colour channel becomes 0.3 R + 0.59 G + 0.11 B and alpha is copied, so pure
        ' red 255, 0, 0 becomes a gray of about 76 while transparency is kept.
        Dim Graumatrix As New ColorMatrix(New Single()() {New Single() {0.3, 0.3, 0.3, 0, 0}, New Single() {0.59, 0.59, 0.59, 0, 0},
                                                      New Single() {0.11, 0.11, 0.11, 0, 0}, New Single() {0, 0, 0, 1, 0}, New Single() {0, 0, 0, 0, 1}})
        Using g As Graphics = Graphics.FromImage(Grau), Attribute As New ImageAttributes()
            Attribute.SetColorMatrix(Graumatrix)
            g.DrawImage(Bild, New Rectangle(0, 0, Bild.Width, Bild.Height), 0, 0, Bild.Width, Bild.Height, GraphicsUnit.Pixel, Attribute)
        End Using
        Return Grau
    End Function

    ''' <summary>
    ''' Zeichnet die ganze Symbolgruppe mit Gitter in PBox_Anzeige und die Symboltypen der Felder in
    ''' PBoxSymbolart und zählt sie in der Legende.
    ''' </summary>
    Private Sub Gitter()
        Dim Spalten As Integer = CInt(NumericUD_X.Value), Zeilen As Integer = CInt(NumericUD_Y.Value)
        ' Copies the 28 px preview of image 1, so Bild_Symbol must have run first. Gitter_geändert
        ' relies on the last preview still being there.
        Dim Anzeige As New Bitmap(PBoxMA1_28.Image)
        ' Black or red when chosen, white otherwise.
        Dim Stift As Pen = If(RButtonGitter_schwarz.Checked, blackPen, If(RButtonGitter_rot.Checked, redPen, whitePen))
        If RButtonGitter_Punkte.Checked Then
            ' The dash pattern goes onto a clone so the shared pen stays solid for later calls.
            Stift = CType(Stift.Clone(), Pen)
            Stift.DashPattern = dashValues
        End If
        Using g As Graphics = Graphics.FromImage(Anzeige)
            If Not RButtonGitter_Off.Checked Then
                ' Lines are drawn only between fields inside the area. For example, 3 columns give
                ' vertical lines at x 28 and 56, each Zeilen * 28 long.
                For Sp As Integer = 1 To Spalten - 1
                    g.DrawLine(Stift, Sp * Zellgröße, 0, Sp * Zellgröße, Zeilen * Zellgröße)
                Next
                For Zn As Integer = 1 To Zeilen - 1
                    g.DrawLine(Stift, 0, Zn * Zellgröße, Spalten * Zellgröße, Zn * Zellgröße)
                Next
            End If
        End Using
        PBox_Anzeige.Image = Anzeige

        Dim Anzahl(12) As Integer   '0 bis 10 Typen, 11 leer, 12 außerhalb
        Dim Arten As New Bitmap(8 * Zellgröße, 8 * Zellgröße)
        Using g As Graphics = Graphics.FromImage(Arten)
            For Zn As Integer = 0 To 7
                For Sp As Integer = 0 To 7
                    Dim Art As Integer = 12
                    If Zn < Zeilen And Sp < Spalten Then
                        ' Fields outside the area stay 12. Inside, a deselected empty field shows
                        ' 11. Symbol_Dateninhalt is indexed Spalten wide here, Symboltyp eight
                        ' wide.
                        Art = If(Symbol_Dateninhalt(Zn * Spalten + Sp + 1), 11, Symboltyp(Zn * 8 + Sp + 1))
                    End If
                    ' All 64 fields are counted, so the legend counts always add up to 64.
                    Anzahl(Art) += 1
                    Using Pinsel As New SolidBrush(If(Art = 12, Farbe_NC, If(Art = 11, Farbe_leer, Typfarben(Art))))
                        g.FillRectangle(Pinsel, Sp * Zellgröße, Zn * Zellgröße, Zellgröße, Zellgröße)
                    End Using
                    g.DrawRectangle(Pens.Black, Sp * Zellgröße, Zn * Zellgröße, Zellgröße, Zellgröße)
                    ' A manual number of -1 means none, as SymboleNeu sets it. Only type 10 fields
                    ' show it.
                    If Art = 10 AndAlso SyNrManuell(Zn * 8 + Sp + 1) > -1 Then
                        g.DrawString(SyNrManuell(Zn * 8 + Sp + 1).ToString, Font, Brushes.Black, Sp * Zellgröße, Zn * Zellgröße + 7)
                    End If
                Next
            Next
        End Using
        PBoxSymbolart.Image = Arten

        ' The three arrays run in parallel by Art index 0 to 12, with the same colours as the
        ' cells above.
        Dim Felder() As Label = {LabelSymbolartES, LabelSymbolartRM, LabelSymbolartMA2, LabelSymbolartMA3, LabelSymbolartEA, LabelSymbolartDA,
                                 LabelSymbolartTa, LabelSymbolartMA4, LabelSymbolartRM2, LabelSymbolartSperren, LabelSymbolartSS, LabelSymbolartLeer, LabelSymbolartNC}
        Dim Texte() As Label = {LabelSymbolartES_2, LabelSymbolartRM_2, LabelSymbolartMA2_2, LabelSymbolartMA3_2, LabelSymbolartEA_2, LabelSymbolartDA_2,
                                LabelSymbolartTa_2, LabelSymbolartMA4_2, LabelSymbolartRM2_2, Label14, Label3, LabelSymbolartLeer_2, LabelSymbolartNC_2}
        Dim Namen() As String = {ST_0, ST_1, ST_2, ST_3, ST_4, ST_5, ST_6, ST_7, ST_8, "gesperrt", "Sondersymbol", "leer", "nicht in Bearbeitung"}
        For i As Integer = 0 To 12
            Felder(i).BackColor = If(i = 12, Farbe_NC, If(i = 11, Farbe_leer, Typfarben(i)))
            Texte(i).Text = Namen(i) & " (" & Anzahl(i).ToString & ")"
        Next
    End Sub

    ''' <summary>
    ''' Schaltet die Werkzeugleiste nach dem Zustand: etwas zu speichern, eine Symbolgruppe geladen,
    ''' eine Symboltabelle vorhanden und das Hauptprogramm nicht aktiv.
    ''' </summary>
    Private Sub Menuleiste_Refresh()
        ' A symbol table only counts while Anzahl_UT is above 0 and wdpAktiv is off. The buttons
        ' for a loaded template also need LetzteVorlage to be non-empty.
        Dim Tabelle As Boolean = Anzahl_UT > 0 And Not wdpAktiv
        ' Saving needs the symbol editor panel and at least one field to store.
        TS_Button_Save.Enabled = PanelBzS.Visible And Anzahl_speichern > 0
        TS_Button_Löschen.Enabled = LetzteVorlage > ""
        TS_Button_Export.Enabled = LetzteVorlage > ""
        TS_Button_Tabelle.Enabled = Tabelle And LetzteVorlage > ""
        TS_Button_Clear.Enabled = Tabelle
        TS_Button_Template.Enabled = Tabelle
        TS_Label_Warnung.Visible = wdpAktiv
        ToolStrip1.PerformLayout()
        ' Expert-only menu entries and their separators follow Expertenmodus.
        SondersymbolToolStripMenuItem.Visible = Expertenmodus
        AlleSymbolnummernLöschenToolStripMenuItem.Visible = Expertenmodus
        AlleKoordinatenLöschenToolStripMenuItem.Visible = Expertenmodus
        ToolStripSeparator6.Visible = Expertenmodus
        ToolStripSeparator7.Visible = Expertenmodus
    End Sub

    Private Sub Neu_zeichnen()
        ' Order matters here. Bild_Symbol fills Symbol_Dateninhalt, Anzahl_speichern and the 28 px
        ' preview that Gitter and Menuleiste_Refresh then read.
        Bild_Symbol()
        Gitter()
        Infobereich()
        Menuleiste_Refresh()
    End Sub

    ''' <summary>
    ''' Zeigt einen der vier Arbeitsbereiche; fragt vorher, wenn dabei Änderungen an der Symbolgruppe
    ''' oder an den Vorlagen verloren gehen.
    ''' </summary>
    Private Function Panel_wechseln(ByVal Ziel As Panel, ByVal Frage As String) As Boolean
        ' Only asks when switching to another panel while the visible editor panel has unsaved
        ' changes. Clicking the button of the panel already shown never asks.
        If Not Ziel.Visible AndAlso ((PanelBzS.Visible And ChangeSymbol) Or (Panel_Template.Visible And ChangeTemplate)) Then
            ' A No answer returns False and leaves every panel as it was.
            If Not Änderungen_verwerfen(Frage) Then Return False
        End If
        ' Exactly one of the four panels ends up visible.
        For Each p As Panel In {PanelBzS, PanelSzT, PanelTabClear, Panel_Template}
            p.Visible = p Is Ziel
        Next
        Menuleiste_Refresh()
        Return True
    End Function

    ''' <summary>Fragt, ob ungespeicherte Änderungen verloren gehen dürfen (Frage: wohin gewechselt wird); Ja = True.</summary>
    Private Function Änderungen_verwerfen(ByVal Frage As String) As Boolean
        Return MessageBox.Show(Me, MB_speichern1 & vbNewLine & MB_speichern2 & vbNewLine & MB_speichern3 & vbNewLine & vbNewLine & Frage,
                               TE_Programname, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes
    End Function

    Private Sub TS_Button_BzS_Click(sender As Object, e As EventArgs) Handles TS_Button_BzS.Click
        Panel_wechseln(PanelBzS, MB_speichern6)
    End Sub

    ''' <summary>Leert den Editor für eine neue Symbolgruppe.</summary>
    Private Sub SymboleNeu()
        ' StopRefresh keeps the change handlers from redrawing and setting ChangeSymbol for every
        ' control reset below.
        StopRefresh = True
        ' Resets all 64 fields of the 8 x 8 grid, not just the current area; -1 means no manual
        ' symbol number.
        For i As Integer = 1 To 64
            Symboltyp(i) = 0
            SyNrManuell(i) = -1
            Koordinaten(i) = 0
        Next
        For Nummer As Integer = 1 To 4
            Originalbild(Nummer).Image = Nothing
        Next
        Pic1 = False : Pic2 = False : Pic3 = False : Pic4 = False
        Text1 = "" : Text2 = "" : Text3 = "" : Text4 = ""
        NumericUD_X.Value = 1
        NumericUD_Y.Value = 1
        ComboBoxColor.SelectedIndex = 0
        RButtonOL.Checked = True
        RButtonGitter_Linie.Checked = True
        RButtonGitter_weiss.Checked = True
        CBox_Abwahl.Checked = True
        Panel_Abwahl.Visible = False
        TextBoxSymbolname.Text = TE_TextboxSymbolname
        CB_Kategorie.Text = ""
        TextBoxNotiz.Text = ""
        LetzteVorlage = ""
        LetzterVorlagenpfad = ""
        StopRefresh = False
        ' Cleared after the resets so an empty group counts as unchanged. Neu_zeichnen then draws
        ' once.
        ChangeSymbol = False
        Neu_zeichnen()
    End Sub

#Region "Bilder 1 bis 4"

    Private Function Originalbild(ByVal Nummer As Integer) As PictureBox
        ' Nummer must be 1 to 4; other values throw an IndexOutOfRangeException.
        Return {PBoxOriginal1, PBoxOriginal2, PBoxOriginal3, PBoxOriginal4}(Nummer - 1)
    End Function

    Private Sub Bild_setzen(ByVal Nummer As Integer, ByVal Bild As Image)
        Originalbild(Nummer).Image = Bild
        ' Keeps the Pic flag in step, because Bild_Symbol reads the flags rather than the boxes.
        Select Case Nummer
            Case 1 : Pic1 = Bild IsNot Nothing
            Case 2 : Pic2 = Bild IsNot Nothing
            Case 3 : Pic3 = Bild IsNot Nothing
            Case 4 : Pic4 = Bild IsNot Nothing
        End Select
        ChangeSymbol = True
        Neu_zeichnen()
    End Sub

    Private Sub ButtonMA_Load_Click(sender As Object, e As EventArgs) Handles ButtonMA1_Load.Click, ButtonMA2_Load.Click, ButtonMA3_Load.Click, ButtonMA4_Load.Click
        ' The position of the clicked button in this list gives the image number 1 to 4.
        Dim Nummer As Integer = Array.IndexOf({ButtonMA1_Load, ButtonMA2_Load, ButtonMA3_Load, ButtonMA4_Load}, sender) + 1
        OpenFileDialog1.Title = OFD_1 & Nummer.ToString & OFD_1_2
        OpenFileDialog1.Filter = OFD_2
        ' Cancelling leaves the image unchanged.
        If OpenFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        'Kopie, damit die Datei nicht gesperrt bleibt
        Using Datei As Image = Image.FromFile(OpenFileDialog1.FileName)
            Bild_setzen(Nummer, New Bitmap(Datei))
        End Using
    End Sub

    Private Sub Button_einfügen_Click(sender As Object, e As EventArgs) Handles Button1_einfügen.Click, Button2_einfügen.Click, Button3_einfügen.Click, Button4_einfügen.Click
        Dim Nummer As Integer = Array.IndexOf({Button1_einfügen, Button2_einfügen, Button3_einfügen, Button4_einfügen}, sender) + 1
        If Not Clipboard.ContainsImage() Then
            MessageBox.Show(Me, MB_keinBild, TE_Programname, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Only a Yes answer replaces the image. The clipboard image is copied into a new Bitmap.
        If MessageBox.Show(Me, EF_Hinweis, OFD_1 & Nummer.ToString & EF_Einfügen, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Bild_setzen(Nummer, New Bitmap(Clipboard.GetImage()))
        End If
    End Sub

    Private Sub ButtonMA_Clear_Click(sender As Object, e As EventArgs) Handles ButtonMA1_Clear.Click, ButtonMA2_Clear.Click, ButtonMA3_Clear.Click, ButtonMA4_Clear.Click
        Dim Nummer As Integer = Array.IndexOf({ButtonMA1_Clear, ButtonMA2_Clear, ButtonMA3_Clear, ButtonMA4_Clear}, sender) + 1
        If MessageBox.Show(Me, BL_1 & Nummer.ToString & BL_2, TE_Programname, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Bild_setzen(Nummer, Nothing)
        End If
    End Sub

    ''' <summary>Spiegelt oder dreht das Bild der gewählten Registerkarte.</summary>
    Private Sub Bild_drehen_Click(sender As Object, e As EventArgs) Handles Button_MirHorrizontal.Click, Button_MirVertikal.Click, Button_RotLinks.Click, Button_RotRechts.Click
        ' Tab index 0 maps to image 1, so the tab order must follow the image order.
        Dim Nummer As Integer = TabControlSymbole.SelectedIndex + 1
        If Originalbild(Nummer).Image Is Nothing Then Exit Sub
        'gedreht und gespiegelt wird eine Kopie: libgdiplus spiegelt eine mit New Bitmap kopierte Bitmap nicht
        Dim Bild As Image = CType(Originalbild(Nummer).Image.Clone(), Image)
        ' This runs parallel to the button array below. RotLinks is Rotate270, a quarter turn
        ' counter-clockwise, and RotRechts is a quarter turn clockwise.
        Dim Art() As RotateFlipType = {RotateFlipType.RotateNoneFlipX, RotateFlipType.RotateNoneFlipY, RotateFlipType.Rotate270FlipNone, RotateFlipType.Rotate90FlipNone}
        Bild.RotateFlip(Art(Array.IndexOf({Button_MirHorrizontal, Button_MirVertikal, Button_RotLinks, Button_RotRechts}, sender)))
        Bild_setzen(Nummer, Bild)
    End Sub

#End Region

#Region "Symbolfläche, Ausrichtung, Hintergrund, Gitter"

    Private Sub Einstellung_geändert(sender As Object, e As EventArgs) Handles NumericUD_X.ValueChanged, NumericUD_Y.ValueChanged, ComboBoxColor.SelectedIndexChanged,
        RButtonOL.CheckedChanged, RButtonOR.CheckedChanged, RButtonUL.CheckedChanged, RButtonUR.CheckedChanged, RButtonZentriert.CheckedChanged, CBox_Abwahl.CheckedChanged
        ' Skips redraws during the reset in SymboleNeu and before loading has finished.
        If StopRefresh Or Not Load_Ok Then Exit Sub
        'ein Radiobutton meldet auch das Abwählen; gezeichnet wird einmal, beim Anwählen
        If TypeOf sender Is RadioButton AndAlso Not CType(sender, RadioButton).Checked Then Exit Sub
        ' The deselection panel is visible only while CBox_Abwahl is unchecked.
        Panel_Abwahl.Visible = Not CBox_Abwahl.Checked
        ChangeSymbol = True
        Neu_zeichnen()
    End Sub

    Private Sub Gitter_geändert(sender As Object, e As EventArgs) Handles RButtonGitter_Off.CheckedChanged, RButtonGitter_Linie.CheckedChanged, RButtonGitter_Punkte.CheckedChanged,
        RButtonGitter_weiss.CheckedChanged, RButtonGitter_schwarz.CheckedChanged, RButtonGitter_rot.CheckedChanged
        ' Grid settings only redraw the grid and do not set ChangeSymbol.
        If StopRefresh Or Not Load_Ok Or Not CType(sender, RadioButton).Checked Then Exit Sub
        Gitter()
    End Sub

    Private Sub Button_Standardfarbe_Click(sender As Object, e As EventArgs) Handles Button_Standardfarbe.Click
        ' Selecting index 0 raises SelectedIndexChanged only if the index changes, which then
        ' redraws through Einstellung_geändert.
        ComboBoxColor.SelectedIndex = 0
    End Sub

#End Region

#Region "Symboltypen"

    Private Sub PBoxSymbolart_MouseDown(sender As Object, e As MouseEventArgs) Handles PBoxSymbolart.MouseDown
        ' Clamped to 7 so a click on the outer edge stays in the last row or column. For example,
        ' X 60 and Y 30 give column 2, row 1 and field 11, indexed eight wide like Symboltyp.
        KlickZelle = Math.Min(e.Y \ Zellgröße, 7) * 8 + Math.Min(e.X \ Zellgröße, 7) + 1
    End Sub

    ''' <summary>
    ''' Kontextmenü von PBoxSymbolart: die ersten zehn Einträge setzen den Typ des angeklickten
    ''' Feldes, die zehn unter "alle Symbole" den aller Felder; dazu Zeile oder Spalte wie das
    ''' angeklickte Feld und alle Sperren aufheben.
    ''' </summary>
    Private Sub Symboltyp_Menü_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click, ToolStripMenuItem2.Click, ToolStripMenuItem3.Click,
        ToolStripMenuItem4.Click, ToolStripMenuItem5.Click, ToolStripMenuItem6.Click, ToolStripMenuItem8.Click, ToolStripMenuItem9.Click, ToolStripMenuItem10.Click,
        ToolStripMenuItem11.Click, ToolStripMenuItem12.Click, ToolStripMenuItem13.Click, ToolStripMenuItem14.Click, ToolStripMenuItem15.Click, ToolStripMenuItem16.Click,
        ToolStripMenuItem17.Click, ToolStripMenuItem18.Click, ToolStripMenuItem19.Click, ToolStripMenuItem20.Click, ToolStripMenuItem21.Click, ToolStripMenuItem22.Click,
        ToolStripMenuItem23.Click, ToolStripMenuItem24.Click
        ' Maps a menu position to a type code. The order differs from the codes: position 4 is
        ' type 7 and positions 5 to 7 are types 4 to 6. Type 10 is never set here.
        Dim Typen() As Integer = {0, 1, 2, 3, 7, 4, 5, 6, 8, 9}
        ' IndexOf gives -1 when the sender is not in this list, so at most one of Feld and Alle is
        ' 0 or more.
        Dim Feld As Integer = Array.IndexOf({ToolStripMenuItem1, ToolStripMenuItem2, ToolStripMenuItem3, ToolStripMenuItem4, ToolStripMenuItem5,
                                             ToolStripMenuItem6, ToolStripMenuItem8, ToolStripMenuItem9, ToolStripMenuItem10, ToolStripMenuItem11}, sender)
        Dim Alle As Integer = Array.IndexOf({ToolStripMenuItem12, ToolStripMenuItem13, ToolStripMenuItem14, ToolStripMenuItem15, ToolStripMenuItem16,
                                             ToolStripMenuItem17, ToolStripMenuItem18, ToolStripMenuItem19, ToolStripMenuItem20, ToolStripMenuItem21}, sender)
        For z As Integer = 1 To 64
            If z = KlickZelle And Feld >= 0 Then Symboltyp(z) = Typen(Feld)
            If Alle >= 0 Then Symboltyp(z) = Typen(Alle)
            ' Copies the clicked field's type to every field with the same (z - 1) \ 8, so
            ' clicking field 11 affects fields 9 to 16.
            If sender Is ToolStripMenuItem22 And (z - 1) \ 8 = (KlickZelle - 1) \ 8 Then Symboltyp(z) = Symboltyp(KlickZelle)
            ' The same for the column using (z - 1) Mod 8, so field 11 affects 3, 11, 19 and so on
            ' up to 59.
            If sender Is ToolStripMenuItem23 And (z - 1) Mod 8 = (KlickZelle - 1) Mod 8 Then Symboltyp(z) = Symboltyp(KlickZelle)
            ' Unlocks every type 9 field by setting it to type 0.
            If sender Is ToolStripMenuItem24 And Symboltyp(z) = 9 Then Symboltyp(z) = 0
        Next
        ' All changes cover the whole 8 x 8 grid, including fields outside the current area.
        ChangeSymbol = True
        Neu_zeichnen()
    End Sub

    ''' <summary>Tooltips der Legende und der Symbolarten mit Bild aus ImageListTooltip (EA, DA, Kontextmenü).</summary>
    Private Sub ToolTip_Draw(sender As Object, e As DrawToolTipEventArgs) Handles ToolTip2.Draw, ToolTip3.Draw
        e.DrawBackground()
        e.DrawBorder()
        e.DrawText()
        ' The image index equals the position in this list: 0 for the EA label, 1 for the DA
        ' label, 2 for PBoxSymbolart. Other controls get text only.
        Dim Bild As Integer = Array.IndexOf(New Control() {LabelSymbolartEA_2, LabelSymbolartDA_2, PBoxSymbolart}, e.AssociatedControl)
        ' Drawn 8 px from the left edge, with its top 8 px above the vertical middle.
        If Bild >= 0 Then e.Graphics.DrawImage(ImageListTooltip.Images(Bild), e.Bounds.Left + 8, e.Bounds.Top + e.Bounds.Height \ 2 - 8)
    End Sub

#End Region

End Class
