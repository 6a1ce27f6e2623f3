''' <summary>
''' Hakt die User-Symboltabellen an, für die eine Kategorie (TempNoTabVar 0) oder Symbolgruppe
''' (TempNoTabVar 1) nicht gilt; ein und aus über TempNoTab(1 bis TempNoTabGesamt), geöffnet bei pNFS.
''' </summary>
Public Class NoTabelCheck

    Private Sub NoTabelCheck_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Location = pNFS
        Text = If(TempNoTabVar = 0, "Kategorie", "Symbolgruppe") & " nicht für diese Symboltabellen"
        Dim Gesetzt As New List(Of String)
        For i As Integer = 1 To TempNoTabGesamt
            Gesetzt.Add(TempNoTab(i))
        Next
        CheckedListBox1.Items.Clear()
        For i As Integer = 1 To Anzahl_UT
            CheckedListBox1.Items.Add(User_Symboltabellen(i), Gesetzt.Contains(User_Symboltabellen(i)))
        Next
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        TempNoTabGesamt = CheckedListBox1.CheckedItems.Count
        ReDim TempNoTab(TempNoTabGesamt)
        For i As Integer = 1 To TempNoTabGesamt
            TempNoTab(i) = CStr(CheckedListBox1.CheckedItems(i - 1))
        Next
        DialogResult = DialogResult.OK
    End Sub

End Class
