' Keeps the main window's status strip, info label, folder label and table button in step with
' shared form state, and checks the grid before saving. Infobereich reads LetzteVorlage,
' LetzterVorlagenpfad, ChangeSymbol, Anzahl_UT, WDPordner and WDPVersion and rewrites every label
' from them, so it has to run again after any of these change. The two grid handlers clear the
' selection so DGV_Übertrag shows no highlighted cell. Prüfung_vor_Speichern walks the cells in
' use and tells the caller whether saving is allowed.
Option Strict On
Option Explicit On
Option Infer Off
Imports System.IO
Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the selection each time the current cell moves, whether by keyboard, mouse or code.
    ''' </summary>
    Private Sub DGV_Übertrag_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGV_Übertrag.CurrentCellChanged
        DGV_Übertrag.ClearSelection()
    End Sub
    ''' <summary>
    ''' Clears once more when the mouse button is released, so a click also leaves no cell
    ''' highlighted.
    ''' </summary>
    Private Sub DGV_Übertrag_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGV_Übertrag.CellMouseUp
        DGV_Übertrag.ClearSelection()
    End Sub
    Private Sub Infobereich()
        'Verarbeitete Symbolgruppe
        If LetzteVorlage = "" Then
            'Es wurde noch keine Symbolgruppe geladen
            ToolStripStatusLabel2.Text = "Symbolgruppe:"
            ToolStripStatusLabel2.ToolTipText = "Es wurde noch keine Symbolgruppe geladen!"
        Else
            Dim Symbolgruppe As String = Backslash(LetzterVorlagenpfad, False)
            ' If there is no separator, LastIndexOf gives -1, so the whole string is kept. For
            ' example, "...\Gruppe" gives "Gruppe".
            Symbolgruppe = Symbolgruppe.Substring(Symbolgruppe.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
            ToolStripStatusLabel2.Text = "Symbolgruppe: " & Symbolgruppe
            Dim infos As String = ""
            ' The tooltip lists the name, the save time and the version, each read through XMLRead
            ' from the loaded template file.
            infos = "Name: " & XMLRead(LetzteVorlage, "Einstellungen", "Symbolname", "")
            infos = infos & vbNewLine & "erstellt am: " & XMLRead(LetzteVorlage, "Sicherung", "Zeitpunkt", "")
            infos = infos & vbNewLine & "Verison: " & XMLRead(LetzteVorlage, "Sicherung", "Versionsinfo SGE", "")
            ToolStripStatusLabel2.ToolTipText = infos
        End If
        'Symbolgruppen Status
        If ChangeSymbol = True Then
            'Die Symbolgruppe wurde geändert und die Änderungen sind noch nicht gespeichert
            ToolStripStatusLabel3.Text = "Status: geändert/nicht gespeichert"
            ToolStripStatusLabel3.ToolTipText = "Die aktuelle Symbolgruppe wurde geändert" & vbNewLine & "und ist noch nicht gespeichert worden!"
        ElseIf LetzteVorlage = "" And ChangeSymbol = False Then
            'Es wurde noch keine Symbolgruppe geladen und es wurde bisher noch nichts geändert
            ToolStripStatusLabel3.Text = "Status: neu"
            ToolStripStatusLabel3.ToolTipText = "Die Symbolgruppe ist leer!"
        ElseIf LetzteVorlage > "" And ChangeSymbol = False Then
            'Es wurde eine Symbolgruppe geladen und diese wurde bisher nicht geändert
            Dim Symbolgruppe As String = Backslash(LetzterVorlagenpfad, False)
            Symbolgruppe = Symbolgruppe.Substring(Symbolgruppe.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
            ToolStripStatusLabel3.Text = "Status: gespeichert"
            ToolStripStatusLabel3.ToolTipText = "Die aktuelle Symbolgruppe befindet sich im Originalzustand!"
        End If
        'Usersymboltabelle
        If Anzahl_UT > 0 Then
            ' The combo box index starts at 0, while User_Symboltabellen and NameDAT_Datei start
            ' at 1, hence the +1. For example, SelectedIndex 0 reads element 1.
            ToolStripStatusLabel1.Text = "Symboltabelle: " & User_Symboltabellen(CB_Usertabellen.SelectedIndex + 1)
            Dim infos As String = ""
            infos = "Name: " & User_Symboltabellen(CB_Usertabellen.SelectedIndex + 1)
            infos = infos & vbNewLine & "Beschreibung: "
            ' The description is only read when the .DAT file exists; otherwise the "Beschreibung:
            ' " line stays empty.
            If File.Exists(NameDAT_Datei(CB_Usertabellen.SelectedIndex + 1)) Then
                infos = infos & TableBeschreibungRead(NameDAT_Datei(CB_Usertabellen.SelectedIndex + 1))
            End If
            ' Label15 shows only the base folder, while the tooltip built next shows the symbol
            ' folder joined with the table name.
            Label15.Text = infos & vbNewLine & "Verzeichnis: " & Backslash(WDPordner, False)
            infos = infos & vbNewLine & "Verzeichnis: " & Backslash(Backslash(WDPordner, True) & WDPSymbolordner, True) & User_Symboltabellen(CB_Usertabellen.SelectedIndex + 1)
            ToolStripStatusLabel1.ToolTipText = infos
        Else
            ' Without user tables, the message depends on whether a Win-Digipet folder has been
            ' chosen at all.
            If WDPordner = "" Then
                ToolStripStatusLabel1.Text = "Symboltabelle:"
                ToolStripStatusLabel1.ToolTipText = "Es wurde noch kein Win-Digipet Verzeichnis ausgewählt!"
                Label15.Text = "Es wurde noch kein Win-Digipet Verzeichnis ausgewählt!"
            Else
                ToolStripStatusLabel1.Text = "Symboltabelle:"
                ToolStripStatusLabel1.ToolTipText = "Es ist keine User-Symboltabelle vorhanden!"
                Label15.Text = "Es ist keine User-Symboltabelle vorhanden!"
            End If
        End If
        If WDPVersion = True Then
            Label_WDPVerz.Text = WDPordner
        Else
            Label_WDPVerz.Text = "Wähle ein gültiges" & vbNewLine & "Win-Digipet Verzeichnis aus!"
        End If
        ' The button follows the same flag that decides between showing the folder path and the
        ' prompt above.
        Button_Tabelle_erstellen.Enabled = WDPVersion
    End Sub
    Private Function Prüfung_vor_Speichern() As Boolean
        Dim SaveOK As Boolean = True
        ' Only the Y by X cells set in the two NumericUpDowns are checked. Cells are numbered by
        ' rows of 8, starting at 1, so Z = 1, S = 2 gives 1*8 + 2 + 1 = 11.
        For Z As Decimal = 0 To NumericUD_Y.Value - 1D
            For S As Decimal = 0 To NumericUD_X.Value - 1D
                If Symboltyp(CInt((Z * 8) + S + 1)) = 10 And SyNrManuell(CInt((Z * 8) + S + 1)) = -1 Then
                    'wenn im Übertrag ein Gan-Symbol eingefügt wurde und gleichzeitig bereits auf dem Spielfeld eine Symbolnummer vergeben wurde, ist das Speichern nicht möglich
                    SaveOK = False
                End If
            Next
        Next
        ' The loop does not stop at the first hit. The result is True when no cell matched, which
        ' includes a count of 0 in either direction.
        Return SaveOK
    End Function
End Class
