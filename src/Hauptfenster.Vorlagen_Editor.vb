Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form
    'Partielles Formular - Symbolgruppen-Vorlagen: anzeigen, Symbol oder Flex wählen und zeichnen

    Private Sub TS_Button_Template_Click(sender As Object, e As EventArgs) Handles TS_Button_Template.Click
        ' Stops here when Panel_wechseln returns False, so neither the Flex list nor the template
        ' table is rebuilt.
        If Not Panel_wechseln(Panel_Template, MB_speichern5) Then Exit Sub
        Cursor = Cursors.WaitCursor
        ' Rebuilds the four Flex rows and resets TempFlex to 0 each time the panel opens.
        AllIconsForFlex()
        Tabelle_zeigen()
        Cursor = Cursors.Default
    End Sub

    Private Sub DGV_Template_SelectionChanged(sender As Object, e As EventArgs) Handles DGV_Template.SelectionChanged, DGV_Template.CellMouseClick
        ' AllIconForGroup sets SymboltabellenRefresh while it refills the grids, so selection
        ' events fired during that rebuild are ignored.
        If SymboltabellenRefresh Or DGV_Template.SelectedCells.Count = 0 Then Exit Sub
        DGV_Sondersymbole.ClearSelection()
        ' The row index is the symbol number, since AllIconForGroup adds row i with image i for i
        ' from 0 to 1379.
        TempSyNr = DGV_Template.SelectedCells(0).RowIndex
        PanelSyAnzeige.BackgroundImage = ImageListTemplate.Images(TempSyNr)
    End Sub

    Private Sub DGV_Sondersymbole_SelectionChanged(sender As Object, e As EventArgs) Handles DGV_Sondersymbole.SelectionChanged
        If SymboltabellenRefresh Or DGV_Sondersymbole.SelectedCells.Count = 0 Then Exit Sub
        DGV_Sondersymbole_CellMouseClick(sender, Nothing)
    End Sub

    Private Sub DGV_Flex_SelectionChanged(sender As Object, e As EventArgs) Handles DGV_Flex.SelectionChanged
        ' CurrentRow is Nothing while the grid is empty, and FlexRefresh is set during a save.
        If FlexRefresh Or DGV_Flex.CurrentRow Is Nothing Then Exit Sub
        TempFlex = DGV_Flex.CurrentRow.Index
        PanelFlexAnzeige.BackgroundImage = ImageListFlex.Images(TempFlex)
    End Sub

    ''' <summary>Variante (Main bei RotateID 0), die DGV_SGzeichnen zeigt.</summary>
    Private Function Gezeichnete_Variante() As SVariante
        ' Column 0 of the current symbol-group row is the key into Symbolgruppen, and column 1 of
        ' the rotation row is the RotateID.
        With Symbolgruppen(DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentCell.RowIndex).Value)
            Dim RotateID As Integer = DGV_Rotation.Item(1, DGV_Rotation.CurrentCell.RowIndex).Value
            Return If(RotateID = 0, .Main, .Variante(RotateID))
        End With
    End Function

    Private Sub DGV_SGzeichnen_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_SGzeichnen.CellContentClick
        ' Header clicks give RowIndex -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        'SVariante ist ein Werttyp, ihr Elemente-Feld aber gemeinsam: die Änderung trifft die Vorlage selbst
        Gezeichnete_Variante().Elemente(DGV_SGzeichnen.Item(e.ColumnIndex, e.RowIndex).Tag).SymNr = TempSyNr
        ' Marks unsaved edits; Save_SGTemplate and Template_Refresh set it back to False.
        ChangeTemplate = True
        FülleDGVSGzeichnen()
    End Sub

    Private Sub DGV_FlexZeichnen_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_FlexZeichnen.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        ' The cell's Tag holds the element's index in Elemente.
        Dim z As Integer = DGV_FlexZeichnen.Item(e.ColumnIndex, e.RowIndex).Tag
        Dim Elemente() As SElement = Gezeichnete_Variante().Elemente
        ' Bit 0 of TempFlex is the X flag and bit 1 the Y flag: row 3, Flex X/Y, gives FlexibleX 3
        ' And 1 = 1 and FlexibleY 3 \ 2 = 1.
        Elemente(z).FlexibleX = TempFlex And 1
        Elemente(z).FlexibleY = TempFlex \ 2
        ChangeTemplate = True
        FülleDGVSGzeichnen()
    End Sub

    ''' <summary>Verschiebt die Zeichnung der angezeigten Variante um ein Feld, am Rand ringsum.</summary>
    Private Sub Button_Verschub_Click(sender As Object, e As EventArgs) Handles Button_links.Click, Button_oben.Click, Button_rechts.Click, Button_unten.Click
        Dim Elemente() As SElement = Gezeichnete_Variante().Elemente
        Dim Breite As Integer = DGV_SGzeichnen.ColumnCount, Höhe As Integer = DGV_SGzeichnen.RowCount
        Dim dx As Integer = If(sender Is Button_links, -1, If(sender Is Button_rechts, 1, 0))
        Dim dy As Integer = If(sender Is Button_oben, -1, If(sender Is Button_unten, 1, 0))
        ' Starts at 1 because index 0 of Elemente is unused.
        For z As Integer = 1 To UBound(Elemente)
            ' Coordinates are 1-based, and adding Breite keeps the Mod operand non-negative. With
            ' width 5, moving X 1 left gives (1-1-1+5) Mod 5 + 1 = 5.
            Elemente(z).X = (Elemente(z).X - 1 + dx + Breite) Mod Breite + 1
            Elemente(z).Y = (Elemente(z).Y - 1 + dy + Höhe) Mod Höhe + 1
        Next
        ChangeTemplate = True
        FülleDGVSGzeichnen()
    End Sub

End Class
