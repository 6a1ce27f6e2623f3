' Loads, edits and saves the symbol-group template of the selected user table, and builds the icon
' lists and grids the editor picks symbols from. SchreibeXML serialises the in-memory Gruppen and
' Symbolgruppen arrays, in the order held by SortGroup and SortSG, into a SymbolGroups document
' through WriteVariante and the attribute helpers; ReadVariante and GetXMLElementAttribute turn
' elements back into SVariante values. The save path backs up the table, writes a history file,
' writes the template and then an indented copy. Template_laden and Template_Refresh reload the
' template and refill the grids, and the move buttons swap entries in SortGroup. The shared
' ChangeTemplate flag is set by edits here and cleared after every save or reload.
Imports Symbolgruppen_Editor2018.Init
Imports System.IO
Imports System.ComponentModel
Imports System.Xml
Imports System.Text
Imports System.IO.Compression

Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

#Region "Variablen"

#End Region

#Region "Speichern"
    ''' <summary>
    ''' Writes the template to FileName with one fixed outer Group (ID 1) holding every non-cleared
    ''' group, and each group holding its non-cleared symbol groups with their Main and Variant
    ''' children. Index 0 of every array is skipped because all loops start at 1. For each group the
    ''' inner loop scans all symbol groups, so the work grows with groups times symbol groups.
    ''' </summary>
    Private Sub SchreibeXML(ByVal FileName As String)
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        Dim xmldoc As New XmlDocument
        'let's add the XML declaration section
        Dim xmldecl As XmlDeclaration
        xmldecl = xmldoc.CreateXmlDeclaration("1.0", Nothing, Nothing)
        xmldoc.AppendChild(xmldecl)

        'let's add the root element
        Dim Root As XmlElement
        Root = xmldoc.CreateElement("SymbolGroups")
        SetXMLElementAttribute(Root, "maxID", XMLMaxID.ToString)
        xmldoc.AppendChild(Root)


        'Add Group=0
        Dim Group0 As XmlElement
        Group0 = xmldoc.CreateElement("Group")
        SetXMLElementAttribute(Group0, "Name", "Symbolgruppen")
        SetXMLElementAttribute(Group0, "GroupSymNr", "-14")
        SetXMLElementAttribute(Group0, "Toolbar", "1")
        SetXMLElementAttribute(Group0, "ID", "1")
        xmldoc.DocumentElement.AppendChild(Group0)

        Dim Group As XmlElement
        Dim NotTabelEntry As XmlElement
        Dim SGroup As XmlElement
        ' SortGroup maps display position to an index into Gruppen, so groups are written in the
        ' order the user arranged, not in array order.
        For a As Integer = 1 To UBound(Gruppen)
            i = SortGroup(a)

            If Gruppen(i).Clear = False Then
                Group = xmldoc.CreateElement("Group")
                SetXMLElementAttribute(Group, "Name", Gruppen(i).Name)
                SetXMLElementAttribute(Group, "GroupSymNr", Format(Gruppen(i).Icon, ""))
                SetXMLElementAttribute(Group, "ID", Gruppen(i).XMLID)
                Group0.AppendChild(Group)


                ' The NotForSym list is 1-based with NoTabelGesamt entries; a count of 0 writes no
                ' NotForSym children.
                If Gruppen(i).NoTabelGesamt > 0 Then
                    For b As Integer = 1 To Gruppen(i).NoTabelGesamt
                        NotTabelEntry = xmldoc.CreateElement("NotForSym")
                        NotTabelEntry.InnerText = Gruppen(i).NoTabel(b)
                        Group.AppendChild(NotTabelEntry)
                    Next
                End If

                ' A symbol group goes under this group only when its GroupID equals the group's
                ' ID; one whose GroupID matches no written group is not saved at all.
                For b As Integer = 1 To UBound(Symbolgruppen)
                    j = SortSG(b)

                    If Symbolgruppen(j).Clear = False Then
                        If Gruppen(i).ID = Symbolgruppen(j).GroupID Then
                            SGroup = xmldoc.CreateElement("SymbolGroup")
                            SetXMLElementAttribute(SGroup, "Name", Symbolgruppen(j).Name)
                            SetXMLElementAttribute(SGroup, "Info", Symbolgruppen(j).Info)
                            SetXMLElementAttribute(SGroup, "DimensionX", Format(Symbolgruppen(j).DimensionX, ""))
                            SetXMLElementAttribute(SGroup, "DimensionY", Format(Symbolgruppen(j).DimensionY, ""))
                            ' String comparison against "" means Flexible is written only when it
                            ' is non-empty, so a blank value leaves the attribute out.
                            If Symbolgruppen(j).Flexible > "" Then
                                SetXMLElementAttribute(SGroup, "Flexible", Symbolgruppen(j).Flexible)
                            End If
                            SetXMLElementAttribute(SGroup, "ID", Symbolgruppen(j).XMLID)
                            Group.AppendChild(SGroup)


                            If Symbolgruppen(j).NoTabelGesamtSG > 0 Then
                                For c As Integer = 1 To Symbolgruppen(j).NoTabelGesamtSG
                                    NotTabelEntry = xmldoc.CreateElement("NotForSym")
                                    NotTabelEntry.InnerText = Symbolgruppen(j).NoTabelSG(c)
                                    SGroup.AppendChild(NotTabelEntry)
                                Next
                            End If

                            ' Main is always written, even when marked cleared; only the numbered
                            ' variants are filtered by their Clear flag.
                            WriteVariante(SGroup, Symbolgruppen(j).Main, "Main")

                            For k = 1 To UBound(Symbolgruppen(j).Variante)
                                If Symbolgruppen(j).Variante(k).Clear = False Then
                                    WriteVariante(SGroup, Symbolgruppen(j).Variante(k), "Variant")
                                End If
                            Next


                        End If
                    End If
                Next

            End If
        Next

        ' ChangeTemplate is reset only after Save returns, so a failed write leaves the template
        ' marked as changed.
        xmldoc.Save(FileName)
        ChangeTemplate = False
    End Sub

    ''' <summary>
    ''' Appends one child element named Name (Main or Variant) to Node and fills it with one Element
    ''' per entry of Variante.Elemente from index 1. Element text is the symbol number; x and y are
    ''' always written, FlexibleX and FlexibleY only when non-zero.
    ''' </summary>
    Private Sub WriteVariante(ByRef Node As XmlElement, ByRef Variante As SVariante, ByVal Name As String)
        Dim VariantNode As XmlElement
        Dim ElementNode As XmlElement
        VariantNode = Node.OwnerDocument.CreateElement(Name)
        ' Main omits a zero Rotate, while every Variant carries Rotate even when it is 0, so the
        ' two element kinds differ in which attributes a reader can expect.
        If Name = "Main" Then
            SetXMLElementAttributeIfNotZero(VariantNode, "Rotate", Variante.Rotate)
        Else
            SetXMLElementAttributeIFZero(VariantNode, "Rotate", Variante.Rotate)
        End If

        Node.AppendChild(VariantNode)

        For i As Integer = 1 To UBound(Variante.Elemente)
            ElementNode = Node.OwnerDocument.CreateElement("Element")
            SetXMLElementAttribute(ElementNode, "x", Format(Variante.Elemente(i).X, ""))
            SetXMLElementAttribute(ElementNode, "y", Format(Variante.Elemente(i).Y, ""))
            SetXMLElementAttributeIfNotZero(ElementNode, "FlexibleX", Variante.Elemente(i).FlexibleX)
            SetXMLElementAttributeIfNotZero(ElementNode, "FlexibleY", Variante.Elemente(i).FlexibleY)
            ' Non-negative numbers are padded to four digits, for example 7 becomes "0007" and
            ' 1234 stays "1234"; negative numbers such as -1 or -2 are written unpadded.
            If Variante.Elemente(i).SymNr > -1 Then
                ElementNode.InnerText = Format(Variante.Elemente(i).SymNr, "0000")
            Else
                ElementNode.InnerText = Variante.Elemente(i).SymNr
            End If

            VariantNode.AppendChild(ElementNode)
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds Variante from a Main or Variant element; a missing Rotate, FlexibleX or FlexibleY
    ''' attribute yields an empty default, which Val turns into 0, matching how WriteVariante omits
    ''' zero values.
    ''' </summary>
    Private Sub ReadVariante(ByRef Node As XmlElement, ByRef Variante As SVariante)
        Variante.Rotate = Val(GetXMLElementAttribute(Node, "Rotate"))
        Variante.Clear = False

        ' Slot 0 stays unused so the elements are 1-based like WriteVariante expects; an element
        ' without children ends with UBound 0 and writes nothing back.
        ReDim Variante.Elemente(0)
        Dim Unternode As XmlElement
        ' Only Element children with both an x and a y attribute are read; others are skipped
        ' silently.
        For Each Unternode In Node.SelectNodes("Element[@x][@y]")
            ReDim Preserve Variante.Elemente(UBound(Variante.Elemente) + 1)
            With Variante.Elemente(UBound(Variante.Elemente))
                .X = Val(GetXMLElementAttribute(Unternode, "x"))
                .Y = Val(GetXMLElementAttribute(Unternode, "y"))
                .FlexibleX = Val(GetXMLElementAttribute(Unternode, "FlexibleX"))
                .FlexibleY = Val(GetXMLElementAttribute(Unternode, "FlexibleY"))
                .SymNr = Val(Unternode.InnerText)
            End With

        Next

    End Sub

    ''' <summary>
    ''' Schreibt in das Element ein neues Attribut mit dem per Value als String übergebenen Wert
    ''' </summary>
    ''' <param name="Node">Element</param>
    ''' <param name="AttrName">Name der Attributes</param>
    ''' <param name="Value">Wert als String</param>
    Public Sub SetXMLElementAttribute(ByRef Node As XmlElement, ByVal AttrName As String, ByVal Value As String)
        ' Any runtime error, for example a Node of Nothing, is skipped and the call then does
        ' nothing more.
        On Error Resume Next

        Dim Attrib As XmlAttribute
        ' Reusing an existing attribute keeps one attribute per name, so calling this twice on the
        ' same element overwrites instead of adding a duplicate.
        Attrib = Node.Attributes.GetNamedItem(AttrName)
        If Attrib Is Nothing Then
            Attrib = Node.OwnerDocument.CreateAttribute(AttrName)
            Attrib.Value = Value
            Node.Attributes.SetNamedItem(Attrib)
        Else
            Attrib.Value = Value
        End If


    End Sub

    ''' <summary>
    ''' Liest aus einem XML Element auf eine Ebene tiefer den Inhalt eines Elementes vom Typ Textwert aus und übr
    ''' </summary>   
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetXMLElement(ByRef Node As XmlElement, ByVal ElementName As String, ByVal DefaultValue As String) As String
        Dim Ergebnis As String
        Dim Element As XmlElement
        ' ElementName is an XPath relative to Node; when nothing matches, DefaultValue is returned
        ' unchanged.
        Element = Node.SelectSingleNode(ElementName)
        If Element Is Nothing = False Then
            Ergebnis = Element.InnerText
        Else
            Ergebnis = DefaultValue

        End If

        GetXMLElement = Ergebnis
    End Function

    ''' <summary>
    ''' Schreibt in das Element ein neues Attribut mit dem per Value als Integer übergebenen Wert,
    ''' auch wenn dieser 0 ist.
    ''' </summary>
    ''' <param name="Node">Element</param>
    ''' <param name="AttrName">Name der Attributes</param>
    ''' <param name="Value">Wert als Integer</param>
    Public Sub SetXMLElementAttributeIFZero(ByRef Node As XmlElement, ByVal AttrName As String, ByVal Value As Integer)
        On Error Resume Next
        SetXMLElementAttribute(Node, AttrName, Format(Value, ""))
    End Sub

    ''' <summary>
    ''' Schreibt in das Element ein neues Attribut mit dem per Value als Integer übergebenen Wert,
    ''' so fern dieser von 0 verschieden ist.
    ''' </summary>
    ''' <param name="Node">Element</param>
    ''' <param name="AttrName">Name der Attributes</param>
    ''' <param name="Value">Wert als Integer</param>
    Public Sub SetXMLElementAttributeIfNotZero(ByRef Node As XmlElement, ByVal AttrName As String, ByVal Value As Integer)
        On Error Resume Next

        ' For a zero value an attribute left from an earlier write is removed, so a reused element
        ' never keeps a stale non-zero value.
        If Value <> 0 Then
            SetXMLElementAttribute(Node, AttrName, Format(Value, ""))
        Else
            Dim Attrib As XmlAttribute
            Attrib = Node.Attributes.GetNamedItem(AttrName)
            If Attrib Is Nothing = False Then
                Node.Attributes.RemoveNamedItem(AttrName)
            End If
        End If



    End Sub

    ''' <summary>
    ''' Erstellt ein neues Child-Element Element mit dem per Value übergebenen Wert als String
    ''' </summary>
    ''' <param name="Document">Gesamtes Document</param>
    ''' <param name="Node">Übergeordnetes Element</param>
    ''' <param name="ElementName">Name des Elementes</param>
    ''' <param name="Value">Wert als String</param>
    Public Sub CreateXMLElement(ByRef Document As XmlDocument, ByRef Node As XmlElement, ByVal ElementName As String, ByVal Value As String)
        ' The child is created through Document, so Document must be the owner of Node for
        ' AppendChild to accept it.
        Dim Child As XmlElement
        Child = Document.CreateElement(ElementName)
        Child.InnerText = Value
        Node.AppendChild(Child)
    End Sub

#End Region

    ''' <summary>
    ''' Liest aus einer XMl-Datei die Einstellungen, wenn vorhanden und ansonsten Default-Werte
    ''' und gibt den Wert als String zurück
    ''' </summary>
    ''' <param name="Node">XML - Element</param>
    ''' <param name="AttrName">Name des Attributes, das gesucht wird</param>
    ''' <param name="DefaultValue">DefaultValue wenn die Einstellung nicht vorhanden ist</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetXMLElementAttribute(ByRef Node As XmlElement, ByVal AttrName As String, Optional ByVal DefaultValue As String = "") As String
        ' A missing attribute returns DefaultValue, which is an empty string when the caller
        ' passes none; callers feeding the result to Val therefore read 0.
        On Error Resume Next

        If Node.Attributes.GetNamedItem(AttrName) Is Nothing Then
            GetXMLElementAttribute = DefaultValue
        Else
            With Node.Attributes.GetNamedItem(AttrName)
                GetXMLElementAttribute = .Value
            End With

        End If

    End Function

#Region "Template setzen"
    ''' <summary>
    ''' Anzahl_UT greater than 0 means a user table is selectable; the combo box index is 0-based
    ''' while Template_Datei is read from index 1, hence the +1.
    ''' </summary>
    Private Sub Template_laden()
        If Anzahl_UT > 0 Then
            AllIconForGroup()
            ' AllIconForGroup runs first so the icon lists and the template grid exist before the
            ' XML data and the grids that show its symbols are filled.
            XML_laden(Template_Datei(CB_Usertabellen.SelectedIndex + 1))
            FülleDGVGruppen(0)
            FülleDGVSymbolgruppen(0)
            FülleDGVRotation(0)
            FülleDGVSGzeichnen()
        Else
            ' Without user tables the template is loaded with an empty path and every list and
            ' grid is emptied, leaving nothing marked as changed.
            XML_laden("")
            ImageListTreeGesamt.Images.Clear()
            ImageListTemplate.Images.Clear()
            DGV_Template.Rows.Clear()
            DGV_Sondersymbole.Rows.Clear()
            DGV_Group.Rows.Clear()
            RefreshButtonsGroup()
            DGV_Symbolgroup.Rows.Clear()
            RefreshButtonsSymbolgroup()
            DGV_Rotation.Rows.Clear()
            RefreshButtonsRotation()
            DGV_SGzeichnen.Rows.Clear()
            DGV_SGzeichnen.Columns.Clear()
            ChangeTemplate = False
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds ImageListTreeGesamt, ImageListTemplate, DGV_Template and DGV_Sondersymbole from
    ''' scratch; SymboltabellenRefresh is held True for the whole rebuild and cleared at the end.
    ''' </summary>
    Private Sub AllIconForGroup()
        'wie beim Start belegen
        SymboltabellenRefresh = True

        ImageListTreeGesamt.Images.Clear()
        ImageListTemplate.Images.Clear()
        DGV_Template.Rows.Clear()
        DGV_Sondersymbole.Rows.Clear()
        PanelSyAnzeige.BackgroundImage = Nothing

        ' The copied tree images fill positions 0 to WDPSymbole-1 of ImageListTreeGesamt, and the
        ' generated icons are added after them.
        WDPSymbole = ImageListTree.Images.Count


        For i As Integer = 0 To ImageListTree.Images.Count - 1
            ImageListTreeGesamt.Images.Add(ImageListTree.Images.Keys(i), ImageListTree.Images(i))
        Next

        ' The empty-field icon is the single source pixel at (1,1) of SymQuellBmp stretched over
        ' 16×16.
        Dim LEERE As New System.Drawing.Bitmap(16, 16)
        Dim userGraphics As Graphics = Graphics.FromImage(LEERE)
        userGraphics.Clear(Color.Transparent)
        Dim srcRect1 As New Rectangle(1, 1, 1, 1)
        Dim destRect1 As New Rectangle(0, 0, 16, 16)
        userGraphics.DrawImage(SymQuellBmp, destRect1, srcRect1, GraphicsUnit.Pixel)
        Panel_Leer.BackgroundImage = LEERE

        ' The transparent icon is filled with the drawing grid's background colour so it blends
        ' into DGV_SGzeichnen.
        Dim TRANS As New System.Drawing.Bitmap(16, 16)
        Dim userGraphics2 As Graphics = Graphics.FromImage(TRANS)
        userGraphics2.Clear(DGV_SGzeichnen.BackgroundColor)


        Panel_Transparent.BackgroundImage = TRANS

        Dim imgy As Integer
        ' Builds 1380 icons, one per Matrix entry from 0 to 1379, each in an 18-pixel bordered
        ' version for the tree list and a 16-pixel inner version for the template list.
        For i As Integer = 0 To 1379
            Select Case i
                ' Indices in these ranges take their image from the cell row at yMatrix*17; all
                ' other indices use the row 17 pixels lower.
                Case 70 To 71, 96 To 163, 300, 468 To 587, 852 To 947, 68 To 69, 72 To 93, 388 To 393, 396 To 421, 428 To 467, 788 To 851, 948 To 1091
                    imgy = 0
                Case Else
                    imgy = 1
            End Select

            ' The 19×19 bitmap receives an 18×18 drawing, so its last row and column stay
            ' transparent.
            Dim imgAufbau As New System.Drawing.Bitmap(19, 19)
            Dim userGraphics_1 As Graphics = Graphics.FromImage(imgAufbau)
            userGraphics_1.Clear(Color.Transparent)

            'grösse des Bildes festlegen

            Dim ImgRect As Integer = Matrix(i).xMatrix * 17
            Dim tmpRect1y0 As Integer = Matrix(i).yMatrix * 17
            Dim tmpRect1y1 As Integer = Matrix(i).yMatrix * 17 + 17

            ' Cells lie on a 17-pixel grid; for xMatrix 2 and yMatrix 3 the bordered source is
            ' 18×18 at (34,51), or at (34,68) for the lower row.
            Dim srcRect As New Rectangle(ImgRect, tmpRect1y0, 18, 18)
            Dim srcRect_1 As New Rectangle(ImgRect, tmpRect1y1, 18, 18)
            Dim destRectRand As New Rectangle(0, 0, 18, 18)

            Dim imgAufbau2 As New System.Drawing.Bitmap(16, 16)
            Dim userGraphics_2 As Graphics = Graphics.FromImage(imgAufbau2)
            userGraphics_2.Clear(Color.Transparent)

            ' The inner 16×16 source starts one pixel in from the bordered one, in the example
            ' (35,52) or (35,69), which drops the cell border.
            Dim ImgRect2 As Integer = Matrix(i).xMatrix * 17 + 1
            Dim tmpRect1y02 As Integer = Matrix(i).yMatrix * 17 + 1
            Dim tmpRect1y12 As Integer = Matrix(i).yMatrix * 17 + 18
            Dim srcRect0 As New Rectangle(ImgRect2, tmpRect1y02, 16, 16)
            Dim srcRect2_1 As New Rectangle(ImgRect2, tmpRect1y12, 16, 16)
            Dim destRectRand2 As New Rectangle(0, 0, 16, 16)

            Select Case imgy
                Case 0
                    userGraphics_1.DrawImage(SymQuellBmp, destRectRand, srcRect, GraphicsUnit.Pixel)
                    userGraphics_2.DrawImage(SymQuellBmp, destRectRand2, srcRect0, GraphicsUnit.Pixel)
                Case 1
                    userGraphics_1.DrawImage(SymQuellBmp, destRectRand, srcRect_1, GraphicsUnit.Pixel)
                    userGraphics_2.DrawImage(SymQuellBmp, destRectRand2, srcRect2_1, GraphicsUnit.Pixel)
            End Select
            userGraphics_1.Dispose()
            userGraphics_2.Dispose()

            ImageListTreeGesamt.Images.Add(i.ToString, imgAufbau)


            ImageListTemplate.Images.Add(i.ToString, imgAufbau2)
            ' Rows are added one per icon into a grid cleared above, so row index, image index and
            ' the text in column 1 all equal i.
            DGV_Template.Rows.Add()
            DGV_Template.Item(1, i).Value = i.ToString
            DGV_Template.Item(0, i).Value = ImageListTemplate.Images(i)
            DGV_Template.Rows(i).Height = 18


        Next i

        'Symbolgruppen, Positionsnummer der Zähler-Symbolgruppe, Leerfeld und transparente Partner füllen
        DGV_Sondersymbole.Rows.Add()
        DGV_Sondersymbole.Item(1, 0).Value = "Zähler"
        DGV_Sondersymbole.Item(0, 0).Value = Panel_Zähler.BackgroundImage
        DGV_Sondersymbole.Rows(0).Height = 18
        ' Each special row keeps its number in Tag; the Leerfeld row's -1 equals the TempSyNr
        ' chosen as default below.
        DGV_Sondersymbole.Rows(0).Tag = 4010
        DGV_Sondersymbole.Rows.Add()
        DGV_Sondersymbole.Item(1, 1).Value = "Leerfeld"
        DGV_Sondersymbole.Item(0, 1).Value = Panel_Leer.BackgroundImage
        DGV_Sondersymbole.Rows(1).Height = 18
        DGV_Sondersymbole.Rows(1).Tag = -1
        DGV_Sondersymbole.Rows.Add()
        DGV_Sondersymbole.Item(1, 2).Value = "transparent"
        DGV_Sondersymbole.Item(0, 2).Value = Panel_Transparent.BackgroundImage
        DGV_Sondersymbole.Rows(2).Height = 18
        DGV_Sondersymbole.Rows(2).Tag = -2
        DGV_Sondersymbole.Rows.Add()
        DGV_Sondersymbole.Item(1, 3).Value = "ZNF"
        ' This row reuses template icon 300, which the loop above has already created.
        DGV_Sondersymbole.Item(0, 3).Value = ImageListTemplate.Images(300)
        DGV_Sondersymbole.Rows(3).Height = 18
        DGV_Sondersymbole.Rows(3).Tag = 300


        DGV_Template.ClearSelection()
        ' Selection defaults to the Leerfeld row, and TempSyNr and the preview panel are set to
        ' match it.
        DGV_Sondersymbole.CurrentCell = DGV_Sondersymbole.Item(0, 1)
        TempSyNr = -1
        PanelSyAnzeige.BackgroundImage = Panel_Leer.BackgroundImage


        'Refresh aufgehoben
        SymboltabellenRefresh = False

    End Sub

    ''' <summary>
    ''' Fills DGV_Flex with four rows whose row index equals the ImageListFlex index, so TempFlex
    ''' can index the image list directly.
    ''' </summary>
    Private Sub AllIconsForFlex()
        DGV_Flex.Rows.Clear()
        PanelFlexAnzeige.BackgroundImage = Nothing

        DGV_Flex.Rows.Add()
        DGV_Flex.Item(1, 0).Value = "kein Flex"
        DGV_Flex.Item(0, 0).Value = ImageListFlex.Images(0)
        DGV_Flex.Rows(0).Height = 20

        DGV_Flex.Rows.Add()
        DGV_Flex.Item(1, 1).Value = "Flex X"
        DGV_Flex.Item(0, 1).Value = ImageListFlex.Images(1)
        DGV_Flex.Rows(1).Height = 20

        DGV_Flex.Rows.Add()
        DGV_Flex.Item(1, 2).Value = "Flex Y"
        DGV_Flex.Item(0, 2).Value = ImageListFlex.Images(2)
        DGV_Flex.Rows(2).Height = 20

        DGV_Flex.Rows.Add()
        DGV_Flex.Item(1, 3).Value = "Flex X/Y"
        DGV_Flex.Item(0, 3).Value = ImageListFlex.Images(3)
        DGV_Flex.Rows(3).Height = 20

        DGV_Flex.CurrentCell = DGV_Flex.Item(0, 0)
        TempFlex = 0
        PanelFlexAnzeige.BackgroundImage = ImageListFlex.Images(TempFlex)

    End Sub

#End Region

#Region "Buttons zum Gruppen bearbeiten"

    ''' <summary>
    ''' Order matters: the current table is backed up and a history entry written before the
    ''' template file is overwritten, then an indented copy is written from the saved file.
    ''' </summary>
    Private Sub Save_SGTemplate()
        Dim xxx As String = DateTime.Now.ToString
        ' The timestamp becomes a file-name suffix by replacing dots, colons, spaces, slashes and
        ' dashes with underscores, so "dd.MM.yyyy HH:mm:ss" turns into "_dd_MM_yyyy_HH_mm_ss".
        Dim xxa As String = "_" & xxx.Replace(".", "_").Replace(":", "_").Replace(" ", "_").Replace("/", "_").Replace("-", "_")
        BackupTabelle(xxa)
        History_Tabelle_EditSGTemplate(xxx, xxa)

        SchreibeXML(Template_Datei(CB_Usertabellen.SelectedIndex + 1))
        XML_Format(Template_Datei(CB_Usertabellen.SelectedIndex + 1))

        ChangeTemplate = False
    End Sub

    ''' <summary>
    ''' Creates SGE_Tabelle_&lt;suffix&gt;.VST in Verlaufordner and records the readable timestamp
    ''' and the action editTemplate under the selected table's symbol path.
    ''' </summary>
    Private Sub History_Tabelle_EditSGTemplate(ByVal datum1 As String, ByVal datum2 As String)
        Dim dateiname As String = Backslash(Verlaufordner, True) & "SGE_Tabelle_" & datum2 & ".VST"
        XMLCreate(dateiname)
        XMLWrite(dateiname, Symbolpfad(CB_Usertabellen.SelectedIndex + 1), "Time", datum1)
        XMLWrite(dateiname, Symbolpfad(CB_Usertabellen.SelectedIndex + 1), "Action", "editTemplate")
    End Sub

    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        ' All four refresh flags stay True for the whole save and are cleared together before the
        ' confirmation message.
        GruppenRefresh = True
        SymbolgruppenRefresh = True
        RotationRefresh = True
        FlexRefresh = True

        Me.Cursor = Cursors.WaitCursor
        Save_SGTemplate()
        Me.Cursor = Cursors.Default

        GruppenRefresh = False
        SymbolgruppenRefresh = False
        RotationRefresh = False
        FlexRefresh = False

        MessageBox.Show(Me, Clear_8, TE_Programname, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub

    Private Sub Button_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Refresh.Click
        ' No is the default button; Template_Refresh replaces in-memory edits with the file
        ' contents and clears ChangeTemplate.
        If MessageBox.Show(Me, Clear_9 & vbNewLine & Clear_10, TE_Programname, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub
        Template_Refresh()
    End Sub

    ''' <summary>
    ''' Reloads the selected template, or an empty one when no user table exists, then refills all
    ''' grids from the new data.
    ''' </summary>
    Private Sub Template_Refresh()
        Me.Cursor = Cursors.WaitCursor

        If Anzahl_UT > 0 Then
            XML_laden(Template_Datei(CB_Usertabellen.SelectedIndex + 1))
        Else
            XML_laden("")
        End If

        FülleDGVGruppen(0)
        FülleDGVSymbolgruppen(0)
        FülleDGVRotation(0)
        FülleDGVSGzeichnen()


        ChangeTemplate = False
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button_Renumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Renumber.Click
        If MessageBox.Show(Me, Clear_11 & vbNewLine & Clear_10, TE_Programname, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub
        ' RenumberID rewrites the file only, so the reload that follows is needed to bring the
        ' in-memory IDs in line with it.
        RenumberID()

        Template_Refresh()

    End Sub
    ''' <summary>
    ''' Renumbers IDs in the selected template file, starting after the maxID that HoleMaxID reads;
    ''' every symbol group is numbered first, then every group below the outer Group, and the outer
    ''' Group is fixed at 1. For example, with maxID 50 and two groups of 3 and 2 symbol groups,
    ''' symbol groups get 51 to 55, groups 56 and 57, and maxID becomes 57.
    ''' </summary>
    Private Sub RenumberID()
        Dim xxx As Integer = HoleMaxID()
        If Anzahl_UT > 0 Then
            Dim Datei As String = Template_Datei(CB_Usertabellen.SelectedIndex + 1)

            Dim XMLSGTemplate As New XmlDocument
            Dim i As Integer = xxx + 1
            Dim xxy As Integer

            ' When the file is missing nothing is saved and no message appears.
            If System.IO.File.Exists(Datei) Then
                XMLSGTemplate.Load(Datei)
                If XMLSGTemplate Is Nothing = False Then

                    Dim RootElement As XmlElement = XMLSGTemplate.SelectSingleNode("/SymbolGroups[1]")
                    Dim Group1 As XmlElement = XMLSGTemplate.SelectSingleNode("/SymbolGroups[1]/Group[1]")
                    Dim Group As XmlElement
                    Dim SGroup As XmlElement
                    Dim Untergruppe As XmlElement
                    If Group1 Is Nothing = False Then
                        'Gruppen vom Typ Group
                        For Each Group In Group1.SelectNodes("Group")
                            'Symbolgruppen
                            For Each SGroup In Group.SelectNodes("SymbolGroup")
                                ' Symbol groups in all groups share one running counter, so their
                                ' IDs are unique across the whole template.
                                xxx = xxx + 1
                                SetXMLElementAttribute(SGroup, "ID", xxx.ToString)
                            Next

                        Next
                        'Untergruppen
                        For Each Untergruppe In Group1.SelectNodes("Group")
                            xxx = xxx + 1
                            SetXMLElementAttribute(Untergruppe, "ID", xxx.ToString)
                        Next

                        xxy = xxx
                        ' The outer Group keeps ID 1, and maxID records the last number handed out
                        ' for the next renumbering.
                        SetXMLElementAttribute(Group1, "ID", "1")
                        SetXMLElementAttribute(RootElement, "maxID", xxx.ToString)
                    End If

                End If
                XMLSGTemplate.Save(Datei)

                ' i-1 is the starting maxID, so the message appears only when at least one ID was
                ' assigned; the range shown runs from i to the last ID, 51 to 57 in the example.
                If xxx > i - 1 Then
                    MessageBox.Show(Me, "Neue Nummerierung der ID's" & vbNewLine & "von " & i.ToString & " bis " & xxy.ToString, Textbausteine.TE_Programname, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Holt aus der Datei Sym_SGTemplate.DAT die aktuell größte vergebene ID
    ''' </summary>
    ''' <returns></returns>
    Private Function HoleMaxID() As Integer
        ' Returns 0 when Sym_SGTemplate.DAT or its SymbolGroups root is missing, or when maxID is
        ' absent.
        Dim XMLSGTemplate As New XmlDocument
        Dim Root As XmlElement
        ' This local hides the XMLMaxID that SchreibeXML writes, so reading the value here leaves
        ' that one untouched.
        Dim XMLMaxID As Integer = 0

        ' The path is built from WDPordner and WDPSymbolordner, not from the selected user table's
        ' template file.
        Dim Datei As String = Backslash(Backslash(WDPordner, True) & WDPSymbolordner, True) & "Sym_SGTemplate.DAT"
        If System.IO.File.Exists(Datei) Then
            XMLSGTemplate.Load(Datei)
            If XMLSGTemplate Is Nothing = False Then
                Root = XMLSGTemplate.SelectSingleNode("/SymbolGroups")
                If Root Is Nothing = False Then
                    XMLMaxID = Val(GetXMLElementAttribute(Root, "maxID"))
                End If
            End If


        End If


        HoleMaxID = XMLMaxID
    End Function

    ''' <summary>
    ''' Reloads the saved file and writes it UTF-8 encoded to the same path with "2" appended; the
    ''' file written by SchreibeXML is left as is.
    ''' </summary>
    Private Sub XML_Format(ByVal datei As String)
        Dim xmldoc As New XmlDocument()
        xmldoc.Load(datei)

        ' Indentation counts IndentChar characters, so each nesting level is indented by four
        ' tabs.
        Dim writer As New XmlTextWriter(datei & "2", System.Text.Encoding.UTF8)
        writer.Formatting = Formatting.Indented
        writer.Indentation = 4
        writer.IndentChar = ControlChars.Tab
        xmldoc.Save(writer)
        writer.Close()
    End Sub


#End Region


    ''' <summary>
    ''' Moves the selected group one row up by swapping its position in SortGroup with the group
    ''' shown above it; the first row cannot move up.
    ''' </summary>
    Private Sub ButtonMoveUpGruppe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMoveUpGruppe.Click
        If DGV_Group.Rows.Count > 1 Then
            If DGV_Group.CurrentCell.RowIndex > 0 Then
                GruppenRefresh = True

                ' The swap reads the untouched SortGroup and writes into a copy. With
                ' SortGroup(1)=3 and SortGroup(2)=5, the current row showing 5 and the row above
                ' showing 3, the copy becomes 5 and 3; swapping in place would let the second test
                ' undo the first.
                Dim SortGroupTemp(UBound(SortGroup)) As Integer
                Array.Copy(SortGroup, SortGroupTemp, UBound(SortGroup) + 1)
                Dim GroupIDOben As Integer = DGV_Group.Item(0, DGV_Group.CurrentCell.RowIndex).Value
                Dim GroupIDUnten As Integer = DGV_Group.Item(0, DGV_Group.CurrentCell.RowIndex - 1).Value

                For i As Integer = 1 To UBound(SortGroup)
                    If SortGroup(i) = GroupIDUnten Then SortGroupTemp(i) = GroupIDOben
                    If SortGroup(i) = GroupIDOben Then SortGroupTemp(i) = GroupIDUnten


                Next


                Array.Copy(SortGroupTemp, SortGroup, UBound(SortGroup) + 1)

                ' GruppenRefresh covers only the group grid refill, which gets the moved group's
                ' ID; the dependent grids are then rebuilt from the first entry.
                FülleDGVGruppen(GroupIDOben)
                GruppenRefresh = False
                FülleDGVSymbolgruppen(0)
                FülleDGVRotation(0)
                FülleDGVSGzeichnen()

                ChangeTemplate = True

            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the move-up handler using the row below; the last row cannot move down.
    ''' </summary>
    Private Sub ButtonMoveDownGruppe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMoveDownGruppe.Click
        If DGV_Group.Rows.Count > 1 Then
            If DGV_Group.CurrentCell.RowIndex < DGV_Group.Rows.Count - 1 Then
                GruppenRefresh = True

                Dim SortGroupTemp(UBound(SortGroup)) As Integer
                Array.Copy(SortGroup, SortGroupTemp, UBound(SortGroup) + 1)
                Dim GroupIDOben As Integer = DGV_Group.Item(0, DGV_Group.CurrentCell.RowIndex).Value
                Dim GroupIDUnten As Integer = DGV_Group.Item(0, DGV_Group.CurrentCell.RowIndex + 1).Value

                ' Same copy-based swap as moving up, so the order of the two tests does not
                ' matter.
                For i As Integer = 1 To UBound(SortGroup)
                    If SortGroup(i) = GroupIDOben Then SortGroupTemp(i) = GroupIDUnten
                    If SortGroup(i) = GroupIDUnten Then SortGroupTemp(i) = GroupIDOben
                Next


                Array.Copy(SortGroupTemp, SortGroup, UBound(SortGroup) + 1)

                FülleDGVGruppen(GroupIDOben)
                GruppenRefresh = False
                FülleDGVSymbolgruppen(0)
                FülleDGVRotation(0)
                FülleDGVSGzeichnen()

                ChangeTemplate = True
            End If
        End If
    End Sub

End Class
