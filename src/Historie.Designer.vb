<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Historie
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
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Historie))
        Me.Button_Beenden = New System.Windows.Forms.Button()
        Me.Button_Auswahl = New System.Windows.Forms.Button()
        Me.DGV_Verlauf = New System.Windows.Forms.DataGridView()
        Me.Spalte0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Spalte1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Spalte2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Spalte3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Spalte4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DGV_Verlauf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_Beenden
        '
        Me.Button_Beenden.Location = New System.Drawing.Point(597, 261)
        Me.Button_Beenden.Name = "Button_Beenden"
        Me.Button_Beenden.Size = New System.Drawing.Size(98, 27)
        Me.Button_Beenden.TabIndex = 16
        Me.Button_Beenden.Text = "Beenden"
        Me.Button_Beenden.UseVisualStyleBackColor = True
        '
        'Button_Auswahl
        '
        Me.Button_Auswahl.Location = New System.Drawing.Point(439, 261)
        Me.Button_Auswahl.Name = "Button_Auswahl"
        Me.Button_Auswahl.Size = New System.Drawing.Size(106, 27)
        Me.Button_Auswahl.TabIndex = 15
        Me.Button_Auswahl.Text = "Auswahl löschen"
        Me.Button_Auswahl.UseVisualStyleBackColor = True
        '
        'DGV_Verlauf
        '
        Me.DGV_Verlauf.AllowUserToAddRows = False
        Me.DGV_Verlauf.AllowUserToDeleteRows = False
        Me.DGV_Verlauf.AllowUserToResizeColumns = False
        Me.DGV_Verlauf.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        Me.DGV_Verlauf.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_Verlauf.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV_Verlauf.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Verlauf.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Spalte0, Me.Spalte1, Me.Spalte2, Me.Spalte3, Me.Spalte4, Me.Column1, Me.Column2})
        Me.DGV_Verlauf.EnableHeadersVisualStyles = False
        Me.DGV_Verlauf.Location = New System.Drawing.Point(12, 15)
        Me.DGV_Verlauf.MultiSelect = False
        Me.DGV_Verlauf.Name = "DGV_Verlauf"
        Me.DGV_Verlauf.ReadOnly = True
        Me.DGV_Verlauf.RowHeadersVisible = False
        Me.DGV_Verlauf.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DGV_Verlauf.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Verlauf.Size = New System.Drawing.Size(683, 231)
        Me.DGV_Verlauf.TabIndex = 10
        '
        'Spalte0
        '
        Me.Spalte0.HeaderText = "übertragene Symbolgruppe / gelöschte Symbole"
        Me.Spalte0.Name = "Spalte0"
        Me.Spalte0.ReadOnly = True
        Me.Spalte0.Width = 280
        '
        'Spalte1
        '
        Me.Spalte1.HeaderText = "Datum / Zeit"
        Me.Spalte1.Name = "Spalte1"
        Me.Spalte1.ReadOnly = True
        Me.Spalte1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Spalte1.Width = 110
        '
        'Spalte2
        '
        Me.Spalte2.HeaderText = "Symboltabelle"
        Me.Spalte2.Name = "Spalte2"
        Me.Spalte2.ReadOnly = True
        Me.Spalte2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Spalte3
        '
        Me.Spalte3.HeaderText = "Win-Digipet Verzeichnis"
        Me.Spalte3.Name = "Spalte3"
        Me.Spalte3.ReadOnly = True
        Me.Spalte3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Spalte3.Width = 120
        '
        'Spalte4
        '
        Me.Spalte4.HeaderText = "Verweis löschen"
        Me.Spalte4.Name = "Spalte4"
        Me.Spalte4.ReadOnly = True
        Me.Spalte4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Spalte4.Width = 50
        '
        'Column1
        '
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Visible = False
        '
        'Column2
        '
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Visible = False
        '
        'Historie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(705, 299)
        Me.Controls.Add(Me.Button_Beenden)
        Me.Controls.Add(Me.DGV_Verlauf)
        Me.Controls.Add(Me.Button_Auswahl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Historie"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Historie"
        CType(Me.DGV_Verlauf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_Beenden As Button
    Friend WithEvents Button_Auswahl As Button
    Friend WithEvents DGV_Verlauf As DataGridView
    Friend WithEvents Spalte0 As DataGridViewTextBoxColumn
    Friend WithEvents Spalte1 As DataGridViewTextBoxColumn
    Friend WithEvents Spalte2 As DataGridViewTextBoxColumn
    Friend WithEvents Spalte3 As DataGridViewTextBoxColumn
    Friend WithEvents Spalte4 As DataGridViewCheckBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
End Class
