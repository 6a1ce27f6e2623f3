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

End Class
