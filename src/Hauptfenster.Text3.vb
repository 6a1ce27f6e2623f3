' Renders the third text item onto five preview PictureBoxes whose names end in 28, 24, 20, 16 and
' 12. For each preview, the text is first drawn upright on a 500 by 500 transparent scratch
' bitmap. That scratch is then drawn through a rotation about the text anchor onto a layer the
' size of the box. Finally, the box's current image and that layer are combined onto a new bitmap,
' which replaces the box image. All text settings are read from the shared Init object, and
' Init.PunktweiteTemp is overwritten along the way.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

#Region "Text auf Bildern zeichnen"

    '----------------------------------
    'Text-3 auf PictureBox__3 zeichnen
    '----------------------------------
    Private Sub Text3_zu_Bild3()
        ' One brush in the text colour serves all five DrawString calls and is disposed at the
        ' end.
        Dim SMBTextfarbeTMP As New SolidBrush(Init.Textfarbe3)
        Dim FontstylelTMP As New FontStyle

        ' A new FontStyle starts as Regular, so with no flag set the text is plain. Each set flag
        ' is added with Or; for example, bold and italic together give Bold Or Italic.
        If Init.Textfett3 = True Then FontstylelTMP = FontstylelTMP Or FontStyle.Bold
        If Init.Textunterstrichen3 = True Then FontstylelTMP = FontstylelTMP Or FontStyle.Underline
        If Init.Textdurchgestrichen3 = True Then FontstylelTMP = FontstylelTMP Or FontStyle.Strikeout
        If Init.Textkursiv3 = True Then FontstylelTMP = FontstylelTMP Or FontStyle.Italic

        ' Each of the five fonts belongs to one preview size, from M for the 28 box down to UUUL
        ' for the 12 box.
        Dim SchriftartTempM As Font
        Dim SchriftartTempL As Font
        Dim SchriftartTempUL As Font
        Dim SchriftartTempUUL As Font
        Dim SchriftartTempUUUL As Font

        Dim bitTMPM2 As Bitmap
        Dim bitTMPM As Bitmap
        Dim bitTMPL As Bitmap
        Dim grfxTMPM2 As Graphics
        Dim grfxTMPM As Graphics
        Dim grfxTMPL As Graphics

        Dim bit2TMPM2 As Bitmap
        Dim bit2TMPM As Bitmap
        Dim bit2TMPL As Bitmap
        Dim grfx2TMPM2 As Graphics
        Dim grfx2TMPM As Graphics
        Dim grfx2TMPL As Graphics

        Dim bit3TMPM2 As Bitmap
        Dim bit3TMPM As Bitmap
        Dim bit3TMPL As Bitmap
        Dim grfx3TMPM2 As Graphics
        Dim grfx3TMPM As Graphics
        Dim grfx3TMPL As Graphics

        Dim bit4TMPM2 As Bitmap
        Dim bit4TMPM As Bitmap
        Dim bit4TMPL As Bitmap
        Dim grfx4TMPM2 As Graphics
        Dim grfx4TMPM As Graphics
        Dim grfx4TMPL As Graphics

        Dim bit5TMPM2 As Bitmap
        Dim bit5TMPM As Bitmap
        Dim bit5TMPL As Bitmap
        Dim grfx5TMPM2 As Graphics
        Dim grfx5TMPL As Graphics

        ' The ranges share their end values, and Select Case takes the first match. So 23 selects
        ' Punktweite22, not Punktweite24, and 21 selects Punktweite22 as well. Any size under 21
        ' uses Punktweite20. A size above 50 matches no case, so PunktweiteTemp keeps whatever
        ' table it held before.
        Select Case Init.Textgröße3
            Case Is < 21
                Init.PunktweiteTemp = Init.Punktweite20
            Case 21 To 23
                Init.PunktweiteTemp = Init.Punktweite22
            Case 23 To 25
                Init.PunktweiteTemp = Init.Punktweite24
            Case 25 To 27
                Init.PunktweiteTemp = Init.Punktweite26
            Case 27 To 29
                Init.PunktweiteTemp = Init.Punktweite28
            Case 29 To 37
                Init.PunktweiteTemp = Init.Punktweite36
            Case 37 To 50
                Init.PunktweiteTemp = Init.Punktweite48
        End Select

        ' Each font subtracts one entry of the chosen table from the text size: entry 0 for the 28
        ' box through entry 4 for the 12 box. The table therefore needs at least five entries.
        ' Each difference must stay above zero, because Font rejects sizes that are not positive.
        SchriftartTempM = New Font(Init.Textfontname3, Init.Textgröße3 - Init.PunktweiteTemp(0), FontstylelTMP, GraphicsUnit.Pixel)
        SchriftartTempL = New Font(Init.Textfontname3, Init.Textgröße3 - Init.PunktweiteTemp(1), FontstylelTMP, GraphicsUnit.Pixel)
        SchriftartTempUL = New Font(Init.Textfontname3, Init.Textgröße3 - Init.PunktweiteTemp(2), FontstylelTMP, GraphicsUnit.Pixel)
        SchriftartTempUUL = New Font(Init.Textfontname3, Init.Textgröße3 - Init.PunktweiteTemp(3), FontstylelTMP, GraphicsUnit.Pixel)
        SchriftartTempUUUL = New Font(Init.Textfontname3, Init.Textgröße3 - Init.PunktweiteTemp(4), FontstylelTMP, GraphicsUnit.Pixel)

        ' The scratch size is fixed and does not depend on the box. Glyphs that would fall past
        ' 500 pixels to the right or below are not kept.
        bitTMPM2 = New Bitmap(500, 500)

        ' The layer bitmaps match the box exactly, so later copies map pixel for pixel. The M
        ' bitmap receives the rotated text, and the L bitmap becomes the new box image.
        bitTMPM = New Bitmap(PBoxMA3_28.Width, PBoxMA3_28.Height)
        bitTMPL = New Bitmap(PBoxMA3_28.Width, PBoxMA3_28.Height)

        grfxTMPM2 = Graphics.FromImage(bitTMPM2)
        grfxTMPM = Graphics.FromImage(bitTMPM)
        grfxTMPL = Graphics.FromImage(bitTMPL)

        bit2TMPM2 = New Bitmap(500, 500)

        bit2TMPM = New Bitmap(PBoxMA3_24.Width, PBoxMA3_24.Height)
        bit2TMPL = New Bitmap(PBoxMA3_24.Width, PBoxMA3_24.Height)

        grfx2TMPM2 = Graphics.FromImage(bit2TMPM2)
        grfx2TMPM = Graphics.FromImage(bit2TMPM)
        grfx2TMPL = Graphics.FromImage(bit2TMPL)

        bit3TMPM2 = New Bitmap(500, 500)

        bit3TMPM = New Bitmap(PBoxMA3_20.Width, PBoxMA3_20.Height)
        bit3TMPL = New Bitmap(PBoxMA3_20.Width, PBoxMA3_20.Height)

        grfx3TMPM2 = Graphics.FromImage(bit3TMPM2)
        grfx3TMPM = Graphics.FromImage(bit3TMPM)
        grfx3TMPL = Graphics.FromImage(bit3TMPL)

        bit4TMPM2 = New Bitmap(500, 500)

        bit4TMPM = New Bitmap(PBoxMA3_16.Width, PBoxMA3_16.Height)
        bit4TMPL = New Bitmap(PBoxMA3_16.Width, PBoxMA3_16.Height)

        grfx4TMPM2 = Graphics.FromImage(bit4TMPM2)
        grfx4TMPM = Graphics.FromImage(bit4TMPM)
        grfx4TMPL = Graphics.FromImage(bit4TMPL)

        bit5TMPM2 = New Bitmap(500, 500)

        bit5TMPM = New Bitmap(PBoxMA3_12.Width, PBoxMA3_12.Height)
        bit5TMPL = New Bitmap(PBoxMA3_12.Width, PBoxMA3_12.Height)

        grfx5TMPM2 = Graphics.FromImage(bit5TMPM2)
        Dim grfx5TMPM As Graphics = Graphics.FromImage(bit5TMPM)
        grfx5TMPL = Graphics.FromImage(bit5TMPL)

        ' Only the scratch surfaces draw glyphs, so only they get the text hint; the other
        ' surfaces draw images.
        grfxTMPM2.TextRenderingHint = TextRenderingHint.AntiAlias
        grfx2TMPM2.TextRenderingHint = TextRenderingHint.AntiAlias
        grfx3TMPM2.TextRenderingHint = TextRenderingHint.AntiAlias
        grfx4TMPM2.TextRenderingHint = TextRenderingHint.AntiAlias
        grfx5TMPM2.TextRenderingHint = TextRenderingHint.AntiAlias

        grfxTMPM2.SmoothingMode = SmoothingMode.AntiAlias
        grfxTMPM.SmoothingMode = SmoothingMode.AntiAlias
        grfxTMPL.SmoothingMode = SmoothingMode.AntiAlias

        grfx2TMPM2.SmoothingMode = SmoothingMode.AntiAlias
        grfx2TMPM.SmoothingMode = SmoothingMode.AntiAlias
        grfx2TMPL.SmoothingMode = SmoothingMode.AntiAlias

        grfx3TMPM2.SmoothingMode = SmoothingMode.AntiAlias
        grfx3TMPM.SmoothingMode = SmoothingMode.AntiAlias
        grfx3TMPL.SmoothingMode = SmoothingMode.AntiAlias

        grfx4TMPM2.SmoothingMode = SmoothingMode.AntiAlias
        grfx4TMPM.SmoothingMode = SmoothingMode.AntiAlias
        grfx4TMPL.SmoothingMode = SmoothingMode.AntiAlias

        grfx5TMPM2.SmoothingMode = SmoothingMode.AntiAlias
        grfx5TMPM.SmoothingMode = SmoothingMode.AntiAlias
        grfx5TMPL.SmoothingMode = SmoothingMode.AntiAlias

        ' Every surface starts fully transparent, so only the glyphs cover the picture when the
        ' layers are stacked.
        grfxTMPM2.Clear(Color.Transparent)
        grfxTMPM.Clear(Color.Transparent)
        grfxTMPL.Clear(Color.Transparent)

        grfx2TMPM2.Clear(Color.Transparent)
        grfx2TMPM.Clear(Color.Transparent)
        grfx2TMPL.Clear(Color.Transparent)

        grfx3TMPM2.Clear(Color.Transparent)
        grfx3TMPM.Clear(Color.Transparent)
        grfx3TMPL.Clear(Color.Transparent)

        grfx4TMPM2.Clear(Color.Transparent)
        grfx4TMPM.Clear(Color.Transparent)
        grfx4TMPL.Clear(Color.Transparent)

        grfx5TMPM2.Clear(Color.Transparent)
        grfx5TMPM.Clear(Color.Transparent)
        grfx5TMPL.Clear(Color.Transparent)

        ' The 28 box uses the stored position unchanged. The smaller boxes scale it by their size
        ' over 28. For X = 140, that gives 120, 100, 80 and 60. VB's / operator divides in
        ' floating point, so X = 10 gives about 8.57 rather than truncating to 0.
        grfxTMPM2.DrawString(Init.Text3, SchriftartTempM, SMBTextfarbeTMP, Init.Textposition3_X, Init.Textposition3_Y)
        grfx2TMPM2.DrawString(Init.Text3, SchriftartTempL, SMBTextfarbeTMP, Init.Textposition3_X / 28 * 24, Init.Textposition3_Y / 28 * 24)
        grfx3TMPM2.DrawString(Init.Text3, SchriftartTempUL, SMBTextfarbeTMP, Init.Textposition3_X / 28 * 20, Init.Textposition3_Y / 28 * 20)
        grfx4TMPM2.DrawString(Init.Text3, SchriftartTempUUL, SMBTextfarbeTMP, Init.Textposition3_X / 28 * 16, Init.Textposition3_Y / 28 * 16)
        grfx5TMPM2.DrawString(Init.Text3, SchriftartTempUUUL, SMBTextfarbeTMP, Init.Textposition3_X / 28 * 12, Init.Textposition3_Y / 28 * 12)

        ' Translating to the anchor, rotating, and translating back turns the drawing around the
        ' text anchor instead of the bitmap origin. The angle is negated because positive GDI+
        ' angles turn clockwise on screen, so a positive Textwinkel3 turns the text
        ' counterclockwise. For example, 90 makes the text run upward from the anchor.
        grfxTMPM.TranslateTransform(Init.Textposition3_X, Init.Textposition3_Y)
        grfxTMPM.RotateTransform(Init.Textwinkel3 * -1)
        grfxTMPM.TranslateTransform(-Init.Textposition3_X, -Init.Textposition3_Y)
        ' The upright scratch is drawn at the origin through this transform, which rotates the
        ' whole text layer at once. Any part that lands outside the box size is clipped.
        grfxTMPM.DrawImage(bitTMPM2, New Point(0, 0))

        ' This is the same pivot as for the 28 box, with the anchor scaled by 24 over 28 to match
        ' this box's position.
        grfx2TMPM.TranslateTransform(Init.Textposition3_X / 28 * 24, Init.Textposition3_Y / 28 * 24)
        grfx2TMPM.RotateTransform(Init.Textwinkel3 * -1)
        grfx2TMPM.TranslateTransform(-Init.Textposition3_X / 28 * 24, -Init.Textposition3_Y / 28 * 24)
        grfx2TMPM.DrawImage(bit2TMPM2, New Point(0, 0))

        grfx3TMPM.TranslateTransform(Init.Textposition3_X / 28 * 20, Init.Textposition3_Y / 28 * 20)
        grfx3TMPM.RotateTransform(Init.Textwinkel3 * -1)
        grfx3TMPM.TranslateTransform(-Init.Textposition3_X / 28 * 20, -Init.Textposition3_Y / 28 * 20)
        grfx3TMPM.DrawImage(bit3TMPM2, New Point(0, 0))

        grfx4TMPM.TranslateTransform(Init.Textposition3_X / 28 * 16, Init.Textposition3_Y / 28 * 16)
        grfx4TMPM.RotateTransform(Init.Textwinkel3 * -1)
        grfx4TMPM.TranslateTransform(-Init.Textposition3_X / 28 * 16, -Init.Textposition3_Y / 28 * 16)
        grfx4TMPM.DrawImage(bit4TMPM2, New Point(0, 0))

        ' The 12 box repeats the pattern with a scale of 12 over 28.
        grfx5TMPM.TranslateTransform(Init.Textposition3_X / 28 * 12, Init.Textposition3_Y / 28 * 12)
        grfx5TMPM.RotateTransform(Init.Textwinkel3 * -1)
        grfx5TMPM.TranslateTransform(-Init.Textposition3_X / 28 * 12, -Init.Textposition3_Y / 28 * 12)
        grfx5TMPM.DrawImage(bit5TMPM2, New Point(0, 0))

        ' The current box picture is copied first at 1:1 as the base. It must not be Nothing, and
        ' only its top-left region of box size is taken. Because the base is whatever the box
        ' shows at this moment, each call draws onto that picture, including anything placed there
        ' before.
        grfxTMPL.DrawImage(PBoxMA3_28.Image, New Rectangle(0, 0, PBoxMA3_28.Width, PBoxMA3_28.Height), New Rectangle(0, 0, PBoxMA3_28.Width, PBoxMA3_28.Height), GraphicsUnit.Pixel)
        grfx2TMPL.DrawImage(PBoxMA3_24.Image, New Rectangle(0, 0, PBoxMA3_24.Width, PBoxMA3_24.Height), New Rectangle(0, 0, PBoxMA3_24.Width, PBoxMA3_24.Height), GraphicsUnit.Pixel)
        grfx3TMPL.DrawImage(PBoxMA3_20.Image, New Rectangle(0, 0, PBoxMA3_20.Width, PBoxMA3_20.Height), New Rectangle(0, 0, PBoxMA3_20.Width, PBoxMA3_20.Height), GraphicsUnit.Pixel)
        grfx4TMPL.DrawImage(PBoxMA3_16.Image, New Rectangle(0, 0, PBoxMA3_16.Width, PBoxMA3_16.Height), New Rectangle(0, 0, PBoxMA3_16.Width, PBoxMA3_16.Height), GraphicsUnit.Pixel)
        grfx5TMPL.DrawImage(PBoxMA3_12.Image, New Rectangle(0, 0, PBoxMA3_12.Width, PBoxMA3_12.Height), New Rectangle(0, 0, PBoxMA3_12.Width, PBoxMA3_12.Height), GraphicsUnit.Pixel)

        ' The rotated text layer is drawn second, so the text lies on top of the picture. Its
        ' transparent areas let the picture show through.
        grfxTMPL.DrawImage(bitTMPM, New Rectangle(0, 0, PBoxMA3_28.Width, PBoxMA3_28.Height), New Rectangle(0, 0, PBoxMA3_28.Width, PBoxMA3_28.Height), GraphicsUnit.Pixel)
        grfx2TMPL.DrawImage(bit2TMPM, New Rectangle(0, 0, PBoxMA3_24.Width, PBoxMA3_24.Height), New Rectangle(0, 0, PBoxMA3_24.Width, PBoxMA3_24.Height), GraphicsUnit.Pixel)
        grfx3TMPL.DrawImage(bit3TMPM, New Rectangle(0, 0, PBoxMA3_20.Width, PBoxMA3_20.Height), New Rectangle(0, 0, PBoxMA3_20.Width, PBoxMA3_20.Height), GraphicsUnit.Pixel)
        grfx4TMPL.DrawImage(bit4TMPM, New Rectangle(0, 0, PBoxMA3_16.Width, PBoxMA3_16.Height), New Rectangle(0, 0, PBoxMA3_16.Width, PBoxMA3_16.Height), GraphicsUnit.Pixel)
        grfx5TMPL.DrawImage(bit5TMPM, New Rectangle(0, 0, PBoxMA3_12.Width, PBoxMA3_12.Height), New Rectangle(0, 0, PBoxMA3_12.Width, PBoxMA3_12.Height), GraphicsUnit.Pixel)

        ' The combined bitmaps now belong to the boxes, which is why they are left out of the
        ' Dispose calls below.
        PBoxMA3_28.Image = bitTMPL
        PBoxMA3_24.Image = bit2TMPL
        PBoxMA3_20.Image = bit3TMPL
        PBoxMA3_16.Image = bit4TMPL
        PBoxMA3_12.Image = bit5TMPL

        ' Each Graphics is released once its bitmap is finished. The bitmaps shown in the previews
        ' stay usable after this; only the scratch bitmaps, fonts and brush are released.
        grfxTMPM2.Dispose()
        grfxTMPM.Dispose()
        grfxTMPL.Dispose()

        grfx2TMPM2.Dispose()
        grfx2TMPM.Dispose()
        grfx2TMPL.Dispose()

        grfx3TMPM2.Dispose()
        grfx3TMPM.Dispose()
        grfx3TMPL.Dispose()

        grfx4TMPM2.Dispose()
        grfx4TMPM.Dispose()
        grfx4TMPL.Dispose()

        grfx5TMPM2.Dispose()
        grfx5TMPM.Dispose()
        grfx5TMPL.Dispose()
        ' The scratch and layer bitmaps are released only after their Graphics objects, because
        ' each Graphics draws into its bitmap.
        bitTMPM2.Dispose()
        bitTMPM.Dispose()
        bit2TMPM2.Dispose()
        bit2TMPM.Dispose()
        bit3TMPM2.Dispose()
        bit3TMPM.Dispose()
        bit4TMPM2.Dispose()
        bit4TMPM.Dispose()
        bit5TMPM2.Dispose()
        bit5TMPM.Dispose()
        ' The fonts and brush are released only now, after all five DrawString calls have used
        ' them.
        SchriftartTempM.Dispose()
        SchriftartTempL.Dispose()
        SchriftartTempUL.Dispose()
        SchriftartTempUUL.Dispose()
        SchriftartTempUUUL.Dispose()
        SMBTextfarbeTMP.Dispose()
    End Sub
#End Region

End Class
