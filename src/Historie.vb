' Shows the edit history of symbol groups in a grid, read from all SGE_*.VSG, SGE_*.VSL and
' SGE_*.VST files under Verlaufordner and its subfolders. Lade_Verlauf_Symbolgruppe adds one row
' per Group element that has attributes. Column 0 holds a group name, symbol ids or an action, 1 a
' time, 2 a table name, 3 the directory two levels above the table, 4 a tick, 5 the history file
' and 6 the full table path. Paths that no longer exist turn red with a tooltip. Ticking rows
' enables a button that passes each ticked row's file and table path to XMLClearGroup and then
' reloads, sorted by time.
Imports System.IO
Imports System.Xml

Public Class Historie

    Private Sub Historie_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Text = TE_Programname & "  Bearbeitungshistorie"

        ' Typing column 1 as DateTime before any row is added makes the sort below compare times
        ' chronologically rather than as text.
        DGV_Verlauf.Columns(1).ValueType = GetType(DateTime)
        Lade_Verlauf_Symbolgruppe()
        ' Rows arrive grouped by file kind (first VSG, then VSL, then VST), so this sort is what
        ' puts the history into time order across all three kinds.
        DGV_Verlauf.Sort(DGV_Verlauf.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
        If DGV_Verlauf.RowCount > 0 Then DGV_Verlauf.Rows(0).Selected = True
        ' Sets the selection button's state for the freshly loaded rows.
        Clear_zählen()

    End Sub

    ''' <summary>
    ''' index counts the Group elements with an attribute across all three file kinds and is never
    ''' reset between loops, so Rows(index) is the row just added.
    ''' </summary>
    Private Sub Lade_Verlauf_Symbolgruppe()

        ' Clearing first lets the button handler call this again to rebuild the grid without
        ' duplicating rows.
        DGV_Verlauf.Rows.Clear()

        ' Starts at -1 so the first attributed Group makes it 0, the index of the first added row.
        Dim index As Integer = -1
        Dim alt_group As String = ""
        Dim symids As String = ""
        Dim symtext As String = ""
        Dim xmlstext As String = ""
        Dim time As Boolean = False
        ' Only the VST loop uses this. It is set once here and never reset, so it carries over
        ' from one VST file to the next.
        Dim element As Integer = 0

        '#### neues Format, 2017-00-00 ####

        For Each xmlcontent As String In My.Computer.FileSystem.GetFiles(Backslash(Verlaufordner, True), FileIO.SearchOption.SearchAllSubDirectories, "SGE_" + "*" + ".VSG")

            Dim objXmlReader_Profile As XmlTextReader = New XmlTextReader(xmlcontent)
            ' With no resolver, the reader does not fetch external resources such as a DTD
            ' referenced by the file.
            objXmlReader_Profile.XmlResolver = Nothing

            With objXmlReader_Profile

                Do While .Read
                    Select Case .NodeType
                        Case XmlNodeType.Element
                            If .Name = "Group" Then
                                symids = ""
                                xmlstext = ""
                                If .AttributeCount > 0 Then
                                    index += 1
                                    ' Moves from the Group element to its first attribute. Only
                                    ' that attribute is read, and its value is used as the symbol
                                    ' table path.
                                    .MoveToNextAttribute()
                                    alt_group = xmlcontent
                                    alt_group = Backslash(alt_group, False)
                                    alt_group = alt_group.Substring(alt_group.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
                                    ' Drops the 4-character "SGE_" prefix and the 4-character
                                    ' extension, so "SGE_Bahnhof.VSG" becomes "Bahnhof". The
                                    ' search pattern guarantees at least those 8 characters.
                                    alt_group = alt_group.Substring(4, alt_group.Length - 8)

                                    DGV_Verlauf.Rows.Add({alt_group})
                                    DGV_Verlauf.Rows(index).Cells(5).Value = xmlcontent

                                    ' Checks the group's own folder, named "SGE_" plus the group
                                    ' name, inside Symbolgruppenordner.
                                    If Directory.Exists(Backslash(Symbolgruppenordner, True) + "SGE_" + alt_group) = False Then
                                        DGV_Verlauf.Rows(index).Cells(0).Style.ForeColor = Color.Red
                                        DGV_Verlauf.Rows(index).Cells(0).ToolTipText = "Symbolgruppe wurde gelöscht"
                                    End If

                                    ' Keeps only the last segment, so "C:\WDP\Symbole\Tabelle1"
                                    ' shows as "Tabelle1", while column 6 keeps the full path for
                                    ' XMLClearGroup.
                                    Dim tabelle As String = .Value
                                    tabelle = Backslash(tabelle, False)
                                    tabelle = tabelle.Substring(tabelle.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
                                    DGV_Verlauf.Rows(index).Cells(2).Value = tabelle
                                    DGV_Verlauf.Rows(index).Cells(6).Value = .Value

                                    If Directory.Exists(.Value) = False Then
                                        DGV_Verlauf.Rows(index).Cells(2).Style.ForeColor = Color.Red
                                        DGV_Verlauf.Rows(index).Cells(2).ToolTipText = "Symboltabelle wurde gelöscht"
                                    End If

                                    tabelle = .Value
                                    tabelle = Backslash(tabelle, False)
                                    ' These two cuts drop the last two path segments, so
                                    ' "C:\WDP\Symbole\Tabelle1" becomes "C:\WDP". The path needs
                                    ' at least two separators, otherwise LastIndexOf returns -1
                                    ' and Substring throws.
                                    tabelle = tabelle.Substring(0, tabelle.LastIndexOf(IO.Path.DirectorySeparatorChar))
                                    tabelle = tabelle.Substring(0, tabelle.LastIndexOf(IO.Path.DirectorySeparatorChar))

                                    DGV_Verlauf.Rows(index).Cells(3).Value = tabelle

                                    If Directory.Exists(tabelle) = False Then
                                        DGV_Verlauf.Rows(index).Cells(3).Style.ForeColor = Color.Red
                                        DGV_Verlauf.Rows(index).Cells(3).ToolTipText = "Win-Digipet Verzeichnis wurde gelöscht"
                                    End If
                                End If

                            ' A Parameter's first attribute says what the following Text node
                            ' holds: "Time" routes it to the date column, and any other value is
                            ' treated as a symbol name.
                            ElseIf .Name = "Parameter" Then
                                If .AttributeCount > 0 Then
                                    .MoveToNextAttribute()
                                    If .Value = "Time" Then
                                        time = True
                                    Else
                                        time = False
                                        If symids = "" Then
                                            symids = .Value
                                        Else
                                            symids = symids + ", " + .Value
                                        End If
                                        ' Drops the last four characters of the attribute value. A
                                        ' 10-character value keeps its first 6.
                                        symtext = .Value.Substring(0, .Value.Length - 4)
                                    End If
                                End If
                            End If

                        ' The time flag stays set until the next Parameter element, so every Text
                        ' node in between is handled the same way.
                        Case XmlNodeType.Text
                            If time Then
                                ' Requires a Group row to exist already (index 0 or more) and text
                                ' that CDate can convert under the current culture; otherwise this
                                ' line throws.
                                DGV_Verlauf.Rows(index).Cells(1).Value = CDate(.Value)
                                ' Rows start unticked. Only rows that received a time get a
                                ' Boolean in column 4.
                                DGV_Verlauf.Rows(index).Cells(4).Value = False

                            Else
                                If xmlstext > "" Then xmlstext += vbNewLine
                                ' The number is zero-padded to four digits, so text "7" with
                                ' symtext "Signal" adds the line "0007  Signal". Longer numbers
                                ' stay unchanged.
                                xmlstext = xmlstext + .Value.PadLeft(4, "0") + "  " + symtext
                                ' The tooltip is rewritten after each line, so it ends up holding
                                ' every line collected since this row's Group reset xmlstext.
                                If index >= 0 Then DGV_Verlauf.Rows(index).Cells(0).ToolTipText = "übertragene Symbolgruppe:" + vbNewLine + xmlstext
                            End If

                    End Select
                Loop
                .Close()
            End With
        Next


        '#### neues Format, 2017-00-00 ####

        alt_group = ""
        ' These reset before the VSL files, but index is not reset, so VSL rows continue after the
        ' VSG rows.
        symids = ""
        symtext = ""
        xmlstext = ""
        time = False

        ' Column 0 of a VSL row stays empty until the whole file is read; it is filled after the
        ' loop from symids.
        For Each xmlcontent As String In My.Computer.FileSystem.GetFiles(Backslash(Verlaufordner, True), FileIO.SearchOption.SearchAllSubDirectories, "SGE_" + "*" + ".VSL")

            Dim objXmlReader_Profile As XmlTextReader = New XmlTextReader(xmlcontent)
            objXmlReader_Profile.XmlResolver = Nothing
            ' Rows before this file's first Group, so a file without one leaves the others alone.
            Dim Zeilen As Integer = DGV_Verlauf.RowCount

            With objXmlReader_Profile

                Do While .Read
                    Select Case .NodeType
                        Case XmlNodeType.Element
                            If .Name = "Group" Then
                                If .AttributeCount > 0 Then
                                    index += 1
                                    .MoveToNextAttribute()
                                    ' Unlike the VSG files, the Group here has no group-folder
                                    ' check. The row carries only table information and, later,
                                    ' the collected ids.
                                    DGV_Verlauf.Rows.Add({""})

                                    DGV_Verlauf.Rows(index).Cells(5).Value = xmlcontent

                                    Dim tabelle As String = .Value
                                    alt_group = tabelle
                                    tabelle = Backslash(tabelle, False)
                                    tabelle = tabelle.Substring(tabelle.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
                                    DGV_Verlauf.Rows(index).Cells(2).Value = tabelle

                                    DGV_Verlauf.Rows(index).Cells(6).Value = .Value

                                    If Directory.Exists(.Value) = False Then
                                        DGV_Verlauf.Rows(index).Cells(2).Style.ForeColor = Color.Red
                                        DGV_Verlauf.Rows(index).Cells(2).ToolTipText = "Symboltabelle wurde gelöscht"
                                    End If

                                    tabelle = .Value
                                    tabelle = Backslash(tabelle, False)
                                    ' Same two-segment cut as in the VSG loop, with the same
                                    ' requirement of at least two separators.
                                    tabelle = tabelle.Substring(0, tabelle.LastIndexOf(IO.Path.DirectorySeparatorChar))
                                    tabelle = tabelle.Substring(0, tabelle.LastIndexOf(IO.Path.DirectorySeparatorChar))

                                    DGV_Verlauf.Rows(index).Cells(3).Value = tabelle

                                    If Directory.Exists(tabelle) = False Then
                                        DGV_Verlauf.Rows(index).Cells(3).Style.ForeColor = Color.Red
                                        DGV_Verlauf.Rows(index).Cells(3).ToolTipText = "Win-Digipet Verzeichnis wurde gelöscht"
                                    End If
                                End If
                            ElseIf .Name = "Parameter" Then
                                If .AttributeCount > 0 Then
                                    .MoveToNextAttribute()
                                    If .Value = "Time" Then
                                        time = True
                                    Else
                                        time = False
                                        ' Collects ids across the whole file, not per Group.
                                        ' Parameters "12" and "305" give "0012, 0305".
                                        If symids = "" Then
                                            symids = .Value.PadLeft(4, "0")
                                        Else
                                            symids = symids + ", " + .Value.PadLeft(4, "0")
                                        End If
                                        symtext = .Value
                                    End If
                                End If
                            End If
                        Case XmlNodeType.Text
                            If time Then
                                DGV_Verlauf.Rows(index).Cells(1).Value = CDate(.Value)
                                DGV_Verlauf.Rows(index).Cells(4).Value = False
                            Else
                                If xmlstext > "" Then xmlstext += vbNewLine
                                ' The order is reversed compared with the VSG files: the padded id
                                ' comes first, then the Text value.
                                xmlstext = xmlstext + symtext.PadLeft(4, "0") + "  " + .Value
                            End If
                    End Select
                Loop
                .Close()
                ' Only the last row added from this file receives the ids and tooltip. Earlier
                ' Groups in the same file keep an empty column 0.
                If DGV_Verlauf.RowCount > Zeilen Then
                    DGV_Verlauf.Rows(index).Cells(0).Value = symids
                    DGV_Verlauf.Rows(index).Cells(0).ToolTipText = "gelöschte Symbole/Freimeldung:" + vbNewLine + xmlstext
                End If
                ' Reset per file so the next file starts its own list. The time flag and symtext
                ' carry over.
                symids = ""
                xmlstext = ""
            End With
        Next

        '#### neues Format, 2017-00-00 ####

        For Each xmlcontent As String In My.Computer.FileSystem.GetFiles(Backslash(Verlaufordner, True), FileIO.SearchOption.SearchAllSubDirectories, "SGE_" + "*" + ".VST")

            Dim objXmlReader_Profile As XmlTextReader = New XmlTextReader(xmlcontent)
            objXmlReader_Profile.XmlResolver = Nothing
            ' Row count before this file, used below so a file without a Group changes no row.
            Dim Zeilen As Integer = DGV_Verlauf.RowCount
            ' Reset per file. If the file has no matching Action or Quelle text, the row gets
            ' empty text.
            Dim HistAktion As String = ""
            Dim HistInhalt As String = ""


            With objXmlReader_Profile

                Do While .Read
                    Select Case .NodeType
                        Case XmlNodeType.Element
                            If .Name = "Group" Then
                                If .AttributeCount > 0 Then
                                    index += 1
                                    .MoveToNextAttribute()
                                    DGV_Verlauf.Rows.Add({""})

                                    DGV_Verlauf.Rows(index).Cells(5).Value = xmlcontent

                                    Dim tabelle As String = .Value
                                    alt_group = tabelle
                                    tabelle = Backslash(tabelle, False)
                                    tabelle = tabelle.Substring(tabelle.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
                                    DGV_Verlauf.Rows(index).Cells(2).Value = tabelle

                                    DGV_Verlauf.Rows(index).Cells(6).Value = .Value

                                    If Directory.Exists(.Value) = False Then
                                        DGV_Verlauf.Rows(index).Cells(2).Style.ForeColor = Color.Red
                                        DGV_Verlauf.Rows(index).Cells(2).ToolTipText = "Symboltabelle wurde gelöscht"
                                    End If

                                    tabelle = .Value
                                    tabelle = Backslash(tabelle, False)
                                    tabelle = tabelle.Substring(0, tabelle.LastIndexOf(IO.Path.DirectorySeparatorChar))
                                    tabelle = tabelle.Substring(0, tabelle.LastIndexOf(IO.Path.DirectorySeparatorChar))

                                    DGV_Verlauf.Rows(index).Cells(3).Value = tabelle

                                    If Directory.Exists(tabelle) = False Then
                                        DGV_Verlauf.Rows(index).Cells(3).Style.ForeColor = Color.Red
                                        DGV_Verlauf.Rows(index).Cells(3).ToolTipText = "Win-Digipet Verzeichnis wurde gelöscht"
                                    End If
                                End If
                            ElseIf .Name = "Parameter" Then
                                If .AttributeCount > 0 Then
                                    .MoveToNextAttribute()
                                    If .Value = "Time" Then
                                        ' Codes for what the next Text node holds: 1 time, 2
                                        ' action, 3 source table. Other attribute values leave the
                                        ' previous code in place.
                                        element = 1
                                    ElseIf .Value = "Action" Then
                                        element = 2
                                    ElseIf .Value = "Quelle" Then
                                        element = 3
                                    End If
                                End If
                            End If
                        Case XmlNodeType.Text
                            If element = 1 Then
                                DGV_Verlauf.Rows(index).Cells(1).Value = CDate(.Value)
                                DGV_Verlauf.Rows(index).Cells(4).Value = False
                            ElseIf element = 2 Then
                                ' Only these three action keywords are translated. Any other value
                                ' leaves HistAktion unchanged.
                                If .Value = "clear" Then
                                    HistAktion = "Symboltabelle gelöscht"
                                ElseIf .Value = "creation" Then
                                    HistAktion = "Symboltabelle erstellt"
                                ElseIf .Value = "editTemplate" Then
                                    HistAktion = "Symbolgruppen-Vorlagen bearbeitet"
                                End If
                            ElseIf element = 3 Then
                                ' Each Quelle text overwrites the last, so only the final one
                                ' reaches the tooltip.
                                HistInhalt = "Quelltabelle: " & .Value
                            End If
                    End Select
                Loop
                .Close()
                ' As in the VSL loop, only the last row added from this file gets the action label
                ' and source tooltip.
                If DGV_Verlauf.RowCount > Zeilen Then
                    DGV_Verlauf.Rows(index).Cells(0).Value = HistAktion
                    DGV_Verlauf.Rows(index).Cells(0).ToolTipText = HistInhalt
                End If
            End With
        Next

    End Sub

    ''' <summary>
    ''' Processes every ticked row, then rebuilds the grid the same way the form load does.
    ''' </summary>
    Private Sub Button_Auswahl_Click(sender As Object, e As EventArgs) Handles Button_Auswahl.Click

        For i As Integer = 0 To DGV_Verlauf.Rows.Count - 1
            ' Compares the cell's Object value with True. A cell that never got a value counts as
            ' unticked.
            If DGV_Verlauf.Rows(i).Cells(4).Value = True Then
                Dim f As String = DGV_Verlauf.Rows(i).Cells(5).Value
                ' Passes the row's history file (column 5) and the full symbol table path (column
                ' 6).
                XMLClearGroup(f, DGV_Verlauf.Rows(i).Cells(6).Value)
                DGV_Verlauf.Rows(i).Cells(5).Value = f
            End If
        Next

        ' Reloading recreates all rows, so every tick is cleared and rows whose files are gone
        ' after XMLClearGroup disappear.
        Lade_Verlauf_Symbolgruppe()
        DGV_Verlauf.Sort(DGV_Verlauf.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
        If DGV_Verlauf.RowCount > 0 Then DGV_Verlauf.Rows(0).Selected = True
        ' After the reload no row is ticked, so this disables the button again.
        Clear_zählen()

    End Sub

    Private Sub Button_Beenden_Click(sender As Object, e As EventArgs) Handles Button_Beenden.Click

        Close()

    End Sub

    Private Sub DGV_Verlauf_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV_Verlauf.CellMouseClick

        ' RowIndex -1 is the column header, so header clicks are ignored. Only the tick column
        ' reacts.
        If e.ColumnIndex = 4 And e.RowIndex > -1 Then
            ' The value is flipped directly in the cell so Clear_zählen, called next, already sees
            ' the new state.
            DGV_Verlauf(e.ColumnIndex, e.RowIndex).Value = Not DGV_Verlauf(e.ColumnIndex, e.RowIndex).Value
            Clear_zählen()
        End If

    End Sub

    ''' <summary>
    ''' Enables the selection button only if at least one row's column 4 is True. With no rows it
    ''' stays disabled.
    ''' </summary>
    Private Sub Clear_zählen()
        Button_Auswahl.Enabled = False
        For i As Integer = 0 To DGV_Verlauf.Rows.Count - 1
            If DGV_Verlauf.Rows(i).Cells(4).Value = True Then
                Button_Auswahl.Enabled = True
            End If
        Next
    End Sub

End Class
