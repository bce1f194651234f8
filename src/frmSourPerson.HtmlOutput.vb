' Turns genealogy records in GEDCOM-style lines into an HTML report and checks the input file
' header. AusPrep_RecI and AusPrep_RecF split a person record or a list of family records into the
' shared line buffer aBuff. They walk it with the shared pointer iB and its end iBuff, sorting
' level-1 tags into blocks, while AusGetSubLvl and AusGetSubLvlSour recurse through the deeper
' levels. Output follows a fixed order: AusKopfzeilen opens oFiOut and writes head and styles,
' AusColLin writes the rows, and AusFusszeilen writes the footer and the selection table and then
' closes the file. ReadHeaderData checks the input file's first line and its header data.
Imports System.IO
Imports System.Net
Imports OFB.Logging, OFB.Translation, OFB.Base, OFB.EvGedcom

Partial Public Class frmSourPerson
    Inherits Form

#Region "Write HTML Output"

    ''' <summary>
    ''' Builds the HTML fragment for one person from a record whose lines are joined by "¤". Each
    ''' level-1 tag is sorted into its own block; its deeper lines are rendered and consumed by
    ''' AusGetSubLvl, which moves iB forward by reference. The loop's own iB += 1 then lands on the
    ''' next line not yet used. Result order: name with sex and religion, then birth, christening,
    ''' death and burial each on a new line, then sources and notes, then other tags and families.
    ''' </summary>
    Private Function AusPrep_RecI(sRec As String) As String

        ' antwortet mit Index Person String
        ' beinhaltet bereits allgemeine Namen, Daten, ... und Kopf zu spez. Daten
        ' benutzt globale Variablen in EvGedcom
        ' benutzt globale Variablen in frmSourPerson
        Dim sT1 As String = "" ' Tag 1 - wird immer mit Vorgänger vewechselt 
        Dim sP1 As String = "" ' Parameter für Tag 1
        Dim sNam As String ' NAME
        Dim sBir As String ' BIRTH
        Dim sCha As String ' CHRISTENING
        Dim sDea As String ' DEATH
        Dim sBur As String ' BURIAL
        Dim sNot1 As String ' Person übergreifende NOTE
        Dim sSou As String ' Person übergreifende SOUR
        Dim sAll As String ' Alle anderen Infos außer FAM
        Dim sFam As String ' Familiensätze

        ' Initialisierungen
        sNam = "" : sBir = "" : sCha = "" : sDea = "" : sBur = ""     ' Einzelinfos
        sNot1 = "" : sSou = "" : sAll = "" : sFam = ""                ' übergreifende 
        ' aBuff, iB and iBuff are shared with the sub-level functions, so they must be reset and
        ' filled before the loop starts.
        aBuff.Clear() : iB = 0 ' Pufferzeiger auf 0

        ' Record indiziert aufbereiten 
        aBuff.AddRange(sRec.Split("¤"c))
        ' The sub-level functions stop at iBuff, so it must be set only after the buffer is
        ' filled.
        iBuff = aBuff.Count
        Do While iB < iBuff
            ' After this call sT1 holds the level and tag (for example "1 NAME") and sP1 holds the
            ' value; the Select below reads both.
            SplitTagMerkmal(sT1, sP1, aBuff(iB).ToString, False)

            ' Cases carry the level prefix, so a tag matches here only at level 1; the same tag at
            ' a deeper level is handled inside AusGetSubLvl.
            Select Case sT1

                Case "1 NAME"
                    sNam &= sTg1O & "NAME: " & sPan & HtmText(sP1)
                    sNam &= AusGetSubLvl("2"c, iB)

                Case "1 BIRT"
                    sBir &= sTg1O & "BIRT: " & sPan & HtmText(sP1) & AusGetSubLvl("2"c, iB)

                Case "1 CHR"
                    sCha &= sTg1O & "CHR: " & sPan & HtmText(sP1) & AusGetSubLvl("2"c, iB)

                Case "1 DEAT"
                    sDea &= sTg1O & "DEAT: " & sPan & HtmText(sP1) & AusGetSubLvl("2"c, iB)

                Case "1 BURI"
                    sBur &= sTg1O & "BURI: " & sPan & HtmText(sP1) & AusGetSubLvl("2"c, iB)

                Case "1 SEX"
                    ' SEX and RELI are appended to the name block, so they appear next to the name
                    ' and not on a line of their own.
                    sNam &= sTg1 & "SEX: " & sPan & HtmText(sP1) & AusGetSubLvl("2"c, iB)

                Case "1 RELI"
                    sNam &= sTg1 & "RELI: " & sPan & HtmText(sP1) & AusGetSubLvl("2"c, iB)

                Case "1 FAMS"
                    sFam &= sTg1O & "FAMS: " & sPan & HtmText(sP1) & AusGetSubLvl("2"c, iB)

                Case "1 FAMC"
                    ' sT1 is only a temporary here, since the next SplitTagMerkmal overwrites it.
                    ' The FAMC text is built in every case so that its sub-levels are consumed,
                    ' but it is kept only when boFamc is set, and then placed before any families
                    ' already collected.
                    sT1 = sTg1O & "FAMC: " & sPan & HtmText(sP1) & AusGetSubLvl("2"c, iB)
                    If boFamc Then sFam = sT1 & sFam

                Case "1 NOTE"
                    ' A value starting with "@" is a pointer; it is replaced by the resolved note
                    ' text before encoding.
                    If sP1.StartsWith("@") Then sP1 = NoteId2Text(sP1)
                    sT1 = sTgN1 & "NOTE: " & sPan & HtmText(sP1) & AusGetSubLvl("2"c, iB)
                    ' The note is always rendered so its sub-level lines are consumed and iB stays
                    ' aligned; boOutNote1 decides only whether it is kept.
                    If boOutNote1 Then sNot1 &= sT1

                Case "1 SOUR"
                    If sP1.StartsWith("@") Then sP1 = SourId2Text(sP1)
                    ' Sources use AusGetSubLvlSour, which drops OBJE, QUAY and nested SOUR lines
                    ' below the source.
                    sSou &= sTgS1 & "SOUR: " & sPan & HtmText(sP1) & AusGetSubLvlSour("2"c, iB)

                Case Else
                    ' andere Tags
                    If boOutAll Then
                        ' With boOutAll or the "suppress" option, every tag is shown except those
                        ' in aSkipTag. BinarySearch finds an entry reliably only if aSkipTag is
                        ' sorted. A skipped tag still has its sub-levels skipped so the pointer
                        ' moves past them.
                        If aSkipTag.BinarySearch(sT1.Substring(2)) > -1 Then
                            SkipSubLvl("2"c, iB)
                        Else
                            sAll &= sTg1 & HtmText(sT1.Substring(2)) & ": " & sPan & HtmText(sP1) & AusGetSubLvl("2"c, iB)
                        End If
                    ElseIf rdbTagOutSup.Checked Then
                        If aSkipTag.BinarySearch(sT1.Substring(2)) > -1 Then
                            SkipSubLvl("2"c, iB)
                        Else
                            sAll &= sTg1 & HtmText(sT1.Substring(2)) & ": " & sPan & HtmText(sP1) & AusGetSubLvl("2"c, iB)
                        End If
                    ElseIf aOut1.IndexOf(sT1.Substring(2)) > -1 Then
                        sAll &= sTg1 & HtmText(sT1.Substring(2)) & ": " & sPan & HtmText(sP1) & AusGetSubLvl("2"c, iB)
                    Else
                        SkipSubLvl("2"c, iB)
                    End If

            End Select
            iB += 1
        Loop

        ' Leading ";" characters are stripped from each block so a block that starts a new line
        ' after sBr does not begin with a separator.
        sT1 = sNam.TrimStart(";"c)
        If sBir.Length > 0 Then sT1 &= sBr & sBir.TrimStart(";"c)
        If sCha.Length > 0 Then sT1 &= sBr & sCha.TrimStart(";"c)
        If sDea.Length > 0 Then sT1 &= sBr & sDea.TrimStart(";"c)
        If sBur.Length > 0 Then sT1 &= sBr & sBur.TrimStart(";"c)
        ' Sources and notes follow directly, with no line break before them.
        sT1 &= sSou & sNot1

        ' Families go after the other tags. If the combined block begins with ";", it starts a new
        ' line with the ";" removed; otherwise it continues inline.
        sAll &= sFam
        If sAll.StartsWith(";"c) Then
            sT1 &= sBr & sAll.TrimStart(";"c)
        Else
            sT1 &= sAll
        End If

        ' Removes a ",", ";" or "<br>" placed directly after a closing ": </span>". This happens,
        ' for example, when a label's value is empty and a fragment that starts with a separator
        ' follows it.
        Return sT1.Replace(": </span>,", ": </span>").Replace(": </span>;", ": </span>").Replace(": </span><br>", ": </span>")

    End Function

    Private Function AusPrep_RecF(sFamIdx As String) As String

        ' antwortet mit formatiertem Index Fam
        ' benutzt globale Variablen in EvGedcom
        Dim sT1 As String ' komplette Aufbereitung
        Dim sMa1 As String ' Hochzeit
        Dim sSou As String ' Ehe übergreifende Quelle
        Dim sNot As String ' Ehe übergreifende Note
        Dim sN As String ' einzelne Note
        Dim sAll As String ' Alle anderen Infos
        Dim sT As String ' Tag
        Dim sP As String ' Parameter
        Dim sId As String ' Familien Id
        Dim i As Integer ' Laufvariable
        Dim iP As Integer ' Pointer Id

        ' Initialisierungen
        sT1 = "" ' Rückgabe
        ' Leading separators are trimmed first so the split does not produce an empty first id.
        Dim asFid() As String = sFamIdx.TrimStart("¤"c).Split("¤"c) ' Familien Id splitten

        ' alle Familien zur Person
        For i = 0 To asFid.Length - 1
            ' Per-family pieces are reset for each id, while sT1 keeps growing across all
            ' families.
            sP = "" : sMa1 = "" : sSou = "" : sNot = "" : sAll = ""
            ' The buffer is shared with the sub-level functions, so each family record replaces
            ' the previous one.
            aBuff.Clear() : iB = 0 ' Pufferzeiger auf 0

            iP = aFamId.IndexOf(asFid(i)) ' Pointer zu Familie
            ' An id not found in aFamId adds nothing to the output.
            If iP > -1 Then ' sollte immer der Fall sein
                aBuff.AddRange(aFamDat(iP).Split("¤"c)) ' Satz splitten
                sId = aFamId(iP)
                iBuff = aBuff.Count

                Do While iB < iBuff
                    SplitTagMerkmal(sT, sP, aBuff(iB).ToString, False)

                    Select Case sT
                        Case "1 MARR"
                            sMa1 &= sTg1 & "MARR: " & sPan & HtmText(sP) & AusGetSubLvl("2"c, iB)

                        Case "1 DIV"
                            sMa1 &= sTg1 & "DIV: " & sPan & HtmText(sP) & AusGetSubLvl("2"c, iB)

                        Case "1 NOTE"
                            If sP.StartsWith("@") Then sP = NoteId2Text(sP)
                            sN = sTgN1 & "NOTE: " & sPan & HtmText(sP) & AusGetSubLvl("2"c, iB)
                            ' Family-level notes are controlled by boOutNote2; person-level notes
                            ' use boOutNote1.
                            If boOutNote2 Then sNot &= sN

                        Case "1 SOUR"
                            If sP.StartsWith("@") Then sP = SourId2Text(sP)
                            sSou &= sTgS1 & "SOUR: " & sPan & HtmText(sP) & AusGetSubLvlSour("2"c, iB)

                        Case Else
                            ' andere Tags
                            If boOutAll Then
                                If aSkipTag.BinarySearch(sT.Substring(2)) > -1 Then
                                    SkipSubLvl("2"c, iB)
                                Else
                                    sAll &= sTg1 & HtmText(sT.Substring(2)) & ": " & sPan & HtmText(sP) & AusGetSubLvl("2"c, iB)
                                End If
                            ElseIf rdbTagOutSup.Checked Then
                                If aSkipTag.BinarySearch(sT.Substring(2)) > -1 Then
                                    SkipSubLvl("2"c, iB)
                                Else
                                    sAll &= sTg1 & HtmText(sT.Substring(2)) & ": " & sPan & HtmText(sP) & AusGetSubLvl("2"c, iB)
                                End If
                            ElseIf aOut1.IndexOf(sT.Substring(2)) > -1 Then
                                sAll &= sTg1 & HtmText(sT.Substring(2)) & ": " & sPan & HtmText(sP) & AusGetSubLvl("2"c, iB)
                            Else
                                SkipSubLvl("2"c, iB)
                            End If
                    End Select
                    iB += 1
                Loop

                sT1 &= sFamTit & HtmText(sId)
                If sMa1.Length > 0 Then sT1 &= sMa1
                sT1 &= sSou & sNot

                ' Same rule as for persons: a block starting with ";" moves to a new line without
                ' the ";".
                If sAll.StartsWith(";"c) Then
                    sT1 &= sBr & sAll.TrimStart(";"c)
                Else
                    sT1 &= sAll
                End If
            End If
        Next i

        Return sT1.Replace(": </span>,", ": </span>").Replace(": </span>;", ": </span>").Replace(": </span><br>", ": </span>")
    End Function

    ''' <summary>
    ''' Renders and consumes all lines below the current line whose level digit is cLvl or deeper,
    ''' calling itself for each further level, and leaves iB on the last line consumed. Example with
    ''' lines "1 BIRT", "2 DATE", "2 PLAC", "3 MAP", "1 DEAT" and a call with "2" at iB = 0: it
    ''' reads indices 1 and 2, the nested call with "3" reads index 3, and it returns with iB = 3,
    ''' so the caller continues at "1 DEAT".
    ''' </summary>
    Private Function AusGetSubLvl(cLvl As Char, ByRef iB As Integer) As String

        ' setzt alle Untergeordneten Ebenen zusammen
        ' benutzt globale Variablen 
        ' benutzt Funktionen in EvGedcom 
        Dim sT1 As String = "" ' Tag 1   - Trennung nach Datei Typen Tags 
        Dim sP1 As String = "" ' Daten 1 - Trennung nach Datei Typen Tags 
        Dim sFus As String = "" ' Quelle Daten
        Dim sAll As String = "" ' Alle anderen Untergeordneten
        Dim sN1 As String ' Note
        Dim cLvlS As Char ' neuer Level

        ' The child level is the next character: "2" gives "3".
        cLvlS = Chr(1 + Asc(cLvl))

        ' iB < iBuff - 1 keeps iB + 1 inside the buffer. Levels are compared by their first
        ' character, so the loop stops at the first line that is shallower than cLvl.
        Do While iB < iBuff - 1 AndAlso cLvl <= aBuff(iB + 1).ToString.Chars(0)
            iB += 1
            SplitTagMerkmal(sT1, sP1, aBuff(iB).ToString, False)

            Select Case sT1
                Case cLvl & " DATE"
                    ' Runs of blanks in the date are collapsed; an empty date shows no label, but
                    ' its sub-levels are still consumed.
                    sP1 = RemMultBlank(sP1.Trim)
                    If sP1.Length > 0 Then sFus &= (sTg2 & "D: " & sPan & HtmText(sP1))
                    sFus &= AusGetSubLvl(cLvlS, iB)

                Case cLvl & " PLAC"
                    ' The place text is rebuilt by BuildPlac before encoding; an empty result is
                    ' omitted.
                    sP1 = BuildPlac(sP1)
                    If sP1.Length > 0 Then sFus &= (sTg2 & "P: " & sPan & HtmText(sP1))
                    sFus &= AusGetSubLvl(cLvlS, iB)

                Case cLvl & " NOTE"
                    If sP1.StartsWith("@") Then sP1 = NoteId2Text(sP1)
                    sN1 = sTgN2 & "NOTE: " & sPan & HtmText(sP1) & AusGetSubLvl(cLvlS, iB)
                    ' Notes below events follow boOutNote1, while notes below sources in
                    ' AusGetSubLvlSour follow boOutNote2.
                    If boOutNote1 Then sFus &= sN1

                Case cLvl & " SOUR"
                    If sP1.StartsWith("@") Then sP1 = SourId2Text(sP1)
                    sFus &= (sTgS2 & "SOUR: " & sPan & HtmText(sP1) & AusGetSubLvlSour(cLvlS, iB))

                Case cLvl & " TYPE"
                    ' TYPE is put in front of what sFus already holds, so it comes before date and
                    ' place even when it appears after them in the record. It starts no nested
                    ' call.
                    If sP1.Length > 0 Then sFus = (sTg2 & "TYPE: " & sPan & HtmText(sP1) & sFus)

                Case Else
                    ' andere Tags
                    If boOutAll Then
                        If aSkipTag.BinarySearch(sT1.Substring(2)) > -1 Then
                            SkipSubLvl(cLvlS, iB)
                        Else
                            sAll &= sTg2 & HtmText(sT1.Substring(2)) & ": " & sPan & HtmText(sP1) & AusGetSubLvl(cLvlS, iB)
                        End If
                    ElseIf rdbTagOutSup.Checked Then
                        If aSkipTag.BinarySearch(sT1.Substring(2)) > -1 Then
                            SkipSubLvl(cLvlS, iB)
                        Else
                            sAll &= sTg2 & HtmText(sT1.Substring(2)) & ": " & sPan & HtmText(sP1) & AusGetSubLvl(cLvlS, iB)
                        End If
                    ElseIf aOut2.IndexOf(sT1.Substring(2)) > -1 Then
                        sAll &= sTg2 & HtmText(sT1.Substring(2)) & ": " & sPan & HtmText(sP1) & AusGetSubLvl(cLvlS, iB)
                    Else
                        SkipSubLvl(cLvlS, iB)
                    End If
            End Select
        Loop

        ' Dates, places, notes, sources and type come first, followed by all other sub-tags.
        Return sFus & sAll
    End Function

    ''' <summary>
    ''' Same walk as AusGetSubLvl, but for lines below a source. OBJE, QUAY and nested SOUR are
    ''' dropped together with their subtrees. Notes are resolved and kept only when boOutNote2 is
    ''' set. Every other tag is shown without the aSkipTag, aOut1 or aOut2 filters, and its own
    ''' sub-levels go through AusGetSubLvl.
    ''' </summary>
    Private Function AusGetSubLvlSour(cLvl As Char, ByRef iB As Integer) As String

        ' setzt alle Untergeordneten Ebenen zusammen
        ' benutzt globale Variablen 
        ' benutzt Funktionen in EvGedcom 
        Dim sT1 As String = "" ' Tag 1   - Trennung nach Datei Typen Tags 
        Dim sP1 As String = "" ' Daten 1 - Trennung nach Datei Typen Tags 
        Dim sFus As String = "" ' Quelle Daten
        Dim sAll As String = "" ' Alle anderen Untergeordneten
        Dim sN1 As String ' Note
        Dim cLvlS As Char ' neuer Level

        cLvlS = Chr(1 + Asc(cLvl))

        Do While iB < iBuff - 1 AndAlso cLvl <= aBuff(iB + 1).ToString.Chars(0)
            iB += 1
            SplitTagMerkmal(sT1, sP1, aBuff(iB).ToString, False)

            Select Case sT1
                Case cLvl & " OBJE", cLvl & " QUAY", cLvl & " SOUR"
                    SkipSubLvl(cLvlS, iB)
                Case cLvl & " NOTE"
                    If sP1.StartsWith("@") Then sP1 = NoteId2Text(sP1)
                    sN1 = sTgN2 & "NOTE: " & sPan & HtmText(sP1) & AusGetSubLvl(cLvlS, iB)
                    If boOutNote2 Then sFus &= sN1
                Case Else
                    ' andere Tags
                    sAll &= sTg2 & HtmText(sT1.Substring(2)) & ": " & sPan & HtmText(sP1) & AusGetSubLvl(cLvlS, iB)
            End Select
        Loop

        ' zurückzugeben
        Return sFus & sAll

    End Function

    ''' <summary>
    ''' HtmlEncode turns characters such as &lt;, &gt; and &amp; into entities, so record values
    ''' appear as text and not as markup.
    ''' </summary>
    Private Shared Function HtmText(sTxt As String) As String
        ' wandelt Dateiwerte in HTML-Text um
        Return WebUtility.HtmlEncode(sTxt)
    End Function

    ''' <summary>
    ''' boLinCo flips on each call, so rows alternate between the sTrCol row start and a plain
    ''' "&lt;tr&gt;"; sTxt must already contain the row's cells.
    ''' </summary>
    Private Sub AusColLin(sTxt As String)
        ' schreibt in Bearbeitungs- und Stilistik-Abhängig eine Tabellen-Zeile und wechselt die Hintergrundfarbe 
        oFiOut.WriteLine(IIf(boLinCo, sTrCol, "<tr>") & sTxt & "</tr>")
        boLinCo = Not boLinCo
    End Sub

    ''' <summary>
    ''' Writes a one-row table with three cells: base settings, person filters (with places and
    ''' dates), and output options. Labels are taken from the form's control captions. oFiOut must
    ''' still be open, which is why AusFusszeilen calls this before closing the file.
    ''' </summary>
    Private Sub AusSelKriterien()
        ' Ausgabe der Auswahl-Kriterien

        Dim sTxt As String ' Zusammenstellung der Text-Ausgabe
        Dim sSin As String ' Trennstring Doppelpunkt
        Dim sSmi As String ' Trennstring Minus: ――
        Dim i As Integer ' Laufindex

        ' Initialisierungen 
        sSin = ": &nbsp; " : sSmi = " - &nbsp; "
        sTxt = lMs(40)

        ' Header/TOP Tabellen Start 
        sTxt &= ("<table" & sBorder & "><tr><td>")

        ' Tab Basis 
        sTxt &= ("<b>" & tabBase.Text & "</b>")
        ' Each group has two options, so the caption of the unchecked one is shown whenever the
        ' first is not checked.
        sTxt &= (sBr & grpRecord.Text & sSin & IIf(rdbIndi.Checked, rdbIndi.Text, rdbFam.Text))
        sTxt &= (sBr & grpType.Text & sSin & IIf(rdbRecord.Checked, rdbRecord.Text, rdbEmbed.Text))
        sTxt &= (sBr & grpLevel.Text & sSin & IIf(rdbLvl1.Checked, rdbLvl1.Text, rdbLvlAll.Text))

        ' Tab Quelle
        i = grpSourSrch.Text.IndexOf(" -")
        ' The caption is cut at its first " -" if that comes after position 0: "Source - search"
        ' gives "Source".
        sTxt &= sBr & If(i > 0, grpSourSrch.Text.Substring(0, i), grpSourSrch.Text) & ":"
        ' bSourSelAnz is the number of source criteria in use; a value of 3 writes the tag and
        ' text pairs 1 to 3.
        If bSourSelAnz > 0 Then sTxt &= sBr & cmbTag1.Text & sSmi & ChrW(34) & txtSour1.Text & ChrW(34)
        If bSourSelAnz > 1 Then sTxt &= sBr & cmbTag2.Text & sSmi & ChrW(34) & txtSour2.Text & ChrW(34)
        If bSourSelAnz > 2 Then sTxt &= sBr & cmbTag3.Text & sSmi & ChrW(34) & txtSour3.Text & ChrW(34)
        If bSourSelAnz > 3 Then sTxt &= sBr & cmbTag4.Text & sSmi & ChrW(34) & txtSour4.Text & ChrW(34)
        If bSourSelAnz > 4 Then sTxt &= sBr & cmbTag5.Text & sSmi & ChrW(34) & txtSour5.Text & ChrW(34)
        If bSourSelAnz > 5 Then sTxt &= sBr & cmbTag6.Text & sSmi & ChrW(34) & txtSour6.Text & ChrW(34)
        oFiOut.WriteLine(sTxt & "</td>")

        ' Tab Personen
        sTxt = "<td>&nbsp; &nbsp;</td><td>"
        sTxt &= ("<b>" & tabPerson.Text & "</b>")
        sTxt &= ("<br>" & grpPerson.Text)
        If txtPersSN.Text.Length > 0 Then sTxt &= (sBr & lblPersSN.Text & sSin & txtPersSN.Text)
        If txtPersGN.Text.Length > 0 Then sTxt &= (sBr & lblPersGN.Text & sSin & txtPersGN.Text)
        If txtPersSex.Text.Length > 0 Then sTxt &= (sBr & lblPersSex.Text & sSin & txtPersSex.Text)
        If txtPersRel.Text.Length > 0 Then sTxt &= (sBr & lblPersRel.Text & sSin & txtPersRel.Text)
        If txtPersNote.Text.Length > 0 Then sTxt &= (sBr & lblPersNote.Text & sSin & txtPersNote.Text)

        ' Orte 
        If boPlac Then
            sTxt &= sBr & grpPlac.Text & sSin

            Dim sP As String = "" ' Place-Events
            If chkPlacBir.Checked Then sP &= ", " & chkPlacBir.Text
            If chkPlacDea.Checked Then sP &= ", " & chkPlacDea.Text
            If chkPlacMar.Checked Then sP &= ", " & chkPlacMar.Text
            If chkPlacBue.Checked Then
                ' If this is the only place option, its ", " is cut off below; otherwise it starts
                ' a new indented line. Example: birth and this option give "Birth<br> &nbsp; …".
                sP &= (IIf(sP = "", ", ", "<br> &nbsp; ") & chkPlacBue.Text)
                sP &= (sSmi & lblPlacBue.Text & " " & nudPlacBue.Text & ", " & "text: " & ChrW(34) & txtPlacBue.Text & ChrW(34))
            End If
            ' Removes the leading ", ": birth and death checked give ", Birth, Death", which
            ' becomes "Birth, Death".
            If sP <> "" Then sP = sP.Substring(2)
            sTxt &= (sP & sBr)

            i = lblPlac.Text.IndexOf(" -")
            sTxt &= (If(i > 0, lblPlac.Text.Substring(0, i), lblPlac.Text) & sSin & ChrW(34) & txtPlac.Text & ChrW(34))
        End If

        ' Datumsbereich 
        If boPersSel(6) Then
            sTxt &= (sBr & grpDate.Text & sSin)

            Dim sP As String = ""
            If chkDateBir.Checked Then sP &= (", " & chkDateBir.Text)
            If chkDateDea.Checked Then sP &= (", " & chkDateDea.Text)
            If chkDateMar.Checked Then sP &= (", " & chkDateMar.Text)
            If sP <> "" Then sP = sP.Substring(2)
            sTxt &= (sP & sBr & lblDate.Text & sSin & txtDate1.Text)
            ' The second date is optional; when present, the range is shown as first - second.
            If txtDate2.Text <> "" Then sTxt &= (" - " & txtDate2.Text)
        End If

        ' Header/TOP Tabellen-Anteile 
        oFiOut.WriteLine(sTxt & "</td>")

        ' Tab Ausgabe 
        sTxt = ("<td>&nbsp; &nbsp;</td><td>")
        sTxt &= ("<b>" & tabOutput.Text & "</b>")
        sTxt &= ("<br>" & grpOutOpt.Text)
        If chkOutFam.Checked Then sTxt &= (sBr & chkOutFam.Text)
        If chkTagOut.Checked Then
            ' Drops the colon, leaving " &nbsp; ".
            sTxt &= (sBr & chkTagOut.Text & sSin.Substring(1))
            If rdbTagOutSup.Checked Then
                sTxt &= rdbTagOutSup.Text
                ' The group caption is shown only up to its " -".
                If txtOutTagSup.Text.Length > 0 Then sTxt &= ("<br> &nbsp;" & grpOutTagSup.Text.Substring(0, grpOutTagSup.Text.IndexOf(" -")) & sSin & txtOutTagSup.Text)
            Else
                sTxt &= rdbTagOutSel.Text
                If txtLvl1.Text.Length > 0 Then sTxt &= ("<br> &nbsp;" & grpOutLvl1.Text.Substring(0, grpOutLvl1.Text.IndexOf(" -")) & sSin & txtLvl1.Text)
                If txtLvl2.Text.Length > 0 Then sTxt &= ("<br> &nbsp;" & grpOutLvl2.Text.Substring(0, grpOutLvl2.Text.IndexOf(" -")) & sSin & txtLvl2.Text)
            End If
        End If
        oFiOut.WriteLine(sTxt & "</td></tr></table>")

    End Sub

    ''' <summary>
    ''' Opens sPersFile for overwriting as UTF-8, then writes the doctype, title, meta charset and
    ''' two style sheets, one for screen and one for print. It ends by opening the body and a
    ''' centered div and writing an h1 with the "top" anchor. It must run before any rows are
    ''' written.
    ''' </summary>
    Private Sub AusKopfzeilen()
        ' Ausgabe der Kopfzeilen

        Dim boErr As Boolean ' Schleifen-Kontrolle
        ' Rows hold the sizes for body and td, h1, and h2; columns are chosen by the reduction
        ' level bRd. Print styles use column bRd + 1, one step smaller: with bRd = 1, the body is
        ' 9pt on screen and 8.25pt in print.
        Dim das(,) As String = New String(,) {{"9.75", "9", "8.25", "6.75", "6"},
                                              {"14.75", "12.75", "11.25", "9.75", "9"},
                                              {"12.75", "12", "9.75", "9", "8.25"}} ' Schrift-Größen für verschiedenen Ausgabe
        Dim bRd As Byte ' Rudimentär-Detailierungsgrad

        ' Math.Max raises a negative spinner value to 0 before it is used as a column index.
        bRd = CByte(Math.Max(0, nudOutRedPx.Value))

        ' HTML-File wegschreiben 
        Do
            ' The flag is cleared on each attempt; the loop repeats until the file opens or the
            ' user cancels.
            boErr = False
            Try ' Datei-Objekt instanzieren 
                oFiOut = New StreamWriter(sPersFile, False, System.Text.Encoding.UTF8)
            Catch ex As Exception
                ' On Cancel the VB End statement stops the whole application at once; Retry tries
                ' to open the file again.
                If MessageBox.Show(InsDat(lMs(6), "KopfZeilen", sPersFile, "", "") & ex.Message & lMs(7) & lMs(5), lMs(8), MessageBoxButtons.RetryCancel,
                    MessageBoxIcon.Error) = DialogResult.Cancel Then
                    End
                Else
                    boErr = True
                End If
            End Try
        Loop While boErr

        ' Header 
        oFiOut.WriteLine("<!DOCTYPE HTML Public ""-//W3C//DTD HTML 4.01 Transitional//EN"">")
        oFiOut.WriteLine("<html><head><title>" & txtNameTitl.Text & "</title>")
        oFiOut.WriteLine("<meta http-equiv=" & ChrW(34) & "content-type" & ChrW(34) & " content=" & ChrW(34) & "text/html; charset=UTF-8" & ChrW(34) & ">")

        ' Header Style-Sheeting 
        oFiOut.WriteLine("<style type=" & ChrW(34) & "text/css" & ChrW(34) & ">")
        oFiOut.WriteLine("body  { font-size:" & das(0, bRd) & "pt; font-family:Microsoft Sans Serif, Garamond, Serif; }")
        oFiOut.WriteLine("h1    { font-size:" & das(1, bRd) & "pt; font-family:Microsoft Sans Serif, Garamond, Serif; }")
        oFiOut.WriteLine("h2    { font-size:" & das(2, bRd) & "pt; font-family:Microsoft Sans Serif, Garamond, Serif; }")
        oFiOut.WriteLine("td    { font-size:" & das(0, bRd) & "pt; vertical-align:top; overflow:hidden; }")
        oFiOut.WriteLine("table { table-layout:fixed; border-spacing:0px }")
        oFiOut.WriteLine(".lzt  { font-size:4pt; }")
        oFiOut.WriteLine(".tg1  { color:gray; font-style:italic; font-weight:bold; }")
        oFiOut.WriteLine(".tg2  { color:gray; font-style:italic; }")
        oFiOut.WriteLine(".tgn  { color:Turquoise; font-style:italic; font-weight:bold; }")
        oFiOut.WriteLine(".tgs  { color:magenta; font-style:italic; font-weight:bold; }")
        oFiOut.WriteLine("</style>")

        ' Header ausdrucks-freundliches Style-Sheeting 
        oFiOut.WriteLine("<style type=" & ChrW(34) & "text/css" & ChrW(34) & " media=" & ChrW(34) & "print" & ChrW(34) & ">")
        ' The print sheet changes only the sizes and the tag emphasis; fonts come from the screen
        ' sheet.
        oFiOut.WriteLine("body  { font-size:" & das(0, bRd + 1) & "pt; }")
        oFiOut.WriteLine("h1    { font-size:" & das(1, bRd + 1) & "pt; }")
        oFiOut.WriteLine("h2    { font-size:" & das(2, bRd + 1) & "pt; }")
        oFiOut.WriteLine("td    { font-size:" & das(0, bRd + 1) & "pt; vertical-align:top; overflow:hidden; }")
        oFiOut.WriteLine(".lzt  { font-size:3pt; }")
        oFiOut.WriteLine(".tg1  { color:gray; font-style:italic; font-weight:bold; }")
        oFiOut.WriteLine(".tg2  { color:gray; font-style:italic; }")
        oFiOut.WriteLine(".tgn  { color:Turquoise; font-style:italic; }")
        oFiOut.WriteLine(".tgs  { color:magenta; font-style:italic; }")
        oFiOut.WriteLine("</style>")

        ' Gesamtstruktur zurück-setzen 
        oFiOut.WriteLine("</head><body><div align=" & ChrW(34) & "center" & ChrW(34) & ">")

        ' Titelzeile 
        oFiOut.WriteLine("<h1><a name=" & ChrW(34) & "top" & ChrW(34) & "></a>" & txtNameTitl.Text & "</h1>")
        oFiOut.WriteLine("")

    End Sub

    ''' <summary>
    ''' Writes a rule, a version comment, the "bot" anchor, the part of the form title after its
    ''' separator, the date and credits line, and the input file name. It then writes the selection
    ''' table, ends the HTML and closes oFiOut. It must be the last output call.
    ''' </summary>
    Private Sub AusFusszeilen()
        ' Ausgabe der Fußzeilen

        Dim sF As String ' Laufvariable
        Dim iP As Integer ' Position Trenner im Titel

        ' Fusszeile Kopf, Link 
        iP = Text.IndexOf("  -  ")
        ' The rule is drawn 4 units thick and 80% wide.
        oFiOut.WriteLine("<hr size=" & ChrW(34) & "4" & ChrW(34) & " width=" & ChrW(34) & "80%" & ChrW(34) & ">")
        oFiOut.WriteLine("<!-- V: " & PgmVers & " -->")
        oFiOut.WriteLine("<div align=" & ChrW(34) & "center" & ChrW(34) & "><a name=" & ChrW(34) & "bot" & ChrW(34) & "></a>")
        oFiOut.WriteLine(lMs(34) & "<b>" & Me.Text.Substring(iP + 5) & "</b>")
        oFiOut.WriteLine("<p><span style=" & ChrW(34) & "font-size:xx-small; font-style:italic; line-height:95%" & ChrW(34) & ">")

        ' Fusszeile Datum 
        sF = Date.Now.Day.ToString.PadLeft(2, "0"c) & "." & Date.Now.Month.ToString.PadLeft(2, "0"c) & "." & Date.Now.Year

        ' Fusszeile Kritik, Autor 
        oFiOut.WriteLine(InsDat(lMs(35), sF, "<a href=" & ChrW(34) & sHomeP & "gedcom" & ChrW(34) & " target=" & ChrW(34) & "_blank" & ChrW(34) & ">" & sPgmName & "</a> &copy; V: " & PgmVers, "Max Mustermann", ""))

        ' Fusszeile GedcomDatei 
        oFiOut.WriteLine(InsDat(lMs(36), Path.GetFileName(sGedFile), "", "", "") & "</span></p></div>")

        ' Ausgabe der Selektions-Kriterien
        AusSelKriterien()

        ' end of page
        oFiOut.WriteLine("</body></html>")

        ' Datei-Objekt schließen
        oFiOut.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Returns True when the selected input file fails the header checks. The file's first line
    ''' must start with "0 HEAD"; otherwise a message is shown and the check stops. After that,
    ''' GetHeadData reads the header again from the path, and the code reacts to the iP value that
    ''' comes back.
    ''' </summary>
    Private Function ReadHeaderData() As Boolean

        ' Bearbeitet den auswählten Datei-Kopf
        ' benutzt globale Variablen in EvGedcom
        Dim sR As String ' Rückgabe-String
        Dim errFlag As Boolean ' Fehlerflag
        Dim sLn As String ' eingelesene Zeile
        Dim iP As Integer ' Parameterposition

        ' Kopf Event-Art auswerten 
        sR = ""
        ' iP starts at 9, the value treated below as an error, so the check passes only if
        ' GetHeadData changes it.
        errFlag = False : sLn = "" : iP = 9
        ' Only the first line is read, using the system default encoding.
        oFiRead = New StreamReader(txtGedDatei.Text, System.Text.Encoding.Default)
        sLn = oFiRead.ReadLine
        If sLn Is Nothing Then
            errFlag = True
        ElseIf Not sLn.StartsWith("0 HEAD") Then
            errFlag = True
        End If

        If errFlag Then
            WriteTss(lMs(20))
            oFiRead.Close()
        Else
            ' Detail-Daten auswerten und in Datei schreiben 
            oFiRead.Close()
            GetHeadData(txtGedDatei.Text, iP, sR, sLn)

            ' Kopfdaten auswerten
            If iP = 3 Then
                ' Gedcom-Version 
                iP = 1 ' GEDCOM 5.0 
            ElseIf iP = 9 Then
                ' Character-Set 
                WriteTss(InsDat(lMs(19), sR, "[" & lMs(9) & sComChar & lMs(10) & "]"))
                errFlag = True
                ' Refresh repaints the form so the status message is visible at once.
                Refresh()
            ElseIf iP = 0 Then
                ' BOM-UTF-8
                If Not boUtf8 Then boUtf8 = True
            End If
        End If

        ' ergebnis zurückliefern
        Return errFlag
    End Function

    ''' <summary>
    ''' Writes each message to the log file and to the status line; oFiLog must be open before this
    ''' is called.
    ''' </summary>
    Private Sub WriteScrnLog(sTxt As String)
        ' schreibt die evt. übergebenen Texte in log-Datei und auf den Bildschirm

        oFiLog.WriteLine(sTxt)
        WriteTss(sTxt)
    End Sub

End Class
