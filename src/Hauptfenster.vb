' Declares the state shared by a Windows Forms window class whose other parts are declared
' elsewhere as Partial. The state includes size integers, Boolean flags, drawing pens, a brush and
' a dash array, image and graphics handles, record arrays with integer sort-index arrays, copy
' buffers, and the grid columns, buttons and menu items exposed WithEvents. No field has an
' initializer, so each one holds its type's default until some method assigns it. Methods
' elsewhere in the partial class read and change these fields directly.
Imports System.Xml, System.IO, System.IO.Compression, System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Hauptfenster
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Integer fields such as these start at 0, so any code that reads them before they are
    ''' assigned sees zero rather than a real size.
    ''' </summary>
    Private ScreenBreite As Integer
    Private ScreenHöhe As Integer

    ''' <summary>
    ''' Array fields declared without a size are Nothing at first; they must be created with New or
    ''' ReDim before being indexed, and their Length then bounds every valid index.
    ''' </summary>
    Private Symbol_Dateninhalt As Boolean()
    Private Anzahl_belegt As Integer
    Private Anzahl_speichern As Integer
    Private Übertrag As Boolean
    Private colBrush_leer As Brush
    ''' <summary>
    ''' Boolean flags in this class all start False.
    ''' </summary>
    Private StopRefresh As Boolean

    Private XMLDateiname As String
    Private letzeTabelle As Integer
    Private NoRefresh As Boolean

    ''' <summary>
    ''' The Image and the Graphics are separate disposable GDI+ objects, and both are Nothing until
    ''' assigned.
    ''' </summary>
    Private SymQuellBmp As Image
    Private SymQuellGrafik As Graphics
    Private SymboleImProjekt As Boolean()
    Private SymboleElementar As Boolean()
    Private SymClear As Boolean
    Private SymResetFrei As Boolean

    Private Pic1 As Boolean
    Private Pic2 As Boolean
    Private Pic3 As Boolean
    Private Pic4 As Boolean
    Private wdpAktiv As Boolean
    Private Warnfarbe As Integer


    Private KoorPunkt As Integer
    Private KoorLinie As Integer
    Private KoorPunktLinie As Integer
    ''' <summary>
    ''' Pens and the brush hold unmanaged GDI+ handles and implement IDisposable.
    ''' </summary>
    Private blackPen As Pen
    Private whitePen As Pen
    Private redPen As Pen
    Private yellowPenLinie As Pen
    Private yellowPenPunkte As Pen
    ''' <summary>
    ''' A Single array is the element type that Pen.DashPattern takes.
    ''' </summary>
    Private dashValues As Single()

    Private Load_Ok As Boolean

    Private Tabelle_in_Projekte As Integer
    Private Panelbreite As Integer
    Private Panelhöhe As Integer
    Private Iconname As String()

    Private WDPSymbole As Integer
    ''' <summary>
    ''' Two Integer fields are declared on one line, and each carries the type named after it.
    ''' </summary>
    Private TempSyNr As Integer, TempFlex As Integer

    Private GruppenRefresh As Boolean
    Private SymbolgruppenRefresh As Boolean
    Private RotationRefresh As Boolean
    Private SymboltabellenRefresh As Boolean
    Private FlexRefresh As Boolean

    Private NewBildordner As String
    Private NewImportZIPordner As String

    Private GroupMaxID As Integer
    Private SgMaxID As Integer
    Private XMLMaxID As Integer

    ''' <summary>
    ''' These record arrays begin as Nothing, like the integer sort arrays declared below them.
    ''' </summary>
    Private Gruppen As SGroup()
    Private Symbolgruppen As SSymbolGroup()

    Private KopieSymbolgruppe As SSymbolGroup
    Private KopieElementeUp As SVariante
    Private KopieElementeDown As SVariante

    ''' <summary>
    ''' Each of the three names is its own Integer array, all declared on one line.
    ''' </summary>
    Private SortGroup As Integer(), SortSG As Integer(), SortRotate As Integer()
    Private CutCopy As Integer

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from anywhere in the assembly. Because they are
    ''' WithEvents, a Handles clause follows whatever instance is assigned, and assigning a new
    ''' instance detaches the handlers from the old one.
    ''' </summary>
    Friend WithEvents ButtonLöschenRotation As System.Windows.Forms.Button
    Friend WithEvents ButtonNeuRotation As System.Windows.Forms.Button
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PanelBetaButtons As System.Windows.Forms.Panel
    Friend WithEvents ContextMenuRotation As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem32 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem34 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem35 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem36 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonICO As System.Windows.Forms.Button
    Friend WithEvents ButtonCopyRotation As System.Windows.Forms.Button
    Friend WithEvents ButtonCopyRotationMirror As System.Windows.Forms.Button
    Friend WithEvents ButtonClear As System.Windows.Forms.Button
    Friend WithEvents Panel_AutoRotate As System.Windows.Forms.Panel
    Friend WithEvents Button_Renumber As System.Windows.Forms.Button
    ''' <summary>
    ''' Cells of a DataGridViewButtonColumn raise the grid's CellContentClick event when clicked,
    ''' while image columns show an Image value in each cell.
    ''' </summary>
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewButtonColumn
    ''' <summary>
    ''' Nine menu items for the split button follow, and each is Nothing until assigned.
    ''' </summary>
    Friend WithEvents TS_SplitButton_Help As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripHepItemDEU As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripHepItemITA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripHepItemENG As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripHepItemNOR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripHepItemDAN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripHepItemSPA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripHepItemDUT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripHepItemFRE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripHepItemCAT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Spalte1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Spalte2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Spalte3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Spalte4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Spalte5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Spalte6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Spalte7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewImageColumn
    ''' <summary>
    ''' Koor is a plain text column, so its cells hold string or formatted values.
    ''' </summary>
    Friend WithEvents Koor As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
