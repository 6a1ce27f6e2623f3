' Handlers on the main form that manage symbol groups in the shared Symbolgruppen array: each
' group has a main grid of elements plus rotation variants that can be created, deleted,
' reordered, generated, cleared and drawn. Data flows from the selected row of DGV_Symbolgroup
' (column 0 is the array index) to DGV_Rotation (column 1 is a variant index, and row 0 is the
' main grid), and from there to the picture grids DGV_SGzeichnen and DGV_FlexZeichnen. The flags
' GruppenRefresh, SymbolgruppenRefresh and RotationRefresh make the fill routines return early
' while another routine is rebuilding a grid, so edits are followed by FülleDGVRotation and then
' FülleDGVSGzeichnen. Deletions only set Clear flags and never shrink arrays. Every edit sets
' ChangeTemplate.
Partial Public Class Hauptfenster
    Inherits Form

    Private Sub ButtonNeuSG_Click(sender As Object, e As EventArgs) Handles ButtonNeuSG.Click
        ' Editor aufrufen zum Bearbeiten einer Symbolgruppe
        ' im Editor neu erstellen, Name mitgeben

        Dim GruppenID As Integer = 0
        ' Presets a 2 by 2 size before the dimension dialog opens; the grid below is built from
        ' XAusdehnung and YAusdehnung as they stand after the dialog.
        Init.XAusdehnung = 2
        Init.YAusdehnung = 2

        If (NeuesTemplateDimension.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            If DGV_Group.CurrentCell.RowIndex > -1 Then
                ' The new group belongs to the group whose ID is in column 0 of the selected
                ' DGV_Group row.
                GruppenID = DGV_Group.Item(0, DGV_Group.CurrentCell.RowIndex).Value()
                ' Both counters only ever grow, so each new group gets a fresh SymbolGroupID and
                ' XMLID even when earlier groups were marked deleted.
                SgMaxID += 1
                XMLMaxID += 1

                ReDim Preserve Symbolgruppen(UBound(Symbolgruppen) + 1)
                ' SortSG is resized to one more than the new upper bound of Symbolgruppen, and the
                ' new group's ID goes in the slot at that same upper bound.
                ReDim Preserve SortSG(UBound(Symbolgruppen) + 1)

                With Symbolgruppen(UBound(Symbolgruppen))
                    SortSG(UBound(Symbolgruppen)) = SgMaxID
                    .GroupID = GruppenID
                    .SymbolGroupID = SgMaxID
                    .Name = "Neu"
                    .DimensionX = XAusdehnung
                    .DimensionY = YAusdehnung
                    .XMLID = XMLMaxID
                    .Clear = False

                    ' Elements use indices 1 to X*Y; slot 0 is allocated but never filled by the
                    ' loop below.
                    ReDim .Main.Elemente(XAusdehnung * YAusdehnung)

                    For y As Integer = 1 To YAusdehnung
                        For x As Integer = 1 To XAusdehnung
                            ' Row-major index x + (y - 1) * width; for a 2 by 2 grid, (1,1) is 1,
                            ' (2,1) is 2, (1,2) is 3 and (2,2) is 4. Every cell starts with SymNr
                            ' -1, the empty-field number.
                            .Main.Elemente(x + (y - 1) * XAusdehnung).X = x
                            .Main.Elemente(x + (y - 1) * XAusdehnung).Y = y
                            .Main.Elemente(x + (y - 1) * XAusdehnung).SymNr = -1
                        Next
                    Next

                    ' Only slot 0 exists, and slot 0 is never used as a variant, so an upper bound
                    ' of 0 means the group has no rotation variants yet.
                    ReDim .Variante(0)

                End With

                ' Refresh order matters: the group list first, then the rotation list, which reads
                ' the selected group, then the drawing, which reads the selected rotation.
                Call FülleDGVSymbolgruppen(0)
                Call FülleDGVRotation()
                Call FülleDGVSGzeichnen()

                ChangeTemplate = True
            End If

        End If

    End Sub

    Private Sub ButtonLöschenSG_Click(sender As Object, e As EventArgs) Handles ButtonLöschenSG.Click
        ' gewählte Symbolgruppe löschen, mit Sicherheitsfrage

        If DGV_Symbolgroup.CurrentCell.RowIndex > -1 Then
            ' Button2 (No) is the default, so only an explicit Yes marks the group.
            If MessageBox.Show(Me, Clear_6, TE_Programname, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) <> System.Windows.Forms.DialogResult.No Then
                ' The group is only flagged with Clear; its array slot and IDs stay in place.
                Symbolgruppen(DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentRow.Index).Value()).Clear = True
                Call FülleDGVSymbolgruppen(0)
                Call FülleDGVRotation()
                Call FülleDGVSGzeichnen()

                ChangeTemplate = True
            End If
        End If

    End Sub

    Private Sub DGV_Symbolgroup_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV_Symbolgroup.CellMouseClick
        ' Reaktion auf Mausklick in +NoTab in DGV_Symbolgroup: Eingabe der Template-Anzahl der No-Tabelle

        Dim TempSgNr As Integer
        ' Stores the screen cursor position in the shared pNFS before the dialog opens.
        pNFS = Cursor.Position

        ' Only column 4 (the no-table count) opens the editor, and only when a data row is hit,
        ' not the header row (RowIndex -1).
        If e.ColumnIndex = 4 And e.RowIndex > -1 Then
            ' Spalte 4 = +NoTab
            TempSgNr = Symbolgruppen(DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentRow.Index).Value()).SymbolGroupID
            ' The dialog edits the shared TempNoTabGesamt and TempNoTab rather than the group
            ' itself, so cancelling leaves the group unchanged.
            TempNoTabGesamt = Symbolgruppen(TempSgNr).NoTabelGesamtSG

            ' Inhalte Templatedimension in temp. Array merken
            ReDim TempNoTab(TempNoTabGesamt)

            If TempNoTabGesamt > 0 Then
                ' No-table entries are held at 1 to count; index 0 is unused, and a count of 0
                ' copies nothing.
                For i = 1 To TempNoTabGesamt
                    TempNoTab(i) = Symbolgruppen(TempSgNr).NoTabelSG(i)
                Next
            End If

            ' The form is disabled while the dialog is open and re-enabled after it closes,
            ' whether the result is OK or not.
            Me.Enabled = False

            ' Templateanzahl Symbolgruppen eingeben
            TempNoTabVar = 1
            If NoTabelCheck.ShowDialog() = DialogResult.OK Then
                ' On OK the group's list is rebuilt at the edited size and refilled from the
                ' temporary copy, and the grid cell shows the new count without a full refill.
                Symbolgruppen(TempSgNr).NoTabelGesamtSG = TempNoTabGesamt
                ReDim Symbolgruppen(TempSgNr).NoTabelSG(TempNoTabGesamt)

                If TempNoTabGesamt > 0 Then
                    For i = 1 To TempNoTabGesamt
                        Symbolgruppen(TempSgNr).NoTabelSG(i) = TempNoTab(i)
                    Next
                End If

                ChangeTemplate = True
                DGV_Symbolgroup.Item(4, DGV_Symbolgroup.CurrentRow.Index).Value = TempNoTabGesamt
            End If

            Me.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Row 0 of DGV_Rotation is the read-only main grid, so delete, copy and mirror-copy need a
    ''' variant row (index 0 or higher is not enough, it must be above 0).
    ''' </summary>
    Private Sub RefreshButtonsRotation()
        ' Enabled Buttons abhängig von Einträgen in DGV_Rotation setzen
        ButtonNeuRotation.Enabled = False
        ButtonLöschenRotation.Enabled = False
        ButtonMoveUpRotation.Enabled = False
        ButtonMoveDownRotation.Enabled = False
        ButtonCopyRotation.Enabled = False
        ButtonCopyRotationMirror.Enabled = False
        ButtonClear.Enabled = False

        If DGV_Rotation.Rows.Count > 0 Then
            ButtonNeuRotation.Enabled = True
            ButtonClear.Enabled = True

            If DGV_Rotation.Rows.Count > 1 Then
                ' Delete and copy stay off while the main row is selected, even when variants
                ' exist.
                If DGV_Rotation.CurrentRow.Index > 0 Then
                    ButtonLöschenRotation.Enabled = True
                    ButtonCopyRotation.Enabled = True
                    ButtonCopyRotationMirror.Enabled = True
                End If
            End If

            If DGV_Rotation.Rows.Count > 2 Then
                ' Move up needs index 2 or more, because row 1 would otherwise swap with the main
                ' grid.
                If DGV_Rotation.CurrentRow.Index > 1 Then
                    ButtonMoveUpRotation.Enabled = True
                End If
                ' Move down needs a variant row that is not the last row.
                If DGV_Rotation.CurrentRow.Index > 0 And DGV_Rotation.CurrentRow.Index < DGV_Rotation.Rows.Count - 1 Then
                    ButtonMoveDownRotation.Enabled = True
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the rotation list for the selected group: row 0 shows the main grid and each later
    ''' row shows one undeleted variant, with its array index in column 1. The row whose column-1
    ''' value equals oldRo becomes current; the default of 0 selects the row holding ID 0.
    ''' </summary>
    Private Sub FülleDGVRotation(Optional ByVal oldRo As Integer = 0)
        ' füllt DataGridView2 = Rotation
        ' wenn in Symbolgruppe enthalten
        ' ruft refreshbuttoms auf

        Dim iVar As Integer

        ' Refreshmaßnahmen bei Eingabe in einer anderne Prozedur
        If GruppenRefresh Then Exit Sub
        If SymbolgruppenRefresh Then Exit Sub
        ' While this flag is set, the SelectionChanged events caused by clearing and adding rows
        ' make FülleDGVSGzeichnen return at once.
        RotationRefresh = True

        ' Inhalt DGV löschen und neu schreiben
        DGV_Rotation.Rows.Clear()

        ' UBound of Symbolgruppen must exceed 0 as well, so slot 0 alone is not treated as a
        ' group.
        If DGV_Symbolgroup.Rows.Count > 0 Then
            ' Symbolgruppe enthalten

            If UBound(Symbolgruppen) > 0 Then
                ' Symbolgruppen im Template enthalten
                With Symbolgruppen(DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentCell.RowIndex).Value())
                    ' Haupt-Template einfügen
                    DGV_Rotation.Rows.Add(New Object() { .Main.Rotate.ToString & " - read only"})
                    DGV_Rotation.Rows(0).Cells(1).Value = .Main.RotateID.ToString
                    ' The coloured selection marks the read-only main row apart from the variant
                    ' rows.
                    DGV_Rotation.Rows(0).Cells(0).Style.SelectionForeColor = Color.DarkRed
                    DGV_Rotation.Rows(0).Cells(0).Style.SelectionBackColor = Color.LightBlue

                    ButtonNeuRotation.Enabled = True

                    If UBound(.Variante) > 0 Then
                        ' es existieren Varianten
                        For va As Integer = 1 To UBound(.Variante)
                            ' Deleted variants are skipped, and iVar counts only the rows actually
                            ' added, so the row index used for cell 1 matches the new row even
                            ' when gaps exist in the array.
                            If .Variante(va).Clear = False Then
                                iVar += 1
                                DGV_Rotation.Rows.Add(New Object() { .Variante(va).Rotate.ToString})
                                DGV_Rotation.Rows(iVar).Cells(1).Value = .Variante(va).RotateID.ToString
                            End If
                        Next
                    End If

                    For R As Integer = 0 To DGV_Rotation.Rows.Count - 1
                        ' If no row carries oldRo, the grid keeps whatever current row it had
                        ' after the rows were added.
                        If CInt(DGV_Rotation.Item(1, R).Value) = oldRo Then
                            DGV_Rotation.Rows(R).Selected = True
                            DGV_Rotation.CurrentCell = DGV_Rotation.Item(0, R)
                        End If
                    Next
                End With

            End If
        End If

        ' Button states are set after the rows exist, because they depend on the row count and the
        ' current row.
        Call RefreshButtonsRotation()

        RotationRefresh = False

    End Sub

    ''' <summary>
    ''' Moves the selected variant up by swapping its angle and elements with the variant above.
    ''' RotateID is not swapped, so IDs stay equal to array indices and only the contents move.
    ''' </summary>
    Private Sub ButtonMoveUpRotation_Click(sender As Object, e As EventArgs) Handles ButtonMoveUpRotation.Click
        ' Aufwärtsbewegung Rotation in DGV_Rotation

        Dim TempRot As Integer
        Dim TempRotDown As Integer
        Dim TempSG As Integer
        Dim TempMergeID As Integer
        Dim TempMergeIDDown As Integer
        Dim SymbolNrOben As Integer
        Dim SymbolNrUnten As Integer
        Dim Dimension As Integer

        If DGV_Rotation.Rows.Count > 2 Then
            If DGV_Rotation.CurrentRow.Index > 1 Then

                RotationRefresh = True

                ' akt. Array Rotation(x-1) auslesen
                TempRot = DGV_Rotation.Item(1, DGV_Rotation.CurrentRow.Index).Value
                ' TempRot is the variant on the current row and TempRotDown the one on the row
                ' above it; both are array indices into Variante.
                TempRotDown = DGV_Rotation.Item(1, DGV_Rotation.CurrentRow.Index - 1).Value

                TempSG = DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentCell.RowIndex).Value

                ' Every variant grid is assumed to have the same upper bound as the main grid;
                ' NeueVariante sizes them to DimensionX*DimensionY, the same as the main grid.
                Dimension = UBound(Symbolgruppen(TempSG).Main.Elemente)

                ' KopieElementeUp and KopieElementeDown are shared buffers holding copies, so the
                ' two swaps below do not overwrite each other's source.
                ReDim KopieElementeUp.Elemente(Dimension)
                ReDim KopieElementeDown.Elemente(Dimension)

                For x = 1 To UBound(Symbolgruppen(TempSG).Variante)
                    If Symbolgruppen(TempSG).Variante(x).RotateID = TempRot Then
                        TempMergeID = x

                        SymbolNrOben = Symbolgruppen(TempSG).Variante(x).Rotate
                        ' Dimension + 1 elements are copied, so slot 0 is included and the whole
                        ' array moves.
                        Array.Copy(Symbolgruppen(TempSG).Variante(TempMergeID).Elemente, KopieElementeUp.Elemente, (Dimension + 1))

                    ElseIf Symbolgruppen(TempSG).Variante(x).RotateID = TempRotDown Then
                        TempMergeIDDown = x

                        SymbolNrUnten = Symbolgruppen(TempSG).Variante(x).Rotate
                        Array.Copy(Symbolgruppen(TempSG).Variante(TempMergeIDDown).Elemente, KopieElementeDown.Elemente, (Dimension + 1))

                    End If

                Next

                ' Cross-assignment completes the swap. For example, with rows main, ID1 (90) and
                ' ID2 (180) and ID2 selected, ID1 ends up holding 180 and ID2 holding 90.
                Symbolgruppen(TempSG).Variante(TempMergeID).Rotate = SymbolNrUnten
                Array.Copy(KopieElementeUp.Elemente, Symbolgruppen(TempSG).Variante(TempMergeIDDown).Elemente, (Dimension + 1))

                Symbolgruppen(TempSG).Variante(TempMergeIDDown).Rotate = SymbolNrOben
                Array.Copy(KopieElementeDown.Elemente, Symbolgruppen(TempSG).Variante(TempMergeID).Elemente, (Dimension + 1))

                ' Reselecting TempRotDown keeps the moved content selected, now one row higher.
                Call FülleDGVRotation(TempRotDown)

                RotationRefresh = False

                ' Drawing runs only after the flag is cleared, since FülleDGVSGzeichnen returns at
                ' once while RotationRefresh is True.
                Call FülleDGVSGzeichnen()

                ChangeTemplate = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' The mirror image of the move-up handler: it swaps angle and elements with the variant on the
    ''' next row, leaving RotateIDs in place.
    ''' </summary>
    Private Sub ButtonMoveDownRotation_Click(sender As Object, e As EventArgs) Handles ButtonMoveDownRotation.Click
        ' Abwärtsbewegung Rotation in DGV_Rotation

        Dim TempRot As Integer
        Dim TempRotUp As Integer
        Dim TempSG As Integer
        Dim TempMergeID As Integer
        Dim TempMergeIDUp As Integer
        Dim SymbolNrUnten As Integer
        Dim SymbolNrOben As Integer
        Dim Dimension As Integer

        If DGV_Rotation.Rows.Count > 2 Then
            If DGV_Rotation.CurrentRow.Index > 0 And DGV_Rotation.CurrentRow.Index < DGV_Rotation.Rows.Count - 1 Then

                RotationRefresh = True

                ' akt. Array Rotation(x-1) auslesen
                TempRot = DGV_Rotation.Item(1, DGV_Rotation.CurrentRow.Index).Value
                ' TempRotUp is the ID of the row below; the Up and Down names here refer to the
                ' copy buffers, not to direction in the list.
                TempRotUp = DGV_Rotation.Item(1, DGV_Rotation.CurrentRow.Index + 1).Value

                TempSG = DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentCell.RowIndex).Value

                Dimension = UBound(Symbolgruppen(TempSG).Main.Elemente)

                ReDim KopieElementeUp.Elemente(Dimension)
                ReDim KopieElementeDown.Elemente(Dimension)

                For x = 1 To UBound(Symbolgruppen(TempSG).Variante)
                    If Symbolgruppen(TempSG).Variante(x).RotateID = TempRotUp Then
                        TempMergeIDUp = x

                        SymbolNrUnten = Symbolgruppen(TempSG).Variante(TempMergeIDUp).Rotate
                        Array.Copy(Symbolgruppen(TempSG).Variante(TempMergeIDUp).Elemente, KopieElementeUp.Elemente, (Dimension + 1))

                    ElseIf Symbolgruppen(TempSG).Variante(x).RotateID = TempRot Then
                        TempMergeID = x

                        SymbolNrOben = Symbolgruppen(TempSG).Variante(TempMergeID).Rotate
                        Array.Copy(Symbolgruppen(TempSG).Variante(TempMergeID).Elemente, KopieElementeDown.Elemente, (Dimension + 1))

                    End If

                Next

                ' After the swap, the variant with ID TempRotUp carries the former current
                ' content, which is why that ID is reselected below.
                Symbolgruppen(TempSG).Variante(TempMergeIDUp).Rotate = SymbolNrOben
                Array.Copy(KopieElementeUp.Elemente, Symbolgruppen(TempSG).Variante(TempMergeID).Elemente, (Dimension + 1))

                Symbolgruppen(TempSG).Variante(TempMergeID).Rotate = SymbolNrUnten
                Array.Copy(KopieElementeDown.Elemente, Symbolgruppen(TempSG).Variante(TempMergeIDUp).Elemente, (Dimension + 1))

                Call FülleDGVRotation(TempRotUp)

                RotationRefresh = False

                Call FülleDGVSGzeichnen()

                ChangeTemplate = True

            End If
        End If

    End Sub

    ''' <summary>
    ''' Any selection change updates the buttons and redraws; during a rebuild the redraw returns
    ''' early because of RotationRefresh.
    ''' </summary>
    Private Sub DGV_Rotation_SelectionChanged(sender As Object, e As EventArgs) Handles DGV_Rotation.SelectionChanged
        ' neue Auswahl in DGV_Rotation: Grafik neu zeichnen

        Call RefreshButtonsRotation()
        Call FülleDGVSGzeichnen()

    End Sub

    Private Sub ButtonLöschenRotation_Click(sender As Object, e As EventArgs) Handles ButtonLöschenRotation.Click
        ' gewählte Rotation löschen, mit Sicherheitsfrage

        Dim TempRot As Integer

        If MessageBox.Show(Me, Clear_7, TE_Programname, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) <> System.Windows.Forms.DialogResult.No Then
            ' Column 1 holds the variant's array index, so it is used directly as the Variante
            ' index below.
            TempRot = DGV_Rotation.Item(1, DGV_Rotation.CurrentCell.RowIndex).Value

            ' Marks the variant as deleted without removing it; FülleDGVRotation then skips it,
            ' and the default reselect lands on the main row.
            Symbolgruppen(DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentCell.RowIndex).Value).Variante(TempRot).Clear = True
            Call FülleDGVRotation()
            Call FülleDGVSGzeichnen()

            ChangeTemplate = True
        End If

    End Sub

    ''' <summary>
    ''' Regenerates variant nrCopy from the main grid: each main element i is moved to the rotated
    ''' (and optionally mirrored) position for the variant's own Rotate angle and written to element
    ''' i of the variant. The symbol number is passed, with the angle and mirror flag, through
    ''' SkipRotateSymbol.GetSkipRotateSymbolnummer.
    ''' </summary>
    Private Sub Variante_laden_drehen(SG_ID As Integer, nrCopy As Integer, Optional Mirror As Boolean = False)
        ' dreht die kopierte Variante um 90, 180 oder 270

        Dim TempX As Integer
        Dim TempY As Integer
        Dim TempFlexX As Integer
        Dim TempFlexY As Integer
        Dim TempSymNr As Integer
        Dim Dim_X As Integer
        Dim Dim_Y As Integer
        Dim Dim_FlexX As Integer
        Dim Dim_FlexY As Integer
        Dim Dim_synr As Integer
        Dim Grad As Integer

        Dim Dim_SG_X As Integer = Symbolgruppen(SG_ID).DimensionX
        Dim Dim_SG_Y As Integer = Symbolgruppen(SG_ID).DimensionY

        ' The angle comes from the variant chosen when it was created, not from the caller.
        Grad = Symbolgruppen(SG_ID).Variante(nrCopy).Rotate

        ' Loops over DimensionX*DimensionY, the same count used to size the variant, so indices
        ' line up one to one.
        For i = 1 To (Dim_SG_X * Dim_SG_Y)
            TempX = Symbolgruppen(SG_ID).Main.Elemente(i).X
            TempY = Symbolgruppen(SG_ID).Main.Elemente(i).Y
            TempFlexX = Symbolgruppen(SG_ID).Main.Elemente(i).FlexibleX
            TempFlexY = Symbolgruppen(SG_ID).Main.Elemente(i).FlexibleY
            TempSymNr = Symbolgruppen(SG_ID).Main.Elemente(i).SymNr

            Select Case Grad
                Case 0
                    ' wert werden direkt übernommen
                    Dim_X = TempX
                    Dim_Y = TempY
                    Dim_FlexX = TempFlexX
                    Dim_FlexY = TempFlexY
                    Dim_synr = TempSymNr

                    If Mirror = True Then
                        ' At 0 degrees the mirror flips rows only: with 2 rows, Y 1 becomes 2 and
                        ' Y 2 becomes 1.
                        Dim_Y = Dim_SG_Y - Dim_Y + 1
                    End If

                    Dim_synr = SkipRotateSymbol.GetSkipRotateSymbolnummer(Dim_synr, Grad, Mirror)

                Case 90
                    ' Position 1 Element X = Zeile Y (=Dim_X), Position 1 Element Y = 3 X (=Dim_Y)
                    If Mirror = True Then
                        ' For a 3 wide, 2 high group, element (1,1) becomes X = 2-1+1 = 2, Y = 1
                        ' without mirroring, and X = 1 with mirroring, in a grid 2 wide and 3
                        ' high.
                        Dim_X = TempY
                    Else
                        Dim_X = Dim_SG_Y - TempY + 1
                    End If
                    Dim_Y = TempX
                    ' Turning by 90 degrees exchanges the axes, so the flexible flags are
                    ' exchanged as well.
                    Dim_FlexX = TempFlexY
                    Dim_FlexY = TempFlexX
                    Dim_synr = TempSymNr

                    ' X und Y vertauschen und Flexible tauschen, bei RoHr (...) neu berechnung der SymNr, um senkrechte Signale zu prüfen
                    Dim_synr = SkipRotateSymbol.GetSkipRotateSymbolnummer(Dim_synr, Grad, Mirror)

                Case 180
                    ' bleibt bei Mirror identisch
                    Dim_X = Dim_SG_X - TempX + 1
                    If Mirror = True Then
                        Dim_Y = TempY
                    Else
                        Dim_Y = Dim_SG_Y - TempY + 1
                    End If
                    Dim_FlexX = TempFlexX
                    Dim_FlexY = TempFlexY
                    Dim_synr = TempSymNr

                    Dim_synr = SkipRotateSymbol.GetSkipRotateSymbolnummer(Dim_synr, Grad, Mirror)

                Case 270
                    ' Position 1 Element X = 3 X (=Dim_X), Position 1 Element Y = Zeile Y (=Dim_X)
                    If Mirror = True Then
                        ' For a 3 by 2 group, (1,1) becomes X = 1, Y = 3 without mirroring, and X
                        ' = 2 with mirroring.
                        Dim_X = Dim_SG_Y - TempY + 1
                    Else
                        Dim_X = TempY
                    End If
                    Dim_Y = Dim_SG_X - TempX + 1
                    Dim_FlexX = TempFlexY
                    Dim_FlexY = TempFlexX
                    Dim_synr = TempSymNr

                    ' X und Y vertauschen und Flexible tauschen, bei RoHr (...) neu berechnung der SymNr, um senkrechte Signale zu prüfen
                    Dim_synr = SkipRotateSymbol.GetSkipRotateSymbolnummer(Dim_synr, Grad, Mirror)

            End Select

            ' Positions are stored per element rather than implied by the index, so the drawing
            ' places each element by its X and Y.
            Symbolgruppen(SG_ID).Variante(nrCopy).Elemente(i).X = Dim_X
            Symbolgruppen(SG_ID).Variante(nrCopy).Elemente(i).Y = Dim_Y
            Symbolgruppen(SG_ID).Variante(nrCopy).Elemente(i).FlexibleX = Dim_FlexX
            Symbolgruppen(SG_ID).Variante(nrCopy).Elemente(i).FlexibleY = Dim_FlexY
            Symbolgruppen(SG_ID).Variante(nrCopy).Elemente(i).SymNr = Dim_synr

        Next

    End Sub

    ''' <summary>
    ''' Overwrites the selected variant with a rotated copy of the main grid, discarding any edits
    ''' made to that variant.
    ''' </summary>
    Private Sub ButtonCopyRotation_Click(sender As Object, e As EventArgs) Handles ButtonCopyRotation.Click
        ' kopiert eine Rotation und dreht die Kopie auf die angegebene Anzahl Grad
        ' auf Symbolgruppen(0).Main.Elemente(x = Elementnummer).X --> Symbolgruppen(c).Variante(nrCopy).Elemente(X).X

        Dim SG_ID As Integer
        Dim trCopy As Integer

        ' Row 0 is the main grid, which is never regenerated from itself.
        If DGV_Rotation.CurrentRow.Index > 0 Then
            ' es kann nur kopiert werden, wenn Varianten existieren
            RotationRefresh = True

            SG_ID = DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentCell.RowIndex).Value
            ' Column 1 is the variant's array index, passed as nrCopy.
            trCopy = DGV_Rotation.Item(1, DGV_Rotation.CurrentRow.Index).Value
            ' Variante SG_ID Variante tr wird gedreht
            ' nicht gespiegelt
            Call Variante_laden_drehen(SG_ID, trCopy, False)
        End If

        ' AnsichtTemplate refreshen
        RotationRefresh = False
        ' Redraws after the flag is reset so the rebuilt variant becomes visible; the rotation
        ' list is not rebuilt because its rows do not change.
        Call FülleDGVSGzeichnen()

        ChangeTemplate = True

    End Sub

    ''' <summary>
    ''' Same as the copy handler but passes Mirror True, so the main grid is both rotated and
    ''' mirrored into the selected variant.
    ''' </summary>
    Private Sub ButtonCopyRotationMirror_Click(sender As Object, e As EventArgs) Handles ButtonCopyRotationMirror.Click
        ' kopiert eine Rotation und dreht die Kopie auf die angegebene Anzahl Grad
        ' auf Symbolgruppen(0).Main.Elemente(x = Elementnummer).X --> Symbolgruppen(c).Variante(nrCopy).Elemente(X).X

        Dim SG_ID As Integer
        Dim trCopy As Integer

        If DGV_Rotation.CurrentRow.Index > 0 Then
            ' es kann nur kopiert werden, wenn Varianten existieren
            RotationRefresh = True

            SG_ID = DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentCell.RowIndex).Value
            trCopy = DGV_Rotation.Item(1, DGV_Rotation.CurrentRow.Index).Value

            ' gespiegelt
            Call Variante_laden_drehen(SG_ID, trCopy, True)
        End If

        ' AnsichtTemplate refreshen
        RotationRefresh = False
        Call FülleDGVSGzeichnen()

        ChangeTemplate = True

    End Sub

    ''' <summary>
    ''' Resets every element of the selected grid to symbol -1 with no flexible flags, keeping the X
    ''' and Y positions; no confirmation is asked.
    ''' </summary>
    Private Sub ButtonClear_Click(sender As Object, e As EventArgs) Handles ButtonClear.Click
        ' in Rotation: alle Einträge des Templates auf -1 setzen
        ' es gibt keine Sicherheitsabfrage

        Dim TempSG As Integer
        Dim TempRot As Integer

        RotationRefresh = True
        TempSG = DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentCell.RowIndex).Value

        ' A variant row clears Variante at the index from column 1; row 0 clears the main grid.
        If DGV_Rotation.CurrentRow.Index > 0 Then
            ' Rotationsvariante leeren
            TempRot = DGV_Rotation.Item(1, DGV_Rotation.CurrentRow.Index).Value

            For x = 1 To (Symbolgruppen(TempSG).DimensionX * Symbolgruppen(TempSG).DimensionY)
                Symbolgruppen(TempSG).Variante(TempRot).Elemente(x).SymNr = -1
                Symbolgruppen(TempSG).Variante(TempRot).Elemente(x).FlexibleX = 0
                Symbolgruppen(TempSG).Variante(TempRot).Elemente(x).FlexibleY = 0
            Next

        ElseIf DGV_Rotation.CurrentRow.Index = 0 Then
            ' Hauptsymbolgruppe leeren
            For x = 1 To (Symbolgruppen(TempSG).DimensionX * Symbolgruppen(TempSG).DimensionY)
                Symbolgruppen(TempSG).Main.Elemente(x).SymNr = -1
                Symbolgruppen(TempSG).Main.Elemente(x).FlexibleX = 0
                Symbolgruppen(TempSG).Main.Elemente(x).FlexibleY = 0
            Next
        End If

        ' AnsichtTemplate refreshen
        RotationRefresh = False
        Call FülleDGVSGzeichnen()

        ChangeTemplate = True

    End Sub

    ''' <summary>
    ''' The menu appears 20 pixels right of and below the button's top left corner, and each of its
    ''' entries calls NeueVariante with one angle.
    ''' </summary>
    Private Sub ButtonNeuRotation_Click(sender As Object, e As EventArgs) Handles ButtonNeuRotation.Click
        ' neue Rotation (0, 90, 180 oder 270) über Kontextmenü wählen

        ContextMenuRotation.Show(ButtonNeuRotation, New Point(20, 20))

    End Sub

    Private Sub ToolStripMenuItem32_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem32.Click
        Call NeueVariante(0)
    End Sub

    Private Sub ToolStripMenuItem34_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem34.Click
        Call NeueVariante(90)
    End Sub

    Private Sub ToolStripMenuItem35_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem35.Click
        Call NeueVariante(180)
    End Sub

    Private Sub ToolStripMenuItem36_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem36.Click
        Call NeueVariante(270)
    End Sub

    ''' <summary>
    ''' Appends an empty variant at the given angle. Its RotateID is set to its own array index,
    ''' which the other handlers rely on when they use column 1 directly as a Variante index.
    ''' </summary>
    Private Sub NeueVariante(Grad As Integer)

        Dim TemplateVar As Integer
        Dim ZeileX As Integer
        Dim ZeileY As Integer

        With Symbolgruppen(DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentCell.RowIndex).Value())

            ' Arrays only grow, so deleted variants keep their slots and a new variant always gets
            ' a new index.
            TemplateVar = UBound(.Variante) + 1
            ReDim Preserve .Variante(TemplateVar)

            .Variante(TemplateVar).RotateID = TemplateVar
            .Variante(TemplateVar).Rotate = Grad
            .Variante(TemplateVar).Clear = False
            ReDim .Variante(TemplateVar).Elemente(.DimensionX * .DimensionY)

            ' Dimension x und y getauscht, wenn Dim nicht 0 oder 180 hat
            If Grad = 0 Or Grad = 180 Then
                ZeileX = .DimensionX
                ZeileY = .DimensionY
            Else
                ZeileX = .DimensionY
                ZeileY = .DimensionX
            End If

            For y As Integer = 1 To ZeileY
                For x As Integer = 1 To ZeileX
                    .Variante(TemplateVar).Elemente(x + (y - 1) * ZeileX).X = x
                    .Variante(TemplateVar).Elemente(x + (y - 1) * ZeileX).Y = y
                    .Variante(TemplateVar).Elemente(x + (y - 1) * ZeileX).SymNr = -1
                Next
            Next

        End With

        ' Rebuilds the list with the default reselect of 0 rather than selecting the new variant.
        Call FülleDGVRotation()
        Call FülleDGVSGzeichnen()

        ChangeTemplate = True

    End Sub

    ''' <summary>
    ''' Draws the selected grid, main or variant, into DGV_SGzeichnen as symbol images and into
    ''' DGV_FlexZeichnen as flexibility images, and sets which DGV_Flex rows are shown according to
    ''' the group's Flexible setting and the angle.
    ''' </summary>
    Private Sub FülleDGVSGzeichnen()
        ' füllt DataGridView4 = Speicherplatz für Symbolgruppe und Rotation als Image

        Dim TempSY_X As Integer
        Dim TempSY_Y As Integer
        Dim TempRot As Integer
        Dim TempRoDim As Integer
        Dim TempFlexDim As String

        ' Refreshmaßnahmen bei Eingabe in einer anderne Prozedur
        If GruppenRefresh Then Exit Sub
        If SymbolgruppenRefresh Then Exit Sub
        ' Returns while any list is being rebuilt, because the selected group or rotation may not
        ' be valid yet.
        If RotationRefresh Then Exit Sub

        FlexRefresh = True

        ' Symbolgruppenzeichnung löschen und neu schreiben
        DGV_SGzeichnen.Rows.Clear()
        DGV_SGzeichnen.Columns.Clear()
        DGV_FlexZeichnen.Rows.Clear()
        DGV_FlexZeichnen.Columns.Clear()
        Panel_Verschub.Enabled = False

        ' neu zeichnen, auslesen zuerst die Symbolgruppe aus, dann die Rotation
        If DGV_Rotation.Rows.Count >= 1 Then
            ' Rotationen existieren
            Panel_Verschub.Enabled = True

            With Symbolgruppen(DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentCell.RowIndex).Value())
                Dim TempFlexColum As Integer = 0
                Dim TempFlexRow As Integer = 0

                ' A column-1 value of 0 is read as the main grid; any other value is a Variante
                ' index.
                TempRot = DGV_Rotation.Item(1, DGV_Rotation.CurrentCell.RowIndex).Value
                TempFlexDim = .Flexible

                If TempRot = 0 Then
                    TempRoDim = .Main.Rotate
                Else
                    TempRoDim = .Variante(TempRot).Rotate
                End If

                ' At 90 or 270 degrees the displayed width is DimensionY and the height
                ' DimensionX, matching the layout that NeueVariante and the rotation routine
                ' produce.
                If TempRoDim = 0 Or TempRoDim = 180 Then
                    TempSY_X = .DimensionX
                    TempSY_Y = .DimensionY
                Else
                    TempSY_X = .DimensionY
                    TempSY_Y = .DimensionX
                End If

                ' bereite Spalten vor
                DGV_Flex.Rows(0).Visible = False
                DGV_Flex.Rows(1).Visible = False
                DGV_Flex.Rows(2).Visible = False
                DGV_Flex.Rows(3).Visible = False

                ' Flexibility is relative to the screen. X-flex at 0 or 180 degrees, or Y-flex at
                ' 90 or 270, allows stretching across columns (rows 0 and 1, TempFlexColum 1); the
                ' opposite cases allow rows (rows 0 and 2); XY allows both.
                If (TempFlexDim = "X" And (TempRoDim = 0 Or TempRoDim = 180)) _
                  Or (TempFlexDim = "Y" And (TempRoDim = 90 Or TempRoDim = 270)) Then
                    DGV_Flex.Rows(0).Visible = True
                    DGV_Flex.Rows(1).Visible = True
                    TempFlexColum = 1
                ElseIf (TempFlexDim = "Y" And (TempRoDim = 0 Or TempRoDim = 180)) _
                  Or (TempFlexDim = "X" And (TempRoDim = 90 Or TempRoDim = 270)) Then
                    DGV_Flex.Rows(0).Visible = True
                    DGV_Flex.Rows(2).Visible = True
                    TempFlexRow = 1
                ElseIf TempFlexDim = "XY" Then
                    DGV_Flex.Rows(0).Visible = True
                    DGV_Flex.Rows(1).Visible = True
                    DGV_Flex.Rows(2).Visible = True
                    DGV_Flex.Rows(3).Visible = True
                    TempFlexColum = 1
                    TempFlexRow = 1
                End If

                For x = 1 To TempSY_X
                    Dim NewColumn1 As New DataGridViewImageColumn()
                    Dim NewColumn2 As New DataGridViewImageColumn()
                    ' Each column is 17 pixels wide, and both grids get the same columns so their
                    ' cells line up.
                    NewColumn1.Width = 17
                    NewColumn2.Width = 17

                    DGV_SGzeichnen.Columns.Add(NewColumn1)
                    DGV_FlexZeichnen.Columns.Add(NewColumn2)
                Next

                ' Anzahl Reihen = Y-Dimension
                For y = 1 To TempSY_Y
                    DGV_SGzeichnen.Rows.Add()
                    DGV_FlexZeichnen.Rows.Add()
                Next

                ' Iterates over element indices, but each element is placed at the cell given by
                ' its own X and Y, so the element order does not affect the picture.
                For z = 1 To TempSY_X * TempSY_Y

                    Dim DummySynr As Integer = 0
                    Dim DummySyX As Integer = 0
                    Dim DummySyY As Integer = 0
                    Dim DummyFlexX As Integer = 0
                    Dim DummyFlexY As Integer = 0

                    If TempRot = 0 Then
                        DummySynr = .Main.Elemente(z).SymNr
                        DummySyX = .Main.Elemente(z).X
                        DummySyY = .Main.Elemente(z).Y
                        DummyFlexX = .Main.Elemente(z).FlexibleX
                        DummyFlexY = .Main.Elemente(z).FlexibleY
                    Else
                        DummySynr = .Variante(TempRot).Elemente(z).SymNr
                        DummySyX = .Variante(TempRot).Elemente(z).X
                        DummySyY = .Variante(TempRot).Elemente(z).Y
                        DummyFlexX = .Variante(TempRot).Elemente(z).FlexibleX
                        DummyFlexY = .Variante(TempRot).Elemente(z).FlexibleY
                    End If

                    ' fügt Image in Zeichnung ein
                    If DummySynr > -1 And DummySynr < ImageListTemplate.Images.Count Then
                        DGV_SGzeichnen.Item(DummySyX - 1, DummySyY - 1).Value = ImageListTemplate.Images(DummySynr)
                        If DummySynr = 300 Then
                            DGV_SGzeichnen.Item(DummySyX - 1, DummySyY - 1).ToolTipText = "Zugnummernfeld"
                        Else
                            DGV_SGzeichnen.Item(DummySyX - 1, DummySyY - 1).ToolTipText = "Symbolnummer " & DummySynr.ToString()
                        End If
                    ElseIf DummySynr = 4010 Then
                        DGV_SGzeichnen.Item(DummySyX - 1, DummySyY - 1).Value = Panel_Zähler.BackgroundImage
                        DGV_SGzeichnen.Item(DummySyX - 1, DummySyY - 1).ToolTipText = "Zähler"
                    ElseIf DummySynr = (-1) Then
                        DGV_SGzeichnen.Item(DummySyX - 1, DummySyY - 1).Value = Panel_Leer.BackgroundImage
                        DGV_SGzeichnen.Item(DummySyX - 1, DummySyY - 1).ToolTipText = "Leerfeld"
                    ElseIf DummySynr = (-2) Then
                        DGV_SGzeichnen.Item(DummySyX - 1, DummySyY - 1).Value = Panel_Transparent.BackgroundImage
                        DGV_SGzeichnen.Item(DummySyX - 1, DummySyY - 1).ToolTipText = "transparent"
                    End If
                    ' The Tag keeps the element index z so a later click on the cell can be mapped
                    ' back to the element.
                    DGV_SGzeichnen.Item(DummySyX - 1, DummySyY - 1).Tag = z

                    ' The image index is FlexX + FlexY*2, giving 0 to 3 for the flag pairs (0,0),
                    ' (1,0), (0,1) and (1,1).
                    DGV_FlexZeichnen.Item(DummySyX - 1, DummySyY - 1).Value = ImageListFlex.Images(DummyFlexX + (DummyFlexY * 2))
                    ' A flag the group's setting does not allow switches to the image 3 further
                    ' on. For example, FlexX 1 with Flexible "Y" at 0 degrees has TempFlexColum 0,
                    ' so image 1+3 = 4 is shown and row 0 is made visible.
                    If TempFlexColum < DummyFlexX Or TempFlexRow < DummyFlexY Or TempFlexColum + TempFlexRow < DummyFlexX + DummyFlexY Then
                        DGV_FlexZeichnen.Item(DummySyX - 1, DummySyY - 1).Value = ImageListFlex.Images(DummyFlexX + (DummyFlexY * 2) + 3)
                        DGV_Flex.Rows(0).Visible = True

                    End If
                    ' Resets the flex picker to entry 0 with TempFlex 0, so after a redraw the
                    ' flex tool is the no-flex option.
                    PanelFlexAnzeige.BackgroundImage = ImageListFlex.Images(0)
                    DGV_Flex.Rows(0).Selected = True
                    TempFlex = 0

                    DGV_FlexZeichnen.Item(DummySyX - 1, DummySyY - 1).Tag = z
                Next
                ' FlexRefresh is reset only when a grid was drawn.
                FlexRefresh = False
            End With
        End If

    End Sub

    Private Sub DGV_Sondersymbole_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV_Sondersymbole.CellMouseClick
        ' Clears the normal template selection so that only the special symbol is picked.
        DGV_Template.ClearSelection()

        ' The row Tag holds the symbol number, stored in the shared TempSyNr.
        TempSyNr = DGV_Sondersymbole.CurrentRow.Tag

        ' -2, -1 and 4010 have no image list entry and show the panel pictures used by the
        ' drawing; any other value is used as an index into ImageListTemplate.
        Select Case TempSyNr
            Case -2
                PanelSyAnzeige.BackgroundImage = Panel_Transparent.BackgroundImage
            Case -1
                PanelSyAnzeige.BackgroundImage = Panel_Leer.BackgroundImage
            Case 4010
                PanelSyAnzeige.BackgroundImage = Panel_Zähler.BackgroundImage
            Case Else
                PanelSyAnzeige.BackgroundImage = ImageListTemplate.Images(TempSyNr)
        End Select

    End Sub


End Class
