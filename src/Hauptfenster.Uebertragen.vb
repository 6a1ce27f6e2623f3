' Rebuilds the five symbol sheets of the selected user table, one each for tiles of 12, 16, 20, 24
' and 28 pixels, from the template images listed in DGV_Übertrag. The current sheets are loaded,
' copied into new bitmaps and released. Each grid row then selects a template, a cell position
' from Matrix and a selector value that decides which layers are copied from the template and
' which cells are blanked. Only after every row is drawn are the old sheet files deleted, the new
' ones saved as PNG and the path arrays pointed at the PNG files.
Imports System.IO
Imports System.Drawing.Imaging
Imports System.IO.Compression

Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects CB_Usertabellen to have a selection, since each of the Sym..Bild_Datei arrays is
    ''' indexed with SelectedIndex + 1, and expects every Nu_ read from the grid to be a valid index
    ''' into Matrix.
    ''' </summary>
    Private Sub Uebertragen()
        ' Image.FromFile keeps each sheet file locked for as long as its Image object lives, so
        ' these five images are only used long enough to be copied.
        PBox12.Image = Image.FromFile(Sym12Bild_Datei(CB_Usertabellen.SelectedIndex + 1))
        PBox16.Image = Image.FromFile(Sym16Bild_Datei(CB_Usertabellen.SelectedIndex + 1))
        PBox20.Image = Image.FromFile(Sym20Bild_Datei(CB_Usertabellen.SelectedIndex + 1))
        PBox24.Image = Image.FromFile(Sym24Bild_Datei(CB_Usertabellen.SelectedIndex + 1))
        PBox28.Image = Image.FromFile(Sym28Bild_Datei(CB_Usertabellen.SelectedIndex + 1))
        ' Each target has the same pixel size as its loaded sheet, so cells not touched by the
        ' loop below keep their old pixels.
        Dim bTarget12 As New Bitmap(PBox12.Image.Width, PBox12.Image.Height)
        Dim bTarget16 As New Bitmap(PBox16.Image.Width, PBox16.Image.Height)
        Dim bTarget20 As New Bitmap(PBox20.Image.Width, PBox20.Image.Height)
        Dim bTarget24 As New Bitmap(PBox24.Image.Width, PBox24.Image.Height)
        Dim bTarget28 As New Bitmap(PBox28.Image.Width, PBox28.Image.Height)
        Dim g12 As Graphics = Graphics.FromImage(bTarget12)
        Dim g16 As Graphics = Graphics.FromImage(bTarget16)
        Dim g20 As Graphics = Graphics.FromImage(bTarget20)
        Dim g24 As Graphics = Graphics.FromImage(bTarget24)
        Dim g28 As Graphics = Graphics.FromImage(bTarget28)
        ' Drawing the loaded sheet at the origin makes each target a full copy; the loop then
        ' paints single cells over this copy.
        g12.DrawImage(PBox12.Image, 0, 0)
        g16.DrawImage(PBox16.Image, 0, 0)
        g20.DrawImage(PBox20.Image, 0, 0)
        g24.DrawImage(PBox24.Image, 0, 0)
        g28.DrawImage(PBox28.Image, 0, 0)
        ' A 28 x 28 tile is large enough for the biggest cell size; the smaller sizes draw only
        ' its top-left 12, 16, 20 or 24 pixel square.
        Dim B_Lee As Bitmap = New Bitmap(28, 28)                                        'Image-Pixelbild erstellen
        Dim g_Lee As Graphics = Graphics.FromImage(B_Lee)                               'grafische Umgebung abrufen und festlegen
        ' Tiles drawn from B_Lee use the default GDI+ blending, so a cell is fully covered only as
        ' far as MyColor is opaque.
        g_Lee.Clear(MyColor)
        ' Releasing the loaded sheets frees their files so the File.Delete calls after the loop
        ' can remove them; from here on only bTarget12 to bTarget28 hold the sheet pixels.
        PBox12.Image.Dispose()
        PBox16.Image.Dispose()
        PBox20.Image.Dispose()
        PBox24.Image.Dispose()
        PBox28.Image.Dispose()
        Dim nBild = New Bitmap(150, 570)
        ' Source layout of every template: one 30-pixel-wide column per size, at x = 0, 30, 60, 90
        ' and 120, each holding a square of that size. This first row at y = 0 is the base symbol.
        Dim src12 As New Rectangle(0, 0, 12, 12)
        Dim src16 As New Rectangle(30, 0, 16, 16)
        Dim src20 As New Rectangle(60, 0, 20, 20)
        Dim src24 As New Rectangle(90, 0, 24, 24)
        Dim src28 As New Rectangle(120, 0, 28, 28)
        ' Second template row, y = 30, copied into the cell one step below the base cell.
        Dim src12_N As New Rectangle(0, 30, 12, 12)
        Dim src16_N As New Rectangle(30, 30, 16, 16)
        Dim src20_N As New Rectangle(60, 30, 20, 20)
        Dim src24_N As New Rectangle(90, 30, 24, 24)
        Dim src28_N As New Rectangle(120, 30, 28, 28)
        ' Third template row, y = 60, copied two cells below the base cell.
        Dim src12_Q As New Rectangle(0, 60, 12, 12)
        Dim src16_Q As New Rectangle(30, 60, 16, 16)
        Dim src20_Q As New Rectangle(60, 60, 20, 20)
        Dim src24_Q As New Rectangle(90, 60, 24, 24)
        Dim src28_Q As New Rectangle(120, 60, 28, 28)
        ' Fourth template row, y = 90, copied three cells below the base cell.
        Dim src12_X As New Rectangle(0, 90, 12, 12)
        Dim src16_X As New Rectangle(30, 90, 16, 16)
        Dim src20_X As New Rectangle(60, 90, 20, 20)
        Dim src24_X As New Rectangle(90, 90, 24, 24)
        Dim src28_X As New Rectangle(120, 90, 28, 28)
        ' Fifth template row, y = 120, copied four cells below the base cell. No rectangle reads
        ' the template at y = 150.
        Dim src12_M As New Rectangle(0, 120, 12, 12)
        Dim src16_M As New Rectangle(30, 120, 16, 16)
        Dim src20_M As New Rectangle(60, 120, 20, 20)
        Dim src24_M As New Rectangle(90, 120, 24, 24)
        Dim src28_M As New Rectangle(120, 120, 28, 28)
        ' Template row at y = 180, used only for selector values 4 and 5.
        Dim src12_Getriebe As New Rectangle(0, 180, 12, 12)
        Dim src16_Getriebe As New Rectangle(30, 180, 16, 16)
        Dim src20_Getriebe As New Rectangle(60, 180, 20, 20)
        Dim src24_Getriebe As New Rectangle(90, 180, 24, 24)
        Dim src28_Getriebe As New Rectangle(120, 180, 28, 28)
        ' Template row at y = 210, also used only for selector values 4 and 5.
        Dim src12_Getriebe_Ersatz As New Rectangle(0, 210, 12, 12)
        Dim src16_Getriebe_Ersatz As New Rectangle(30, 210, 16, 16)
        Dim src20_Getriebe_Ersatz As New Rectangle(60, 210, 20, 20)
        Dim src24_Getriebe_Ersatz As New Rectangle(90, 210, 24, 24)
        Dim src28_Getriebe_Ersatz As New Rectangle(120, 210, 28, 28)
        ' Each grid row transfers one template into the sheets. With no rows the loop body never
        ' runs, and the old sheets are simply written back as PNG files.
        For z As Integer = 0 To DGV_Übertrag.RowCount - 1
            ' CInt gives an Integer that is then converted to UInt32, so a negative value in
            ' column 6 throws an OverflowException here.
            Dim Nu_ As UInt32 = CInt(DGV_Übertrag.Rows(z).Cells(6).Value)                 'Datridary-Wert
            ' The folder and the file name from column 5 are joined with no separator added. An
            ' empty cell makes Value Nothing, and ToString then throws.
            Dim NchBild As String = LetzterVorlagenpfad & DGV_Übertrag.Rows(z).Cells(5).Value.ToString          'Dateiabfrage mit Pfad
            ' Column 4 selects which layers are copied or blanked in the If blocks below.
            Dim colBild As Integer = DGV_Übertrag.Rows(z).Cells(4).Value        'Zielfarbe Bild
            ' The image of the previous row is released first, so its file is not kept locked.
            If z > 0 Then PBoxSymbol.Image.Dispose()
            ' The template just loaded stays in PBoxSymbol and is the source for every template
            ' draw in this pass of the loop.
            PBoxSymbol.Image = Image.FromFile(NchBild)              'Pixelbild laden
            ' Sheet cells sit on a pitch of size + 1 with a 1-pixel offset. Example: xMatrix = 2,
            ' yMatrix = 5 at size 16 gives (2·17+1, 5·17+1) = (35, 86).
            Dim dest12 As New Rectangle((Matrix(Nu_).xMatrix * 13 + 1), (Matrix(Nu_).yMatrix * 13 + 1), 12, 12)
            Dim dest16 As New Rectangle((Matrix(Nu_).xMatrix * 17 + 1), (Matrix(Nu_).yMatrix * 17 + 1), 16, 16)
            Dim dest20 As New Rectangle((Matrix(Nu_).xMatrix * 21 + 1), (Matrix(Nu_).yMatrix * 21 + 1), 20, 20)
            Dim dest24 As New Rectangle((Matrix(Nu_).xMatrix * 25 + 1), (Matrix(Nu_).yMatrix * 25 + 1), 24, 24)
            Dim dest28 As New Rectangle((Matrix(Nu_).xMatrix * 29 + 1), (Matrix(Nu_).yMatrix * 29 + 1), 28, 28)
            ' The offset size + 2 is one pitch plus the 1-pixel border, so this is the cell
            ' directly below the base cell. For size 16: 5·17 + 18 = 103 = 86 + 17.
            Dim dest12_N As New Rectangle((Matrix(Nu_).xMatrix * 13 + 1), (Matrix(Nu_).yMatrix * 13 + 14), 12, 12)
            Dim dest16_N As New Rectangle((Matrix(Nu_).xMatrix * 17 + 1), (Matrix(Nu_).yMatrix * 17 + 18), 16, 16)
            Dim dest20_N As New Rectangle((Matrix(Nu_).xMatrix * 21 + 1), (Matrix(Nu_).yMatrix * 21 + 22), 20, 20)
            Dim dest24_N As New Rectangle((Matrix(Nu_).xMatrix * 25 + 1), (Matrix(Nu_).yMatrix * 25 + 26), 24, 24)
            Dim dest28_N As New Rectangle((Matrix(Nu_).xMatrix * 29 + 1), (Matrix(Nu_).yMatrix * 29 + 30), 28, 28)
            ' Two pitches plus one: 2·13+1 = 27 for size 12 and 2·29+1 = 59 for size 28.
            Dim dest12_Q As New Rectangle((Matrix(Nu_).xMatrix * 13 + 1), (Matrix(Nu_).yMatrix * 13 + 27), 12, 12)
            Dim dest16_Q As New Rectangle((Matrix(Nu_).xMatrix * 17 + 1), (Matrix(Nu_).yMatrix * 17 + 35), 16, 16)
            Dim dest20_Q As New Rectangle((Matrix(Nu_).xMatrix * 21 + 1), (Matrix(Nu_).yMatrix * 21 + 43), 20, 20)
            Dim dest24_Q As New Rectangle((Matrix(Nu_).xMatrix * 25 + 1), (Matrix(Nu_).yMatrix * 25 + 51), 24, 24)
            Dim dest28_Q As New Rectangle((Matrix(Nu_).xMatrix * 29 + 1), (Matrix(Nu_).yMatrix * 29 + 59), 28, 28)
            ' Three pitches plus one, so 40 for size 12 and 88 for size 28.
            Dim dest12_X As New Rectangle((Matrix(Nu_).xMatrix * 13 + 1), (Matrix(Nu_).yMatrix * 13 + 40), 12, 12)
            Dim dest16_X As New Rectangle((Matrix(Nu_).xMatrix * 17 + 1), (Matrix(Nu_).yMatrix * 17 + 52), 16, 16)
            Dim dest20_X As New Rectangle((Matrix(Nu_).xMatrix * 21 + 1), (Matrix(Nu_).yMatrix * 21 + 64), 20, 20)
            Dim dest24_X As New Rectangle((Matrix(Nu_).xMatrix * 25 + 1), (Matrix(Nu_).yMatrix * 25 + 76), 24, 24)
            Dim dest28_X As New Rectangle((Matrix(Nu_).xMatrix * 29 + 1), (Matrix(Nu_).yMatrix * 29 + 88), 28, 28)
            ' Four pitches plus one, so 53 for size 12 and 117 for size 28.
            Dim dest12_M As New Rectangle((Matrix(Nu_).xMatrix * 13 + 1), (Matrix(Nu_).yMatrix * 13 + 53), 12, 12)
            Dim dest16_M As New Rectangle((Matrix(Nu_).xMatrix * 17 + 1), (Matrix(Nu_).yMatrix * 17 + 69), 16, 16)
            Dim dest20_M As New Rectangle((Matrix(Nu_).xMatrix * 21 + 1), (Matrix(Nu_).yMatrix * 21 + 85), 20, 20)
            Dim dest24_M As New Rectangle((Matrix(Nu_).xMatrix * 25 + 1), (Matrix(Nu_).yMatrix * 25 + 101), 24, 24)
            Dim dest28_M As New Rectangle((Matrix(Nu_).xMatrix * 29 + 1), (Matrix(Nu_).yMatrix * 29 + 117), 28, 28)
            ' zeilenabstand moves the _K cells to the right by a number of grid columns, and
            ' zeilen_Spiegel does the same for the _Getriebe cells.
            Dim zeilenabstand As Integer = 24                                                   'Kippzeilen
            Dim zeilen_Spiegel As Integer = 48
            ' For Nu_ 588 to 595 only the first shift becomes 40, while the second stays 48. For
            ' Nu_ 0 to 7 the shifts are 28 and 36. The two ranges do not overlap, so the order of
            ' these checks does not matter.
            If Nu_ > 587 And Nu_ < 596 Then zeilenabstand = 40                                  'Riegel (8-Getriebe)
            If Nu_ < 8 Then
                zeilenabstand = 28
                zeilen_Spiegel = 36
            End If
            ' The same three rows as base, _N and _Q, shifted right by zeilenabstand columns.
            ' Example: xMatrix = 3 at size 12 with the default 24 gives (3+24)·13+1 = 352.
            Dim dest12_K As New Rectangle(((Matrix(Nu_).xMatrix + zeilenabstand) * 13 + 1), (Matrix(Nu_).yMatrix * 13 + 1), 12, 12)
            Dim dest16_K As New Rectangle(((Matrix(Nu_).xMatrix + zeilenabstand) * 17 + 1), (Matrix(Nu_).yMatrix * 17 + 1), 16, 16)
            Dim dest20_K As New Rectangle(((Matrix(Nu_).xMatrix + zeilenabstand) * 21 + 1), (Matrix(Nu_).yMatrix * 21 + 1), 20, 20)
            Dim dest24_K As New Rectangle(((Matrix(Nu_).xMatrix + zeilenabstand) * 25 + 1), (Matrix(Nu_).yMatrix * 25 + 1), 24, 24)
            Dim dest28_K As New Rectangle(((Matrix(Nu_).xMatrix + zeilenabstand) * 29 + 1), (Matrix(Nu_).yMatrix * 29 + 1), 28, 28)
            Dim dest12_N_K As New Rectangle(((Matrix(Nu_).xMatrix + zeilenabstand) * 13 + 1), (Matrix(Nu_).yMatrix * 13 + 14), 12, 12)
            Dim dest16_N_K As New Rectangle(((Matrix(Nu_).xMatrix + zeilenabstand) * 17 + 1), (Matrix(Nu_).yMatrix * 17 + 18), 16, 16)
            Dim dest20_N_K As New Rectangle(((Matrix(Nu_).xMatrix + zeilenabstand) * 21 + 1), (Matrix(Nu_).yMatrix * 21 + 22), 20, 20)
            Dim dest24_N_K As New Rectangle(((Matrix(Nu_).xMatrix + zeilenabstand) * 25 + 1), (Matrix(Nu_).yMatrix * 25 + 26), 24, 24)
            Dim dest28_N_K As New Rectangle(((Matrix(Nu_).xMatrix + zeilenabstand) * 29 + 1), (Matrix(Nu_).yMatrix * 29 + 30), 28, 28)
            Dim dest12_Q_K As New Rectangle(((Matrix(Nu_).xMatrix + zeilenabstand) * 13 + 1), (Matrix(Nu_).yMatrix * 13 + 27), 12, 12)
            Dim dest16_Q_K As New Rectangle(((Matrix(Nu_).xMatrix + zeilenabstand) * 17 + 1), (Matrix(Nu_).yMatrix * 17 + 35), 16, 16)
            Dim dest20_Q_K As New Rectangle(((Matrix(Nu_).xMatrix + zeilenabstand) * 21 + 1), (Matrix(Nu_).yMatrix * 21 + 43), 20, 20)
            Dim dest24_Q_K As New Rectangle(((Matrix(Nu_).xMatrix + zeilenabstand) * 25 + 1), (Matrix(Nu_).yMatrix * 25 + 51), 24, 24)
            Dim dest28_Q_K As New Rectangle(((Matrix(Nu_).xMatrix + zeilenabstand) * 29 + 1), (Matrix(Nu_).yMatrix * 29 + 59), 28, 28)
            ' The column shifted by zeilen_Spiegel. Since zeilenabstand and zeilen_Spiegel always
            ' differ (24/48, 40/48 or 28/36), these cells never coincide with the _K cells.
            Dim dest12_Getriebe As New Rectangle(((Matrix(Nu_).xMatrix + zeilen_Spiegel) * 13 + 1), (Matrix(Nu_).yMatrix * 13 + 1), 12, 12)
            Dim dest16_Getriebe As New Rectangle(((Matrix(Nu_).xMatrix + zeilen_Spiegel) * 17 + 1), (Matrix(Nu_).yMatrix * 17 + 1), 16, 16)
            Dim dest20_Getriebe As New Rectangle(((Matrix(Nu_).xMatrix + zeilen_Spiegel) * 21 + 1), (Matrix(Nu_).yMatrix * 21 + 1), 20, 20)
            Dim dest24_Getriebe As New Rectangle(((Matrix(Nu_).xMatrix + zeilen_Spiegel) * 25 + 1), (Matrix(Nu_).yMatrix * 25 + 1), 24, 24)
            Dim dest28_Getriebe As New Rectangle(((Matrix(Nu_).xMatrix + zeilen_Spiegel) * 29 + 1), (Matrix(Nu_).yMatrix * 29 + 1), 28, 28)
            Dim dest12_Getriebe_N As New Rectangle(((Matrix(Nu_).xMatrix + zeilen_Spiegel) * 13 + 1), (Matrix(Nu_).yMatrix * 13 + 14), 12, 12)
            Dim dest16_Getriebe_N As New Rectangle(((Matrix(Nu_).xMatrix + zeilen_Spiegel) * 17 + 1), (Matrix(Nu_).yMatrix * 17 + 18), 16, 16)
            Dim dest20_Getriebe_N As New Rectangle(((Matrix(Nu_).xMatrix + zeilen_Spiegel) * 21 + 1), (Matrix(Nu_).yMatrix * 21 + 22), 20, 20)
            Dim dest24_Getriebe_N As New Rectangle(((Matrix(Nu_).xMatrix + zeilen_Spiegel) * 25 + 1), (Matrix(Nu_).yMatrix * 25 + 26), 24, 24)
            Dim dest28_Getriebe_N As New Rectangle(((Matrix(Nu_).xMatrix + zeilen_Spiegel) * 29 + 1), (Matrix(Nu_).yMatrix * 29 + 30), 28, 28)
            Dim dest12_Getriebe_Q As New Rectangle(((Matrix(Nu_).xMatrix + zeilen_Spiegel) * 13 + 1), (Matrix(Nu_).yMatrix * 13 + 27), 12, 12)
            Dim dest16_Getriebe_Q As New Rectangle(((Matrix(Nu_).xMatrix + zeilen_Spiegel) * 17 + 1), (Matrix(Nu_).yMatrix * 17 + 35), 16, 16)
            Dim dest20_Getriebe_Q As New Rectangle(((Matrix(Nu_).xMatrix + zeilen_Spiegel) * 21 + 1), (Matrix(Nu_).yMatrix * 21 + 43), 20, 20)
            Dim dest24_Getriebe_Q As New Rectangle(((Matrix(Nu_).xMatrix + zeilen_Spiegel) * 25 + 1), (Matrix(Nu_).yMatrix * 25 + 51), 24, 24)
            Dim dest28_Getriebe_Q As New Rectangle(((Matrix(Nu_).xMatrix + zeilen_Spiegel) * 29 + 1), (Matrix(Nu_).yMatrix * 29 + 59), 28, 28)

            ' Any value below 9, including 0 and negatives, writes the base symbol. Values 9 and
            ' above leave the base cell as it was on the old sheet.
            If colBild < 9 Then                                    'key.image
                g12.DrawImage(Me.PBoxSymbol.Image, dest12, src12, GraphicsUnit.Pixel)
                g16.DrawImage(Me.PBoxSymbol.Image, dest16, src16, GraphicsUnit.Pixel)
                g20.DrawImage(Me.PBoxSymbol.Image, dest20, src20, GraphicsUnit.Pixel)
                g24.DrawImage(Me.PBoxSymbol.Image, dest24, src24, GraphicsUnit.Pixel)
                g28.DrawImage(Me.PBoxSymbol.Image, dest28, src28, GraphicsUnit.Pixel)
            End If

            ' Values 1 to 7 copy the second template row. Value 0 leaves the cell below unchanged.
            If colBild > 0 And colBild < 8 Then                       '.image_N
                g12.DrawImage(PBoxSymbol.Image, dest12_N, src12_N, GraphicsUnit.Pixel)
                g16.DrawImage(PBoxSymbol.Image, dest16_N, src16_N, GraphicsUnit.Pixel)
                g20.DrawImage(PBoxSymbol.Image, dest20_N, src20_N, GraphicsUnit.Pixel)
                g24.DrawImage(PBoxSymbol.Image, dest24_N, src24_N, GraphicsUnit.Pixel)
                g28.DrawImage(PBoxSymbol.Image, dest28_N, src28_N, GraphicsUnit.Pixel)
            End If

            ' Value 8 paints the cell below with the blank tile instead of a template row.
            If colBild = 8 Then                       '.image_N - nichts
                g12.DrawImage(B_Lee, dest12_N, 0, 0, 12, 12, GraphicsUnit.Pixel)
                g16.DrawImage(B_Lee, dest16_N, 0, 0, 16, 16, GraphicsUnit.Pixel)
                g20.DrawImage(B_Lee, dest20_N, 0, 0, 20, 20, GraphicsUnit.Pixel)
                g24.DrawImage(B_Lee, dest24_N, 0, 0, 24, 24, GraphicsUnit.Pixel)
                g28.DrawImage(B_Lee, dest28_N, 0, 0, 28, 28, GraphicsUnit.Pixel)
            End If

            ' Every positive value, including 8 and values above 9, copies the third template row
            ' two cells below.
            If colBild > 0 Then     '.image - Querspiegelung FreeHand
                g12.DrawImage(PBoxSymbol.Image, dest12_Q, src12_Q, GraphicsUnit.Pixel)
                g16.DrawImage(PBoxSymbol.Image, dest16_Q, src16_Q, GraphicsUnit.Pixel)
                g20.DrawImage(PBoxSymbol.Image, dest20_Q, src20_Q, GraphicsUnit.Pixel)
                g24.DrawImage(PBoxSymbol.Image, dest24_Q, src24_Q, GraphicsUnit.Pixel)
                g28.DrawImage(PBoxSymbol.Image, dest28_Q, src28_Q, GraphicsUnit.Pixel)
            End If
            ' Only values 1, 3 and 7 copy the fourth template row. Other values leave that cell as
            ' it was, except 8, which blanks it next.
            If colBild = 1 Or colBild = 3 Or colBild = 7 Then     '.image_X - Beleuchtung
                g12.DrawImage(Me.PBoxSymbol.Image, dest12_X, src12_X, GraphicsUnit.Pixel)                                           'weiß
                g16.DrawImage(PBoxSymbol.Image, dest16_X, src16_X, GraphicsUnit.Pixel)
                g20.DrawImage(PBoxSymbol.Image, dest20_X, src20_X, GraphicsUnit.Pixel)
                g24.DrawImage(PBoxSymbol.Image, dest24_X, src24_X, GraphicsUnit.Pixel)
                g28.DrawImage(PBoxSymbol.Image, dest28_X, src28_X, GraphicsUnit.Pixel)
            End If

            ' Like the second row, value 8 blanks the fourth-row cell instead of copying it.
            If colBild = 8 Then     '.image_X - kein Bild anzeigen
                g12.DrawImage(B_Lee, dest12_X, 0, 0, 12, 12, GraphicsUnit.Pixel)
                g16.DrawImage(B_Lee, dest16_X, 0, 0, 16, 16, GraphicsUnit.Pixel)
                g20.DrawImage(B_Lee, dest20_X, 0, 0, 20, 20, GraphicsUnit.Pixel)
                g24.DrawImage(B_Lee, dest24_X, 0, 0, 24, 24, GraphicsUnit.Pixel)
                g28.DrawImage(B_Lee, dest28_X, 0, 0, 28, 28, GraphicsUnit.Pixel)
            End If

            ' Only value 7 writes the fifth row. So 7 fills base, second, third, fourth and fifth
            ' cells; 0 fills only the base; 8 fills base and third and blanks second and fourth.
            If colBild = 7 Then                  '.image-M - Taste Maske
                g12.DrawImage(PBoxSymbol.Image, dest12_M, src12_M, GraphicsUnit.Pixel)
                g16.DrawImage(PBoxSymbol.Image, dest16_M, src16_M, GraphicsUnit.Pixel)
                g20.DrawImage(PBoxSymbol.Image, dest20_M, src20_M, GraphicsUnit.Pixel)
                g24.DrawImage(PBoxSymbol.Image, dest24_M, src24_M, GraphicsUnit.Pixel)
                g28.DrawImage(PBoxSymbol.Image, dest28_M, src28_M, GraphicsUnit.Pixel)
            End If

            ' Values 4 and 5 also fill the shifted _K cells and blank the _Getriebe cells, on top
            ' of the base, second and third cells written above.
            If colBild = 4 Or colBild = 5 Then                  '.image-getriebe
                ' The top shifted cell is blanked, not copied.
                g12.DrawImage(B_Lee, dest12_K, 0, 0, 12, 12, GraphicsUnit.Pixel)
                g16.DrawImage(B_Lee, dest16_K, 0, 0, 16, 16, GraphicsUnit.Pixel)
                g20.DrawImage(B_Lee, dest20_K, 0, 0, 20, 20, GraphicsUnit.Pixel)
                g24.DrawImage(B_Lee, dest24_K, 0, 0, 24, 24, GraphicsUnit.Pixel)
                g28.DrawImage(B_Lee, dest28_K, 0, 0, 28, 28, GraphicsUnit.Pixel)

                ' The y = 180 template row goes one cell down in the _K column, not into its top
                ' cell.
                g12.DrawImage(PBoxSymbol.Image, dest12_N_K, src12_Getriebe, GraphicsUnit.Pixel)
                g16.DrawImage(PBoxSymbol.Image, dest16_N_K, src16_Getriebe, GraphicsUnit.Pixel)
                g20.DrawImage(PBoxSymbol.Image, dest20_N_K, src20_Getriebe, GraphicsUnit.Pixel)
                g24.DrawImage(PBoxSymbol.Image, dest24_N_K, src24_Getriebe, GraphicsUnit.Pixel)
                g28.DrawImage(PBoxSymbol.Image, dest28_N_K, src28_Getriebe, GraphicsUnit.Pixel)

                ' The y = 210 template row goes two cells down in the _K column.
                g12.DrawImage(PBoxSymbol.Image, dest12_Q_K, src12_Getriebe_Ersatz, GraphicsUnit.Pixel)
                g16.DrawImage(PBoxSymbol.Image, dest16_Q_K, src16_Getriebe_Ersatz, GraphicsUnit.Pixel)
                g20.DrawImage(PBoxSymbol.Image, dest20_Q_K, src20_Getriebe_Ersatz, GraphicsUnit.Pixel)
                g24.DrawImage(PBoxSymbol.Image, dest24_Q_K, src24_Getriebe_Ersatz, GraphicsUnit.Pixel)
                g28.DrawImage(PBoxSymbol.Image, dest28_Q_K, src28_Getriebe_Ersatz, GraphicsUnit.Pixel)

                ' All three cells of the zeilen_Spiegel column are blanked for these values. Their
                ' rectangles differ from every _K rectangle, so the order of these groups does not
                ' change the result.
                g12.DrawImage(B_Lee, dest12_Getriebe, 0, 0, 12, 12, GraphicsUnit.Pixel)
                g16.DrawImage(B_Lee, dest16_Getriebe, 0, 0, 16, 16, GraphicsUnit.Pixel)
                g20.DrawImage(B_Lee, dest20_Getriebe, 0, 0, 20, 20, GraphicsUnit.Pixel)
                g24.DrawImage(B_Lee, dest24_Getriebe, 0, 0, 24, 24, GraphicsUnit.Pixel)
                g28.DrawImage(B_Lee, dest28_Getriebe, 0, 0, 28, 28, GraphicsUnit.Pixel)

                g12.DrawImage(B_Lee, dest12_Getriebe_N, 0, 0, 12, 12, GraphicsUnit.Pixel)         '.image
                g16.DrawImage(B_Lee, dest16_Getriebe_N, 0, 0, 16, 16, GraphicsUnit.Pixel)
                g20.DrawImage(B_Lee, dest20_Getriebe_N, 0, 0, 20, 20, GraphicsUnit.Pixel)
                g24.DrawImage(B_Lee, dest24_Getriebe_N, 0, 0, 24, 24, GraphicsUnit.Pixel)
                g28.DrawImage(B_Lee, dest28_Getriebe_N, 0, 0, 28, 28, GraphicsUnit.Pixel)

                g12.DrawImage(B_Lee, dest12_Getriebe_Q, 0, 0, 12, 12, GraphicsUnit.Pixel)           '.image
                g16.DrawImage(B_Lee, dest16_Getriebe_Q, 0, 0, 16, 16, GraphicsUnit.Pixel)
                g20.DrawImage(B_Lee, dest20_Getriebe_Q, 0, 0, 20, 20, GraphicsUnit.Pixel)
                g24.DrawImage(B_Lee, dest24_Getriebe_Q, 0, 0, 24, 24, GraphicsUnit.Pixel)
                g28.DrawImage(B_Lee, dest28_Getriebe_Q, 0, 0, 28, 28, GraphicsUnit.Pixel)
            End If
        Next
        ' The old sheets are deleted only after every row is drawn. If a row throws (missing
        ' template, empty cell, bad index), the old files stay as they were.
        File.Delete(Sym12Bild_Datei(CB_Usertabellen.SelectedIndex + 1))
        ' One progress step is taken after each of the five deletions.
        ProgBar()
        File.Delete(Sym16Bild_Datei(CB_Usertabellen.SelectedIndex + 1))
        ProgBar()
        File.Delete(Sym20Bild_Datei(CB_Usertabellen.SelectedIndex + 1))
        ProgBar()
        File.Delete(Sym24Bild_Datei(CB_Usertabellen.SelectedIndex + 1))
        ProgBar()
        File.Delete(Sym28Bild_Datei(CB_Usertabellen.SelectedIndex + 1))
        ProgBar()
        ' Each new sheet goes to the _PNG path at the same index. The target bitmaps are
        ' independent of the deleted files because of the copy made before the loop.
        bTarget12.Save(Sym12Bild_Datei_PNG(CB_Usertabellen.SelectedIndex + 1), Imaging.ImageFormat.Png)       'pixelbild als PNG speichern
        bTarget16.Save(Sym16Bild_Datei_PNG(CB_Usertabellen.SelectedIndex + 1), Imaging.ImageFormat.Png)       'pixelbild als PNG speichern
        bTarget20.Save(Sym20Bild_Datei_PNG(CB_Usertabellen.SelectedIndex + 1), Imaging.ImageFormat.Png)       'pixelbild als PNG speichern
        bTarget24.Save(Sym24Bild_Datei_PNG(CB_Usertabellen.SelectedIndex + 1), Imaging.ImageFormat.Png)       'pixelbild als PNG speichern
        bTarget28.Save(Sym28Bild_Datei_PNG(CB_Usertabellen.SelectedIndex + 1), Imaging.ImageFormat.Png)       'pixelbild als PNG speichern
        ' After this, the next call of this method loads the PNG files just written instead of the
        ' old sheet paths.
        Sym12Bild_Datei(CB_Usertabellen.SelectedIndex + 1) = Sym12Bild_Datei_PNG(CB_Usertabellen.SelectedIndex + 1)
        Sym16Bild_Datei(CB_Usertabellen.SelectedIndex + 1) = Sym16Bild_Datei_PNG(CB_Usertabellen.SelectedIndex + 1)
        Sym20Bild_Datei(CB_Usertabellen.SelectedIndex + 1) = Sym20Bild_Datei_PNG(CB_Usertabellen.SelectedIndex + 1)
        Sym24Bild_Datei(CB_Usertabellen.SelectedIndex + 1) = Sym24Bild_Datei_PNG(CB_Usertabellen.SelectedIndex + 1)
        Sym28Bild_Datei(CB_Usertabellen.SelectedIndex + 1) = Sym28Bild_Datei_PNG(CB_Usertabellen.SelectedIndex + 1)
        ' The Graphics objects are disposed before the bitmaps they draw on.
        g12.Dispose()
        g16.Dispose()
        g20.Dispose()
        g24.Dispose()
        g28.Dispose()
        g_Lee.Dispose()
        bTarget12.Dispose()
        bTarget16.Dispose()
        bTarget20.Dispose()
        bTarget24.Dispose()
        bTarget28.Dispose()
        B_Lee.Dispose()
        nBild.Dispose()
    End Sub
End Class
