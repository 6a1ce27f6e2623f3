Imports System.IO

Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form
    'Partielles Formular - Programmstart, Verzeichnis des Hauptprogramms und seine Symboltabellen

    Private Sub Hauptfenster_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' CreateDirectory returns without error when the folder already exists, so this runs
        ' safely on every start, before any setting is read or written.
        Directory.CreateDirectory(Datenordner)
        ' Only a stored value equal to "True" turns the flag on. A missing entry falls back to the
        ' default "False" and leaves it off.
        Expertenmodus = XMLRead(Einstellungsdatei, "Einstellungen", "Expertenmodus", "False") = "True"
        NoTooltip = XMLRead(Einstellungsdatei, "Einstellungen", "NoTooltip", "False") = "True"
        SetSkipRotateSymbolnummer()
        blackPen = New Pen(Color.Black)
        whitePen = New Pen(Color.White)
        redPen = New Pen(Color.Red)
        dashValues = {1, 2}
        ' The items are added in this order, so index 0 is "Standard" and index 1 is
        ' "Transparent". Any read of ComboBoxColor.SelectedIndex follows this order.
        ComboBoxColor.Items.AddRange({"Standard", "Transparent", "White", "Black", "Gray"})
        ' With NoTooltip set, none of the tooltips below are attached. ToolTip2 and ToolTip3 then
        ' keep whatever OwnerDraw value they already had.
        If Not NoTooltip Then
            ToolTip1.SetToolTip(ComboBoxColor, TT_ColorBox)
            ' The hint text embeds MaxLength as it is at load time; a MaxLength of 30, for
            ' example, shows 30. A later change of MaxLength does not update the tooltip.
            ToolTip1.SetToolTip(TextBoxSymbolname, TT_TextBoxSymbolname & TextBoxSymbolname.MaxLength.ToString & TT_TextBoxSymbolname2)
            ToolTip1.SetToolTip(LabelSymbolartLeer_2, TT_SymboltypLeer)
            ToolTip1.SetToolTip(LabelSymbolartNC_2, TT_SymbolartNC)
            ToolTip1.SetToolTip(Label14, TT_SymboltypGesperrt)
            ToolTip1.SetToolTip(LabelSymbolartES_2, TT_Symboltyp0)
            ToolTip1.SetToolTip(LabelSymbolartRM_2, TT_Symboltyp1)
            ToolTip1.SetToolTip(LabelSymbolartMA2_2, TT_Symboltyp2)
            ToolTip1.SetToolTip(LabelSymbolartMA3_2, TT_Symboltyp3)
            ToolTip1.SetToolTip(LabelSymbolartTa_2, TT_Symboltyp6)
            ToolTip1.SetToolTip(LabelSymbolartMA4_2, TT_Symboltyp7)
            ToolTip1.SetToolTip(LabelSymbolartRM2_2, TT_Symboltyp8)
            ToolTip1.SetToolTip(Label3, TT_Symboltyp10)
            ' With OwnerDraw on, ToolTip2 raises its Draw event to paint its text. ToolTip1 keeps
            ' the standard drawing for its labels.
            ToolTip2.OwnerDraw = True
            ToolTip2.SetToolTip(LabelSymbolartEA_2, TT_Symboltyp4)
            ToolTip2.SetToolTip(LabelSymbolartDA_2, TT_Symboltyp5)
            ToolTip3.OwnerDraw = True
            ToolTip3.SetToolTip(PBoxSymbolart, TT_PBoxSymbolart)
        End If
        ' Load_Ok is set before SymboleNeu and the folder reading below, so it is already True
        ' while those calls run.
        Load_Ok = True
        SymboleNeu()
        ' The saved folder is checked again on every start. An empty or outdated entry still goes
        ' through WDP_Verzeichnis_einlesen, which then sets WDPVersion to False and leaves
        ' WDPSymbolordner empty.
        WDP_Verzeichnis_einlesen(XMLRead(Einstellungsdatei, "Einstellungen", "WDPordner", ""))
        Refresh_LastFiles()
        ' Timer1 is enabled last, after the tables and the recent-file list are loaded.
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Prüft das Verzeichnis des Hauptprogramms, liest seine User-Symboltabellen in die Listen von
    ''' Init und in CB_Usertabellen (Eintrag i ist Tabelle i + 1) und frischt die Anzeige auf.
    ''' </summary>
    Private Sub WDP_Verzeichnis_einlesen(ByVal Ordner As String)
        ' WDPordner is stored even when the folder fails the check, so it always holds the last
        ' folder passed in.
        WDPordner = Ordner
        WDPVersion = WDP_Verzeichnis_gültig(Ordner)
        ' A valid folder gives the subfolder "Symbole", and the symbol paths are built below it.
        ' An invalid folder gives an empty subfolder name.
        WDPSymbolordner = If(WDPVersion, "Symbole", "")
        Symboltabellen_einlesen()

        CB_Usertabellen.Items.Clear()
        ' The loop starts at 1, so User_Symboltabellen(0) is never listed. With Anzahl_UT 3, items
        ' 0, 1 and 2 show tables 1, 2 and 3; with 0 the list stays empty.
        For i As Integer = 1 To Anzahl_UT
            CB_Usertabellen.Items.Add(User_Symboltabellen(i))
        Next
        ' With no tables, SelectedIndex stays -1 after Clear.
        If Anzahl_UT > 0 Then CB_Usertabellen.SelectedIndex = 0
        Infobereich()
        Menuleiste_Refresh()
    End Sub

    Private Function WDP_Verzeichnis_gültig(ByVal Ordner As String) As Boolean
        ' Ordner > "" is true for any non-empty string, and AndAlso keeps an empty folder from
        ' reaching XMLRead. The version read from the folder must equal WDPErforderlicheVersion
        ' exactly.
        Return Ordner > "" AndAlso XMLRead(Backslash(Ordner, True) & WDPVersionsdatei, "Programm", "Version", "") = WDPErforderlicheVersion
    End Function

    Private Sub Button_Verzeichnis_Click(sender As Object, e As EventArgs) Handles Button_Verzeichnis.Click
        FolderBrowserDialog1.Description = TE_WDP_Dialog
        ' Cancelling leaves the folder, the settings and the display unchanged.
        If FolderBrowserDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

        Dim Ordner As String = FolderBrowserDialog1.SelectedPath
        ' The folder is checked before Vorlage_verwerfen, so the user is not asked to discard work
        ' for a folder that would be refused anyway.
        If Not WDP_Verzeichnis_gültig(Ordner) Then
            MessageBox.Show(Me, TE_WDP_Dialog2 & WDPErforderlicheVersion & TE_WDP_Dialog3, TE_Programname, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' A False result stops here, before the setting is written, so nothing changes.
        If Not Vorlage_verwerfen() Then Exit Sub
        ' The new folder is saved only after both checks have passed.
        XMLWrite(Einstellungsdatei, "Einstellungen", "WDPordner", Ordner)
        WDP_Verzeichnis_einlesen(Ordner)
        Tabelle_zeigen()
    End Sub

    ''' <summary>
    ''' Erstellt eine neue User-Symboltabelle als Kopie der Quelltabelle und vermerkt das in der
    ''' Historie (.VST, Action "creation").
    ''' </summary>
    Private Sub Button_Tabelle_erstellen_Click(sender As Object, e As EventArgs) Handles Button_Tabelle_erstellen.Click
        Dim Symbolordner As String = Backslash(Backslash(WDPordner, True) & WDPSymbolordner, True)
        Dim Quelle As String = Symbolordner & Quelltabelle
        Dim Nummer As Integer = 1
        ' The first missing number is used. With Tabelle1 and Tabelle3 present, Nummer stops at 2,
        ' so gaps are filled first.
        Do While Directory.Exists(Symbolordner & "Tabelle" & Nummer.ToString)
            Nummer += 1
        Loop
        Dim Ziel As String = Symbolordner & "Tabelle" & Nummer.ToString
        ' CopyDirectory copies the whole source tree into the new folder. If it throws, for
        ' example because the source folder is missing, no history entry is written.
        My.Computer.FileSystem.CopyDirectory(Quelle, Ziel)

        ' The same time text goes into the file name through Dateistempel and into the Time entry.
        Dim Zeit As String = DateTime.Now.ToString
        Dim Verlauf As String = Backslash(Verlaufordner, True) & "SGE_Tabelle_" & Dateistempel(Zeit) & ".VST"
        XMLCreate(Verlauf)
        ' The full path of the new table is the section name for all three history entries.
        XMLWrite(Verlauf, Ziel, "Time", Zeit)
        XMLWrite(Verlauf, Ziel, "Action", "creation")
        XMLWrite(Verlauf, Ziel, "Quelle", Quelle)

        ' Reading the folder again adds the new table to the lists and to CB_Usertabellen.
        WDP_Verzeichnis_einlesen(WDPordner)
        ' Combo entry i shows table i + 1, hence the - 1. If Ziel sits at index 4 of Symbolpfad,
        ' entry 3 is selected. Ziel has to match the stored path text exactly.
        CB_Usertabellen.SelectedIndex = Array.IndexOf(Symbolpfad, Ziel) - 1
        'wie bei der Wahl des Benutzers: der gezeigte Bereich zeigt die neue Tabelle
        CB_Usertabellen_SelectionChangeCommitted(CB_Usertabellen, EventArgs.Empty)
    End Sub

End Class
