' Saves the current symbol group when the save toolbar button is clicked. After three checks pass,
' it creates a new time-stamped folder under Symbolgruppenordner with an .SGE XML file in it. For
' each grid cell it draws that cell's state images at five sizes onto one reused bitmap, saves the
' bitmap as a PNG and records the cell in the XML. It then writes the four text blocks, the group
' totals, the optional original pictures, the display settings and the per-cell arrays. Finally it
' adds the file to the recent-files list and reloads it through SymboleLaden, so the window shows
' what was written.
Imports System.IO
Imports System.IO.File


Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Xml


Partial Public Class Hauptfenster
    Inherits Form

    ''' <summary>
    ''' The three guards below each show an error box and return before anything is created on disk.
    ''' This means a rejected save leaves no empty folder or half-written XML behind.
    ''' </summary>
    Private Sub TS_Button_Save_Click(sender As Object, e As EventArgs) Handles TS_Button_Save.Click

        ' Anzahl_speichern is also copied unchanged into "Symbole gesamt" further down. That total
        ' is therefore taken from this field, not counted from the cells actually saved.
        If Anzahl_speichern = 0 Then
            MessageBox.Show(Me, MB_keineSymbole, MB_Achtung, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The text box counts as empty both when it is blank and when it still holds the
        ' placeholder text TE_TextboxSymbolname.
        If TextBoxSymbolname.Text = "" Or TextBoxSymbolname.Text = TE_TextboxSymbolname Then
            MessageBox.Show(Me, MB_keinName, MB_Achtung, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' A False result from Prüfung_vor_Speichern aborts the save with the MB_Keine_Nummer
        ' message. Only the result is used here.
        If Prüfung_vor_Speichern() = False Then
            MessageBox.Show(Me, MB_Keine_Nummer, MB_Achtung, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The wait cursor is set only after every early exit, so those returns never leave it
        ' changed. It is set back just before the final success message.
        Me.Cursor = Cursors.WaitCursor

        Dim Speicherort As String = ""
        Dim Symbolname As String = ""
        ' Typ is used both as the file extension for every saved image and in the names written to
        ' the XML. The XML entries for Bild1 to Bild4 spell ".PNG" out separately, so both must
        ' change together.
        Dim Typ As String = ".PNG"
        Dim anzahl_gesamt As Integer = 0
        Dim Anzahl_type0 As Integer = 0
        Dim Anzahl_type1 As Integer = 0
        Dim Anzahl_type2 As Integer = 0
        Dim Anzahl_type3 As Integer = 0
        Dim Anzahl_type4 As Integer = 0
        Dim Anzahl_type5 As Integer = 0
        Dim Anzahl_type6 As Integer = 0
        Dim Anzahl_type7 As Integer = 0
        Dim Anzahl_type8 As Integer = 0

        ' The per-type counters below are filled only for cells that are actually saved.
        ' anzahl_gesamt, by contrast, is the field value taken as is.
        anzahl_gesamt = Anzahl_speichern
        Symbolname = TextBoxSymbolname.Text
        If Symbolname.Length < 1 Then
            Symbolname = TE_Symbolname
        End If

        ' The folder name has the form SGE_<name>_dd_MM_yyyy_HH_mm_ss, so each save normally gets
        ' its own folder. Two saves within the same second would map to the same path.
        ' Directory.CreateDirectory does not fail if the folder already exists.
        Dim Zeitstempel As String = DateTime.Now.ToString("_dd_MM_yyyy_HH_mm_ss")
        ' File paths below are built by plain concatenation (Speicherort & Symbolname & ...), so
        ' they depend on the string Backslash returns here.
        Speicherort = Backslash(Backslash(Symbolgruppenordner, True) & "SGE_" & Symbolname & Zeitstempel, True)

        'erstellt den Ordner 
        System.IO.Directory.CreateDirectory(Speicherort)

        'erstellt die Datei 
        '---------------------------------------------------------
        'erstellt und öffnet die XML-Datei 
        XMLDateiname = Backslash(Speicherort, True) & Symbolname & ".SGE"
        ' LetzteVorlage is set to the new file before writing starts, because
        ' SymboleLaden(LetzteVorlage) at the end reloads exactly this file.
        LetzteVorlage = XMLDateiname
        LetzterVorlagenpfad = Backslash(IO.Path.GetDirectoryName(LetzteVorlage), True)
        ' Every XMLWrite call below addresses the file by name, so XMLCreate has to run first.
        XMLCreate(XMLDateiname)

        'schreibt Infos zu den Typen rein
        XMLWrite(XMLDateiname, "Info", "Symboltyp 0", "ES (einfaches Symbol, Gestaltungselement)")
        XMLWrite(XMLDateiname, "Info", "Symboltyp 1", "RMmFS (Rückmelder mit Fahrstraßenkennzeichnung)")
        XMLWrite(XMLDateiname, "Info", "Symboltyp 2", "MA2 (Magnetartikel 2-Begriffe)")
        XMLWrite(XMLDateiname, "Info", "Symboltyp 3", "MA3 (Magnetartikel 3-Begriffe)")
        XMLWrite(XMLDateiname, "Info", "Symboltyp 4", "EA (einfach animiert)")
        XMLWrite(XMLDateiname, "Info", "Symboltyp 5", "DA (doppelt animiert)")
        XMLWrite(XMLDateiname, "Info", "Symboltyp 6", "TA (Taster)")
        XMLWrite(XMLDateiname, "Info", "Symboltyp 7", "MA4 (Magnetartikel 4-Begriffe)")
        XMLWrite(XMLDateiname, "Info", "Symboltyp 8", "RMoFS (Rückmelder ohne Fahrstraßenkennzeichnung)")
        XMLWrite(XMLDateiname, "Info", "Symboltyp 9", "manuell gesperrt")
        XMLWrite(XMLDateiname, "Info", "Symboltyp 10", "Sondersymbol (z.Bsp. Drehscheibe)")


        'wann wurde gespeichert
        XMLWrite(XMLDateiname, "Sicherung", "Zeitpunkt", DateTime.Now.ToString)
        ' The application's own assembly version is stored next to the save time, so a reader can
        ' tell which program wrote the file.
        XMLWrite(XMLDateiname, "Sicherung", "Versionsinfo SGE", My.Application.Info.Version.ToString)
        'Anzahl der Typen
        Anzahl_type0 = 0
        Anzahl_type1 = 0
        Anzahl_type2 = 0
        Anzahl_type3 = 0
        Anzahl_type4 = 0
        Anzahl_type5 = 0
        Anzahl_type6 = 0
        Anzahl_type7 = 0
        Anzahl_type8 = 0


        'Bilder aufbereiten
        Bild_Symbol()


        'neue Version--------------------------



        'Speicher für alle Symbole erstellen
        Dim original_b As Bitmap = New Bitmap(150, 570)


        ' Layout of each cell image: the columns at x = 0, 30, 60, 90, 120 hold the 12, 16, 20, 24
        ' and 28 px versions. The widest ends at 120 + 28 = 148, inside the width of 150. The rows
        ' at y = 0, 30, 60, 90, 120, 180 and 210 each hold one state, as picked by the type tests
        ' below. y = 150 is never drawn, so it stays black.
        Dim MA212 As Rectangle = New Rectangle(0, 0, 12, 12)    '1. Reihe  = MA1-12
        Dim MA216 As Rectangle = New Rectangle(30, 0, 16, 16)
        Dim MA220 As Rectangle = New Rectangle(60, 0, 20, 20)
        Dim MA224 As Rectangle = New Rectangle(90, 0, 24, 24)
        Dim MA228 As Rectangle = New Rectangle(120, 0, 28, 28)
        Dim MA212Zah As Rectangle = New Rectangle(0, 30, 12, 12)    '2. Reihe  = MA2-12
        Dim MA216Zah As Rectangle = New Rectangle(30, 30, 16, 16)
        Dim MA220Zah As Rectangle = New Rectangle(60, 30, 20, 20)
        Dim MA224Zah As Rectangle = New Rectangle(90, 30, 24, 24)
        Dim MA228Zah As Rectangle = New Rectangle(120, 30, 28, 28)
        Dim RMm12 As Rectangle = New Rectangle(0, 60, 12, 12)
        Dim RMm16 As Rectangle = New Rectangle(30, 60, 16, 16)
        Dim RMm20 As Rectangle = New Rectangle(60, 60, 20, 20)
        Dim RMm24 As Rectangle = New Rectangle(90, 60, 24, 24)
        Dim RMm28 As Rectangle = New Rectangle(120, 60, 28, 28)
        Dim RMo12 As Rectangle = New Rectangle(0, 90, 12, 12)
        Dim RMo16 As Rectangle = New Rectangle(30, 90, 16, 16)
        Dim RMo20 As Rectangle = New Rectangle(60, 90, 20, 20)
        Dim RMo24 As Rectangle = New Rectangle(90, 90, 24, 24)
        Dim RMo28 As Rectangle = New Rectangle(120, 90, 28, 28)
        Dim Ea12 As Rectangle = New Rectangle(0, 120, 12, 12)
        Dim Ea16 As Rectangle = New Rectangle(30, 120, 16, 16)
        Dim Ea20 As Rectangle = New Rectangle(60, 120, 20, 20)
        Dim Ea24 As Rectangle = New Rectangle(90, 120, 24, 24)
        Dim Ea28 As Rectangle = New Rectangle(120, 120, 28, 28)
        Dim DA12 As Rectangle = New Rectangle(0, 180, 12, 12)
        Dim DA16 As Rectangle = New Rectangle(30, 180, 16, 16)
        Dim DA20 As Rectangle = New Rectangle(60, 180, 20, 20)
        Dim DA24 As Rectangle = New Rectangle(90, 180, 24, 24)
        Dim DA28 As Rectangle = New Rectangle(120, 180, 28, 28)
        Dim TA12 As Rectangle = New Rectangle(0, 210, 12, 12)
        Dim TA16 As Rectangle = New Rectangle(30, 210, 16, 16)
        Dim TA20 As Rectangle = New Rectangle(60, 210, 20, 20)
        Dim TA24 As Rectangle = New Rectangle(90, 210, 24, 24)
        Dim TA28 As Rectangle = New Rectangle(120, 210, 28, 28)

        'wenn im Normalmodus, dann manuelle SyNr's wieder durch die normalen ersetzen
        If Expertenmodus = False Then
            ' In normal mode the shared arrays are changed before drawing and before they are
            ' written out. Type 10 cells become type 0, every manual number becomes -1 and every
            ' output becomes "0". So a normal-mode save never writes a type 10 cell, and the
            ' change persists in memory after the save.
            For i As Integer = 1 To 64
                If Symboltyp(i) = 10 Then Symboltyp(i) = 0 'Sondersymbole wieder in normale ES umwandeln
                SyNrManuell(i) = -1
                Koordinaten(i) = "0"
            Next

        End If

        ' nr counts cells in visiting order over the visible grid (row by row, current column
        ' count). It names the XML section and indexes Symbol_Dateninhalt. The type arrays are
        ' instead addressed as Zn * 8 + Sp + 1.
        Dim nr As Integer = 0
        Dim txt As String = ""
        Dim Speicher As Integer
        'bild im speicher: von oben links, von links nach rechts gezählt (graphics.drawimage)
        'Bilddatei: von oben links, von links nach rechts (indizes)
        'Symbole: von links oben, von links nach rechts, von oben nach unten (Zeilen/Spaltenindizes)


        For Zn As Decimal = 0 To NumericUD_Y.Value - 1
            ' Example for the array index: Zn = 1, Sp = 2 gives index 1 * 8 + 2 + 1 = 11. At 16 px
            ' the source square is (2 * 16, 1 * 16) = (32, 16), 16 wide. It is copied into the
            ' target slot for that row, such as MA216 at (30, 0).
            For Sp As Decimal = 0 To NumericUD_X.Value - 1
                nr += 1
                ' A fresh Graphics is created per cell and disposed at End Using, which comes
                ' before original_b.Save. The Clear to black removes every trace of the previous
                ' cell, because only some rows are redrawn per type.
                Using g As Graphics = Graphics.FromImage(original_b)  'wird hier hinzugefügt und wieder zugemacht mit using...
                    g.Clear(System.Drawing.Color.Black)

                    'für Sondersymbole (dieser code immer nur provisorisch!)
                    'weiss erstellen!
                    Speicher = 99
                    ' Speicher stays at the sentinel 99 unless the cell is type 10 and its manual
                    ' number is one of the five listed. Then it becomes 0. That 0 is used twice:
                    ' to draw the plain first row and to let the cell pass the save condition in
                    ' expert mode.
                    If Symboltyp(Zn * 8 + Sp + 1) = 10 Then
                        Select Case SyNrManuell(Zn * 8 + Sp + 1)
                            Case 140, 142, 145, 148, 150
                                Speicher = 0

                        End Select

                    End If

                    ' Row y = 0 shows the normal look from PBoxMA1. It is used for types 0, 1 and
                    ' 8, and for the listed special symbols. For any other type 10 cell and for
                    ' type 9, no row is drawn and the image stays black.
                    If Symboltyp(Zn * 8 + Sp + 1) < 2 Or Symboltyp(Zn * 8 + Sp + 1) = 8 Or Speicher = 0 Then 'wenn ES, MA2, RMoFS, manuell gesperrt oder alles andere ausgeschaltet
                        g.DrawImage(PBoxMA1_12.Image, MA212, New Rectangle((Sp) * 12, (Zn) * 12, 12, 12), GraphicsUnit.Pixel) 'normale Syntax, wird zum Bild dazugefügt
                        g.DrawImage(PBoxMA1_16.Image, MA216, New Rectangle((Sp) * 16, (Zn) * 16, 16, 16), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA1_20.Image, MA220, New Rectangle((Sp) * 20, (Zn) * 20, 20, 20), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA1_24.Image, MA224, New Rectangle((Sp) * 24, (Zn) * 24, 24, 24), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA1_28.Image, MA228, New Rectangle((Sp) * 28, (Zn) * 28, 28, 28), GraphicsUnit.Pixel)
                    End If
                    ' Types 2 to 7 get a grayscale version of the PBoxMA1 cell in row y = 0
                    ' instead. The five GrayScale results are made new for each such cell and
                    ' disposed at End Using.
                    If Symboltyp(Zn * 8 + Sp + 1) > 1 And Symboltyp(Zn * 8 + Sp + 1) < 8 Then  'alles andere dunkel gegeichnet 
                        Using Grau12 As Image = GrayScale(PBoxMA1_12.Image), Grau16 As Image = GrayScale(PBoxMA1_16.Image), Grau20 As Image = GrayScale(PBoxMA1_20.Image),
                              Grau24 As Image = GrayScale(PBoxMA1_24.Image), Grau28 As Image = GrayScale(PBoxMA1_28.Image)
                            g.DrawImage(Grau12, MA212, New Rectangle((Sp) * 12, (Zn) * 12, 12, 12), GraphicsUnit.Pixel)
                            g.DrawImage(Grau16, MA216, New Rectangle((Sp) * 16, (Zn) * 16, 16, 16), GraphicsUnit.Pixel)
                            g.DrawImage(Grau20, MA220, New Rectangle((Sp) * 20, (Zn) * 20, 20, 20), GraphicsUnit.Pixel)
                            g.DrawImage(Grau24, MA224, New Rectangle((Sp) * 24, (Zn) * 24, 24, 24), GraphicsUnit.Pixel)
                            g.DrawImage(Grau28, MA228, New Rectangle((Sp) * 28, (Zn) * 28, 28, 28), GraphicsUnit.Pixel)
                        End Using
                    End If
                    ' Row y = 30 is drawn only for types 1 to 7. Type 1 takes it from PBoxMA2, and
                    ' types 2 to 7 take the colored PBoxMA1 cell (next block). Types 0 and 8 leave
                    ' it black.
                    If Symboltyp(Zn * 8 + Sp + 1) = 1 Then 'Überschreibt das Bild mit der Ziffer, falls es sich um ein RMmFS handelt (Type 1)
                        g.DrawImage(PBoxMA2_12.Image, MA212Zah, New Rectangle((Sp) * 12, (Zn) * 12, 12, 12), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA2_16.Image, MA216Zah, New Rectangle((Sp) * 16, (Zn) * 16, 16, 16), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA2_20.Image, MA220Zah, New Rectangle((Sp) * 20, (Zn) * 20, 20, 20), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA2_24.Image, MA224Zah, New Rectangle((Sp) * 24, (Zn) * 24, 24, 24), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA2_28.Image, MA228Zah, New Rectangle((Sp) * 28, (Zn) * 28, 28, 28), GraphicsUnit.Pixel)
                    End If
                    If Symboltyp(Zn * 8 + Sp + 1) > 1 And Symboltyp(Zn * 8 + Sp + 1) < 8 Then  'Ziffer in die Ecken zeichnen
                        g.DrawImage(PBoxMA1_12.Image, MA212Zah, New Rectangle((Sp) * 12, (Zn) * 12, 12, 12), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA1_16.Image, MA216Zah, New Rectangle((Sp) * 16, (Zn) * 16, 16, 16), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA1_20.Image, MA220Zah, New Rectangle((Sp) * 20, (Zn) * 20, 20, 20), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA1_24.Image, MA224Zah, New Rectangle((Sp) * 24, (Zn) * 24, 24, 24), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA1_28.Image, MA228Zah, New Rectangle((Sp) * 28, (Zn) * 28, 28, 28), GraphicsUnit.Pixel)
                    End If

                    ' Row y = 60 is shared by types 1 and 8, which both take PBoxMA3. Types 2 to 7
                    ' take PBoxMA2 there instead. So type 8 ends with rows 0 and 60 filled and row
                    ' 30 black.
                    If Symboltyp(Zn * 8 + Sp + 1) = 1 Or Symboltyp(Zn * 8 + Sp + 1) = 8 Then 'wenn MA3 oder RMoFS (siehe Info zu Symboltypen: 08.01.2015 Folgende Änderungen: MA3 und RMoFS sind identisch!)
                        'Nochmals überschreiben, falls es sich um MA3 oder RMmoFS handelt (Type 1+8)
                        g.DrawImage(PBoxMA3_12.Image, RMm12, New Rectangle((Sp) * 12, (Zn) * 12, 12, 12), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA3_16.Image, RMm16, New Rectangle((Sp) * 16, (Zn) * 16, 16, 16), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA3_20.Image, RMm20, New Rectangle((Sp) * 20, (Zn) * 20, 20, 20), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA3_24.Image, RMm24, New Rectangle((Sp) * 24, (Zn) * 24, 24, 24), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA3_28.Image, RMm28, New Rectangle((Sp) * 28, (Zn) * 28, 28, 28), GraphicsUnit.Pixel)
                    End If
                    If Symboltyp(Zn * 8 + Sp + 1) > 1 And Symboltyp(Zn * 8 + Sp + 1) < 8 Then  'überlagern mit 1er Bild
                        g.DrawImage(PBoxMA2_12.Image, RMm12, New Rectangle((Sp) * 12, (Zn) * 12, 12, 12), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA2_16.Image, RMm16, New Rectangle((Sp) * 16, (Zn) * 16, 16, 16), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA2_20.Image, RMm20, New Rectangle((Sp) * 20, (Zn) * 20, 20, 20), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA2_24.Image, RMm24, New Rectangle((Sp) * 24, (Zn) * 24, 24, 24), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA2_28.Image, RMm28, New Rectangle((Sp) * 28, (Zn) * 28, 28, 28), GraphicsUnit.Pixel)
                    End If

                    ' Row y = 90 uses PBoxMA4 for type 1 and PBoxMA3 for types 3 and 7. Types 2,
                    ' 4, 5 and 6 leave it black.
                    If Symboltyp(Zn * 8 + Sp + 1) = 1 Then  'zeichne MA4
                        g.DrawImage(PBoxMA4_12.Image, RMo12, New Rectangle((Sp) * 12, (Zn) * 12, 12, 12), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA4_16.Image, RMo16, New Rectangle((Sp) * 16, (Zn) * 16, 16, 16), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA4_20.Image, RMo20, New Rectangle((Sp) * 20, (Zn) * 20, 20, 20), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA4_24.Image, RMo24, New Rectangle((Sp) * 24, (Zn) * 24, 24, 24), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA4_28.Image, RMo28, New Rectangle((Sp) * 28, (Zn) * 28, 28, 28), GraphicsUnit.Pixel)
                    End If

                    If Symboltyp(Zn * 8 + Sp + 1) = 3 Or Symboltyp(Zn * 8 + Sp + 1) = 7 Then  'zeichne überschreibende RMmFS/RMoFS/MA3/MA4 in 1
                        g.DrawImage(PBoxMA3_12.Image, RMo12, New Rectangle((Sp) * 12, (Zn) * 12, 12, 12), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA3_16.Image, RMo16, New Rectangle((Sp) * 16, (Zn) * 16, 16, 16), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA3_20.Image, RMo20, New Rectangle((Sp) * 20, (Zn) * 20, 20, 20), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA3_24.Image, RMo24, New Rectangle((Sp) * 24, (Zn) * 24, 24, 24), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA3_28.Image, RMo28, New Rectangle((Sp) * 28, (Zn) * 28, 28, 28), GraphicsUnit.Pixel)
                    End If

                    ' Row y = 120 is filled only for type 7, from PBoxMA4. Taken together, type 7
                    ' fills rows 0, 30, 60, 90 and 120.
                    If Symboltyp(Zn * 8 + Sp + 1) = 7 Then  'zeichne MA4
                        g.DrawImage(PBoxMA4_12.Image, Ea12, New Rectangle((Sp) * 12, (Zn) * 12, 12, 12), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA4_16.Image, Ea16, New Rectangle((Sp) * 16, (Zn) * 16, 16, 16), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA4_20.Image, Ea20, New Rectangle((Sp) * 20, (Zn) * 20, 20, 20), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA4_24.Image, Ea24, New Rectangle((Sp) * 24, (Zn) * 24, 24, 24), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA4_28.Image, Ea28, New Rectangle((Sp) * 28, (Zn) * 28, 28, 28), GraphicsUnit.Pixel)
                    End If

                    ' Row y = 180 takes PBoxMA1 for types 4 and 5. Row y = 210 then tells them
                    ' apart: type 4 repeats PBoxMA1 and type 5 uses PBoxMA3.
                    If Symboltyp(Zn * 8 + Sp + 1) = 4 Or Symboltyp(Zn * 8 + Sp + 1) = 5 Then  'zeichne EA 
                        g.DrawImage(PBoxMA1_12.Image, DA12, New Rectangle((Sp) * 12, (Zn) * 12, 12, 12), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA1_16.Image, DA16, New Rectangle((Sp) * 16, (Zn) * 16, 16, 16), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA1_20.Image, DA20, New Rectangle((Sp) * 20, (Zn) * 20, 20, 20), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA1_24.Image, DA24, New Rectangle((Sp) * 24, (Zn) * 24, 24, 24), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA1_28.Image, DA28, New Rectangle((Sp) * 28, (Zn) * 28, 28, 28), GraphicsUnit.Pixel)
                    End If

                    If Symboltyp(Zn * 8 + Sp + 1) = 4 Then  'zeichne DA 
                        g.DrawImage(PBoxMA1_12.Image, TA12, New Rectangle((Sp) * 12, (Zn) * 12, 12, 12), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA1_16.Image, TA16, New Rectangle((Sp) * 16, (Zn) * 16, 16, 16), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA1_20.Image, TA20, New Rectangle((Sp) * 20, (Zn) * 20, 20, 20), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA1_24.Image, TA24, New Rectangle((Sp) * 24, (Zn) * 24, 24, 24), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA1_28.Image, TA28, New Rectangle((Sp) * 28, (Zn) * 28, 28, 28), GraphicsUnit.Pixel)
                    End If
                    If Symboltyp(Zn * 8 + Sp + 1) = 5 Then  'zeichne TA
                        g.DrawImage(PBoxMA3_12.Image, TA12, New Rectangle((Sp) * 12, (Zn) * 12, 12, 12), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA3_16.Image, TA16, New Rectangle((Sp) * 16, (Zn) * 16, 16, 16), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA3_20.Image, TA20, New Rectangle((Sp) * 20, (Zn) * 20, 20, 20), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA3_24.Image, TA24, New Rectangle((Sp) * 24, (Zn) * 24, 24, 24), GraphicsUnit.Pixel)
                        g.DrawImage(PBoxMA3_28.Image, TA28, New Rectangle((Sp) * 28, (Zn) * 28, 28, 28), GraphicsUnit.Pixel)
                    End If

                End Using

                'Mapping durchführen!, wenn Symboltyp 9 (manuell gesperrt) dann im Symbolmapping überspringen
                If Symbol_Dateninhalt(nr) = False AndAlso (Symboltyp(Zn * 8 + Sp + 1) < 9 Or (Speicher < 99 And Expertenmodus = True)) Then
                    ' Each Case adds the type's ST_ suffix to the file name and counts the cell.
                    ' Type 10 has no counter. Its inner Select always matches, because only the
                    ' five listed numbers can pass the condition above.
                    Select Case Symboltyp(Zn * 8 + Sp + 1)
                        Case 0 : txt = ST_0 : Anzahl_type0 += 1
                        Case 1 : txt = ST_1 : Anzahl_type1 += 1
                        Case 2 : txt = ST_2 : Anzahl_type2 += 1
                        Case 3 : txt = ST_3 : Anzahl_type3 += 1
                        Case 4 : txt = ST_4 : Anzahl_type4 += 1
                        Case 5 : txt = ST_5 : Anzahl_type5 += 1
                        Case 6 : txt = ST_6 : Anzahl_type6 += 1
                        Case 7 : txt = ST_7 : Anzahl_type7 += 1
                        Case 8 : txt = ST_8 : Anzahl_type8 += 1
                        Case 10
                            'Neu 26.12.2014: Kombinationssymbole/Sondersymbole 5.3.0 implementieren
                            'SyNr 140 -> "Drehscheibe", 142, 145
                            Select Case SyNrManuell(Zn * 8 + Sp + 1)

                                Case 140 : txt = ST_10_140 'Drehscheibe
                                Case 142 : txt = ST_10_142  'Bahnübergang
                                Case 145 : txt = ST_10_145  'Bahnhof
                                Case 148 : txt = ST_10_148  'Schiebebühne
                                Case 150 : txt = ST_10_150  '10_150 

                            End Select

                    End Select

                    'hier die Datei abspeichern
                    txt = "_" & TE_Zeile & (Zn + 1).ToString & "_" & TE_Spalte & (Sp + 1).ToString & "_" & txt 'hier den Dateinamen zusammensetzen
                    ' Example of the name: row 2, column 3, type 0 gives Symbolname & "_" &
                    ' TE_Zeile & "2_" & TE_Spalte & "3_" & ST_0 & ".PNG". Row and column are
                    ' written one-based, while Zn and Sp count from zero.
                    original_b.Save(Speicherort & Symbolname & txt & Typ, Imaging.ImageFormat.Png)  'speichern

                    'Mapping durchführen!
                    'Und hier die XML-Datei updaten...
                    'zuerst im Array "Symbol_Dateninhalt(nr) = True" alle Daten später in der Tabelle und Feld ausgeben, siehe Fenster Wiederholungssprung
                    '------------------------------------------
                    XMLWrite(XMLDateiname, ("Symbolnummer") & nr.ToString, "Zeile", (Zn + 1).ToString)
                    XMLWrite(XMLDateiname, ("Symbolnummer") & nr.ToString, "Spalte", (Sp + 1).ToString)
                    XMLWrite(XMLDateiname, ("Symbolnummer") & nr.ToString, "Type", Symboltyp(Zn * 8 + Sp + 1).ToString)
                    XMLWrite(XMLDateiname, ("Symbolnummer") & nr.ToString, "File", Symbolname & txt & Typ)
                    ' Manual number and outputs are added only in expert mode. In normal mode the
                    ' section has only the four entries above.
                    If Expertenmodus = True Then
                        XMLWrite(XMLDateiname, ("Symbolnummer") & nr.ToString, "Manuell", SyNrManuell(Zn * 8 + Sp + 1).ToString)
                        XMLWrite(XMLDateiname, ("Symbolnummer") & nr.ToString, "Outputs", Koordinaten(Zn * 8 + Sp + 1).ToString)
                    End If

                End If


                ' Clearing txt keeps a cell that is not saved from carrying over the previous
                ' cell's name part.
                txt = ""
            Next
        Next
        ' The scratch bitmap is disposed here, after the last cell's PNG has been written.
        original_b.Dispose()

        'hier noch die Inhalte für das Gesamtsymbol
        XMLWrite(XMLDateiname, "SymboltextMA1", "Text1", Text1) 'Einträge Ersetzen 
        XMLWrite(XMLDateiname, "SymboltextMA1", "Textposition1_X", Textposition1_X.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA1", "Textposition1_Y", Textposition1_Y.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA1", "Textwinkel1", Textwinkel1.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA1", "Textfarbe1", Textfarbe1.ToArgb.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA1", "Textfontname1", Textfontname1)
        XMLWrite(XMLDateiname, "SymboltextMA1", "Textgroesse1", Textgröße1.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA1", "Textfett1", Textfett1.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA1", "Textunterstrichen1", Textunterstrichen1.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA1", "Textdurchgestrichen1", Textdurchgestrichen1.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA1", "Textkursiv1", Textkursiv1.ToString)

        ' Same set of keys as block 1, with the suffix 2 and section SymboltextMA2.
        XMLWrite(XMLDateiname, "SymboltextMA2", "Text2", Text2)
        XMLWrite(XMLDateiname, "SymboltextMA2", "Textposition2_X", Textposition2_X.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA2", "Textposition2_Y", Textposition2_Y.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA2", "Textwinkel2", Textwinkel2.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA2", "Textfarbe2", Textfarbe2.ToArgb.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA2", "Textfontname2", Textfontname2)
        XMLWrite(XMLDateiname, "SymboltextMA2", "Textgroesse2", Textgröße2.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA2", "Textfett2", Textfett2.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA2", "Textunterstrichen2", Textunterstrichen2.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA2", "Textdurchgestrichen2", Textdurchgestrichen2.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA2", "Textkursiv2", Textkursiv2.ToString)

        ' Same set of keys as block 1, with the suffix 3 and section SymboltextMA3.
        XMLWrite(XMLDateiname, "SymboltextMA3", "Text3", Text3)
        XMLWrite(XMLDateiname, "SymboltextMA3", "Textposition3_X", Textposition3_X.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA3", "Textposition3_Y", Textposition3_Y.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA3", "Textwinkel3", Textwinkel3.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA3", "Textfarbe3", Textfarbe3.ToArgb.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA3", "Textfontname3", Textfontname3)
        XMLWrite(XMLDateiname, "SymboltextMA3", "Textgroesse3", Textgröße3.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA3", "Textfett3", Textfett3.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA3", "Textunterstrichen3", Textunterstrichen3.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA3", "Textdurchgestrichen3", Textdurchgestrichen3.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA3", "Textkursiv3", Textkursiv3.ToString)

        ' Same set of keys as block 1, with the suffix 4 and section SymboltextMA4.
        XMLWrite(XMLDateiname, "SymboltextMA4", "Text4", Text4)
        XMLWrite(XMLDateiname, "SymboltextMA4", "Textposition4_X", Textposition4_X.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA4", "Textposition4_Y", Textposition4_Y.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA4", "Textwinkel4", Textwinkel4.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA4", "Textfarbe4", Textfarbe4.ToArgb.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA4", "Textfontname4", Textfontname4)
        XMLWrite(XMLDateiname, "SymboltextMA4", "Textgroesse4", Textgröße4.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA4", "Textfett4", Textfett4.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA4", "Textunterstrichen4", Textunterstrichen4.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA4", "Textdurchgestrichen4", Textdurchgestrichen4.ToString)
        XMLWrite(XMLDateiname, "SymboltextMA4", "Textkursiv4", Textkursiv4.ToString)

        XMLWrite(XMLDateiname, "Symbolgruppe", "Gruppenname", Symbolname)
        XMLWrite(XMLDateiname, "Symbolgruppe", "Kategorie", Kategorie)
        ' Zeilen and Spalten here come from SymbolV and SymbolH. The Einstellungen section stores
        ' the NumericUpDown values separately.
        XMLWrite(XMLDateiname, "Symbolgruppe", "Zeilen", SymbolV.ToString)
        XMLWrite(XMLDateiname, "Symbolgruppe", "Spalten", SymbolH.ToString)
        XMLWrite(XMLDateiname, "Symbolgruppe", "Symbole gesamt", anzahl_gesamt.ToString)
        ' These counts cover only the cells written in the loop. A type 9 cell, or a cell with
        ' Symbol_Dateninhalt set, does not add to any of them.
        XMLWrite(XMLDateiname, "Symbolgruppe", "Type 0 gesamt", Anzahl_type0.ToString) 'ab hier neu...
        XMLWrite(XMLDateiname, "Symbolgruppe", "Type 1 gesamt", Anzahl_type1.ToString)
        XMLWrite(XMLDateiname, "Symbolgruppe", "Type 2 gesamt", Anzahl_type2.ToString)
        XMLWrite(XMLDateiname, "Symbolgruppe", "Type 3 gesamt", Anzahl_type3.ToString)
        XMLWrite(XMLDateiname, "Symbolgruppe", "Type 4 gesamt", Anzahl_type4.ToString)
        XMLWrite(XMLDateiname, "Symbolgruppe", "Type 5 gesamt", Anzahl_type5.ToString)
        XMLWrite(XMLDateiname, "Symbolgruppe", "Type 6 gesamt", Anzahl_type6.ToString)
        XMLWrite(XMLDateiname, "Symbolgruppe", "Type 7 gesamt", Anzahl_type7.ToString)
        XMLWrite(XMLDateiname, "Symbolgruppe", "Type 8 gesamt", Anzahl_type8.ToString)
        ' "Gesamtbild" names the file saved right below from the 28 px PBoxMA1 image, under
        ' Symbolname & Typ with no row or column suffix.
        XMLWrite(XMLDateiname, "Symbolgruppe", "Gesamtbild", Symbolname & Typ)  'alle Symbole zusammen 
        XMLWrite(XMLDateiname, "Symbolgruppe", "Notiz", NotizInhalt)

        'abspeichern der vorschaubilder mit dem richtigen namen und einträge in der xml-datei speichern
        PBoxMA1_28.Image.Save(Speicherort & Symbolname & Typ)

        'für normale symbole bei RMmFS mehrsymbol oder 180°-drehung (Bilder vorher ziehen von anderen Symbol/SGE)
        'abspeichern der Einzelbilder erzeugen und xml fülllen
        If IsNothing(PBoxOriginal1.Image) = False And Pic1 = True Then
            PBoxOriginal1.Image.Save(Speicherort & Symbolname & "1" & Typ)
            XMLWrite(XMLDateiname, "Symbolbild", "Bild1", Symbolname & "1" & ".PNG")
        End If
        If IsNothing(PBoxOriginal2.Image) = False And Pic2 = True Then
            PBoxOriginal2.Image.Save(Speicherort & Symbolname & "2" & Typ)
            XMLWrite(XMLDateiname, "Symbolbild", "Bild2", Symbolname & "2" & ".PNG")
        End If
        If IsNothing(PBoxOriginal3.Image) = False And Pic3 = True Then
            PBoxOriginal3.Image.Save(Speicherort & Symbolname & "3" & Typ)
            XMLWrite(XMLDateiname, "Symbolbild", "Bild3", Symbolname & "3" & ".PNG")
        End If
        If IsNothing(PBoxOriginal4.Image) = False And Pic4 = True Then
            PBoxOriginal4.Image.Save(Speicherort & Symbolname & "4" & Typ)
            XMLWrite(XMLDateiname, "Symbolbild", "Bild4", Symbolname & "4" & ".PNG")
        End If

        '--------------------------Ende neue Version--------------------------------------------

        'hier noch die Einstellungen
        XMLWrite(XMLDateiname, "Einstellungen", "Zeilen", Str(NumericUD_Y.Value))
        XMLWrite(XMLDateiname, "Einstellungen", "Spalten", Str(NumericUD_X.Value))
        ' The background color is saved as the combo box's display text, not as a color value.
        XMLWrite(XMLDateiname, "Einstellungen", "Hintergrundfarbe", ComboBoxColor.Text)
        XMLWrite(XMLDateiname, "Einstellungen", "Symbolname", TextBoxSymbolname.Text)

        'Gitterart
        If RButtonGitter_Off.Checked = True Then
            XMLWrite(XMLDateiname, "Einstellungen", "Gitterart", "Off")
        ElseIf RButtonGitter_Linie.Checked = True Then
            XMLWrite(XMLDateiname, "Einstellungen", "Gitterart", "Linie")
        Else
            XMLWrite(XMLDateiname, "Einstellungen", "Gitterart", "Punkte")
        End If

        'Gitterfarbe
        If RButtonGitter_rot.Checked = True Then
            XMLWrite(XMLDateiname, "Einstellungen", "Gitterfarbe", "rot")
        ElseIf RButtonGitter_schwarz.Checked = True Then
            XMLWrite(XMLDateiname, "Einstellungen", "Gitterfarbe", "schwarz")
        Else
            XMLWrite(XMLDateiname, "Einstellungen", "Gitterfarbe", "weiss")
        End If

        'AusrichtungsButtons
        If RButtonOR.Checked = True Then
            XMLWrite(XMLDateiname, "Einstellungen", "Ausrichtung", "OR")
        ElseIf RButtonUL.Checked = True Then
            XMLWrite(XMLDateiname, "Einstellungen", "Ausrichtung", "UL")
        ElseIf RButtonUR.Checked = True Then
            XMLWrite(XMLDateiname, "Einstellungen", "Ausrichtung", "UR")
        ElseIf RButtonZentriert.Checked = True Then
            XMLWrite(XMLDateiname, "Einstellungen", "Ausrichtung", "ZE")
        Else
            XMLWrite(XMLDateiname, "Einstellungen", "Ausrichtung", "OL")
        End If

        'Typen zusätzlich abspeichern
        Dim gesAnzTyp10 As Integer = 0
        Dim gesAnzKoord As Integer = 0

        ' All 64 array slots are written, whatever the visible grid size. Each run therefore
        ' always produces the same set of Symboltyp, Outputs_ and SymbolnummerManuell keys.
        For i As Integer = 1 To 8 * 8
            XMLWrite(XMLDateiname, "Einstellungen", "Symboltyp" & i.ToString, Symboltyp(i).ToString)
            If Expertenmodus = True Then
                XMLWrite(XMLDateiname, "Einstellungen", "Outputs_" & i.ToString, Koordinaten(i).ToString)
                ' gesAnzKoord counts slots whose output value is above 0. gesAnzTyp10 counts every
                ' slot with a manual number other than -1, whatever its type.
                If Koordinaten(i) > 0 Then gesAnzKoord += 1
                XMLWrite(XMLDateiname, "Einstellungen", "SymbolnummerManuell" & i.ToString, SyNrManuell(i))
                If SyNrManuell(i) > -1 Then
                    gesAnzTyp10 += 1
                End If


            Else
                ' In normal mode fixed values are written ("0" and "-1"), the same ones the reset
                ' loop put into the arrays. Both counters stay 0.
                XMLWrite(XMLDateiname, "Einstellungen", "Outputs_" & i.ToString, "0")
                XMLWrite(XMLDateiname, "Einstellungen", "SymbolnummerManuell" & i.ToString, "-1")
            End If

        Next

        ' Expertenmodus and the two counters are passed to XMLWrite as Boolean and Integer, not
        ' converted with ToString like the other values.
        XMLWrite(XMLDateiname, "Einstellungen", "Expertenmodus", Expertenmodus)
        XMLWrite(XMLDateiname, "Einstellungen", "SymbolnummerGesamt", gesAnzTyp10)
        XMLWrite(XMLDateiname, "Einstellungen", "KoordinatenGesamt", gesAnzKoord)

        ' The new .SGE path is added to the recent-files list, and the menu is rebuilt straight
        ' away.
        _LastFiles.AddFileToList(XMLDateiname, _Datafile.FullName)
        Refresh_LastFiles()

        CBox_Abwahl.Checked = True  'neu 29122018
        ' The file just written is loaded back in through LetzteVorlage. The window then shows the
        ' saved state, including the normal-mode changes made to the arrays.
        SymboleLaden(LetzteVorlage)  'neu, inkl Info-Textbox, Symbolbild, Gesamtimage unten links, Grafik, Bild_Symbol

        'Labels und Preview erstellen
        Bild_Symbol()

        'neues erstelltes gesamtbild zeichnen lassen 
        Gitter()

        ' ChangeSymbol is set to False only here, at the end of a complete save. An aborted save
        ' leaves it unchanged.
        ChangeSymbol = False

        Infobereich()

        Menuleiste_Refresh()
        Pruefe_Uebertrag()

        ' The cursor is set back before the success box, so it is normal while the box is waiting
        ' for the user.
        Me.Cursor = Cursors.Default
      
        ' The success message names the group with the name checked at the start of the save.
        MessageBox.Show(Me, "Symbolgruppe :  ' " & Symbolname & " '" & vbNewLine &
                        "erfolgreich gespeichert", TE_Programname, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

End Class
