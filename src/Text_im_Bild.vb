''' <summary>
''' Bearbeitet Text TextBildNummer (1 bis 4): Text, Schrift, Größe, Stil, Farbe, Winkel und Position
''' (in der 28er Symbolgröße), die Text1_zu_Bild1 … Text4_zu_Bild4 zeichnen.
''' </summary>
Public Class Text_im_Bild

    ''' <summary>
    ''' Colour picked in this dialog; it reaches the text's stored colour only through
    ''' Abgleichen(True), so closing without OK leaves the stored colour as it was.
    ''' </summary>
    Private Farbe As Color

    Private Sub Text_im_Bild_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = "Text " & TextBildNummer.ToString & " im Bild"
        ComboBox_Schrift.Items.Clear()
        For Each Familie As FontFamily In FontFamily.Families
            ComboBox_Schrift.Items.Add(Familie.Name)
        Next
        ' Shows the stored values of the chosen text; nothing is written back until OK.
        Abgleichen(False)
    End Sub

    ''' <summary>
    ''' Picks the value set of text 1 to 4 by TextBildNummer and passes it ByRef to the overload
    ''' below, so one body both shows and stores; a number outside 1 to 4 matches no Case and
    ''' changes nothing.
    ''' </summary>
    Private Sub Abgleichen(ByVal Schreiben As Boolean)
        Select Case TextBildNummer
            Case 1 : Abgleichen(Schreiben, Text1, Textfontname1, Textgröße1, Textfett1, Textkursiv1, Textunterstrichen1, Textdurchgestrichen1, Textfarbe1, Textwinkel1, Textposition1_X, Textposition1_Y)
            Case 2 : Abgleichen(Schreiben, Text2, Textfontname2, Textgröße2, Textfett2, Textkursiv2, Textunterstrichen2, Textdurchgestrichen2, Textfarbe2, Textwinkel2, Textposition2_X, Textposition2_Y)
            Case 3 : Abgleichen(Schreiben, Text3, Textfontname3, Textgröße3, Textfett3, Textkursiv3, Textunterstrichen3, Textdurchgestrichen3, Textfarbe3, Textwinkel3, Textposition3_X, Textposition3_Y)
            Case 4 : Abgleichen(Schreiben, Text4, Textfontname4, Textgröße4, Textfett4, Textkursiv4, Textunterstrichen4, Textdurchgestrichen4, Textfarbe4, Textwinkel4, Textposition4_X, Textposition4_Y)
        End Select
    End Sub

    ''' <summary>Schreibt die Felder des Dialogs in die Werte eines Textes (Schreiben) oder zeigt sie an.</summary>
    Private Sub Abgleichen(ByVal Schreiben As Boolean, ByRef Inhalt As String, ByRef Fontname As String, ByRef Größe As Single, ByRef Fett As Boolean,
                           ByRef Kursiv As Boolean, ByRef Unterstrichen As Boolean, ByRef Durchgestrichen As Boolean, ByRef Textfarbe As Color,
                           ByRef Winkel As Single, ByRef X As Single, ByRef Y As Single)
        If Schreiben Then
            Inhalt = TextBox_Text.Text : Fontname = ComboBox_Schrift.Text : Größe = Eingabe(NumericUpDown_Größe)
            Fett = CheckBox_Fett.Checked : Kursiv = CheckBox_Kursiv.Checked
            Unterstrichen = CheckBox_Unterstrichen.Checked : Durchgestrichen = CheckBox_Durchgestrichen.Checked
            Textfarbe = Farbe : Winkel = Eingabe(NumericUpDown_Winkel) : X = Eingabe(NumericUpDown_X) : Y = Eingabe(NumericUpDown_Y)
        Else
            ' The shown size is held to 12 through 50, e.g. a stored 8 appears as 12 and is stored
            ' as 12 on OK; angle and position are passed on unclamped.
            TextBox_Text.Text = Inhalt : ComboBox_Schrift.Text = Fontname : NumericUpDown_Größe.Value = CDec(Math.Max(12, Math.Min(50, Größe)))
            CheckBox_Fett.Checked = Fett : CheckBox_Kursiv.Checked = Kursiv
            CheckBox_Unterstrichen.Checked = Unterstrichen : CheckBox_Durchgestrichen.Checked = Durchgestrichen
            ' Farbe is preset from the stored colour so that OK without using the colour dialog
            ' writes the same colour back.
            Farbe = Textfarbe : Button_Farbe.BackColor = Farbe
            NumericUpDown_Winkel.Value = CDec(Winkel) : NumericUpDown_X.Value = CDec(X) : NumericUpDown_Y.Value = CDec(Y)
        End If
    End Sub

    Private Sub Button_Farbe_Click(sender As Object, e As EventArgs) Handles Button_Farbe.Click
        ColorDialog1.Color = Farbe
        ' Only OK in the colour dialog replaces Farbe; cancelling keeps the previous colour.
        If ColorDialog1.ShowDialog(Me) = DialogResult.OK Then
            Farbe = ColorDialog1.Color
            Button_Farbe.BackColor = Farbe
        End If
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' A font name the system lacks stops here with a message; the dialog stays open and none
        ' of the text's values change.
        If Not Hauptfenster.SystemFontExists(ComboBox_Schrift.Text) Then
            MessageBox.Show(Me, MB_kein_TTFont, TE_Programname, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Abgleichen(True)
        ' ChangeSymbol is raised only on this path, after the values are stored.
        ChangeSymbol = True
        DialogResult = DialogResult.OK
    End Sub

End Class
