''' <summary>
''' Holds the German user-interface text of the symbol group editor as public string fields of one
''' module, so any code in the project can read them without qualification. The texts cover
''' tooltips, tool strip labels, message box lines, fixed type codes, file dialog filters and
''' prompts for loading, importing, exporting and deleting. Multi-line texts are built inline with
''' Chr(13) &amp; Chr(10), the Windows carriage return and line feed. Many messages are split over
''' several fields that end or start with a space, bracket or quote, so the caller must join them in
''' order and supply whatever goes between. The fields are variables, not Const, so any code can
''' replace a text at run time.
''' </summary>
Module Textbausteine
    'ToolTipps
    Public TT_ColorBox As String = "Hintergrundfarbe auswählen!" & Chr(13) & Chr(10) & "Wird nur in Bereichen des Bildes angezeigt, in dem" & Chr(13) & Chr(10) & "keine Bildpunkte (transparent) vorhanden sind." & Chr(13) & Chr(10) & "'Win-Digipet Standard' ist die Hintergrundfarbe (grau) in den" & Chr(13) & Chr(10) & "meisten Symboltabellen von Win-Digipet."
    ''' <summary>
    ''' TT_TextBoxSymbolname ends with a space and TT_TextBoxSymbolname2 starts with one, so a
    ''' number placed between them, for example 30, reads "Länge max. 30 Zeichen" without extra
    ''' spacing by the caller.
    ''' </summary>
    Public TT_TextBoxSymbolname As String = "Länge max. "
    Public TT_TextBoxSymbolname2 As String = " Zeichen"
    ''' <summary>
    ''' Four Chr(13) &amp; Chr(10) pairs split this tooltip into five lines; the same line-break
    ''' pattern is used throughout the module.
    ''' </summary>
    Public TT_SymboltypLeer As String = "In diesen Symbolfeldern sind keine Bilddaten" & Chr(13) & Chr(10) & "enthalten (leer). Dazu werden alle 4 Bilder" & Chr(13) & Chr(10) & "übereinandergelegt und geprüft." & Chr(13) & Chr(10) & "Leere Symbole bleiben beim Erstellen" & Chr(13) & Chr(10) & "unberücksichtigt."
    Public TT_SymbolartNC As String = "Diese Symbolfelder sind nicht In Bearbeitung, da sie" & Chr(13) & Chr(10) & "außerhalb der eingestellten Symbolfläche liegen und" & Chr(13) & Chr(10) & "bleiben beim Erstellen unberücksichtigt."
    Public TT_SymboltypGesperrt As String = "Diese Symbolfelder sind manuell gesperrt" & Chr(13) & Chr(10) & "und bleiben beim Erstellen unberücksichtigt."
    ''' <summary>
    ''' TT_Symboltyp0 to TT_Symboltyp8 carry the same numbers as the ST_0 to ST_8 codes below, and
    ''' each one states which of the four images that type needs; after TT_Symboltyp8 the next field
    ''' is TT_Symboltyp10.
    ''' </summary>
    Public TT_Symboltyp0 As String = "Symboltyp 'einfaches Symbol'. Es wird Bild 1 benötigt. Beispiel: Bahnsteig"
    Public TT_Symboltyp1 As String = "Symboltyp 'rückmeldefähiges Symbol'. Es wird Bild 1 bis 4 benötigt (mit Fahrstraße). Beispiel: Gleis"
    Public TT_Symboltyp2 As String = "Symboltyp 'Magnetartikel 2-begriffig'. Es wird Bild 1 und 2 benötigt. Beispiel: Signal"
    Public TT_Symboltyp3 As String = "Symboltyp 'Magnetartikel 3-begriffig'. Es wird Bild 1 bis 3 benötigt. Beispiel: Signal"
    ''' <summary>
    ''' Five line breaks in a row after the example leave four empty lines before the last sentence,
    ''' setting it apart; TT_Symboltyp5 uses the same layout.
    ''' </summary>
    Public TT_Symboltyp4 As String = "Symboltyp 'Magnetartikel 2-begriffig rückmeldefähig (einfach animiert)'." & Chr(13) & Chr(10) & "Es wird Bild 1 und 2 benötigt." & Chr(13) & Chr(10) & "Beispiel: Andreaskreuz" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Bild 1 und 2 werden im eingeschalteten Zustand wechselseitig angezeigt."
    Public TT_Symboltyp5 As String = "Symboltyp 'Magnetartikel 2-begriffig rückmeldefähig (doppelt animiert)'." & Chr(13) & Chr(10) & "Es wird Bild 1 bis 3 benötigt." & Chr(13) & Chr(10) & "Beispiel: LED-Schalter" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Bild 2 und 3 werden im eingeschalteten Zustand wechselseitig angezeigt."
    Public TT_Symboltyp6 As String = "Symboltyp 'Taster'. Es wird Bild 1 und 2 benötigt. Beispiel: Soundtaster"
    Public TT_Symboltyp7 As String = "Symboltyp 'Magnetartikel 4-begriffig'. Es wird Bild 1 bis 4 benötigt. Beispiel: Signal"
    Public TT_Symboltyp8 As String = "Symboltyp 'rückmeldefähiges Symbol'. Es wird Bild 1 und 3 benötigt (ohne Fahrstraße). Beispiel: Statusanzeige Drehscheibe"
    Public TT_Symboltyp10 As String = "Sondersymbole! Symboltyp und Anzahl der Bilder" & Chr(13) & Chr(10) & " ergeben sich aus der Symbolnummer, welche" & Chr(13) & Chr(10) & "zwingend ausgewählt werden muß."
    ''' <summary>
    ''' Four line breaks make this a five-line tooltip, with the sentence about sizing the symbol
    ''' area wrapped across the last three lines.
    ''' </summary>
    Public TT_PBoxSymbolart As String = "Im Contextmenu kann jedem Symbol der Typ zugewiesen werden." & Chr(13) & Chr(10) & "Leere (rot) und unbenutzte Symbole (grau) bleiben unberücksichtigt." & Chr(13) & Chr(10) & "Die Typenzuweisung sollte nach der Größeneinstellung der Symbol-" & Chr(13) & Chr(10) & "fläche vorgenommen werden, da sie sich sonst gegenüber dem" & Chr(13) & Chr(10) & "Bildinhalt verschiebt."
    ''' <summary>
    ''' The TT_Template_ fields are short single-line tooltips for the template editor buttons, with
    ''' no line breaks.
    ''' </summary>
    Public TT_Template_GR_neu As String = "neue Kategorie erstellen"
    Public TT_Template_GR_löschen As String = "Kategorie löschen"
    Public TT_Template_MoveUp As String = "nach oben verschieben"
    Public TT_Template_MoveDown As String = "nach unten verschieben"
    Public TT_Template_GR_Icon As String = "Symbol der Kategorie ändern"
    Public TT_Template_SG_neu As String = "neue Symbolgruppe erstellen"
    Public TT_Template_SG_löschen As String = "Symbolgruppe löschen"
    Public TT_Template_SG_Cut As String = "Symbolgruppe ausschneiden"
    Public TT_Template_SG_Copy As String = "Symbolgruppe einfügen"
    Public TT_Template_SG_Abmessung As String = "Dimension der Symbolgruppe ändern"
    ''' <summary>
    ''' These four texts name the four flex options: none, X only, Y only, and both X and Y.
    ''' </summary>
    Public TT_Template_SG_NoFlex As String = "keine flexibele Ausdehnung"
    Public TT_Template_SG_FlexX As String = "flexibele Ausdehnung in X-Richtung"
    Public TT_Template_SG_FlexY As String = "flexibele Ausdehnung in Y-Richtung"
    Public TT_Template_SG_FlexXY As String = "flexibele Ausdehnung in X/Y-Richtung"
    Public TT_Template_Rotation_neu As String = "neue Variante erstellen"
    Public TT_Template_Rotation_löschen As String = "Variante löschen"
    ''' <summary>
    ''' The two copy tooltips differ only in "/Spiegelung" on their second line.
    ''' </summary>
    Public TT_Template_Rotation_kopieren As String = "Symbole aus erster Rotation (read only) übernehmen" & Chr(13) & Chr(10) & "und versuchen in der Rotation anzupassen."
    Public TT_Template_Rotation_kopieren2 As String = "Symbole aus erster Rotation (read only) übernehmen" & Chr(13) & Chr(10) & "und versuchen in der Rotation/Spiegelung anzupassen."
    Public TT_Template_SymboleClear As String = "Vorhandene Symbole werden gelöscht."

    'ToolsStrip-Texte
    Public TE_CBoxLeereSymbole1 As String = "Nur Symbole mit" & Chr(13) & Chr(10) & "Bildinhalt ("
    ''' <summary>
    ''' TE_CBoxLeereSymbole1 ends with an opening parenthesis and TE_CBoxLeereSymbole2 starts with
    ''' the closing one, so text joined between them appears inside the brackets, followed by a line
    ''' break and "speichern!".
    ''' </summary>
    Public TE_CBoxLeereSymbole2 As String = ")" & Chr(13) & Chr(10) & "speichern!"
    Public TE_TextboxSymbolname As String = "trage einen Namen ein"
    Public TE_Programname As String = "Symbolgruppen-Editor"
    Public TE_Symbolname As String = "Bild zu Symbole"
    Public TE_Zeile As String = "Ze"
    Public TE_Spalte As String = "Sp"
    Public TE_Gesamtbild As String = "Gesamtbild"
    Public TE_WDP_Dialog As String = "Wähle das Win-Digipet Hauptverzeichnis aus."
    ''' <summary>
    ''' TE_WDP_Dialog2 ends with "(WDP" and TE_WDP_Dialog3 starts with "PE)", so the caller must
    ''' insert its text between them to complete the bracketed part of the sentence.
    ''' </summary>
    Public TE_WDP_Dialog2 As String = "Das gewählte Verzeichnis beinhaltet keine gültige" & Chr(13) & Chr(10) & "Win-Digipet Version (WDP"
    Public TE_WDP_Dialog3 As String = "PE) oder ist nicht" & Chr(13) & Chr(10) & "das Hauptverzeichnis von Win-Digipet."

    'MessageBox-Texte
    Public EF_Einfügen As String = " einfügen"
    ''' <summary>
    ''' EF_Einfügen above starts with a space so it can be appended directly after another word.
    ''' </summary>
    Public EF_Hinweis As String = "Soll das Bild eingefügt werden?"
    Public MB_Daten As String = "Nicht gesicherte Daten gehen verloren!"
    Public MB_Beenden As String = "Soll das Programm beendet werden?"
    Public MB_Templade1 As String = "Symbolgruppen-Vorlagen wurden verändert!"
    Public MB_keineSymbole As String = "Es sind keine Symbole zum" & Chr(13) & Chr(10) & "speichern vorhanden/ausgewählt."
    Public MB_keinName As String = "Es wurde noch kein Symbolgruppenname vergeben."
    Public MB_Achtung As String = "Achtung!"
    Public MB_keinBild As String = "Es sind keine Bilddaten in der Zwischenablage vorhanden."
    ''' <summary>
    ''' MB_speichern1 to MB_speichern3 form a three-line warning; MB_speichern4 to MB_speichern7 are
    ''' alternative closing questions, each naming a different destination, so exactly one is meant
    ''' to follow the first three.
    ''' </summary>
    Public MB_speichern1 As String = "Symbolgruppe oder Einstellungen wurden geändert."
    Public MB_speichern2 As String = "Wird der Editor verlassen, gehen alle nicht"
    Public MB_speichern3 As String = "gespeicherten Änderungen verloren."
    Public MB_speichern4 As String = "Trotzdem zur Integration von Symbolgruppen wechseln?"
    Public MB_speichern5 As String = "Trotzdem zur Symboltabellenverwaltung wechseln?"
    Public MB_speichern6 As String = "Trotzdem zur Symbolgruppenerstellung wechseln?"
    Public MB_speichern7 As String = "Trotzdem die Symboltabelle wechseln?"
    ''' <summary>
    ''' MB_übertragen1 and MB_übertragen2 form one sentence across two fields, and MB_übertragen3 is
    ''' its follow-up question.
    ''' </summary>
    Public MB_übertragen1 As String = "Die Symbolgruppe wurde schon einmal"
    Public MB_übertragen2 As String = "in diese Symboltabelle übertragen."
    Public MB_übertragen3 As String = "Symbolgruppe trotzdem übertragen?"
    Public MB_übertragen4 As String = "Symbolgruppe in die Symboltabelle übertragen?"
    Public MB_übertragen5 As String = "Die Symbolgruppe wurde erfolgreich übertragen."
    Public MB_Hilfe1 As String = "Die Hilfedatei (PDF) wurde nicht gefunden!"
    ''' <summary>
    ''' MB_Clear1 and MB_Clear2 are one question split across two fields, while MB_Clear6 is
    ''' complete on its own.
    ''' </summary>
    Public MB_Clear1 As String = "Sollen die ausgewählten Symbole wirklich gelöscht"
    Public MB_Clear2 As String = "oder die Freimeldung zurückgesetzt werden?"
    Public MB_Clear6 As String = "Es wurden noch keine Symbole zum Löschen" & Chr(13) & Chr(10) & "oder Rücksetzen der Freimeldung ausgewählt."
    ''' <summary>
    ''' MB_Tabelle_Clear1 ends with an apostrophe and MB_Tabelle_Clear2 starts with one, so a value
    ''' placed between them appears in single quotes.
    ''' </summary>
    Public MB_Tabelle_Clear1 As String = "Soll die Symboltabelle '"
    Public MB_Tabelle_Clear2 As String = "' wirklich gelöscht werden?"
    ''' <summary>
    ''' MB_WDPaktiv to MB_WDPaktiv3 read as one message over three fields; MB_WDPaktiv4 and
    ''' MB_WDPaktiv5 form a separate question split after "gespeichert".
    ''' </summary>
    Public MB_WDPaktiv As String = "Win-Digipet oder eine seiner Komponenten ist aktiv."
    Public MB_WDPaktiv2 As String = "Die Bearbeitung von Symboltabellen kann erst nach"
    Public MB_WDPaktiv3 As String = "dem Beenden von Win-Digipet erfolgen."
    Public MB_WDPaktiv4 As String = "Soll die veränderte Symbolgruppen-Vorlage gespeichert"
    Public MB_WDPaktiv5 As String = "werden?"
    Public MB_Keine_Nummer As String = "Mindestens einem Sondersymbol wurde" & Chr(13) & Chr(10) & "keine Symbolnummer zugeordnet."
    Public MB_kein_TTFont As String = "Diese Schriftart ist keine gültige" & Chr(13) & Chr(10) & "TrueType Schriftart und kann nicht" & Chr(13) & Chr(10) & "verwendet werden!"
    ''' <summary>
    ''' MB_TTFont_noexist1 ends with a colon, so the font name or names belong between it and
    ''' MB_TTFont_noexist2.
    ''' </summary>
    Public MB_TTFont_noexist1 As String = "Die in der Symbolgruppe verwendete Schriftarte(n):"
    Public MB_TTFont_noexist2 As String = "ist auf diesem Computer nicht installiert" & Chr(13) & Chr(10) & "oder keine gültige TrueType-Schriftart." & Chr(13) & Chr(10) & "Es wird die Standardschrift 'Arial' verwendet."

    'im Template fest vergebene Texte...
    Public ST_0 As String = "ES" 'einfaches_Symbol
    ''' <summary>
    ''' Unlike the other fields, ST_0 to ST_8 hold short codes rather than sentences, and their
    ''' numbers match the TT_Symboltyp fields above.
    ''' </summary>
    Public ST_1 As String = "RMmFS" 'rueckmeldefaehiges_Symbol
    Public ST_2 As String = "MA2" 'Magnetartikel_einfach_unten_ID_2 '2-begriffig
    Public ST_3 As String = "MA3" 'Magnetartikel_einfach_ID_3 '3-begriffig
    Public ST_4 As String = "EA" 'einfach_animiert
    Public ST_5 As String = "DA" 'doppelt_animiert
    Public ST_6 As String = "TA" 'taster
    Public ST_7 As String = "MA4" 'Magnetartikel_einfach_ID_7 '4-begriffig
    Public ST_8 As String = "RMoFS" 'rueckmelde_ohneFS_ID_8
    ''' <summary>
    ''' The ST_10_ fields pair type 10 with a further number in the field name; the text alone does
    ''' not carry that number.
    ''' </summary>
    Public ST_10_140 As String = "Step rechts" '10_140
    Public ST_10_142 As String = "Step links"
    Public ST_10_145 As String = "Turn"
    Public ST_10_148 As String = "Drehrichtung rechts"
    Public ST_10_150 As String = "Drehrichtung links"
    ''' <summary>
    ''' Eight fields from ST_10_141 to ST_10_155 hold the identical text "DS_SB_Anschluß", so
    ''' looking a field up by its text cannot tell them apart.
    ''' </summary>
    Public ST_10_141 As String = "DS_SB_Anschluß"
    Public ST_10_144 As String = "DS_SB_Anschluß"
    Public ST_10_146 As String = "DS_SB_Anschluß"
    Public ST_10_149 As String = "DS_SB_Anschluß"
    Public ST_10_152 As String = "DS_SB_Anschluß"
    Public ST_10_153 As String = "DS_SB_Anschluß"
    Public ST_10_154 As String = "DS_SB_Anschluß"
    Public ST_10_155 As String = "DS_SB_Anschluß"

    ''' <summary>
    ''' ZU_7 to ZU_15 do not follow the ST order: by their trailing comments, ZU_7 to ZU_10 match
    ''' ST_0 to ST_3 with an offset of 7, but ZU_11 matches ST_7, ZU_12 ST_4, ZU_13 ST_6, ZU_14 ST_5
    ''' and ZU_15 ST_8, so a ZU number cannot be computed from an ST number by a fixed offset.
    ''' </summary>
    Public ZU_7 As String = "einfaches Symbol" 'einfaches_Symbol
    Public ZU_8 As String = "rückmeldefähiges Symbol" 'rueckmeldefaehiges_Symbol
    Public ZU_9 As String = "MA 2-begriffig" 'Magnetartikel_einfach_ID_2 '2-begriffig
    Public ZU_10 As String = "MA 3-begriffig" 'Magnetartikel_einfach_ID_3 '3-begriffig
    Public ZU_11 As String = "MA 4-begriffig" 'Magnetartikel_einfach_ID_7 '4-begriffig
    Public ZU_12 As String = "MA 2-begriffig rückmeldefähig" 'einfach_animiert
    Public ZU_13 As String = "Taster" 'taster
    Public ZU_14 As String = "MA 3-begriffig rückmeldefähig" 'doppelt_animiert
    Public ZU_15 As String = "MA 5-18 Begriffe" 'rueckmelde_ohneFS

    'OpenFileDialog
    Public OFD_1 As String = "Bild " 'Bild 1-4 laden
    ''' <summary>
    ''' OFD_1 ends with a space and OFD_1_2 starts with one, so an image number between them, for
    ''' example 2, reads "Bild 2 laden".
    ''' </summary>
    Public OFD_1_2 As String = " laden" 'Bild 1-4 laden
    ''' <summary>
    ''' The filter uses the file dialog format of a description, a bar, then patterns separated by
    ''' semicolons, so all listed image types appear under one entry.
    ''' </summary>
    Public OFD_2 As String = "Bilder|*.bmp;*.jpg;*.png;*.jpeg;*.tif;*.tiff;*.gif"

    'Bild entfernen - Frage beim Löschen eines Bildes
    Public BL_1 As String = "Bild " 'Bild 1-4
    ''' <summary>
    ''' Like the OFD pair, BL_1 and BL_2 wrap an image number, giving for example "Bild 3
    ''' entfernen?".
    ''' </summary>
    Public BL_2 As String = " entfernen?" 'Bild 1-4 entfernen

    'SGruppe laden
    Public VL_1 As String = "Soll eine Symbolgruppe geladen werden?" & Chr(13) & Chr(10) & "Nicht gesicherte Daten gehen verloren!"
    Public VL_2 As String = "Symbolgruppe laden" 'lädt eine bereits erstellt Symbolgruppe

    'SGruppe importieren
    Public Imp_0 As String = "Die Symbolgruppe " '+wurde erfolgreich importiert!
    ''' <summary>
    ''' Imp_0 ends with a space but Imp_1 has no leading space, so the name inserted between them
    ''' must supply its own trailing space; Imp_6, Exp_2 and Exp_3 are also joined after a name
    ''' without a leading space.
    ''' </summary>
    Public Imp_1 As String = "wurde erfolgreich importiert!" 'hinter dem Namen
    Public Imp_2 As String = "Symbolgruppe importieren"
    ''' <summary>
    ''' This filter shows only archives whose file name starts with "SGE_" and ends in ".zip".
    ''' </summary>
    Public Imp_3 As String = "Symbolgruppen|SGE_*.zip" 'für die OpenFileDialogBox Filter
    Public Imp_4 As String = "Das gewählte Archiv ist keine gültige Symbolgruppe." 'Fehlermeldung wenn keine SGE darinnen ist
    Public Imp_6 As String = "ist bereits vorhanden!" 'hinter dem Namen

    'SGruppe exportieren
    Public Exp_1 As String = "Symbolgruppe exportieren"
    ''' <summary>
    ''' Exp_1 is a plain title, while Exp_2 and Exp_3 are sentence endings meant to follow a group
    ''' name.
    ''' </summary>
    Public Exp_2 As String = "wurde erfolgreich exportiert!" 'hinter dem Namen
    Public Exp_3 As String = "ist bereits im gewählten Zielordner vorhanden!" 'hinter dem Namen

    'Neu erstellen
    Public Neu_1 As String = "Soll eine leere Symbolgruppe erstellt werden?" & Chr(13) & Chr(10) & "Nicht gesicherte Daten gehen verloren!"

    'Wenn eine SGruppe gelöscht wird
    Public Clear_1 As String = "Soll die aktuelle Symbolgruppe"
    ''' <summary>
    ''' Clear_1 and Clear_2 form one question across two fields.
    ''' </summary>
    Public Clear_2 As String = "vom Datenträger gelöscht werden?"
    'wenn ein Ordner gelöscht wird
    Public Clear_3 As String = "Soll der Ordner gelöscht werden? Im Ordner"
    ''' <summary>
    ''' Clear_3 to Clear_5 form one warning over three fields that also covers the templates inside
    ''' the folder.
    ''' </summary>
    Public Clear_4 As String = "enthaltene Symbolgruppen-Template werden"
    Public Clear_5 As String = "auch gelöscht!"
    'wenn eine Template-Variante gelöscht wird
    Public Clear_6 As String = "Soll das Symbolgruppen-Template gelöscht werden?"
    Public Clear_7 As String = "Soll die Variante (Rotation) gelöscht werden?"
    'wenn das Template gespeichert wurde
    Public Clear_8 As String = "Die Symbolgruppen-Vorlagen wurden gespeichert."
    ''' <summary>
    ''' Clear_8 stands alone, while Clear_9 and Clear_10 form one sentence split after the comma.
    ''' </summary>
    Public Clear_9 As String = "Wenn die Symbolgruppen-Vorlagen neu geladen werden,"
    Public Clear_10 As String = "gehen alle Änderungen verloren."
    'wenn die ID-Nummern geändert/neu erstellt werden
    Public Clear_11 As String = "Wenn die ID-Nummern neu erstellt werden,"
    Public Cut1 As String = "Es befindet sich noch eine Symbolgruppe in der Zwischenablage!"
    Public Cut2 As String = "Soll diese jetzt gelöscht werden?"
End Module
