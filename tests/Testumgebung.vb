Imports System.Reflection

''' <summary>
''' Gemeinsame Hilfen der Tests: eine frische Kopie des Stand-in-Verzeichnisses, ein eigener
''' Datenordner und das Beantworten modaler Dialoge.
''' </summary>
Module Testumgebung

    Public ReadOnly Projektordner As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(Testumgebung).Assembly.Location), "..", "..", "..", ".."))

    ''' <summary>Legt einen neuen Datenordner und eine Kopie des Stand-in-Hauptprogramms an.</summary>
    Public Function Neues_Hauptprogramm() As String
        Dim Basis As String = Path.Combine(Path.GetTempPath(), "sge_test_" & Guid.NewGuid().ToString("N"))
        Init.Datenordner = Path.Combine(Basis, "Daten")
        Dim Ziel As String = Path.Combine(Basis, "Hauptprogramm")
        My.Computer.FileSystem.CopyDirectory(Path.Combine(Projektordner, "stubs", "Hauptprogramm"), Ziel)
        Return Ziel
    End Function

    ''' <summary>Öffnet das Hauptfenster so, wie der Programmstart es erzeugt.</summary>
    Public Function Hauptfenster_starten() As Hauptfenster
        Dim app As New Symbolgruppen_Editor2018.My.MyApplication()
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        app.GetType().GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Dim form As Hauptfenster = CType(app.GetType().GetProperty("MainForm", flags).GetValue(app), Hauptfenster)
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' Führt Aktion aus und beantwortet dabei jeden modalen Dialog, der sich öffnet, mit Antwort;
    ''' gibt die Texte der beantworteten Dialoge zurück.
    ''' </summary>
    Public Function Mit_Dialogen(ByVal Aktion As Action, ByVal Antwort As Action(Of Form)) As List(Of String)
        Dim Texte As New List(Of String)
        Dim Offen As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim Verzögert As New List(Of Threading.Timer), Fehler As Exception = Nothing
        Dim t As New Timer() With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If Not Offen.Contains(f) AndAlso f.Visible AndAlso f.Modal Then
                                       Texte.Add(Dialogtext(f))
                                       Offen.Add(f)
                                       'erst wenn der Dialog fertig aufgebaut ist, aus einem anderen Thread in seine Nachrichtenschleife
                                       Verzögert.Add(New Threading.Timer(Sub(o) f.BeginInvoke(Sub() Beantworten(f, Antwort, Fehler)), Nothing, 300, Threading.Timeout.Infinite))
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            Aktion()
        Finally
            t.Dispose()
        End Try
        If Fehler IsNot Nothing Then Throw New InvalidOperationException("Fehler beim Beantworten eines Dialogs", Fehler)
        Return Texte
    End Function

    ''' <summary>Ein Fehler in der Antwort schließt den Dialog und wird nach der Aktion geworfen, statt den Test anzuhalten.</summary>
    Private Sub Beantworten(ByVal f As Form, ByVal Antwort As Action(Of Form), ByRef Fehler As Exception)
        Try
            Antwort(f)
        Catch ex As Exception
            Fehler = ex
            f.Close()
        End Try
    End Sub

    ''' <summary>Titel, Beschriftungen und Textfelder eines Dialogs (bei Mono zeichnet MessageBox ihren Text selbst).</summary>
    Private Function Dialogtext(ByVal f As Form) As String
        Dim Felder = f.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).Where(Function(x) x.FieldType Is GetType(String))
        Return f.Text & " | " & String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)) & " | " & String.Join(" ", Felder.Select(Function(x) CStr(x.GetValue(f))))
    End Function

    ''' <summary>Klickt mit der Maus in die Mitte einer Zelle eines Rasters, durch dessen eigene Mausbehandlung.</summary>
    Public Sub Zelle_klicken(ByVal Raster As DataGridView, ByVal Spalte As Integer, ByVal Zeile As Integer)
        Raster.FirstDisplayedScrollingRowIndex = Zeile
        Dim r As Rectangle = Raster.GetCellDisplayRectangle(Spalte, Zeile, False)
        Dim Maus As New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        For Each Schritt As String In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            GetType(DataGridView).GetMethod(Schritt, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Raster, {Maus})
        Next
    End Sub

    ''' <summary>Antwort, die im Dateidialog Datei in das Feld des Dateinamens einträgt und jeden Dialog mit OK schließt.</summary>
    Public Function Datei_wählen(ByVal Datei As String) As Action(Of Form)
        Return Sub(f)
                   Dim Feld As ComboBox = Steuerelemente(f).OfType(Of ComboBox)().SingleOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                   If Feld IsNot Nothing Then Feld.Text = Datei
                   OK(f)
               End Sub
    End Function

    Private Function Steuerelemente(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().Concat(c.Controls.Cast(Of Control)().SelectMany(Function(k) Steuerelemente(k)))
    End Function

    Public Sub OK(ByVal f As Form)
        Klicken(f, DialogResult.OK)
    End Sub

    Public Sub Ja(ByVal f As Form)
        Klicken(f, DialogResult.Yes)
    End Sub

    Public Sub Nein(ByVal f As Form)
        Klicken(f, DialogResult.No)
    End Sub

    ''' <summary>Klickt den Knopf des Dialogs mit diesem Ergebnis (bei OK den Standardknopf) oder setzt das Ergebnis.</summary>
    Private Sub Klicken(ByVal f As Form, ByVal Ergebnis As DialogResult)
        Dim Knopf As Button = Steuerelemente(f).OfType(Of Button)().FirstOrDefault(Function(b) b.DialogResult = Ergebnis OrElse (Ergebnis = DialogResult.OK AndAlso b Is f.AcceptButton))
        If Knopf Is Nothing Then
            f.DialogResult = Ergebnis
        Else
            'OnClick statt PerformClick: ohne Fenstermanager ist der Dialog nicht aktiv, und Mono übergeht dann PerformClick
            GetType(Button).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Knopf, {EventArgs.Empty})
        End If
    End Sub

End Module
