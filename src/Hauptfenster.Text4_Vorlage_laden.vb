' Draws the fourth text of a symbol into five preview sizes (28, 24, 20, 16 and 12) and lays it
' over the pictures already shown, and loads a symbol-group template from an XML file into the
' form's group arrays. Text4_zu_Bild4 works in three stages for each size: it draws the text
' unrotated on a scratch bitmap, turns it around its anchor point into a second bitmap, and then
' stacks the old picture-box image and the turned text into a third bitmap that replaces the
' image. The four button handlers set TextBildNummer to pick a text slot, open Text_im_Bild
' modally and redraw the form once the dialog closes. XML_laden resets the arrays and the counters
' GroupMaxID, SgMaxID and XMLMaxID before it hands the first nested Group element to LeseXML.
' LeseXML appends groups, symbol groups, main drawings and variants, and it relies on that reset.
Imports System.Drawing.Drawing2D
Imports System.Xml

Partial Public Class Hauptfenster
    Inherits Form

    'PBoxMA4_28 =   Aktuell im Tabcontrol angezeigtes Symbol in Zeichnungsgröße 28
    'PBoxMA4_24 =   Aktuell im Tabcontrol angezeigtes Symbol in Zeichnungsgröße 24
    'PBoxMA4_20 =   Aktuell im Tabcontrol angezeigtes Symbol in Zeichnungsgröße 20
    'PBoxMA4_16 =   Aktuell im Tabcontrol angezeigtes Symbol in Zeichnungsgröße 16
    'PBoxMA4_12 =   Aktuell im Tabcontrol angezeigtes Symbol in Zeichnungsgröße 12

    Private Sub Text4_zu_Bild4()
        '***************************************************************************
        'Berechnet das Text4-Bild des MA4 und verschiebt es auf die richtige Position
        'Parameter hierfür sind die Werte des aktuellen Paramters des Symbolgruppeneditors
        '(Textposition4_X, Textposition4_Y, Textwinkel4, Text4)
        '****************************************************************************
        Dim brush As New SolidBrush(Textfarbe4)
        ' FontStyle is a flags enum, so starting from Nothing gives 0, which is Regular, and each
        ' enabled option is ORed in; bold plus italic yields Bold Or Italic.
        Dim fontstil As FontStyle
        fontstil = Nothing
        If Textfett4 = True Then fontstil = fontstil Or fontstil.Bold
        If Textunterstrichen4 = True Then fontstil = fontstil Or fontstil.Underline
        If Textdurchgestrichen4 = True Then fontstil = fontstil Or fontstil.Strikeout
        If Textkursiv4 = True Then fontstil = fontstil Or fontstil.Italic
        Dim sf, sf24, sf20, sf16, sf12 As Font
        Dim Buffer, Buffer_, Buffer__ As Bitmap
        Dim g, g_2, g_2_ As Graphics
        Dim Buffer_24, Buffer__24, Buffer___24 As Bitmap
        Dim g_24, g_24_2, g_24_2_ As Graphics
        Dim Buffer_20, Buffer__20, Buffer___20 As Bitmap
        Dim g_20, g_20_2, g_20_2_ As Graphics
        Dim Buffer_16, Buffer__16, Buffer___16 As Bitmap
        Dim g_16, g_16_2, g_16_2_ As Graphics
        Dim Buffer_12, Buffer__12, Buffer___12 As Bitmap
        Dim g_12, g_12_2_ As Graphics
        'Punktweite anpassen

        '∑zugrichtung = 1  Position wird als oberer linker Punkt des Zeichenbereich gefaßt
        '∑zugrichtung > 1  Position wird als unterer linker Punkt des Zeichenbereich gefaßt
        ' (bedeutet, je größer die Schrift desto größer muß der Abstand zur Punktposition sein)
        If Textgröße4 < 21 Then
            ' Picks the array of per-size reductions for the text size. The ranges share their end
            ' points and the first match wins, so size 23 takes Punktweite22 and 25 takes
            ' Punktweite24. Above 50 no branch applies, and PunktweiteTemp keeps the value it had
            ' from the previous call.
            PunktweiteTemp = Punktweite20
        ElseIf Textgröße4 >= 21 AndAlso Textgröße4 <= 23 Then
            PunktweiteTemp = Punktweite22
        ElseIf Textgröße4 >= 23 AndAlso Textgröße4 <= 25 Then
            PunktweiteTemp = Punktweite24
        ElseIf Textgröße4 >= 25 AndAlso Textgröße4 <= 27 Then
            PunktweiteTemp = Punktweite26
        ElseIf Textgröße4 >= 27 AndAlso Textgröße4 <= 29 Then
            PunktweiteTemp = Punktweite28
        ElseIf Textgröße4 >= 29 AndAlso Textgröße4 <= 37 Then
            PunktweiteTemp = Punktweite36
        ElseIf Textgröße4 >= 37 AndAlso Textgröße4 <= 50 Then
            PunktweiteTemp = Punktweite48
        End If

        ' Each preview size gets its own pixel font: the text size minus the matching entry of
        ' PunktweiteTemp, from index 0 for size 28 to index 4 for size 12. With Textgröße4 = 22,
        ' for example, the size-24 font is 22 minus Punktweite22(1) pixels. A result of zero or
        ' less makes the Font constructor throw.
        sf = New Font(Textfontname4, Textgröße4 - PunktweiteTemp(0), fontstil, GraphicsUnit.Pixel)
        sf24 = New Font(Textfontname4, Textgröße4 - PunktweiteTemp(1), fontstil, GraphicsUnit.Pixel)
        sf20 = New Font(Textfontname4, Textgröße4 - PunktweiteTemp(2), fontstil, GraphicsUnit.Pixel)
        sf16 = New Font(Textfontname4, Textgröße4 - PunktweiteTemp(3), fontstil, GraphicsUnit.Pixel)
        sf12 = New Font(Textfontname4, Textgröße4 - PunktweiteTemp(4), fontstil, GraphicsUnit.Pixel)

        ' Each size has three bitmaps: a fixed 500 by 500 scratch surface for the unrotated text,
        ' a layer the size of the picture box for the turned text, and a bitmap of the same size
        ' for the finished image. Text placed beyond 500 pixels falls off the scratch surface.
        Buffer = New Bitmap(500, 500)
        Buffer_ = New Bitmap(PBoxMA4_28.Width, PBoxMA4_28.Height)
        Buffer__ = New Bitmap(PBoxMA4_28.Width, PBoxMA4_28.Height)
        g = Graphics.FromImage(Buffer)
        g_2 = Graphics.FromImage(Buffer_)
        g_2_ = Graphics.FromImage(Buffer__)

        Buffer_24 = New Bitmap(500, 500)
        Buffer__24 = New Bitmap(PBoxMA4_24.Width, PBoxMA4_24.Height)
        Buffer___24 = New Bitmap(PBoxMA4_24.Width, PBoxMA4_24.Height)
        g_24 = Graphics.FromImage(Buffer_24)
        g_24_2 = Graphics.FromImage(Buffer__24)
        g_24_2_ = Graphics.FromImage(Buffer___24)

        Buffer_20 = New Bitmap(500, 500)
        Buffer__20 = New Bitmap(PBoxMA4_20.Width, PBoxMA4_20.Height)
        Buffer___20 = New Bitmap(PBoxMA4_20.Width, PBoxMA4_20.Height)
        g_20 = Graphics.FromImage(Buffer_20)
        g_20_2 = Graphics.FromImage(Buffer__20)
        g_20_2_ = Graphics.FromImage(Buffer___20)

        Buffer_16 = New Bitmap(500, 500)
        Buffer__16 = New Bitmap(PBoxMA4_16.Width, PBoxMA4_16.Height)
        Buffer___16 = New Bitmap(PBoxMA4_16.Width, PBoxMA4_16.Height)
        g_16 = Graphics.FromImage(Buffer_16)
        g_16_2 = Graphics.FromImage(Buffer__16)
        g_16_2_ = Graphics.FromImage(Buffer___16)

        Buffer_12 = New Bitmap(500, 500)
        Buffer__12 = New Bitmap(PBoxMA4_12.Width, PBoxMA4_12.Height)
        Buffer___12 = New Bitmap(PBoxMA4_12.Width, PBoxMA4_12.Height)
        g_12 = Graphics.FromImage(Buffer_12)
        Dim g_12n As Graphics = Graphics.FromImage(Buffer__12)
        g_12_2_ = Graphics.FromImage(Buffer___12)


        ' Text anti-aliasing is set only on the scratch surfaces, because they are the only ones
        ' that draw strings; the other surfaces only copy bitmaps.
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        g_24.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        g_20.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        g_16.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        g_12.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

        g.SmoothingMode = SmoothingMode.AntiAlias
        g_2.SmoothingMode = SmoothingMode.AntiAlias
        g_2_.SmoothingMode = SmoothingMode.AntiAlias
        g_24.SmoothingMode = SmoothingMode.AntiAlias
        g_24_2.SmoothingMode = SmoothingMode.AntiAlias
        g_24_2_.SmoothingMode = SmoothingMode.AntiAlias
        g_20.SmoothingMode = SmoothingMode.AntiAlias
        g_20_2.SmoothingMode = SmoothingMode.AntiAlias
        g_20_2_.SmoothingMode = SmoothingMode.AntiAlias
        g_16.SmoothingMode = SmoothingMode.AntiAlias
        g_16_2.SmoothingMode = SmoothingMode.AntiAlias
        g_16_2_.SmoothingMode = SmoothingMode.AntiAlias
        g_12.SmoothingMode = SmoothingMode.AntiAlias
        g_12n.SmoothingMode = SmoothingMode.AntiAlias
        g_12_2_.SmoothingMode = SmoothingMode.AntiAlias

        ' New bitmaps are cleared to transparent so that only the glyphs cover what lies beneath
        ' when the layers are stacked.
        g.Clear(Color.Transparent)
        g_2.Clear(Color.Transparent)
        g_2_.Clear(Color.Transparent)
        g_24.Clear(Color.Transparent)
        g_24_2.Clear(Color.Transparent)
        g_24_2_.Clear(Color.Transparent)
        g_20.Clear(Color.Transparent)
        g_20_2.Clear(Color.Transparent)
        g_20_2_.Clear(Color.Transparent)
        g_16.Clear(Color.Transparent)
        g_16_2.Clear(Color.Transparent)
        g_16_2_.Clear(Color.Transparent)
        g_12.Clear(Color.Transparent)
        g_12n.Clear(Color.Transparent)
        g_12_2_.Clear(Color.Transparent)

        ' Size 28 uses the position as stored. The other sizes scale it by size/28, so the same
        ' relative spot is kept in every preview.
        g.DrawString(Text4, sf, brush, Textposition4_X, Textposition4_Y)
        ' With Textposition4_X = 14 the text starts at x = 12 here, and at 10, 8 and 6 for sizes
        ' 20, 16 and 12.
        g_24.DrawString(Text4, sf24, brush, Textposition4_X / 28 * 24, Textposition4_Y / 28 * 24)
        g_20.DrawString(Text4, sf20, brush, Textposition4_X / 28 * 20, Textposition4_Y / 28 * 20)
        g_16.DrawString(Text4, sf16, brush, Textposition4_X / 28 * 16, Textposition4_Y / 28 * 16)
        g_12.DrawString(Text4, sf12, brush, Textposition4_X / 28 * 12, Textposition4_Y / 28 * 12)


        'BMP drehen
        g_2.TranslateTransform(Textposition4_X, Textposition4_Y)
        ' Translating, rotating and translating back makes the turn pivot on the text position
        ' instead of the bitmap's top-left corner. The angle is negated because GDI+ rotates
        ' clockwise with y pointing down, so a positive Textwinkel4 turns the text
        ' counterclockwise on screen.
        g_2.RotateTransform(Textwinkel4 * -1)
        g_2.TranslateTransform(-Textposition4_X, -Textposition4_Y)
        ' Drawing the scratch bitmap at the origin through this transform copies the text, turned,
        ' into the layer the size of the picture box. Anything that ends up outside that size is
        ' dropped.
        g_2.DrawImage(Buffer, New Point(0, 0))

        ' Same pivot rotation for size 24. The pivot is scaled exactly as in the DrawString call
        ' so that it sits where the text was drawn; sizes 20, 16 and 12 follow the same pattern.
        g_24_2.TranslateTransform(Textposition4_X / 28 * 24, Textposition4_Y / 28 * 24)
        g_24_2.RotateTransform(Textwinkel4 * -1)
        g_24_2.TranslateTransform((-Textposition4_X) / 28 * 24, (-Textposition4_Y) / 28 * 24)
        g_24_2.DrawImage(Buffer_24, New Point(0, 0))

        g_20_2.TranslateTransform(Textposition4_X / 28 * 20, Textposition4_Y / 28 * 20)
        g_20_2.RotateTransform(Textwinkel4 * -1)
        g_20_2.TranslateTransform((-Textposition4_X) / 28 * 20, (-Textposition4_Y) / 28 * 20)
        g_20_2.DrawImage(Buffer_20, New Point(0, 0))

        g_16_2.TranslateTransform(Textposition4_X / 28 * 16, Textposition4_Y / 28 * 16)
        g_16_2.RotateTransform(Textwinkel4 * -1)
        g_16_2.TranslateTransform((-Textposition4_X) / 28 * 16, (-Textposition4_Y) / 28 * 16)
        g_16_2.DrawImage(Buffer_16, New Point(0, 0))

        g_12n.TranslateTransform(Textposition4_X / 28 * 12, Textposition4_Y / 28 * 12)
        g_12n.RotateTransform(Textwinkel4 * -1)
        g_12n.TranslateTransform((-Textposition4_X) / 28 * 12, (-Textposition4_Y) / 28 * 12)
        g_12n.DrawImage(Buffer_12, New Point(0, 0))


        ' Each box's current image is copied first and the turned text second, so the new text
        ' lies on top of everything already drawn, including earlier texts. Each picture box must
        ' already hold an image, because DrawImage throws when given Nothing.
        g_2_.DrawImage(PBoxMA4_28.Image, New Rectangle(0, 0, PBoxMA4_28.Width, PBoxMA4_28.Height),
                      New Rectangle(0, 0, PBoxMA4_28.Width, PBoxMA4_28.Height), GraphicsUnit.Pixel)
        g_24_2_.DrawImage(PBoxMA4_24.Image, New Rectangle(0, 0, PBoxMA4_24.Width, PBoxMA4_24.Height),
                      New Rectangle(0, 0, PBoxMA4_24.Width, PBoxMA4_24.Height), GraphicsUnit.Pixel)
        g_20_2_.DrawImage(PBoxMA4_20.Image, New Rectangle(0, 0, PBoxMA4_20.Width, PBoxMA4_20.Height),
                       New Rectangle(0, 0, PBoxMA4_20.Width, PBoxMA4_20.Height), GraphicsUnit.Pixel)
        g_16_2_.DrawImage(PBoxMA4_16.Image, New Rectangle(0, 0, PBoxMA4_16.Width, PBoxMA4_16.Height),
                       New Rectangle(0, 0, PBoxMA4_16.Width, PBoxMA4_16.Height), GraphicsUnit.Pixel)
        g_12_2_.DrawImage(PBoxMA4_12.Image, New Rectangle(0, 0, PBoxMA4_12.Width, PBoxMA4_12.Height),
                       New Rectangle(0, 0, PBoxMA4_12.Width, PBoxMA4_12.Height), GraphicsUnit.Pixel)


        ' Source and destination rectangles are both the box size in pixels, so the text layer is
        ' copied one to one without scaling.
        g_2_.DrawImage(Buffer_, New Rectangle(0, 0, PBoxMA4_28.Width, PBoxMA4_28.Height),
                      New Rectangle(0, 0, PBoxMA4_28.Width, PBoxMA4_28.Height), GraphicsUnit.Pixel)
        g_24_2_.DrawImage(Buffer__24, New Rectangle(0, 0, PBoxMA4_24.Width, PBoxMA4_24.Height),
                      New Rectangle(0, 0, PBoxMA4_24.Width, PBoxMA4_24.Height), GraphicsUnit.Pixel)
        g_20_2_.DrawImage(Buffer__20, New Rectangle(0, 0, PBoxMA4_20.Width, PBoxMA4_20.Height),
                       New Rectangle(0, 0, PBoxMA4_20.Width, PBoxMA4_20.Height), GraphicsUnit.Pixel)
        g_16_2_.DrawImage(Buffer__16, New Rectangle(0, 0, PBoxMA4_16.Width, PBoxMA4_16.Height),
                       New Rectangle(0, 0, PBoxMA4_16.Width, PBoxMA4_16.Height), GraphicsUnit.Pixel)
        g_12_2_.DrawImage(Buffer__12, New Rectangle(0, 0, PBoxMA4_12.Width, PBoxMA4_12.Height),
                       New Rectangle(0, 0, PBoxMA4_12.Width, PBoxMA4_12.Height), GraphicsUnit.Pixel)

        ' The composed bitmaps become the displayed images, which is why they are left out of the
        ' disposal below. Disposing them would leave the picture boxes pointing at released
        ' images.
        PBoxMA4_28.Image = Buffer__
        PBoxMA4_24.Image = Buffer___24
        PBoxMA4_20.Image = Buffer___20
        PBoxMA4_16.Image = Buffer___16
        PBoxMA4_12.Image = Buffer___12

        ' Each Graphics is released before the bitmap it draws into.
        g.Dispose()
        g_2.Dispose()
        g_2_.Dispose()

        g_24.Dispose()
        g_24_2.Dispose()
        g_24_2_.Dispose()

        g_20.Dispose()
        g_20_2.Dispose()
        g_20_2_.Dispose()

        g_16.Dispose()
        g_16_2.Dispose()
        g_16_2_.Dispose()

        g_12.Dispose()
        g_12n.Dispose()
        g_12_2_.Dispose()
        ' The scratch and rotated layers are no longer needed once their pixels have been copied
        ' into the composed bitmaps.
        Buffer.Dispose()
        Buffer_.Dispose()
        Buffer_24.Dispose()
        Buffer__24.Dispose()
        Buffer_20.Dispose()
        Buffer__20.Dispose()
        Buffer_16.Dispose()
        Buffer__16.Dispose()
        Buffer_12.Dispose()
        Buffer__12.Dispose()
        sf.Dispose()
        sf24.Dispose()
        sf20.Dispose()
        sf16.Dispose()
        sf12.Dispose()
        brush.Dispose()

    End Sub

    '                               'wurde eine XML geladen, wird XMLMaxID auf die höchste XMLID gesetzt. Dies garantiert,
    '                               'dass neue ID nicht als Doppelt vergeben werden.
    '   .ID                         'interne ID der Gruppe (wird beim Erzeugen zugewiesen von GroupMaxID)
    '   .Name                       'Gruppenname
    '   .Icon                       'Symbolnummer für Menues (wird nicht verwendet)
    '   .XMLID                      'XMLID wurde die XML gespeichert wird es aus der Datei entnommen. Für neue Symbole XMLID = GroupMaxID
    '   .Clear                      'Wert der auf True gestellt wird, wenn Inhalt oder Gruppe selber gelöscht wird.
    '   .NoTabelGesamt		        'Anzahl der Symbole (vom Nutzer ausgeschlossene in Noanzeige) für das Textfeld
    '   .NoTabel(i)			        'ausgeschlossene Symbole
    '   .SymbolGroupID		        'interne ID der Symbolgruppe (wird beim erzeugen zugewiesen von SgMaxID)
    '   .GroupID			        'ID der zugehörigen Gruppe
    '   .Name			            'Name der Symbolgruppe
    '   .Info			            'Nutzerinfo zur Symbolgruppe
    '   .DimensionX, .DimensionY    'Höchste und breiteste Dimension der Symbolgruppe
    '   .Main   ...                 'Aktuelle Zeichnung der Symbolgruppe , nur wenn noch nichts gezeichnet wurde, wird neue Zeichnung angelegt
    '   .Variante(i)  ....                  'Varianten (nur für Symbolgruppe, aber über i in for next durchgehbar)

    Private Sub Button_Load_Text1_Click(sender As Object, e As EventArgs) _
        Handles Button_Load_Text1.Click
        '*****************************************************************
        'Zugewiesen aus Schalter Button_Load_Text1
        'Aufruf des Formulars Text_im_Bild für Text 1
        '*****************************************************************

        TextBildNummer = 1
        ' TextBildNummer tells the dialog which of the four text slots to edit. ShowDialog blocks,
        ' so the refresh calls below run only after the dialog closes and see whatever it changed.
        Text_im_Bild.ShowDialog()

        Bild_Symbol()
        Gitter()
        Infobereich()
        Menuleiste_Refresh()
        TabControlSymbole.Refresh()
    End Sub

    ''' <summary>
    ''' Works like the Text 1 handler but for slot 2; the four handlers differ only in the value of
    ''' TextBildNummer.
    ''' </summary>
    Private Sub Button_Load_Text2_Click(sender As Object, e As EventArgs) _
        Handles Button_Load_Text2.Click
        '*****************************************************************
        'Zugewiesen aus Schalter Button_Load_Text2
        'Aufruf des Formulars Text_im_Bild für Text 2
        '*****************************************************************

        TextBildNummer = 2
        Text_im_Bild.ShowDialog()

        Bild_Symbol()
        Gitter()
        Infobereich()
        Menuleiste_Refresh()
        TabControlSymbole.Refresh()
    End Sub

    Private Sub Button_Load_Text3_Click(sender As Object, e As EventArgs) _
        Handles Button_Load_Text3.Click
        '*****************************************************************
        'Zugewiesen aus Schalter Button_Load_Text3
        'Aufruf des Formulars Text_im_Bild für Text 3
        '*****************************************************************

        TextBildNummer = 3
        Text_im_Bild.ShowDialog()

        Bild_Symbol()
        Gitter()
        Infobereich()
        Menuleiste_Refresh()
        TabControlSymbole.Refresh()
    End Sub

    Private Sub Button_Load_Text4_Click(sender As Object, e As EventArgs) _
        Handles Button_Load_Text4.Click
        '*****************************************************************
        'Zugewiesen aus Schalter Button_Load_Text4
        'Aufruf des Formulars Text_im_Bild für Text 4
        '*****************************************************************

        TextBildNummer = 4
        Text_im_Bild.ShowDialog()

        Bild_Symbol()
        Gitter()
        Infobereich()
        Menuleiste_Refresh()
        TabControlSymbole.Refresh()
    End Sub

    ''' <summary>
    ''' Loads a template file into Gruppen and Symbolgruppen and replaces their contents. The arrays
    ''' restart with only slot 0, which stays empty because LeseXML appends from index 1, and the
    ''' counters restart so that IDs assigned while reading begin at 1.
    ''' </summary>
    Private Sub XML_laden(ByVal Datei As String)
        ReDim Gruppen(0)  'Max Gruppe
        ReDim SortGroup(0)
        ReDim Symbolgruppen(0)      'Max Symbolgruppe
        ReDim SortSG(0)
        GroupMaxID = 0
        SgMaxID = 0
        ' XMLMaxID starts at 1 rather than 0, so it stays at least 1 even when the file holds no
        ' IDs.
        XMLMaxID = 1

        Dim Doc As New XmlDocument
        ' With no resolver, external DTDs and entities referenced by the file are not fetched.
        Doc.XmlResolver = Nothing

        ' A missing file leaves the arrays empty. A malformed file makes Load throw, and the
        ' exception is not caught here, so the arrays stay empty and ChangeTemplate keeps its old
        ' value.
        If IO.File.Exists(Datei) Then
            Doc.Load(Datei)
            If Not Doc Is Nothing Then
                ' Only the first Group element under the root SymbolGroups is taken, and its child
                ' Group elements are the groups that get read. Any further top-level Group element
                ' is ignored.
                Dim TopGruppeXML As XmlElement = Doc.SelectSingleNode(("/SymbolGroups[1]/Group[1]"))
                If Not TopGruppeXML Is Nothing Then
                    'Gruppenbereich
                    Call LeseXML(TopGruppeXML)
                End If 'If Not TopGruppeXML Is Nothing Then
            End If 'If Not Doc Is Nothing Then
        End If
        ' The loaded state is marked as unchanged, even when no file was found.
        ChangeTemplate = False
    End Sub

    ''' <summary>
    ''' Appends one Gruppen entry for each child Group and one Symbolgruppen entry for each nested
    ''' SymbolGroup, in document order. IDs come from GroupMaxID and SgMaxID, which match the array
    ''' index only because XML_laden reset both: the third group read gets ID 3 and sits in
    ''' Gruppen(3).
    ''' </summary>
    Private Sub LeseXML(ByVal Topgroup As XmlElement)
        'Funktion liest aus der geladenen XML-Datei die Daten aus und
        'schreibt sie in einem Speicher - anderer wäre zu umständlich
        Dim Group As XmlElement
        Dim SG As XmlElement
        Dim Varianten As XmlElement
        Dim Element As XmlElement

        For Each Group In Topgroup.SelectNodes("Group")
            GroupMaxID = GroupMaxID + 1
            ReDim Preserve Gruppen(UBound(Gruppen) + 1)
            ReDim Preserve SortGroup(UBound(Gruppen) + 1)
            With Gruppen(UBound(Gruppen))
                ' SortGroup starts as the identity order, with entry n pointing to group n.
                SortGroup(UBound(Gruppen)) = UBound(Gruppen)
                .ID = GroupMaxID
                .Name = GetXMLElementAttribute(Group, "Name", "")
                ' Val turns a missing attribute (empty default) or non-numeric text into 0 and
                ' reads only the leading number, so "12a" gives 12.
                .Icon = Val(GetXMLElementAttribute(Group, "GroupSymNr", ""))
                .XMLID = Val(GetXMLElementAttribute(Group, "ID", ""))
                If .XMLID > XMLMaxID Then XMLMaxID = .XMLID
                .Clear = False
                ' NotForSym entries are stored from index 1 with slot 0 unused, so the count
                ' equals the upper bound: two entries give NoTabelGesamt = 2, NoTabel(1) and
                ' NoTabel(2).
                Gruppen(UBound(Gruppen)).NoTabelGesamt = 0
                For Each Element In Group.SelectNodes("NotForSym")
                    Gruppen(UBound(Gruppen)).NoTabelGesamt = Gruppen(UBound(Gruppen)).NoTabelGesamt + 1
                    ReDim Preserve Gruppen(UBound(Gruppen)).NoTabel(Gruppen(UBound(Gruppen)).NoTabelGesamt)
                    Gruppen(UBound(Gruppen)).NoTabel(Gruppen(UBound(Gruppen)).NoTabelGesamt) = Element.InnerText
                Next Element
            End With

            'Symbolgruppenbereich
            For Each SG In Group.SelectNodes("SymbolGroup")
                SgMaxID = SgMaxID + 1
                ReDim Preserve Symbolgruppen(UBound(Symbolgruppen) + 1)
                ReDim Preserve SortSG(UBound(Symbolgruppen) + 1)
                With Symbolgruppen(UBound(Symbolgruppen))
                    ' SortSG also starts as the identity order, since SgMaxID equals the index
                    ' just added.
                    SortSG(UBound(Symbolgruppen)) = SgMaxID
                    ' A symbol group is linked to its parent by the internal ID of the group just
                    ' appended, not by that group's XMLID.
                    .GroupID = GroupMaxID
                    .Name = GetXMLElementAttribute(SG, "Name", "")
                    .Info = GetXMLElementAttribute(SG, "Info", "")
                    .DimensionX = Val(GetXMLElementAttribute(SG, "DimensionX", ""))
                    .DimensionY = Val(GetXMLElementAttribute(SG, "DimensionY", ""))
                    ' Flexible is copied as the raw attribute text, which is empty when the
                    ' attribute is absent.
                    .Flexible = GetXMLElementAttribute(SG, "Flexible", "")
                    .XMLID = Val(GetXMLElementAttribute(SG, "ID", ""))
                    .SymbolGroupID = SgMaxID
                    If .XMLID > XMLMaxID Then XMLMaxID = .XMLID
                    .Clear = False
                    Symbolgruppen(UBound(Symbolgruppen)).NoTabelGesamtSG = 0
                    ' Uses the same layout from index 1 as the group's exclusion list, with
                    ' NoTabelGesamtSG as both count and upper bound.
                    For Each Element In SG.SelectNodes("NotForSym")
                        Symbolgruppen(UBound(Symbolgruppen)).NoTabelGesamtSG = Symbolgruppen(UBound(Symbolgruppen)).NoTabelGesamtSG + 1
                        ReDim Preserve Symbolgruppen(UBound(Symbolgruppen)).NoTabelSG(Symbolgruppen(UBound(Symbolgruppen)).NoTabelGesamtSG)
                        Symbolgruppen(UBound(Symbolgruppen)).NoTabelSG(Symbolgruppen(UBound(Symbolgruppen)).NoTabelGesamtSG) = Element.InnerText
                    Next Element
                    ' Slot 0 of Variante stays empty, and variants are appended from index 1.
                    ReDim .Variante(0) 'Varianten gibt es immer
                    ' Only the first Main element is read, and it gets RotateID 0. Without one,
                    ' Main still receives an Elemente array holding only slot 0, so the array is
                    ' allocated either way.
                    If SG.SelectSingleNode("Main") IsNot Nothing Then 'Mainzeichnung existiert
                        Dim MainXML As XmlElement = SG.SelectSingleNode("Main")
                        Call ReadVariante(MainXML, .Main)
                        .Main.RotateID = 0
                    Else
                        ReDim .Main.Elemente(0)
                    End If
                    ' i restarts at 0 for each symbol group, so its variants get RotateID 1, 2,
                    ' and so on in document order, matching their index in Variante.
                    Dim i As Integer = 0
                    For Each Varianten In SG.SelectNodes("Variant")
                        i = i + 1
                        ReDim Preserve .Variante(UBound(.Variante) + 1)
                        Call ReadVariante(Varianten, .Variante(UBound(.Variante)))
                        .Variante(UBound(.Variante)).RotateID = i
                    Next
                End With
            Next SG
        Next Group
    End Sub


End Class
