Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

#Region "Löschfunktionen"
    ''' <summary>
    ''' Clears the checked symbols of the selected user table. It copies the five sheets into
    ''' memory, overdraws each symbol's tiles with the vacant templates, writes the localized texts
    ''' through Init, deletes the old sheet files, saves the sheets as PNG and points Init at the
    ''' new files.
    ''' </summary>
    Private Sub Symbole_löschen()
        Dim Bild As Bitmap

        ' Bitmap12 to Bitmap28 become the edited sheets. They receive the copy of the loaded sheet
        ' and every overdrawn cell, and they are what is saved as PNG at the end.
        Dim Bitmap12 As Bitmap
        Dim Bitmap16 As Bitmap
        Dim Bitmap20 As Bitmap
        Dim Bitmap24 As Bitmap
        Dim Bitmap28 As Bitmap

        ' SelectedIndex + 1 is the index of every Init table used in this method. With no
        ' selection, SelectedIndex is -1 and entry 0 is read. FromFile throws
        ' FileNotFoundException if a sheet file is missing, and this happens before anything is
        ' deleted.
        PBox12.Image = Bitmap.FromFile(Init.Sym12Bild_Datei(CB_Usertabellen.SelectedIndex + 1))
        ' The 16 px sheet is loaded the same way. All five loads use SelectedIndex + 1, so the
        ' five files belong to one table.
        PBox16.Image = Bitmap.FromFile(Init.Sym16Bild_Datei(CB_Usertabellen.SelectedIndex + 1))
        PBox20.Image = Bitmap.FromFile(Init.Sym20Bild_Datei(CB_Usertabellen.SelectedIndex + 1))
        PBox24.Image = Bitmap.FromFile(Init.Sym24Bild_Datei(CB_Usertabellen.SelectedIndex + 1))
        PBox28.Image = Bitmap.FromFile(Init.Sym28Bild_Datei(CB_Usertabellen.SelectedIndex + 1))

        ' The new bitmaps have the size of the loaded sheets. Drawing into a separate bitmap frees
        ' the source image, so it can be disposed and its file deleted.
        Bitmap12 = New Bitmap(PBox12.Image.Width, PBox12.Image.Height)
        ' A Bitmap created with only a size is 32-bit ARGB and starts fully transparent. Pixels
        ' that the loaded sheet leaves transparent therefore stay transparent after the copy.
        Bitmap16 = New Bitmap(PBox16.Image.Width, PBox16.Image.Height)
        Bitmap20 = New Bitmap(PBox20.Image.Width, PBox20.Image.Height)
        Bitmap24 = New Bitmap(PBox24.Image.Width, PBox24.Image.Height)
        Bitmap28 = New Bitmap(PBox28.Image.Width, PBox28.Image.Height)

        ' There is one Graphics per sheet. Every later 12 px cell has to go to gr12, 16 px to
        ' gr16, and so on, because each sheet uses its own tile pitch.
        Dim gr12 As Graphics = Graphics.FromImage(Bitmap12)
        Dim gr16 As Graphics = Graphics.FromImage(Bitmap16)
        Dim gr20 As Graphics = Graphics.FromImage(Bitmap20)
        Dim gr24 As Graphics = Graphics.FromImage(Bitmap24)
        Dim gr28 As Graphics = Graphics.FromImage(Bitmap28)

        ' Copying the whole sheet first keeps all untouched tiles. Only the cells of checked
        ' symbols are overdrawn later.
        gr12.DrawImage(PBox12.Image, 0, 0)
        gr16.DrawImage(PBox16.Image, 0, 0)
        gr20.DrawImage(PBox20.Image, 0, 0)
        gr24.DrawImage(PBox24.Image, 0, 0)
        gr28.DrawImage(PBox28.Image, 0, 0)

        ' Bitmap.FromFile keeps the sheet file locked until the image is disposed, so these five
        ' Dispose calls must come before the File.Delete calls below. The pixels survive only
        ' because they were already copied into Bitmap12 to Bitmap28.
        PBox12.Image.Dispose()
        PBox16.Image.Dispose()
        PBox20.Image.Dispose()
        PBox24.Image.Dispose()
        PBox28.Image.Dispose()

        ' This is the first of four ProgBar2 calls. They run after the sheets are loaded, after
        ' the table's name file is looked up, between the two grids, and before the files are
        ' replaced.
        ProgBar2()

        ' 150 by 570 matches the extent of the source cell grid below: the last column ends at x
        ' 148 and the last row at y 568.
        Bild = New Bitmap(150, 570)
        ' Source cell grid in PBoxSymbol.Image: five size columns at x 0, 30, 60, 90 and 120 hold
        ' the 12, 16, 20, 24 and 28 px cells. Each row sits 30 px below the previous one.
        ' Rectangle12K is row 1 at y 0, and a suffix _nK is row n at y = 30*(n-1); for example,
        ' _8K is at y 210. Row 19 at y 540 ends at y 568 for the 28 px cell.
        Dim Rectangle12K As Rectangle = New Rectangle(0, 0, 12, 12)
        ' The 16 px cell of row 1 starts at x 30 and ends at x 46. Each column is 30 px wide, just
        ' as each row is 30 px high.
        Dim Rectangle16K As Rectangle = New Rectangle(30, 0, 16, 16)
        Dim Rectangle20K As Rectangle = New Rectangle(60, 0, 20, 20)
        Dim Rectangle24K As Rectangle = New Rectangle(90, 0, 24, 24)
        Dim Rectangle28K As Rectangle = New Rectangle(120, 0, 28, 28)

        ' Row 2 (y 30) is the source for the destination cells _1K.
        Dim Rectangle12_2K As Rectangle = New Rectangle(0, 30, 12, 12)
        Dim Rectangle16_2K As Rectangle = New Rectangle(30, 30, 16, 16)
        Dim Rectangle20_2K As Rectangle = New Rectangle(60, 30, 20, 20)
        Dim Rectangle24_2K As Rectangle = New Rectangle(90, 30, 24, 24)
        Dim Rectangle28_2K As Rectangle = New Rectangle(120, 30, 28, 28)

        ' Row 3 (y 60) feeds _2K, the last main-column cell that states 2, 4, 5 and 6 draw.
        Dim Rectangle12_3K As Rectangle = New Rectangle(0, 60, 12, 12)
        Dim Rectangle16_3K As Rectangle = New Rectangle(30, 60, 16, 16)
        Dim Rectangle20_3K As Rectangle = New Rectangle(60, 60, 20, 20)
        Dim Rectangle24_3K As Rectangle = New Rectangle(90, 60, 24, 24)
        Dim Rectangle28_3K As Rectangle = New Rectangle(120, 60, 28, 28)

        ' Row 4 (y 90) feeds _3K.
        Dim Rectangle12_4K As Rectangle = New Rectangle(0, 90, 12, 12)
        Dim Rectangle16_4K As Rectangle = New Rectangle(30, 90, 16, 16)
        Dim Rectangle20_4K As Rectangle = New Rectangle(60, 90, 20, 20)
        Dim Rectangle24_4K As Rectangle = New Rectangle(90, 90, 24, 24)
        Dim Rectangle28_4K As Rectangle = New Rectangle(120, 90, 28, 28)

        ' Row 5 (y 120) feeds _4K, which only states 7 and 101 draw.
        Dim Rectangle12_5K As Rectangle = New Rectangle(0, 120, 12, 12)
        Dim Rectangle16_5K As Rectangle = New Rectangle(30, 120, 16, 16)
        Dim Rectangle20_5K As Rectangle = New Rectangle(60, 120, 20, 20)
        Dim Rectangle24_5K As Rectangle = New Rectangle(90, 120, 24, 24)
        Dim Rectangle28_5K As Rectangle = New Rectangle(120, 120, 28, 28)

        ' Row 6 (y 150) feeds _5K. Rows 6 to 19 are read only for state 101, except rows 9 and 14,
        ' which state 100 also reads.
        Dim Rectangle12_6K As Rectangle = New Rectangle(0, 150, 12, 12)
        Dim Rectangle16_6K As Rectangle = New Rectangle(30, 150, 16, 16)
        Dim Rectangle20_6K As Rectangle = New Rectangle(60, 150, 20, 20)
        Dim Rectangle24_6K As Rectangle = New Rectangle(90, 150, 24, 24)
        Dim Rectangle28_6K As Rectangle = New Rectangle(120, 150, 28, 28)

        ' Row 7 (y 180) feeds _6K and, through the copy _21K, also the W cell _1KW.
        Dim Rectangle12_7K As Rectangle = New Rectangle(0, 180, 12, 12)
        Dim Rectangle16_7K As Rectangle = New Rectangle(30, 180, 16, 16)
        Dim Rectangle20_7K As Rectangle = New Rectangle(60, 180, 20, 20)
        Dim Rectangle24_7K As Rectangle = New Rectangle(90, 180, 24, 24)
        Dim Rectangle28_7K As Rectangle = New Rectangle(120, 180, 28, 28)

        ' Row 8 (y 210) feeds _7K and, through the copy _22K, the W cell _2KW.
        Dim Rectangle12_8K As Rectangle = New Rectangle(0, 210, 12, 12)
        Dim Rectangle16_8K As Rectangle = New Rectangle(30, 210, 16, 16)
        Dim Rectangle20_8K As Rectangle = New Rectangle(60, 210, 20, 20)
        Dim Rectangle24_8K As Rectangle = New Rectangle(90, 210, 24, 24)
        Dim Rectangle28_8K As Rectangle = New Rectangle(120, 210, 28, 28)

        ' Row 9 (y 240) feeds _8K. It is also read directly, without a copy, for the state-100
        ' cell _3KX.
        Dim Rectangle12_9K As Rectangle = New Rectangle(0, 240, 12, 12)
        Dim Rectangle16_9K As Rectangle = New Rectangle(30, 240, 16, 16)
        Dim Rectangle20_9K As Rectangle = New Rectangle(60, 240, 20, 20)
        Dim Rectangle24_9K As Rectangle = New Rectangle(90, 240, 24, 24)
        Dim Rectangle28_9K As Rectangle = New Rectangle(120, 240, 28, 28)

        ' Row 10 (y 270) feeds _9K.
        Dim Rectangle12_10K As Rectangle = New Rectangle(0, 270, 12, 12)
        Dim Rectangle16_10K As Rectangle = New Rectangle(30, 270, 16, 16)
        Dim Rectangle20_10K As Rectangle = New Rectangle(60, 270, 20, 20)
        Dim Rectangle24_10K As Rectangle = New Rectangle(90, 270, 24, 24)
        Dim Rectangle28_10K As Rectangle = New Rectangle(120, 270, 28, 28)

        ' Row 11 (y 300) feeds _10K.
        Dim Rectangle12_11K As Rectangle = New Rectangle(0, 300, 12, 12)
        Dim Rectangle16_11K As Rectangle = New Rectangle(30, 300, 16, 16)
        Dim Rectangle20_11K As Rectangle = New Rectangle(60, 300, 20, 20)
        Dim Rectangle24_11K As Rectangle = New Rectangle(90, 300, 24, 24)
        Dim Rectangle28_11K As Rectangle = New Rectangle(120, 300, 28, 28)

        ' Row 12 (y 330) feeds _11K and, through the copy _30K, the X cell _1KX.
        Dim Rectangle12_12K As Rectangle = New Rectangle(0, 330, 12, 12)
        Dim Rectangle16_12K As Rectangle = New Rectangle(30, 330, 16, 16)
        Dim Rectangle20_12K As Rectangle = New Rectangle(60, 330, 20, 20)
        Dim Rectangle24_12K As Rectangle = New Rectangle(90, 330, 24, 24)
        Dim Rectangle28_12K As Rectangle = New Rectangle(120, 330, 28, 28)

        ' Row 13 (y 360) feeds _12K and, through the copy _31K, the X cell _2KX.
        Dim Rectangle12_13K As Rectangle = New Rectangle(0, 360, 12, 12)
        Dim Rectangle16_13K As Rectangle = New Rectangle(30, 360, 16, 16)
        Dim Rectangle20_13K As Rectangle = New Rectangle(60, 360, 20, 20)
        Dim Rectangle24_13K As Rectangle = New Rectangle(90, 360, 24, 24)
        Dim Rectangle28_13K As Rectangle = New Rectangle(120, 360, 28, 28)

        ' Row 14 (y 390) feeds _13K. It is also read directly for the state-100 cell _4KX.
        Dim Rectangle12_14K As Rectangle = New Rectangle(0, 390, 12, 12)
        Dim Rectangle16_14K As Rectangle = New Rectangle(30, 390, 16, 16)
        Dim Rectangle20_14K As Rectangle = New Rectangle(60, 390, 20, 20)
        Dim Rectangle24_14K As Rectangle = New Rectangle(90, 390, 24, 24)
        Dim Rectangle28_14K As Rectangle = New Rectangle(120, 390, 28, 28)

        ' Row 15 (y 420) feeds _14K.
        Dim Rectangle12_15K As Rectangle = New Rectangle(0, 420, 12, 12)
        Dim Rectangle16_15K As Rectangle = New Rectangle(30, 420, 16, 16)
        Dim Rectangle20_15K As Rectangle = New Rectangle(60, 420, 20, 20)
        Dim Rectangle24_15K As Rectangle = New Rectangle(90, 420, 24, 24)
        Dim Rectangle28_15K As Rectangle = New Rectangle(120, 420, 28, 28)

        ' Row 16 (y 450) feeds _15K.
        Dim Rectangle12_16K As Rectangle = New Rectangle(0, 450, 12, 12)
        Dim Rectangle16_16K As Rectangle = New Rectangle(30, 450, 16, 16)
        Dim Rectangle20_16K As Rectangle = New Rectangle(60, 450, 20, 20)
        Dim Rectangle24_16K As Rectangle = New Rectangle(90, 450, 24, 24)
        Dim Rectangle28_16K As Rectangle = New Rectangle(120, 450, 28, 28)

        ' Row 17 (y 480) feeds _16K.
        Dim Rectangle12_17K As Rectangle = New Rectangle(0, 480, 12, 12)
        Dim Rectangle16_17K As Rectangle = New Rectangle(30, 480, 16, 16)
        Dim Rectangle20_17K As Rectangle = New Rectangle(60, 480, 20, 20)
        Dim Rectangle24_17K As Rectangle = New Rectangle(90, 480, 24, 24)
        Dim Rectangle28_17K As Rectangle = New Rectangle(120, 480, 28, 28)

        ' Row 18 (y 510) feeds _17K.
        Dim Rectangle12_18K As Rectangle = New Rectangle(0, 510, 12, 12)
        Dim Rectangle16_18K As Rectangle = New Rectangle(30, 510, 16, 16)
        Dim Rectangle20_18K As Rectangle = New Rectangle(60, 510, 20, 20)
        Dim Rectangle24_18K As Rectangle = New Rectangle(90, 510, 24, 24)
        Dim Rectangle28_18K As Rectangle = New Rectangle(120, 510, 28, 28)

        ' Row 19 (y 540) feeds _18K, the lowest cell any state draws.
        Dim Rectangle12_19K As Rectangle = New Rectangle(0, 540, 12, 12)
        Dim Rectangle16_19K As Rectangle = New Rectangle(30, 540, 16, 16)
        Dim Rectangle20_19K As Rectangle = New Rectangle(60, 540, 20, 20)
        Dim Rectangle24_19K As Rectangle = New Rectangle(90, 540, 24, 24)
        Dim Rectangle28_19K As Rectangle = New Rectangle(120, 540, 28, 28)

        ' _20K, _21K, _22K, _28K, _30K and _31K add no new source cells. They repeat rows 1, 7, 8,
        ' 1, 12 and 13 (y 0, 180, 210, 0, 330, 360). Moving a base rectangle does not move these
        ' copies, so both have to be changed together.
        Dim Rectangle12_20K As Rectangle = New Rectangle(0, 0, 12, 12)
        ' _20K is row 1 again and is the source of the W cell _0KW, so the W column starts with
        ' the same base image as the main column.
        Dim Rectangle16_20K As Rectangle = New Rectangle(30, 0, 16, 16)
        Dim Rectangle20_20K As Rectangle = New Rectangle(60, 0, 20, 20)
        Dim Rectangle24_20K As Rectangle = New Rectangle(90, 0, 24, 24)
        Dim Rectangle28_20K As Rectangle = New Rectangle(120, 0, 28, 28)

        ' _21K equals row 7 and feeds the W cell _1KW.
        Dim Rectangle12_21K As Rectangle = New Rectangle(0, 180, 12, 12)
        Dim Rectangle16_21K As Rectangle = New Rectangle(30, 180, 16, 16)
        Dim Rectangle20_21K As Rectangle = New Rectangle(60, 180, 20, 20)
        Dim Rectangle24_21K As Rectangle = New Rectangle(90, 180, 24, 24)
        Dim Rectangle28_21K As Rectangle = New Rectangle(120, 180, 28, 28)

        ' _22K equals row 8 and feeds the W cell _2KW.
        Dim Rectangle12_22K As Rectangle = New Rectangle(0, 210, 12, 12)
        Dim Rectangle16_22K As Rectangle = New Rectangle(30, 210, 16, 16)
        Dim Rectangle20_22K As Rectangle = New Rectangle(60, 210, 20, 20)
        Dim Rectangle24_22K As Rectangle = New Rectangle(90, 210, 24, 24)
        Dim Rectangle28_22K As Rectangle = New Rectangle(120, 210, 28, 28)

        ' _28K equals row 1 and feeds the X cell _0KX.
        Dim Rectangle12_28K As Rectangle = New Rectangle(0, 0, 12, 12)
        Dim Rectangle16_28K As Rectangle = New Rectangle(30, 0, 16, 16)
        Dim Rectangle20_28K As Rectangle = New Rectangle(60, 0, 20, 20)
        Dim Rectangle24_28K As Rectangle = New Rectangle(90, 0, 24, 24)
        Dim Rectangle28_28K As Rectangle = New Rectangle(120, 0, 28, 28)

        ' _30K equals row 12 and feeds the X cell _1KX.
        Dim Rectangle12_30K As Rectangle = New Rectangle(0, 330, 12, 12)
        Dim Rectangle16_30K As Rectangle = New Rectangle(30, 330, 16, 16)
        Dim Rectangle20_30K As Rectangle = New Rectangle(60, 330, 20, 20)
        Dim Rectangle24_30K As Rectangle = New Rectangle(90, 330, 24, 24)
        Dim Rectangle28_30K As Rectangle = New Rectangle(120, 330, 28, 28)

        ' _31K equals row 13 and feeds the X cell _2KX.
        Dim Rectangle12_31K As Rectangle = New Rectangle(0, 360, 12, 12)
        Dim Rectangle16_31K As Rectangle = New Rectangle(30, 360, 16, 16)
        Dim Rectangle20_31K As Rectangle = New Rectangle(60, 360, 20, 20)
        Dim Rectangle24_31K As Rectangle = New Rectangle(90, 360, 24, 24)
        Dim Rectangle28_31K As Rectangle = New Rectangle(120, 360, 28, 28)

        ' Sprache$ holds Init.NameDAT_Datei of the selected table, not a language code; the
        ' language suffix is in Sprache_ex. Sprache$ is passed to SymbolnummerClearWrite,
        ' SymbolnummerFreeClear and ClearNothingFolder.
        Dim Sprache$ = Init.NameDAT_Datei(CB_Usertabellen.SelectedIndex + 1)
        ' This is the second progress step, taken after the name file of the selected table is
        ' looked up.
        ProgBar2()
        ' The suffix is read with the same table index as the name file, so both refer to the
        ' selected table.
        Dim Sprache_ex = Init.Sprache(CB_Usertabellen.SelectedIndex + 1)
        ' ToLower makes the suffix match regardless of case, so "_ENG" selects the English texts.
        ' A suffix not listed below leaves Bem2T and every Bem2 empty.
        If Sprache_ex > "" Then Sprache_ex = Sprache_ex.ToLower
        Dim Bem2T As String = ""
        ' Bem2T does not depend on the row. It is chosen once here and passed unchanged to every
        ' SymbolnummerClearWrite call in both loops.
        Select Case Sprache_ex
            Case ""
                ' Bem2T is a single heading text for the whole run, with one entry per listed
                ' suffix.
                Bem2T = "gelöschte Symbole"
            Case "_eng"
                Bem2T = "deleted Symbols"
            Case "_spa"
                Bem2T = "Simbolos borrados"
            Case "_nor"
                Bem2T = "slettede Symboler"
            Case "_ita"
                Bem2T = "Simboli cancellati"
            Case "_dut"
                Bem2T = "verwijderde Symbolen"
            Case "_dan"
                ' "_dan" gets the same heading text as "_nor"; the Case values themselves remain
                ' distinct.
                Bem2T = "slettede Symboler"
            Case "_cat"
                Bem2T = "Icones eliminats"
            Case "_fre"
                Bem2T = "symboles effacés"
        End Select
        ' Only the rows present in the grid when this runs decide which symbols are cleared.
        If DGV_belegteSymbole.RowCount > 0 Then
            ' Rows are read from top to bottom. If a number appears in two checked rows, both rows
            ' are written and drawn, and the later row's state decides the final tiles.
            For y2 = 0 To DGV_belegteSymbole.RowCount - 1
                ' Only rows whose Cells(4) value equals True are cleared. The symbol number comes
                ' from Cells(0) and the state from Cells(5).
                If DGV_belegteSymbole.Rows(y2).Cells(4).Value = True Then
                    ' CInt followed by the implicit conversion to UInteger throws
                    ' OverflowException for a negative cell value. A cell holding Nothing gives
                    ' symbol number 0.
                    Dim SymNr4 As UInteger = CInt(DGV_belegteSymbole.Rows(y2).Cells(0).Value)
                    ' Zustand4 is converted the same way, and CInt rounds a fractional value to
                    ' the nearest even number, so 2.5 gives 2. A state with no Case below still
                    ' reaches the drawing tests; state 8, for example, passes the _0K and _2K
                    ' tests.
                    Dim Zustand4 As UInteger = CInt(DGV_belegteSymbole.Rows(y2).Cells(5).Value) 'Zustand
                    ' Bem2 is declared with an initializer inside the loop body, so each row
                    ' starts with an empty text. State 4 and unlisted states never carry over the
                    ' text of a previous row.
                    Dim Bem2$ = "" 'Bemerkung lt. Sprache
                    ' Number 7 formats as "0007" and 1234 as "1234"; numbers with more digits keep
                    ' all of them.
                    Dim SymNrT$ = SymNr4.ToString("0000")

                    ' The templates map to states as follows: 0, 1, 2 and 3 take PB_Sy0 to PB_Sy3,
                    ' 7 takes PB_Sy4, 4 and 5 take PB_Sy5, 6 takes PB_Sy6, 100 takes PB_Sy7 and 101
                    ' takes PB_Sy8. The PB_Sy number is therefore not the state number for 4, 7, 100
                    ' and 101.
                    Select Case Zustand4
                        ' State 0 takes 5 DrawImage calls in all: one cell in five sizes.
                        Case 0 'Einfaches Symbol
                            ' PBoxSymbol.Image is the source for every DrawImage of this row. The
                            ' assignment stores a reference to the template's BackgroundImage, so
                            ' the drawing reads the template itself.
                            PBoxSymbol.Image = PB_Sy0.BackgroundImage
                            ' Sprache_ex is already lower case here. The inner Select picks the
                            ' row text Bem2 for the same suffixes that Bem2T uses.
                            Select Case Sprache_ex
                                Case ""
                                    Bem2 = "(frei) einfaches Symbol"
                                Case "_eng"
                                    Bem2 = "(vacant) Simple symbol"
                                Case "_spa"
                                    Bem2 = "(Libre) Símbolo simple"
                                Case "_nor"
                                    Bem2 = "(ledig) Enkelt symbol"
                                Case "_ita"
                                    Bem2 = "(libero) simbolo semplice"
                                Case "_dut"
                                    Bem2 = "(Vrij) Simpel symbool"
                                Case "_dan"
                                    Bem2 = "(ledig) Simpelt symbol"
                                Case "_cat"
                                    Bem2 = "(Lliure) Símbol simple"
                                Case "_fre"
                                    Bem2 = "(libre) symbole simple"
                            End Select
                        ' State 1 draws _0K to _3K, four cells in five sizes, which makes 20
                        ' DrawImage calls.
                        Case 1 'rückmeldebares Symbol
                            PBoxSymbol.Image = PB_Sy1.BackgroundImage
                            Select Case Sprache_ex
                                Case ""
                                    Bem2 = "(frei) Symbol rückmeldefähig"
                                Case "_eng"
                                    Bem2 = "Feedback capable Symbol (vacant)"
                                Case "_spa"
                                    Bem2 = "Símbolo (libre) con retroseñalización"
                                Case "_nor"
                                    Bem2 = "Symbol med tilbakemelding (ledig)"
                                Case "_ita"
                                    Bem2 = "(libero) Simbolo con retroazione"
                                Case "_dut"
                                    Bem2 = "Terugmeld geschikt symbool (vrij)"
                                Case "_dan"
                                    Bem2 = "(ledig) Symbol med tilbagemeldingsfunktion"
                                Case "_cat"
                                    Bem2 = "Símbol (lliure) amb retrosenyalització"
                                Case "_fre"
                                    Bem2 = "(libre) (Symbole rétrosignalisé)"
                            End Select
                        ' State 2 draws _0K to _2K, which makes 15 DrawImage calls.
                        Case 2 '2-begrifflige Magnetartikel
                            PBoxSymbol.Image = PB_Sy2.BackgroundImage
                            Select Case Sprache_ex
                                Case ""
                                    Bem2 = "(frei) zweibegriffiger Magnetartikel"
                                Case "_eng"
                                    Bem2 = "2-Aspect Solenoid Device (vacant)"
                                Case "_spa"
                                    Bem2 = "(Libre) Artículo electromagnético dos posiciones"
                                Case "_nor"
                                    Bem2 = "2-aspekt magnetartikkel (ledig)"
                                Case "_ita"
                                    Bem2 = "(libero) Articolo elettrom. 2 aspetti"
                                Case "_dut"
                                    Bem2 = "twee-standen magneetartikel (vrij)"
                                Case "_dan"
                                    Bem2 = "(ledig) 2-aspekt-magnetartikel"
                                Case "_cat"
                                    Bem2 = "(LLiure) Artícle electromagnètic dos posicions"
                                Case "_fre"
                                    Bem2 = "(libre) Accessoire magnétique à 2 aspects"
                            End Select
                        ' State 3 draws the same four cells as state 1, 20 calls, but takes its
                        ' own template PB_Sy3.
                        Case 3 '3-begriffige Magnetartikel
                            PBoxSymbol.Image = PB_Sy3.BackgroundImage
                            Select Case Sprache_ex
                                Case ""
                                    Bem2 = "(frei) dreibegriffiger Magnetartikel"
                                Case "_eng"
                                    Bem2 = "3-Aspect Solenoid Device (vacant)"
                                Case "_spa"
                                    Bem2 = "(Libre) Artículo electromagnético tres posiciones"
                                Case "_nor"
                                    Bem2 = "3-aspekt magnetartikkel (ledig)"
                                Case "_ita"
                                    Bem2 = "(libero) Articolo elettrom. 3 aspetti"
                                Case "_dut"
                                    Bem2 = "Drie-standen magneetartikel (vrij)"
                                Case "_dan"
                                    Bem2 = "(ledig) 3-aspekt-magnetartikel"
                                Case "_cat"
                                    Bem2 = "(LLiure) Artícle electromagnètic tres posicions"
                                Case "_fre"
                                    Bem2 = "(libre) Accessoire magnétique à 3 aspects"
                            End Select
                        ' State 7 draws _0K to _4K, which makes 25 DrawImage calls.
                        Case 7 '4-begriffige Magnetartikel
                            PBoxSymbol.Image = PB_Sy4.BackgroundImage
                            Select Case Sprache_ex
                                Case ""
                                    Bem2 = "(frei) vierbegriffiger Magnetartikel"
                                Case "_eng"
                                    Bem2 = "4-Aspect Solenoid Device (vacant)"
                                Case "_spa"
                                    Bem2 = "(Libre) Artículo electromagnético cuatro posiciones"
                                Case "_nor"
                                    Bem2 = "4-aspekt magnetartikkel (ledig)"
                                Case "_ita"
                                    Bem2 = "(libero) Articolo elettrom. 4 aspetti"
                                Case "_dut"
                                    Bem2 = "Vier-standen magneetartikel (vrij)"
                                Case "_dan"
                                    Bem2 = "(ledig) 4-aspekt-magnetartikel"
                                Case "_cat"
                                    Bem2 = "(LLiure) Artícle electromagnètic quatre posicions"
                                Case "_fre"
                                    Bem2 = "(libre) Accessoire magnétique à 4 aspects"
                            End Select
                        ' State 5 draws _0K to _2K plus the six W/X cells: nine cells, 45 calls.
                        Case 5 'Weiche rückmelde
                            PBoxSymbol.Image = PB_Sy5.BackgroundImage
                            Select Case Sprache_ex
                                Case ""
                                    Bem2 = "(frei) rückmeldefähige Weiche"
                                Case "_eng"
                                    Bem2 = "Turnout (vacant)"
                                Case "_spa"
                                    Bem2 = "(Libre) Desvío con retroseñalización"
                                Case "_nor"
                                    Bem2 = "Veksel med tilbakemelding (ledig)"
                                Case "_ita"
                                    Bem2 = "(libero) scambio con retroazione"
                                Case "_dut"
                                    Bem2 = "Wissel terugmeldbevoegd (vrij)"
                                Case "_dan"
                                    Bem2 = "(ledig) Sporskifte med tilbagemeldingsfunktion"
                                Case "_cat"
                                    Bem2 = "(LLiure) Desviament amb retrosenyalització"
                                Case "_fre"
                                    Bem2 = "(libre) Aiguillage"
                            End Select
                        ' State 6 draws _0K to _2K like state 2, 15 calls, from PB_Sy6.
                        Case 6 '2-Pol Taster
                            PBoxSymbol.Image = PB_Sy6.BackgroundImage
                            Select Case Sprache_ex
                                Case ""
                                    Bem2 = "(frei) Taster"
                                Case "_eng"
                                    Bem2 = "Pushbutton-Symbol (vacant)"
                                Case "_spa"
                                    Bem2 = "Pulsador (libre)"
                                Case "_nor"
                                    Bem2 = "(ledig) tast"
                                Case "_ita"
                                    Bem2 = "(libero) Tasto"
                                Case "_dut"
                                    Bem2 = "Drukknop-symbool (vrij)"
                                Case "_dan"
                                    Bem2 = "(ledig) Trykknap"
                                Case "_cat"
                                    Bem2 = "Polsador (lliure)"
                                Case "_fre"
                                    Bem2 = "(libre) Bouton poussoir"
                            End Select
                        ' State 100 draws _0K to _3K, the six W/X cells and _3KX and _4KX: twelve
                        ' cells, 60 calls.
                        Case 100 '3-Wege-Weiche rückmelde im Block belegt
                            PBoxSymbol.Image = PB_Sy7.BackgroundImage
                            Select Case Sprache_ex
                                Case ""
                                    Bem2 = "(frei) rückmeldefähige Dreiwegeweiche"
                                Case "_eng"
                                    Bem2 = "Three-Way Turnout (vacant)"
                                Case "_spa"
                                    Bem2 = "(libre) Desvío triple con retroseñalización"
                                Case "_nor"
                                    Bem2 = "Treveis-veksel med tilbakemelding (ledig)"
                                Case "_ita"
                                    Bem2 = "(libero) scambio a 3 vie con retroazione"
                                Case "_dut"
                                    Bem2 = "Drieweg wissel terugmeldbevoegd (vrij)"
                                Case "_dan"
                                    Bem2 = "(ledig) Trevejssporskifte med tilbagemeldingsfunktion"
                                Case "_cat"
                                    Bem2 = "(LLiure) Desviament triple amb retrosenyalizació"
                                Case "_fre"
                                    Bem2 = "(libre) Aiguillage à 3 voies rétrosignalisé"
                            End Select
                        ' State 101 draws _0K to _18K in the main column: 19 cells, 95 calls.
                        Case 101 '18 Begriffe
                            PBoxSymbol.Image = PB_Sy8.BackgroundImage
                            Select Case Sprache_ex
                                Case ""
                                    Bem2 = "(frei) - 18 Begriffe"
                                Case "_eng"
                                    Bem2 = "(vacant) - 18 aspects"
                                Case "_spa"
                                    Bem2 = "(libre) -18 posiciones"
                                Case "_nor"
                                    Bem2 = "(ledig) - 18 aspekt"
                                Case "_ita"
                                    Bem2 = "(libero) - 18 Aspetti"
                                Case "_dut"
                                    Bem2 = "(vrij) -18 Standen"
                                Case "_dan"
                                    Bem2 = "(ledig) - 18 aspekter"
                                Case "_cat"
                                    Bem2 = "(LLiure) - 18 posicions"
                                Case "_fre"
                                    Bem2 = "(libre) - 18 aspects"
                            End Select
                        ' State 4 has no template of its own; it draws the same W/X cells as
                        ' state 5 and takes its template. Bem2 stays empty. A state not listed
                        ' here keeps whatever PBoxSymbol.Image last held.
                        Case 4 'Block
                            ' State 4 draws the same nine cells as state 5, 45 calls, from the
                            ' same template.
                            PBoxSymbol.Image = PB_Sy5.BackgroundImage
                    End Select
                    ' This is called once per checked row, before that row's tiles are redrawn.
                    ' The literal arguments "-13", "1" and 0 are the same for every state and for
                    ' both grids.
                    Call Init.SymbolnummerClearWrite(Sprache$, Bem2T, "-13", SymNr4, Bem2, "1", 0)

                    ' Destination tile geometry: the pitch is size + 1 (13, 17, 21, 25, 29), and
                    ' the +1 skips a one-pixel grid line before the cell. For example, xMatrix 3
                    ' and yMatrix 2 on the 16 px sheet give x = 3*17+1 = 52 and y = 2*17+1 = 35,
                    ' for a 16x16 cell.
                    Dim SymbRect0Kor_0K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 1, 12, 12)
                    Dim SymbRect1Kor_0K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 1, 16, 16)
                    ' At 20 px, xMatrix 1 and yMatrix 1 give (22, 22). The 20x20 cell ends at 41,
                    ' just before the next grid line at 42.
                    Dim SymbRect2Kor_0K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 1, 20, 20)
                    ' At 24 px, xMatrix 4 and yMatrix 0 give (101, 1).
                    Dim SymbRect3Kor_0K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 1, 24, 24)
                    ' At 28 px, xMatrix 10 and yMatrix 2 give (291, 59).
                    Dim SymbRect4Kor_0K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 1, 28, 28)

                    ' Aspect k (suffix _kK) lies k pitches below the base tile, with a y offset of
                    ' 1 + k*pitch plus yMatrix*pitch. At 24 px, _3K gets 1 + 3*25 = 76 and _18K
                    ' gets 1 + 18*25 = 451. DrawImage clips cells that fall outside the sheet
                    ' without raising an error.
                    Dim SymbRect0Kor_1K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 14, 12, 12)
                    ' _1K lies one pitch below the base tile. At 16 px with yMatrix 0 it starts at
                    ' y 18 and ends at 33, before the grid line at 34.
                    Dim SymbRect1Kor_1K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 18, 16, 16)
                    Dim SymbRect2Kor_1K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 22, 20, 20)
                    Dim SymbRect3Kor_1K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 26, 24, 24)
                    Dim SymbRect4Kor_1K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 30, 28, 28)

                    ' At 12 px, 27 = 1 + 2*13. With xMatrix 1 and yMatrix 1, _2K lands at (14,
                    ' 40).
                    Dim SymbRect0Kor_2K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 27, 12, 12)
                    Dim SymbRect1Kor_2K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 35, 16, 16)
                    Dim SymbRect2Kor_2K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 43, 20, 20)
                    Dim SymbRect3Kor_2K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 51, 24, 24)
                    Dim SymbRect4Kor_2K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 59, 28, 28)

                    ' _3K at 20 px with yMatrix 2 gives 42 + 64 = 106.
                    Dim SymbRect0Kor_3K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 40, 12, 12)
                    Dim SymbRect1Kor_3K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 52, 16, 16)
                    Dim SymbRect2Kor_3K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 64, 20, 20)
                    Dim SymbRect3Kor_3K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 76, 24, 24)
                    Dim SymbRect4Kor_3K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 88, 28, 28)

                    ' _4K at 12 px with yMatrix 3 gives 39 + 53 = 92.
                    Dim SymbRect0Kor_4K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 53, 12, 12)
                    Dim SymbRect1Kor_4K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 69, 16, 16)
                    Dim SymbRect2Kor_4K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 85, 20, 20)
                    Dim SymbRect3Kor_4K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 101, 24, 24)
                    Dim SymbRect4Kor_4K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 117, 28, 28)

                    ' _5K is the first cell that only state 101 uses. At 24 px with yMatrix 0 it
                    ' spans y 126 to 149.
                    Dim SymbRect0Kor_5K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 66, 12, 12)
                    Dim SymbRect1Kor_5K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 86, 16, 16)
                    Dim SymbRect2Kor_5K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 106, 20, 20)
                    Dim SymbRect3Kor_5K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 126, 24, 24)
                    Dim SymbRect4Kor_5K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 146, 28, 28)

                    ' _6K at 28 px: 1 + 6*29 = 175.
                    Dim SymbRect0Kor_6K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 79, 12, 12)
                    Dim SymbRect1Kor_6K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 103, 16, 16)
                    Dim SymbRect2Kor_6K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 127, 20, 20)
                    Dim SymbRect3Kor_6K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 151, 24, 24)
                    Dim SymbRect4Kor_6K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 175, 28, 28)

                    ' _7K at 16 px: 1 + 7*17 = 120.
                    Dim SymbRect0Kor_7K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 92, 12, 12)
                    Dim SymbRect1Kor_7K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 120, 16, 16)
                    Dim SymbRect2Kor_7K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 148, 20, 20)
                    Dim SymbRect3Kor_7K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 176, 24, 24)
                    Dim SymbRect4Kor_7K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 204, 28, 28)

                    ' _8K at 20 px: 1 + 8*21 = 169.
                    Dim SymbRect0Kor_8K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 105, 12, 12)
                    Dim SymbRect1Kor_8K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 137, 16, 16)
                    Dim SymbRect2Kor_8K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 169, 20, 20)
                    Dim SymbRect3Kor_8K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 201, 24, 24)
                    Dim SymbRect4Kor_8K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 233, 28, 28)

                    ' _9K at 12 px: 1 + 9*13 = 118. With yMatrix 1 this gives 131, the same y as
                    ' _10K with yMatrix 0.
                    Dim SymbRect0Kor_9K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 118, 12, 12)
                    Dim SymbRect1Kor_9K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 154, 16, 16)
                    Dim SymbRect2Kor_9K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 190, 20, 20)
                    Dim SymbRect3Kor_9K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 226, 24, 24)
                    Dim SymbRect4Kor_9K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 262, 28, 28)

                    ' _10K at 24 px: 1 + 10*25 = 251.
                    Dim SymbRect0Kor_10K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 131, 12, 12)
                    Dim SymbRect1Kor_10K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 171, 16, 16)
                    Dim SymbRect2Kor_10K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 211, 20, 20)
                    Dim SymbRect3Kor_10K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 251, 24, 24)
                    Dim SymbRect4Kor_10K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 291, 28, 28)

                    ' _11K at 28 px: 1 + 11*29 = 320.
                    Dim SymbRect0Kor_11K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 144, 12, 12)
                    Dim SymbRect1Kor_11K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 188, 16, 16)
                    Dim SymbRect2Kor_11K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 232, 20, 20)
                    Dim SymbRect3Kor_11K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 276, 24, 24)
                    Dim SymbRect4Kor_11K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 320, 28, 28)

                    ' _12K at 12 px: 1 + 12*13 = 157.
                    Dim SymbRect0Kor_12K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 157, 12, 12)
                    Dim SymbRect1Kor_12K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 205, 16, 16)
                    Dim SymbRect2Kor_12K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 253, 20, 20)
                    Dim SymbRect3Kor_12K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 301, 24, 24)
                    Dim SymbRect4Kor_12K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 349, 28, 28)

                    ' _13K at 16 px: 1 + 13*17 = 222.
                    Dim SymbRect0Kor_13K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 170, 12, 12)
                    Dim SymbRect1Kor_13K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 222, 16, 16)
                    Dim SymbRect2Kor_13K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 274, 20, 20)
                    Dim SymbRect3Kor_13K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 326, 24, 24)
                    Dim SymbRect4Kor_13K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 378, 28, 28)

                    ' _14K at 20 px: 1 + 14*21 = 295.
                    Dim SymbRect0Kor_14K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 183, 12, 12)
                    Dim SymbRect1Kor_14K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 239, 16, 16)
                    Dim SymbRect2Kor_14K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 295, 20, 20)
                    Dim SymbRect3Kor_14K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 351, 24, 24)
                    Dim SymbRect4Kor_14K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 407, 28, 28)

                    ' _15K at 24 px: 1 + 15*25 = 376.
                    Dim SymbRect0Kor_15K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 196, 12, 12)
                    Dim SymbRect1Kor_15K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 256, 16, 16)
                    Dim SymbRect2Kor_15K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 316, 20, 20)
                    Dim SymbRect3Kor_15K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 376, 24, 24)
                    Dim SymbRect4Kor_15K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 436, 28, 28)

                    ' _16K at 12 px: 1 + 16*13 = 209.
                    Dim SymbRect0Kor_16K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 209, 12, 12)
                    Dim SymbRect1Kor_16K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 273, 16, 16)
                    Dim SymbRect2Kor_16K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 337, 20, 20)
                    Dim SymbRect3Kor_16K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 401, 24, 24)
                    Dim SymbRect4Kor_16K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 465, 28, 28)

                    ' _17K at 16 px: 1 + 17*17 = 290.
                    Dim SymbRect0Kor_17K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 222, 12, 12)
                    Dim SymbRect1Kor_17K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 290, 16, 16)
                    Dim SymbRect2Kor_17K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 358, 20, 20)
                    Dim SymbRect3Kor_17K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 426, 24, 24)
                    Dim SymbRect4Kor_17K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 494, 28, 28)

                    ' _18K at 12 px: 1 + 18*13 = 235, and the cell ends at 246.
                    Dim SymbRect0Kor_18K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 235, 12, 12)
                    Dim SymbRect1Kor_18K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 307, 16, 16)
                    Dim SymbRect2Kor_18K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 379, 20, 20)
                    Dim SymbRect3Kor_18K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 451, 24, 24)
                    ' Aspect k of a symbol at yMatrix r lands exactly on matrix row r + k. At 28
                    ' px, _18K with yMatrix 0 starts at 523 = 18*29 + 1, the base position of
                    ' yMatrix 18. A state-101 symbol therefore covers 19 consecutive matrix rows
                    ' of its column.
                    Dim SymbRect4Kor_18K As Rectangle = New Rectangle(Symbol.Matrix(SymNr4).xMatrix * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 523, 28, 28)

                    ' xozk0 and xozk8 are extra tile columns added to xMatrix for the W and X
                    ' cells. The defaults are 24 and 48. Numbers 588 to 596 set xozk0 to 40, 0 to
                    ' 7 set 28 and 36, 24 to 27 set 28 and 32, and 596 to 603 set 48 and 56. The
                    ' checks run in this order and the last match wins, so 596, which falls in the
                    ' first and last range, ends with 48 and 56.
                    Dim xozk0 As Integer = 24
                    Dim xozk8 As Integer = 48 'mit 8
                    ' And evaluates both comparisons. Number 590 matches only this range, so xozk0
                    ' becomes 40 and xozk8 stays 48.
                    If (SymNr4 > 587) And (SymNr4 < 597) Then
                        xozk0 = 40
                    End If
                    ' A UInteger cannot be below 0, so this range is 0 to 7. Number 5, for
                    ' example, gives 28 and 36.
                    If SymNr4 < 8 Then
                        xozk0 = 28
                        xozk8 = 36
                    End If
                    ' Number 25, for example, gives 28 and 32.
                    If (SymNr4 > 23) And (SymNr4 < 28) Then
                        xozk0 = 28
                        xozk8 = 32
                    End If
                    ' Number 600 gives 48 and 56. A number such as 100 matches no range and keeps
                    ' 24 and 48.
                    If (SymNr4 > 595) And (SymNr4 < 604) Then
                        xozk0 = 48 : xozk8 = 56
                    End If

                    ' For example, xMatrix 2 with the default xozk0 of 24 on the 12 px sheet gives
                    ' x = (2+24)*13+1 = 339, on the same row as the base tile.
                    Dim SymbRect0Kor_0KW As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk0) * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 1, 12, 12)
                    ' At 16 px, xMatrix 1 with xozk0 28 gives 29*17 + 1 = 494.
                    Dim SymbRect1Kor_0KW As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk0) * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 1, 16, 16)
                    ' At 20 px, xMatrix 0 with the default xozk0 gives 24*21 + 1 = 505.
                    Dim SymbRect2Kor_0KW As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk0) * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 1, 20, 20)
                    ' At 24 px, xozk0 40 and xMatrix 0 give 40*25 + 1 = 1001.
                    Dim SymbRect3Kor_0KW As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk0) * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 1, 24, 24)
                    ' At 28 px, xozk0 48 and xMatrix 0 give 48*29 + 1 = 1393.
                    Dim SymbRect4Kor_0KW As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk0) * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 1, 28, 28)

                    ' _1KW has the same y as _1K; only the column moves. At 12 px with the default
                    ' offset and xMatrix 0, it lands at (313, 14).
                    Dim SymbRect0Kor_1KW As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk0) * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 14, 12, 12)
                    Dim SymbRect1Kor_1KW As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk0) * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 18, 16, 16)
                    Dim SymbRect2Kor_1KW As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk0) * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 22, 20, 20)
                    Dim SymbRect3Kor_1KW As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk0) * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 26, 24, 24)
                    Dim SymbRect4Kor_1KW As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk0) * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 30, 28, 28)

                    ' _2KW has the same y as _2K. At 28 px with the default offset and xMatrix 0,
                    ' it lands at (697, 59).
                    Dim SymbRect0Kor_2KW As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk0) * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 27, 12, 12)
                    Dim SymbRect1Kor_2KW As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk0) * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 35, 16, 16)
                    Dim SymbRect2Kor_2KW As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk0) * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 43, 20, 20)
                    Dim SymbRect3Kor_2KW As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk0) * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 51, 24, 24)
                    Dim SymbRect4Kor_2KW As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk0) * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 59, 28, 28)

                    ' The X cells use xozk8. For example, xMatrix 2 with the default of 48 on the
                    ' 28 px sheet gives x = (2+48)*29+1 = 1451.
                    Dim SymbRect0Kor_0KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk8) * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 1, 12, 12)
                    ' At 16 px, the default xozk8 and xMatrix 0 give 48*17 + 1 = 817.
                    Dim SymbRect1Kor_0KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk8) * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 1, 16, 16)
                    Dim SymbRect2Kor_0KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk8) * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 1, 20, 20)
                    Dim SymbRect3Kor_0KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk8) * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 1, 24, 24)
                    Dim SymbRect4Kor_0KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk8) * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 1, 28, 28)

                    ' _1KX at 24 px with xozk8 36 and xMatrix 0 gives x 901.
                    Dim SymbRect0Kor_1KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk8) * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 14, 12, 12)
                    Dim SymbRect1Kor_1KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk8) * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 18, 16, 16)
                    Dim SymbRect2Kor_1KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk8) * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 22, 20, 20)
                    Dim SymbRect3Kor_1KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk8) * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 26, 24, 24)
                    Dim SymbRect4Kor_1KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk8) * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 30, 28, 28)

                    ' _2KX at 12 px with xozk8 56 and xMatrix 0 gives x 729.
                    Dim SymbRect0Kor_2KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk8) * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 27, 12, 12)
                    Dim SymbRect1Kor_2KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk8) * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 35, 16, 16)
                    Dim SymbRect2Kor_2KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk8) * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 43, 20, 20)
                    Dim SymbRect3Kor_2KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk8) * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 51, 24, 24)
                    Dim SymbRect4Kor_2KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk8) * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 59, 28, 28)

                    ' _3KX sits in the xozk0 column and _4KX in the xozk8 column, both at the _3K
                    ' row offset (40 at 12 px). Only state 100 draws them.
                    Dim SymbRect0Kor_3KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk0) * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 40, 12, 12)
                    ' At 16 px, the default xozk0 with xMatrix 0 and yMatrix 0 places _3KX at
                    ' (409, 52).
                    Dim SymbRect1Kor_3KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk0) * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 52, 16, 16)
                    Dim SymbRect2Kor_3KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk0) * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 64, 20, 20)
                    Dim SymbRect3Kor_3KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk0) * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 76, 24, 24)
                    Dim SymbRect4Kor_3KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk0) * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 88, 28, 28)

                    ' At 12 px, the default xozk8 with xMatrix 0 and yMatrix 0 places _4KX at
                    ' (625, 40).
                    Dim SymbRect0Kor_4KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk8) * 13 + 1, Symbol.Matrix(SymNr4).yMatrix * 13 + 40, 12, 12)
                    Dim SymbRect1Kor_4KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk8) * 17 + 1, Symbol.Matrix(SymNr4).yMatrix * 17 + 52, 16, 16)
                    Dim SymbRect2Kor_4KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk8) * 21 + 1, Symbol.Matrix(SymNr4).yMatrix * 21 + 64, 20, 20)
                    Dim SymbRect3Kor_4KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk8) * 25 + 1, Symbol.Matrix(SymNr4).yMatrix * 25 + 76, 24, 24)
                    Dim SymbRect4Kor_4KX As Rectangle = New Rectangle((Symbol.Matrix(SymNr4).xMatrix + xozk8) * 29 + 1, Symbol.Matrix(SymNr4).yMatrix * 29 + 88, 28, 28)

                    ' These If blocks decide which cells each state overdraws. _0K is drawn for
                    ' every state below 9 and for 100 and 101. _1K is drawn for 1 to 7, 100 and
                    ' 101, and _2K for every state above 0. _3K is drawn for 1, 3, 7, 100 and 101,
                    ' _4K for 7 and 101, and _5K to _18K only for 101. The W and X cells are drawn
                    ' for 4, 5 and 100. A new state has to be added to each of these conditions,
                    ' in both loops.
                    If Zustand4 < 9 Or Zustand4 = 100 Or Zustand4 = 101 Then
                        ' Destination _kK takes source row k+1: _0K reads Rectangle12K (row 1),
                        ' _1K reads the _2K cells, and so on up to _18K from _19K. Source and
                        ' destination cells have the same size and GraphicsUnit.Pixel is used, so
                        ' each cell is copied 1:1 without scaling.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_0K, Rectangle12K, GraphicsUnit.Pixel)
                        ' The Graphics objects keep the default SourceOver compositing. Template
                        ' pixels with alpha below 255 blend with the old tile, and only fully
                        ' opaque template pixels replace it.
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_0K, Rectangle16K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_0K, Rectangle20K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_0K, Rectangle24K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_0K, Rectangle28K, GraphicsUnit.Pixel)
                    End If
                    ' _1K covers states 1 to 7, 100 and 101. State 0 stops after the base tile.
                    If (Zustand4 > 0 And Zustand4 < 8) Or Zustand4 = 100 Or Zustand4 = 101 Then
                        ' Row 2 fills _1K. At 12 px, the source cell at (0, 30) lands at
                        ' yMatrix*13 + 14.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_1K, Rectangle12_2K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_1K, Rectangle16_2K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_1K, Rectangle20_2K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_1K, Rectangle24_2K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_1K, Rectangle28_2K, GraphicsUnit.Pixel)
                    End If
                    ' _2K covers every state above 0. States 2, 5 and 6 end here with _0K to _2K,
                    ' and 4 and 5 add the W/X cells below.
                    If Zustand4 > 0 Then
                        ' Row 3 fills _2K. At 24 px it lands at yMatrix*25 + 51.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_2K, Rectangle12_3K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_2K, Rectangle16_3K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_2K, Rectangle20_3K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_2K, Rectangle24_3K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_2K, Rectangle28_3K, GraphicsUnit.Pixel)
                    End If
                    ' _3K covers states 1, 3, 7, 100 and 101. States 2, 4, 5 and 6 stop at _2K.
                    If Zustand4 = 1 Or Zustand4 = 3 Or Zustand4 = 7 Or Zustand4 = 100 Or Zustand4 = 101 Then
                        ' Row 4 (y 90) fills _3K. At 24 px the destination y offset is 76.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_3K, Rectangle12_4K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_3K, Rectangle16_4K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_3K, Rectangle20_4K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_3K, Rectangle24_4K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_3K, Rectangle28_4K, GraphicsUnit.Pixel)
                    End If
                    ' _4K is drawn only for states 7 and 101.
                    If Zustand4 = 7 Or Zustand4 = 101 Then 'alle 4 Magnet
                        ' Row 5 (y 120) fills _4K. At 28 px it lands at yMatrix*29 + 117.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_4K, Rectangle12_5K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_4K, Rectangle16_5K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_4K, Rectangle20_5K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_4K, Rectangle24_5K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_4K, Rectangle28_5K, GraphicsUnit.Pixel)
                    End If

                    ' The 14 further cells _5K to _18K come from source rows 6 to 19. Only state
                    ' 101 draws them.
                    If Zustand4 = 101 Then 'weitere Symbole
                        ' This block makes 14 cells times five sizes, 70 calls. With the five
                        ' cells above, a state-101 row takes 95 calls.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_5K, Rectangle12_6K, GraphicsUnit.Pixel) '5. Begriff Short 1
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_5K, Rectangle16_6K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_5K, Rectangle20_6K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_5K, Rectangle24_6K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_5K, Rectangle28_6K, GraphicsUnit.Pixel)

                        ' Row 7 (y 180) fills _6K, at 12 px at yMatrix*13 + 79.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_6K, Rectangle12_7K, GraphicsUnit.Pixel) '6. Begriff Short 2
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_6K, Rectangle16_7K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_6K, Rectangle20_7K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_6K, Rectangle24_7K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_6K, Rectangle28_7K, GraphicsUnit.Pixel)

                        ' Row 8 (y 210) fills _7K, at 16 px at yMatrix*17 + 120.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_7K, Rectangle12_8K, GraphicsUnit.Pixel) '7. Begriff N Signal
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_7K, Rectangle16_8K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_7K, Rectangle20_8K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_7K, Rectangle24_8K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_7K, Rectangle28_8K, GraphicsUnit.Pixel)

                        ' Row 9 (y 240) fills _8K, at 20 px at yMatrix*21 + 169.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_8K, Rectangle12_9K, GraphicsUnit.Pixel) '8. Begriff 3 Signale
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_8K, Rectangle16_9K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_8K, Rectangle20_9K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_8K, Rectangle24_9K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_8K, Rectangle28_9K, GraphicsUnit.Pixel)

                        ' Row 10 (y 270) fills _9K, at 24 px at yMatrix*25 + 226.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_9K, Rectangle12_10K, GraphicsUnit.Pixel) '9. Begriff Vorsignal Langsamfahrt
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_9K, Rectangle16_10K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_9K, Rectangle20_10K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_9K, Rectangle24_10K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_9K, Rectangle28_10K, GraphicsUnit.Pixel)

                        ' Row 11 (y 300) fills _10K, at 28 px at yMatrix*29 + 291.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_10K, Rectangle12_11K, GraphicsUnit.Pixel) '10. Begriff UN-Signal Sperrsignal
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_10K, Rectangle16_11K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_10K, Rectangle20_11K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_10K, Rectangle24_11K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_10K, Rectangle28_11K, GraphicsUnit.Pixel)

                        ' Row 12 (y 330) fills _11K, at 12 px at yMatrix*13 + 144.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_11K, Rectangle12_12K, GraphicsUnit.Pixel) '11. Begriff UNS-Signal
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_11K, Rectangle16_12K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_11K, Rectangle20_12K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_11K, Rectangle24_12K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_11K, Rectangle28_12K, GraphicsUnit.Pixel)

                        ' Row 13 (y 360) fills _12K, at 16 px at yMatrix*17 + 205.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_12K, Rectangle12_13K, GraphicsUnit.Pixel) '12. Begriff Vorsignal frei
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_12K, Rectangle16_13K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_12K, Rectangle20_13K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_12K, Rectangle24_13K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_12K, Rectangle28_13K, GraphicsUnit.Pixel)

                        ' Row 14 (y 390) fills _13K, at 20 px at yMatrix*21 + 274.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_13K, Rectangle12_14K, GraphicsUnit.Pixel) '13. Begriff N-Signale frei
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_13K, Rectangle16_14K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_13K, Rectangle20_14K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_13K, Rectangle24_14K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_13K, Rectangle28_14K, GraphicsUnit.Pixel)

                        ' Row 15 (y 420) fills _14K, at 24 px at yMatrix*25 + 351.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_14K, Rectangle12_15K, GraphicsUnit.Pixel) '14. Begriff 3 Signale frei
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_14K, Rectangle16_15K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_14K, Rectangle20_15K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_14K, Rectangle24_15K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_14K, Rectangle28_15K, GraphicsUnit.Pixel)

                        ' Row 16 (y 450) fills _15K, at 28 px at yMatrix*29 + 436.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_15K, Rectangle12_16K, GraphicsUnit.Pixel) '15. Begriff Langsamfahrt frei
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_15K, Rectangle16_16K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_15K, Rectangle20_16K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_15K, Rectangle24_16K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_15K, Rectangle28_16K, GraphicsUnit.Pixel)

                        ' Row 17 (y 480) fills _16K, at 12 px at yMatrix*13 + 209.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_16K, Rectangle12_17K, GraphicsUnit.Pixel) '16. Begriff Fahrt frei
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_16K, Rectangle16_17K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_16K, Rectangle20_17K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_16K, Rectangle24_17K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_16K, Rectangle28_17K, GraphicsUnit.Pixel)

                        ' Row 18 (y 510) fills _17K, at 16 px at yMatrix*17 + 290.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_17K, Rectangle12_18K, GraphicsUnit.Pixel) '17. Begriff Fahrt
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_17K, Rectangle16_18K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_17K, Rectangle20_18K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_17K, Rectangle24_18K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_17K, Rectangle28_18K, GraphicsUnit.Pixel)

                        ' Row 19 (y 540) fills _18K. At 28 px the source ends at 568 and the
                        ' destination starts at yMatrix*29 + 523.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_18K, Rectangle12_19K, GraphicsUnit.Pixel) '18. Begriff UN-Signal frei
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_18K, Rectangle16_19K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_18K, Rectangle20_19K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_18K, Rectangle24_19K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_18K, Rectangle28_19K, GraphicsUnit.Pixel)
                    End If

                    ' States 4, 5 and 100 get three cells in the xozk0 column (_0KW to _2KW) from
                    ' source rows 1, 7 and 8. They also get three cells in the xozk8 column (_0KX
                    ' to _2KX) from rows 1, 12 and 13, all on the same tile rows as _0K to _2K.
                    If Zustand4 = 4 Or Zustand4 = 5 Or Zustand4 = 100 Then
                        ' _0KW takes row 1 through _20K.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_0KW, Rectangle12_20K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_0KW, Rectangle16_20K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_0KW, Rectangle20_20K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_0KW, Rectangle24_20K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_0KW, Rectangle28_20K, GraphicsUnit.Pixel)

                        ' _1KW takes row 7 (y 180), the same source row as _6K of a state-101
                        ' symbol.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_1KW, Rectangle12_21K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_1KW, Rectangle16_21K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_1KW, Rectangle20_21K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_1KW, Rectangle24_21K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_1KW, Rectangle28_21K, GraphicsUnit.Pixel)

                        ' _2KW takes row 8 (y 210).
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_2KW, Rectangle12_22K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_2KW, Rectangle16_22K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_2KW, Rectangle20_22K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_2KW, Rectangle24_22K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_2KW, Rectangle28_22K, GraphicsUnit.Pixel)

                        ' _0KX takes row 1 through _28K, so both side columns start with the base
                        ' image.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_0KX, Rectangle12_28K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_0KX, Rectangle16_28K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_0KX, Rectangle20_28K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_0KX, Rectangle24_28K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_0KX, Rectangle28_28K, GraphicsUnit.Pixel)

                        ' _1KX takes row 12 (y 330).
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_1KX, Rectangle12_30K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_1KX, Rectangle16_30K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_1KX, Rectangle20_30K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_1KX, Rectangle24_30K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_1KX, Rectangle28_30K, GraphicsUnit.Pixel)

                        ' _2KX takes row 13 (y 360).
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_2KX, Rectangle12_31K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_2KX, Rectangle16_31K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_2KX, Rectangle20_31K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_2KX, Rectangle24_31K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_2KX, Rectangle28_31K, GraphicsUnit.Pixel)
                    End If
                    ' State 100 gets two more cells at aspect row 3: _3KX in the xozk0 column from
                    ' source row 9, and _4KX in the xozk8 column from source row 14.
                    If Zustand4 = 100 Then
                        ' _3KX takes row 9 (y 240). At 20 px with the default offset, xMatrix 0
                        ' and yMatrix 0, it lands at (505, 64).
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_3KX, Rectangle12_9K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_3KX, Rectangle16_9K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_3KX, Rectangle20_9K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_3KX, Rectangle24_9K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_3KX, Rectangle28_9K, GraphicsUnit.Pixel)

                        ' _4KX takes row 14 (y 390). At 20 px with the default offset it lands at
                        ' (1009, 64).
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_4KX, Rectangle12_14K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_4KX, Rectangle16_14K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_4KX, Rectangle20_14K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_4KX, Rectangle24_14K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_4KX, Rectangle28_14K, GraphicsUnit.Pixel)
                    End If
                End If
            Next
        End If
        ' This is the third progress step, taken after the first grid is done.
        ProgBar2()
        ' The second pass over DGV_freieSymbole draws into the same gr12 to gr28. Changes from
        ' both grids end up in one set of saved sheets, and a number checked in both grids is
        ' written and drawn twice.
        If DGV_freieSymbole.RowCount > 0 Then
            ' Rows are again read from top to bottom. For a number checked twice in this grid, the
            ' later row decides the tiles.
            For y0 = 0 To DGV_freieSymbole.RowCount - 1
                ' A row checked in column 4 gets the full clear. Column 6 is read only when this
                ' test fails, so a row checked in both columns takes this branch alone.
                If DGV_freieSymbole.Rows(y0).Cells(4).Value = True Then
                    ' The same conversion rule applies here: a negative value throws, and Nothing
                    ' gives 0.
                    Dim SymNr5 As UInteger = CInt(DGV_freieSymbole.Rows(y0).Cells(0).Value)
                    ' A state with no Case below still reaches the drawing tests with the template
                    ' left from the previous row.
                    Dim Zustand5 As UInteger = CInt(DGV_freieSymbole.Rows(y0).Cells(5).Value) 'Zustand
                    ' Bem2 starts empty for every row, as in the first loop.
                    Dim Bem2$ = "" 'Bemerkung lt. Sprache
                    ' Number 42 formats as "0042".
                    Dim SymNrT$ = SymNr5.ToString("0000")

                    ' This is the same state-to-template and state-to-text mapping as in the first
                    ' loop. Both copies have to be changed together, or a symbol is cleared
                    ' differently depending on which grid it was selected in.
                    Select Case Zustand5 '(frei für Sprache ungültig)
                        Case 0 'einfaches Symbol
                            PBoxSymbol.Image = PB_Sy0.BackgroundImage
                            Select Case Sprache_ex
                                Case ""
                                    Bem2 = "(frei) einfaches Symbol"
                                Case "_eng"
                                    Bem2 = "(vacant) Simple symbol"
                                Case "_spa"
                                    Bem2 = "(Libre) Símbolo simple"
                                Case "_nor"
                                    Bem2 = "(ledig) Enkelt symbol"
                                Case "_ita"
                                    Bem2 = "(libero) simbolo semplice"
                                Case "_dut"
                                    Bem2 = "(Vrij) Simpel symbool"
                                Case "_dan"
                                    Bem2 = "(ledig) Simpelt symbol"
                                Case "_cat"
                                    Bem2 = "(Lliure) Símbol simple"
                                Case "_fre"
                                    Bem2 = "(libre) symbole simple"
                            End Select
                        Case 1 'rückmeldebares Symbol
                            PBoxSymbol.Image = PB_Sy1.BackgroundImage
                            Select Case Sprache_ex
                                Case ""
                                    Bem2 = "(frei) Symbol rückmeldefähig"
                                Case "_eng"
                                    Bem2 = "Feedback capable Symbol (vacant)"
                                Case "_spa"
                                    Bem2 = "Símbolo (libre) con retroseñalización"
                                Case "_nor"
                                    Bem2 = "Symbol med tilbakemelding (ledig)"
                                Case "_ita"
                                    Bem2 = "(libero) Simbolo con retroazione"
                                Case "_dut"
                                    Bem2 = "Terugmeld geschikt symbool (vrij)"
                                Case "_dan"
                                    Bem2 = "(ledig) Symbol med tilbagemeldingsfunktion"
                                Case "_cat"
                                    Bem2 = "Símbol (lliure) amb retrosenyalització"
                                Case "_fre"
                                    Bem2 = "(libre) (Symbole rétrosignalisé)"
                            End Select
                        Case 2 '2-begrifflige Magnetartikel
                            PBoxSymbol.Image = PB_Sy2.BackgroundImage
                            Select Case Sprache_ex
                                Case ""
                                    Bem2 = "(frei) zweibegriffiger Magnetartikel"
                                Case "_eng"
                                    Bem2 = "2-Aspect Solenoid Device (vacant)"
                                Case "_spa"
                                    Bem2 = "(Libre) Artículo electromagnético dos posiciones"
                                Case "_nor"
                                    Bem2 = "2-aspekt magnetartikkel (ledig)"
                                Case "_ita"
                                    Bem2 = "(libero) Articolo elettrom. 2 aspetti"
                                Case "_dut"
                                    Bem2 = "twee-standen magneetartikel (vrij)"
                                Case "_dan"
                                    Bem2 = "(ledig) 2-aspekt-magnetartikel"
                                Case "_cat"
                                    Bem2 = "(LLiure) Artícle electromagnètic dos posicions"
                                Case "_fre"
                                    Bem2 = "(libre) Accessoire magnétique à 2 aspects"
                            End Select
                        Case 3 '3-begriffige Magnetartikel
                            PBoxSymbol.Image = PB_Sy3.BackgroundImage
                            Select Case Sprache_ex
                                Case ""
                                    Bem2 = "(frei) dreibegriffiger Magnetartikel"
                                Case "_eng"
                                    Bem2 = "3-Aspect Solenoid Device (vacant)"
                                Case "_spa"
                                    Bem2 = "(Libre) Artículo electromagnético tres posiciones"
                                Case "_nor"
                                    Bem2 = "3-aspekt magnetartikkel (ledig)"
                                Case "_ita"
                                    Bem2 = "(libero) Articolo elettrom. 3 aspetti"
                                Case "_dut"
                                    Bem2 = "Drie-standen magneetartikel (vrij)"
                                Case "_dan"
                                    Bem2 = "(ledig) 3-aspekt-magnetartikel"
                                Case "_cat"
                                    Bem2 = "(LLiure) Artícle electromagnètic tres posicions"
                                Case "_fre"
                                    Bem2 = "(libre) Accessoire magnétique à 3 aspects"
                            End Select
                        ' State 7 takes PB_Sy4 here as well, not PB_Sy7.
                        Case 7 '4-begriffige Magnetartikel
                            PBoxSymbol.Image = PB_Sy4.BackgroundImage
                            Select Case Sprache_ex
                                Case ""
                                    Bem2 = "(frei) vierbegriffiger Magnetartikel"
                                Case "_eng"
                                    Bem2 = "4-Aspect Solenoid Device (vacant)"
                                Case "_spa"
                                    Bem2 = "(Libre) Artículo electromagnético cuatro posiciones"
                                Case "_nor"
                                    Bem2 = "4-aspekt magnetartikkel (ledig)"
                                Case "_ita"
                                    Bem2 = "(libero) Articolo elettrom. 4 aspetti"
                                Case "_dut"
                                    Bem2 = "Vier-standen magneetartikel (vrij)"
                                Case "_dan"
                                    Bem2 = "(ledig) 4-aspekt-magnetartikel"
                                Case "_cat"
                                    Bem2 = "(LLiure) Artícle electromagnètic quatre posicions"
                                Case "_fre"
                                    Bem2 = "(libre) Accessoire magnétique à 4 aspects"
                            End Select
                        Case 5 'Weiche rückmelde
                            PBoxSymbol.Image = PB_Sy5.BackgroundImage
                            Select Case Sprache_ex
                                Case ""
                                    Bem2 = "(frei) rückmeldefähige Weiche"
                                Case "_eng"
                                    Bem2 = "Turnout (vacant)"
                                Case "_spa"
                                    Bem2 = "(Libre) Desvío con retroseñalización"
                                Case "_nor"
                                    Bem2 = "Veksel med tilbakemelding (ledig)"
                                Case "_ita"
                                    Bem2 = "(libero) scambio con retroazione"
                                Case "_dut"
                                    Bem2 = "Wissel terugmeldbevoegd (vrij)"
                                Case "_dan"
                                    Bem2 = "(ledig) Sporskifte med tilbagemeldingsfunktion"
                                Case "_cat"
                                    Bem2 = "(LLiure) Desviament amb retrosenyalització"
                                Case "_fre"
                                    Bem2 = "(libre) Aiguillage"
                            End Select
                        Case 6 '2-Pol Taster
                            PBoxSymbol.Image = PB_Sy6.BackgroundImage
                            Select Case Sprache_ex
                                Case ""
                                    Bem2 = "(frei) Taster"
                                Case "_eng"
                                    Bem2 = "Pushbutton-Symbol (vacant)"
                                Case "_spa"
                                    Bem2 = "Pulsador (libre)"
                                Case "_nor"
                                    Bem2 = "(ledig) tast"
                                Case "_ita"
                                    Bem2 = "(libero) Tasto"
                                Case "_dut"
                                    Bem2 = "Drukknop-symbool (vrij)"
                                Case "_dan"
                                    Bem2 = "(ledig) Trykknap"
                                Case "_cat"
                                    Bem2 = "Polsador (lliure)"
                                Case "_fre"
                                    Bem2 = "(libre) Bouton poussoir"
                            End Select
                        Case 100 '3-Wege-Weiche rückmelde im Block belegt
                            ' State 100 takes PB_Sy7 here as well.
                            PBoxSymbol.Image = PB_Sy7.BackgroundImage
                            Select Case Sprache_ex
                                Case ""
                                    Bem2 = "(frei) rückmeldefähige Dreiwegeweiche"
                                Case "_eng"
                                    Bem2 = "Three-Way Turnout (vacant)"
                                Case "_spa"
                                    Bem2 = "(libre) Desvío triple con retroseñalización"
                                Case "_nor"
                                    Bem2 = "Treveis-veksel med tilbakemelding (ledig)"
                                Case "_ita"
                                    Bem2 = "(libero) scambio a 3 vie con retroazione"
                                Case "_dut"
                                    Bem2 = "Drieweg wissel terugmeldbevoegd (vrij)"
                                Case "_dan"
                                    Bem2 = "(ledig) Trevejssporskifte med tilbagemeldingsfunktion"
                                Case "_cat"
                                    Bem2 = "(LLiure) Desviament triple amb retrosenyalizació"
                                Case "_fre"
                                    Bem2 = "(libre) Aiguillage à 3 voies rétrosignalisé"
                            End Select
                        Case 101 '18 Begriffe
                            PBoxSymbol.Image = PB_Sy8.BackgroundImage
                            Select Case Sprache_ex
                                Case ""
                                    Bem2 = "(frei) - 18 Begriffe"
                                Case "_eng"
                                    Bem2 = "(vacant) - 18 aspects"
                                Case "_spa"
                                    Bem2 = "(libre) -18 posiciones"
                                Case "_nor"
                                    Bem2 = "(ledig) - 18 aspekt"
                                Case "_ita"
                                    Bem2 = "(libero) - 18 Aspetti"
                                Case "_dut"
                                    Bem2 = "(vrij) -18 Standen"
                                Case "_dan"
                                    Bem2 = "(ledig) - 18 aspekter"
                                Case "_cat"
                                    Bem2 = "(LLiure) - 18 posicions"
                                Case "_fre"
                                    Bem2 = "(libre) - 18 aspects"
                            End Select
                        Case 4 'Block
                            ' State 4 again takes PB_Sy5, and Bem2 stays empty.
                            PBoxSymbol.Image = PB_Sy5.BackgroundImage
                    End Select

                    ' This is the same call with the same fixed arguments as in the first loop,
                    ' here with the number from DGV_freieSymbole.
                    Call Init.SymbolnummerClearWrite(Sprache$, Bem2T, "-13", SymNr5, Bem2, "1", 0)

                    ' This uses the same tile geometry as _K: pitch size + 1, a +1 offset and
                    ' aspect k lying k pitches lower.
                    Dim SymbRect0Kor_0L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 1, 12, 12)
                    ' At 16 px, xMatrix 2 and yMatrix 3 give (35, 52).
                    Dim SymbRect1Kor_0L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 1, 16, 16)
                    Dim SymbRect2Kor_0L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 1, 20, 20)
                    Dim SymbRect3Kor_0L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 1, 24, 24)
                    Dim SymbRect4Kor_0L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 1, 28, 28)

                    Dim SymbRect0Kor_1L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 14, 12, 12)
                    ' _1L at 16 px with yMatrix 3 gives 51 + 18 = 69.
                    Dim SymbRect1Kor_1L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 18, 16, 16)
                    Dim SymbRect2Kor_1L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 22, 20, 20)
                    Dim SymbRect3Kor_1L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 26, 24, 24)
                    Dim SymbRect4Kor_1L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 30, 28, 28)

                    ' _2L at 12 px with yMatrix 0 gives y 27.
                    Dim SymbRect0Kor_2L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 27, 12, 12)
                    Dim SymbRect1Kor_2L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 35, 16, 16)
                    Dim SymbRect2Kor_2L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 43, 20, 20)
                    Dim SymbRect3Kor_2L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 51, 24, 24)
                    Dim SymbRect4Kor_2L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 59, 28, 28)

                    ' _3L at 28 px with yMatrix 1 gives 29 + 88 = 117.
                    Dim SymbRect0Kor_3L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 40, 12, 12)
                    Dim SymbRect1Kor_3L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 52, 16, 16)
                    Dim SymbRect2Kor_3L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 64, 20, 20)
                    Dim SymbRect3Kor_3L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 76, 24, 24)
                    Dim SymbRect4Kor_3L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 88, 28, 28)

                    Dim SymbRect0Kor_4L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 53, 12, 12)
                    Dim SymbRect1Kor_4L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 69, 16, 16)
                    Dim SymbRect2Kor_4L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 85, 20, 20)
                    Dim SymbRect3Kor_4L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 101, 24, 24)
                    Dim SymbRect4Kor_4L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 117, 28, 28)

                    ' _5L is the first cell used only by state 101. At 20 px with yMatrix 0 it
                    ' starts at y 106.
                    Dim SymbRect0Kor_5L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 66, 12, 12)
                    Dim SymbRect1Kor_5L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 86, 16, 16)
                    Dim SymbRect2Kor_5L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 106, 20, 20)
                    Dim SymbRect3Kor_5L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 126, 24, 24)
                    Dim SymbRect4Kor_5L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 146, 28, 28)

                    Dim SymbRect0Kor_6L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 79, 12, 12)
                    Dim SymbRect1Kor_6L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 103, 16, 16)
                    Dim SymbRect2Kor_6L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 127, 20, 20)
                    Dim SymbRect3Kor_6L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 151, 24, 24)
                    Dim SymbRect4Kor_6L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 175, 28, 28)

                    Dim SymbRect0Kor_7L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 92, 12, 12)
                    Dim SymbRect1Kor_7L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 120, 16, 16)
                    Dim SymbRect2Kor_7L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 148, 20, 20)
                    Dim SymbRect3Kor_7L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 176, 24, 24)
                    Dim SymbRect4Kor_7L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 204, 28, 28)

                    ' _8L at 24 px with yMatrix 0 gives y 201.
                    Dim SymbRect0Kor_8L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 105, 12, 12)
                    Dim SymbRect1Kor_8L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 137, 16, 16)
                    Dim SymbRect2Kor_8L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 169, 20, 20)
                    Dim SymbRect3Kor_8L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 201, 24, 24)
                    Dim SymbRect4Kor_8L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 233, 28, 28)

                    Dim SymbRect0Kor_9L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 118, 12, 12)
                    Dim SymbRect1Kor_9L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 154, 16, 16)
                    Dim SymbRect2Kor_9L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 190, 20, 20)
                    Dim SymbRect3Kor_9L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 226, 24, 24)
                    Dim SymbRect4Kor_9L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 262, 28, 28)

                    Dim SymbRect0Kor_10L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 131, 12, 12)
                    Dim SymbRect1Kor_10L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 171, 16, 16)
                    Dim SymbRect2Kor_10L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 211, 20, 20)
                    Dim SymbRect3Kor_10L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 251, 24, 24)
                    Dim SymbRect4Kor_10L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 291, 28, 28)

                    Dim SymbRect0Kor_11L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 144, 12, 12)
                    Dim SymbRect1Kor_11L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 188, 16, 16)
                    Dim SymbRect2Kor_11L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 232, 20, 20)
                    Dim SymbRect3Kor_11L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 276, 24, 24)
                    Dim SymbRect4Kor_11L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 320, 28, 28)

                    ' _12L at 28 px with yMatrix 0 gives y 349.
                    Dim SymbRect0Kor_12L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 157, 12, 12)
                    Dim SymbRect1Kor_12L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 205, 16, 16)
                    Dim SymbRect2Kor_12L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 253, 20, 20)
                    Dim SymbRect3Kor_12L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 301, 24, 24)
                    Dim SymbRect4Kor_12L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 349, 28, 28)

                    Dim SymbRect0Kor_13L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 170, 12, 12)
                    Dim SymbRect1Kor_13L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 222, 16, 16)
                    Dim SymbRect2Kor_13L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 274, 20, 20)
                    Dim SymbRect3Kor_13L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 326, 24, 24)
                    Dim SymbRect4Kor_13L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 378, 28, 28)

                    Dim SymbRect0Kor_14L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 183, 12, 12)
                    Dim SymbRect1Kor_14L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 239, 16, 16)
                    Dim SymbRect2Kor_14L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 295, 20, 20)
                    Dim SymbRect3Kor_14L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 351, 24, 24)
                    Dim SymbRect4Kor_14L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 407, 28, 28)

                    Dim SymbRect0Kor_15L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 196, 12, 12)
                    Dim SymbRect1Kor_15L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 256, 16, 16)
                    Dim SymbRect2Kor_15L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 316, 20, 20)
                    Dim SymbRect3Kor_15L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 376, 24, 24)
                    Dim SymbRect4Kor_15L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 436, 28, 28)

                    Dim SymbRect0Kor_16L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 209, 12, 12)
                    Dim SymbRect1Kor_16L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 273, 16, 16)
                    Dim SymbRect2Kor_16L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 337, 20, 20)
                    Dim SymbRect3Kor_16L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 401, 24, 24)
                    Dim SymbRect4Kor_16L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 465, 28, 28)

                    Dim SymbRect0Kor_17L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 222, 12, 12)
                    Dim SymbRect1Kor_17L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 290, 16, 16)
                    Dim SymbRect2Kor_17L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 358, 20, 20)
                    Dim SymbRect3Kor_17L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 426, 24, 24)
                    Dim SymbRect4Kor_17L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 494, 28, 28)

                    ' _18L at 16 px with yMatrix 0 gives 1 + 18*17 = 307.
                    Dim SymbRect0Kor_18L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 235, 12, 12)
                    Dim SymbRect1Kor_18L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 307, 16, 16)
                    Dim SymbRect2Kor_18L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 379, 20, 20)
                    Dim SymbRect3Kor_18L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 451, 24, 24)
                    Dim SymbRect4Kor_18L As Rectangle = New Rectangle(Symbol.Matrix(SymNr5).xMatrix * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 523, 28, 28)

                    ' These are the same column offsets as for the first grid. If the ranges drift
                    ' apart, the two grids place the W and X cells in different columns.
                    Dim xozk0 As Integer = 24
                    Dim xozk8 As Integer = 48 'mit 8
                    ' Number 592 matches only this range, so xozk0 becomes 40 and xozk8 stays 48.
                    If (SymNr5 > 587) And (SymNr5 < 597) Then
                        xozk0 = 40
                    End If
                    ' Number 0 falls in this range and gives 28 and 36.
                    If SymNr5 < 8 Then
                        xozk0 = 28
                        xozk8 = 36
                    End If
                    ' Number 27 gives 28 and 32.
                    If (SymNr5 > 23) And (SymNr5 < 28) Then
                        xozk0 = 28
                        xozk8 = 32
                    End If
                    ' Number 603 gives 48 and 56; number 604 keeps the defaults.
                    If (SymNr5 > 595) And (SymNr5 < 604) Then
                        xozk0 = 48 : xozk8 = 56
                    End If

                    ' The W and X cells use xozk0 and xozk8 exactly as in the first loop.
                    Dim SymbRect0Kor_0LW As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk0) * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 1, 12, 12)
                    ' At 16 px with the default xozk0 and xMatrix 0, _0LW lands at x 409.
                    Dim SymbRect1Kor_0LW As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk0) * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 1, 16, 16)
                    Dim SymbRect2Kor_0LW As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk0) * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 1, 20, 20)
                    Dim SymbRect3Kor_0LW As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk0) * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 1, 24, 24)
                    Dim SymbRect4Kor_0LW As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk0) * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 1, 28, 28)

                    Dim SymbRect0Kor_1LW As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk0) * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 14, 12, 12)
                    Dim SymbRect1Kor_1LW As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk0) * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 18, 16, 16)
                    Dim SymbRect2Kor_1LW As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk0) * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 22, 20, 20)
                    Dim SymbRect3Kor_1LW As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk0) * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 26, 24, 24)
                    Dim SymbRect4Kor_1LW As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk0) * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 30, 28, 28)

                    Dim SymbRect0Kor_2LW As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk0) * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 27, 12, 12)
                    Dim SymbRect1Kor_2LW As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk0) * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 35, 16, 16)
                    Dim SymbRect2Kor_2LW As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk0) * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 43, 20, 20)
                    Dim SymbRect3Kor_2LW As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk0) * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 51, 24, 24)
                    Dim SymbRect4Kor_2LW As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk0) * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 59, 28, 28)

                    ' At 12 px with the default xozk8 and xMatrix 0, _0LX lands at x 625.
                    Dim SymbRect0Kor_0LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk8) * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 1, 12, 12)
                    Dim SymbRect1Kor_0LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk8) * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 1, 16, 16)
                    Dim SymbRect2Kor_0LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk8) * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 1, 20, 20)
                    Dim SymbRect3Kor_0LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk8) * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 1, 24, 24)
                    Dim SymbRect4Kor_0LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk8) * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 1, 28, 28)

                    Dim SymbRect0Kor_1LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk8) * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 14, 12, 12)
                    Dim SymbRect1Kor_1LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk8) * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 18, 16, 16)
                    Dim SymbRect2Kor_1LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk8) * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 22, 20, 20)
                    Dim SymbRect3Kor_1LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk8) * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 26, 24, 24)
                    Dim SymbRect4Kor_1LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk8) * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 30, 28, 28)

                    Dim SymbRect0Kor_2LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk8) * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 27, 12, 12)
                    Dim SymbRect1Kor_2LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk8) * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 35, 16, 16)
                    Dim SymbRect2Kor_2LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk8) * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 43, 20, 20)
                    Dim SymbRect3Kor_2LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk8) * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 51, 24, 24)
                    Dim SymbRect4Kor_2LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk8) * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 59, 28, 28)

                    ' _3LX uses the xozk0 column, like _3KX.
                    Dim SymbRect0Kor_3LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk0) * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 40, 12, 12)
                    Dim SymbRect1Kor_3LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk0) * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 52, 16, 16)
                    Dim SymbRect2Kor_3LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk0) * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 64, 20, 20)
                    Dim SymbRect3Kor_3LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk0) * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 76, 24, 24)
                    Dim SymbRect4Kor_3LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk0) * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 88, 28, 28)

                    ' _4LX uses the xozk8 column, like _4KX.
                    Dim SymbRect0Kor_4LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk8) * 13 + 1, Symbol.Matrix(SymNr5).yMatrix * 13 + 40, 12, 12)
                    Dim SymbRect1Kor_4LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk8) * 17 + 1, Symbol.Matrix(SymNr5).yMatrix * 17 + 52, 16, 16)
                    Dim SymbRect2Kor_4LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk8) * 21 + 1, Symbol.Matrix(SymNr5).yMatrix * 21 + 64, 20, 20)
                    Dim SymbRect3Kor_4LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk8) * 25 + 1, Symbol.Matrix(SymNr5).yMatrix * 25 + 76, 24, 24)
                    Dim SymbRect4Kor_4LX As Rectangle = New Rectangle((Symbol.Matrix(SymNr5).xMatrix + xozk8) * 29 + 1, Symbol.Matrix(SymNr5).yMatrix * 29 + 88, 28, 28)

                    ' This uses the same cell selection per state as the first loop, with the _L
                    ' rectangles built from SymNr5.
                    If Zustand5 < 9 Or Zustand5 = 100 Or Zustand5 = 101 Then
                        ' At 12 px, row 1 fills the base tile of SymNr5.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_0L, Rectangle12K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_0L, Rectangle16K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_0L, Rectangle20K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_0L, Rectangle24K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_0L, Rectangle28K, GraphicsUnit.Pixel)
                    End If
                    ' This has the same bounds as the _1K test. State 8 fails here but passes the
                    ' _0L and _2L tests.
                    If (Zustand5 > 0 And Zustand5 < 8) Or Zustand5 = 100 Or Zustand5 = 101 Then
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_1L, Rectangle12_2K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_1L, Rectangle16_2K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_1L, Rectangle20_2K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_1L, Rectangle24_2K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_1L, Rectangle28_2K, GraphicsUnit.Pixel)
                    End If
                    ' This is true for every state above 0, including unlisted ones such as 8 or
                    ' 200.
                    If Zustand5 > 0 Then
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_2L, Rectangle12_3K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_2L, Rectangle16_3K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_2L, Rectangle20_3K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_2L, Rectangle24_3K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_2L, Rectangle28_3K, GraphicsUnit.Pixel)
                    End If
                    ' These are the same five states as in the _3K test.
                    If Zustand5 = 1 Or Zustand5 = 3 Or Zustand5 = 7 Or Zustand5 = 100 Or Zustand5 = 101 Then
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_3L, Rectangle12_4K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_3L, Rectangle16_4K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_3L, Rectangle20_4K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_3L, Rectangle24_4K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_3L, Rectangle28_4K, GraphicsUnit.Pixel)
                    End If
                    ' _4L is drawn for states 7 and 101.
                    If Zustand5 = 7 Or Zustand5 = 101 Then 'alle 4 Magnet
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_4L, Rectangle12_5K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_4L, Rectangle16_5K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_4L, Rectangle20_5K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_4L, Rectangle24_5K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_4L, Rectangle28_5K, GraphicsUnit.Pixel)
                    End If

                    ' Rows 6 to 19 fill _5L to _18L for state 101, which makes 70 calls.
                    If Zustand5 = 101 Then
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_5L, Rectangle12_6K, GraphicsUnit.Pixel) '5. Begriff Short 1
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_5L, Rectangle16_6K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_5L, Rectangle20_6K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_5L, Rectangle24_6K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_5L, Rectangle28_6K, GraphicsUnit.Pixel)

                        ' Row 7 (y 180) fills _6L.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_6L, Rectangle12_7K, GraphicsUnit.Pixel) '6. Begriff Short 2
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_6L, Rectangle16_7K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_6L, Rectangle20_7K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_6L, Rectangle24_7K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_6L, Rectangle28_7K, GraphicsUnit.Pixel)

                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_7L, Rectangle12_8K, GraphicsUnit.Pixel) '7. Begriff N Signal
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_7L, Rectangle16_8K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_7L, Rectangle20_8K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_7L, Rectangle24_8K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_7L, Rectangle28_8K, GraphicsUnit.Pixel)

                        ' Row 9 (y 240) fills _8L.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_8L, Rectangle12_9K, GraphicsUnit.Pixel) '8. Begriff 3 Signale
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_8L, Rectangle16_9K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_8L, Rectangle20_9K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_8L, Rectangle24_9K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_8L, Rectangle28_9K, GraphicsUnit.Pixel)

                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_9L, Rectangle12_10K, GraphicsUnit.Pixel) '9. Begriff Vorsignal Langsamfahrt
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_9L, Rectangle16_10K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_9L, Rectangle20_10K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_9L, Rectangle24_10K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_9L, Rectangle28_10K, GraphicsUnit.Pixel)

                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_10L, Rectangle12_11K, GraphicsUnit.Pixel) '10. Begriff UN-Signal Sperrsignal
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_10L, Rectangle16_11K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_10L, Rectangle20_11K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_10L, Rectangle24_11K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_10L, Rectangle28_11K, GraphicsUnit.Pixel)

                        ' Row 12 (y 330) fills _11L.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_11L, Rectangle12_12K, GraphicsUnit.Pixel) '11. Begriff UNS-Signal
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_11L, Rectangle16_12K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_11L, Rectangle20_12K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_11L, Rectangle24_12K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_11L, Rectangle28_12K, GraphicsUnit.Pixel)

                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_12L, Rectangle12_13K, GraphicsUnit.Pixel) '12. Begriff Vorsignal frei
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_12L, Rectangle16_13K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_12L, Rectangle20_13K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_12L, Rectangle24_13K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_12L, Rectangle28_13K, GraphicsUnit.Pixel)

                        ' Row 14 (y 390) fills _13L.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_13L, Rectangle12_14K, GraphicsUnit.Pixel) '13. Begriff N-Signale frei
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_13L, Rectangle16_14K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_13L, Rectangle20_14K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_13L, Rectangle24_14K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_13L, Rectangle28_14K, GraphicsUnit.Pixel)

                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_14L, Rectangle12_15K, GraphicsUnit.Pixel) '14. Begriff 3 Signale frei
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_14L, Rectangle16_15K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_14L, Rectangle20_15K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_14L, Rectangle24_15K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_14L, Rectangle28_15K, GraphicsUnit.Pixel)

                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_15L, Rectangle12_16K, GraphicsUnit.Pixel) '15. Begriff Langsamfahrt frei
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_15L, Rectangle16_16K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_15L, Rectangle20_16K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_15L, Rectangle24_16K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_15L, Rectangle28_16K, GraphicsUnit.Pixel)

                        ' Row 17 (y 480) fills _16L.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_16L, Rectangle12_17K, GraphicsUnit.Pixel) '16. Begriff Fahrt frei
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_16L, Rectangle16_17K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_16L, Rectangle20_17K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_16L, Rectangle24_17K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_16L, Rectangle28_17K, GraphicsUnit.Pixel)

                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_17L, Rectangle12_18K, GraphicsUnit.Pixel) '17. Begriff Fahrt
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_17L, Rectangle16_18K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_17L, Rectangle20_18K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_17L, Rectangle24_18K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_17L, Rectangle28_18K, GraphicsUnit.Pixel)

                        ' Row 19 (y 540) fills _18L.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_18L, Rectangle12_19K, GraphicsUnit.Pixel) '18. Begriff UN-Signal frei
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_18L, Rectangle16_19K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_18L, Rectangle20_19K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_18L, Rectangle24_19K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_18L, Rectangle28_19K, GraphicsUnit.Pixel)
                    End If

                    ' States 4, 5 and 100 get the same six W/X cells and source rows as in the
                    ' first loop.
                    If Zustand5 = 4 Or Zustand5 = 5 Or Zustand5 = 100 Then
                        ' _0LW takes row 1 through _20K.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_0LW, Rectangle12_20K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_0LW, Rectangle16_20K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_0LW, Rectangle20_20K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_0LW, Rectangle24_20K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_0LW, Rectangle28_20K, GraphicsUnit.Pixel)

                        ' _1LW takes row 7 through _21K.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_1LW, Rectangle12_21K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_1LW, Rectangle16_21K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_1LW, Rectangle20_21K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_1LW, Rectangle24_21K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_1LW, Rectangle28_21K, GraphicsUnit.Pixel)

                        ' _2LW takes row 8 through _22K.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_2LW, Rectangle12_22K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_2LW, Rectangle16_22K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_2LW, Rectangle20_22K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_2LW, Rectangle24_22K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_2LW, Rectangle28_22K, GraphicsUnit.Pixel)

                        ' _0LX takes row 1 through _28K.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_0LX, Rectangle12_28K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_0LX, Rectangle16_28K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_0LX, Rectangle20_28K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_0LX, Rectangle24_28K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_0LX, Rectangle28_28K, GraphicsUnit.Pixel)

                        ' _1LX takes row 12 through _30K.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_1LX, Rectangle12_30K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_1LX, Rectangle16_30K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_1LX, Rectangle20_30K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_1LX, Rectangle24_30K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_1LX, Rectangle28_30K, GraphicsUnit.Pixel)

                        ' _2LX takes row 13 through _31K.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_2LX, Rectangle12_31K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_2LX, Rectangle16_31K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_2LX, Rectangle20_31K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_2LX, Rectangle24_31K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_2LX, Rectangle28_31K, GraphicsUnit.Pixel)
                    End If
                    ' State 100 gets the same two extra aspect-row-3 cells, from source rows 9 and
                    ' 14.
                    If Zustand5 = 100 Then
                        ' _3LX takes row 9 (y 240) directly.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_3LX, Rectangle12_9K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_3LX, Rectangle16_9K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_3LX, Rectangle20_9K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_3LX, Rectangle24_9K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_3LX, Rectangle28_9K, GraphicsUnit.Pixel)

                        ' _4LX takes row 14 (y 390) directly.
                        gr12.DrawImage(PBoxSymbol.Image, SymbRect0Kor_4LX, Rectangle12_14K, GraphicsUnit.Pixel)
                        gr16.DrawImage(PBoxSymbol.Image, SymbRect1Kor_4LX, Rectangle16_14K, GraphicsUnit.Pixel)
                        gr20.DrawImage(PBoxSymbol.Image, SymbRect2Kor_4LX, Rectangle20_14K, GraphicsUnit.Pixel)
                        gr24.DrawImage(PBoxSymbol.Image, SymbRect3Kor_4LX, Rectangle24_14K, GraphicsUnit.Pixel)
                        gr28.DrawImage(PBoxSymbol.Image, SymbRect4Kor_4LX, Rectangle28_14K, GraphicsUnit.Pixel)
                    End If
                ElseIf DGV_freieSymbole.Rows(y0).Cells(6).Value = True Then
                    ' Rows that are not checked in column 4 but are checked in column 6 get only
                    ' this call. Nothing is drawn for them, so their tiles are saved unchanged.
                    Dim SymNr6 As UInteger = CInt(DGV_freieSymbole.Rows(y0).Cells(0).Value)
                    ' This uses the same Sprache$ as SymbolnummerClearWrite and runs once for each
                    ' such row.
                    Call Init.SymbolnummerFreeClear(Sprache$, SymNr6)
                End If
            Next
        End If
        ' This is the fourth progress step, taken before the files are replaced.
        ProgBar2()
        ' The old sheet files are deleted only after both passes have drawn. If an exception is
        ' thrown before, the selected table keeps its sheets on disk.
        System.IO.File.Delete(Init.Sym12Bild_Datei(CB_Usertabellen.SelectedIndex + 1))
        ' File.Delete does not throw when the file does not exist. The files are no longer locked,
        ' because the loaded images were disposed earlier.
        System.IO.File.Delete(Init.Sym16Bild_Datei(CB_Usertabellen.SelectedIndex + 1))
        System.IO.File.Delete(Init.Sym20Bild_Datei(CB_Usertabellen.SelectedIndex + 1))
        System.IO.File.Delete(Init.Sym24Bild_Datei(CB_Usertabellen.SelectedIndex + 1))
        System.IO.File.Delete(Init.Sym28Bild_Datei(CB_Usertabellen.SelectedIndex + 1))
        ' The sheets are always written in PNG format to the _PNG paths, whatever format the
        ' loaded files had.
        Bitmap12.Save(Init.Sym12Bild_Datei_PNG(CB_Usertabellen.SelectedIndex + 1), Imaging.ImageFormat.Png)
        ' Save creates or overwrites the PNG file. When the _PNG path equals the path just
        ' deleted, the same file is simply written again.
        Bitmap16.Save(Init.Sym16Bild_Datei_PNG(CB_Usertabellen.SelectedIndex + 1), Imaging.ImageFormat.Png)
        Bitmap20.Save(Init.Sym20Bild_Datei_PNG(CB_Usertabellen.SelectedIndex + 1), Imaging.ImageFormat.Png)
        Bitmap24.Save(Init.Sym24Bild_Datei_PNG(CB_Usertabellen.SelectedIndex + 1), Imaging.ImageFormat.Png)
        Bitmap28.Save(Init.Sym28Bild_Datei_PNG(CB_Usertabellen.SelectedIndex + 1), Imaging.ImageFormat.Png)
        ' After these lines, SymNNBild_Datei and SymNNBild_Datei_PNG hold the same path for this
        ' table. The next run therefore loads and deletes the PNG files before writing them again.
        Init.Sym12Bild_Datei(CB_Usertabellen.SelectedIndex + 1) = Init.Sym12Bild_Datei_PNG(CB_Usertabellen.SelectedIndex + 1)
        ' Init now points the sheet path at the PNG file, so later loads in this session read the
        ' saved result.
        Init.Sym16Bild_Datei(CB_Usertabellen.SelectedIndex + 1) = Init.Sym16Bild_Datei_PNG(CB_Usertabellen.SelectedIndex + 1)
        Init.Sym20Bild_Datei(CB_Usertabellen.SelectedIndex + 1) = Init.Sym20Bild_Datei_PNG(CB_Usertabellen.SelectedIndex + 1)
        Init.Sym24Bild_Datei(CB_Usertabellen.SelectedIndex + 1) = Init.Sym24Bild_Datei_PNG(CB_Usertabellen.SelectedIndex + 1)
        Init.Sym28Bild_Datei(CB_Usertabellen.SelectedIndex + 1) = Init.Sym28Bild_Datei_PNG(CB_Usertabellen.SelectedIndex + 1)

        ' The Graphics objects are disposed only after the saves. Any drawing added later must
        ' come before the Save calls to reach the files.
        gr12.Dispose()
        ' Each Graphics is disposed before its bitmap.
        gr16.Dispose()
        gr20.Dispose()
        gr24.Dispose()
        gr28.Dispose()
        ' The edited bitmaps are disposed only after the saves and after their Graphics.
        Bitmap12.Dispose()
        Bitmap16.Dispose()
        Bitmap20.Dispose()
        Bitmap24.Dispose()
        Bitmap28.Dispose()
        ' Bild is disposed together with the sheet bitmaps.
        Bild.Dispose()

        ' This runs last, after all texts and sheets are written, with the same Sprache$ value.
        Init.ClearNothingFolder(Sprache$)
    End Sub
#End Region
End Class
