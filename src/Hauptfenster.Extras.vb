Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form
    'Partielles Formular - Historie, Überwachung des Hauptprogramms, Info, Optionen und Beenden

    'Prozessnamen des Hauptprogramms und seiner Komponenten
    Private ReadOnly Hauptprogramm_Prozesse() As String = {"Hauptprogramm", "Hauptprogramm-Komponente"}

    ''' <summary>
    ''' Returns True if any process runs under either name. GetProcessesByName compares the process
    ''' name without its file extension.
    ''' </summary>
    Private Function IsAppRunning() As Boolean
        Return Hauptprogramm_Prozesse.Any(Function(Name) Process.GetProcessesByName(Name).Length > 0)
    End Function

    ''' <summary>
    ''' The toolbar button and Button1 both open the history dialog.
    ''' </summary>
    Private Sub TS_Button_Historie_Click(sender As Object, e As EventArgs) Handles TS_Button_Historie.Click, Button1.Click
        Historie.ShowDialog(Me)
    End Sub

    Private Sub TS_Button_Info_Click(sender As Object, e As EventArgs) Handles TS_Button_Info.Click
        MessageBox.Show(Me, TE_Programname & vbNewLine & "Version " & MyProgVer & vbNewLine & vbNewLine &
                        "Erstellt aus bis zu vier Bildern Symbolgruppen, überträgt sie in die" & vbNewLine &
                        "User-Symboltabellen des Hauptprogramms und verwaltet deren Symbole" & vbNewLine &
                        "und Symbolgruppen-Vorlagen.", TE_Programname, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>Öffnet die Hilfe der Sprache des Eintrags: Hilfe_DEU.pdf … Hilfe_CAT.pdf neben dem Programm.</summary>
    Private Sub ToolStripHepItem_Click(sender As Object, e As EventArgs) Handles ToolStripHepItemDEU.Click, ToolStripHepItemENG.Click, ToolStripHepItemFRE.Click,
        ToolStripHepItemITA.Click, ToolStripHepItemDUT.Click, ToolStripHepItemDAN.Click, ToolStripHepItemNOR.Click, ToolStripHepItemSPA.Click, ToolStripHepItemCAT.Click
        ' The language code is the item name without its prefix. For example,
        ' "ToolStripHepItemENG" gives "Hilfe_ENG.pdf" in the program's start folder.
        Dim Datei As String = IO.Path.Combine(Application.StartupPath, "Hilfe_" & CType(sender, ToolStripItem).Name.Replace("ToolStripHepItem", "") & ".pdf")
        If Not IO.File.Exists(Datei) Then
            MessageBox.Show(Me, MB_Hilfe1, TE_Programname, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf Environment.OSVersion.Platform = PlatformID.Unix Then
            'Mono öffnet Dokumente nicht selbst mit ihrem Programm
            Process.Start("xdg-open", """" & Datei & """")
        Else
            ' On Windows the document path is handed to the shell, which opens it with the program
            ' associated with PDF files.
            Process.Start(Datei)
        End If
    End Sub

    ''' <summary>Schaltet Expertenmodus und Tooltips; beides bleibt in der Einstellungsdatei.</summary>
    Private Sub TS_Button_Option_Click(sender As Object, e As EventArgs) Handles TS_Button_Option.Click
        ' The dialog is built in code, and Using disposes it together with its three controls,
        ' even on the early Exit Sub.
        Using Dialog As New Form With {.Text = "Optionen", .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterParent,
                                       .ClientSize = New Size(240, 100), .MaximizeBox = False, .MinimizeBox = False, .ShowInTaskbar = False}
            Dim Experte As New CheckBox With {.Text = "Expertenmodus", .Checked = Expertenmodus, .Location = New Point(10, 10), .Width = 220}
            Dim Tipps As New CheckBox With {.Text = "keine Tooltips", .Checked = NoTooltip, .Location = New Point(10, 35), .Width = 220}
            Dim OK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(150, 66)}
            Dialog.Controls.AddRange({Experte, Tipps, OK})
            Dialog.AcceptButton = OK
            ' Closing the dialog any way other than OK keeps both settings and writes nothing to
            ' the settings file.
            If Dialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Expertenmodus = Experte.Checked
            NoTooltip = Tipps.Checked
        End Using
        ' Both values are saved only after OK. They then take effect at once on all three tooltips
        ' and in a redraw.
        XMLWrite(Einstellungsdatei, "Einstellungen", "Expertenmodus", Expertenmodus.ToString)
        XMLWrite(Einstellungsdatei, "Einstellungen", "NoTooltip", NoTooltip.ToString)
        ToolTip1.Active = Not NoTooltip
        ToolTip2.Active = Not NoTooltip
        ToolTip3.Active = Not NoTooltip
        Neu_zeichnen()
    End Sub

    Private Sub TS_Button_Exit_Click(sender As Object, e As EventArgs) Handles TS_Button_Exit.Click
        Dim Frage As String = MB_Beenden
        ' Either kind of unsaved change adds the data warning in front of the exit question.
        If ChangeSymbol Or ChangeTemplate Then Frage = MB_Daten & vbNewLine & MB_Beenden
        ' The form closes only on Yes.
        If MessageBox.Show(Me, Frage, TE_Programname, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then Close()
    End Sub

End Class
