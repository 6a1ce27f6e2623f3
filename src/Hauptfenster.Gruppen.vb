' Event handlers of the main form that edit groups and their symbol groups through two linked
' grids, keeping the Gruppen and Symbolgruppen arrays and the SortGroup and SortSG display orders
' in step with what is shown. Column 0 of each grid holds an ID that is used directly as index
' into its array, so each lookup from a row goes through that cell. Selecting a group refills the
' symbol group grid, and selecting a symbol group refills the rotation and drawing grids through
' FülleDGVRotation and FülleDGVSGzeichnen. GruppenRefresh keeps the symbol group grid from being
' rebuilt while the group grid is itself being filled. Deletion and cut are soft, setting Clear so
' entries keep their slots, and edits set ChangeTemplate.
Imports System.IO.Compression

Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the group grid from Gruppen in the order given by SortGroup, skipping entries
    ''' marked Clear, then selects the row whose ID equals oldGruppe; when no row matches, the grid
    ''' keeps whatever selection adding rows produced.
    ''' </summary>
    Private Sub FülleDGVGruppen(Optional ByVal oldGruppe As Integer = 0)
        Dim zähler, i, NewRow As Integer

        ' Raised before Rows.Clear because clearing and adding rows fire SelectionChanged, whose
        ' FülleDGVSymbolgruppen call then only empties the symbol group grid instead of reading a
        ' half-built group grid.
        GruppenRefresh = True
        DGV_Group.Rows.Clear()

        zähler = 0

        ' Index 0 of SortGroup is unused, so an upper bound of 0 means no groups and the grid
        ' stays empty.
        If UBound(SortGroup) > 0 Then
            For i = 1 To UBound(Gruppen)
                ' SortGroup(i) is a group ID, used as index into Gruppen; deleted groups stay in
                ' the array with Clear set and are just not shown.
                If Gruppen(SortGroup(i)).Clear = False Then
                    zähler += 1
                    NewRow = zähler - 1

                    ' Column 0 receives the ID as text; the handlers below read it back to find
                    ' the array entry.
                    DGV_Group.Rows.Add(Gruppen(SortGroup(i)).ID.ToString)

                    DGV_Group.Rows(NewRow).Height = 23

                    ' The icon number, converted to text, is the key into ImageListTreeGesamt.
                    DGV_Group.Rows(NewRow).Cells(1).Value = ImageListTreeGesamt.Images.Item(ImageListTreeGesamt.Images.IndexOfKey(CStr(Gruppen(SortGroup(i)).Icon)))
                    DGV_Group.Rows(NewRow).Cells(2).Value = Gruppen(SortGroup(i)).Name
                    DGV_Group.Rows(NewRow).Cells(3).Value = Gruppen(SortGroup(i)).NoTabelGesamt.ToString
                End If
            Next

            If DGV_Group.Rows.Count > 0 Then
                For i = 0 To DGV_Group.Rows.Count - 1
                    ' Reselects by ID rather than by row position, since hidden Clear groups make
                    ' row positions differ from array indexes.
                    If CInt(DGV_Group.Rows.Item(i).Cells(0).Value) = oldGruppe Then
                        DGV_Group.Rows.Item(i).Selected = True
                        DGV_Group.CurrentCell = DGV_Group.Item(1, i)
                    End If
                Next
            End If
        End If

        RefreshButtonsGroup()

        GruppenRefresh = False
    End Sub

    ''' <summary>
    ''' Appends a new group named "Neu" at the end of the display order; GroupMaxID and XMLMaxID are
    ''' incremented first, so the new group gets the next value of each counter as its ID and XML
    ''' ID.
    ''' </summary>
    Private Sub ButtonNeuGruppe_Click(sender As Object, e As EventArgs) Handles ButtonNeuGruppe.Click
        GroupMaxID += 1

        ReDim Preserve Gruppen(UBound(Gruppen) + 1)
        ' SortGroup is sized from Gruppen after Gruppen has grown, so both arrays gain a slot for
        ' the new entry.
        ReDim Preserve SortGroup(UBound(Gruppen) + 1)
        XMLMaxID += 1

        With Gruppen(UBound(Gruppen))
            ' Placing the new ID in the last SortGroup slot puts the group at the bottom of the
            ' grid.
            SortGroup(UBound(Gruppen)) = GroupMaxID
            .ID = GroupMaxID
            .Name = "Neu"
            .Icon = -20
            .XMLID = XMLMaxID
            .Clear = False
            .NoTabelGesamt = 0
        End With

        ' Called without an ID, so the new group is not explicitly selected; the dependent grids
        ' are then refilled for whatever row is current.
        FülleDGVGruppen()
        FülleDGVSymbolgruppen()
        FülleDGVRotation(0)
        FülleDGVSGzeichnen()
        ChangeTemplate = True
    End Sub

    ''' <summary>
    ''' Deletes the selected group only after confirmation; the dialog defaults to No, and any
    ''' answer other than No proceeds.
    ''' </summary>
    Private Sub ButtonLöschenGruppe_Click(sender As Object, e As EventArgs) Handles ButtonLöschenGruppe.Click
        If DGV_Group.Rows.Count > 0 Then
            If DGV_Group.CurrentCell.RowIndex > -1 Then
                If MessageBox.Show(Me, Clear_3 + vbCrLf + _
                       Clear_4 + vbCrLf + Clear_5, _
                       TE_Programname, _
                       MessageBoxButtons.YesNo, _
                      MessageBoxIcon.Exclamation, _
                      MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.No Then
                    ' Soft delete: the entry keeps its slot so the IDs of other groups stay valid
                    ' as indexes; its symbol groups keep their GroupID but can no longer be
                    ' reached through the grid.
                    Gruppen(DGV_Group.Item(0, DGV_Group.CurrentRow.Index).Value).Clear = True
                    FülleDGVGruppen()
                    FülleDGVSymbolgruppen()
                    FülleDGVRotation(0)
                    FülleDGVSGzeichnen()
                    ChangeTemplate = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies an edited name from column 2 back into Gruppen after cleaning it: double quotes are
    ''' stripped and an empty result becomes the placeholder "Name eingeben", so typing only ""
    ''' yields the placeholder.
    ''' </summary>
    Private Sub DGV_Group_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_Group.CellEndEdit
        Dim oldText, newtext As String

        If DGV_Group.CurrentCell.RowIndex > -1 Then
            oldText = Gruppen(DGV_Group.Item(0, DGV_Group.CurrentRow.Index).Value).Name
            newtext = DGV_Group.Item(2, DGV_Group.CurrentRow.Index).Value
            If newtext <> oldText Then
                ' Nothing is tested before Length is used, since an emptied cell can hold Nothing.
                If IsNothing(newtext) Then newtext = ""
                If newtext.Length > 0 Then newtext = newtext.Replace("""", "")

                If newtext.Length < 1 Then
                    newtext = "Name eingeben"
                End If
                Gruppen(DGV_Group.Item(0, DGV_Group.CurrentRow.Index).Value).Name = newtext
                ' Writes the cleaned text back so the cell matches the stored name.
                DGV_Group.Item(2, DGV_Group.CurrentRow.Index).Value = newtext
                ChangeTemplate = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick a new icon in the Gruppensymbol dialog; the current icon is passed in and
    ''' the choice read back through the shared Gruppensymbolnummer.
    ''' </summary>
    Private Sub ButtonICO_Click(sender As Object, e As EventArgs) Handles ButtonICO.Click
        If DGV_Group.Rows.Count > 0 Then
            If DGV_Group.CurrentCell.RowIndex > -1 Then
                Gruppensymbolnummer = Gruppen(DGV_Group.Item(0, DGV_Group.CurrentRow.Index).Value).Icon

                ' The form is disabled while the modal dialog runs and re-enabled whether or not
                ' OK was pressed.
                Me.Enabled = False
                If Gruppensymbol.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Gruppen(DGV_Group.Item(0, DGV_Group.CurrentRow.Index).Value).Icon = Gruppensymbolnummer

                    DGV_Group.Item(1, DGV_Group.CurrentRow.Index).Value = ImageListTreeGesamt.Images.Item(ImageListTreeGesamt.Images.IndexOfKey(CStr(Gruppensymbolnummer)))
                    ChangeTemplate = True
                End If
                Me.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' A new group selection cascades: symbol group grid first, then the rotation and drawing
    ''' grids, which depend on the selected symbol group.
    ''' </summary>
    Private Sub DGV_Group_SelectionChanged(sender As Object, e As EventArgs) Handles DGV_Group.SelectionChanged
        RefreshButtonsGroup()
        FülleDGVSymbolgruppen()
        FülleDGVRotation(0)
        FülleDGVSGzeichnen()
    End Sub

    ''' <summary>
    ''' Disables all group buttons, then enables each one the current state allows: New needs
    ''' Anzahl_UT above 0, Up and Down need a row above or below the current one, Delete and icon
    ''' need a current row.
    ''' </summary>
    Private Sub RefreshButtonsGroup()
        Dim counter As Integer
        ButtonNeuGruppe.Enabled = False
        ButtonLöschenGruppe.Enabled = False
        ButtonICO.Enabled = False
        ButtonMoveUpGruppe.Enabled = False
        ButtonMoveDownGruppe.Enabled = False

        If Anzahl_UT > 0 Then
            ButtonNeuGruppe.Enabled = True
        End If

        If DGV_Group.Rows.Count > 0 Then
            If DGV_Group.CurrentRow.Index > -1 Then
                counter = DGV_Group.CurrentRow.Index
                If counter < DGV_Group.Rows.Count - 1 Then
                    ButtonMoveDownGruppe.Enabled = True
                End If
                If counter > 0 Then
                    ButtonMoveUpGruppe.Enabled = True
                End If
                ButtonLöschenGruppe.Enabled = True
                ButtonICO.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' A click in column 3, the NoTabel count, opens NoTabelCheck on a copy of the group's NoTabel
    ''' list, so Cancel leaves the group unchanged.
    ''' </summary>
    Private Sub DGV_Group_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV_Group.CellMouseClick
        Dim GruppenID, i As Integer

        ' The cursor position is recorded on every cell click, before the column test.
        pNFS = System.Windows.Forms.Cursor.Position

        If e.ColumnIndex = 3 And e.RowIndex > -1 Then
            GruppenID = Gruppen(DGV_Group.Item(0, DGV_Group.CurrentRow.Index).Value).ID
            TempNoTabGesamt = Gruppen(GruppenID).NoTabelGesamt
            ' TempNoTab is 1-based like NoTabel with slot 0 unused, so a count of 0 yields a
            ' one-slot array and no copying.
            ReDim TempNoTab(TempNoTabGesamt)
            If TempNoTabGesamt > 0 Then
                For i = 1 To TempNoTabGesamt
                    TempNoTab(i) = Gruppen(GruppenID).NoTabel(i)
                Next
            End If
            Me.Enabled = False
            TempNoTabVar = 0
            ' NoTabelCheck works on TempNoTab, TempNoTabGesamt and TempNoTabVar; on OK the
            ' possibly changed count sets the new size of NoTabel before the entries are copied
            ' back.
            If NoTabelCheck.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Gruppen(GruppenID).NoTabelGesamt = TempNoTabGesamt
                ReDim Gruppen(GruppenID).NoTabel(TempNoTabGesamt)
                If TempNoTabGesamt > 0 Then
                    For i = 1 To TempNoTabGesamt
                        Gruppen(GruppenID).NoTabel(i) = TempNoTab(i)
                    Next
                End If
                ChangeTemplate = True
                ' Column 3 is updated with the new count, e.g. 3 kept entries show as 3.
                DGV_Group.Item(3, DGV_Group.CurrentRow.Index).Value = TempNoTabGesamt
            End If
            Me.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as RefreshButtonsGroup for symbol groups: New and Paste depend on a selected
    ''' group, the other buttons on a selected symbol group.
    ''' </summary>
    Private Sub RefreshButtonsSymbolgroup()
        Dim counter As Integer

        ButtonNeuSG.Enabled = False
        ButtonLöschenSG.Enabled = False
        ButtonAusschneidenSG.Enabled = False
        ButtonEinfügenSG.Enabled = False
        ButtonMoveUpSG.Enabled = False
        ButtonMoveDownSG.Enabled = False
        ButtonAbmessungSG.Enabled = False
        ButtonNoFlexSG.Enabled = False
        ButtonFlexXSG.Enabled = False
        ButtonFlexYSG.Enabled = False
        ButtonFlexXYSG.Enabled = False

        If DGV_Group.Rows.Count > 0 Then
            If DGV_Group.CurrentRow.Index > -1 Then
                ButtonNeuSG.Enabled = True
                ' CutCopy holds the ID of a cut symbol group waiting to be pasted; 0 means none.
                If CutCopy > 0 Then ButtonEinfügenSG.Enabled = True
            End If
        End If

        If DGV_Symbolgroup.Rows.Count > 0 Then
            If DGV_Symbolgroup.CurrentRow.Index > -1 Then
                counter = DGV_Symbolgroup.CurrentRow.Index
                If counter < DGV_Symbolgroup.Rows.Count - 1 Then
                    ButtonMoveDownSG.Enabled = True
                End If
                If counter > 0 Then
                    ButtonMoveUpSG.Enabled = True
                End If
                ButtonLöschenSG.Enabled = True
                ButtonAusschneidenSG.Enabled = True
                ButtonAbmessungSG.Enabled = True
                If UBound(Symbolgruppen) > 0 Then
                    ' Flexible is expected as "", "X", "Y" or "XY"; the button for the current
                    ' mode is disabled and the other three enabled, e.g. "Y" leaves only FlexY
                    ' off. Any other value leaves all four disabled.
                    Select Case Symbolgruppen(DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentRow.Index).Value).Flexible
                        Case ""
                            ButtonNoFlexSG.Enabled = False
                            ButtonFlexXSG.Enabled = True
                            ButtonFlexYSG.Enabled = True
                            ButtonFlexXYSG.Enabled = True
                        Case "X"
                            ButtonNoFlexSG.Enabled = True
                            ButtonFlexXSG.Enabled = False
                            ButtonFlexYSG.Enabled = True
                            ButtonFlexXYSG.Enabled = True
                        Case "Y"
                            ButtonNoFlexSG.Enabled = True
                            ButtonFlexXSG.Enabled = True
                            ButtonFlexYSG.Enabled = False
                            ButtonFlexXYSG.Enabled = True
                        Case "XY"
                            ButtonNoFlexSG.Enabled = True
                            ButtonFlexXSG.Enabled = True
                            ButtonFlexYSG.Enabled = True
                            ButtonFlexXYSG.Enabled = False
                    End Select
                End If
            End If
        End If
    End Sub

    Private Sub DGV_Symbolgroup_SelectionChanged(sender As Object, e As EventArgs) Handles DGV_Symbolgroup.SelectionChanged
        RefreshButtonsSymbolgroup()
        FülleDGVRotation(0)
        FülleDGVSGzeichnen()
    End Sub

    ''' <summary>
    ''' Clears the symbol group grid and, unless the group grid is being filled, refills it with the
    ''' selected group's symbol groups in SortSG order, then selects the row with ID oldSG.
    ''' </summary>
    Private Sub FülleDGVSymbolgruppen(Optional oldSG As Integer = 0)
        Dim zähler, i, j, NewRow As Integer

        DGV_Symbolgroup.Rows.Clear()

        ' While GruppenRefresh is set the grid stays empty; it is refilled later, once the group
        ' grid is complete and its selection changes.
        If GruppenRefresh = False Then
            SymbolgruppenRefresh = True

            If DGV_Group.Rows.Count > 0 Then
                zähler = 0
                If UBound(SortSG) > 0 Then
                    ' i first holds the selected group's ID and is reused as row counter further
                    ' down.
                    i = DGV_Group.Item(0, DGV_Group.CurrentRow.Index).Value
                    For j = 1 To UBound(SortSG)
                        If Symbolgruppen(SortSG(j)).Clear = False Then
                            If Symbolgruppen(SortSG(j)).GroupID = i Then
                                ' Outside Beta mode a symbol group is listed only if it is not
                                ' flexible, has no variants and its area reaches
                                ' KleinstesSGTemlate, e.g. 3 × 2 = 6 is shown when
                                ' KleinstesSGTemlate is 6 or less.
                                If Beta Or (Symbolgruppen(SortSG(j)).Flexible = "" And UBound(Symbolgruppen(SortSG(j)).Variante) = 0 And Symbolgruppen(SortSG(j)).DimensionX * Symbolgruppen(SortSG(j)).DimensionY > KleinstesSGTemlate - 1) Then
                                    zähler += 1
                                    NewRow = zähler - 1
                                    DGV_Symbolgroup.Rows.Add(Symbolgruppen(SortSG(j)).SymbolGroupID.ToString)

                                    DGV_Symbolgroup.Rows(NewRow).Height = 23

                                    DGV_Symbolgroup.Rows(NewRow).Cells(1).Value = Symbolgruppen(SortSG(j)).Name
                                    DGV_Symbolgroup.Rows(NewRow).Cells(2).Value = Symbolgruppen(SortSG(j)).Info
                                    DGV_Symbolgroup.Rows(NewRow).Cells(3).Value = Symbolgruppen(SortSG(j)).Flexible
                                    DGV_Symbolgroup.Rows(NewRow).Cells(4).Value = Symbolgruppen(SortSG(j)).NoTabelGesamtSG.ToString
                                End If
                            End If
                        End If
                    Next
                End If

                If DGV_Symbolgroup.Rows.Count > 0 Then
                    For i = 0 To DGV_Symbolgroup.Rows.Count - 1
                        If CInt(DGV_Symbolgroup.Rows.Item(i).Cells(0).Value) = oldSG Then
                            DGV_Symbolgroup.Rows.Item(i).Selected = True
                            DGV_Symbolgroup.CurrentCell = DGV_Symbolgroup.Item(1, i)
                        End If
                    Next
                End If

            End If

            RefreshButtonsSymbolgroup()
            SymbolgruppenRefresh = False
        End If
    End Sub

    ''' <summary>
    ''' Writes back edits from column 1 (name) or column 2 (info); both strip double quotes, but
    ''' only an empty name is replaced by the placeholder while empty info stays empty.
    ''' </summary>
    Private Sub DGV_Symbolgroup_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_Symbolgroup.CellEndEdit
        Dim oldName, newName As String

        If DGV_Group.CurrentCell.RowIndex > -1 Then
            If DGV_Symbolgroup.CurrentCell.ColumnIndex = 1 Then
                oldName = Symbolgruppen(DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentRow.Index).Value).Name
                newName = DGV_Symbolgroup.CurrentCell.Value
                ' An unchanged value exits before ChangeTemplate is set.
                If newName = oldName Then Exit Sub
                If IsNothing(newName) Then newName = ""
                If newName.Length > 0 Then newName = newName.Replace("""", "")
                If newName.Length < 1 Then newName = "Name eingeben"
                Symbolgruppen(DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentRow.Index).Value).Name = newName
                DGV_Symbolgroup.CurrentCell.Value = newName
            ElseIf DGV_Symbolgroup.CurrentCell.ColumnIndex = 2 Then
                oldName = Symbolgruppen(DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentRow.Index).Value).Info
                newName = DGV_Symbolgroup.CurrentCell.Value
                If newName = oldName Then Exit Sub
                If IsNothing(newName) Then newName = ""
                If newName.Length > 0 Then newName = newName.Replace("""", "")

                If newName.Length < 1 Then
                    newName = ""
                End If
                Symbolgruppen(DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentRow.Index).Value).Info = newName
                DGV_Symbolgroup.CurrentCell.Value = newName
            End If
            ChangeTemplate = True
        End If
    End Sub

    ''' <summary>
    ''' Resizes the selected symbol group through NeuesTemplateDimension, which edits XAusdehnung
    ''' and YAusdehnung, pre-filled here with the current size.
    ''' </summary>
    Private Sub ButtonAbmessungSG_Click(sender As Object, e As EventArgs) Handles ButtonAbmessungSG.Click
        Dim aktSGr, aktSGX, aktSGY, i, j, x, y, sgr, sga, usgr, usga, snr, Elementenummer As Integer
        Dim aktSGrotateX, aktSGrotateY As Integer
        aktSGr = DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentCell.RowIndex).Value
        XAusdehnung = Symbolgruppen(aktSGr).DimensionX
        YAusdehnung = Symbolgruppen(aktSGr).DimensionY
        aktSGX = XAusdehnung
        aktSGY = YAusdehnung
        If NeuesTemplateDimension.ShowDialog() = Windows.Forms.DialogResult.OK Then
            With Symbolgruppen(aktSGr)
                ' The old cells of the main layout and of each variant are copied to
                ' KopieSymbolgruppe first, because the ReDim calls below without Preserve discard
                ' them.
                ReDim KopieSymbolgruppe.Main.Elemente(aktSGX * aktSGY)
                Array.Copy(.Main.Elemente, KopieSymbolgruppe.Main.Elemente, aktSGX * aktSGY + 1)

                ReDim KopieSymbolgruppe.Variante(UBound(.Variante))
                For i = 1 To UBound(.Variante)
                    ReDim KopieSymbolgruppe.Variante(i).Elemente(aktSGX * aktSGY)
                    Array.Copy(.Variante(i).Elemente, KopieSymbolgruppe.Variante(i).Elemente, aktSGX * aktSGY + 1)
                Next
                .DimensionX = XAusdehnung
                .DimensionY = YAusdehnung

                ' Cells are stored row by row, 1-based: number = column + (row - 1) × width; here
                ' x counts rows and y columns. Each cell starts empty with SymNr -1 and no flex.
                ReDim .Main.Elemente(XAusdehnung * YAusdehnung)
                For x = 1 To YAusdehnung
                    For y = 1 To XAusdehnung
                        Elementenummer = y + (x - 1) * XAusdehnung
                        .Main.Elemente(Elementenummer).X = y
                        .Main.Elemente(Elementenummer).Y = x
                        .Main.Elemente(Elementenummer).SymNr = -1
                        .Main.Elemente(Elementenummer).FlexibleX = 0
                        .Main.Elemente(Elementenummer).FlexibleY = 0
                    Next
                Next

                ' Each old cell is moved to the same X/Y position in the new grid; cells beyond
                ' the new width or height are dropped. Example, 3×2 to 2×3: old (3,1) is dropped,
                ' old (2,2) lands at 2 + 1 × 2 = 4.
                For j = 1 To aktSGX * aktSGY
                    sgr = KopieSymbolgruppe.Main.Elemente(j).X
                    sga = KopieSymbolgruppe.Main.Elemente(j).Y
                    usgr = KopieSymbolgruppe.Main.Elemente(j).FlexibleX
                    usga = KopieSymbolgruppe.Main.Elemente(j).FlexibleY
                    snr = KopieSymbolgruppe.Main.Elemente(j).SymNr
                    If sgr < XAusdehnung + 1 And sga < YAusdehnung + 1 Then
                        Elementenummer = sgr + (sga - 1) * XAusdehnung
                        .Main.Elemente(Elementenummer).X = sgr
                        .Main.Elemente(Elementenummer).Y = sga
                        .Main.Elemente(Elementenummer).FlexibleX = usgr
                        .Main.Elemente(Elementenummer).FlexibleY = usga
                        .Main.Elemente(Elementenummer).SymNr = snr
                    End If
                Next

                If UBound(.Variante) > 0 Then
                    For i = 1 To UBound(.Variante)
                        ReDim .Variante(i).Elemente(XAusdehnung * YAusdehnung)
                        ' Variants rotated by 90 or 270 are laid out with width and height
                        ' swapped, e.g. a new size of 4×2 gives them a 2×4 grid.
                        Select Case .Variante(i).Rotate
                            Case 90, 270
                                aktSGrotateX = YAusdehnung
                                aktSGrotateY = XAusdehnung
                            Case Else
                                aktSGrotateX = XAusdehnung
                                aktSGrotateY = YAusdehnung
                        End Select
                        ReDim .Variante(i).Elemente(aktSGrotateX * aktSGrotateY)
                        For x = 1 To aktSGrotateY
                            For y = 1 To aktSGrotateX
                                Elementenummer = y + (x - 1) * aktSGrotateX
                                .Variante(i).Elemente(Elementenummer).X = y
                                .Variante(i).Elemente(Elementenummer).Y = x
                                .Variante(i).Elemente(Elementenummer).SymNr = -1
                                .Variante(i).Elemente(Elementenummer).FlexibleX = 0
                                .Variante(i).Elemente(Elementenummer).FlexibleY = 0
                            Next
                        Next

                        ' Old variant cells are read over the old area aktSGX × aktSGY, which has
                        ' the same cell count for rotated and unrotated variants.
                        For j = 1 To aktSGX * aktSGY
                            sgr = KopieSymbolgruppe.Variante(i).Elemente(j).X
                            sga = KopieSymbolgruppe.Variante(i).Elemente(j).Y
                            usgr = KopieSymbolgruppe.Variante(i).Elemente(j).FlexibleX
                            usga = KopieSymbolgruppe.Variante(i).Elemente(j).FlexibleY
                            snr = KopieSymbolgruppe.Variante(i).Elemente(j).SymNr
                            If sgr < aktSGrotateX + 1 And sga < aktSGrotateY + 1 Then
                                Elementenummer = sgr + (sga - 1) * aktSGrotateX
                                .Variante(i).Elemente(Elementenummer).X = sgr
                                .Variante(i).Elemente(Elementenummer).Y = sga
                                .Variante(i).Elemente(Elementenummer).FlexibleX = usgr
                                .Variante(i).Elemente(Elementenummer).FlexibleY = usga
                                .Variante(i).Elemente(Elementenummer).SymNr = snr
                            End If
                        Next
                    Next
                End If
            End With
            ' Only the rotation and drawing grids are refilled; the symbol group grid shows no
            ' dimensions.
            FülleDGVRotation(0)
            FülleDGVSGzeichnen()
            ChangeTemplate = True
        End If
    End Sub

    ''' <summary>
    ''' Sets the selected symbol group's flex mode in the array and in column 3; the argument is
    ''' upper-cased, and omitting it means not flexible.
    ''' </summary>
    Private Sub NewFlex(Optional newflex As String = "")
        If DGV_Symbolgroup.CurrentCell.RowIndex > -1 Then
            newflex = UCase(newflex)

            Symbolgruppen(DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentRow.Index).Value).Flexible = newflex
            DGV_Symbolgroup.Item(3, DGV_Symbolgroup.CurrentRow.Index).Value = newflex

            ' Refreshing the buttons disables the button of the mode just chosen.
            RefreshButtonsSymbolgroup()
            FülleDGVSGzeichnen()
            ChangeTemplate = True
        End If
    End Sub

    Private Sub ButtonNoFlexSG_Click(sender As Object, e As EventArgs) Handles ButtonNoFlexSG.Click
        NewFlex()
    End Sub

    Private Sub ButtonFlexXSG_Click(sender As Object, e As EventArgs) Handles ButtonFlexXSG.Click
        NewFlex("X")
    End Sub

    Private Sub ButtonFlexYSG_Click(sender As Object, e As EventArgs) Handles ButtonFlexYSG.Click
        NewFlex("Y")
    End Sub

    Private Sub ButtonFlexXYSG_Click(sender As Object, e As EventArgs) Handles ButtonFlexXYSG.Click
        NewFlex("XY")
    End Sub

    ''' <summary>
    ''' Swaps the selected symbol group with the one shown above it by exchanging their IDs in
    ''' SortSG; symbol groups hidden by the filter may lie between them in SortSG and keep their
    ''' places.
    ''' </summary>
    Private Sub ButtonMoveUpSG_Click(sender As Object, e As EventArgs) Handles ButtonMoveUpSG.Click
        Dim x, y, z, store As Integer
        Dim TempSort() As Integer

        If DGV_Symbolgroup.Rows.Count > 1 Then
            If DGV_Symbolgroup.CurrentCell.RowIndex > 0 Then
                SymbolgruppenRefresh = True
                ' The swap writes into a copy while comparing against the original, since swapping
                ' in place would let the second test undo the first. Example: SortSG 0,5,7,9 with
                ' rows 7 and 9, moving 9 up gives 0,5,9,7.
                ReDim TempSort(UBound(SortSG))
                Array.Copy(SortSG, TempSort, UBound(SortSG) + 1)
                y = DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentCell.RowIndex).Value
                x = DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentCell.RowIndex - 1).Value
                For z = 1 To UBound(SortSG)
                    If SortSG(z) = x Then
                        TempSort(z) = y
                    End If

                    If SortSG(z) = y Then
                        TempSort(z) = x
                    End If
                Next
                Array.Copy(TempSort, SortSG, UBound(SortSG) + 1)
                ' Refills with y so the moved row stays selected.
                FülleDGVSymbolgruppen(y)
                SymbolgruppenRefresh = False
                FülleDGVRotation(0)
                FülleDGVSGzeichnen()
                ChangeTemplate = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of ButtonMoveUpSG_Click using the row below; refilling with x keeps the moved row
    ''' selected.
    ''' </summary>
    Private Sub ButtonMoveDownSG_Click(sender As Object, e As EventArgs) Handles ButtonMoveDownSG.Click
        Dim x, y, z, store As Integer
        Dim TempSort() As Integer

        If DGV_Symbolgroup.Rows.Count > 1 Then
            If DGV_Symbolgroup.CurrentCell.RowIndex < DGV_Symbolgroup.Rows.Count - 1 Then
                SymbolgruppenRefresh = True
                ReDim TempSort(UBound(SortSG))
                Array.Copy(SortSG, TempSort, UBound(SortSG) + 1)
                x = DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentCell.RowIndex).Value
                y = DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentCell.RowIndex + 1).Value
                For z = 1 To UBound(SortSG)
                    If SortSG(z) = x Then
                        TempSort(z) = y
                    End If

                    If SortSG(z) = y Then
                        TempSort(z) = x
                    End If
                Next
                Array.Copy(TempSort, SortSG, UBound(SortSG) + 1)
                FülleDGVSymbolgruppen(x)
                SymbolgruppenRefresh = False
                FülleDGVRotation(0)
                FülleDGVSGzeichnen()
                ChangeTemplate = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cuts the selected symbol group: it is marked Clear, hidden from every group, and its ID kept
    ''' in CutCopy for pasting.
    ''' </summary>
    Private Sub ButtonAusschneidenSG_Click(sender As Object, e As EventArgs) Handles ButtonAusschneidenSG.Click
        If DGV_Symbolgroup.Rows.Count > 0 Then
            If DGV_Symbolgroup.CurrentCell.RowIndex > -1 Then
                ' A cut is already pending; confirming (default No) replaces it, and the earlier
                ' one stays marked Clear with no way left to paste it.
                If CutCopy > 0 Then
                    If MessageBox.Show(Me, Cut1 + vbCrLf + _
                           Cut2, _
                           TE_Programname, _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Exclamation, _
                           MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
                CutCopy = DGV_Symbolgroup.Item(0, DGV_Symbolgroup.CurrentRow.Index).Value
                Symbolgruppen(CutCopy).Clear = True

                ChangeTemplate = True

                FülleDGVSymbolgruppen()
                RefreshButtonsSymbolgroup()
                FülleDGVRotation(0)
                FülleDGVSGzeichnen()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Pastes the pending cut into the selected group by clearing Clear and setting GroupID; its
    ''' SortSG slot is unchanged, so its row position among the target group's symbol groups follows
    ''' its old place in that order.
    ''' </summary>
    Private Sub ButtonEinfügenSG_Click(sender As Object, e As EventArgs) Handles ButtonEinfügenSG.Click
        Dim TargetID As Integer

        If CutCopy > 0 Then
            If DGV_Group.Rows.Count > 0 Then
                If DGV_Group.CurrentCell.RowIndex > -1 Then
                    TargetID = DGV_Group.Item(0, DGV_Group.CurrentRow.Index).Value
                    Symbolgruppen(CutCopy).Clear = False
                    Symbolgruppen(CutCopy).GroupID = TargetID
                    ButtonEinfügenSG.Enabled = False
                    ' Resetting CutCopy to 0 ends the pending cut, and RefreshButtonsSymbolgroup
                    ' then keeps Paste disabled.
                    CutCopy = 0
                    FülleDGVSymbolgruppen()
                    FülleDGVRotation(0)
                    FülleDGVSGzeichnen()
                End If
            End If
        End If
    End Sub
End Class
