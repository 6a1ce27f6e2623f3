''' <summary>
''' Lets the user pick or clear a manually assigned symbol number for entry Symbolnummer of
''' SyNrManuell. On load it places itself from the offsets of Hauptfenster's symbol-type controls
''' and shows the current number, where -1 means none. It then lists the free numbers from 0 to 1379
''' that fit the entry's Symboltyp. OK stores the selected number, Button3 writes -1, and both raise
''' ChangeSymbol only when the stored value actually changes. A timer makes Panel1 blink while the
''' dialog is open.
''' </summary>
Public Class SymNumManuell
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Without a selected entry the number stays as it was, as with Cancel.
        If ListBox1.SelectedItem Is Nothing Then Me.Close() : Exit Sub
        ' The list holds numbers as text; the flag is raised only if the pick differs from the
        ' stored number, so picking the current number again flags nothing.
        If SyNrManuell(Symbolnummer) <> ListBox1.SelectedItem Then
            ChangeSymbol = True
        End If
        SyNrManuell(Symbolnummer) = ListBox1.SelectedItem
        Me.Close()
    End Sub

    Private Sub SymNumManuell_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Screen position is the main window's origin plus the group box and label offsets, with
        ' the toolstrip height and caption height added on top.
        Me.Location = New Point(Hauptfenster.Left + Hauptfenster.GroupBoxSymbolart.Left + Hauptfenster.LabelSymbolartLeer.Left, Hauptfenster.Top + Hauptfenster.GroupBoxSymbolart.Top + Hauptfenster.LabelSymbolartLeer.Top + Hauptfenster.ToolStrip1.Height + SystemInformation.CaptionHeight)
        If SyNrManuell(Symbolnummer) > -1 Then
            Label1.Text = "aktuelle Symbolnummer:" + SyNrManuell(Symbolnummer).ToString
        Else
            Label1.Text = "aktuelle Symbolnummer: keine"
        End If


        ' The list is rebuilt on every load, so it reflects numbers assigned since the dialog was
        ' last opened.
        Suche_mögliche_Symbolnummern()

        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Only slots 1 to 64 are scanned. This includes the current entry's own slot, so its present
    ''' number is never offered again.
    ''' </summary>
    Private Function Nummer_Exist(nr As Integer) As Boolean
        For u = 1 To 64
            If SyNrManuell(u) = nr Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub Suche_mögliche_Symbolnummern()
        ListBox1.Items.Clear()

        ' Select Case takes the first range that contains t, and t is listed only if that range
        ' belongs to the current type. Types 1 and 8 share one set, as do types 4 and 5. Numbers
        ' in no range, such as 141 or 300, never appear.
        For t = 0 To 1379
            If Nummer_Exist(t) = False Then
                Select Case t
                    Case 96 To 139, 143, 147, 151, 156 To 163, 468 To 587, 852 To 947
                        If Symboltyp(Symbolnummer) = 0 Then
                            ListBox1.Items.Add(t.ToString)
                        End If
                    Case 68 To 69, 72 To 93, 388 To 393, 396 To 421, 428 To 467, 788 To 851, 948 To 1091
                        If (Symboltyp(Symbolnummer) = 1 Or Symboltyp(Symbolnummer) = 8) Then
                            ListBox1.Items.Add(t.ToString)
                        End If
                    Case 8 To 23, 44 To 61, 164 To 195, 256 To 299, 301 To 345, 356 To 363, 660 To 755
                        If Symboltyp(Symbolnummer) = 2 Then
                            ListBox1.Items.Add(t.ToString)
                        End If
                    Case 28 To 43, 196 To 227, 364 To 387, 756 To 787, 1164 To 1235
                        If Symboltyp(Symbolnummer) = 3 Then
                            ListBox1.Items.Add(t.ToString)
                        End If
                    Case 228 To 243, 604 To 627, 1236 To 1307
                        If Symboltyp(Symbolnummer) = 7 Then
                            ListBox1.Items.Add(t.ToString)
                        End If
                    Case 62 To 67, 94 To 95, 244 To 255, 628 To 659
                        If Symboltyp(Symbolnummer) = 6 Then
                            ListBox1.Items.Add(t.ToString)
                        End If
                    Case 0 To 7, 588 To 595, 1092 To 1139
                        If (Symboltyp(Symbolnummer) = 4 Or Symboltyp(Symbolnummer) = 5) Then
                            ListBox1.Items.Add(t.ToString)
                        End If
                    Case 140, 142, 145, 148, 150
                        If Symboltyp(Symbolnummer) = 10 Then
                            ListBox1.Items.Add(t.ToString)
                        End If
                End Select
            End If
        Next
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Flipping visibility on every tick makes Panel1 blink.
        Panel1.Visible = Not (Panel1.Visible)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' The flag is raised only when there was a number to remove.
        If SyNrManuell(Symbolnummer) > -1 Then
            ChangeSymbol = True
        End If
        SyNrManuell(Symbolnummer) = -1
        Me.Close()
    End Sub
End Class
