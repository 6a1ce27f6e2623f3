''' <summary>Fragt die Dimension einer Symbolgruppe ab; ein und aus über XAusdehnung und YAusdehnung.</summary>
Public Class NeuesTemplateDimension

    Private Sub NeuesTemplateDimension_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        NumericUpDown_X.Value = XAusdehnung
        NumericUpDown_Y.Value = YAusdehnung
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        XAusdehnung = Eingabe(NumericUpDown_X)
        YAusdehnung = Eingabe(NumericUpDown_Y)
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>Wert des Feldes mit dem eingetippten Text, auch wenn das Feld nicht verlassen wurde.</summary>
    Private Function Eingabe(ByVal Feld As NumericUpDown) As Integer
        Feld.Value = Math.Max(Feld.Minimum, Math.Min(Feld.Maximum, CDec(Val(Feld.Text))))
        Return CInt(Feld.Value)
    End Function

End Class
