' Part of frmSourPerson that handles the status strip and the localized user interface text.
' WriteTss shows a message in one of two status-strip labels, and the message's first character
' selects the label and its colour. GetLngData fills every caption, combo list, tooltip and
' message text of this form and of frmShowExpl in German or English, chosen by its Boolean
' argument. It also fills the shared arrays lMs (messages), lFd (file dialog filters and
' explanation texts) and lMe (tag-schema samples). Code elsewhere in the form reads these arrays
' by index, so both language branches must fill the same slots. GetLngData reads sPgmName and
' PgmVers, so both must be set before it runs.
Partial Public Class frmSourPerson
    Inherits Form

#Region "Lokale Subs"
    ''' <summary>
    ''' Shows sTxt in the status strip; the first character may be a control marker that is removed
    ''' before display. "!" and "?" write to tssLabel, "|" and "$" write to tssLabelB, and any other
    ''' text goes to tssLabel unchanged. Every visible result begins with one space. sTxt must not
    ''' be Nothing, because its Length is read directly.
    ''' </summary>
    Private Sub WriteTss(ByVal sTxt As String)
        ' Sets the default state before each message: tssLabel is shown and tssLabelB is hidden.
        ' Only the "|" and "$" branches reverse this.
        tssLabel.Visible = True
        tssLabelB.Visible = False

        ' Clears both texts and both colours so that nothing from the previous message remains on
        ' either label, whichever branch runs next.
        tssLabel.Text = ""
        tssLabel.ForeColor = SystemColors.ControlText
        tssLabelB.Text = ""
        tssLabelB.ForeColor = SystemColors.ControlText

        ' With an empty string no branch runs, so both labels stay blank, tssLabel stays visible
        ' and tssLabelB stays hidden; this is how the status line is cleared.
        If sTxt.Length > 0 Then
            ' Red error on the main label. Only the first character is tested: "!Error" shows "
            ' Error" in red, and "!?x" shows " ?x" in red because the second marker is kept as
            ' text.
            If sTxt.StartsWith("!") Then
                tssLabel.ForeColor = Color.Red
                tssLabel.Text = " " & sTxt.Remove(0, 1)
                ' Each marker branch leaves here; otherwise the plain-text assignment at the end
                ' would overwrite the label with the marker character still included and in the
                ' reset colour.
                Exit Sub
            End If
            ' "?" marks an informational message and uses the system highlight colour on the main
            ' label.
            If sTxt.StartsWith("?") Then
                tssLabel.ForeColor = SystemColors.Highlight
                tssLabel.Text = " " & sTxt.Remove(0, 1)
                Exit Sub
            End If
            ' "|" shows a red message on the second label and hides the main one, so only one of
            ' the two labels is visible at a time.
            If sTxt.StartsWith("|") Then
                tssLabel.Visible = False
                tssLabelB.Visible = True
                tssLabelB.ForeColor = Color.Red
                tssLabelB.Text = " " & sTxt.Remove(0, 1)
                Exit Sub
            End If
            ' "$" is the highlight-coloured version of the "|" case and also appears on the second
            ' label.
            If sTxt.StartsWith("$") Then
                tssLabel.Visible = False
                tssLabelB.Visible = True
                tssLabelB.ForeColor = SystemColors.Highlight
                tssLabelB.Text = " " & sTxt.Remove(0, 1)
                Exit Sub
            End If
            ' Unmarked text keeps the ControlText colour from the reset; "Ready" is shown as "
            ' Ready".
            tssLabel.Text = " " & sTxt
        End If
    End Sub
    ''' <summary>
    ''' Localizes the form. boDe = True gives German and False gives English. Each caption and array
    ''' slot is assigned in both branches, so calling this again with the other value relabels the
    ''' whole form without leaving mixed text behind.
    ''' </summary>
    Private Sub GetLngData(ByVal boDe As Boolean)
        Dim sTxt As String
        ' The window title depends on sPgmName, and so do lMs(13), lMs(45) and lMs(47). The value
        ' is copied into the strings when this runs, so a later change to sPgmName does not reach
        ' them.
        Me.Text = "Util - " & sPgmName
        ' lMe(1) to lMe(5) are the same in both languages and are filled before the branch. Each
        ' is a GEDCOM-style sample record in which "%n" becomes CR+LF, so each level number starts
        ' its own line. "text" marks the tag or EVEN/TYPE term and "xxx" marks the place name, as
        ' lblPlacBueExpl explains.
        lMe(1) = "0 @I123@ INDI%n1 text xxx".Replace("%n", vbCrLf)
        lMe(2) = "0 @I123@ INDI%n1 text%n2 PLAC xxx".Replace("%n", vbCrLf)
        lMe(3) = "0 @I123@ INDI%n1 EVEN text%n2 PLAC xxx".Replace("%n", vbCrLf)
        lMe(4) = "0 @I123@ INDI%n1 EVEN xxx%n2 TYPE text".Replace("%n", vbCrLf)
        ' After replacement lMe(5) has four lines: "0 @I123@ INDI", "1 EVEN", "2 TYPE text", "2
        ' PLAC xxx". This is the one schema where a bare EVEN carries both the TYPE term and the
        ' place as level-2 lines.
        lMe(5) = "0 @I123@ INDI%n1 EVEN%n2 TYPE text%n2 PLAC xxx".Replace("%n", vbCrLf)

        ' German texts. The English branch after Else assigns the same controls and array slots in
        ' the same order.
        If boDe Then
            ' ======================================== deutsch  =============================
            lblTitel.Text = "Erstellen Liste von Personen für definierte Quellen"
            tabBase.Text = " Basisdaten + Quellenauswahl "
            tabPerson.Text = " Personenauswahl "
            tabOutput.Text = " Ausgabedefinition "

            ' vbCrLf forces the line break inside the label, so the explanation fits the label's
            ' width as two fixed lines.
            lblExplain1.Text = "Programm sucht in einer ged-Datei Personen mit definierten Quellendaten und anderen Auswahlkriterien und erstellt eine Liste der" & vbCrLf &
                    "gefundene Personen mit definierten gespeicherten Daten. Alternativ können die Familien eingeschlossen werden."
            grpGedDatei.Text = "Verarbeite ged-Datei"
            grpSour.Text = "Quellenauswahl"
            grpRecord.Text = "SOUR Prüfung"
            grpType.Text = "SOUR Typ"
            rdbRecord.Text = "Datensatz"
            rdbEmbed.Text = "Eingebettet"
            grpLevel.Text = "SOUR Stufen"
            rdbLvl1.Text = "nur Stufe 1"
            rdbLvlAll.Text = "alle Stufen"
            lblExplain2.Text = "Auswahl von:" & vbCrLf &
                    "- SOUR Prüfung: Datensatz Typ für Quellenprüfung" & vbCrLf &
                    "- SOUR Typ: Art der Quellenspeicherung" & vbCrLf &
                    "- SOUR Stufen: die zu untersuchende Stufen"
            ' In VB string literals a doubled quote produces a single quote character, so the
            ' caption shows the wildcards as "* # ?" inside quotation marks.
            grpSourSrch.Text = "Suchtags + Suchtexte - mehrere durch Semikolon getrennt, Jokerzeichen ""* # ?"" erlaubt"
            lblExplain3.Text = "Auswahl der Suchtags und Eingabe der Suchtexte. Suchtags von oben nach unten wählen. Die ""Suchtags"" werden" & vbCrLf &
                    "mit ""und"" verknüpft, die durch Semikolon getrennte ""Suchtexte"" mit ""oder"" verknüpft. Die ""Suchtexte"" können in" & vbCrLf &
                    "Kleinschrift sein, das Original wird entsprechend umgewandelt."
            chkPlac1.Text = "PLAC nur bis 1. Komma"
            grpUssdDatei.Text = "Steuerdatei - *.ussd"
            ' The "&" sets the access key and is not displayed. "&Neu" and "&New" both give Alt+N,
            ' and "S&chließen" and "&Close" both give Alt+C, so the shortcuts stay the same after
            ' a language switch.
            cmdNeu.Text = "&Neu"
            cmdBrowser.Text = "&Browser starten"
            cmdClose.Text = "S&chließen"
            grpPerson.Text = "Personendaten"
            lblPerson.Text = "Suchtexte - mehrere durch Semikolon getrennt, Jokerzeichen ""* # ?"" erlaubt"
            lblPersGN.Text = "Vorname:"
            lblPersSN.Text = "Nachname:"
            lblPersRel.Text = "Religion:"
            lblPersSex.Text = "Geschlecht:"
            lblPersNote.Text = "Notiz:"
            ' Copies the caption of rdbLvl1, so it must come after rdbLvl1.Text is set above;
            ' moved earlier, it would pick up the previous language's text.
            chkPersNoteLvl1.Text = rdbLvl1.Text
            grpPlac.Text = "Ortswahl"
            chkPlacBir.Text = "Geburt/Taufe"
            chkPlacDea.Text = "Tod/Bestattung"
            chkPlacMar.Text = "Heirat"
            chkPlacBue.Text = "Bürgerort"
            lblPlacBue.Text = "Methode:"
            ' Reuses the search-text hint from lblPerson, so the same order rule applies:
            ' lblPerson.Text must already hold the current language.
            lblPlac.Text = lblPerson.Text
            grpDate.Text = "Datumwahl"
            ' The three date checkboxes copy the captions of the place checkboxes, so birth, death
            ' and marriage are worded the same in the place and date groups.
            chkDateBir.Text = chkPlacBir.Text
            chkDateDea.Text = chkPlacDea.Text
            chkDateMar.Text = chkPlacMar.Text
            ' Date limits are entered as eight digits, year, month, day; for example 1 March 1850
            ' is 18500301.
            lblDate.Text = "Zeiten von bis JJJJMMTT"
            grpPlacBue.Text = "Definition der Bürgerort Methode"
            lblPlacBue1.Text = "Wählen Sie oben die verwendete Methode und" & vbCrLf &
                    "geben Sie unten den verwendeten Text ein"
            lblPlacBue2.Text = "Eingabe verwendeter Text" & vbCrLf & "text:"
            lblPlacBueExpl.Text = "text: Tag Name oder EVEN/TYPE Bezeichnung" & vbCrLf &
                    "xxx: Name des Bürgerorts"
            ' "%1" is a placeholder that is still unreplaced here. The same wording is stored in
            ' lMs(55), so the text can be substituted later without reading it back from the
            ' label.
            lblPlacBueMeth.Text = "Schema Methode %1:"
            grpOutOpt.Text = "Ausgabe Optionen"
            lblNameTitl.Text = "Titelzeile"
            lblColLiRe.Text = "Spaltenausrichtung"
            rdbColRe.Text = "rechts"
            rdbColLi.Text = "links"
            lblOutRedPx.Text = "Reduzier Schrift um ... Pixel:"
            lblOutLZ.Text = "Leerzeilen einfügen:"
            lblOutSort.Text = "Sortierung:"
            lblOutSortDate.Text = "Datumsortierung:"
            lblEliSoZei.Text = "Sortieren entferne Sonderzeichen" & vbCrLf &
                    "in Vor- + Nachnamen"
            grpOutNL.Text = "Stufe-1 Tags in neue Zeile"
            chkOutId.Text = "Für NOTE REPO SOUR Datensätze, die den Suchkriterien nicht entsprechen, die Daten an Stelle der Id-Nr ausgeben"
            chkLvl1NL.Text = "alle"
            chkOutFam.Text = "FAM Daten einschließen"
            grpOutData.Text = "Ausgabe Daten"
            chkTagOut.Text = "Tags für Ausgabe festlegen:"
            rdbTagOutSup.Text = "unterdrücken"
            rdbTagOutSel.Text = "auswählen"
            grpOutTagSup.Text = "Tags in Ausgabe unterdrücken - mehrere Tags durch Semikolon getrennt"
            lblOutSup.Text = "Zusätzlich zu"
            ' Display-only list of tags that are suppressed in any case. The line break moves HUSB
            ' WIFE CHIL onto a second line so the label width stays limited.
            lblOutSupTag.Text = "GIVN SURN AFN ANCI DESI MAP OBJE RFN RIN SUBM FONE ROMN CHAN _CREAT _LOC _UID" & vbCrLf &
                    "HUSB WIFE CHIL"
            grpOutLvl1.Text = "Stufe-1 Tag Auswahl - mehrere Tags durch Semikolon getrennt:"
            lblOutLvl1.Text = "Zusätzlich zu NAME BIRT CHR DEAT BURI MARR DIV SOUR SEX RELI FAMS Ausgabe von:"
            grpOutLvl2.Text = "Stufe-2+ Tag Auswahl - mehrere Tags durch Semikolon getrennt"
            lblOutLvl2.Text = "Zusätzlich zu DATE PLAC SOUR TYPE Ausgabe von:"
            lblOutData.Text = "Stufe-2+ Tags werden durch Komma getrennt verkettet, Stufe-1 Tags durch Semikolon bzw. optional durch Zeilenvorschub"
            ' Clearing first keeps a second call, such as a language switch, from adding a
            ' duplicate set of sort options.
            cmbOutSort.Items.Clear()
            ' The options are added in the same order in both languages, so an index means the
            ' same sort order in German and English.
            cmbOutSort.Items.AddRange(New Object() {"Nachname, Vorname, Datum", "Datum, Nachname, Vorname", "keine"})
            cmbOutSortDate.Items.Clear()
            cmbOutSortDate.Items.AddRange(New Object() {"Geb-Datum", "Todes-Datum", "Heirat-Datum"})
            ' ------------------------------------------
            frmShowExpl.Text = "Datenauswahl Erklärung"
            frmShowExpl.lblExplTitel.Text = "Erklärung zur Auswahl SOUR-Tags"
            frmShowExpl.lblTagExpl1.Text = "Für die nachfolgend beschriebene Tags werden die Texte übernommen aus:"
            ' Describes how the CONC and CONT sub-tags of a GEDCOM value are joined: CONC is
            ' appended directly and CONT is joined with ", ".
            frmShowExpl.lblTagExpl3.Text = "Unter-Tags der Tags werden wie folgt verarbeitet:" & vbCrLf &
                    "  CONC - wird der Hauptzeile direkt angehängt" & vbCrLf &
                    "  CONT - wird mit der Hauptzeile durch "", "" verknüpft" & vbCrLf &
                    "REPO.ADDR - alle UnterTags werden mit "", "" verknüpft"
            ' ===================================================================================
            '  ToolTip-Texte
            ' -----------------------------------------------------------------------------------
            ToolTip1.SetToolTip(cmdGedLade, "Öffnet Standard Dialog zum Laden einer ged-Datei")
            ToolTip1.SetToolTip(cmdUssdLade, "Öffnet Standard Dialog zum Laden einer ussd-Datei")
            ToolTip1.SetToolTip(cmdUssdSpeicher, "Öffnet Standard Dialog zum Speichern einer ussd-Datei")
            ToolTip1.SetToolTip(cmdEditGed, "Editieren der ged-Datei mittels Texteditor bzw. GedShow")
            ToolTip1.SetToolTip(cmdHilfe, "Aufruf der Beschreibung")
            ToolTip1.SetToolTip(cmdNeu, "Initialisiere Einträge")
            ToolTip1.SetToolTip(cmdInit, "Initialisiere Einträge")
            ToolTip1.SetToolTip(cmdStart, "Startet die Analyse")
            ToolTip1.SetToolTip(cmdEditLog, "Editieren der log-Datei mittels Texteditor")
            ToolTip1.SetToolTip(cmdClose, "Schliesst das Programm")
            ToolTip1.SetToolTip(cmdLoeSour, "Löscht alle Einträge des Reiters")
            ToolTip1.SetToolTip(cmdLoePerson, "Löscht alle Einträge des Reiters")
            ToolTip1.SetToolTip(cmdInfo, "Zeigt Speicherort der ini-Datei an")
            ToolTip1.SetToolTip(cmdShowExpl, "Öffnet ein permanentes Fenster mit Erklärung der Suchtags")
            ToolTip1.SetToolTip(lblPerson, "Min 1 der Datenfelder muss definiert sein")
            ToolTip1.SetToolTip(grpType, "Wie sind die Quellenangaben gespeichert")
            ToolTip1.SetToolTip(lblPlac, "Wird nur ein * eingetragen, werden nur Daten mit PLAC Eintrag selektiert")
            ToolTip1.SetToolTip(chkPlac1, "Haben PLAC Einträgen durch Komma getrennte hierarchische" & vbCrLf &
                    "Strukturen, so wird nur der erste Teil verwendet")
            ToolTip1.SetToolTip(txtPlacBue, "Passen Sie die vom System angebotenen Text entsprechend dem Schema der ged-Datei an")
            ' The tooltips for txtEliSoZei and chkOutFam go through ToolTip2; in the English
            ' branch they use the same component.
            ToolTip2.SetToolTip(txtEliSoZei, "Alle hier eingetragene Zeichen werden" & vbCrLf &
                    "zum Sortieren in den Namen entfernt")
            ToolTip1.SetToolTip(chkOutId, "Als Standard wird für Datensätze, die den Selektionskriterien" & vbCrLf &
                    "nicht entsprechen, nur die ID-Nr ausgegeben")
            ToolTip1.SetToolTip(chkTagOut, "Standardmäßig werden alle wesentliche Tags ausgegeben")
            ToolTip2.SetToolTip(chkOutFam, "Wenn gewählt, werden für alle FAMS Ids die wesentliche FAM-Tags" & vbCrLf &
                    "ausgegeben, sonst nur für die FAMS Ids, bei denen SOUR gefunden wurde")
            ToolTip1.SetToolTip(grpOutLvl1, "Auswahl u/o Eintrag der zusätzlich gewünschten Tags")
            ToolTip1.SetToolTip(grpOutLvl2, "Auswahl u/o Eintrag der zusätzlich gewünschten Tags")
            ' ====================================================================================
            '   Ausgabe-Texte
            ' ------------------------------------------------------------------------------------
            lMs(0) = ""
            lMs(1) = ""
            lMs(2) = "Lade ussd-Datei oder ged-Datei + wähle Definitionen"
            ' "%1" is replaced later by the file name. The "!" prefix matches WriteTss's red-error
            ' marker; because a space follows it, WriteTss would show the text with two leading
            ' spaces.
            lMs(3) = "! Datei ""%1"" nicht gefunden"
            ' Same red marker without a following space, so WriteTss would show " Fehler in
            ' Definitionen ..." with a single leading space.
            lMs(4) = "!Fehler in Definitionen - Korrigiere rote Felder"
            ' lMs(5) is built in two steps. It starts with an empty line, so it can be appended to
            ' another message, and ends with the note that cancelling ends the program.
            sTxt = vbCrLf & vbCrLf & "Geben Sie die Datei durch Schließen des entsprechenden Programms (Editor, Browser, ...) frei und versuchen Sie es danach erneut."
            sTxt = sTxt & vbCrLf & """Abbrechen"" beendet das Programm !"
            lMs(5) = sTxt
            ' Takes the module name as %1 and the failing action as %2. The trailing line break
            ' lets the exception text follow on its own line.
            lMs(6) = "Fehlernachricht in Modul [ %1 ] bei ""%2"": " & vbCrLf
            lMs(7) = vbCrLf & "Datei konnte nicht gespeichert werden."
            lMs(8) = "Info über Ausnahmefehler / Datei Fehler"
            lMs(9) = "! Aktion abgebrochen"
            lMs(10) = "ged-Datei nicht gefunden"
            lMs(11) = "ged-Datei nicht angegeben"
            lMs(12) = "Erstellt am "
            ' Program name and version are fixed into the string when this runs, as is also done
            ' for lMs(45) and lMs(47).
            lMs(13) = " - " & sPgmName & " Version: " & PgmVers
            lMs(14) = " für Ausgabe"
            lMs(15) = "Speicherplatz der ini-Datei"
            lMs(16) = " Lesen der ged-Datei"
            lMs(17) = " Scan der Daten"
            lMs(18) = " Person ""%1"" aus FAM ""%2"" fehlt in Datei"
            ' Red error when the file's character set is not one the program can read; %1 receives
            ' the character set that was found.
            lMs(19) = "!Zeichensatz ist ""%1"". Nur ASCII, ANSEL, ANSI + UTF-8 verarbeitbar."
            lMs(20) = "!1. Zeile der ged-Datei muß mit ""0 HEAD"" beginnen"
            ' Three-line message for the case where embedded SOUR was selected but source records
            ' exist in the file.
            lMs(21) = "Sie haben für SOUR Typ ""Eingebettet"" gewählt," & vbCrLf &
                            "es wurden aber Datensätze gefunden." & vbCrLf &
                            "Korrigieren Sie bitte Ihre Einstellungen und starten neu."
            lMs(22) = " Analyse abgeschlossen"
            lMs(23) = " Start Analyse"
            lMs(24) = "Programm Nachricht"
            lMs(25) = "Analyse wegen fehlender Lizenz nicht möglich"
            lMs(26) = "Diese Version ist nicht mehr lauffähig"
            lMs(27) = "Bitte besorgen Sie sich eine neue Version"
            lMs(28) = "Zeilen gelesen: "
            lMs(29) = "Datensätze gefunden: "
            lMs(30) = "Datensätze selektiert: "
            lMs(31) = "Datensatz-Ids gegen Text getauscht"
            lMs(32) = "für Ausgabe eingelesen"
            lMs(33) = "nicht lizenziert"
            lMs(34) = "Autor: "
            lMs(35) = "Erzeugt am %1 mit %2 von %3"
            ' lMs(36) and lMs(40) contain HTML markup (<br>, <b>), so they are meant for HTML
            ' output and not for the status strip.
            lMs(36) = "<br>basierend auf Daten aus ""%1"""
            lMs(37) = "Liste mit %1 Einträgen in ""%2"""
            lMs(38) = vbCrLf & "Datei konnte nicht geöffnet werden."
            lMs(39) = "Öffnen log-Datei"
            lMs(40) = "<b>Auswahlkriterien:</b>"
            lMs(41) = ""
            lMs(42) = "Die Daten wurden verändert !" & vbCrLf & "Sollen die Daten gespeichert werden ?"
            lMs(43) = "Datenspeicherung ussd-Datei"
            lMs(44) = ""
            ' lMs(45) to lMs(47) begin with "//" and form the comment header of a written ussd
            ' control file.
            lMs(45) = "// Steuerdaten für """ & sPgmName & """, Version " & PgmVers
            lMs(46) = "// Erstellt durch "
            lMs(47) = "// Datei bitte nicht manuell veraendern - wurde geschrieben von """ & sPgmName & """"
            lMs(48) = "Datei geschrieben"
            lMs(49) = "Datei eingelesen"
            lMs(50) = "Basis: ""%1"" vom %2"
            lMs(51) = ""
            lMs(52) = ""
            ' The help document name depends on the language; the English branch uses
            ' SourPerson_e.pdf.
            lMs(53) = "SourPerson.pdf"
            lMs(54) = " nicht gefunden"
            lMs(55) = "Schema Methode %1:"
            ' =================================================================================
            '   File Dialog
            ' ---------------------------------------------------------------------------------
            lFd(0) = "Datendateien (*.ged)|*.ged"
            lFd(1) = ""
            ' Explanation text for record-based sources, built line by line in sTxt: for each
            ' selectable tag it says whether the text comes from the SOUR record, the REPO record,
            ' or also from a sub-tag.
            sTxt = "TITL - aus SOUR Datensatz" & vbCrLf &
                    "TEXT -aus SOUR Datensatz + SOUR UnterTag DATA.TEXT" & vbCrLf &
                    "NOTE -aus SOUR Datensatz + SOUR UnterTag NOTE" & vbCrLf &
                    "PUBL - aus SOUR Datensatz" & vbCrLf &
                    "AUTH - aus SOUR Datensatz" & vbCrLf &
                    "DATA.AGNC - aus SOUR Datensatz" & vbCrLf &
                    "DATA.NOTE - aus SOUR Datensatz" & vbCrLf &
                    "REPO.ADDR - aus REPO Datensatz" & vbCrLf &
                    "REPO.NAME - aus REPO Datensatz" & vbCrLf &
                    "REPO.NOTE - aus REPO Datensatz + REPO UnterTag NOTE"
            lFd(2) = sTxt
            ' The short list for embedded sources: with no separate record, TITL comes from the
            ' value of the SOUR line itself and TEXT and NOTE come from its sub-tags.
            lFd(3) = "TITL - aus SOUR xxx" & vbCrLf &
                    "TEXT - aus SOUR UnterTag TEXT" & vbCrLf &
                    "NOTE - aus SOUR UnterTag NOTE"
            lFd(4) = "ussd-Dateien (*.ussd)|*.ussd"
            ' lMe(0) is the only lMe entry that is translated. "%n" becomes CR+LF, so the prompt
            ' appears as four short lines.
            lMe(0) = "Bitte%noben%nMethode%nwählen".Replace("%n", vbCrLf)
        Else
            ' ======================================== english  =============================
            lblTitel.Text = "Create List of Persons for defined Sources"
            tabBase.Text = " Base data + Source selection "
            tabPerson.Text = " Selection of Persons "
            tabOutput.Text = " Output definition "

            lblExplain1.Text = "Program scans a ged-file for persons with defined source data and other selection criteria and" & vbCrLf &
                    "creates a list of persons found including defined stored data. Alternatively the search may include families."
            grpGedDatei.Text = "Scan ged-file"
            grpSour.Text = "Selection of sources"
            grpRecord.Text = "SOUR Scan"
            grpType.Text = "SOUR Type"
            rdbRecord.Text = "Record"
            rdbEmbed.Text = "Embedded"
            grpLevel.Text = "SOUR Levels"
            rdbLvl1.Text = "only level 1"
            rdbLvlAll.Text = "all levels"
            lblExplain2.Text = "Selection of:" & vbCrLf &
                    "- SOUR Scan: Record type for source checking" & vbCrLf &
                    "- SOUR Type: Type of storing sources" & vbCrLf &
                    "- SOUR Levels: the levels to be checked"
            grpSourSrch.Text = "Search tags + texts - multiple separated by semicolon, Wildcard chars ""* # ?"" allowed"
            lblExplain3.Text = "Selection of search tags and entering of search texts. Select tags from top to bottom. The ""Search tags"" will" & vbCrLf &
                    "be compared by ""and"", the ""Search texts"" separated by semicolon will be compared by ""or""." & vbCrLf &
                    "The ""Search texts"" may be in small letters, the original will be converted accordingly."
            chkPlac1.Text = "PLAC up to 1st comma"
            grpUssdDatei.Text = "Selection file - *.ussd"
            cmdNeu.Text = "&New"
            cmdBrowser.Text = "Start &Browser"
            cmdClose.Text = "&Close"
            grpPerson.Text = "Selection of Persons data"
            lblPerson.Text = "Search texts - multiple separated by semicolon, Wildcard chars ""* # ?"" allowed"
            lblPersGN.Text = "Given Name:"
            lblPersSN.Text = "Surname:"
            lblPersRel.Text = "Religion:"
            lblPersSex.Text = "Gender:"
            lblPersNote.Text = "Notes:"
            ' As in the German branch, this must follow the assignment of rdbLvl1.Text.
            chkPersNoteLvl1.Text = rdbLvl1.Text
            grpPlac.Text = "Selection of Places"
            chkPlacBir.Text = "Birth/Christening"
            chkPlacDea.Text = "Death/Burial"
            chkPlacMar.Text = "Marriage"
            chkPlacBue.Text = "Citizenship"
            lblPlacBue.Text = "Method:"
            lblPlac.Text = lblPerson.Text
            grpDate.Text = "Selection of Dates"
            chkDateBir.Text = chkPlacBir.Text
            chkDateDea.Text = chkPlacDea.Text
            chkDateMar.Text = chkPlacMar.Text
            lblDate.Text = "Dates from to YYYYMMDD"
            grpPlacBue.Text = "Definition of Method for Place of Citizenship"
            lblPlacBue1.Text = "Select above the method used and" & vbCrLf &
                    "enter below the text used"
            lblPlacBue2.Text = "Enter used text phrase" & vbCrLf & "text:"
            lblPlacBueExpl.Text = "text: Tag name or EVEN/TYPE term" & vbCrLf &
                    "xxx: Name for Place of Citizenship"
            grpOutOpt.Text = "Output options"
            lblNameTitl.Text = "Title text"
            lblColLiRe.Text = "Column alignment"
            rdbColRe.Text = "right"
            rdbColLi.Text = "left"
            lblOutRedPx.Text = "Reduce font size by ... pixel:"
            lblOutLZ.Text = "Insert blank lines:"
            lblOutSort.Text = "Sorting:"
            lblOutSortDate.Text = "Date sortierung:"
            lblEliSoZei.Text = "Delete Special chars for sorting" & vbCrLf &
                    "in Given and Surnames"
            grpOutNL.Text = "Level-1 tags in new line"
            chkOutId.Text = "For NOTE REPO SOUR records that do not match the search criteria, list the data instead of the ID number"
            chkLvl1NL.Text = "all tags"
            chkOutFam.Text = "include FAM data"
            grpOutData.Text = "Output data"
            chkTagOut.Text = "Define tags for output:"
            rdbTagOutSup.Text = "suppress"
            rdbTagOutSel.Text = "select"
            grpOutTagSup.Text = "Suppress tags in output - multiple separated by semicolon"
            lblOutSup.Text = "In addition to"
            lblOutSupTag.Text = "GIVN SURN AFN ANCI DESI MAP OBJE RFN RIN SUBM FONE ROMN CHAN _CREAT _LOC _UID" & vbCrLf &
                    "HUSB WIFE CHIL"
            grpOutLvl1.Text = "Level-1 tag selection - multiple separated by semicolon:"
            lblOutLvl1.Text = "In addition to NAME BIRT CHR DEAT BURI MARR DIV SOUR SEX RELI FAMS output of:"
            grpOutLvl2.Text = "Level-2 tag selection - multiple separated by semicolon"
            lblOutLvl2.Text = "In addition to DATE PLAC SOUR TYPE output of:"
            lblOutData.Text = "Level-2+ tags will be concatenated by comma, level-1 tags by semicolon resp. optional by new line"
            cmbOutSort.Items.Clear()
            ' The same three options in the same order as in German, so the selected index keeps
            ' its meaning.
            cmbOutSort.Items.AddRange(New Object() {"Surname, GivenName, Date", "Date, Surname, GivenName", "none"})
            cmbOutSortDate.Items.Clear()
            cmbOutSortDate.Items.AddRange(New Object() {"Birth date", "Death date", "Marriage date"})
            ' ------------------------------------------
            frmShowExpl.Text = "Data selection explanation"
            frmShowExpl.lblExplTitel.Text = "Explanation to select SOUR tags"
            frmShowExpl.lblTagExpl1.Text = "For the following described tags the texts will be taken from:"
            frmShowExpl.lblTagExpl3.Text = "Sub-tags of tags are processed as follows:" & vbCrLf &
                    "  CONC - will be added directly to the base tag" & vbCrLf &
                    "  CONT - will be added to the base tag by "", """ & vbCrLf &
                    "REPO.ADDR - all sub-tags wwill be added by "", """
            ' ===================================================================================
            '  ToolTip-Texte
            ' -----------------------------------------------------------------------------------
            ToolTip1.SetToolTip(cmdGedLade, "Opens the standard dialog to load a ged-file")
            ToolTip1.SetToolTip(cmdUssdLade, "Opens the standard dialog to load an ussd-file")
            ToolTip1.SetToolTip(cmdUssdSpeicher, "Opens the standard dialog to save an ussd-file")
            ToolTip1.SetToolTip(cmdEditGed, "Edit the ged-file by the text editor")
            ToolTip1.SetToolTip(cmdHilfe, "Opens description")
            ToolTip1.SetToolTip(cmdNeu, "Initialize values")
            ToolTip1.SetToolTip(cmdInit, "Initialize values")
            ToolTip1.SetToolTip(cmdStart, "Starts analysis")
            ToolTip1.SetToolTip(cmdEditLog, "Edit the log-file by the text editor")
            ToolTip1.SetToolTip(cmdClose, "Closes the program")
            ToolTip1.SetToolTip(cmdLoeSour, "Deletes all entries of the tab")
            ToolTip1.SetToolTip(cmdLoePerson, "Deletes all entries of the tab")
            ToolTip1.SetToolTip(cmdInfo, "Shows the storage place of the ini-file")
            ToolTip1.SetToolTip(cmdShowExpl, "Opens a permanent with explanations of the search tags")
            ToolTip1.SetToolTip(lblPerson, "Min 1 of the data fields must be defined")
            ToolTip1.SetToolTip(grpType, "How are the source data stored")
            ToolTip1.SetToolTip(lblPlac, "If only one * is entered, only data with a PLAC value will be selected")
            ToolTip1.SetToolTip(chkPlac1, "In case of comma separated hierarchical PLAC values" & vbCrLf &
                    "only the 1st part will be used")
            ToolTip1.SetToolTip(txtPlacBue, "Modify the text offered by the system according the scheme of the ged-file")
            ToolTip2.SetToolTip(txtEliSoZei, "All characters entered here" & vbCrLf &
                    "will be deleted at names for sorting")
            ToolTip1.SetToolTip(chkOutId, "As default, for records, which do not match the search criteria," & vbCrLf &
                    "only the record ID number will be listed")
            ToolTip1.SetToolTip(chkTagOut, "By default all essential tags will be listed")
            ToolTip2.SetToolTip(chkOutFam, "If selected, for all FAMS Ids all essential FAM tags will be listed," & vbCrLf &
                    "otherwise only for those FAMS Ids, where SOUR data were found")
            ToolTip1.SetToolTip(grpOutLvl1, "Select a/o enter the additional required tags")
            ToolTip1.SetToolTip(grpOutLvl2, "Select a/o enter the additional required tags")
            ' ====================================================================================
            '   Ausgabe-Texte
            ' ------------------------------------------------------------------------------------
            lMs(0) = ""
            lMs(1) = ""
            lMs(2) = "Load a ussd-file or ged-file + define selections"
            ' The same "!" markers as in German, so WriteTss colours the English messages the same
            ' way.
            lMs(3) = "! File ""%1"" not found"
            lMs(4) = "!Error in definitions - Correct the red fields"
            sTxt = vbCrLf & vbCrLf & "Release the file by closing the affected program (editor, browser, ...) and then retry."
            sTxt = sTxt & vbCrLf & """Cancel"" will close the program !"
            lMs(5) = sTxt
            lMs(6) = "Error message in module [ %1 ] for ""%2"": " & vbCrLf
            lMs(7) = vbCrLf & "File couldn't be stored."
            lMs(8) = "Info about exception error / File error"
            lMs(9) = "! Action aborted"
            lMs(10) = "ged-file not found"
            lMs(11) = "ged-file not defined"
            lMs(12) = "Created at "
            lMs(13) = " - " & sPgmName & " version: " & PgmVers
            lMs(14) = " for output"
            lMs(15) = "Storage location of ini-file"
            lMs(16) = " Reading ged-file"
            lMs(17) = " Scan of data"
            lMs(18) = " Person ""%1"" from FAM ""%2"" missing in file"
            lMs(19) = "!CharSet is ""%1"". Only ASCII, ANSEL, ANSI + UTF-8 allowed."
            lMs(20) = "!1st line of ged-file must start with ""0 HEAD"""
            lMs(21) = "You have selected for SOUR Type ""Embedded""," & vbCrLf &
                            "but data records were found." & vbCrLf &
                            "Please correct your definitions and restart again."
            lMs(22) = " Analysis completed"
            lMs(23) = " Start Scan"
            lMs(24) = "Program message"
            lMs(25) = "Due to missing license no analysis possible"
            lMs(26) = "This version will no longer run"
            lMs(27) = "Please look for a new version"
            lMs(28) = "Lines read: "
            lMs(29) = "Records found: "
            lMs(30) = "Records selected: "
            lMs(31) = "Record Ids replaced by text"
            lMs(32) = "read for output"
            lMs(33) = "not licensed"
            lMs(34) = "Author: "
            lMs(35) = "Created on %1 with %2 from %3"
            lMs(36) = "<br>based on data from ""%1"""
            lMs(37) = "List with %1 entries in ""%2"""
            lMs(38) = vbCrLf & "File couldn't be opened."
            lMs(39) = "Open log-file"
            lMs(40) = "<b>Selection criteria:</b>"
            lMs(41) = ""
            lMs(42) = "The data have been changed !" & vbCrLf & "Should the data be stored now ?"
            lMs(43) = "Data storage ussd-Datei"
            lMs(44) = ""
            lMs(45) = "// Selection definition for """ & sPgmName & """, Version " & PgmVers
            lMs(46) = "// Created by "
            lMs(47) = "// Don't change the file manually - was created by """ & sPgmName & """"
            lMs(48) = "File saved"
            lMs(49) = "File loaded"
            lMs(50) = "Base: ""%1"" from %2"
            lMs(51) = ""
            lMs(52) = ""
            ' English help document name, used in the same slot as the German PDF name.
            lMs(53) = "SourPerson_e.pdf"
            lMs(54) = " not found"
            lMs(55) = "Scheme method %1:"
            ' =================================================================================
            '   File Dialog
            ' ---------------------------------------------------------------------------------
            lFd(0) = "Data files (*.ged)|*.ged"
            lFd(1) = ""
            sTxt = "TITL - from SOUR record" & vbCrLf &
                    "TEXT -from SOUR record + SOUR sub-tag DATA.TEXT" & vbCrLf &
                    "NOTE -from SOUR record + SOUR sub-tag NOTE" & vbCrLf &
                    "PUBL - from SOUR record" & vbCrLf &
                    "AUTH - from SOUR record" & vbCrLf &
                    "DATA.AGNC - from SOUR record" & vbCrLf &
                    "DATA.NOTE - from SOUR record" & vbCrLf &
                    "REPO.ADDR - from REPO record" & vbCrLf &
                    "REPO.NAME - from REPO record" & vbCrLf &
                    "REPO.NOTE - from REPO record + REPO sub-tag NOTE"
            lFd(2) = sTxt
            lFd(3) = "TITL - from SOUR xxx" & vbCrLf &
                    "TEXT - from SOUR sub-tag TEXT" & vbCrLf &
                    "NOTE - from SOUR sub-tag NOTE"
            lFd(4) = "ussd-files (*.ussd)|*.ussd"
            ' English version of the method prompt, split into four lines in the same way as the
            ' German one.
            lMe(0) = "Please%nselect%nmethod%nabove".Replace("%n", vbCrLf)
        End If

    End Sub
#End Region

End Class
