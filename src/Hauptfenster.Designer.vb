Partial Class Hauptfenster
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            'beim Abbau lösen die Raster der Vorlagen keine Neuzeichnung mehr aus
            GruppenRefresh = True : FlexRefresh = True : SymboltabellenRefresh = True
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Hauptfenster))
        Me.ButtonLöschenRotation = New System.Windows.Forms.Button()
        Me.ButtonNeuRotation = New System.Windows.Forms.Button()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanelBetaButtons = New System.Windows.Forms.Panel()
        Me.ContextMenuRotation = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ButtonICO = New System.Windows.Forms.Button()
        Me.ButtonCopyRotation = New System.Windows.Forms.Button()
        Me.ButtonCopyRotationMirror = New System.Windows.Forms.Button()
        Me.ButtonClear = New System.Windows.Forms.Button()
        Me.Panel_AutoRotate = New System.Windows.Forms.Panel()
        Me.Button_Renumber = New System.Windows.Forms.Button()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TS_SplitButton_Help = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripHepItemDEU = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripHepItemITA = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripHepItemENG = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripHepItemNOR = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripHepItemDAN = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripHepItemSPA = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripHepItemDUT = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripHepItemFRE = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripHepItemCAT = New System.Windows.Forms.ToolStripMenuItem()
        Me.Spalte1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Spalte2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Spalte3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Spalte4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Spalte5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Spalte6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Spalte7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Koor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RButtonGitter_rot = New System.Windows.Forms.RadioButton()
        Me.LabelSymbolartRM_2 = New System.Windows.Forms.Label()
        Me.LabelSymbolartRM = New System.Windows.Forms.Label()
        Me.LabelSymbolartNC = New System.Windows.Forms.Label()
        Me.LabelSymbolartNC_2 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelSymbolartTa_2 = New System.Windows.Forms.Label()
        Me.LabelSymbolartTa = New System.Windows.Forms.Label()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageListSymbolTyp = New System.Windows.Forms.ImageList(Me.components)
        Me.RButtonUR = New System.Windows.Forms.RadioButton()
        Me.RButtonUL = New System.Windows.Forms.RadioButton()
        Me.RButtonOR = New System.Windows.Forms.RadioButton()
        Me.TabPageMA4 = New System.Windows.Forms.TabPage()
        Me.PBoxMA4_28 = New System.Windows.Forms.PictureBox()
        Me.PBoxMA4_12 = New System.Windows.Forms.PictureBox()
        Me.PBoxMA4_24 = New System.Windows.Forms.PictureBox()
        Me.PBoxMA4_16 = New System.Windows.Forms.PictureBox()
        Me.PBoxMA4_20 = New System.Windows.Forms.PictureBox()
        Me.PBoxOriginal4 = New System.Windows.Forms.PictureBox()
        Me.LabelSymbolartMA4_2 = New System.Windows.Forms.Label()
        Me.LabelSymbolartMA4 = New System.Windows.Forms.Label()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button1_einfügen = New System.Windows.Forms.Button()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageListTooltip = New System.Windows.Forms.ImageList(Me.components)
        Me.LabelSymbolartRM2_2 = New System.Windows.Forms.Label()
        Me.LabelSymbolartRM2 = New System.Windows.Forms.Label()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip3 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox_Zwischenablage = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.TS_Button_BzS = New System.Windows.Forms.ToolStripButton()
        Me.TS_Button_Tabelle = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TS_Button_Exit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TS_Button_Info = New System.Windows.Forms.ToolStripButton()
        Me.PanelBzS = New System.Windows.Forms.Panel()
        Me.PanelSzT = New System.Windows.Forms.Panel()
        Me.PBox_Anzeige = New System.Windows.Forms.PictureBox()
        Me.TS_Button_Option = New System.Windows.Forms.ToolStripButton()
        Me.TS_Button_New = New System.Windows.Forms.ToolStripButton()
        Me.TS_Button_Save = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TS_SplitButton_Load = New System.Windows.Forms.ToolStripSplitButton()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.TS_Button_Löschen = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button_MirHorrizontal = New System.Windows.Forms.Button()
        Me.Button_MirVertikal = New System.Windows.Forms.Button()
        Me.Button_RotRechts = New System.Windows.Forms.Button()
        Me.Button_RotLinks = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CB_Usertabellen = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_WDPVerz = New System.Windows.Forms.Label()
        Me.DGV_Soll = New System.Windows.Forms.DataGridView()
        Me.DGV_Haben = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_Anzahl = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_trenn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column_Symboltyp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_Verzeichnis = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelSymbolartSperren = New System.Windows.Forms.Label()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelSaveSymbol = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TextBoxNotizanzeige = New System.Windows.Forms.TextBox()
        Me.ButtonÜbertrag = New System.Windows.Forms.Button()
        Me.DGV_Übertrag = New System.Windows.Forms.DataGridView()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ImageListÜbertrag = New System.Windows.Forms.ImageList(Me.components)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TS_Button_Export = New System.Windows.Forms.ToolStripButton()
        Me.TS_Button_Import = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.PBox12 = New System.Windows.Forms.PictureBox()
        Me.PBox16 = New System.Windows.Forms.PictureBox()
        Me.PBox20 = New System.Windows.Forms.PictureBox()
        Me.PBox24 = New System.Windows.Forms.PictureBox()
        Me.PBox28 = New System.Windows.Forms.PictureBox()
        Me.PBoxSymbol = New System.Windows.Forms.PictureBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Button_Standardfarbe = New System.Windows.Forms.Button()
        Me.TS_Button_Clear = New System.Windows.Forms.ToolStripButton()
        Me.PanelTabClear = New System.Windows.Forms.Panel()
        Me.CheckBox_elementareSymbole = New System.Windows.Forms.CheckBox()
        Me.DGV_freieSymbole = New System.Windows.Forms.DataGridView()
        Me.DGV_Haben2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DGV_belegteSymbole = New System.Windows.Forms.DataGridView()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CheckBox_verwendeteSymbole = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Button_Clear = New System.Windows.Forms.Button()
        Me.ImageListClear = New System.Windows.Forms.ImageList(Me.components)
        Me.Button_ResetAuswahl = New System.Windows.Forms.Button()
        Me.PB_Sy0 = New System.Windows.Forms.PictureBox()
        Me.PB_Sy1 = New System.Windows.Forms.PictureBox()
        Me.PB_Sy2 = New System.Windows.Forms.PictureBox()
        Me.PB_Sy3 = New System.Windows.Forms.PictureBox()
        Me.PB_Sy4 = New System.Windows.Forms.PictureBox()
        Me.PB_Sy5 = New System.Windows.Forms.PictureBox()
        Me.PB_Sy6 = New System.Windows.Forms.PictureBox()
        Me.PBoxAnzeige = New System.Windows.Forms.PictureBox()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.ImageListYesNoPic = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripLabel9 = New System.Windows.Forms.ToolStripLabel()
        Me.TS_Label_Warnung = New System.Windows.Forms.ToolStripLabel()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.TS_Button_Historie = New System.Windows.Forms.ToolStripButton()
        Me.Button_Tabelle_erstellen = New System.Windows.Forms.Button()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CBox_Abwahl = New System.Windows.Forms.CheckBox()
        Me.Panel_Abwahl = New System.Windows.Forms.Panel()
        Me.TBox_Abwahl = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.AlleKoordinatenLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlleSymbolnummernLöschenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SondersymbolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelSymbolartSS = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageListContextmenu = New System.Windows.Forms.ImageList(Me.components)
        Me.Button_Load_Text1 = New System.Windows.Forms.Button()
        Me.ImageListPicButtons = New System.Windows.Forms.ImageList(Me.components)
        Me.ButtonMA2_Clear = New System.Windows.Forms.Button()
        Me.Button2_einfügen = New System.Windows.Forms.Button()
        Me.ButtonMA2_Load = New System.Windows.Forms.Button()
        Me.Button_Load_Text2 = New System.Windows.Forms.Button()
        Me.ButtonMA3_Clear = New System.Windows.Forms.Button()
        Me.Button3_einfügen = New System.Windows.Forms.Button()
        Me.ButtonMA3_Load = New System.Windows.Forms.Button()
        Me.Button_Load_Text3 = New System.Windows.Forms.Button()
        Me.ButtonMA4_Clear = New System.Windows.Forms.Button()
        Me.Button4_einfügen = New System.Windows.Forms.Button()
        Me.ButtonMA4_Load = New System.Windows.Forms.Button()
        Me.Button_Load_Text4 = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Typ2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clear2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SyTy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PB_Sy7 = New System.Windows.Forms.PictureBox()
        Me.PB_Sy8 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CB_Kategorie = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Typ1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Clear1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Belegt1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV_Projekte = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_Template = New System.Windows.Forms.Panel()
        Me.TS_Button_Template = New System.Windows.Forms.ToolStripButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ImageListTree = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageListTreeGesamt = New System.Windows.Forms.ImageList(Me.components)
        Me.Button_Save = New System.Windows.Forms.Button()
        Me.DGV_Group = New System.Windows.Forms.DataGridView()
        Me.DGV_Symbolgroup = New System.Windows.Forms.DataGridView()
        Me.DGV_Rotation = New System.Windows.Forms.DataGridView()
        Me.DGV_SGzeichnen = New System.Windows.Forms.DataGridView()
        Me.ImageListTemplate = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel_Zähler = New System.Windows.Forms.Panel()
        Me.Panel_ZNFklein = New System.Windows.Forms.Panel()
        Me.Panel_Transparent = New System.Windows.Forms.Panel()
        Me.Panel_Leer = New System.Windows.Forms.Panel()
        Me.NumericUD_X = New System.Windows.Forms.NumericUpDown()
        Me.NumericUD_Y = New System.Windows.Forms.NumericUpDown()
        Me.LabelY = New System.Windows.Forms.Label()
        Me.LabelX = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PBoxOriginal1 = New System.Windows.Forms.PictureBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ComboBoxColor = New System.Windows.Forms.ComboBox()
        Me.GroupBoxGitter = New System.Windows.Forms.GroupBox()
        Me.RButtonGitter_Linie = New System.Windows.Forms.RadioButton()
        Me.RButtonGitter_Off = New System.Windows.Forms.RadioButton()
        Me.PBoxSymbolart = New System.Windows.Forms.PictureBox()
        Me.TextBoxSymbolname = New System.Windows.Forms.TextBox()
        Me.GroupBoxSymbolart = New System.Windows.Forms.GroupBox()
        Me.GroupBoxFläche = New System.Windows.Forms.GroupBox()
        Me.TabControlSymbole = New System.Windows.Forms.TabControl()
        Me.TabPageMA1 = New System.Windows.Forms.TabPage()
        Me.TabPageMA2 = New System.Windows.Forms.TabPage()
        Me.PBoxOriginal2 = New System.Windows.Forms.PictureBox()
        Me.ButtonMA1_Load = New System.Windows.Forms.Button()
        Me.TabPageMA3 = New System.Windows.Forms.TabPage()
        Me.PBoxOriginal3 = New System.Windows.Forms.PictureBox()
        Me.RButtonGitter_Punkte = New System.Windows.Forms.RadioButton()
        Me.GroupBoxAusrichtung = New System.Windows.Forms.GroupBox()
        Me.RButtonZentriert = New System.Windows.Forms.RadioButton()
        Me.RButtonOL = New System.Windows.Forms.RadioButton()
        Me.GroupBoxErstellen = New System.Windows.Forms.GroupBox()
        Me.LabelSymbolartDA_2 = New System.Windows.Forms.Label()
        Me.LabelSymbolartDA = New System.Windows.Forms.Label()
        Me.LabelSymbolartEA_2 = New System.Windows.Forms.Label()
        Me.LabelSymbolartEA = New System.Windows.Forms.Label()
        Me.LabelSymbolartMA3_2 = New System.Windows.Forms.Label()
        Me.LabelSymbolartMA2_2 = New System.Windows.Forms.Label()
        Me.LabelSymbolartLeer = New System.Windows.Forms.Label()
        Me.LabelSymbolartES = New System.Windows.Forms.Label()
        Me.LabelSymbolartMA3 = New System.Windows.Forms.Label()
        Me.LabelSymbolartMA2 = New System.Windows.Forms.Label()
        Me.LabelSymbolartES_2 = New System.Windows.Forms.Label()
        Me.LabelSymbolartLeer_2 = New System.Windows.Forms.Label()
        Me.PBoxMA1_28 = New System.Windows.Forms.PictureBox()
        Me.PBoxMA1_12 = New System.Windows.Forms.PictureBox()
        Me.PBoxMA1_24 = New System.Windows.Forms.PictureBox()
        Me.PBoxMA1_16 = New System.Windows.Forms.PictureBox()
        Me.PBoxMA1_20 = New System.Windows.Forms.PictureBox()
        Me.PBoxMA2_28 = New System.Windows.Forms.PictureBox()
        Me.PBoxMA2_12 = New System.Windows.Forms.PictureBox()
        Me.PBoxMA2_24 = New System.Windows.Forms.PictureBox()
        Me.PBoxMA2_16 = New System.Windows.Forms.PictureBox()
        Me.PBoxMA2_20 = New System.Windows.Forms.PictureBox()
        Me.PBoxMA3_28 = New System.Windows.Forms.PictureBox()
        Me.PBoxMA3_12 = New System.Windows.Forms.PictureBox()
        Me.PBoxMA3_24 = New System.Windows.Forms.PictureBox()
        Me.PBoxMA3_16 = New System.Windows.Forms.PictureBox()
        Me.PBoxMA3_20 = New System.Windows.Forms.PictureBox()
        Me.ButtonMA1_Clear = New System.Windows.Forms.Button()
        Me.RButtonGitter_weiss = New System.Windows.Forms.RadioButton()
        Me.RButtonGitter_schwarz = New System.Windows.Forms.RadioButton()
        Me.DGV_Sondersymbole = New System.Windows.Forms.DataGridView()
        Me.DGV_Template = New System.Windows.Forms.DataGridView()
        Me.Button_Refresh = New System.Windows.Forms.Button()
        Me.DGV_FlexZeichnen = New System.Windows.Forms.DataGridView()
        Me.ImageListFlex = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.DGV_Flex = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Column7 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewImageColumn4 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PanelFlexAnzeige = New System.Windows.Forms.Panel()
        Me.PanelSyAnzeige = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBoxNotiz = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBoxKategorieanzeige = New System.Windows.Forms.TextBox()
        Me.GroupBoxFlex = New System.Windows.Forms.GroupBox()
        Me.Panel_Verschub = New System.Windows.Forms.Panel()
        Me.Button_rechts = New System.Windows.Forms.Button()
        Me.Button_oben = New System.Windows.Forms.Button()
        Me.Button_links = New System.Windows.Forms.Button()
        Me.Button_unten = New System.Windows.Forms.Button()
        Me.ButtonMoveDownGruppe = New System.Windows.Forms.Button()
        Me.ButtonMoveUpGruppe = New System.Windows.Forms.Button()
        Me.ButtonMoveDownRotation = New System.Windows.Forms.Button()
        Me.ButtonMoveUpRotation = New System.Windows.Forms.Button()
        Me.ButtonMoveDownSG = New System.Windows.Forms.Button()
        Me.ButtonMoveUpSG = New System.Windows.Forms.Button()
        Me.PanelRotation = New System.Windows.Forms.Panel()
        Me.ButtonEinfügenSG = New System.Windows.Forms.Button()
        Me.ButtonAusschneidenSG = New System.Windows.Forms.Button()
        Me.ButtonLöschenSG = New System.Windows.Forms.Button()
        Me.ButtonNeuSG = New System.Windows.Forms.Button()
        Me.ButtonFlexXYSG = New System.Windows.Forms.Button()
        Me.ButtonAbmessungSG = New System.Windows.Forms.Button()
        Me.ButtonFlexYSG = New System.Windows.Forms.Button()
        Me.ButtonFlexXSG = New System.Windows.Forms.Button()
        Me.ButtonNoFlexSG = New System.Windows.Forms.Button()
        Me.ButtonLöschenGruppe = New System.Windows.Forms.Button()
        Me.ButtonNeuGruppe = New System.Windows.Forms.Button()
        CType(Me.PBoxMA4_28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxMA4_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxMA4_24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxMA4_16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxMA4_20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxOriginal4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Zwischenablage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBox_Anzeige, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_Soll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_Haben, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_Übertrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBox28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxSymbol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_freieSymbole, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_Haben2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_belegteSymbole, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Sy0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Sy1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Sy2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Sy3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Sy4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Sy5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Sy6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxAnzeige, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Sy7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Sy8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_Projekte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_Group, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_Symbolgroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_Rotation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_SGzeichnen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUD_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUD_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxOriginal1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxSymbolart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxOriginal2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxOriginal3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxMA1_28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxMA1_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxMA1_24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxMA1_16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxMA1_20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxMA2_28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxMA2_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxMA2_24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxMA2_16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxMA2_20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxMA3_28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxMA3_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxMA3_24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxMA3_16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PBoxMA3_20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_Sondersymbole, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_Template, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_FlexZeichnen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_Flex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuRotation.SuspendLayout()
        Me.Panel_AutoRotate.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabPageMA4.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.PanelBzS.SuspendLayout()
        Me.PanelSzT.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.PanelTabClear.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel_Abwahl.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel_Template.SuspendLayout()
        Me.GroupBoxGitter.SuspendLayout()
        Me.GroupBoxSymbolart.SuspendLayout()
        Me.GroupBoxFläche.SuspendLayout()
        Me.TabControlSymbole.SuspendLayout()
        Me.TabPageMA1.SuspendLayout()
        Me.TabPageMA2.SuspendLayout()
        Me.TabPageMA3.SuspendLayout()
        Me.GroupBoxAusrichtung.SuspendLayout()
        Me.GroupBoxErstellen.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBoxFlex.SuspendLayout()
        Me.Panel_Verschub.SuspendLayout()
        Me.PanelRotation.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TS_Button_BzS, Me.TS_Button_New, Me.TS_SplitButton_Load, Me.TS_Button_Save, Me.TS_Button_Löschen, Me.ToolStripSeparator2, Me.TS_Button_Tabelle, Me.TS_Button_Clear, Me.TS_Button_Template, Me.ToolStripSeparator3, Me.TS_Button_Export, Me.TS_Button_Import, Me.ToolStripSeparator4, Me.TS_Button_Historie, Me.TS_Button_Option, Me.TS_Button_Info, Me.TS_SplitButton_Help, Me.ToolStripSeparator5, Me.TS_Button_Exit, Me.ToolStripLabel9, Me.TS_Label_Warnung})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1264, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'TS_Button_BzS
        '
        Me.TS_Button_BzS.Name = "TS_Button_BzS"
        Me.TS_Button_BzS.Text = "Bild zu Symbolen"
        Me.TS_Button_BzS.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'TS_Button_New
        '
        Me.TS_Button_New.Name = "TS_Button_New"
        Me.TS_Button_New.Text = "Neu"
        Me.TS_Button_New.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'TS_SplitButton_Load
        '
        Me.TS_SplitButton_Load.Name = "TS_SplitButton_Load"
        Me.TS_SplitButton_Load.Text = "Laden"
        Me.TS_SplitButton_Load.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'TS_Button_Save
        '
        Me.TS_Button_Save.Name = "TS_Button_Save"
        Me.TS_Button_Save.Text = "Speichern"
        Me.TS_Button_Save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'TS_Button_Löschen
        '
        Me.TS_Button_Löschen.Name = "TS_Button_Löschen"
        Me.TS_Button_Löschen.Text = "Löschen"
        Me.TS_Button_Löschen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'TS_Button_Tabelle
        '
        Me.TS_Button_Tabelle.Name = "TS_Button_Tabelle"
        Me.TS_Button_Tabelle.Text = "In Tabelle übertragen"
        Me.TS_Button_Tabelle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'TS_Button_Clear
        '
        Me.TS_Button_Clear.Name = "TS_Button_Clear"
        Me.TS_Button_Clear.Text = "Symbole löschen"
        Me.TS_Button_Clear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'TS_Button_Template
        '
        Me.TS_Button_Template.Name = "TS_Button_Template"
        Me.TS_Button_Template.Text = "Vorlagen"
        Me.TS_Button_Template.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'TS_Button_Export
        '
        Me.TS_Button_Export.Name = "TS_Button_Export"
        Me.TS_Button_Export.Text = "Export"
        Me.TS_Button_Export.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'TS_Button_Import
        '
        Me.TS_Button_Import.Name = "TS_Button_Import"
        Me.TS_Button_Import.Text = "Import"
        Me.TS_Button_Import.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'TS_Button_Historie
        '
        Me.TS_Button_Historie.Name = "TS_Button_Historie"
        Me.TS_Button_Historie.Text = "Historie"
        Me.TS_Button_Historie.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'TS_Button_Option
        '
        Me.TS_Button_Option.Name = "TS_Button_Option"
        Me.TS_Button_Option.Text = "Optionen"
        Me.TS_Button_Option.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'TS_Button_Info
        '
        Me.TS_Button_Info.Name = "TS_Button_Info"
        Me.TS_Button_Info.Text = "Info"
        Me.TS_Button_Info.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'TS_SplitButton_Help
        '
        Me.TS_SplitButton_Help.Name = "TS_SplitButton_Help"
        Me.TS_SplitButton_Help.Text = "Hilfe"
        Me.TS_SplitButton_Help.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.TS_SplitButton_Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripHepItemDEU, Me.ToolStripHepItemENG, Me.ToolStripHepItemFRE, Me.ToolStripHepItemITA, Me.ToolStripHepItemDUT, Me.ToolStripHepItemDAN, Me.ToolStripHepItemNOR, Me.ToolStripHepItemSPA, Me.ToolStripHepItemCAT})
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'TS_Button_Exit
        '
        Me.TS_Button_Exit.Name = "TS_Button_Exit"
        Me.TS_Button_Exit.Text = "Beenden"
        Me.TS_Button_Exit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'ToolStripLabel9
        '
        Me.ToolStripLabel9.Name = "ToolStripLabel9"
        Me.ToolStripLabel9.Text = ""
        '
        'TS_Label_Warnung
        '
        Me.TS_Label_Warnung.Name = "TS_Label_Warnung"
        Me.TS_Label_Warnung.Text = "Das Hauptprogramm ist aktiv!"
        Me.TS_Label_Warnung.ForeColor = System.Drawing.Color.Red
        Me.TS_Label_Warnung.Visible = False
        Me.TS_Label_Warnung.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        '
        'ToolStripHepItemDEU
        '
        Me.ToolStripHepItemDEU.Name = "ToolStripHepItemDEU"
        Me.ToolStripHepItemDEU.Text = "Deutsch"
        '
        'ToolStripHepItemENG
        '
        Me.ToolStripHepItemENG.Name = "ToolStripHepItemENG"
        Me.ToolStripHepItemENG.Text = "English"
        '
        'ToolStripHepItemFRE
        '
        Me.ToolStripHepItemFRE.Name = "ToolStripHepItemFRE"
        Me.ToolStripHepItemFRE.Text = "Français"
        '
        'ToolStripHepItemITA
        '
        Me.ToolStripHepItemITA.Name = "ToolStripHepItemITA"
        Me.ToolStripHepItemITA.Text = "Italiano"
        '
        'ToolStripHepItemDUT
        '
        Me.ToolStripHepItemDUT.Name = "ToolStripHepItemDUT"
        Me.ToolStripHepItemDUT.Text = "Nederlands"
        '
        'ToolStripHepItemDAN
        '
        Me.ToolStripHepItemDAN.Name = "ToolStripHepItemDAN"
        Me.ToolStripHepItemDAN.Text = "Dansk"
        '
        'ToolStripHepItemNOR
        '
        Me.ToolStripHepItemNOR.Name = "ToolStripHepItemNOR"
        Me.ToolStripHepItemNOR.Text = "Norsk"
        '
        'ToolStripHepItemSPA
        '
        Me.ToolStripHepItemSPA.Name = "ToolStripHepItemSPA"
        Me.ToolStripHepItemSPA.Text = "Español"
        '
        'ToolStripHepItemCAT
        '
        Me.ToolStripHepItemCAT.Name = "ToolStripHepItemCAT"
        Me.ToolStripHepItemCAT.Text = "Català"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1264, 22)
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.TabIndex = 1
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Text = "Symboltabelle:"
        Me.ToolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Text = "Symbolgruppe:"
        Me.ToolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Text = "Status: neu"
        Me.ToolStripStatusLabel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripSeparator1, Me.ToolStripMenuItem7, Me.ToolStripMenuItem22, Me.ToolStripMenuItem23, Me.ToolStripMenuItem24, Me.ToolStripSeparator6, Me.SondersymbolToolStripMenuItem, Me.ToolStripSeparator7, Me.AlleSymbolnummernLöschenToolStripMenuItem, Me.AlleKoordinatenLöschenToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = ZU_7
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = ZU_8
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Text = ZU_9
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Text = ZU_10
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Text = ZU_11
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Text = ZU_12
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Text = ZU_14
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Text = ZU_13
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Text = ZU_15
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Text = "gesperrt"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Text = "alle Symbole"
        Me.ToolStripMenuItem7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem12, Me.ToolStripMenuItem13, Me.ToolStripMenuItem14, Me.ToolStripMenuItem15, Me.ToolStripMenuItem16, Me.ToolStripMenuItem17, Me.ToolStripMenuItem18, Me.ToolStripMenuItem19, Me.ToolStripMenuItem20, Me.ToolStripMenuItem21})
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Text = "ganze Zeile wie dieses Symbol"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Text = "ganze Spalte wie dieses Symbol"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Text = "alle Sperren aufheben"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'SondersymbolToolStripMenuItem
        '
        Me.SondersymbolToolStripMenuItem.Name = "SondersymbolToolStripMenuItem"
        Me.SondersymbolToolStripMenuItem.Text = "Sondersymbol"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'AlleSymbolnummernLöschenToolStripMenuItem
        '
        Me.AlleSymbolnummernLöschenToolStripMenuItem.Name = "AlleSymbolnummernLöschenToolStripMenuItem"
        Me.AlleSymbolnummernLöschenToolStripMenuItem.Text = "alle Symbolnummern löschen"
        '
        'AlleKoordinatenLöschenToolStripMenuItem
        '
        Me.AlleKoordinatenLöschenToolStripMenuItem.Name = "AlleKoordinatenLöschenToolStripMenuItem"
        Me.AlleKoordinatenLöschenToolStripMenuItem.Text = "alle Koordinaten löschen"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Text = ZU_7
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Text = ZU_8
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Text = ZU_9
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Text = ZU_10
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Text = ZU_11
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Text = ZU_12
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Text = ZU_14
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Text = ZU_13
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Text = ZU_15
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Text = "gesperrt"
        '
        'ContextMenuRotation
        '
        Me.ContextMenuRotation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem32, Me.ToolStripMenuItem34, Me.ToolStripMenuItem35, Me.ToolStripMenuItem36})
        Me.ContextMenuRotation.Name = "ContextMenuRotation"
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        Me.ToolStripMenuItem32.Text = "neue Variante 0°"
        '
        'ToolStripMenuItem34
        '
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        Me.ToolStripMenuItem34.Text = "neue Variante 90°"
        '
        'ToolStripMenuItem35
        '
        Me.ToolStripMenuItem35.Name = "ToolStripMenuItem35"
        Me.ToolStripMenuItem35.Text = "neue Variante 180°"
        '
        'ToolStripMenuItem36
        '
        Me.ToolStripMenuItem36.Name = "ToolStripMenuItem36"
        Me.ToolStripMenuItem36.Text = "neue Variante 270°"
        '
        'ImageListSymbolTyp
        '
        Me.ImageListSymbolTyp.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListSymbolTyp.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListSymbolTyp.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageListTooltip
        '
        Me.ImageListTooltip.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListTooltip.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListTooltip.TransparentColor = System.Drawing.Color.Transparent
        For i As Integer = 1 To 3 : Me.ImageListTooltip.Images.Add(New System.Drawing.Bitmap(16, 16)) : Next 'leere Platzhalter
        '
        'ImageListÜbertrag
        '
        Me.ImageListÜbertrag.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListÜbertrag.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListÜbertrag.TransparentColor = System.Drawing.Color.Transparent
        For i As Integer = 1 To 2 : Me.ImageListÜbertrag.Images.Add(New System.Drawing.Bitmap(16, 16)) : Next 'leere Platzhalter
        '
        'ImageListClear
        '
        Me.ImageListClear.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListClear.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListClear.TransparentColor = System.Drawing.Color.Transparent
        For i As Integer = 1 To 2 : Me.ImageListClear.Images.Add(New System.Drawing.Bitmap(16, 16)) : Next 'leere Platzhalter
        '
        'ImageListYesNoPic
        '
        Me.ImageListYesNoPic.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListYesNoPic.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListYesNoPic.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageListContextmenu
        '
        Me.ImageListContextmenu.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListContextmenu.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListContextmenu.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageListPicButtons
        '
        Me.ImageListPicButtons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListPicButtons.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListPicButtons.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageListTree
        '
        Me.ImageListTree.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListTree.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListTree.TransparentColor = System.Drawing.Color.Transparent
        For i As Integer = 1 To 20 : Me.ImageListTree.Images.Add(CStr(-i), New System.Drawing.Bitmap(16, 16)) : Next 'leere Platzhalter der Kategoriesymbole -1 bis -20
        '
        'ImageListTreeGesamt
        '
        Me.ImageListTreeGesamt.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListTreeGesamt.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListTreeGesamt.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageListTemplate
        '
        Me.ImageListTemplate.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListTemplate.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListTemplate.TransparentColor = System.Drawing.Color.Transparent
        '
        'ImageListFlex
        '
        Me.ImageListFlex.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListFlex.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageListFlex.TransparentColor = System.Drawing.Color.Transparent
        For i As Integer = 1 To 7 : Me.ImageListFlex.Images.Add(New System.Drawing.Bitmap(16, 16)) : Next 'leere Platzhalter
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        Me.Timer2.Interval = 200
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = ""
        '
        'PanelBzS
        '
        Me.PanelBzS.Controls.Add(Me.TabControlSymbole)
        Me.PanelBzS.Controls.Add(Me.GroupBoxFläche)
        Me.PanelBzS.Controls.Add(Me.GroupBoxAusrichtung)
        Me.PanelBzS.Controls.Add(Me.GroupBoxGitter)
        Me.PanelBzS.Controls.Add(Me.GroupBox2)
        Me.PanelBzS.Controls.Add(Me.GroupBox1)
        Me.PanelBzS.Controls.Add(Me.GroupBoxSymbolart)
        Me.PanelBzS.Controls.Add(Me.GroupBoxErstellen)
        Me.PanelBzS.Controls.Add(Me.PBox_Anzeige)
        Me.PanelBzS.Controls.Add(Me.PictureBox_Zwischenablage)
        Me.PanelBzS.AutoScroll = True
        Me.PanelBzS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelBzS.Name = "PanelBzS"
        Me.PanelBzS.TabIndex = 3
        '
        'PanelSzT
        '
        Me.PanelSzT.Controls.Add(Me.Panel3)
        Me.PanelSzT.Controls.Add(Me.GroupBox3)
        Me.PanelSzT.Controls.Add(Me.DGV_Übertrag)
        Me.PanelSzT.Controls.Add(Me.Panel4)
        Me.PanelSzT.Controls.Add(Me.PBox12)
        Me.PanelSzT.Controls.Add(Me.PBox16)
        Me.PanelSzT.Controls.Add(Me.PBox20)
        Me.PanelSzT.Controls.Add(Me.PBox24)
        Me.PanelSzT.Controls.Add(Me.PBox28)
        Me.PanelSzT.Controls.Add(Me.PBoxSymbol)
        Me.PanelSzT.Controls.Add(Me.ListBox1)
        Me.PanelSzT.AutoScroll = True
        Me.PanelSzT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelSzT.Name = "PanelSzT"
        Me.PanelSzT.TabIndex = 3
        Me.PanelSzT.Visible = False
        '
        'PanelTabClear
        '
        Me.PanelTabClear.Controls.Add(Me.Label8)
        Me.PanelTabClear.Controls.Add(Me.Label9)
        Me.PanelTabClear.Controls.Add(Me.DGV_freieSymbole)
        Me.PanelTabClear.Controls.Add(Me.DGV_belegteSymbole)
        Me.PanelTabClear.Controls.Add(Me.Panel5)
        Me.PanelTabClear.Controls.Add(Me.Label11)
        Me.PanelTabClear.Controls.Add(Me.DGV_Haben2)
        Me.PanelTabClear.Controls.Add(Me.Label12)
        Me.PanelTabClear.Controls.Add(Me.DGV_Projekte)
        Me.PanelTabClear.Controls.Add(Me.PBoxAnzeige)
        Me.PanelTabClear.Controls.Add(Me.PB_Sy0)
        Me.PanelTabClear.Controls.Add(Me.PB_Sy1)
        Me.PanelTabClear.Controls.Add(Me.PB_Sy2)
        Me.PanelTabClear.Controls.Add(Me.PB_Sy3)
        Me.PanelTabClear.Controls.Add(Me.PB_Sy4)
        Me.PanelTabClear.Controls.Add(Me.PB_Sy5)
        Me.PanelTabClear.Controls.Add(Me.PB_Sy6)
        Me.PanelTabClear.Controls.Add(Me.PB_Sy7)
        Me.PanelTabClear.Controls.Add(Me.PB_Sy8)
        Me.PanelTabClear.AutoScroll = True
        Me.PanelTabClear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTabClear.Name = "PanelTabClear"
        Me.PanelTabClear.TabIndex = 3
        Me.PanelTabClear.Visible = False
        '
        'Panel_Template
        '
        Me.Panel_Template.Controls.Add(Me.Label15)
        Me.Panel_Template.Controls.Add(Me.GroupBox5)
        Me.Panel_Template.Controls.Add(Me.GroupBox6)
        Me.Panel_Template.Controls.Add(Me.PanelRotation)
        Me.Panel_Template.Controls.Add(Me.GroupBoxFlex)
        Me.Panel_Template.Controls.Add(Me.SplitContainer2)
        Me.Panel_Template.Controls.Add(Me.Panel1)
        Me.Panel_Template.Controls.Add(Me.Panel_Zähler)
        Me.Panel_Template.Controls.Add(Me.Panel_ZNFklein)
        Me.Panel_Template.Controls.Add(Me.Panel_Transparent)
        Me.Panel_Template.Controls.Add(Me.Panel_Leer)
        Me.Panel_Template.AutoScroll = True
        Me.Panel_Template.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Template.Name = "Panel_Template"
        Me.Panel_Template.TabIndex = 3
        Me.Panel_Template.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.Label_WDPVerz)
        Me.GroupBox4.Controls.Add(Me.Button_Verzeichnis)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.CB_Usertabellen)
        Me.GroupBox4.Controls.Add(Me.Button_Tabelle_erstellen)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1264, 52)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.Text = "Programmverzeichnis und Symboltabelle"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Verzeichnis:"
        '
        'Label_WDPVerz
        '
        Me.Label_WDPVerz.Location = New System.Drawing.Point(92, 18)
        Me.Label_WDPVerz.Name = "Label_WDPVerz"
        Me.Label_WDPVerz.Size = New System.Drawing.Size(330, 32)
        Me.Label_WDPVerz.TabIndex = 1
        Me.Label_WDPVerz.Text = ""
        '
        'Button_Verzeichnis
        '
        Me.Button_Verzeichnis.Location = New System.Drawing.Point(428, 18)
        Me.Button_Verzeichnis.Name = "Button_Verzeichnis"
        Me.Button_Verzeichnis.Size = New System.Drawing.Size(130, 25)
        Me.Button_Verzeichnis.TabIndex = 2
        Me.Button_Verzeichnis.Text = "Verzeichnis wählen"
        Me.Button_Verzeichnis.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(564, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Symboltabelle:"
        '
        'CB_Usertabellen
        '
        Me.CB_Usertabellen.Location = New System.Drawing.Point(660, 18)
        Me.CB_Usertabellen.Name = "CB_Usertabellen"
        Me.CB_Usertabellen.Size = New System.Drawing.Size(200, 21)
        Me.CB_Usertabellen.TabIndex = 4
        Me.CB_Usertabellen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Button_Tabelle_erstellen
        '
        Me.Button_Tabelle_erstellen.Location = New System.Drawing.Point(866, 18)
        Me.Button_Tabelle_erstellen.Name = "Button_Tabelle_erstellen"
        Me.Button_Tabelle_erstellen.Size = New System.Drawing.Size(150, 25)
        Me.Button_Tabelle_erstellen.TabIndex = 5
        Me.Button_Tabelle_erstellen.Text = "neue Tabelle erstellen"
        Me.Button_Tabelle_erstellen.UseVisualStyleBackColor = True
        '
        'TabControlSymbole
        '
        Me.TabControlSymbole.Controls.Add(Me.TabPageMA1)
        Me.TabControlSymbole.Controls.Add(Me.TabPageMA2)
        Me.TabControlSymbole.Controls.Add(Me.TabPageMA3)
        Me.TabControlSymbole.Controls.Add(Me.TabPageMA4)
        Me.TabControlSymbole.Location = New System.Drawing.Point(6, 6)
        Me.TabControlSymbole.Name = "TabControlSymbole"
        Me.TabControlSymbole.Size = New System.Drawing.Size(700, 470)
        Me.TabControlSymbole.TabIndex = 0
        '
        'TabPageMA1
        '
        Me.TabPageMA1.Controls.Add(Me.PBoxOriginal1)
        Me.TabPageMA1.Controls.Add(Me.PBoxMA1_28)
        Me.TabPageMA1.Controls.Add(Me.PBoxMA1_24)
        Me.TabPageMA1.Controls.Add(Me.ButtonMA1_Load)
        Me.TabPageMA1.Controls.Add(Me.Button1_einfügen)
        Me.TabPageMA1.Controls.Add(Me.ButtonMA1_Clear)
        Me.TabPageMA1.Controls.Add(Me.Button_Load_Text1)
        Me.TabPageMA1.Controls.Add(Me.PBoxMA1_20)
        Me.TabPageMA1.Controls.Add(Me.PBoxMA1_16)
        Me.TabPageMA1.Controls.Add(Me.PBoxMA1_12)
        Me.TabPageMA1.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMA1.Name = "TabPageMA1"
        Me.TabPageMA1.Size = New System.Drawing.Size(692, 514)
        Me.TabPageMA1.TabIndex = 0
        Me.TabPageMA1.Text = "Bild 1"
        Me.TabPageMA1.UseVisualStyleBackColor = True
        '
        'PBoxOriginal1
        '
        Me.PBoxOriginal1.Location = New System.Drawing.Point(6, 6)
        Me.PBoxOriginal1.Name = "PBoxOriginal1"
        Me.PBoxOriginal1.Size = New System.Drawing.Size(224, 224)
        Me.PBoxOriginal1.TabIndex = 0
        Me.PBoxOriginal1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PBoxOriginal1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'PBoxMA1_28
        '
        Me.PBoxMA1_28.Location = New System.Drawing.Point(236, 6)
        Me.PBoxMA1_28.Name = "PBoxMA1_28"
        Me.PBoxMA1_28.Size = New System.Drawing.Size(224, 224)
        Me.PBoxMA1_28.TabIndex = 1
        Me.PBoxMA1_28.TabStop = False
        '
        'PBoxMA1_24
        '
        Me.PBoxMA1_24.Location = New System.Drawing.Point(466, 6)
        Me.PBoxMA1_24.Name = "PBoxMA1_24"
        Me.PBoxMA1_24.Size = New System.Drawing.Size(192, 192)
        Me.PBoxMA1_24.TabIndex = 2
        Me.PBoxMA1_24.TabStop = False
        '
        'ButtonMA1_Load
        '
        Me.ButtonMA1_Load.Location = New System.Drawing.Point(6, 236)
        Me.ButtonMA1_Load.Name = "ButtonMA1_Load"
        Me.ButtonMA1_Load.Size = New System.Drawing.Size(52, 25)
        Me.ButtonMA1_Load.TabIndex = 3
        Me.ButtonMA1_Load.Text = "laden"
        Me.ButtonMA1_Load.UseVisualStyleBackColor = True
        '
        'Button1_einfügen
        '
        Me.Button1_einfügen.Location = New System.Drawing.Point(64, 236)
        Me.Button1_einfügen.Name = "Button1_einfügen"
        Me.Button1_einfügen.Size = New System.Drawing.Size(52, 25)
        Me.Button1_einfügen.TabIndex = 4
        Me.Button1_einfügen.Text = "einfügen"
        Me.Button1_einfügen.UseVisualStyleBackColor = True
        '
        'ButtonMA1_Clear
        '
        Me.ButtonMA1_Clear.Location = New System.Drawing.Point(122, 236)
        Me.ButtonMA1_Clear.Name = "ButtonMA1_Clear"
        Me.ButtonMA1_Clear.Size = New System.Drawing.Size(52, 25)
        Me.ButtonMA1_Clear.TabIndex = 5
        Me.ButtonMA1_Clear.Text = "entfernen"
        Me.ButtonMA1_Clear.UseVisualStyleBackColor = True
        '
        'Button_Load_Text1
        '
        Me.Button_Load_Text1.Location = New System.Drawing.Point(180, 236)
        Me.Button_Load_Text1.Name = "Button_Load_Text1"
        Me.Button_Load_Text1.Size = New System.Drawing.Size(52, 25)
        Me.Button_Load_Text1.TabIndex = 6
        Me.Button_Load_Text1.Text = "Text"
        Me.Button_Load_Text1.UseVisualStyleBackColor = True
        '
        'PBoxMA1_20
        '
        Me.PBoxMA1_20.Location = New System.Drawing.Point(238, 236)
        Me.PBoxMA1_20.Name = "PBoxMA1_20"
        Me.PBoxMA1_20.Size = New System.Drawing.Size(160, 160)
        Me.PBoxMA1_20.TabIndex = 7
        Me.PBoxMA1_20.TabStop = False
        '
        'PBoxMA1_16
        '
        Me.PBoxMA1_16.Location = New System.Drawing.Point(404, 236)
        Me.PBoxMA1_16.Name = "PBoxMA1_16"
        Me.PBoxMA1_16.Size = New System.Drawing.Size(128, 128)
        Me.PBoxMA1_16.TabIndex = 8
        Me.PBoxMA1_16.TabStop = False
        '
        'PBoxMA1_12
        '
        Me.PBoxMA1_12.Location = New System.Drawing.Point(538, 236)
        Me.PBoxMA1_12.Name = "PBoxMA1_12"
        Me.PBoxMA1_12.Size = New System.Drawing.Size(96, 96)
        Me.PBoxMA1_12.TabIndex = 9
        Me.PBoxMA1_12.TabStop = False
        '
        'TabPageMA2
        '
        Me.TabPageMA2.Controls.Add(Me.PBoxOriginal2)
        Me.TabPageMA2.Controls.Add(Me.PBoxMA2_28)
        Me.TabPageMA2.Controls.Add(Me.PBoxMA2_24)
        Me.TabPageMA2.Controls.Add(Me.ButtonMA2_Load)
        Me.TabPageMA2.Controls.Add(Me.Button2_einfügen)
        Me.TabPageMA2.Controls.Add(Me.ButtonMA2_Clear)
        Me.TabPageMA2.Controls.Add(Me.Button_Load_Text2)
        Me.TabPageMA2.Controls.Add(Me.PBoxMA2_20)
        Me.TabPageMA2.Controls.Add(Me.PBoxMA2_16)
        Me.TabPageMA2.Controls.Add(Me.PBoxMA2_12)
        Me.TabPageMA2.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMA2.Name = "TabPageMA2"
        Me.TabPageMA2.Size = New System.Drawing.Size(692, 514)
        Me.TabPageMA2.TabIndex = 1
        Me.TabPageMA2.Text = "Bild 2"
        Me.TabPageMA2.UseVisualStyleBackColor = True
        '
        'PBoxOriginal2
        '
        Me.PBoxOriginal2.Location = New System.Drawing.Point(6, 6)
        Me.PBoxOriginal2.Name = "PBoxOriginal2"
        Me.PBoxOriginal2.Size = New System.Drawing.Size(224, 224)
        Me.PBoxOriginal2.TabIndex = 0
        Me.PBoxOriginal2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PBoxOriginal2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'PBoxMA2_28
        '
        Me.PBoxMA2_28.Location = New System.Drawing.Point(236, 6)
        Me.PBoxMA2_28.Name = "PBoxMA2_28"
        Me.PBoxMA2_28.Size = New System.Drawing.Size(224, 224)
        Me.PBoxMA2_28.TabIndex = 1
        Me.PBoxMA2_28.TabStop = False
        '
        'PBoxMA2_24
        '
        Me.PBoxMA2_24.Location = New System.Drawing.Point(466, 6)
        Me.PBoxMA2_24.Name = "PBoxMA2_24"
        Me.PBoxMA2_24.Size = New System.Drawing.Size(192, 192)
        Me.PBoxMA2_24.TabIndex = 2
        Me.PBoxMA2_24.TabStop = False
        '
        'ButtonMA2_Load
        '
        Me.ButtonMA2_Load.Location = New System.Drawing.Point(6, 236)
        Me.ButtonMA2_Load.Name = "ButtonMA2_Load"
        Me.ButtonMA2_Load.Size = New System.Drawing.Size(52, 25)
        Me.ButtonMA2_Load.TabIndex = 3
        Me.ButtonMA2_Load.Text = "laden"
        Me.ButtonMA2_Load.UseVisualStyleBackColor = True
        '
        'Button2_einfügen
        '
        Me.Button2_einfügen.Location = New System.Drawing.Point(64, 236)
        Me.Button2_einfügen.Name = "Button2_einfügen"
        Me.Button2_einfügen.Size = New System.Drawing.Size(52, 25)
        Me.Button2_einfügen.TabIndex = 4
        Me.Button2_einfügen.Text = "einfügen"
        Me.Button2_einfügen.UseVisualStyleBackColor = True
        '
        'ButtonMA2_Clear
        '
        Me.ButtonMA2_Clear.Location = New System.Drawing.Point(122, 236)
        Me.ButtonMA2_Clear.Name = "ButtonMA2_Clear"
        Me.ButtonMA2_Clear.Size = New System.Drawing.Size(52, 25)
        Me.ButtonMA2_Clear.TabIndex = 5
        Me.ButtonMA2_Clear.Text = "entfernen"
        Me.ButtonMA2_Clear.UseVisualStyleBackColor = True
        '
        'Button_Load_Text2
        '
        Me.Button_Load_Text2.Location = New System.Drawing.Point(180, 236)
        Me.Button_Load_Text2.Name = "Button_Load_Text2"
        Me.Button_Load_Text2.Size = New System.Drawing.Size(52, 25)
        Me.Button_Load_Text2.TabIndex = 6
        Me.Button_Load_Text2.Text = "Text"
        Me.Button_Load_Text2.UseVisualStyleBackColor = True
        '
        'PBoxMA2_20
        '
        Me.PBoxMA2_20.Location = New System.Drawing.Point(238, 236)
        Me.PBoxMA2_20.Name = "PBoxMA2_20"
        Me.PBoxMA2_20.Size = New System.Drawing.Size(160, 160)
        Me.PBoxMA2_20.TabIndex = 7
        Me.PBoxMA2_20.TabStop = False
        '
        'PBoxMA2_16
        '
        Me.PBoxMA2_16.Location = New System.Drawing.Point(404, 236)
        Me.PBoxMA2_16.Name = "PBoxMA2_16"
        Me.PBoxMA2_16.Size = New System.Drawing.Size(128, 128)
        Me.PBoxMA2_16.TabIndex = 8
        Me.PBoxMA2_16.TabStop = False
        '
        'PBoxMA2_12
        '
        Me.PBoxMA2_12.Location = New System.Drawing.Point(538, 236)
        Me.PBoxMA2_12.Name = "PBoxMA2_12"
        Me.PBoxMA2_12.Size = New System.Drawing.Size(96, 96)
        Me.PBoxMA2_12.TabIndex = 9
        Me.PBoxMA2_12.TabStop = False
        '
        'TabPageMA3
        '
        Me.TabPageMA3.Controls.Add(Me.PBoxOriginal3)
        Me.TabPageMA3.Controls.Add(Me.PBoxMA3_28)
        Me.TabPageMA3.Controls.Add(Me.PBoxMA3_24)
        Me.TabPageMA3.Controls.Add(Me.ButtonMA3_Load)
        Me.TabPageMA3.Controls.Add(Me.Button3_einfügen)
        Me.TabPageMA3.Controls.Add(Me.ButtonMA3_Clear)
        Me.TabPageMA3.Controls.Add(Me.Button_Load_Text3)
        Me.TabPageMA3.Controls.Add(Me.PBoxMA3_20)
        Me.TabPageMA3.Controls.Add(Me.PBoxMA3_16)
        Me.TabPageMA3.Controls.Add(Me.PBoxMA3_12)
        Me.TabPageMA3.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMA3.Name = "TabPageMA3"
        Me.TabPageMA3.Size = New System.Drawing.Size(692, 514)
        Me.TabPageMA3.TabIndex = 2
        Me.TabPageMA3.Text = "Bild 3"
        Me.TabPageMA3.UseVisualStyleBackColor = True
        '
        'PBoxOriginal3
        '
        Me.PBoxOriginal3.Location = New System.Drawing.Point(6, 6)
        Me.PBoxOriginal3.Name = "PBoxOriginal3"
        Me.PBoxOriginal3.Size = New System.Drawing.Size(224, 224)
        Me.PBoxOriginal3.TabIndex = 0
        Me.PBoxOriginal3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PBoxOriginal3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'PBoxMA3_28
        '
        Me.PBoxMA3_28.Location = New System.Drawing.Point(236, 6)
        Me.PBoxMA3_28.Name = "PBoxMA3_28"
        Me.PBoxMA3_28.Size = New System.Drawing.Size(224, 224)
        Me.PBoxMA3_28.TabIndex = 1
        Me.PBoxMA3_28.TabStop = False
        '
        'PBoxMA3_24
        '
        Me.PBoxMA3_24.Location = New System.Drawing.Point(466, 6)
        Me.PBoxMA3_24.Name = "PBoxMA3_24"
        Me.PBoxMA3_24.Size = New System.Drawing.Size(192, 192)
        Me.PBoxMA3_24.TabIndex = 2
        Me.PBoxMA3_24.TabStop = False
        '
        'ButtonMA3_Load
        '
        Me.ButtonMA3_Load.Location = New System.Drawing.Point(6, 236)
        Me.ButtonMA3_Load.Name = "ButtonMA3_Load"
        Me.ButtonMA3_Load.Size = New System.Drawing.Size(52, 25)
        Me.ButtonMA3_Load.TabIndex = 3
        Me.ButtonMA3_Load.Text = "laden"
        Me.ButtonMA3_Load.UseVisualStyleBackColor = True
        '
        'Button3_einfügen
        '
        Me.Button3_einfügen.Location = New System.Drawing.Point(64, 236)
        Me.Button3_einfügen.Name = "Button3_einfügen"
        Me.Button3_einfügen.Size = New System.Drawing.Size(52, 25)
        Me.Button3_einfügen.TabIndex = 4
        Me.Button3_einfügen.Text = "einfügen"
        Me.Button3_einfügen.UseVisualStyleBackColor = True
        '
        'ButtonMA3_Clear
        '
        Me.ButtonMA3_Clear.Location = New System.Drawing.Point(122, 236)
        Me.ButtonMA3_Clear.Name = "ButtonMA3_Clear"
        Me.ButtonMA3_Clear.Size = New System.Drawing.Size(52, 25)
        Me.ButtonMA3_Clear.TabIndex = 5
        Me.ButtonMA3_Clear.Text = "entfernen"
        Me.ButtonMA3_Clear.UseVisualStyleBackColor = True
        '
        'Button_Load_Text3
        '
        Me.Button_Load_Text3.Location = New System.Drawing.Point(180, 236)
        Me.Button_Load_Text3.Name = "Button_Load_Text3"
        Me.Button_Load_Text3.Size = New System.Drawing.Size(52, 25)
        Me.Button_Load_Text3.TabIndex = 6
        Me.Button_Load_Text3.Text = "Text"
        Me.Button_Load_Text3.UseVisualStyleBackColor = True
        '
        'PBoxMA3_20
        '
        Me.PBoxMA3_20.Location = New System.Drawing.Point(238, 236)
        Me.PBoxMA3_20.Name = "PBoxMA3_20"
        Me.PBoxMA3_20.Size = New System.Drawing.Size(160, 160)
        Me.PBoxMA3_20.TabIndex = 7
        Me.PBoxMA3_20.TabStop = False
        '
        'PBoxMA3_16
        '
        Me.PBoxMA3_16.Location = New System.Drawing.Point(404, 236)
        Me.PBoxMA3_16.Name = "PBoxMA3_16"
        Me.PBoxMA3_16.Size = New System.Drawing.Size(128, 128)
        Me.PBoxMA3_16.TabIndex = 8
        Me.PBoxMA3_16.TabStop = False
        '
        'PBoxMA3_12
        '
        Me.PBoxMA3_12.Location = New System.Drawing.Point(538, 236)
        Me.PBoxMA3_12.Name = "PBoxMA3_12"
        Me.PBoxMA3_12.Size = New System.Drawing.Size(96, 96)
        Me.PBoxMA3_12.TabIndex = 9
        Me.PBoxMA3_12.TabStop = False
        '
        'TabPageMA4
        '
        Me.TabPageMA4.Controls.Add(Me.PBoxOriginal4)
        Me.TabPageMA4.Controls.Add(Me.PBoxMA4_28)
        Me.TabPageMA4.Controls.Add(Me.PBoxMA4_24)
        Me.TabPageMA4.Controls.Add(Me.ButtonMA4_Load)
        Me.TabPageMA4.Controls.Add(Me.Button4_einfügen)
        Me.TabPageMA4.Controls.Add(Me.ButtonMA4_Clear)
        Me.TabPageMA4.Controls.Add(Me.Button_Load_Text4)
        Me.TabPageMA4.Controls.Add(Me.PBoxMA4_20)
        Me.TabPageMA4.Controls.Add(Me.PBoxMA4_16)
        Me.TabPageMA4.Controls.Add(Me.PBoxMA4_12)
        Me.TabPageMA4.Location = New System.Drawing.Point(4, 22)
        Me.TabPageMA4.Name = "TabPageMA4"
        Me.TabPageMA4.Size = New System.Drawing.Size(692, 514)
        Me.TabPageMA4.TabIndex = 3
        Me.TabPageMA4.Text = "Bild 4"
        Me.TabPageMA4.UseVisualStyleBackColor = True
        '
        'PBoxOriginal4
        '
        Me.PBoxOriginal4.Location = New System.Drawing.Point(6, 6)
        Me.PBoxOriginal4.Name = "PBoxOriginal4"
        Me.PBoxOriginal4.Size = New System.Drawing.Size(224, 224)
        Me.PBoxOriginal4.TabIndex = 0
        Me.PBoxOriginal4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PBoxOriginal4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'PBoxMA4_28
        '
        Me.PBoxMA4_28.Location = New System.Drawing.Point(236, 6)
        Me.PBoxMA4_28.Name = "PBoxMA4_28"
        Me.PBoxMA4_28.Size = New System.Drawing.Size(224, 224)
        Me.PBoxMA4_28.TabIndex = 1
        Me.PBoxMA4_28.TabStop = False
        '
        'PBoxMA4_24
        '
        Me.PBoxMA4_24.Location = New System.Drawing.Point(466, 6)
        Me.PBoxMA4_24.Name = "PBoxMA4_24"
        Me.PBoxMA4_24.Size = New System.Drawing.Size(192, 192)
        Me.PBoxMA4_24.TabIndex = 2
        Me.PBoxMA4_24.TabStop = False
        '
        'ButtonMA4_Load
        '
        Me.ButtonMA4_Load.Location = New System.Drawing.Point(6, 236)
        Me.ButtonMA4_Load.Name = "ButtonMA4_Load"
        Me.ButtonMA4_Load.Size = New System.Drawing.Size(52, 25)
        Me.ButtonMA4_Load.TabIndex = 3
        Me.ButtonMA4_Load.Text = "laden"
        Me.ButtonMA4_Load.UseVisualStyleBackColor = True
        '
        'Button4_einfügen
        '
        Me.Button4_einfügen.Location = New System.Drawing.Point(64, 236)
        Me.Button4_einfügen.Name = "Button4_einfügen"
        Me.Button4_einfügen.Size = New System.Drawing.Size(52, 25)
        Me.Button4_einfügen.TabIndex = 4
        Me.Button4_einfügen.Text = "einfügen"
        Me.Button4_einfügen.UseVisualStyleBackColor = True
        '
        'ButtonMA4_Clear
        '
        Me.ButtonMA4_Clear.Location = New System.Drawing.Point(122, 236)
        Me.ButtonMA4_Clear.Name = "ButtonMA4_Clear"
        Me.ButtonMA4_Clear.Size = New System.Drawing.Size(52, 25)
        Me.ButtonMA4_Clear.TabIndex = 5
        Me.ButtonMA4_Clear.Text = "entfernen"
        Me.ButtonMA4_Clear.UseVisualStyleBackColor = True
        '
        'Button_Load_Text4
        '
        Me.Button_Load_Text4.Location = New System.Drawing.Point(180, 236)
        Me.Button_Load_Text4.Name = "Button_Load_Text4"
        Me.Button_Load_Text4.Size = New System.Drawing.Size(52, 25)
        Me.Button_Load_Text4.TabIndex = 6
        Me.Button_Load_Text4.Text = "Text"
        Me.Button_Load_Text4.UseVisualStyleBackColor = True
        '
        'PBoxMA4_20
        '
        Me.PBoxMA4_20.Location = New System.Drawing.Point(238, 236)
        Me.PBoxMA4_20.Name = "PBoxMA4_20"
        Me.PBoxMA4_20.Size = New System.Drawing.Size(160, 160)
        Me.PBoxMA4_20.TabIndex = 7
        Me.PBoxMA4_20.TabStop = False
        '
        'PBoxMA4_16
        '
        Me.PBoxMA4_16.Location = New System.Drawing.Point(404, 236)
        Me.PBoxMA4_16.Name = "PBoxMA4_16"
        Me.PBoxMA4_16.Size = New System.Drawing.Size(128, 128)
        Me.PBoxMA4_16.TabIndex = 8
        Me.PBoxMA4_16.TabStop = False
        '
        'PBoxMA4_12
        '
        Me.PBoxMA4_12.Location = New System.Drawing.Point(538, 236)
        Me.PBoxMA4_12.Name = "PBoxMA4_12"
        Me.PBoxMA4_12.Size = New System.Drawing.Size(96, 96)
        Me.PBoxMA4_12.TabIndex = 9
        Me.PBoxMA4_12.TabStop = False
        '
        'GroupBoxFläche
        '
        Me.GroupBoxFläche.Controls.Add(Me.LabelX)
        Me.GroupBoxFläche.Controls.Add(Me.NumericUD_X)
        Me.GroupBoxFläche.Controls.Add(Me.LabelY)
        Me.GroupBoxFläche.Controls.Add(Me.NumericUD_Y)
        Me.GroupBoxFläche.Location = New System.Drawing.Point(712, 6)
        Me.GroupBoxFläche.Name = "GroupBoxFläche"
        Me.GroupBoxFläche.Size = New System.Drawing.Size(260, 46)
        Me.GroupBoxFläche.TabIndex = 1
        Me.GroupBoxFläche.Text = "Symbolfläche"
        '
        'LabelX
        '
        Me.LabelX.Location = New System.Drawing.Point(6, 18)
        Me.LabelX.Name = "LabelX"
        Me.LabelX.Size = New System.Drawing.Size(60, 20)
        Me.LabelX.TabIndex = 0
        Me.LabelX.Text = "Spalten:"
        '
        'NumericUD_X
        '
        Me.NumericUD_X.Location = New System.Drawing.Point(72, 18)
        Me.NumericUD_X.Name = "NumericUD_X"
        Me.NumericUD_X.Size = New System.Drawing.Size(50, 20)
        Me.NumericUD_X.TabIndex = 1
        Me.NumericUD_X.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUD_X.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NumericUD_X.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelY
        '
        Me.LabelY.Location = New System.Drawing.Point(128, 18)
        Me.LabelY.Name = "LabelY"
        Me.LabelY.Size = New System.Drawing.Size(60, 20)
        Me.LabelY.TabIndex = 2
        Me.LabelY.Text = "Zeilen:"
        '
        'NumericUD_Y
        '
        Me.NumericUD_Y.Location = New System.Drawing.Point(194, 18)
        Me.NumericUD_Y.Name = "NumericUD_Y"
        Me.NumericUD_Y.Size = New System.Drawing.Size(50, 20)
        Me.NumericUD_Y.TabIndex = 3
        Me.NumericUD_Y.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUD_Y.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NumericUD_Y.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBoxAusrichtung
        '
        Me.GroupBoxAusrichtung.Controls.Add(Me.RButtonOL)
        Me.GroupBoxAusrichtung.Controls.Add(Me.RButtonOR)
        Me.GroupBoxAusrichtung.Controls.Add(Me.RButtonZentriert)
        Me.GroupBoxAusrichtung.Controls.Add(Me.RButtonUL)
        Me.GroupBoxAusrichtung.Controls.Add(Me.RButtonUR)
        Me.GroupBoxAusrichtung.Location = New System.Drawing.Point(712, 58)
        Me.GroupBoxAusrichtung.Name = "GroupBoxAusrichtung"
        Me.GroupBoxAusrichtung.Size = New System.Drawing.Size(260, 98)
        Me.GroupBoxAusrichtung.TabIndex = 2
        Me.GroupBoxAusrichtung.Text = "Ausrichtung"
        '
        'RButtonOL
        '
        Me.RButtonOL.Location = New System.Drawing.Point(6, 18)
        Me.RButtonOL.Name = "RButtonOL"
        Me.RButtonOL.Size = New System.Drawing.Size(90, 20)
        Me.RButtonOL.TabIndex = 0
        Me.RButtonOL.Text = "oben links"
        Me.RButtonOL.UseVisualStyleBackColor = True
        Me.RButtonOL.Checked = True
        '
        'RButtonOR
        '
        Me.RButtonOR.Location = New System.Drawing.Point(102, 18)
        Me.RButtonOR.Name = "RButtonOR"
        Me.RButtonOR.Size = New System.Drawing.Size(90, 20)
        Me.RButtonOR.TabIndex = 1
        Me.RButtonOR.Text = "oben rechts"
        Me.RButtonOR.UseVisualStyleBackColor = True
        '
        'RButtonZentriert
        '
        Me.RButtonZentriert.Location = New System.Drawing.Point(6, 44)
        Me.RButtonZentriert.Name = "RButtonZentriert"
        Me.RButtonZentriert.Size = New System.Drawing.Size(90, 20)
        Me.RButtonZentriert.TabIndex = 2
        Me.RButtonZentriert.Text = "zentriert"
        Me.RButtonZentriert.UseVisualStyleBackColor = True
        '
        'RButtonUL
        '
        Me.RButtonUL.Location = New System.Drawing.Point(102, 44)
        Me.RButtonUL.Name = "RButtonUL"
        Me.RButtonUL.Size = New System.Drawing.Size(90, 20)
        Me.RButtonUL.TabIndex = 3
        Me.RButtonUL.Text = "unten links"
        Me.RButtonUL.UseVisualStyleBackColor = True
        '
        'RButtonUR
        '
        Me.RButtonUR.Location = New System.Drawing.Point(6, 70)
        Me.RButtonUR.Name = "RButtonUR"
        Me.RButtonUR.Size = New System.Drawing.Size(90, 20)
        Me.RButtonUR.TabIndex = 4
        Me.RButtonUR.Text = "unten rechts"
        Me.RButtonUR.UseVisualStyleBackColor = True
        '
        'GroupBoxGitter
        '
        Me.GroupBoxGitter.Controls.Add(Me.RButtonGitter_Off)
        Me.GroupBoxGitter.Controls.Add(Me.RButtonGitter_Linie)
        Me.GroupBoxGitter.Controls.Add(Me.RButtonGitter_Punkte)
        Me.GroupBoxGitter.Location = New System.Drawing.Point(712, 162)
        Me.GroupBoxGitter.Name = "GroupBoxGitter"
        Me.GroupBoxGitter.Size = New System.Drawing.Size(260, 46)
        Me.GroupBoxGitter.TabIndex = 3
        Me.GroupBoxGitter.Text = "Gitter"
        '
        'RButtonGitter_Off
        '
        Me.RButtonGitter_Off.Location = New System.Drawing.Point(6, 18)
        Me.RButtonGitter_Off.Name = "RButtonGitter_Off"
        Me.RButtonGitter_Off.Size = New System.Drawing.Size(70, 20)
        Me.RButtonGitter_Off.TabIndex = 0
        Me.RButtonGitter_Off.Text = "aus"
        Me.RButtonGitter_Off.UseVisualStyleBackColor = True
        '
        'RButtonGitter_Linie
        '
        Me.RButtonGitter_Linie.Location = New System.Drawing.Point(82, 18)
        Me.RButtonGitter_Linie.Name = "RButtonGitter_Linie"
        Me.RButtonGitter_Linie.Size = New System.Drawing.Size(70, 20)
        Me.RButtonGitter_Linie.TabIndex = 1
        Me.RButtonGitter_Linie.Text = "Linie"
        Me.RButtonGitter_Linie.UseVisualStyleBackColor = True
        Me.RButtonGitter_Linie.Checked = True
        '
        'RButtonGitter_Punkte
        '
        Me.RButtonGitter_Punkte.Location = New System.Drawing.Point(158, 18)
        Me.RButtonGitter_Punkte.Name = "RButtonGitter_Punkte"
        Me.RButtonGitter_Punkte.Size = New System.Drawing.Size(70, 20)
        Me.RButtonGitter_Punkte.TabIndex = 2
        Me.RButtonGitter_Punkte.Text = "Punkte"
        Me.RButtonGitter_Punkte.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RButtonGitter_weiss)
        Me.GroupBox2.Controls.Add(Me.RButtonGitter_schwarz)
        Me.GroupBox2.Controls.Add(Me.RButtonGitter_rot)
        Me.GroupBox2.Location = New System.Drawing.Point(712, 214)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(260, 46)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.Text = "Gitterfarbe"
        '
        'RButtonGitter_weiss
        '
        Me.RButtonGitter_weiss.Location = New System.Drawing.Point(6, 18)
        Me.RButtonGitter_weiss.Name = "RButtonGitter_weiss"
        Me.RButtonGitter_weiss.Size = New System.Drawing.Size(70, 20)
        Me.RButtonGitter_weiss.TabIndex = 0
        Me.RButtonGitter_weiss.Text = "weiß"
        Me.RButtonGitter_weiss.UseVisualStyleBackColor = True
        Me.RButtonGitter_weiss.Checked = True
        '
        'RButtonGitter_schwarz
        '
        Me.RButtonGitter_schwarz.Location = New System.Drawing.Point(82, 18)
        Me.RButtonGitter_schwarz.Name = "RButtonGitter_schwarz"
        Me.RButtonGitter_schwarz.Size = New System.Drawing.Size(70, 20)
        Me.RButtonGitter_schwarz.TabIndex = 1
        Me.RButtonGitter_schwarz.Text = "schwarz"
        Me.RButtonGitter_schwarz.UseVisualStyleBackColor = True
        '
        'RButtonGitter_rot
        '
        Me.RButtonGitter_rot.Location = New System.Drawing.Point(158, 18)
        Me.RButtonGitter_rot.Name = "RButtonGitter_rot"
        Me.RButtonGitter_rot.Size = New System.Drawing.Size(70, 20)
        Me.RButtonGitter_rot.TabIndex = 2
        Me.RButtonGitter_rot.Text = "rot"
        Me.RButtonGitter_rot.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button_MirHorrizontal)
        Me.GroupBox1.Controls.Add(Me.Button_MirVertikal)
        Me.GroupBox1.Controls.Add(Me.Button_RotLinks)
        Me.GroupBox1.Controls.Add(Me.Button_RotRechts)
        Me.GroupBox1.Location = New System.Drawing.Point(712, 266)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 82)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.Text = "Bild bearbeiten"
        '
        'Button_MirHorrizontal
        '
        Me.Button_MirHorrizontal.Location = New System.Drawing.Point(6, 18)
        Me.Button_MirHorrizontal.Name = "Button_MirHorrizontal"
        Me.Button_MirHorrizontal.Size = New System.Drawing.Size(80, 25)
        Me.Button_MirHorrizontal.TabIndex = 0
        Me.Button_MirHorrizontal.Text = "spiegeln ↔"
        Me.Button_MirHorrizontal.UseVisualStyleBackColor = True
        '
        'Button_MirVertikal
        '
        Me.Button_MirVertikal.Location = New System.Drawing.Point(92, 18)
        Me.Button_MirVertikal.Name = "Button_MirVertikal"
        Me.Button_MirVertikal.Size = New System.Drawing.Size(80, 25)
        Me.Button_MirVertikal.TabIndex = 1
        Me.Button_MirVertikal.Text = "spiegeln ↕"
        Me.Button_MirVertikal.UseVisualStyleBackColor = True
        '
        'Button_RotLinks
        '
        Me.Button_RotLinks.Location = New System.Drawing.Point(178, 18)
        Me.Button_RotLinks.Name = "Button_RotLinks"
        Me.Button_RotLinks.Size = New System.Drawing.Size(80, 25)
        Me.Button_RotLinks.TabIndex = 2
        Me.Button_RotLinks.Text = "drehen ⟲"
        Me.Button_RotLinks.UseVisualStyleBackColor = True
        '
        'Button_RotRechts
        '
        Me.Button_RotRechts.Location = New System.Drawing.Point(6, 49)
        Me.Button_RotRechts.Name = "Button_RotRechts"
        Me.Button_RotRechts.Size = New System.Drawing.Size(80, 25)
        Me.Button_RotRechts.TabIndex = 3
        Me.Button_RotRechts.Text = "drehen ⟳"
        Me.Button_RotRechts.UseVisualStyleBackColor = True
        '
        'GroupBoxSymbolart
        '
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartLeer)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartLeer_2)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartNC)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartNC_2)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartES)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartES_2)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartRM)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartRM_2)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartRM2)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartRM2_2)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartMA2)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartMA2_2)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartMA3)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartMA3_2)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartMA4)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartMA4_2)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartEA)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartEA_2)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartDA)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartDA_2)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartTa)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartTa_2)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartSperren)
        Me.GroupBoxSymbolart.Controls.Add(Me.Label14)
        Me.GroupBoxSymbolart.Controls.Add(Me.LabelSymbolartSS)
        Me.GroupBoxSymbolart.Controls.Add(Me.Label3)
        Me.GroupBoxSymbolart.Controls.Add(Me.PBoxSymbolart)
        Me.GroupBoxSymbolart.Location = New System.Drawing.Point(980, 6)
        Me.GroupBoxSymbolart.Name = "GroupBoxSymbolart"
        Me.GroupBoxSymbolart.Size = New System.Drawing.Size(270, 536)
        Me.GroupBoxSymbolart.TabIndex = 6
        Me.GroupBoxSymbolart.Text = "Symbolarten"
        '
        'LabelSymbolartLeer
        '
        Me.LabelSymbolartLeer.Location = New System.Drawing.Point(6, 18)
        Me.LabelSymbolartLeer.Name = "LabelSymbolartLeer"
        Me.LabelSymbolartLeer.Size = New System.Drawing.Size(16, 16)
        Me.LabelSymbolartLeer.TabIndex = 0
        Me.LabelSymbolartLeer.Text = ""
        '
        'LabelSymbolartLeer_2
        '
        Me.LabelSymbolartLeer_2.Location = New System.Drawing.Point(28, 18)
        Me.LabelSymbolartLeer_2.Name = "LabelSymbolartLeer_2"
        Me.LabelSymbolartLeer_2.Size = New System.Drawing.Size(230, 16)
        Me.LabelSymbolartLeer_2.TabIndex = 1
        Me.LabelSymbolartLeer_2.Text = "leer"
        '
        'LabelSymbolartNC
        '
        Me.LabelSymbolartNC.Location = New System.Drawing.Point(6, 40)
        Me.LabelSymbolartNC.Name = "LabelSymbolartNC"
        Me.LabelSymbolartNC.Size = New System.Drawing.Size(16, 16)
        Me.LabelSymbolartNC.TabIndex = 2
        Me.LabelSymbolartNC.Text = ""
        '
        'LabelSymbolartNC_2
        '
        Me.LabelSymbolartNC_2.Location = New System.Drawing.Point(28, 40)
        Me.LabelSymbolartNC_2.Name = "LabelSymbolartNC_2"
        Me.LabelSymbolartNC_2.Size = New System.Drawing.Size(230, 16)
        Me.LabelSymbolartNC_2.TabIndex = 3
        Me.LabelSymbolartNC_2.Text = "nicht in Bearbeitung"
        '
        'LabelSymbolartES
        '
        Me.LabelSymbolartES.Location = New System.Drawing.Point(6, 62)
        Me.LabelSymbolartES.Name = "LabelSymbolartES"
        Me.LabelSymbolartES.Size = New System.Drawing.Size(16, 16)
        Me.LabelSymbolartES.TabIndex = 4
        Me.LabelSymbolartES.Text = ""
        '
        'LabelSymbolartES_2
        '
        Me.LabelSymbolartES_2.Location = New System.Drawing.Point(28, 62)
        Me.LabelSymbolartES_2.Name = "LabelSymbolartES_2"
        Me.LabelSymbolartES_2.Size = New System.Drawing.Size(230, 16)
        Me.LabelSymbolartES_2.TabIndex = 5
        Me.LabelSymbolartES_2.Text = "ES"
        '
        'LabelSymbolartRM
        '
        Me.LabelSymbolartRM.Location = New System.Drawing.Point(6, 84)
        Me.LabelSymbolartRM.Name = "LabelSymbolartRM"
        Me.LabelSymbolartRM.Size = New System.Drawing.Size(16, 16)
        Me.LabelSymbolartRM.TabIndex = 6
        Me.LabelSymbolartRM.Text = ""
        '
        'LabelSymbolartRM_2
        '
        Me.LabelSymbolartRM_2.Location = New System.Drawing.Point(28, 84)
        Me.LabelSymbolartRM_2.Name = "LabelSymbolartRM_2"
        Me.LabelSymbolartRM_2.Size = New System.Drawing.Size(230, 16)
        Me.LabelSymbolartRM_2.TabIndex = 7
        Me.LabelSymbolartRM_2.Text = "RMmFS"
        '
        'LabelSymbolartRM2
        '
        Me.LabelSymbolartRM2.Location = New System.Drawing.Point(6, 106)
        Me.LabelSymbolartRM2.Name = "LabelSymbolartRM2"
        Me.LabelSymbolartRM2.Size = New System.Drawing.Size(16, 16)
        Me.LabelSymbolartRM2.TabIndex = 8
        Me.LabelSymbolartRM2.Text = ""
        '
        'LabelSymbolartRM2_2
        '
        Me.LabelSymbolartRM2_2.Location = New System.Drawing.Point(28, 106)
        Me.LabelSymbolartRM2_2.Name = "LabelSymbolartRM2_2"
        Me.LabelSymbolartRM2_2.Size = New System.Drawing.Size(230, 16)
        Me.LabelSymbolartRM2_2.TabIndex = 9
        Me.LabelSymbolartRM2_2.Text = "RMoFS"
        '
        'LabelSymbolartMA2
        '
        Me.LabelSymbolartMA2.Location = New System.Drawing.Point(6, 128)
        Me.LabelSymbolartMA2.Name = "LabelSymbolartMA2"
        Me.LabelSymbolartMA2.Size = New System.Drawing.Size(16, 16)
        Me.LabelSymbolartMA2.TabIndex = 10
        Me.LabelSymbolartMA2.Text = ""
        '
        'LabelSymbolartMA2_2
        '
        Me.LabelSymbolartMA2_2.Location = New System.Drawing.Point(28, 128)
        Me.LabelSymbolartMA2_2.Name = "LabelSymbolartMA2_2"
        Me.LabelSymbolartMA2_2.Size = New System.Drawing.Size(230, 16)
        Me.LabelSymbolartMA2_2.TabIndex = 11
        Me.LabelSymbolartMA2_2.Text = "MA2"
        '
        'LabelSymbolartMA3
        '
        Me.LabelSymbolartMA3.Location = New System.Drawing.Point(6, 150)
        Me.LabelSymbolartMA3.Name = "LabelSymbolartMA3"
        Me.LabelSymbolartMA3.Size = New System.Drawing.Size(16, 16)
        Me.LabelSymbolartMA3.TabIndex = 12
        Me.LabelSymbolartMA3.Text = ""
        '
        'LabelSymbolartMA3_2
        '
        Me.LabelSymbolartMA3_2.Location = New System.Drawing.Point(28, 150)
        Me.LabelSymbolartMA3_2.Name = "LabelSymbolartMA3_2"
        Me.LabelSymbolartMA3_2.Size = New System.Drawing.Size(230, 16)
        Me.LabelSymbolartMA3_2.TabIndex = 13
        Me.LabelSymbolartMA3_2.Text = "MA3"
        '
        'LabelSymbolartMA4
        '
        Me.LabelSymbolartMA4.Location = New System.Drawing.Point(6, 172)
        Me.LabelSymbolartMA4.Name = "LabelSymbolartMA4"
        Me.LabelSymbolartMA4.Size = New System.Drawing.Size(16, 16)
        Me.LabelSymbolartMA4.TabIndex = 14
        Me.LabelSymbolartMA4.Text = ""
        '
        'LabelSymbolartMA4_2
        '
        Me.LabelSymbolartMA4_2.Location = New System.Drawing.Point(28, 172)
        Me.LabelSymbolartMA4_2.Name = "LabelSymbolartMA4_2"
        Me.LabelSymbolartMA4_2.Size = New System.Drawing.Size(230, 16)
        Me.LabelSymbolartMA4_2.TabIndex = 15
        Me.LabelSymbolartMA4_2.Text = "MA4"
        '
        'LabelSymbolartEA
        '
        Me.LabelSymbolartEA.Location = New System.Drawing.Point(6, 194)
        Me.LabelSymbolartEA.Name = "LabelSymbolartEA"
        Me.LabelSymbolartEA.Size = New System.Drawing.Size(16, 16)
        Me.LabelSymbolartEA.TabIndex = 16
        Me.LabelSymbolartEA.Text = ""
        '
        'LabelSymbolartEA_2
        '
        Me.LabelSymbolartEA_2.Location = New System.Drawing.Point(28, 194)
        Me.LabelSymbolartEA_2.Name = "LabelSymbolartEA_2"
        Me.LabelSymbolartEA_2.Size = New System.Drawing.Size(230, 16)
        Me.LabelSymbolartEA_2.TabIndex = 17
        Me.LabelSymbolartEA_2.Text = "EA"
        '
        'LabelSymbolartDA
        '
        Me.LabelSymbolartDA.Location = New System.Drawing.Point(6, 216)
        Me.LabelSymbolartDA.Name = "LabelSymbolartDA"
        Me.LabelSymbolartDA.Size = New System.Drawing.Size(16, 16)
        Me.LabelSymbolartDA.TabIndex = 18
        Me.LabelSymbolartDA.Text = ""
        '
        'LabelSymbolartDA_2
        '
        Me.LabelSymbolartDA_2.Location = New System.Drawing.Point(28, 216)
        Me.LabelSymbolartDA_2.Name = "LabelSymbolartDA_2"
        Me.LabelSymbolartDA_2.Size = New System.Drawing.Size(230, 16)
        Me.LabelSymbolartDA_2.TabIndex = 19
        Me.LabelSymbolartDA_2.Text = "DA"
        '
        'LabelSymbolartTa
        '
        Me.LabelSymbolartTa.Location = New System.Drawing.Point(6, 238)
        Me.LabelSymbolartTa.Name = "LabelSymbolartTa"
        Me.LabelSymbolartTa.Size = New System.Drawing.Size(16, 16)
        Me.LabelSymbolartTa.TabIndex = 20
        Me.LabelSymbolartTa.Text = ""
        '
        'LabelSymbolartTa_2
        '
        Me.LabelSymbolartTa_2.Location = New System.Drawing.Point(28, 238)
        Me.LabelSymbolartTa_2.Name = "LabelSymbolartTa_2"
        Me.LabelSymbolartTa_2.Size = New System.Drawing.Size(230, 16)
        Me.LabelSymbolartTa_2.TabIndex = 21
        Me.LabelSymbolartTa_2.Text = "TA"
        '
        'LabelSymbolartSperren
        '
        Me.LabelSymbolartSperren.Location = New System.Drawing.Point(6, 260)
        Me.LabelSymbolartSperren.Name = "LabelSymbolartSperren"
        Me.LabelSymbolartSperren.Size = New System.Drawing.Size(16, 16)
        Me.LabelSymbolartSperren.TabIndex = 22
        Me.LabelSymbolartSperren.Text = ""
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(28, 260)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(230, 16)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "gesperrt"
        '
        'LabelSymbolartSS
        '
        Me.LabelSymbolartSS.Location = New System.Drawing.Point(6, 282)
        Me.LabelSymbolartSS.Name = "LabelSymbolartSS"
        Me.LabelSymbolartSS.Size = New System.Drawing.Size(16, 16)
        Me.LabelSymbolartSS.TabIndex = 24
        Me.LabelSymbolartSS.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(28, 282)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(230, 16)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Sondersymbol"
        '
        'PBoxSymbolart
        '
        Me.PBoxSymbolart.Location = New System.Drawing.Point(6, 304)
        Me.PBoxSymbolart.Name = "PBoxSymbolart"
        Me.PBoxSymbolart.Size = New System.Drawing.Size(224, 224)
        Me.PBoxSymbolart.TabIndex = 26
        Me.PBoxSymbolart.TabStop = False
        Me.PBoxSymbolart.ContextMenuStrip = Me.ContextMenuStrip1
        '
        'GroupBoxErstellen
        '
        Me.GroupBoxErstellen.Controls.Add(Me.LabelSaveSymbol)
        Me.GroupBoxErstellen.Controls.Add(Me.TextBoxSymbolname)
        Me.GroupBoxErstellen.Controls.Add(Me.Label13)
        Me.GroupBoxErstellen.Controls.Add(Me.CB_Kategorie)
        Me.GroupBoxErstellen.Controls.Add(Me.Label10)
        Me.GroupBoxErstellen.Controls.Add(Me.ComboBoxColor)
        Me.GroupBoxErstellen.Controls.Add(Me.Button_Standardfarbe)
        Me.GroupBoxErstellen.Controls.Add(Me.Label20)
        Me.GroupBoxErstellen.Controls.Add(Me.TextBoxNotiz)
        Me.GroupBoxErstellen.Controls.Add(Me.CBox_Abwahl)
        Me.GroupBoxErstellen.Controls.Add(Me.Panel_Abwahl)
        Me.GroupBoxErstellen.Location = New System.Drawing.Point(712, 354)
        Me.GroupBoxErstellen.Name = "GroupBoxErstellen"
        Me.GroupBoxErstellen.Size = New System.Drawing.Size(260, 313)
        Me.GroupBoxErstellen.TabIndex = 7
        Me.GroupBoxErstellen.Text = "Symbolgruppe"
        '
        'LabelSaveSymbol
        '
        Me.LabelSaveSymbol.Location = New System.Drawing.Point(6, 18)
        Me.LabelSaveSymbol.Name = "LabelSaveSymbol"
        Me.LabelSaveSymbol.Size = New System.Drawing.Size(60, 20)
        Me.LabelSaveSymbol.TabIndex = 0
        Me.LabelSaveSymbol.Text = "Name:"
        '
        'TextBoxSymbolname
        '
        Me.TextBoxSymbolname.Location = New System.Drawing.Point(6, 44)
        Me.TextBoxSymbolname.Name = "TextBoxSymbolname"
        Me.TextBoxSymbolname.Size = New System.Drawing.Size(200, 20)
        Me.TextBoxSymbolname.TabIndex = 1
        Me.TextBoxSymbolname.MaxLength = 20
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(6, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 20)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Kategorie:"
        '
        'CB_Kategorie
        '
        Me.CB_Kategorie.Location = New System.Drawing.Point(6, 96)
        Me.CB_Kategorie.Name = "CB_Kategorie"
        Me.CB_Kategorie.Size = New System.Drawing.Size(200, 21)
        Me.CB_Kategorie.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(6, 123)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 20)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Hintergrund:"
        '
        'ComboBoxColor
        '
        Me.ComboBoxColor.Location = New System.Drawing.Point(72, 123)
        Me.ComboBoxColor.Name = "ComboBoxColor"
        Me.ComboBoxColor.Size = New System.Drawing.Size(140, 21)
        Me.ComboBoxColor.TabIndex = 5
        Me.ComboBoxColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Button_Standardfarbe
        '
        Me.Button_Standardfarbe.Location = New System.Drawing.Point(6, 150)
        Me.Button_Standardfarbe.Name = "Button_Standardfarbe"
        Me.Button_Standardfarbe.Size = New System.Drawing.Size(70, 25)
        Me.Button_Standardfarbe.TabIndex = 6
        Me.Button_Standardfarbe.Text = "Standard"
        Me.Button_Standardfarbe.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(82, 150)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(60, 20)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "Notiz:"
        '
        'TextBoxNotiz
        '
        Me.TextBoxNotiz.Location = New System.Drawing.Point(6, 181)
        Me.TextBoxNotiz.Name = "TextBoxNotiz"
        Me.TextBoxNotiz.Size = New System.Drawing.Size(200, 40)
        Me.TextBoxNotiz.TabIndex = 8
        Me.TextBoxNotiz.Multiline = True
        '
        'CBox_Abwahl
        '
        Me.CBox_Abwahl.Location = New System.Drawing.Point(6, 227)
        Me.CBox_Abwahl.Name = "CBox_Abwahl"
        Me.CBox_Abwahl.Size = New System.Drawing.Size(248, 48)
        Me.CBox_Abwahl.TabIndex = 9
        Me.CBox_Abwahl.Text = "Nur Symbole mit Bildinhalt speichern"
        Me.CBox_Abwahl.UseVisualStyleBackColor = True
        Me.CBox_Abwahl.Checked = True
        Me.CBox_Abwahl.CheckState = System.Windows.Forms.CheckState.Checked
        '
        'Panel_Abwahl
        '
        Me.Panel_Abwahl.Controls.Add(Me.Label6)
        Me.Panel_Abwahl.Controls.Add(Me.TBox_Abwahl)
        Me.Panel_Abwahl.Location = New System.Drawing.Point(6, 279)
        Me.Panel_Abwahl.Name = "Panel_Abwahl"
        Me.Panel_Abwahl.Size = New System.Drawing.Size(248, 26)
        Me.Panel_Abwahl.TabIndex = 10
        Me.Panel_Abwahl.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 20)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "zu speichern:"
        '
        'TBox_Abwahl
        '
        Me.TBox_Abwahl.Location = New System.Drawing.Point(102, 6)
        Me.TBox_Abwahl.Name = "TBox_Abwahl"
        Me.TBox_Abwahl.Size = New System.Drawing.Size(60, 20)
        Me.TBox_Abwahl.TabIndex = 1
        Me.TBox_Abwahl.ReadOnly = True
        '
        'PBox_Anzeige
        '
        Me.PBox_Anzeige.Location = New System.Drawing.Point(6, 482)
        Me.PBox_Anzeige.Name = "PBox_Anzeige"
        Me.PBox_Anzeige.Size = New System.Drawing.Size(240, 240)
        Me.PBox_Anzeige.TabIndex = 8
        Me.PBox_Anzeige.TabStop = False
        Me.PBox_Anzeige.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'PictureBox_Zwischenablage
        '
        Me.PictureBox_Zwischenablage.Location = New System.Drawing.Point(6, 728)
        Me.PictureBox_Zwischenablage.Name = "PictureBox_Zwischenablage"
        Me.PictureBox_Zwischenablage.Size = New System.Drawing.Size(28, 28)
        Me.PictureBox_Zwischenablage.TabIndex = 9
        Me.PictureBox_Zwischenablage.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.TextBoxKategorieanzeige)
        Me.Panel3.Controls.Add(Me.TextBoxNotizanzeige)
        Me.Panel3.Location = New System.Drawing.Point(6, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(458, 90)
        Me.Panel3.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(200, 20)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Notiz der Symbolgruppe:"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(212, 6)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(70, 20)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Kategorie:"
        '
        'TextBoxKategorieanzeige
        '
        Me.TextBoxKategorieanzeige.Location = New System.Drawing.Point(288, 6)
        Me.TextBoxKategorieanzeige.Name = "TextBoxKategorieanzeige"
        Me.TextBoxKategorieanzeige.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxKategorieanzeige.TabIndex = 2
        Me.TextBoxKategorieanzeige.ReadOnly = True
        '
        'TextBoxNotizanzeige
        '
        Me.TextBoxNotizanzeige.Location = New System.Drawing.Point(6, 32)
        Me.TextBoxNotizanzeige.Name = "TextBoxNotizanzeige"
        Me.TextBoxNotizanzeige.Size = New System.Drawing.Size(440, 50)
        Me.TextBoxNotizanzeige.TabIndex = 3
        Me.TextBoxNotizanzeige.Multiline = True
        Me.TextBoxNotizanzeige.ReadOnly = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.DGV_Soll)
        Me.GroupBox3.Controls.Add(Me.DGV_Haben)
        Me.GroupBox3.Location = New System.Drawing.Point(470, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(504, 202)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.Text = "Bedarf und freie Symbole"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(240, 20)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Symbolgruppe benötigt:"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(252, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(240, 20)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Symboltabelle hat frei:"
        '
        'DGV_Soll
        '
        Me.DGV_Soll.AllowUserToAddRows = False
        Me.DGV_Soll.AllowUserToDeleteRows = False
        Me.DGV_Soll.AllowUserToResizeRows = False
        Me.DGV_Soll.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV_Soll.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Soll.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column_Anzahl, Me.Column_trenn, Me.Column_Symboltyp})
        Me.DGV_Soll.MultiSelect = False
        Me.DGV_Soll.RowHeadersVisible = False
        Me.DGV_Soll.Location = New System.Drawing.Point(6, 44)
        Me.DGV_Soll.Name = "DGV_Soll"
        Me.DGV_Soll.Size = New System.Drawing.Size(240, 150)
        Me.DGV_Soll.TabIndex = 2
        '
        'DGV_Haben
        '
        Me.DGV_Haben.AllowUserToAddRows = False
        Me.DGV_Haben.AllowUserToDeleteRows = False
        Me.DGV_Haben.AllowUserToResizeRows = False
        Me.DGV_Haben.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV_Haben.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Haben.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.DGV_Haben.MultiSelect = False
        Me.DGV_Haben.RowHeadersVisible = False
        Me.DGV_Haben.Location = New System.Drawing.Point(252, 44)
        Me.DGV_Haben.Name = "DGV_Haben"
        Me.DGV_Haben.Size = New System.Drawing.Size(240, 150)
        Me.DGV_Haben.TabIndex = 3
        '
        'DGV_Übertrag
        '
        Me.DGV_Übertrag.AllowUserToAddRows = False
        Me.DGV_Übertrag.AllowUserToDeleteRows = False
        Me.DGV_Übertrag.AllowUserToResizeRows = False
        Me.DGV_Übertrag.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV_Übertrag.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Übertrag.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Spalte1, Me.Spalte2, Me.Spalte3, Me.Spalte4, Me.Spalte5, Me.Spalte6, Me.Spalte7, Me.Column2, Me.Koor})
        Me.DGV_Übertrag.MultiSelect = False
        Me.DGV_Übertrag.RowHeadersVisible = False
        Me.DGV_Übertrag.Location = New System.Drawing.Point(6, 214)
        Me.DGV_Übertrag.Name = "DGV_Übertrag"
        Me.DGV_Übertrag.Size = New System.Drawing.Size(640, 300)
        Me.DGV_Übertrag.TabIndex = 2
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.ButtonÜbertrag)
        Me.Panel4.Controls.Add(Me.ProgressBar1)
        Me.Panel4.Controls.Add(Me.Button1)
        Me.Panel4.Location = New System.Drawing.Point(652, 214)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(550, 39)
        Me.Panel4.TabIndex = 3
        '
        'ButtonÜbertrag
        '
        Me.ButtonÜbertrag.Location = New System.Drawing.Point(6, 6)
        Me.ButtonÜbertrag.Name = "ButtonÜbertrag"
        Me.ButtonÜbertrag.Size = New System.Drawing.Size(120, 25)
        Me.ButtonÜbertrag.TabIndex = 0
        Me.ButtonÜbertrag.Text = "übertragen"
        Me.ButtonÜbertrag.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(132, 6)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(300, 23)
        Me.ProgressBar1.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(438, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 25)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Historie"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PBox12
        '
        Me.PBox12.Location = New System.Drawing.Point(6, 520)
        Me.PBox12.Name = "PBox12"
        Me.PBox12.Size = New System.Drawing.Size(60, 60)
        Me.PBox12.TabIndex = 4
        Me.PBox12.Visible = False
        '
        'PBox16
        '
        Me.PBox16.Location = New System.Drawing.Point(72, 520)
        Me.PBox16.Name = "PBox16"
        Me.PBox16.Size = New System.Drawing.Size(60, 60)
        Me.PBox16.TabIndex = 5
        Me.PBox16.Visible = False
        '
        'PBox20
        '
        Me.PBox20.Location = New System.Drawing.Point(138, 520)
        Me.PBox20.Name = "PBox20"
        Me.PBox20.Size = New System.Drawing.Size(60, 60)
        Me.PBox20.TabIndex = 6
        Me.PBox20.Visible = False
        '
        'PBox24
        '
        Me.PBox24.Location = New System.Drawing.Point(204, 520)
        Me.PBox24.Name = "PBox24"
        Me.PBox24.Size = New System.Drawing.Size(60, 60)
        Me.PBox24.TabIndex = 7
        Me.PBox24.Visible = False
        '
        'PBox28
        '
        Me.PBox28.Location = New System.Drawing.Point(270, 520)
        Me.PBox28.Name = "PBox28"
        Me.PBox28.Size = New System.Drawing.Size(60, 60)
        Me.PBox28.TabIndex = 8
        Me.PBox28.Visible = False
        '
        'PBoxSymbol
        '
        Me.PBoxSymbol.Location = New System.Drawing.Point(336, 520)
        Me.PBoxSymbol.Name = "PBoxSymbol"
        Me.PBoxSymbol.Size = New System.Drawing.Size(60, 60)
        Me.PBoxSymbol.TabIndex = 9
        Me.PBoxSymbol.Visible = False
        '
        'ListBox1
        '
        Me.ListBox1.Location = New System.Drawing.Point(402, 520)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(120, 60)
        Me.ListBox1.TabIndex = 10
        Me.ListBox1.Visible = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(440, 20)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "freie Symbole"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(452, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(400, 20)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "belegte Symbole"
        '
        'DGV_freieSymbole
        '
        Me.DGV_freieSymbole.AllowUserToAddRows = False
        Me.DGV_freieSymbole.AllowUserToDeleteRows = False
        Me.DGV_freieSymbole.AllowUserToResizeRows = False
        Me.DGV_freieSymbole.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV_freieSymbole.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_freieSymbole.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewImageColumn1, Me.DataGridViewTextBoxColumn11, Me.Typ1, Me.Clear1, Me.Column1, Me.Belegt1})
        Me.DGV_freieSymbole.MultiSelect = False
        Me.DGV_freieSymbole.ReadOnly = True
        Me.DGV_freieSymbole.RowHeadersVisible = False
        Me.DGV_freieSymbole.Location = New System.Drawing.Point(6, 32)
        Me.DGV_freieSymbole.Name = "DGV_freieSymbole"
        Me.DGV_freieSymbole.Size = New System.Drawing.Size(440, 420)
        Me.DGV_freieSymbole.TabIndex = 2
        '
        'DGV_belegteSymbole
        '
        Me.DGV_belegteSymbole.AllowUserToAddRows = False
        Me.DGV_belegteSymbole.AllowUserToDeleteRows = False
        Me.DGV_belegteSymbole.AllowUserToResizeRows = False
        Me.DGV_belegteSymbole.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV_belegteSymbole.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_belegteSymbole.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn8, Me.DataGridViewImageColumn2, Me.DataGridViewTextBoxColumn9, Me.Typ2, Me.Clear2, Me.SyTy})
        Me.DGV_belegteSymbole.MultiSelect = False
        Me.DGV_belegteSymbole.ReadOnly = True
        Me.DGV_belegteSymbole.RowHeadersVisible = False
        Me.DGV_belegteSymbole.Location = New System.Drawing.Point(452, 32)
        Me.DGV_belegteSymbole.Name = "DGV_belegteSymbole"
        Me.DGV_belegteSymbole.Size = New System.Drawing.Size(400, 420)
        Me.DGV_belegteSymbole.TabIndex = 3
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.CheckBox_verwendeteSymbole)
        Me.Panel5.Controls.Add(Me.CheckBox_elementareSymbole)
        Me.Panel5.Controls.Add(Me.Button_Clear)
        Me.Panel5.Controls.Add(Me.Button_ResetAuswahl)
        Me.Panel5.Controls.Add(Me.ProgressBar2)
        Me.Panel5.Location = New System.Drawing.Point(6, 458)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(660, 80)
        Me.Panel5.TabIndex = 4
        '
        'CheckBox_verwendeteSymbole
        '
        Me.CheckBox_verwendeteSymbole.Location = New System.Drawing.Point(6, 6)
        Me.CheckBox_verwendeteSymbole.Name = "CheckBox_verwendeteSymbole"
        Me.CheckBox_verwendeteSymbole.Size = New System.Drawing.Size(250, 20)
        Me.CheckBox_verwendeteSymbole.TabIndex = 0
        Me.CheckBox_verwendeteSymbole.Text = "im Projekt verwendete Symbole ausblenden"
        Me.CheckBox_verwendeteSymbole.UseVisualStyleBackColor = True
        '
        'CheckBox_elementareSymbole
        '
        Me.CheckBox_elementareSymbole.Location = New System.Drawing.Point(262, 6)
        Me.CheckBox_elementareSymbole.Name = "CheckBox_elementareSymbole"
        Me.CheckBox_elementareSymbole.Size = New System.Drawing.Size(250, 20)
        Me.CheckBox_elementareSymbole.TabIndex = 1
        Me.CheckBox_elementareSymbole.Text = "elementare Symbole ausblenden"
        Me.CheckBox_elementareSymbole.UseVisualStyleBackColor = True
        '
        'Button_Clear
        '
        Me.Button_Clear.Location = New System.Drawing.Point(518, 6)
        Me.Button_Clear.Name = "Button_Clear"
        Me.Button_Clear.Size = New System.Drawing.Size(130, 30)
        Me.Button_Clear.TabIndex = 2
        Me.Button_Clear.Text = "Auswahl löschen"
        Me.Button_Clear.UseVisualStyleBackColor = True
        '
        'Button_ResetAuswahl
        '
        Me.Button_ResetAuswahl.Location = New System.Drawing.Point(6, 42)
        Me.Button_ResetAuswahl.Name = "Button_ResetAuswahl"
        Me.Button_ResetAuswahl.Size = New System.Drawing.Size(130, 30)
        Me.Button_ResetAuswahl.TabIndex = 3
        Me.Button_ResetAuswahl.Text = "Auswahl zurücksetzen"
        Me.Button_ResetAuswahl.UseVisualStyleBackColor = True
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(142, 42)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(260, 23)
        Me.ProgressBar2.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(672, 458)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(240, 20)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Symboltypen"
        '
        'DGV_Haben2
        '
        Me.DGV_Haben2.AllowUserToAddRows = False
        Me.DGV_Haben2.AllowUserToDeleteRows = False
        Me.DGV_Haben2.AllowUserToResizeRows = False
        Me.DGV_Haben2.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV_Haben2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Haben2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.DGV_Haben2.MultiSelect = False
        Me.DGV_Haben2.RowHeadersVisible = False
        Me.DGV_Haben2.Location = New System.Drawing.Point(918, 458)
        Me.DGV_Haben2.Name = "DGV_Haben2"
        Me.DGV_Haben2.Size = New System.Drawing.Size(240, 200)
        Me.DGV_Haben2.TabIndex = 6
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(6, 664)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(240, 20)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Projekte"
        '
        'DGV_Projekte
        '
        Me.DGV_Projekte.AllowUserToAddRows = False
        Me.DGV_Projekte.AllowUserToDeleteRows = False
        Me.DGV_Projekte.AllowUserToResizeRows = False
        Me.DGV_Projekte.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV_Projekte.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Projekte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn10})
        Me.DGV_Projekte.MultiSelect = False
        Me.DGV_Projekte.RowHeadersVisible = False
        Me.DGV_Projekte.Location = New System.Drawing.Point(252, 664)
        Me.DGV_Projekte.Name = "DGV_Projekte"
        Me.DGV_Projekte.Size = New System.Drawing.Size(240, 150)
        Me.DGV_Projekte.TabIndex = 8
        '
        'PBoxAnzeige
        '
        Me.PBoxAnzeige.Location = New System.Drawing.Point(498, 664)
        Me.PBoxAnzeige.Name = "PBoxAnzeige"
        Me.PBoxAnzeige.Size = New System.Drawing.Size(56, 56)
        Me.PBoxAnzeige.TabIndex = 9
        '
        'PB_Sy0
        '
        Me.PB_Sy0.Location = New System.Drawing.Point(560, 664)
        Me.PB_Sy0.Name = "PB_Sy0"
        Me.PB_Sy0.Size = New System.Drawing.Size(28, 28)
        Me.PB_Sy0.TabIndex = 10
        Me.PB_Sy0.Visible = False
        Me.PB_Sy0.BackgroundImage = CType(resources.GetObject("PB_Sy0.BackgroundImage"), System.Drawing.Image)
        '
        'PB_Sy1
        '
        Me.PB_Sy1.Location = New System.Drawing.Point(594, 664)
        Me.PB_Sy1.Name = "PB_Sy1"
        Me.PB_Sy1.Size = New System.Drawing.Size(28, 28)
        Me.PB_Sy1.TabIndex = 11
        Me.PB_Sy1.Visible = False
        Me.PB_Sy1.BackgroundImage = CType(resources.GetObject("PB_Sy1.BackgroundImage"), System.Drawing.Image)
        '
        'PB_Sy2
        '
        Me.PB_Sy2.Location = New System.Drawing.Point(628, 664)
        Me.PB_Sy2.Name = "PB_Sy2"
        Me.PB_Sy2.Size = New System.Drawing.Size(28, 28)
        Me.PB_Sy2.TabIndex = 12
        Me.PB_Sy2.Visible = False
        Me.PB_Sy2.BackgroundImage = CType(resources.GetObject("PB_Sy2.BackgroundImage"), System.Drawing.Image)
        '
        'PB_Sy3
        '
        Me.PB_Sy3.Location = New System.Drawing.Point(662, 664)
        Me.PB_Sy3.Name = "PB_Sy3"
        Me.PB_Sy3.Size = New System.Drawing.Size(28, 28)
        Me.PB_Sy3.TabIndex = 13
        Me.PB_Sy3.Visible = False
        Me.PB_Sy3.BackgroundImage = CType(resources.GetObject("PB_Sy3.BackgroundImage"), System.Drawing.Image)
        '
        'PB_Sy4
        '
        Me.PB_Sy4.Location = New System.Drawing.Point(696, 664)
        Me.PB_Sy4.Name = "PB_Sy4"
        Me.PB_Sy4.Size = New System.Drawing.Size(28, 28)
        Me.PB_Sy4.TabIndex = 14
        Me.PB_Sy4.Visible = False
        Me.PB_Sy4.BackgroundImage = CType(resources.GetObject("PB_Sy4.BackgroundImage"), System.Drawing.Image)
        '
        'PB_Sy5
        '
        Me.PB_Sy5.Location = New System.Drawing.Point(730, 664)
        Me.PB_Sy5.Name = "PB_Sy5"
        Me.PB_Sy5.Size = New System.Drawing.Size(28, 28)
        Me.PB_Sy5.TabIndex = 15
        Me.PB_Sy5.Visible = False
        Me.PB_Sy5.BackgroundImage = CType(resources.GetObject("PB_Sy5.BackgroundImage"), System.Drawing.Image)
        '
        'PB_Sy6
        '
        Me.PB_Sy6.Location = New System.Drawing.Point(764, 664)
        Me.PB_Sy6.Name = "PB_Sy6"
        Me.PB_Sy6.Size = New System.Drawing.Size(28, 28)
        Me.PB_Sy6.TabIndex = 16
        Me.PB_Sy6.Visible = False
        Me.PB_Sy6.BackgroundImage = CType(resources.GetObject("PB_Sy6.BackgroundImage"), System.Drawing.Image)
        '
        'PB_Sy7
        '
        Me.PB_Sy7.Location = New System.Drawing.Point(798, 664)
        Me.PB_Sy7.Name = "PB_Sy7"
        Me.PB_Sy7.Size = New System.Drawing.Size(28, 28)
        Me.PB_Sy7.TabIndex = 17
        Me.PB_Sy7.Visible = False
        Me.PB_Sy7.BackgroundImage = CType(resources.GetObject("PB_Sy7.BackgroundImage"), System.Drawing.Image)
        '
        'PB_Sy8
        '
        Me.PB_Sy8.Location = New System.Drawing.Point(832, 664)
        Me.PB_Sy8.Name = "PB_Sy8"
        Me.PB_Sy8.Size = New System.Drawing.Size(28, 28)
        Me.PB_Sy8.TabIndex = 18
        Me.PB_Sy8.Visible = False
        Me.PB_Sy8.BackgroundImage = CType(resources.GetObject("PB_Sy8.BackgroundImage"), System.Drawing.Image)
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(6, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(600, 50)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = ""
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ButtonNeuGruppe)
        Me.GroupBox5.Controls.Add(Me.ButtonLöschenGruppe)
        Me.GroupBox5.Controls.Add(Me.ButtonICO)
        Me.GroupBox5.Controls.Add(Me.ButtonMoveUpGruppe)
        Me.GroupBox5.Controls.Add(Me.ButtonMoveDownGruppe)
        Me.GroupBox5.Controls.Add(Me.DGV_Group)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 62)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(600, 286)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.Text = "Kategorien"
        '
        'ButtonNeuGruppe
        '
        Me.ButtonNeuGruppe.Location = New System.Drawing.Point(6, 18)
        Me.ButtonNeuGruppe.Name = "ButtonNeuGruppe"
        Me.ButtonNeuGruppe.Size = New System.Drawing.Size(50, 25)
        Me.ButtonNeuGruppe.TabIndex = 0
        Me.ButtonNeuGruppe.Text = "neu"
        Me.ButtonNeuGruppe.UseVisualStyleBackColor = True
        '
        'ButtonLöschenGruppe
        '
        Me.ButtonLöschenGruppe.Location = New System.Drawing.Point(62, 18)
        Me.ButtonLöschenGruppe.Name = "ButtonLöschenGruppe"
        Me.ButtonLöschenGruppe.Size = New System.Drawing.Size(50, 25)
        Me.ButtonLöschenGruppe.TabIndex = 1
        Me.ButtonLöschenGruppe.Text = "löschen"
        Me.ButtonLöschenGruppe.UseVisualStyleBackColor = True
        '
        'ButtonICO
        '
        Me.ButtonICO.Location = New System.Drawing.Point(118, 18)
        Me.ButtonICO.Name = "ButtonICO"
        Me.ButtonICO.Size = New System.Drawing.Size(50, 25)
        Me.ButtonICO.TabIndex = 2
        Me.ButtonICO.Text = "Symbol"
        Me.ButtonICO.UseVisualStyleBackColor = True
        '
        'ButtonMoveUpGruppe
        '
        Me.ButtonMoveUpGruppe.Location = New System.Drawing.Point(174, 18)
        Me.ButtonMoveUpGruppe.Name = "ButtonMoveUpGruppe"
        Me.ButtonMoveUpGruppe.Size = New System.Drawing.Size(50, 25)
        Me.ButtonMoveUpGruppe.TabIndex = 3
        Me.ButtonMoveUpGruppe.Text = "▲"
        Me.ButtonMoveUpGruppe.UseVisualStyleBackColor = True
        '
        'ButtonMoveDownGruppe
        '
        Me.ButtonMoveDownGruppe.Location = New System.Drawing.Point(230, 18)
        Me.ButtonMoveDownGruppe.Name = "ButtonMoveDownGruppe"
        Me.ButtonMoveDownGruppe.Size = New System.Drawing.Size(50, 25)
        Me.ButtonMoveDownGruppe.TabIndex = 4
        Me.ButtonMoveDownGruppe.Text = "▼"
        Me.ButtonMoveDownGruppe.UseVisualStyleBackColor = True
        '
        'DGV_Group
        '
        Me.DGV_Group.AllowUserToAddRows = False
        Me.DGV_Group.AllowUserToDeleteRows = False
        Me.DGV_Group.AllowUserToResizeRows = False
        Me.DGV_Group.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV_Group.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Group.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3, Me.Column4, Me.Column5, Me.Column12})
        Me.DGV_Group.MultiSelect = False
        Me.DGV_Group.RowHeadersVisible = False
        Me.DGV_Group.Location = New System.Drawing.Point(286, 18)
        Me.DGV_Group.Name = "DGV_Group"
        Me.DGV_Group.Size = New System.Drawing.Size(250, 260)
        Me.DGV_Group.TabIndex = 5
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ButtonNeuSG)
        Me.GroupBox6.Controls.Add(Me.ButtonLöschenSG)
        Me.GroupBox6.Controls.Add(Me.ButtonAusschneidenSG)
        Me.GroupBox6.Controls.Add(Me.ButtonEinfügenSG)
        Me.GroupBox6.Controls.Add(Me.ButtonMoveUpSG)
        Me.GroupBox6.Controls.Add(Me.ButtonMoveDownSG)
        Me.GroupBox6.Controls.Add(Me.ButtonAbmessungSG)
        Me.GroupBox6.Controls.Add(Me.ButtonNoFlexSG)
        Me.GroupBox6.Controls.Add(Me.ButtonFlexXSG)
        Me.GroupBox6.Controls.Add(Me.ButtonFlexYSG)
        Me.GroupBox6.Controls.Add(Me.ButtonFlexXYSG)
        Me.GroupBox6.Controls.Add(Me.DGV_Symbolgroup)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 354)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(600, 317)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.Text = "Symbolgruppen"
        '
        'ButtonNeuSG
        '
        Me.ButtonNeuSG.Location = New System.Drawing.Point(6, 18)
        Me.ButtonNeuSG.Name = "ButtonNeuSG"
        Me.ButtonNeuSG.Size = New System.Drawing.Size(52, 25)
        Me.ButtonNeuSG.TabIndex = 0
        Me.ButtonNeuSG.Text = "neu"
        Me.ButtonNeuSG.UseVisualStyleBackColor = True
        '
        'ButtonLöschenSG
        '
        Me.ButtonLöschenSG.Location = New System.Drawing.Point(64, 18)
        Me.ButtonLöschenSG.Name = "ButtonLöschenSG"
        Me.ButtonLöschenSG.Size = New System.Drawing.Size(52, 25)
        Me.ButtonLöschenSG.TabIndex = 1
        Me.ButtonLöschenSG.Text = "löschen"
        Me.ButtonLöschenSG.UseVisualStyleBackColor = True
        '
        'ButtonAusschneidenSG
        '
        Me.ButtonAusschneidenSG.Location = New System.Drawing.Point(122, 18)
        Me.ButtonAusschneidenSG.Name = "ButtonAusschneidenSG"
        Me.ButtonAusschneidenSG.Size = New System.Drawing.Size(52, 25)
        Me.ButtonAusschneidenSG.TabIndex = 2
        Me.ButtonAusschneidenSG.Text = "aussch."
        Me.ButtonAusschneidenSG.UseVisualStyleBackColor = True
        '
        'ButtonEinfügenSG
        '
        Me.ButtonEinfügenSG.Location = New System.Drawing.Point(180, 18)
        Me.ButtonEinfügenSG.Name = "ButtonEinfügenSG"
        Me.ButtonEinfügenSG.Size = New System.Drawing.Size(52, 25)
        Me.ButtonEinfügenSG.TabIndex = 3
        Me.ButtonEinfügenSG.Text = "einfügen"
        Me.ButtonEinfügenSG.UseVisualStyleBackColor = True
        '
        'ButtonMoveUpSG
        '
        Me.ButtonMoveUpSG.Location = New System.Drawing.Point(238, 18)
        Me.ButtonMoveUpSG.Name = "ButtonMoveUpSG"
        Me.ButtonMoveUpSG.Size = New System.Drawing.Size(52, 25)
        Me.ButtonMoveUpSG.TabIndex = 4
        Me.ButtonMoveUpSG.Text = "▲"
        Me.ButtonMoveUpSG.UseVisualStyleBackColor = True
        '
        'ButtonMoveDownSG
        '
        Me.ButtonMoveDownSG.Location = New System.Drawing.Point(296, 18)
        Me.ButtonMoveDownSG.Name = "ButtonMoveDownSG"
        Me.ButtonMoveDownSG.Size = New System.Drawing.Size(52, 25)
        Me.ButtonMoveDownSG.TabIndex = 5
        Me.ButtonMoveDownSG.Text = "▼"
        Me.ButtonMoveDownSG.UseVisualStyleBackColor = True
        '
        'ButtonAbmessungSG
        '
        Me.ButtonAbmessungSG.Location = New System.Drawing.Point(354, 18)
        Me.ButtonAbmessungSG.Name = "ButtonAbmessungSG"
        Me.ButtonAbmessungSG.Size = New System.Drawing.Size(62, 25)
        Me.ButtonAbmessungSG.TabIndex = 6
        Me.ButtonAbmessungSG.Text = "Dimension"
        Me.ButtonAbmessungSG.UseVisualStyleBackColor = True
        '
        'ButtonNoFlexSG
        '
        Me.ButtonNoFlexSG.Location = New System.Drawing.Point(422, 18)
        Me.ButtonNoFlexSG.Name = "ButtonNoFlexSG"
        Me.ButtonNoFlexSG.Size = New System.Drawing.Size(62, 25)
        Me.ButtonNoFlexSG.TabIndex = 7
        Me.ButtonNoFlexSG.Text = "kein Flex"
        Me.ButtonNoFlexSG.UseVisualStyleBackColor = True
        '
        'ButtonFlexXSG
        '
        Me.ButtonFlexXSG.Location = New System.Drawing.Point(490, 18)
        Me.ButtonFlexXSG.Name = "ButtonFlexXSG"
        Me.ButtonFlexXSG.Size = New System.Drawing.Size(62, 25)
        Me.ButtonFlexXSG.TabIndex = 8
        Me.ButtonFlexXSG.Text = "Flex X"
        Me.ButtonFlexXSG.UseVisualStyleBackColor = True
        '
        'ButtonFlexYSG
        '
        Me.ButtonFlexYSG.Location = New System.Drawing.Point(6, 49)
        Me.ButtonFlexYSG.Name = "ButtonFlexYSG"
        Me.ButtonFlexYSG.Size = New System.Drawing.Size(62, 25)
        Me.ButtonFlexYSG.TabIndex = 9
        Me.ButtonFlexYSG.Text = "Flex Y"
        Me.ButtonFlexYSG.UseVisualStyleBackColor = True
        '
        'ButtonFlexXYSG
        '
        Me.ButtonFlexXYSG.Location = New System.Drawing.Point(74, 49)
        Me.ButtonFlexXYSG.Name = "ButtonFlexXYSG"
        Me.ButtonFlexXYSG.Size = New System.Drawing.Size(62, 25)
        Me.ButtonFlexXYSG.TabIndex = 10
        Me.ButtonFlexXYSG.Text = "Flex XY"
        Me.ButtonFlexXYSG.UseVisualStyleBackColor = True
        '
        'DGV_Symbolgroup
        '
        Me.DGV_Symbolgroup.AllowUserToAddRows = False
        Me.DGV_Symbolgroup.AllowUserToDeleteRows = False
        Me.DGV_Symbolgroup.AllowUserToResizeRows = False
        Me.DGV_Symbolgroup.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV_Symbolgroup.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Symbolgroup.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.Column6, Me.Column9, Me.DataGridViewTextBoxColumn14, Me.Column13})
        Me.DGV_Symbolgroup.MultiSelect = False
        Me.DGV_Symbolgroup.RowHeadersVisible = False
        Me.DGV_Symbolgroup.Location = New System.Drawing.Point(142, 49)
        Me.DGV_Symbolgroup.Name = "DGV_Symbolgroup"
        Me.DGV_Symbolgroup.Size = New System.Drawing.Size(330, 260)
        Me.DGV_Symbolgroup.TabIndex = 11
        '
        'PanelRotation
        '
        Me.PanelRotation.Controls.Add(Me.Label16)
        Me.PanelRotation.Controls.Add(Me.ButtonNeuRotation)
        Me.PanelRotation.Controls.Add(Me.ButtonLöschenRotation)
        Me.PanelRotation.Controls.Add(Me.ButtonMoveUpRotation)
        Me.PanelRotation.Controls.Add(Me.ButtonMoveDownRotation)
        Me.PanelRotation.Controls.Add(Me.DGV_Rotation)
        Me.PanelRotation.Controls.Add(Me.Panel_AutoRotate)
        Me.PanelRotation.Controls.Add(Me.ButtonClear)
        Me.PanelRotation.Location = New System.Drawing.Point(620, 6)
        Me.PanelRotation.Name = "PanelRotation"
        Me.PanelRotation.Size = New System.Drawing.Size(370, 290)
        Me.PanelRotation.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(6, 6)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(150, 20)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "Varianten"
        '
        'ButtonNeuRotation
        '
        Me.ButtonNeuRotation.Location = New System.Drawing.Point(162, 6)
        Me.ButtonNeuRotation.Name = "ButtonNeuRotation"
        Me.ButtonNeuRotation.Size = New System.Drawing.Size(50, 25)
        Me.ButtonNeuRotation.TabIndex = 1
        Me.ButtonNeuRotation.Text = "neu"
        Me.ButtonNeuRotation.UseVisualStyleBackColor = True
        '
        'ButtonLöschenRotation
        '
        Me.ButtonLöschenRotation.Location = New System.Drawing.Point(218, 6)
        Me.ButtonLöschenRotation.Name = "ButtonLöschenRotation"
        Me.ButtonLöschenRotation.Size = New System.Drawing.Size(50, 25)
        Me.ButtonLöschenRotation.TabIndex = 2
        Me.ButtonLöschenRotation.Text = "löschen"
        Me.ButtonLöschenRotation.UseVisualStyleBackColor = True
        '
        'ButtonMoveUpRotation
        '
        Me.ButtonMoveUpRotation.Location = New System.Drawing.Point(274, 6)
        Me.ButtonMoveUpRotation.Name = "ButtonMoveUpRotation"
        Me.ButtonMoveUpRotation.Size = New System.Drawing.Size(25, 25)
        Me.ButtonMoveUpRotation.TabIndex = 3
        Me.ButtonMoveUpRotation.Text = "▲"
        Me.ButtonMoveUpRotation.UseVisualStyleBackColor = True
        '
        'ButtonMoveDownRotation
        '
        Me.ButtonMoveDownRotation.Location = New System.Drawing.Point(305, 6)
        Me.ButtonMoveDownRotation.Name = "ButtonMoveDownRotation"
        Me.ButtonMoveDownRotation.Size = New System.Drawing.Size(25, 25)
        Me.ButtonMoveDownRotation.TabIndex = 4
        Me.ButtonMoveDownRotation.Text = "▼"
        Me.ButtonMoveDownRotation.UseVisualStyleBackColor = True
        '
        'DGV_Rotation
        '
        Me.DGV_Rotation.AllowUserToAddRows = False
        Me.DGV_Rotation.AllowUserToDeleteRows = False
        Me.DGV_Rotation.AllowUserToResizeRows = False
        Me.DGV_Rotation.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV_Rotation.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Rotation.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column10, Me.Column11})
        Me.DGV_Rotation.MultiSelect = False
        Me.DGV_Rotation.RowHeadersVisible = False
        Me.DGV_Rotation.Location = New System.Drawing.Point(6, 37)
        Me.DGV_Rotation.Name = "DGV_Rotation"
        Me.DGV_Rotation.Size = New System.Drawing.Size(150, 200)
        Me.DGV_Rotation.TabIndex = 5
        Me.DGV_Rotation.ContextMenuStrip = Me.ContextMenuRotation
        '
        'Panel_AutoRotate
        '
        Me.Panel_AutoRotate.Controls.Add(Me.ButtonCopyRotation)
        Me.Panel_AutoRotate.Controls.Add(Me.ButtonCopyRotationMirror)
        Me.Panel_AutoRotate.Location = New System.Drawing.Point(6, 243)
        Me.Panel_AutoRotate.Name = "Panel_AutoRotate"
        Me.Panel_AutoRotate.Size = New System.Drawing.Size(224, 39)
        Me.Panel_AutoRotate.TabIndex = 6
        '
        'ButtonCopyRotation
        '
        Me.ButtonCopyRotation.Location = New System.Drawing.Point(6, 6)
        Me.ButtonCopyRotation.Name = "ButtonCopyRotation"
        Me.ButtonCopyRotation.Size = New System.Drawing.Size(100, 25)
        Me.ButtonCopyRotation.TabIndex = 0
        Me.ButtonCopyRotation.Text = "übernehmen"
        Me.ButtonCopyRotation.UseVisualStyleBackColor = True
        '
        'ButtonCopyRotationMirror
        '
        Me.ButtonCopyRotationMirror.Location = New System.Drawing.Point(112, 6)
        Me.ButtonCopyRotationMirror.Name = "ButtonCopyRotationMirror"
        Me.ButtonCopyRotationMirror.Size = New System.Drawing.Size(100, 25)
        Me.ButtonCopyRotationMirror.TabIndex = 1
        Me.ButtonCopyRotationMirror.Text = "spiegeln"
        Me.ButtonCopyRotationMirror.UseVisualStyleBackColor = True
        '
        'ButtonClear
        '
        Me.ButtonClear.Location = New System.Drawing.Point(236, 243)
        Me.ButtonClear.Name = "ButtonClear"
        Me.ButtonClear.Size = New System.Drawing.Size(80, 25)
        Me.ButtonClear.TabIndex = 7
        Me.ButtonClear.Text = "leeren"
        Me.ButtonClear.UseVisualStyleBackColor = True
        '
        'GroupBoxFlex
        '
        Me.GroupBoxFlex.Controls.Add(Me.Label17)
        Me.GroupBoxFlex.Controls.Add(Me.PanelSyAnzeige)
        Me.GroupBoxFlex.Controls.Add(Me.Label18)
        Me.GroupBoxFlex.Controls.Add(Me.PanelFlexAnzeige)
        Me.GroupBoxFlex.Controls.Add(Me.Panel_Verschub)
        Me.GroupBoxFlex.Controls.Add(Me.DGV_SGzeichnen)
        Me.GroupBoxFlex.Controls.Add(Me.DGV_FlexZeichnen)
        Me.GroupBoxFlex.Controls.Add(Me.DGV_Flex)
        Me.GroupBoxFlex.Location = New System.Drawing.Point(620, 302)
        Me.GroupBoxFlex.Name = "GroupBoxFlex"
        Me.GroupBoxFlex.Size = New System.Drawing.Size(370, 357)
        Me.GroupBoxFlex.TabIndex = 4
        Me.GroupBoxFlex.Text = "Zeichnung"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(6, 18)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(50, 20)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Symbol:"
        '
        'PanelSyAnzeige
        '
        Me.PanelSyAnzeige.Location = New System.Drawing.Point(62, 18)
        Me.PanelSyAnzeige.Name = "PanelSyAnzeige"
        Me.PanelSyAnzeige.Size = New System.Drawing.Size(28, 28)
        Me.PanelSyAnzeige.TabIndex = 1
        Me.PanelSyAnzeige.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(96, 18)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 20)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Flex:"
        '
        'PanelFlexAnzeige
        '
        Me.PanelFlexAnzeige.Location = New System.Drawing.Point(142, 18)
        Me.PanelFlexAnzeige.Name = "PanelFlexAnzeige"
        Me.PanelFlexAnzeige.Size = New System.Drawing.Size(28, 28)
        Me.PanelFlexAnzeige.TabIndex = 3
        Me.PanelFlexAnzeige.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        '
        'Panel_Verschub
        '
        Me.Panel_Verschub.Controls.Add(Me.Button_links)
        Me.Panel_Verschub.Controls.Add(Me.Button_oben)
        Me.Panel_Verschub.Controls.Add(Me.Button_unten)
        Me.Panel_Verschub.Controls.Add(Me.Button_rechts)
        Me.Panel_Verschub.Location = New System.Drawing.Point(176, 18)
        Me.Panel_Verschub.Name = "Panel_Verschub"
        Me.Panel_Verschub.Size = New System.Drawing.Size(148, 39)
        Me.Panel_Verschub.TabIndex = 4
        '
        'Button_links
        '
        Me.Button_links.Location = New System.Drawing.Point(6, 6)
        Me.Button_links.Name = "Button_links"
        Me.Button_links.Size = New System.Drawing.Size(28, 25)
        Me.Button_links.TabIndex = 0
        Me.Button_links.Text = "◄"
        Me.Button_links.UseVisualStyleBackColor = True
        '
        'Button_oben
        '
        Me.Button_oben.Location = New System.Drawing.Point(40, 6)
        Me.Button_oben.Name = "Button_oben"
        Me.Button_oben.Size = New System.Drawing.Size(28, 25)
        Me.Button_oben.TabIndex = 1
        Me.Button_oben.Text = "▲"
        Me.Button_oben.UseVisualStyleBackColor = True
        '
        'Button_unten
        '
        Me.Button_unten.Location = New System.Drawing.Point(74, 6)
        Me.Button_unten.Name = "Button_unten"
        Me.Button_unten.Size = New System.Drawing.Size(28, 25)
        Me.Button_unten.TabIndex = 2
        Me.Button_unten.Text = "▼"
        Me.Button_unten.UseVisualStyleBackColor = True
        '
        'Button_rechts
        '
        Me.Button_rechts.Location = New System.Drawing.Point(108, 6)
        Me.Button_rechts.Name = "Button_rechts"
        Me.Button_rechts.Size = New System.Drawing.Size(28, 25)
        Me.Button_rechts.TabIndex = 3
        Me.Button_rechts.Text = "►"
        Me.Button_rechts.UseVisualStyleBackColor = True
        '
        'DGV_SGzeichnen
        '
        Me.DGV_SGzeichnen.AllowUserToAddRows = False
        Me.DGV_SGzeichnen.AllowUserToDeleteRows = False
        Me.DGV_SGzeichnen.AllowUserToResizeRows = False
        Me.DGV_SGzeichnen.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV_SGzeichnen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_SGzeichnen.ColumnHeadersVisible = False
        Me.DGV_SGzeichnen.MultiSelect = False
        Me.DGV_SGzeichnen.RowHeadersVisible = False
        Me.DGV_SGzeichnen.Location = New System.Drawing.Point(6, 63)
        Me.DGV_SGzeichnen.Name = "DGV_SGzeichnen"
        Me.DGV_SGzeichnen.Size = New System.Drawing.Size(170, 170)
        Me.DGV_SGzeichnen.TabIndex = 5
        '
        'DGV_FlexZeichnen
        '
        Me.DGV_FlexZeichnen.AllowUserToAddRows = False
        Me.DGV_FlexZeichnen.AllowUserToDeleteRows = False
        Me.DGV_FlexZeichnen.AllowUserToResizeRows = False
        Me.DGV_FlexZeichnen.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV_FlexZeichnen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_FlexZeichnen.ColumnHeadersVisible = False
        Me.DGV_FlexZeichnen.MultiSelect = False
        Me.DGV_FlexZeichnen.RowHeadersVisible = False
        Me.DGV_FlexZeichnen.Location = New System.Drawing.Point(182, 63)
        Me.DGV_FlexZeichnen.Name = "DGV_FlexZeichnen"
        Me.DGV_FlexZeichnen.Size = New System.Drawing.Size(170, 170)
        Me.DGV_FlexZeichnen.TabIndex = 6
        '
        'DGV_Flex
        '
        Me.DGV_Flex.AllowUserToAddRows = False
        Me.DGV_Flex.AllowUserToDeleteRows = False
        Me.DGV_Flex.AllowUserToResizeRows = False
        Me.DGV_Flex.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV_Flex.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Flex.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewImageColumn4, Me.DataGridViewTextBoxColumn16})
        Me.DGV_Flex.MultiSelect = False
        Me.DGV_Flex.RowHeadersVisible = False
        Me.DGV_Flex.Location = New System.Drawing.Point(6, 239)
        Me.DGV_Flex.Name = "DGV_Flex"
        Me.DGV_Flex.Size = New System.Drawing.Size(130, 110)
        Me.DGV_Flex.TabIndex = 7
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Location = New System.Drawing.Point(1000, 6)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer2.Panel1.Controls.Add(Me.DGV_Template)
        Me.SplitContainer2.Panel2.Controls.Add(Me.DGV_Sondersymbole)
        Me.SplitContainer2.Size = New System.Drawing.Size(260, 430)
        Me.SplitContainer2.SplitterDistance = 270
        Me.SplitContainer2.TabIndex = 5
        '
        'DGV_Template
        '
        Me.DGV_Template.AllowUserToAddRows = False
        Me.DGV_Template.AllowUserToDeleteRows = False
        Me.DGV_Template.AllowUserToResizeRows = False
        Me.DGV_Template.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV_Template.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Template.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column7, Me.Column8})
        Me.DGV_Template.MultiSelect = False
        Me.DGV_Template.RowHeadersVisible = False
        Me.DGV_Template.Name = "DGV_Template"
        Me.DGV_Template.TabIndex = 0
        Me.DGV_Template.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'DGV_Sondersymbole
        '
        Me.DGV_Sondersymbole.AllowUserToAddRows = False
        Me.DGV_Sondersymbole.AllowUserToDeleteRows = False
        Me.DGV_Sondersymbole.AllowUserToResizeRows = False
        Me.DGV_Sondersymbole.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DGV_Sondersymbole.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV_Sondersymbole.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewImageColumn3, Me.DataGridViewTextBoxColumn15})
        Me.DGV_Sondersymbole.MultiSelect = False
        Me.DGV_Sondersymbole.RowHeadersVisible = False
        Me.DGV_Sondersymbole.Name = "DGV_Sondersymbole"
        Me.DGV_Sondersymbole.TabIndex = 0
        Me.DGV_Sondersymbole.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button_Save)
        Me.Panel1.Controls.Add(Me.Button_Refresh)
        Me.Panel1.Controls.Add(Me.Button_Renumber)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.PanelBetaButtons)
        Me.Panel1.Location = New System.Drawing.Point(620, 665)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(370, 39)
        Me.Panel1.TabIndex = 5
        '
        'Button_Save
        '
        Me.Button_Save.Location = New System.Drawing.Point(6, 6)
        Me.Button_Save.Name = "Button_Save"
        Me.Button_Save.Size = New System.Drawing.Size(90, 25)
        Me.Button_Save.TabIndex = 0
        Me.Button_Save.Text = "speichern"
        Me.Button_Save.UseVisualStyleBackColor = True
        '
        'Button_Refresh
        '
        Me.Button_Refresh.Location = New System.Drawing.Point(102, 6)
        Me.Button_Refresh.Name = "Button_Refresh"
        Me.Button_Refresh.Size = New System.Drawing.Size(90, 25)
        Me.Button_Refresh.TabIndex = 1
        Me.Button_Refresh.Text = "neu laden"
        Me.Button_Refresh.UseVisualStyleBackColor = True
        '
        'Button_Renumber
        '
        Me.Button_Renumber.Location = New System.Drawing.Point(198, 6)
        Me.Button_Renumber.Name = "Button_Renumber"
        Me.Button_Renumber.Size = New System.Drawing.Size(110, 25)
        Me.Button_Renumber.TabIndex = 2
        Me.Button_Renumber.Text = "neu nummerieren"
        Me.Button_Renumber.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(314, 6)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(10, 20)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = ""
        '
        'PanelBetaButtons
        '
        Me.PanelBetaButtons.Location = New System.Drawing.Point(330, 6)
        Me.PanelBetaButtons.Name = "PanelBetaButtons"
        Me.PanelBetaButtons.Size = New System.Drawing.Size(10, 10)
        Me.PanelBetaButtons.TabIndex = 4
        '
        'Panel_Zähler
        '
        Me.Panel_Zähler.Location = New System.Drawing.Point(1000, 442)
        Me.Panel_Zähler.Name = "Panel_Zähler"
        Me.Panel_Zähler.Size = New System.Drawing.Size(16, 16)
        Me.Panel_Zähler.TabIndex = 6
        Me.Panel_Zähler.Visible = False
        Me.Panel_Zähler.BackgroundImage = CType(resources.GetObject("Panel_Zähler.BackgroundImage"), System.Drawing.Image)
        '
        'Panel_ZNFklein
        '
        Me.Panel_ZNFklein.Location = New System.Drawing.Point(1000, 464)
        Me.Panel_ZNFklein.Name = "Panel_ZNFklein"
        Me.Panel_ZNFklein.Size = New System.Drawing.Size(16, 16)
        Me.Panel_ZNFklein.TabIndex = 7
        Me.Panel_ZNFklein.Visible = False
        '
        'Panel_Transparent
        '
        Me.Panel_Transparent.Location = New System.Drawing.Point(1000, 486)
        Me.Panel_Transparent.Name = "Panel_Transparent"
        Me.Panel_Transparent.Size = New System.Drawing.Size(16, 16)
        Me.Panel_Transparent.TabIndex = 8
        Me.Panel_Transparent.Visible = False
        Me.Panel_Transparent.BackgroundImage = CType(resources.GetObject("Panel_Transparent.BackgroundImage"), System.Drawing.Image)
        '
        'Panel_Leer
        '
        Me.Panel_Leer.Location = New System.Drawing.Point(1000, 508)
        Me.Panel_Leer.Name = "Panel_Leer"
        Me.Panel_Leer.Size = New System.Drawing.Size(16, 16)
        Me.Panel_Leer.TabIndex = 9
        Me.Panel_Leer.Visible = False
        Me.Panel_Leer.BackgroundImage = CType(resources.GetObject("Panel_Leer.BackgroundImage"), System.Drawing.Image)
        '
        'Column_Anzahl
        '
        Me.Column_Anzahl.HeaderText = "Anzahl"
        Me.Column_Anzahl.Name = "Column_Anzahl"
        Me.Column_Anzahl.Width = 50
        '
        'Column_trenn
        '
        Me.Column_trenn.HeaderText = ""
        Me.Column_trenn.Name = "Column_trenn"
        Me.Column_trenn.Width = 20
        '
        'Column_Symboltyp
        '
        Me.Column_Symboltyp.HeaderText = "benötigt"
        Me.Column_Symboltyp.Name = "Column_Symboltyp"
        Me.Column_Symboltyp.Width = 150
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Anzahl"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = ""
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 20
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "frei"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 150
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Anzahl"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 50
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = ""
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 20
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Symboltyp"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 150
        '
        'Spalte1
        '
        Me.Spalte1.HeaderText = "Nr."
        Me.Spalte1.Name = "Spalte1"
        Me.Spalte1.Width = 40
        '
        'Spalte2
        '
        Me.Spalte2.HeaderText = "Bild"
        Me.Spalte2.Name = "Spalte2"
        Me.Spalte2.Width = 40
        '
        'Spalte3
        '
        Me.Spalte3.HeaderText = "Zeile"
        Me.Spalte3.Name = "Spalte3"
        Me.Spalte3.Width = 40
        '
        'Spalte4
        '
        Me.Spalte4.HeaderText = "Spalte"
        Me.Spalte4.Name = "Spalte4"
        Me.Spalte4.Width = 40
        '
        'Spalte5
        '
        Me.Spalte5.HeaderText = "Typ"
        Me.Spalte5.Name = "Spalte5"
        Me.Spalte5.Width = 50
        '
        'Spalte6
        '
        Me.Spalte6.HeaderText = "Datei"
        Me.Spalte6.Name = "Spalte6"
        Me.Spalte6.Width = 200
        '
        'Spalte7
        '
        Me.Spalte7.HeaderText = "Symbolnummer"
        Me.Spalte7.Name = "Spalte7"
        Me.Spalte7.Width = 80
        '
        'Column2
        '
        Me.Column2.HeaderText = ""
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 30
        '
        'Koor
        '
        Me.Koor.HeaderText = "Ausgänge"
        Me.Koor.Name = "Koor"
        Me.Koor.Width = 60
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Nr."
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 45
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = "Bild"
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Width = 40
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Bemerkung"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Width = 150
        '
        'Typ1
        '
        Me.Typ1.HeaderText = "Typ"
        Me.Typ1.Name = "Typ1"
        Me.Typ1.Width = 50
        '
        'Clear1
        '
        Me.Clear1.HeaderText = "löschen"
        Me.Clear1.Name = "Clear1"
        Me.Clear1.Width = 45
        '
        'Column1
        '
        Me.Column1.HeaderText = "Status"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 50
        '
        'Belegt1
        '
        Me.Belegt1.HeaderText = "frei"
        Me.Belegt1.Name = "Belegt1"
        Me.Belegt1.Width = 40
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Nr."
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 45
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.HeaderText = "Bild"
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.Width = 40
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Bemerkung"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 150
        '
        'Typ2
        '
        Me.Typ2.HeaderText = "Typ"
        Me.Typ2.Name = "Typ2"
        Me.Typ2.Width = 50
        '
        'Clear2
        '
        Me.Clear2.HeaderText = "löschen"
        Me.Clear2.Name = "Clear2"
        Me.Clear2.Width = 45
        '
        'SyTy
        '
        Me.SyTy.HeaderText = "Status"
        Me.SyTy.Name = "SyTy"
        Me.SyTy.Width = 50
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Projekt"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 150
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Symbole"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 60
        '
        'Column3
        '
        Me.Column3.HeaderText = "ID"
        Me.Column3.Name = "Column3"
        Me.Column3.Visible = False
        Me.Column3.Width = 30
        '
        'Column4
        '
        Me.Column4.HeaderText = ""
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 26
        '
        'Column5
        '
        Me.Column5.HeaderText = "Kategorie"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 140
        '
        'Column12
        '
        Me.Column12.HeaderText = "NoTab"
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 45
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Visible = False
        Me.DataGridViewTextBoxColumn12.Width = 30
        '
        'Column6
        '
        Me.Column6.HeaderText = "Symbolgruppe"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 140
        '
        'Column9
        '
        Me.Column9.HeaderText = "Info"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 80
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "Flex"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Width = 35
        '
        'Column13
        '
        Me.Column13.HeaderText = "NoTab"
        Me.Column13.Name = "Column13"
        Me.Column13.Width = 45
        '
        'Column10
        '
        Me.Column10.HeaderText = "Variante"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 100
        '
        'Column11
        '
        Me.Column11.HeaderText = "ID"
        Me.Column11.Name = "Column11"
        Me.Column11.Visible = False
        Me.Column11.Width = 30
        '
        'Column7
        '
        Me.Column7.HeaderText = ""
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 24
        '
        'Column8
        '
        Me.Column8.HeaderText = "Nr."
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 50
        '
        'DataGridViewImageColumn3
        '
        Me.DataGridViewImageColumn3.HeaderText = ""
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        Me.DataGridViewImageColumn3.Width = 24
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Sondersymbol"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Width = 90
        '
        'DataGridViewImageColumn4
        '
        Me.DataGridViewImageColumn4.HeaderText = ""
        Me.DataGridViewImageColumn4.Name = "DataGridViewImageColumn4"
        Me.DataGridViewImageColumn4.Width = 24
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "Flex"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Width = 80
        '
        'Hauptfenster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 900)
        Me.Controls.Add(Me.PanelBzS)
        Me.Controls.Add(Me.PanelSzT)
        Me.Controls.Add(Me.PanelTabClear)
        Me.Controls.Add(Me.Panel_Template)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "Hauptfenster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Symbolgruppen-Editor"
        CType(Me.PBoxMA4_28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxMA4_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxMA4_24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxMA4_16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxMA4_20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxOriginal4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Zwischenablage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBox_Anzeige, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_Soll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_Haben, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_Übertrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBox24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBox28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxSymbol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_freieSymbole, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_Haben2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_belegteSymbole, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Sy0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Sy1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Sy2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Sy3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Sy4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Sy5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Sy6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxAnzeige, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Sy7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Sy8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_Projekte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_Group, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_Symbolgroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_Rotation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_SGzeichnen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUD_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUD_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxOriginal1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxSymbolart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxOriginal2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxOriginal3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxMA1_28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxMA1_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxMA1_24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxMA1_16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxMA1_20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxMA2_28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxMA2_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxMA2_24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxMA2_16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxMA2_20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxMA3_28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxMA3_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxMA3_24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxMA3_16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PBoxMA3_20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_Sondersymbole, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_Template, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_FlexZeichnen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_Flex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelRotation.ResumeLayout(False)
        Me.PanelRotation.PerformLayout()
        Me.Panel_Verschub.ResumeLayout(False)
        Me.Panel_Verschub.PerformLayout()
        Me.GroupBoxFlex.ResumeLayout(False)
        Me.GroupBoxFlex.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.GroupBoxErstellen.ResumeLayout(False)
        Me.GroupBoxErstellen.PerformLayout()
        Me.GroupBoxAusrichtung.ResumeLayout(False)
        Me.GroupBoxAusrichtung.PerformLayout()
        Me.TabPageMA3.ResumeLayout(False)
        Me.TabPageMA3.PerformLayout()
        Me.TabPageMA2.ResumeLayout(False)
        Me.TabPageMA2.PerformLayout()
        Me.TabPageMA1.ResumeLayout(False)
        Me.TabPageMA1.PerformLayout()
        Me.TabControlSymbole.ResumeLayout(False)
        Me.GroupBoxFläche.ResumeLayout(False)
        Me.GroupBoxFläche.PerformLayout()
        Me.GroupBoxSymbolart.ResumeLayout(False)
        Me.GroupBoxSymbolart.PerformLayout()
        Me.GroupBoxGitter.ResumeLayout(False)
        Me.GroupBoxGitter.PerformLayout()
        Me.Panel_Template.ResumeLayout(False)
        Me.Panel_Template.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel_Abwahl.ResumeLayout(False)
        Me.Panel_Abwahl.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.PanelTabClear.ResumeLayout(False)
        Me.PanelTabClear.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PanelSzT.ResumeLayout(False)
        Me.PanelSzT.PerformLayout()
        Me.PanelBzS.ResumeLayout(False)
        Me.PanelBzS.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabPageMA4.ResumeLayout(False)
        Me.TabPageMA4.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel_AutoRotate.ResumeLayout(False)
        Me.Panel_AutoRotate.PerformLayout()
        Me.ContextMenuRotation.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


    Friend WithEvents NumericUD_X As NumericUpDown
    Friend WithEvents NumericUD_Y As NumericUpDown
    Friend WithEvents LabelY As Label
    Friend WithEvents LabelX As Label
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents PBoxOriginal1 As PictureBox
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents ComboBoxColor As ComboBox
    Friend WithEvents GroupBoxGitter As GroupBox
    Friend WithEvents RButtonGitter_Linie As RadioButton
    Friend WithEvents RButtonGitter_Off As RadioButton
    Friend WithEvents PBoxSymbolart As PictureBox
    Friend WithEvents TextBoxSymbolname As TextBox
    Friend WithEvents GroupBoxSymbolart As GroupBox
    Friend WithEvents GroupBoxFläche As GroupBox
    Friend WithEvents TabControlSymbole As TabControl
    Friend WithEvents TabPageMA1 As TabPage
    Friend WithEvents TabPageMA2 As TabPage
    Friend WithEvents PBoxOriginal2 As PictureBox
    Friend WithEvents ButtonMA1_Load As Button
    Friend WithEvents TabPageMA3 As TabPage
    Friend WithEvents PBoxOriginal3 As PictureBox
    Friend WithEvents RButtonGitter_Punkte As RadioButton
    Friend WithEvents GroupBoxAusrichtung As GroupBox
    Friend WithEvents RButtonZentriert As RadioButton
    Friend WithEvents RButtonOL As RadioButton
    Friend WithEvents GroupBoxErstellen As GroupBox
    Friend WithEvents LabelSymbolartDA_2 As Label
    Friend WithEvents LabelSymbolartDA As Label
    Friend WithEvents LabelSymbolartEA_2 As Label
    Friend WithEvents LabelSymbolartEA As Label
    Friend WithEvents LabelSymbolartMA3_2 As Label
    Friend WithEvents LabelSymbolartMA2_2 As Label
    Friend WithEvents LabelSymbolartLeer As Label
    Friend WithEvents LabelSymbolartES As Label
    Friend WithEvents LabelSymbolartMA3 As Label
    Friend WithEvents LabelSymbolartMA2 As Label
    Friend WithEvents LabelSymbolartES_2 As Label
    Friend WithEvents LabelSymbolartLeer_2 As Label
    Friend WithEvents PBoxMA1_28 As PictureBox
    Friend WithEvents PBoxMA1_12 As PictureBox
    Friend WithEvents PBoxMA1_24 As PictureBox
    Friend WithEvents PBoxMA1_16 As PictureBox
    Friend WithEvents PBoxMA1_20 As PictureBox
    Friend WithEvents PBoxMA2_28 As PictureBox
    Friend WithEvents PBoxMA2_12 As PictureBox
    Friend WithEvents PBoxMA2_24 As PictureBox
    Friend WithEvents PBoxMA2_16 As PictureBox
    Friend WithEvents PBoxMA2_20 As PictureBox
    Friend WithEvents PBoxMA3_28 As PictureBox
    Friend WithEvents PBoxMA3_12 As PictureBox
    Friend WithEvents PBoxMA3_24 As PictureBox
    Friend WithEvents PBoxMA3_16 As PictureBox
    Friend WithEvents PBoxMA3_20 As PictureBox
    Friend WithEvents ButtonMA1_Clear As Button
    Friend WithEvents RButtonGitter_weiss As RadioButton
    Friend WithEvents RButtonGitter_schwarz As RadioButton
End Class
