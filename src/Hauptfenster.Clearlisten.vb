' Clears entries from a user symbol table shown in the main window. Two grids, free and occupied
' symbols, are filled with 16x16 previews cut from a sprite sheet, and the user ticks rows in
' them. On confirmation the table is backed up, the ticked symbols are deleted, a history file is
' written and the lists are rebuilt. LeereSymboleClear and BelegteSymboleClear store each preview,
' type and image choice into TabSymbole, but add a grid row only when the filters allow it. A
' separate toolbar action moves the whole template folder to the recycle bin.
Option Explicit On
Option Infer Off

Imports System.Drawing.Text
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataGridView

Imports System.IO

Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

#Region "Symbole Löschen ... "

#Region "Löschen aller Symbole einer Symboltabelle"
    ''' <summary>
    ''' The confirmation names the symbol table from the template's Einstellungen/Symbolname entry
    ''' and shows its path. No is the default button, so pressing Enter cancels. SymboleNeu runs
    ''' before the folder is removed.
    ''' </summary>
    Private Sub TS_Button_Löschen_Click(sender As Object, e As EventArgs) Handles TS_Button_Löschen.Click

        ' The folder is taken from LetzteVorlage before anything else runs, so the delete targets
        ' the template's folder as it was when the button was clicked.
        Dim Ordner As String = Path.GetDirectoryName(LetzteVorlage)

        If MessageBox.Show(Me, Clear_1 + " '" + XMLRead(LetzteVorlage, "Einstellungen", "Symbolname", "") + "'" + vbNewLine + Clear_2 + vbNewLine + vbNewLine + LetzteVorlage, TE_Programname, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, Windows.Forms.MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
        Cursor = Cursors.WaitCursor
        SymboleNeu()
        ' This removes the whole folder that holds LetzteVorlage, not just the file, and sends it
        ' to the recycle bin. If the user cancels the shell dialog, the folder stays.
        My.Computer.FileSystem.DeleteDirectory(Ordner, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.DoNothing)
        Refresh_LastFiles()
        Cursor = Cursors.Default
    End Sub
#End Region

    ''' <summary>
    ''' Builds the preview for symbol nr and records it in TabSymbole for every nr. It adds a row to
    ''' DGV_freieSymbole only when nr is not a reserved number and passes both filters. bildnr 0
    ''' takes the slow frame and 1 the fast frame; any other value leaves a blank tile in the
    ''' background colour.
    ''' </summary>
    Private Sub LeereSymboleClear(nr As Integer, na As String, bildnr As Integer, ty As String, syty As Integer)

        Dim NewImg As New Bitmap(16, 16)
        Using QuellGraphic As Graphics = Graphics.FromImage(NewImg)
            QuellGraphic.Clear(ColorTranslator.FromHtml(FarbenHex(138)))
            Dim x, y1, y2 As Integer
            ' The sprite sheet is a grid of 17-pixel cells with a 1-pixel offset, and the fast
            ' frame sits one cell below the slow one. Example: xMatrix 2 and yMatrix 3 give x 35,
            ' slow y 52, fast y 69.
            x = Matrix(nr).xMatrix * 17 + 1
            y1 = Matrix(nr).yMatrix * 17 + 1
            y2 = Matrix(nr).yMatrix * 17 + 18
            Dim QuellRechteckLangsam As New Rectangle(x, y1, 16, 16)
            Dim QuellRechteckSchnell As New Rectangle(x, y2, 16, 16)
            Dim ZielRechteck As New Rectangle(0, 0, 16, 16)
            Select Case bildnr
                Case 0
                    QuellGraphic.DrawImage(SymQuellBmp, ZielRechteck, QuellRechteckLangsam, GraphicsUnit.Pixel)
                Case 1
                    QuellGraphic.DrawImage(SymQuellBmp, ZielRechteck, QuellRechteckSchnell, GraphicsUnit.Pixel)
            End Select
        End Using

        ' TabSymbole is updated before any filtering, so hidden or reserved numbers still get
        ' their image and type.
        TabSymbole.Typ(nr) = syty
        TabSymbole.ViewImage(nr) = bildnr
        TabSymbole.Image(nr) = NewImg

        ' These numbers have empty cases, so they never appear in the grid.
        Select Case nr
            Case 140 To 142
            Case 144 To 146
            Case 148 To 150
            Case 152 To 155
            Case 300

            Case Else
                ' Outside expert mode both filters are forced on, so symbols used in the project
                ' and all numbers below 364 are hidden whatever the checkboxes say.
                If (CheckBox_verwendeteSymbole.Checked Or Not Expertenmodus) And SymboleImProjekt(nr) Then Exit Sub
                If (CheckBox_elementareSymbole.Checked Or Not Expertenmodus) And nr < 364 Then Exit Sub

                ' x is the row count before Rows.Add, taken as the index the appended row
                ' receives.
                Dim x As Integer = DGV_freieSymbole.RowCount
                ' Column 0 holds the number as four-digit text, so 7 becomes "0007".
                DGV_freieSymbole.Rows.Add(CUInt(nr).ToString("0000"))
                If SymboleImProjekt(nr) Then
                    DGV_freieSymbole.Rows(x).DefaultCellStyle.ForeColor = Color.Red
                    DGV_freieSymbole.Rows(x).DefaultCellStyle.BackColor = Color.Yellow
                    ' Tooltips go on every column except 5, which holds the type code as text.
                    If Not NoTooltip Then
                        Dim mSt As String = "Symbol wird im Projekt verwendet!"
                        DGV_freieSymbole.Rows(x).Cells(0).ToolTipText = mSt
                        DGV_freieSymbole.Rows(x).Cells(1).ToolTipText = mSt
                        DGV_freieSymbole.Rows(x).Cells(2).ToolTipText = mSt
                        DGV_freieSymbole.Rows(x).Cells(3).ToolTipText = mSt
                        DGV_freieSymbole.Rows(x).Cells(4).ToolTipText = mSt
                        DGV_freieSymbole.Rows(x).Cells(6).ToolTipText = mSt
                    End If
                End If

                DGV_freieSymbole.Rows(x).Height = 20
                DGV_freieSymbole.Rows(x).Cells(1).Value = NewImg
                DGV_freieSymbole.Rows(x).Cells(2).Value = ClearNumber(na)
                DGV_freieSymbole.Rows(x).Cells(3).Value = ty
                ' Both tick boxes start unticked. Columns 4 and 6 are the two exclusive choices
                ' kept apart in DGV_freieSymbole_CellMouseClick.
                DGV_freieSymbole.Rows(x).Cells(4).Value = False
                DGV_freieSymbole.Rows(x).Cells(5).Value = CStr(syty)
                DGV_freieSymbole.Rows(x).Cells(6).Value = False
        End Select
    End Sub

    ''' <summary>
    ''' Does the same preview, TabSymbole update, reserved numbers and filters as LeereSymboleClear,
    ''' but adds rows to DGV_belegteSymbole, which has no column 6. Here the used-symbol tooltips
    ''' are set regardless of NoTooltip.
    ''' </summary>
    Private Sub BelegteSymboleClear(nr As Integer, na As String, bildnr As Integer, ty As String, syty As Integer)

        Dim NewImg As New Bitmap(16, 16)
        Using QuellGraphic As Graphics = Graphics.FromImage(NewImg)
            QuellGraphic.Clear(ColorTranslator.FromHtml(FarbenHex(138)))
            Dim x, y1, y2 As Integer
            x = Matrix(nr).xMatrix * 17 + 1
            y1 = Matrix(nr).yMatrix * 17 + 1
            y2 = Matrix(nr).yMatrix * 17 + 18
            Dim QuellRechteckLangsam As New Rectangle(x, y1, 16, 16)
            Dim QuellRechteckSchnell As New Rectangle(x, y2, 16, 16)
            Dim ZielRechteck As New Rectangle(0, 0, 16, 16)
            Select Case bildnr
                Case 0
                    QuellGraphic.DrawImage(SymQuellBmp, ZielRechteck, QuellRechteckLangsam, GraphicsUnit.Pixel)
                Case 1
                    QuellGraphic.DrawImage(SymQuellBmp, ZielRechteck, QuellRechteckSchnell, GraphicsUnit.Pixel)
            End Select
        End Using

        TabSymbole.Typ(nr) = syty
        TabSymbole.ViewImage(nr) = bildnr
        TabSymbole.Image(nr) = NewImg

        Select Case nr
            Case 140 To 142
            Case 144 To 146
            Case 148 To 150
            Case 152 To 155
            Case 300

            Case Else
                If (CheckBox_verwendeteSymbole.Checked Or Not Expertenmodus) And SymboleImProjekt(nr) Then Exit Sub
                If (CheckBox_elementareSymbole.Checked Or Not Expertenmodus) And nr < 364 Then Exit Sub

                Dim x As Integer = DGV_belegteSymbole.RowCount
                DGV_belegteSymbole.Rows.Add(CUInt(nr).ToString("0000"))
                If SymboleImProjekt(nr) Then
                    Dim mSt As String = "Symbol wird im Projekt verwendet!"
                    DGV_belegteSymbole.Rows(x).Cells(0).ToolTipText = mSt
                    DGV_belegteSymbole.Rows(x).Cells(1).ToolTipText = mSt
                    DGV_belegteSymbole.Rows(x).Cells(2).ToolTipText = mSt
                    DGV_belegteSymbole.Rows(x).Cells(3).ToolTipText = mSt
                    DGV_belegteSymbole.Rows(x).Cells(4).ToolTipText = mSt
                    DGV_belegteSymbole.Rows(x).DefaultCellStyle.ForeColor = Color.Red
                    DGV_belegteSymbole.Rows(x).DefaultCellStyle.BackColor = Color.Yellow
                End If

                DGV_belegteSymbole.Rows(x).Height = 20
                DGV_belegteSymbole.Rows(x).Cells(1).Value = NewImg
                DGV_belegteSymbole.Rows(x).Cells(2).Value = ClearNumber(na)
                DGV_belegteSymbole.Rows(x).Cells(3).Value = ty
                DGV_belegteSymbole.Rows(x).Cells(4).Value = False
                DGV_belegteSymbole.Rows(x).Cells(5).Value = CStr(syty)
        End Select
    End Sub

#Region "User-DataGridViews Zellwerte ändern (Checkboxen)"
    ''' <summary>
    ''' Clicks on the header row (index -1) are ignored. Ticking column 4 clears column 6 on the
    ''' same row and vice versa, so a row never has both set; unticking leaves the other column
    ''' alone. Check_Clear runs after each toggle.
    ''' </summary>
    Private Sub DGV_freieSymbole_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV_freieSymbole.CellMouseClick
        If e.ColumnIndex = 4 And e.RowIndex > -1 Then
            Me.DGV_freieSymbole.Item(e.ColumnIndex, e.RowIndex).Value = Not Me.DGV_freieSymbole.Item(e.ColumnIndex, e.RowIndex).Value
            If Me.DGV_freieSymbole.Item(e.ColumnIndex, e.RowIndex).Value = True Then
                Me.DGV_freieSymbole.Item(e.ColumnIndex + 2, e.RowIndex).Value = False
            End If
            Check_Clear()
        ElseIf e.ColumnIndex = 6 And e.RowIndex > -1 Then
            Me.DGV_freieSymbole.Item(e.ColumnIndex, e.RowIndex).Value = Not Me.DGV_freieSymbole.Item(e.ColumnIndex, e.RowIndex).Value
            If Me.DGV_freieSymbole.Item(e.ColumnIndex, e.RowIndex).Value = True Then
                Me.DGV_freieSymbole.Item(e.ColumnIndex - 2, e.RowIndex).Value = False
            End If
            Check_Clear()
        End If
    End Sub

    ''' <summary>
    ''' This grid offers only the column 4 choice, so there is no second column to keep exclusive.
    ''' </summary>
    Private Sub DGV_belegteSymbole_CellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DGV_belegteSymbole.CellMouseClick
        If e.ColumnIndex = 4 And e.RowIndex > -1 Then
            Me.DGV_belegteSymbole.Item(e.ColumnIndex, e.RowIndex).Value = Not Me.DGV_belegteSymbole.Item(e.ColumnIndex, e.RowIndex).Value
            Check_Clear()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Rebuilds the lists so the changed filter applies, then calls Check_Clear on the new rows.
    ''' </summary>
    Private Sub CheckBox_verwendeteSymbole_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_verwendeteSymbole.CheckedChanged
        Cursor = Cursors.WaitCursor
        Freie_Symbole_ermitteln()
        Check_Clear()
        Cursor = Cursors.Default
    End Sub

    Private Sub CheckBox_elementareSymbole_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_elementareSymbole.CheckedChanged
        Cursor = Cursors.WaitCursor
        Freie_Symbole_ermitteln()
        Check_Clear()
        Cursor = Cursors.Default
    End Sub

#Region "Restore Löschbuttons und Rückgängig machen Löschvorgang"
    ''' <summary>
    ''' Unticks every choice in both grids and resets the clear button image, both flags and this
    ''' button, without rebuilding the lists.
    ''' </summary>
    Private Sub Button_ResetAuswahl_Click(sender As Object, e As EventArgs) Handles Button_ResetAuswahl.Click
        If DGV_freieSymbole.RowCount > 0 Then
            For i As Integer = 0 To DGV_freieSymbole.RowCount - 1
                DGV_freieSymbole(4, i).Value = False
                DGV_freieSymbole(6, i).Value = False
            Next
        End If
        If DGV_belegteSymbole.RowCount > 0 Then
            For i As Integer = 0 To DGV_belegteSymbole.RowCount - 1
                DGV_belegteSymbole(4, i).Value = False
            Next
        End If
        Button_Clear.Image = ImageListClear.Images(0)
        SymClear = False : SymResetFrei = False
        Button_ResetAuswahl.Enabled = False
    End Sub

    ''' <summary>
    ''' Acts only when SymClear or SymResetFrei is set; otherwise it shows MB_Clear6. The form is
    ''' disabled during the run, so the grids cannot change between backup, delete and log.
    ''' </summary>
    Private Sub Button_Clear_Click(sender As Object, e As EventArgs) Handles Button_Clear.Click

        If SymClear Or SymResetFrei Then

            If MessageBox.Show(Me, MB_Clear1 + vbNewLine + MB_Clear2, TE_Programname + " " + MyProgVer.ToString, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then Exit Sub

            Cursor = Cursors.WaitCursor
            ProgressBar2.Visible = True
            Enabled = False
            ' Maximum is 10, while ProgBar2 is called five times in this handler.
            ProgressBar2.Maximum = 10 : ProgressBar2.Value = 0 : ProgBar2()

            ' If a step throws, the form is enabled again before the error is shown.
            Try
                ' Datumcode1 is the current time in the current culture's format. Dateistempel
                ' derives Datumcode2 from it, and Datumcode2 is passed to BackupTabelle and used
                ' in the history file name, which ties the two together.
                Dim Datumcode1 As String = DateTime.Now.ToString
                Dim Datumcode2 As String = Dateistempel(Datumcode1)

                'Backup Tabelle
                BackupTabelle(Datumcode2)
                ' The backup is taken before Symbole_löschen, so the table is saved as it was
                ' before the deletion.
                ProgBar2()

                'Symbole löschen
                Symbole_löschen()
                ProgBar2()

                'Löschverlauf schreiben
                Lösch_Verlauf_schreiben(Datumcode1, Datumcode2)
                ' The history has to be written before Freie_Symbole_ermitteln rebuilds the grids,
                ' because it reads the ticked rows from them.
                ProgBar2()

                Freie_Symbole_ermitteln()
                Check_Clear()
                ProgBar2()
            Finally
                Enabled = True
                ProgressBar2.Visible = False
                Cursor = Cursors.Default
            End Try

        Else
            MessageBox.Show(Me, MB_Clear6, TE_Programname + " " + MyProgVer.ToString, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Writes a .VSL history file in Verlaufordner named SGE_Clear_ plus the stamp, under the
    ''' section Symbolpfad of the selected user table. The file holds a Time key and one key per
    ''' ticked row, mapping the four-digit number to the name from column 2.
    ''' </summary>
    Private Sub Lösch_Verlauf_schreiben(datum1 As String, datum2 As String)
        Dim rWert As Integer
        Dim Verzeichnis As String = Backslash(Verlaufordner, True) + "SGE_Clear_" + datum2 + ".VSL"
        XMLCreate(Verzeichnis)
        ' Symbolpfad is indexed one above the combo box position, hence the +1.
        XMLWrite(Verzeichnis, Symbolpfad(CB_Usertabellen.SelectedIndex + 1), "Time", datum1)

        If DGV_belegteSymbole.RowCount > 0 Then
            For i As Integer = 0 To DGV_belegteSymbole.RowCount - 1
                If Me.DGV_belegteSymbole.Item(4, i).Value = True Then
                    ' Column 0 holds text such as "0007". CInt parses it to 7 and the format
                    ' restores "0007", so the key matches the grid label.
                    rWert = CInt(DGV_belegteSymbole.Rows(i).Cells(0).Value)
                    Dim re, sn As String
                    re = CStr(DGV_belegteSymbole.Rows(i).Cells(2).Value)
                    sn = CUInt(rWert).ToString("0000")
                    XMLWrite(Verzeichnis, Symbolpfad(CB_Usertabellen.SelectedIndex + 1), sn, re)
                End If
            Next
        End If

        If DGV_freieSymbole.RowCount > 0 Then
            For i As Integer = 0 To DGV_freieSymbole.RowCount - 1
                ' In the free list a row counts if either column 4 or column 6 is ticked, and both
                ' choices are logged the same way.
                If DGV_freieSymbole.Rows(i).Cells(4).Value = True Or DGV_freieSymbole.Rows(i).Cells(6).Value = True Then
                    rWert = CInt(DGV_freieSymbole.Rows(i).Cells(0).Value)
                    Dim re, sn As String
                    re = CStr(DGV_freieSymbole.Rows(i).Cells(2).Value)
                    sn = CUInt(rWert).ToString("0000")
                    XMLWrite(Verzeichnis, Symbolpfad(CB_Usertabellen.SelectedIndex + 1), sn, re)
                End If
            Next
        End If
    End Sub
#End Region

End Class
