<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NeuesTemplateDimension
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
        Me.NumericUpDown_X = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NumericUpDown_Y = New System.Windows.Forms.NumericUpDown()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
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
        Me.Label1.Text = "Breite (X):"
        '
        'NumericUpDown_X
        '
        Me.NumericUpDown_X.Location = New System.Drawing.Point(100, 10)
        Me.NumericUpDown_X.Name = "NumericUpDown_X"
        Me.NumericUpDown_X.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown_X.TabIndex = 1
        Me.NumericUpDown_X.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_X.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Höhe (Y):"
        '
        'NumericUpDown_Y
        '
        Me.NumericUpDown_Y.Location = New System.Drawing.Point(100, 36)
        Me.NumericUpDown_Y.Name = "NumericUpDown_Y"
        Me.NumericUpDown_Y.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown_Y.TabIndex = 3
        Me.NumericUpDown_Y.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Y.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(10, 66)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(80, 27)
        Me.Button_OK.TabIndex = 4
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(100, 66)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(80, 27)
        Me.Button_Abbrechen.TabIndex = 5
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        Me.Button_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'NeuesTemplateDimension
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(200, 100)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NumericUpDown_X)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NumericUpDown_Y)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.AcceptButton = Me.Button_OK
        Me.CancelButton = Me.Button_Abbrechen
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "NeuesTemplateDimension"
        Me.ShowInTaskbar = False
        Me.Text = "Dimension der Symbolgruppe"
        CType(Me.NumericUpDown_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Y, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents NumericUpDown_X As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents NumericUpDown_Y As NumericUpDown
    Friend WithEvents Button_OK As Button
    Friend WithEvents Button_Abbrechen As Button
End Class
