''' <summary>Wählt das Symbol einer Kategorie aus ImageListTreeGesamt; ein und aus über Gruppensymbolnummer.</summary>
Public Class Gruppensymbol

    Private Sub Gruppensymbol_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListView1.Items.Clear()
        ListView1.SmallImageList = Hauptfenster.ImageListTreeGesamt
        ' Each image key becomes one item whose name, text and image key are all that key, so
        ' Button_OK_Click can read the number back from Name.
        For Each Schlüssel As String In Hauptfenster.ImageListTreeGesamt.Images.Keys
            Dim Eintrag As ListViewItem = ListView1.Items.Add(Schlüssel, Schlüssel, Schlüssel)
            ' Preselects the item whose key matches the current Gruppensymbolnummer.
            If Schlüssel = Gruppensymbolnummer.ToString Then Eintrag.Selected = True
        Next
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' With no selection, Gruppensymbolnummer keeps its old value.
        If ListView1.SelectedItems.Count > 0 Then Gruppensymbolnummer = CInt(ListView1.SelectedItems(0).Name)
        DialogResult = DialogResult.OK
    End Sub

End Class
