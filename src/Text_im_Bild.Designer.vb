<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Text_im_Bild
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_Text = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_Schrift = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Größe = New System.Windows.Forms.NumericUpDown()
        Me.Button_Farbe = New System.Windows.Forms.Button()
        Me.CheckBox_Fett = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Kursiv = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Unterstrichen = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Durchgestrichen = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Winkel = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumericUpDown_X = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Y = New System.Windows.Forms.NumericUpDown()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        CType(Me.NumericUpDown_Größe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Winkel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Text:"
        '
        'TextBox_Text
        '
        Me.TextBox_Text.Location = New System.Drawing.Point(100, 10)
        Me.TextBox_Text.Name = "TextBox_Text"
        Me.TextBox_Text.Size = New System.Drawing.Size(220, 20)
        Me.TextBox_Text.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Schriftart:"
        '
        'ComboBox_Schrift
        '
        Me.ComboBox_Schrift.Location = New System.Drawing.Point(100, 36)
        Me.ComboBox_Schrift.Name = "ComboBox_Schrift"
        Me.ComboBox_Schrift.Size = New System.Drawing.Size(220, 21)
        Me.ComboBox_Schrift.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Größe:"
        '
        'NumericUpDown_Größe
        '
        Me.NumericUpDown_Größe.Location = New System.Drawing.Point(100, 62)
        Me.NumericUpDown_Größe.Name = "NumericUpDown_Größe"
        Me.NumericUpDown_Größe.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown_Größe.TabIndex = 5
        Me.NumericUpDown_Größe.Minimum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NumericUpDown_Größe.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Button_Farbe
        '
        Me.Button_Farbe.Location = New System.Drawing.Point(180, 60)
        Me.Button_Farbe.Name = "Button_Farbe"
        Me.Button_Farbe.Size = New System.Drawing.Size(140, 25)
        Me.Button_Farbe.TabIndex = 6
        Me.Button_Farbe.Text = "Farbe …"
        Me.Button_Farbe.UseVisualStyleBackColor = True
        '
        'CheckBox_Fett
        '
        Me.CheckBox_Fett.Location = New System.Drawing.Point(10, 90)
        Me.CheckBox_Fett.Name = "CheckBox_Fett"
        Me.CheckBox_Fett.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_Fett.TabIndex = 7
        Me.CheckBox_Fett.Text = "fett"
        Me.CheckBox_Fett.UseVisualStyleBackColor = True
        '
        'CheckBox_Kursiv
        '
        Me.CheckBox_Kursiv.Location = New System.Drawing.Point(85, 90)
        Me.CheckBox_Kursiv.Name = "CheckBox_Kursiv"
        Me.CheckBox_Kursiv.Size = New System.Drawing.Size(70, 20)
        Me.CheckBox_Kursiv.TabIndex = 8
        Me.CheckBox_Kursiv.Text = "kursiv"
        Me.CheckBox_Kursiv.UseVisualStyleBackColor = True
        '
        'CheckBox_Unterstrichen
        '
        Me.CheckBox_Unterstrichen.Location = New System.Drawing.Point(160, 90)
        Me.CheckBox_Unterstrichen.Name = "CheckBox_Unterstrichen"
        Me.CheckBox_Unterstrichen.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox_Unterstrichen.TabIndex = 9
        Me.CheckBox_Unterstrichen.Text = "unterstrichen"
        Me.CheckBox_Unterstrichen.UseVisualStyleBackColor = True
        '
        'CheckBox_Durchgestrichen
        '
        Me.CheckBox_Durchgestrichen.Location = New System.Drawing.Point(10, 114)
        Me.CheckBox_Durchgestrichen.Name = "CheckBox_Durchgestrichen"
        Me.CheckBox_Durchgestrichen.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox_Durchgestrichen.TabIndex = 10
        Me.CheckBox_Durchgestrichen.Text = "durchgestrichen"
        Me.CheckBox_Durchgestrichen.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 142)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 20)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Winkel (°):"
        '
        'NumericUpDown_Winkel
        '
        Me.NumericUpDown_Winkel.Location = New System.Drawing.Point(100, 140)
        Me.NumericUpDown_Winkel.Name = "NumericUpDown_Winkel"
        Me.NumericUpDown_Winkel.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown_Winkel.TabIndex = 12
        Me.NumericUpDown_Winkel.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NumericUpDown_Winkel.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 168)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 20)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Position X:"
        '
        'NumericUpDown_X
        '
        Me.NumericUpDown_X.Location = New System.Drawing.Point(100, 166)
        Me.NumericUpDown_X.Name = "NumericUpDown_X"
        Me.NumericUpDown_X.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown_X.TabIndex = 14
        Me.NumericUpDown_X.Minimum = New Decimal(New Integer() {224, 0, 0, -2147483648})
        Me.NumericUpDown_X.Maximum = New Decimal(New Integer() {224, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(170, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 20)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Position Y:"
        '
        'NumericUpDown_Y
        '
        Me.NumericUpDown_Y.Location = New System.Drawing.Point(260, 166)
        Me.NumericUpDown_Y.Name = "NumericUpDown_Y"
        Me.NumericUpDown_Y.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown_Y.TabIndex = 16
        Me.NumericUpDown_Y.Minimum = New Decimal(New Integer() {224, 0, 0, -2147483648})
        Me.NumericUpDown_Y.Maximum = New Decimal(New Integer() {224, 0, 0, 0})
        '
        'ColorDialog1
        '
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(150, 222)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(80, 27)
        Me.Button_OK.TabIndex = 18
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(240, 222)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(80, 27)
        Me.Button_Abbrechen.TabIndex = 19
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        Me.Button_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'Text_im_Bild
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(330, 260)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_Text)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox_Schrift)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.NumericUpDown_Größe)
        Me.Controls.Add(Me.Button_Farbe)
        Me.Controls.Add(Me.CheckBox_Fett)
        Me.Controls.Add(Me.CheckBox_Kursiv)
        Me.Controls.Add(Me.CheckBox_Unterstrichen)
        Me.Controls.Add(Me.CheckBox_Durchgestrichen)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NumericUpDown_Winkel)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.NumericUpDown_X)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.NumericUpDown_Y)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.AcceptButton = Me.Button_OK
        Me.CancelButton = Me.Button_Abbrechen
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Text_im_Bild"
        Me.ShowInTaskbar = False
        Me.Text = "Text im Bild"
        CType(Me.NumericUpDown_Größe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Winkel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Y, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox_Text As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ComboBox_Schrift As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents NumericUpDown_Größe As NumericUpDown
    Friend WithEvents Button_Farbe As Button
    Friend WithEvents CheckBox_Fett As CheckBox
    Friend WithEvents CheckBox_Kursiv As CheckBox
    Friend WithEvents CheckBox_Unterstrichen As CheckBox
    Friend WithEvents CheckBox_Durchgestrichen As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents NumericUpDown_Winkel As NumericUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents NumericUpDown_X As NumericUpDown
    Friend WithEvents Label6 As Label
    Friend WithEvents NumericUpDown_Y As NumericUpDown
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents Button_OK As Button
    Friend WithEvents Button_Abbrechen As Button
End Class
