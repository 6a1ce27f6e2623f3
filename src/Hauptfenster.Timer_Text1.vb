' Partial form code that watches whether an external tool storage program is running and renders
' the first text layer of a symbol into five preview boxes. Timer1 polls IsAppRunning and uses
' wdpAktiv to act only when the run state changes. On start it warns and starts Timer2, which
' cycles the warning label's colour. On stop it halts Timer2 and recomputes the symbol grids.
' Text1_zu_Bild1 reads the shared Text*1 settings and draws that text, rotated about its anchor
' point, over the image each of PBoxMA1_28, _24, _20, _16 and _12 already shows.
Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

    'Variable zum Aktivieren des Werkzeugspeicher-Timers
    ''' <summary>
    ''' Polls whether the tool storage program runs and reacts only when that state changes: on
    ''' start it warns once, on close it rebuilds the symbol lists.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick

        ' Each tick compares the current run state with wdpAktiv, and both branches exit early
        ' when it has not changed, so the warning and the rebuild each happen once per transition
        ' rather than on every tick.
        If IsAppRunning() = True Then
            If wdpAktiv = True Then Exit Sub
            ' Polling pauses while the modal dialog below is open, so the tool program closing
            ' during that time is only handled after the user answers; wdpAktiv is set before the
            ' dialog, so later ticks fall into the early exit.
            Timer1.Enabled = False
            wdpAktiv = True
            Menuleiste_Refresh()

            'Symboltemplate im WerkzeugSpeicherProgramm wurde geändert, warnung
            If ChangeTemplate = False Then
                ' Without a changed template only an OK warning is shown; with ChangeTemplate set,
                ' the same text gets two more lines and a Yes/No choice, and only Yes calls
                ' Save_SGTemplate.
                MessageBox.Show(Me, MB_WDPaktiv & vbNewLine & MB_WDPaktiv2 & vbNewLine & MB_WDPaktiv3,
                                TE_Programname,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Exclamation)

            Else
                If MessageBox.Show(Me, MB_WDPaktiv & vbNewLine & MB_WDPaktiv2 & vbNewLine & MB_WDPaktiv3 & vbNewLine & vbNewLine & MB_WDPaktiv4 & vbNewLine & MB_WDPaktiv5,
                                   TE_Programname,
                                   MessageBoxButtons.YesNo,
                                   MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                    Save_SGTemplate()
                End If
            End If


            ' Timer2 starts the blinking only after the dialog has closed, and Timer1 resumes so
            ' the end of the tool program is noticed.
            Timer2.Enabled = True
            Timer1.Enabled = True

        Else    'ENDE WERKZEUGSPEICHER-PROGRAMM WIRD AUSGEFÜHRT

            ' Nothing to undo if the start branch never ran, for example on ticks before the tool
            ' program was ever detected.
            If wdpAktiv = False Then Exit Sub

            ' Stops the colour cycling; the label keeps whichever colour the last Timer2 tick set.
            Timer2.Enabled = False
            wdpAktiv = False

            ' The wait cursor covers the rebuild and is reset only if the calls in between return
            ' normally, since there is no Try/Finally.
            Me.Cursor = Cursors.WaitCursor

            Freie_Symbole_ermitteln()
            Check_Clear()

            ' Forces each of the seven grids to recompute its layout right away instead of waiting
            ' for the next layout pass.
            DGV_freieSymbole.PerformLayout()
            DGV_belegteSymbole.PerformLayout()
            DGV_Group.PerformLayout()
            DGV_Symbolgroup.PerformLayout()
            DGV_Rotation.PerformLayout()
            DGV_Template.PerformLayout()
            DGV_Sondersymbole.PerformLayout()


            Me.Cursor = Cursors.Default

            ' The menu is refreshed after wdpAktiv is cleared, just as the start branch refreshes
            ' after setting it, so the menu sees the new state.
            Menuleiste_Refresh()

        End If

    End Sub

    ''' <summary>
    ''' Steps Warnfarbe through six colours, Red, OrangeRed, Tomato, Coral, Tomato, OrangeRed, so
    ''' repeated ticks fade the label towards Coral and back before restarting at Red.
    ''' </summary>
    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        Select Case Warnfarbe
            Case 0
                TS_Label_Warnung.ForeColor = Color.Red
            Case 1
                TS_Label_Warnung.ForeColor = Color.OrangeRed
            Case 2
                TS_Label_Warnung.ForeColor = Color.Tomato
            Case 3
                TS_Label_Warnung.ForeColor = Color.Coral
            Case 4
                TS_Label_Warnung.ForeColor = Color.Tomato
            Case 5
                TS_Label_Warnung.ForeColor = Color.OrangeRed
        End Select

        ' Wraps after 5, keeping Warnfarbe within 0 to 5; a starting value outside that range
        ' changes no colour on that tick, and one above 5 is reset to 0.
        Warnfarbe += 1
        If Warnfarbe > 5 Then Warnfarbe = 0
    End Sub

    ''' <summary>
    ''' Compares the upper-cased name of each installed font family with the upper-cased argument
    ''' and returns True at the first match, False when none matches, so "arial" and "Arial" count
    ''' as the same family.
    ''' </summary>
    Public Function SystemFontExists(ByVal FontfileName As String) As Boolean
        For fontnr As Integer = 0 To System.Drawing.FontFamily.Families.Length - 1
            ' The trailing = True compares the Boolean result of the first comparison, so the
            ' condition is just the case-insensitive equality.
            If UCase(System.Drawing.FontFamily.Families(fontnr).Name) = UCase(FontfileName) = True Then
                Return True
            End If
        Next
        Return False
    End Function


    ''' <summary>
    ''' Renders Text1 once per preview box. The text is drawn unrotated onto a 500 by 500 scratch
    ''' bitmap, which is then drawn rotated onto a layer the size of the box. That layer is
    ''' composited over the box's current image into a new bitmap that replaces it. Each box must
    ''' already have an image, since DrawImage throws for Nothing.
    ''' </summary>
    Private Sub Text1_zu_Bild1()
        Dim SolidBrush1 As New SolidBrush(Textfarbe1)

        ' Nothing converts to 0, which is FontStyle.Regular, so each set flag adds its style bit
        ' by Or.
        Dim Fontstile As FontStyle = Nothing
        If Textfett1 = True Then
            Fontstile = Fontstile Or FontStyle.Bold
        End If
        If Textunterstrichen1 = True Then
            Fontstile = Fontstile Or FontStyle.Underline
        End If
        If Textdurchgestrichen1 = True Then
            Fontstile = Fontstile Or FontStyle.Strikeout
        End If
        If Textkursiv1 = True Then
            Fontstile = Fontstile Or FontStyle.Italic
        End If



        ' Chooses the table of size reductions by Textgröße1. The ranges share their limits and
        ' the first matching branch wins, so 23 takes Punktweite22 and 25 takes Punktweite24.
        ' Sizes above 50 match no branch, so PunktweiteTemp keeps the table from the previous
        ' call.
        If Textgröße1 < 21 Then
            PunktweiteTemp = Punktweite20
        ElseIf Textgröße1 >= 21 And Textgröße1 <= 23 Then
            PunktweiteTemp = Punktweite22
        ElseIf Textgröße1 >= 23 And Textgröße1 <= 25 Then
            PunktweiteTemp = Punktweite24
        ElseIf Textgröße1 >= 25 And Textgröße1 <= 27 Then
            PunktweiteTemp = Punktweite26
        ElseIf Textgröße1 >= 27 And Textgröße1 <= 29 Then
            PunktweiteTemp = Punktweite28
        ElseIf Textgröße1 >= 29 And Textgröße1 <= 37 Then
            PunktweiteTemp = Punktweite36
        ElseIf Textgröße1 >= 37 And Textgröße1 <= 50 Then
            PunktweiteTemp = Punktweite48


        End If




        Dim myGraphicsFont1 As Font
        Dim myGraphicsFont1b As Font
        Dim myGraphicsFont1c As Font
        Dim myGraphicsFont1d As Font
        Dim myGraphicsFont1e As Font

        ' Indexes 0 to 4 of the chosen table give the reductions for the 28, 24, 20, 16 and 12
        ' boxes in that order; each resulting pixel size must be positive, or the Font constructor
        ' throws an ArgumentException.
        myGraphicsFont1 = New Font(Textfontname1, Textgröße1 - PunktweiteTemp(0), Fontstile, GraphicsUnit.Pixel)
        myGraphicsFont1b = New Font(Textfontname1, Textgröße1 - PunktweiteTemp(1), Fontstile, GraphicsUnit.Pixel)
        myGraphicsFont1c = New Font(Textfontname1, Textgröße1 - PunktweiteTemp(2), Fontstile, GraphicsUnit.Pixel)
        myGraphicsFont1d = New Font(Textfontname1, Textgröße1 - PunktweiteTemp(3), Fontstile, GraphicsUnit.Pixel)
        myGraphicsFont1e = New Font(Textfontname1, Textgröße1 - PunktweiteTemp(4), Fontstile, GraphicsUnit.Pixel)

        ' Each size gets three bitmaps: a 500 by 500 scratch image for the unrotated text, a
        ' box-sized layer for the rotated text, and a box-sized result that becomes the PictureBox
        ' image. Text reaching past 500 pixels of the scratch image is cut off.
        Dim temp1 As New Bitmap(500, 500)
        Dim bitmap28 As New Bitmap(PBoxMA1_28.Width, PBoxMA1_28.Height)
        Dim bitmap28tr As New Bitmap(PBoxMA1_28.Width, PBoxMA1_28.Height)
        Dim gr281a As Drawing.Graphics = Drawing.Graphics.FromImage(temp1)
        Dim gr281 As Drawing.Graphics = Drawing.Graphics.FromImage(bitmap28)
        Dim grtr = Drawing.Graphics.FromImage(bitmap28tr)

        Dim temp2 As New Bitmap(500, 500)
        Dim bitmap24 As New Bitmap(PBoxMA1_24.Width, PBoxMA1_24.Height)
        Dim bitmap24tr As New Bitmap(PBoxMA1_24.Width, PBoxMA1_24.Height)
        Dim gr281a1 As Drawing.Graphics = Drawing.Graphics.FromImage(temp2)
        Dim gr281a2 As Drawing.Graphics = Drawing.Graphics.FromImage(bitmap24)
        Dim grtr2 = Drawing.Graphics.FromImage(bitmap24tr)

        Dim temp3 As New Bitmap(500, 500)
        Dim bitmap20 As New Bitmap(PBoxMA1_20.Width, PBoxMA1_20.Height)
        Dim bitmap20tr As New Bitmap(PBoxMA1_20.Width, PBoxMA1_20.Height)
        Dim gr281a3 As Drawing.Graphics = Drawing.Graphics.FromImage(temp3)
        Dim gr281a4 As Drawing.Graphics = Drawing.Graphics.FromImage(bitmap20)
        Dim grtr3 = Drawing.Graphics.FromImage(bitmap20tr)

        Dim temp4 As New Bitmap(500, 500)
        Dim bitmap16 As New Bitmap(PBoxMA1_16.Width, PBoxMA1_16.Height)
        Dim bitmap16tr As New Bitmap(PBoxMA1_16.Width, PBoxMA1_16.Height)
        Dim gr281a5 As Drawing.Graphics = Drawing.Graphics.FromImage(temp4)
        Dim gr281a6 As Drawing.Graphics = Drawing.Graphics.FromImage(bitmap16)
        Dim grtr4 = Drawing.Graphics.FromImage(bitmap16tr)

        Dim temp5 As New Bitmap(500, 500)
        Dim bitmap12 As New Bitmap(PBoxMA1_12.Width, PBoxMA1_12.Height)
        Dim bitmap12tr As New Bitmap(PBoxMA1_12.Width, PBoxMA1_12.Height)
        Dim gr281a7 As Drawing.Graphics = Drawing.Graphics.FromImage(temp5)
        Dim gr281a8 As Drawing.Graphics = Drawing.Graphics.FromImage(bitmap12)
        Dim grtr5 = Drawing.Graphics.FromImage(bitmap12tr)

        ' Draw a string on the Graphics.
        gr281a.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        gr281a1.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        gr281a3.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        gr281a5.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        gr281a7.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        ' SmoothingMode is set on every graphics, while text anti-aliasing above is set only on
        ' the five scratch graphics, since only they draw strings.
        gr281.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        grtr.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        grtr2.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        grtr3.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        grtr4.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        grtr5.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        gr281a.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        gr281a1.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        gr281a2.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        gr281a3.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        gr281a4.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        gr281a5.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        gr281a6.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        gr281a7.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        gr281a8.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' All fifteen surfaces start fully transparent, so only the text and, later, the copied
        ' box image leave pixels.
        gr281a.Clear(Color.Transparent)
        gr281.Clear(Color.Transparent)
        grtr.Clear(Color.Transparent)
        grtr2.Clear(Color.Transparent)
        grtr3.Clear(Color.Transparent)
        grtr4.Clear(Color.Transparent)
        grtr5.Clear(Color.Transparent)
        gr281a1.Clear(Color.Transparent)
        gr281a2.Clear(Color.Transparent)
        gr281a3.Clear(Color.Transparent)
        gr281a4.Clear(Color.Transparent)
        gr281a5.Clear(Color.Transparent)
        gr281a6.Clear(Color.Transparent)
        gr281a7.Clear(Color.Transparent)
        gr281a8.Clear(Color.Transparent)

        gr281a.DrawString(Text1, myGraphicsFont1, SolidBrush1, Textposition1_X, Textposition1_Y)
        ' Textposition1_X and _Y are given for the 28 box and scaled by size/28 for the others; /
        ' is floating division in Visual Basic, so X = 14 gives 12 for the 24 box and 6 for the 12
        ' box without truncation.
        gr281a1.DrawString(Text1, myGraphicsFont1b, SolidBrush1, Textposition1_X / 28 * 24, Textposition1_Y / 28 * 24)
        gr281a3.DrawString(Text1, myGraphicsFont1c, SolidBrush1, Textposition1_X / 28 * 20, Textposition1_Y / 28 * 20)
        gr281a5.DrawString(Text1, myGraphicsFont1d, SolidBrush1, Textposition1_X / 28 * 16, Textposition1_Y / 28 * 16)
        gr281a7.DrawString(Text1, myGraphicsFont1e, SolidBrush1, Textposition1_X / 28 * 12, Textposition1_Y / 28 * 12)

        ' Translate to the text anchor, rotate, translate back, so the scratch image turns about
        ' the point where the text was drawn. The angle is negated because GDI+ rotates clockwise
        ' for positive degrees on screen, so a positive Textwinkel1 turns the text
        ' counter-clockwise.
        gr281.TranslateTransform(Textposition1_X, Textposition1_Y)
        gr281.RotateTransform(Textwinkel1 * -1)

        gr281.TranslateTransform(0 - Textposition1_X, 0 - Textposition1_Y)
        gr281.DrawImage(temp1, New Point(0, 0))

        ' Same rotation about the anchor scaled for the 24 box; the next three blocks repeat it
        ' with factors 20, 16 and 12 over 28.
        gr281a2.TranslateTransform(Textposition1_X / 28 * 24, Textposition1_Y / 28 * 24)
        gr281a2.RotateTransform(Textwinkel1 * -1)
        gr281a2.TranslateTransform(0 - Textposition1_X / 28 * 24, 0 - Textposition1_Y / 28 * 24)
        gr281a2.DrawImage(temp2, New Point(0, 0))

        gr281a4.TranslateTransform(Textposition1_X / 28 * 20, Textposition1_Y / 28 * 20)
        gr281a4.RotateTransform(Textwinkel1 * -1)
        gr281a4.TranslateTransform(0 - Textposition1_X / 28 * 20, 0 - Textposition1_Y / 28 * 20)
        gr281a4.DrawImage(temp3, New Point(0, 0))

        gr281a6.TranslateTransform(Textposition1_X / 28 * 16, Textposition1_Y / 28 * 16)
        gr281a6.RotateTransform(Textwinkel1 * -1)
        gr281a6.TranslateTransform(0 - Textposition1_X / 28 * 16, 0 - Textposition1_Y / 28 * 16)
        gr281a6.DrawImage(temp4, New Point(0, 0))

        gr281a8.TranslateTransform(Textposition1_X / 28 * 12, Textposition1_Y / 28 * 12)
        gr281a8.RotateTransform(Textwinkel1 * -1)
        gr281a8.TranslateTransform(0 - Textposition1_X / 28 * 12, 0 - Textposition1_Y / 28 * 12)
        gr281a8.DrawImage(temp5, New Point(0, 0))

        ' The box's current image is copied first and the rotated text layer drawn over it, so the
        ' text lies on top; source and destination rectangles are both the box size, so copying is
        ' 1:1 and anything beyond the box is dropped.
        grtr.DrawImage(PBoxMA1_28.Image, New Rectangle(0, 0, PBoxMA1_28.Width, PBoxMA1_28.Height), New Rectangle(0, 0, PBoxMA1_28.Width, PBoxMA1_28.Height), GraphicsUnit.Pixel)
        grtr2.DrawImage(PBoxMA1_24.Image, New Rectangle(0, 0, PBoxMA1_24.Width, PBoxMA1_24.Height), New Rectangle(0, 0, PBoxMA1_24.Width, PBoxMA1_24.Height), GraphicsUnit.Pixel)
        grtr3.DrawImage(PBoxMA1_20.Image, New Rectangle(0, 0, PBoxMA1_20.Width, PBoxMA1_20.Height), New Rectangle(0, 0, PBoxMA1_20.Width, PBoxMA1_20.Height), GraphicsUnit.Pixel)
        grtr4.DrawImage(PBoxMA1_16.Image, New Rectangle(0, 0, PBoxMA1_16.Width, PBoxMA1_16.Height), New Rectangle(0, 0, PBoxMA1_16.Width, PBoxMA1_16.Height), GraphicsUnit.Pixel)
        grtr5.DrawImage(PBoxMA1_12.Image, New Rectangle(0, 0, PBoxMA1_12.Width, PBoxMA1_12.Height), New Rectangle(0, 0, PBoxMA1_12.Width, PBoxMA1_12.Height), GraphicsUnit.Pixel)

        grtr.DrawImage(bitmap28, New Rectangle(0, 0, PBoxMA1_28.Width, PBoxMA1_28.Height), New Rectangle(0, 0, PBoxMA1_28.Width, PBoxMA1_28.Height), GraphicsUnit.Pixel)
        grtr2.DrawImage(bitmap24, New Rectangle(0, 0, PBoxMA1_24.Width, PBoxMA1_24.Height), New Rectangle(0, 0, PBoxMA1_24.Width, PBoxMA1_24.Height), GraphicsUnit.Pixel)
        grtr3.DrawImage(bitmap20, New Rectangle(0, 0, PBoxMA1_20.Width, PBoxMA1_20.Height), New Rectangle(0, 0, PBoxMA1_20.Width, PBoxMA1_20.Height), GraphicsUnit.Pixel)
        grtr4.DrawImage(bitmap16, New Rectangle(0, 0, PBoxMA1_16.Width, PBoxMA1_16.Height), New Rectangle(0, 0, PBoxMA1_16.Width, PBoxMA1_16.Height), GraphicsUnit.Pixel)
        grtr5.DrawImage(bitmap12, New Rectangle(0, 0, PBoxMA1_12.Width, PBoxMA1_12.Height), New Rectangle(0, 0, PBoxMA1_12.Width, PBoxMA1_12.Height), GraphicsUnit.Pixel)

        ' The result bitmaps become the box images and are therefore not disposed below, unlike
        ' the scratch and layer bitmaps.
        PBoxMA1_28.Image = bitmap28tr
        PBoxMA1_24.Image = bitmap24tr
        PBoxMA1_20.Image = bitmap20tr
        PBoxMA1_16.Image = bitmap16tr
        PBoxMA1_12.Image = bitmap12tr

        ' Each Graphics is released before the bitmap it draws on, and the fonts and brush last,
        ' as nothing uses them after drawing.
        gr281a.Dispose()
        gr281.Dispose()
        grtr.Dispose()
        gr281a1.Dispose()
        gr281a2.Dispose()
        grtr2.Dispose()
        gr281a3.Dispose()
        gr281a4.Dispose()
        grtr3.Dispose()
        gr281a5.Dispose()
        gr281a6.Dispose()
        grtr4.Dispose()
        gr281a7.Dispose()
        gr281a8.Dispose()
        grtr5.Dispose()
        temp1.Dispose()
        bitmap28.Dispose()
        temp2.Dispose()
        bitmap24.Dispose()
        temp3.Dispose()
        bitmap20.Dispose()
        temp4.Dispose()
        bitmap16.Dispose()
        temp5.Dispose()
        bitmap12.Dispose()
        myGraphicsFont1.Dispose()
        myGraphicsFont1b.Dispose()
        myGraphicsFont1c.Dispose()
        myGraphicsFont1d.Dispose()
        myGraphicsFont1e.Dispose()
        SolidBrush1.Dispose()

    End Sub


End Class
