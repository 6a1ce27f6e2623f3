Imports System.IO
Imports System.Xml

Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form
    'Partielles Formular - Symbole einer User-Symboltabelle löschen oder ihre Freimeldung zurücksetzen

    ''' <summary>Typ, angezeigtes Bild (0 = erste, 1 = zweite Zeile des Symbols) und Bild je Symbolnummer.</summary>
    Private Class STabSymbole
        Public Typ(1379) As Integer
        Public ViewImage(1379) As Integer
        Public Image(1379) As Image
    End Class
    Private TabSymbole As New STabSymbole

    Private Sub TS_Button_Clear_Click(sender As Object, e As EventArgs) Handles TS_Button_Clear.Click
        If Not Panel_wechseln(PanelTabClear, MB_speichern5) Then Exit Sub
        Cursor = Cursors.WaitCursor
        Freie_Symbole_ermitteln()
        Check_Clear()
        Cursor = Cursors.Default
    End Sub

    ''' <summary>Lädt das 16er Symbolblatt der gewählten Tabelle als Quelle der Symbolbilder.</summary>
    Private Sub SymQuell_laden()
        Using Blatt As Image = Image.FromFile(Sym16Bild_Datei(CB_Usertabellen.SelectedIndex + 1))
            SymQuellBmp = New Bitmap(Blatt)
        End Using
    End Sub

    ''' <summary>
    ''' Listet die Symbole der gewählten Tabelle: freie in DGV_freieSymbole, belegte in
    ''' DGV_belegteSymbole, die Anzahl freier je Typ in DGV_Haben2 und die Projekte des
    ''' Hauptprogramms, die Symbole der Tabelle verwenden, in DGV_Projekte.
    ''' </summary>
    Private Sub Freie_Symbole_ermitteln()
        DGV_freieSymbole.Rows.Clear()
        DGV_belegteSymbole.Rows.Clear()
        DGV_Haben2.Rows.Clear()
        DGV_Projekte.Rows.Clear()
        If Anzahl_UT = 0 Then Exit Sub
        SymQuell_laden()

        ReDim SymboleImProjekt(1379), SymboleElementar(1379)
        Dim Projekte As String = Backslash(WDPordner, True) & "Projekte"
        If Directory.Exists(Projekte) Then
            For Each Projekt As String In Directory.GetFiles(Projekte, "*.xml")
                Dim Anzahl As Integer = 0
                For Each Eintrag As SSymboleintrag In Symboleinträge(Projekt)
                    SymboleImProjekt(Eintrag.Nummer) = True
                    Anzahl += 1
                Next
                DGV_Projekte.Rows.Add(Path.GetFileNameWithoutExtension(Projekt), Anzahl.ToString)
            Next
        End If

        Dim Typnamen As New Dictionary(Of Integer, String) From {{-1, ""}, {0, ST_0}, {1, ST_1}, {2, ST_2}, {3, ST_3}, {4, ST_4}, {6, ST_6}, {7, ST_7}, {10, "Sondersymbol"}}
        Dim FreiJeTyp As New Dictionary(Of Integer, Integer)
        For Each Eintrag As SSymboleintrag In Symboleinträge(NameDAT_Datei(CB_Usertabellen.SelectedIndex + 1))
            Dim nr As Integer = Eintrag.Nummer
            SymboleElementar(nr) = nr < 364
            'wie in AllIconForGroup: diese Symbole zeigen ihre erste Zeile, alle anderen die zweite
            Dim Bildnr As Integer = 1
            Select Case nr
                Case 70 To 71, 96 To 163, 300, 468 To 587, 852 To 947, 68 To 69, 72 To 93, 388 To 393, 396 To 421, 428 To 467, 788 To 851, 948 To 1091
                    Bildnr = 0
            End Select
            Dim Typ As Integer = Symbolbereich(nr)
            If Eintrag.Frei Then
                LeereSymboleClear(nr, Eintrag.Bemerkung, Bildnr, Typnamen(Typ), Eintrag.Zustand)
                FreiJeTyp(Typ) = If(FreiJeTyp.ContainsKey(Typ), FreiJeTyp(Typ), 0) + 1
            Else
                BelegteSymboleClear(nr, Eintrag.Bemerkung, Bildnr, Typnamen(Typ), Eintrag.Zustand)
            End If
        Next
        For Each Typ As Integer In FreiJeTyp.Keys.OrderBy(Function(x) x)
            DGV_Haben2.Rows.Add(FreiJeTyp(Typ).ToString, "", Typnamen(Typ))
        Next
    End Sub

    ''' <summary>Merkt, ob Symbole zum Löschen (SymClear) oder zum Zurücksetzen der Freimeldung (SymResetFrei) angehakt sind.</summary>
    Private Sub Check_Clear()
        SymClear = DGV_belegteSymbole.Rows.Cast(Of DataGridViewRow)().Any(Function(r) CBool(r.Cells(4).Value)) Or
                   DGV_freieSymbole.Rows.Cast(Of DataGridViewRow)().Any(Function(r) CBool(r.Cells(4).Value))
        SymResetFrei = DGV_freieSymbole.Rows.Cast(Of DataGridViewRow)().Any(Function(r) CBool(r.Cells(6).Value))
        Button_Clear.Image = ImageListClear.Images(If(SymClear Or SymResetFrei, 1, 0))
        Button_ResetAuswahl.Enabled = SymClear Or SymResetFrei
    End Sub

    Private Sub ProgBar2()
        If ProgressBar2.Value < ProgressBar2.Maximum Then ProgressBar2.Value += 1
    End Sub

End Class
