' Renders the configured second text into five picture boxes that show the same layout at
' different scales, stamping it onto the image each box already holds. Style, colour, font name,
' size, position and angle all come from the shared Init settings. A size-dependent offset table
' in Init gives five shrinking pixel font sizes. Each box gets its own chain of three bitmaps: an
' unrotated scratch canvas with the text, a copy rotated about the text's anchor point, and a
' final composite with the box's old image underneath and the rotated text on top. The composite
' replaces the box's Image, so repeated calls keep layering text onto earlier results.
Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads Init and the five PBoxMA2 boxes. Each box's Image must already be set, because it is
    ''' drawn as the background of the new composite and DrawImage rejects Nothing.
    ''' </summary>
    Private Sub Text2_zu_Bild2()
        Dim Brush As New SolidBrush(Init.Textfarbe2)
        Dim InitFontstyle As FontStyle
        Dim Font As Font
        Dim Font08 As Font
        Dim Font12 As Font
        Dim Font16 As Font
        Dim Font20 As Font
        ' Starts from the empty style (Regular, value 0) and ORs in one flag per enabled option,
        ' so any mix of bold, underline, strikeout and italic can be combined.
        InitFontstyle = New FontStyle()
        If Init.Textfett2 = True Then
            InitFontstyle = InitFontstyle Or FontStyle.Bold
        End If
        If Init.Textunterstrichen2 = True Then
            InitFontstyle = InitFontstyle Or FontStyle.Underline
        End If
        If Init.Textdurchgestrichen2 = True Then
            InitFontstyle = InitFontstyle Or FontStyle.Strikeout
        End If
        If Init.Textkursiv2 = True Then
            InitFontstyle = InitFontstyle Or FontStyle.Italic
        End If
        ' Picks the offset table by text size. Branches are tested in order and their bounds
        ' overlap, so a boundary value goes to the lower table: 23 uses Punktweite22, 29 uses
        ' Punktweite28, and 37 uses Punktweite36. A size above 50 matches no branch, so
        ' PunktweiteTemp keeps whatever table it held before.
        If Init.Textgröße2 < 21 Then
            Init.PunktweiteTemp = Init.Punktweite20
        ElseIf Init.Textgröße2 >= 21 AndAlso Init.Textgröße2 <= 23 Then
            Init.PunktweiteTemp = Init.Punktweite22
        ElseIf Init.Textgröße2 >= 23 AndAlso Init.Textgröße2 <= 25 Then
            Init.PunktweiteTemp = Init.Punktweite24
        ElseIf Init.Textgröße2 >= 25 AndAlso Init.Textgröße2 <= 27 Then
            Init.PunktweiteTemp = Init.Punktweite26
        ElseIf Init.Textgröße2 >= 27 AndAlso Init.Textgröße2 <= 29 Then
            Init.PunktweiteTemp = Init.Punktweite28
        ElseIf Init.Textgröße2 >= 29 AndAlso Init.Textgröße2 <= 37 Then
            Init.PunktweiteTemp = Init.Punktweite36
        ElseIf Init.Textgröße2 >= 37 AndAlso Init.Textgröße2 <= 50 Then
            Init.PunktweiteTemp = Init.Punktweite48
        End If
        ' Each font size is the configured size minus one entry of the chosen table, in pixels.
        ' The table therefore needs at least five entries, and every difference must stay above
        ' zero, since Font rejects a size of zero or less. Font serves the largest box, Font08 the
        ' next, and so on down to Font20 for the smallest.
        Font = New Font(Init.Textfontname2, Init.Textgröße2 - Init.PunktweiteTemp(0), InitFontstyle, GraphicsUnit.Pixel)
        Font08 = New Font(Init.Textfontname2, Init.Textgröße2 - Init.PunktweiteTemp(1), InitFontstyle, GraphicsUnit.Pixel)
        Font12 = New Font(Init.Textfontname2, Init.Textgröße2 - Init.PunktweiteTemp(2), InitFontstyle, GraphicsUnit.Pixel)
        Font16 = New Font(Init.Textfontname2, Init.Textgröße2 - Init.PunktweiteTemp(3), InitFontstyle, GraphicsUnit.Pixel)
        Font20 = New Font(Init.Textfontname2, Init.Textgröße2 - Init.PunktweiteTemp(4), InitFontstyle, GraphicsUnit.Pixel)

        ' The unrotated text is drawn on a fixed 500 by 500 canvas, so any text reaching beyond
        ' that square is cut off before rotation, whatever the box size.
        Dim WorkingBitmap As New Bitmap(500, 500)
        ' Sized to the box, so rotated content that falls outside the box's area is cropped when
        ' the canvas is drawn in.
        Dim WorkingBitmap_Image As New Bitmap(PBoxMA2_28.Width, PBoxMA2_28.Height)
        Dim WorkingBitmap_Transparent As New Bitmap(PBoxMA2_28.Width, PBoxMA2_28.Height)
        Dim drawingSurfaceWorking As Graphics = Graphics.FromImage(WorkingBitmap)
        Dim drawingSurface_Image As Graphics = Graphics.FromImage(WorkingBitmap_Image)
        Dim drawingSurface_Transparent As Graphics = Graphics.FromImage(WorkingBitmap_Transparent)

        ' Groups A to D repeat the same three-bitmap chain for PBoxMA2_24, PBoxMA2_20, PBoxMA2_16
        ' and PBoxMA2_12.
        Dim WorkingBitmapA As New Bitmap(500, 500)
        Dim WorkingBitmap_ImageA As New Bitmap(PBoxMA2_24.Width, PBoxMA2_24.Height)
        Dim WorkingBitmap_TransparentA As New Bitmap(PBoxMA2_24.Width, PBoxMA2_24.Height)
        Dim drawingSurfaceWorkingA As Graphics = Graphics.FromImage(WorkingBitmapA)
        Dim drawingSurface_ImageA As Graphics = Graphics.FromImage(WorkingBitmap_ImageA)
        Dim drawingSurface_TransparentA As Graphics = Graphics.FromImage(WorkingBitmap_TransparentA)

        Dim WorkingBitmapB As New Bitmap(500, 500)
        Dim WorkingBitmap_ImageB As New Bitmap(PBoxMA2_20.Width, PBoxMA2_20.Height)
        Dim WorkingBitmap_TransparentB As New Bitmap(PBoxMA2_20.Width, PBoxMA2_20.Height)
        Dim drawingSurfaceWorkingB As Graphics = Graphics.FromImage(WorkingBitmapB)
        Dim drawingSurface_ImageB As Graphics = Graphics.FromImage(WorkingBitmap_ImageB)
        Dim drawingSurface_TransparentB As Graphics = Graphics.FromImage(WorkingBitmap_TransparentB)

        Dim WorkingBitmapC As New Bitmap(500, 500)
        Dim WorkingBitmap_ImageC As New Bitmap(PBoxMA2_16.Width, PBoxMA2_16.Height)
        Dim WorkingBitmap_TransparentC As New Bitmap(PBoxMA2_16.Width, PBoxMA2_16.Height)
        Dim drawingSurfaceWorkingC As Graphics = Graphics.FromImage(WorkingBitmapC)
        Dim drawingSurface_ImageC As Graphics = Graphics.FromImage(WorkingBitmap_ImageC)
        Dim drawingSurface_TransparentC As Graphics = Graphics.FromImage(WorkingBitmap_TransparentC)

        Dim WorkingBitmapD As New Bitmap(500, 500)
        Dim WorkingBitmap_ImageD As New Bitmap(PBoxMA2_12.Width, PBoxMA2_12.Height)
        Dim WorkingBitmap_TransparentD As New Bitmap(PBoxMA2_12.Width, PBoxMA2_12.Height)
        Dim drawingSurfaceWorkingD As Graphics = Graphics.FromImage(WorkingBitmapD)
        Dim drawingSurface_ImageD As Graphics = Graphics.FromImage(WorkingBitmap_ImageD)
        Dim drawingSurface_TransparentD As Graphics = Graphics.FromImage(WorkingBitmap_TransparentD)

        ' Only the scratch canvases draw strings, so only they need the anti-aliased text hint;
        ' the other surfaces just copy images.
        drawingSurfaceWorking.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        drawingSurfaceWorkingA.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        drawingSurfaceWorkingB.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        drawingSurfaceWorkingC.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        drawingSurfaceWorkingD.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        drawingSurfaceWorking.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        drawingSurface_Image.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        drawingSurface_Transparent.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        drawingSurfaceWorkingA.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        drawingSurface_ImageA.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        drawingSurface_TransparentA.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        drawingSurfaceWorkingB.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        drawingSurface_ImageB.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        drawingSurface_TransparentB.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        drawingSurfaceWorkingC.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        drawingSurface_ImageC.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        drawingSurface_TransparentC.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        drawingSurfaceWorkingD.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        drawingSurface_ImageD.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        drawingSurface_TransparentD.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' Clearing to transparent keeps every pixel outside the glyphs see-through, so only the
        ' text shows when the layers are stacked later.
        drawingSurfaceWorking.Clear(Color.Transparent)
        drawingSurface_Image.Clear(Color.Transparent)
        drawingSurface_Transparent.Clear(Color.Transparent)
        drawingSurfaceWorkingA.Clear(Color.Transparent)
        drawingSurface_ImageA.Clear(Color.Transparent)
        drawingSurface_TransparentA.Clear(Color.Transparent)
        drawingSurfaceWorkingB.Clear(Color.Transparent)
        drawingSurface_ImageB.Clear(Color.Transparent)
        drawingSurface_TransparentB.Clear(Color.Transparent)
        drawingSurfaceWorkingC.Clear(Color.Transparent)
        drawingSurface_ImageC.Clear(Color.Transparent)
        drawingSurface_TransparentC.Clear(Color.Transparent)
        drawingSurfaceWorkingD.Clear(Color.Transparent)
        drawingSurface_ImageD.Clear(Color.Transparent)
        drawingSurface_TransparentD.Clear(Color.Transparent)

        ' Text lands at the configured position on the largest box's canvas. This point is also
        ' the rotation pivot used below.
        drawingSurfaceWorking.DrawString(Init.Text2, Font, Brush, Init.Textposition2_X, Init.Textposition2_Y)
        ' Smaller boxes scale the position by their factor over 28, using floating-point division.
        ' For example, an X of 140 becomes 140 / 28 * 24 = 120 here and 140 / 28 * 12 = 60 for the
        ' smallest box, while 100 becomes about 85.71 with no rounding.
        drawingSurfaceWorkingA.DrawString(Init.Text2, Font08, Brush, Init.Textposition2_X / 28 * 24, Init.Textposition2_Y / 28 * 24)
        drawingSurfaceWorkingB.DrawString(Init.Text2, Font12, Brush, Init.Textposition2_X / 28 * 20, Init.Textposition2_Y / 28 * 20)
        drawingSurfaceWorkingC.DrawString(Init.Text2, Font16, Brush, Init.Textposition2_X / 28 * 16, Init.Textposition2_Y / 28 * 16)
        drawingSurfaceWorkingD.DrawString(Init.Text2, Font20, Brush, Init.Textposition2_X / 28 * 12, Init.Textposition2_Y / 28 * 12)

        ' Moving the origin to the text anchor, rotating, and moving back makes the rotation turn
        ' about the anchor rather than the top-left corner, so the text's start point stays in
        ' place.
        drawingSurface_Image.TranslateTransform(Init.Textposition2_X, Init.Textposition2_Y)
        ' GDI+ turns positive angles clockwise on screen. Negating Textwinkel2 therefore makes a
        ' positive setting turn the text counter-clockwise; a setting of 90 becomes -90.
        drawingSurface_Image.RotateTransform(Init.Textwinkel2 * -1)
        drawingSurface_Image.TranslateTransform(-Init.Textposition2_X, -Init.Textposition2_Y)
        ' Drawing the flat canvas through the rotated transform is what rotates the text; the
        ' canvas itself stays unrotated.
        drawingSurface_Image.DrawImage(WorkingBitmap, New Point(0, 0))

        ' Same pivot, rotate and pivot-back sequence, but with the scaled anchor, so each smaller
        ' box rotates about its own copy of the text's start point.
        drawingSurface_ImageA.TranslateTransform(Init.Textposition2_X / 28 * 24, Init.Textposition2_Y / 28 * 24)
        drawingSurface_ImageA.RotateTransform(Init.Textwinkel2 * -1)
        drawingSurface_ImageA.TranslateTransform(-Init.Textposition2_X / 28 * 24, -Init.Textposition2_Y / 28 * 24)
        drawingSurface_ImageA.DrawImage(WorkingBitmapA, New Point(0, 0))

        drawingSurface_ImageB.TranslateTransform(Init.Textposition2_X / 28 * 20, Init.Textposition2_Y / 28 * 20)
        drawingSurface_ImageB.RotateTransform(Init.Textwinkel2 * -1)
        drawingSurface_ImageB.TranslateTransform(-Init.Textposition2_X / 28 * 20, -Init.Textposition2_Y / 28 * 20)
        drawingSurface_ImageB.DrawImage(WorkingBitmapB, New Point(0, 0))

        drawingSurface_ImageC.TranslateTransform(Init.Textposition2_X / 28 * 16, Init.Textposition2_Y / 28 * 16)
        drawingSurface_ImageC.RotateTransform(Init.Textwinkel2 * -1)
        drawingSurface_ImageC.TranslateTransform(-Init.Textposition2_X / 28 * 16, -Init.Textposition2_Y / 28 * 16)
        drawingSurface_ImageC.DrawImage(WorkingBitmapC, New Point(0, 0))

        drawingSurface_ImageD.TranslateTransform(Init.Textposition2_X / 28 * 12, Init.Textposition2_Y / 28 * 12)
        drawingSurface_ImageD.RotateTransform(Init.Textwinkel2 * -1)
        drawingSurface_ImageD.TranslateTransform(-Init.Textposition2_X / 28 * 12, -Init.Textposition2_Y / 28 * 12)
        drawingSurface_ImageD.DrawImage(WorkingBitmapD, New Point(0, 0))

        ' The box's current image is copied in first, one to one at pixel size. Drawing the
        ' rotated text after it keeps the text on top; swapping the two steps would bury the text
        ' under the old image.
        drawingSurface_Transparent.DrawImage(PBoxMA2_28.Image, New Rectangle(0, 0, PBoxMA2_28.Width, PBoxMA2_28.Height), New Rectangle(0, 0, PBoxMA2_28.Width, PBoxMA2_28.Height), GraphicsUnit.Pixel)
        drawingSurface_TransparentA.DrawImage(PBoxMA2_24.Image, New Rectangle(0, 0, PBoxMA2_24.Width, PBoxMA2_24.Height), New Rectangle(0, 0, PBoxMA2_24.Width, PBoxMA2_24.Height), GraphicsUnit.Pixel)
        drawingSurface_TransparentB.DrawImage(PBoxMA2_20.Image, New Rectangle(0, 0, PBoxMA2_20.Width, PBoxMA2_20.Height), New Rectangle(0, 0, PBoxMA2_20.Width, PBoxMA2_20.Height), GraphicsUnit.Pixel)
        drawingSurface_TransparentC.DrawImage(PBoxMA2_16.Image, New Rectangle(0, 0, PBoxMA2_16.Width, PBoxMA2_16.Height), New Rectangle(0, 0, PBoxMA2_16.Width, PBoxMA2_16.Height), GraphicsUnit.Pixel)
        drawingSurface_TransparentD.DrawImage(PBoxMA2_12.Image, New Rectangle(0, 0, PBoxMA2_12.Width, PBoxMA2_12.Height), New Rectangle(0, 0, PBoxMA2_12.Width, PBoxMA2_12.Height), GraphicsUnit.Pixel)

        ' The rotated text, with transparent surroundings, is blended over that background, so
        ' only the glyph pixels change.
        drawingSurface_Transparent.DrawImage(WorkingBitmap_Image, New Rectangle(0, 0, PBoxMA2_28.Width, PBoxMA2_28.Height), New Rectangle(0, 0, PBoxMA2_28.Width, PBoxMA2_28.Height), GraphicsUnit.Pixel)
        drawingSurface_TransparentA.DrawImage(WorkingBitmap_ImageA, New Rectangle(0, 0, PBoxMA2_24.Width, PBoxMA2_24.Height), New Rectangle(0, 0, PBoxMA2_24.Width, PBoxMA2_24.Height), GraphicsUnit.Pixel)
        drawingSurface_TransparentB.DrawImage(WorkingBitmap_ImageB, New Rectangle(0, 0, PBoxMA2_20.Width, PBoxMA2_20.Height), New Rectangle(0, 0, PBoxMA2_20.Width, PBoxMA2_20.Height), GraphicsUnit.Pixel)
        drawingSurface_TransparentC.DrawImage(WorkingBitmap_ImageC, New Rectangle(0, 0, PBoxMA2_16.Width, PBoxMA2_16.Height), New Rectangle(0, 0, PBoxMA2_16.Width, PBoxMA2_16.Height), GraphicsUnit.Pixel)
        drawingSurface_TransparentD.DrawImage(WorkingBitmap_ImageD, New Rectangle(0, 0, PBoxMA2_12.Width, PBoxMA2_12.Height), New Rectangle(0, 0, PBoxMA2_12.Width, PBoxMA2_12.Height), GraphicsUnit.Pixel)

        ' The result bitmaps now belong to the picture boxes and are not disposed here. Only the
        ' Graphics objects, scratch bitmaps, fonts and brush below are released.
        PBoxMA2_28.Image = WorkingBitmap_Transparent
        PBoxMA2_24.Image = WorkingBitmap_TransparentA
        PBoxMA2_20.Image = WorkingBitmap_TransparentB
        PBoxMA2_16.Image = WorkingBitmap_TransparentC
        PBoxMA2_12.Image = WorkingBitmap_TransparentD

        ' Each Graphics is released before the bitmap it was created from, so no drawing surface
        ' outlives its image.
        drawingSurfaceWorking.Dispose()
        drawingSurface_Image.Dispose()
        drawingSurface_Transparent.Dispose()
        drawingSurfaceWorkingA.Dispose()
        drawingSurface_ImageA.Dispose()
        drawingSurface_TransparentA.Dispose()
        drawingSurfaceWorkingB.Dispose()
        drawingSurface_ImageB.Dispose()
        drawingSurface_TransparentB.Dispose()
        drawingSurfaceWorkingC.Dispose()
        drawingSurface_ImageC.Dispose()
        drawingSurface_TransparentC.Dispose()
        drawingSurfaceWorkingD.Dispose()
        drawingSurface_ImageD.Dispose()
        drawingSurface_TransparentD.Dispose()
        ' Both intermediate bitmaps of each chain are no longer needed once their content has been
        ' merged into the composite.
        WorkingBitmap.Dispose()
        WorkingBitmap_Image.Dispose()
        WorkingBitmapA.Dispose()
        WorkingBitmap_ImageA.Dispose()
        WorkingBitmapB.Dispose()
        WorkingBitmap_ImageB.Dispose()
        WorkingBitmapC.Dispose()
        WorkingBitmap_ImageC.Dispose()
        WorkingBitmapD.Dispose()
        WorkingBitmap_ImageD.Dispose()
        ' Fonts and brush are built from the current settings on every call, so they are released
        ' here rather than kept for the next run.
        Font.Dispose()
        Font08.Dispose()
        Font12.Dispose()
        Font16.Dispose()
        Font20.Dispose()
        Brush.Dispose()
    End Sub
End Class
