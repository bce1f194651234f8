' Reads GEDCOM-style records from the line buffer aBuff into row arrays, filters families, notes,
' repositories and sources against the user's selected search criteria, and writes the chosen
' persons as an HTML list. FindRtyp resets the buffer to a record's first line and classifies it;
' GetFamRec parses family lines into sDaF, while the Scan routines count matched criteria per
' record and keep a record only when every selected criterion matched. The filters feed each other
' through shared id lists: note matches (aIdNS, aIdND, aIdNR) are read by the source and
' repository scans, aIdR by the source scan, and aIdS by the family scan. ModId2TextSour inlines
' note and repository text into source texts, and AusSourPerson prepares, sorts and writes the
' person list.
Imports System.IO

Partial Public Class frmSourPerson
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Fills one row of sDaF for the family record buffered in aBuff, with column 0 holding the
  ''' record id, 1 and 2 the HUSB and WIFE values, and 3 and 4 the marriage values. iRecF is read
  ''' but not advanced here.
  ''' </summary>
  Private Sub GetFamRec()

    Dim iIB, iB As Integer
    Dim sTag As String = "", sDat As String = ""
    Dim asLvlPhac(,) As String = {{""}, {""}}

    ' The row array grows in steps of 2000 once the current row reaches the allocated bound;
    ' Preserve keeps the rows already filled.
    If iRecF = iMaxF Then
      iMaxF += 2000
      ReDim Preserve sDaF(bF, iMaxF)
    End If

    'Init Merkmale Satz
    For iIB = 0 To bF
      sDaF(iIB, iRecF) = ""
    Next
    sDaF(0, iRecF) = xRef

    ' iBuff is refreshed because SkipSubLvl and the loop bound both rely on it matching the
    ' buffer.
    iBuff = aBuff.Count

    iB = 0

    Do While iB < iBuff

      SplitTagMerkmal(sTag, sDat, aBuff(iB).ToString, True)

      Select Case sTag

        Case "1 HUSB"

          sDaF(1, iRecF) = sDat

        Case "1 WIFE"

          sDaF(2, iRecF) = sDat

        Case "1 MARR"
          ' GetSubLvlBCDBM receives iB by reference, so the loop continues after the marriage
          ' sub-lines it consumed.
          GetSubLvlBCDBM("2"c, 4, iB, asLvlPhac)   'Merkmale Heirat: Marriage Cial/Date/Place/Map

        Case "1 SOUR"
          GetSubLvlSourF(sTag, sDat, iB)

        ' Deeper SOUR lines are only collected when the all-levels option is chosen; otherwise
        ' they fall through and are passed over one line at a time.
        Case "2 SOUR", "3 SOUR", "4 SOUR"

          If rdbLvlAll.Checked = True Then 'Option: alle Level erfassen
            GetSubLvlSourF(sTag, sDat, iB)
          End If

        ' Change and creation blocks are skipped whole, so their nested lines never reach the
        ' Select.
        Case "1 CHAN", "1 _CREAT"
          SkipSubLvl("2"c, iB)

      End Select
      iB += 1
    Loop

    ' asLvlPhac starts as two rows of "", so a family without MARR gets empty columns 3 and 4
    ' rather than values left from an earlier row.
    sDaF(4, iRecF) = asLvlPhac(0, 0)
    sDaF(3, iRecF) = asLvlPhac(1, 0)
  End Sub

  ''' <summary>
  ''' Keeps a family id in aIdF only when the number of matched criteria equals the number selected,
  ''' so criteria are combined with AND; with nothing selected bCc is 0 and every family is kept.
  ''' Columns 5 and 7 may hold a reference list starting with sR instead of text, matched against
  ''' aIdS and aIdNS, which must already be filled.
  ''' </summary>
  Private Sub ScanFamRec()
    'Prüft den Satz Familie, ermittelt Quellen und speichert idF

    Dim iB, iC As Integer
    Dim bCc As Byte

    'Anz Auswahlen ermitteln
    bCc = 0
    For iB = 1 To 3
      bCc += IIf(boTagSel(iB), 1, 0)
    Next

    For iB = 0 To iRecF - 1

      iC = 0

      If boTagSel(1) = True Then
        If sDaF(5, iB) <> "" Then
          If sDaF(5, iB).StartsWith(sR) Then
            ' Separators at both ends are trimmed before splitting, so the outer ends yield no
            ' empty ids; one listed id found in aIdS is enough for a match.
            Dim asSo() As String = sDaF(5, iB).Trim("¤"c).Split("¤"c)
            For i = 0 To asSo.Length - 1
              If aIdS.IndexOf(asSo(i)) >= 0 Then
                iC += 1
                Exit For
              End If
            Next
          Else
            iC += IIf(CheckSourText(1, sDaF(5, iB)), 1, 0)
          End If
        End If
      End If

      If boTagSel(2) = True Then
        If sDaF(6, iB) <> "" Then
          iC += IIf(CheckSourText(2, sDaF(6, iB)), 1, 0)
        End If
      End If

      If boTagSel(3) = True Then
        If sDaF(7, iB) <> "" Then
          If sDaF(7, iB).StartsWith(sR) Then
            Dim asSo() As String = sDaF(7, iB).Trim("¤"c).Split("¤"c)
            For i = 0 To asSo.Length - 1
              If aIdNS.IndexOf(asSo(i)) >= 0 Then
                iC += 1
                Exit For
              End If
            Next
          Else
            iC += IIf(CheckSourText(3, sDaF(7, iB)), 1, 0)
          End If
        End If
      End If

      ' Example: with criteria 1 and 3 selected bCc is 2; a family whose source list hits aIdS but
      ' whose column 7 text fails the check reaches iC = 1 and is dropped.
      If iC = bCc Then
        aIdF.Add(sDaF(0, iB))
      End If

    Next
  End Sub

  ''' <summary>
  ''' aIdIso must be sorted for BinarySearch; any negative result means not found and becomes -1,
  ''' otherwise the matching entry of row 0 of iIndi is returned.
  ''' </summary>
  Public Function FindIndexOf(ByVal value As String) As Integer
    'returns index of bez. value or -1 > not found

    Dim iFnd As Integer = aIdIso.BinarySearch(value)

    If iFnd > -1 Then Return iIndi(0, iFnd)
    Return -1

  End Function

  ''' <summary>
  ''' Only the first buffered line of the note is read. The text after "@ NOTE " is stored in the
  ''' parallel lists aNoteId/aNoteDat, then tested against criteria 3, 7, 10 and 20; the note id
  ''' joins every list whose criterion matches, and iFndN counts the note once if any matched.
  ''' </summary>
  Private Sub ScanNoteRec()

    Dim iB As Integer = aBuff(0).ToString.IndexOf("@ NOTE ")
    Dim sNoteTxt As String = ""

    If iB > -1 Then

      sData = aBuff(0).ToString.Substring(iB + 7)

      aNoteId.Add(xRef)
      aNoteDat.Add(sData)

      ' The "¤" prefix is added only for the checks; the stored note text has none.
      sData = "¤" & sData

      If CheckSourText(3, sData) Then
        aIdNS.Add(xRef)
        sNoteTxt = xRef
      End If

      If CheckSourText(7, sData) Then
        aIdND.Add(xRef)
        sNoteTxt = xRef
      End If

      If CheckSourText(10, sData) Then
        aIdNR.Add(xRef)
        sNoteTxt = xRef
      End If

      If CheckSourText(20, sData) Then
        aIdNI.Add(xRef)
        sNoteTxt = xRef
      End If

      If sNoteTxt = xRef Then
        iFndN += 1
      End If

    End If
  End Sub

  ''' <summary>
  ''' Same AND scheme as ScanFamRec for repositories with criteria 8, 9 and 10; a reference list in
  ''' column 3 matches when one id is among the notes collected in aIdNR.
  ''' </summary>
  Private Sub ScanRepoRec()
    'Prüft den Satz REPO, ermittelt Quellen und speichert idR

    Dim iB, iC As Integer
    Dim bCc As Byte

    'Anz Auswahlen ermitteln
    bCc = IIf(boTagSel(8), 1, 0) + IIf(boTagSel(9), 1, 0) + IIf(boTagSel(10), 1, 0)

    For iB = 0 To iRecR - 1

      iC = 0

      'Suchtext finden, wenn erfordert
      If boTagSel(8) = True Then

        If sDaR(1, iB) <> "" Then
          iC += IIf(CheckSourText(8, sDaR(1, iB)), 1, 0)
        End If
      End If

      If boTagSel(9) = True Then
        If sDaR(2, iB) <> "" Then
          iC += IIf(CheckSourText(9, sDaR(2, iB)), 1, 0)
        End If
      End If

      If boTagSel(10) = True Then

        If sDaR(3, iB) <> "" Then

          If sDaR(3, iB).StartsWith(sR) Then

            Dim asSo() As String = sDaR(3, iB).Trim("¤"c).Split("¤"c)

            For i As Integer = 0 To asSo.Length - 1
              If aIdNR.IndexOf(asSo(i)) >= 0 Then
                iC += 1
                Exit For
              End If
            Next

          Else
            iC += IIf(CheckSourText(10, sDaR(3, iB)), 1, 0)
          End If
        End If
      End If

      'Repo in Array eintragen
      If iC = bCc Then
        aIdR.Add(sDaR(0, iB))
      End If

    Next
  End Sub

  ''' <summary>
  ''' Counts criteria 1 to 7 plus the repository filter when boRep is set. Column 3 references are
  ''' matched against aIdNS, column 7 against aIdND and column 8 against aIdR, so the note and
  ''' repository scans have to run first.
  ''' </summary>
  Private Sub ScanSourRec()
    'Prüft den Satz Quelle und speichert idS

    Dim iB, iC As Integer
    Dim bCc As Byte

    'Anz Auswahlen ermitteln
    For iB = 1 To 7
      bCc += IIf(boTagSel(iB), 1, 0)
    Next
    If boRep Then bCc += 1

    For iB = 0 To iRecS - 1

      iC = 0

      If boTagSel(1) = True Then
        If sDaS(1, iB) <> "" Then
          iC += IIf(CheckSourText(1, sDaS(1, iB)), 1, 0)
        End If
      End If

      If boTagSel(2) = True Then
        If sDaS(2, iB) <> "" Then
          iC += IIf(CheckSourText(2, sDaS(2, iB)), 1, 0)
        End If
      End If

      If boTagSel(3) = True Then
        If sDaS(3, iB) <> "" Then

          If sDaS(3, iB).StartsWith(sR) Then
            Dim asSo() As String = sDaS(3, iB).Trim("¤"c).Split("¤"c)
            For i = 0 To asSo.Length - 1
              If aIdNS.IndexOf(asSo(i)) >= 0 Then
                iC += 1
                Exit For
              End If
            Next
          Else
            iC += IIf(CheckSourText(3, sDaS(3, iB)), 1, 0)
          End If

        End If
      End If

      If boTagSel(4) = True Then
        If sDaS(4, iB) <> "" Then
          iC += IIf(CheckSourText(4, sDaS(4, iB)), 1, 0)
        End If
      End If

      If boTagSel(5) = True Then
        If sDaS(5, iB) <> "" Then
          iC += IIf(CheckSourText(5, sDaS(5, iB)), 1, 0)
        End If
      End If

      If boTagSel(6) = True Then
        If sDaS(6, iB) <> "" Then
          iC += IIf(CheckSourText(6, sDaS(6, iB)), 1, 0)
        End If
      End If

      If boTagSel(7) = True Then
        If sDaS(7, iB) <> "" Then
          If sDaS(7, iB).StartsWith(sR) Then
            Dim asSo() As String = sDaS(7, iB).Trim("¤"c).Split("¤"c)
            For i = 0 To asSo.Length - 1
              If aIdND.IndexOf(asSo(i)) >= 0 Then
                iC += 1
                Exit For
              End If
            Next
          Else
            iC += IIf(CheckSourText(7, sDaS(7, iB)), 1, 0)
          End If
        End If
      End If

      'neu (160431)
      If boRep AndAlso sDaS(8, iB) <> "" Then
        If sDaS(8, iB).StartsWith(sR) Then  'Repo gefunden
          Dim asSo() As String = sDaS(8, iB).Trim("¤"c).Split("¤"c)
          For i = 0 To asSo.Length - 1
            If aIdR.IndexOf(asSo(i)) >= 0 Then
              iC += 1 : Exit For
            End If
          Next
        End If
      End If

      If iC = bCc Then
        aIdS.Add(sDaS(0, iB))
      End If

    Next
  End Sub

  ''' <summary>
  ''' Example: AddTag("1"c, "BIRT", "1900") gives ", &lt;span class=""tg1""&gt;BIRT: " followed by
  ''' sPan and "1900"; with an empty tag only the separator and data remain.
  ''' </summary>
  Private Function AddTag(cTyp As Char, sTag As String, sDat As String, Optional sSep As String = ", ") As String
    'returns Text with coloured tags; if sTag = "" > without tag typ 'cTyp' and smaller separator sSep

    If sTag.Length > 0 Then
      Return sSep & "<span class=""tg" & cTyp & """>" & sTag & ": " & sPan & sDat
    Else
      Return sSep & sDat
    End If

  End Function

  ''' <summary>
  ''' Resets aBuff to hold just the first record line sFrst with iBuff = 1, then classifies it by
  ''' its level-0 pattern; the trailer line carries no id, so it is tested by prefix.
  ''' </summary>
  Private Function FindRtyp() As Char
    'find RecTyp 
    '     I = Record is Individual, F = Family, S = Source, N = Note, R = Repository, T = Trailer
    '     X = Fehler
    'is a mess but it will work ...

    aBuff.Clear()
    aBuff.Add(sFrst)
    iBuff = 1

    If sFrst Like "0 @*@ INDI*" Then : Return "I"c
    ElseIf sFrst Like "0 @*@ FAM*" Then : Return "F"c
    ElseIf sFrst Like "0 @*@ SOUR*" Then : Return "S"c
    ElseIf sFrst Like "0 @*@ NOTE*" Then : Return "N"c
    ElseIf sFrst Like "0 @*@ REPO*" Then : Return "R"c
    ElseIf sFrst.StartsWith("0 TRLR") Then : Return "T"c
    End If
    Return "X"c

  End Function

  ''' <summary>
  ''' Advances iB while the next line's level character is at or above cLvl, leaving iB on the last
  ''' sub-line so the caller's own increment lands on the next sibling. Example: at "1 CHAN" with
  ''' following lines "2 DATE", "3 TIME", "1 SOUR", cLvl "2" stops on "3 TIME".
  ''' </summary>
  Private Sub SkipSubLvl(cLvl As Char, ByRef iB As Integer)
    'Alle weiteren Subbausätze überspringen; ruft von außen!

    Do While iB < iBuff - 1 AndAlso cLvl <= aBuff(iB + 1).ToString.Chars(0)
      iB += 1
    Loop

  End Sub

  ''' <summary>
  ''' Looks the id up in the parallel lists aNoteId/aNoteDat and falls back to the id itself when it
  ''' is unknown.
  ''' </summary>
  Private Function NoteId2Text(sId As String) As String
    'ermittelt aus dem Long Text Array anhand der NoteId den dazugehörigen Datatext

    Dim idx As Integer = aNoteId.IndexOf(sId)

    NoteId2Text = sId
    If -1 < idx Then NoteId2Text = aNoteDat(idx)

  End Function

  ''' <summary>
  ''' Same lookup over aSourId/aSourDat, returning the id when no source text exists.
  ''' </summary>
  Private Function SourId2Text(sId As String) As String
    'ermittelt aus dem Long Text Array anhand der Source-Id den dazugehörigen Datatext

    Dim idx As Integer = aSourId.IndexOf(sId)
    SourId2Text = sId
    If -1 < idx Then SourId2Text = aSourDat(idx)

  End Function

  ''' <summary>
  ''' Repository markers are replaced first and note markers second, so note markers brought in with
  ''' repository text are expanded as well. Afterwards all repository ids, texts and rows are
  ''' dropped, so this has to run after ScanSourRec has used aIdR.
  ''' </summary>
  Private Sub ModId2TextSour()
    'ersetzt alle prefixed Ids in der aSourDat durch den Long Text
    ' führt zur Rekursion!!!

    Dim sStaN As String = "€~N€@"
    Dim sEndN As String = "@€~N€"

    Dim sStaR As String = "€~R€@"
    Dim sEndR As String = "@€~R€"

    For i As Integer = 0 To aSourDat.Count - 1
      'suche alle prefixed Ids (REPO) und ersetze sie durch den Text --> ergibt rekursiv den kompletten Text
      aSourDat(i) = InsRecDat(InsRecDat(aSourDat(i).ToString, sStaR, sEndR, "R"c), sStaN, sEndN, "N"c)

    Next

    'Repo nicht mehr zu gebrauchen
    sTxt = lMs(31) : WriteScrnLog(sTxt)
    aIdR.Clear() : aRepoId.Clear() : aRepoDat.Clear()
    ReDim sDaR(bR, 0)

  End Sub


  Private Function InsRecDat(dat As String, t1 As String, t2 As String, cRec As Char)
    'ersetzt NOTE und REPO in der Quelle mit dem zugehörigen Text

    Dim idx, iIb As Integer
    Dim sId, geb, voa, nac As String

    Do While True
      iIb = dat.IndexOf(t1)

      If iIb > -1 Then
        idx = dat.IndexOf(t2)
        sId = dat.Substring(iIb + 4, idx - iIb - 3)
        voa = dat.Substring(0, iIb)
        nac = dat.Substring(idx + 5)
      Else
        Exit Do
      End If

      Select Case cRec
        ' These cases match the "N"c and "R"c passed in by ModId2TextSour.
        Case Chr(&H4E)

          idx = aNoteId.IndexOf(sId)
          If -1 < idx Then
            geb = voa & aNoteDat(idx) & nac
          Else
            geb = voa & sId & nac
          End If

        Case Chr(&H52)

          idx = aRepoId.IndexOf(sId)
          If -1 < idx Then
            geb = voa & aRepoDat(idx) & nac
          Else
            geb = voa & sId & nac
          End If

      End Select

      dat = geb

    Loop

    Return dat

  End Function

  Public Sub AusSourPerson()

    Dim sSzF As String = ""

    ' Any exception from closing the previous writer is ignored so the run continues.
    Try
      oFiOut.Close()
    Catch ex As Exception
    End Try

    ' iP is the last index of the selected persons, so iP + 1 is their count; with none selected
    ' nothing is written.
    iP = aIdI.Count - 1 : If iP < 0 Then Exit Sub

    AusReadGedDataIF()

    AusPrep_Liste()
    AusListe()

    'Pers File Ausgabe
    Dim sZei As String
    Dim dSzF As Double
    dSzF = GetFileSize(sPersFile, "M"c)
    ' Only files of at least 0.5 MB report a size, e.g. 1.234 gives " - (1.2 MB)".
    If dSzF >= 0.5 Then sSzF = " - (" & dSzF.ToString("F1") & " MB)"
    sZei = sPersFile
    BuildShortPath(sZei, 350, tssLabel.Font)
    WriteScrnLog(InsDat(lMs(37), CStr(iP + 1), sZei, "", "") & sSzF)

  End Sub

  ''' <summary>
  ''' Sets the tag filters and separators used while the list is written, then sorts the persons.
  ''' </summary>
  Private Sub AusPrep_Liste()
    'Tag Layout vorbereiten

    aOut1.Clear()
    aOut2.Clear()

    If chkTagOut.Checked Then

      ' The skip list is sorted because the option flags below are decided by BinarySearch; a user
      ' list such as "A;B;" splits into "A" and "B" after trimming the outer semicolons.
      aSkipTag = aSkipTagO.Clone
      If rdbTagOutSup.Checked AndAlso txtOutTagSup.Text.Length > 0 Then
        aSkipTag.AddRange(txtOutTagSup.Text.Trim(";"c).Split(";"c))
      End If
      aSkipTag.Sort()

      boFamc = aSkipTag.BinarySearch("FAMC") < 0              'option FAMC
      boOutNote1 = aSkipTag.BinarySearch("NOTE") < 0          'option Note
      boOutNote2 = boOutNote1

      If rdbTagOutSel.Checked Then 'Option Tag auswählen

        boOutNote1 = chkLvl1Note.Checked                      'Pers Tag Note
        boOutNote2 = chkLvl2Note.Checked                      'Fam Tag Note


        'Vorlage Pers Hauptebene
        aOut1 = aOut1O.Clone()
        If chkLvl1Note.Checked Then aOut1.Add("NOTE")
        If txtLvl1.Text.Length > 0 Then aOut1.AddRange(txtLvl1.Text.Trim(";"c).Split(";"c))
        aOut1 = ReduceMulti2One(aOut1)
        ' In select mode FAMC output follows the level-1 template instead of the skip list;
        ' BinarySearch requires aOut1 to be sorted at this point.
        boFamc = aOut1.BinarySearch("FAMC") > -1              'option FAMC

        'Vorlage Fam oder 2. Ebene
        aOut2 = aOut2O.Clone()
        If chkLvl2Note.Checked Then aOut2.Add("NOTE")
        If txtLvl2.Text.Length > 0 Then aOut2.AddRange(txtLvl2.Text.Trim(";"c).Split(";"c))
        aOut2 = ReduceMulti2One(aOut2)

      End If

      boOutAll = False

    Else
      boFamc = True
      boOutNote1 = True : boOutNote2 = True             'Note immer ausgeben
      aSkipTag = aSkipTagMin.Clone() : aSkipTag.Sort()  'nur die ausgeben
      boOutAll = True

    End If

    'include Tage umformatieren
    If chkNoteNL.Checked OrElse chkLvl1NL.Checked Then
      sTgN1 = sTgN2.Replace(", ", sBr)
    Else
      sTgN1 = sTgN2.Replace(", ", "; ")
    End If

    If chkLvl1NL.Checked Then
      sTg1 = sTg1O.Replace("; ", sBr)
    Else
      sTg1 = sTg1O
    End If

    'Eliminiere Spezielle Zeichen
    sEliSpChar = txtEliSoZei.Text.Replace(" ", "") : iEliSpChar = sEliSpChar.Length

    ' Sorting is done when there are at least two persons (iP > 0).
    If iP > 0 Then AusSortPerson()

  End Sub

  ''' <summary>
  ''' Sort keys 1 and 2 are cleaned of user characters, multiple blanks, umlauts and case for every
  ''' person; key 3 is used unchanged. The combo box chooses key order 1-2-3 or 3-1-2, and row 0
  ''' stays with its person as the index later read by AusListe.
  ''' </summary>
  Private Sub AusSortPerson()

    Dim iC, iD As Integer

    'Ausgabe Sortieren
    For iC = 1 To 2  'mindestens 2 Sortierfelder
      For iD = 0 To iP
        'Sortierstring anpassen
        sSrt(iC, iD) = RemMultBlank(EliSpecChars(sSrt(iC, iD)).Trim)

        'Leere Felder wichtig für Sortierung!!
        If sSrt(iC, iD) = "" Then sSrt(iC, iD) = "_"
        ' Empty keys become "_" before the umlaut conversion and upper-casing.
        sSrt(iC, iD) = Umlaut2Text(sSrt(iC, iD)).ToUpper
      Next
    Next

    'Ausgabe sortieren
    Select Case cmbOutSort.SelectedIndex
      Case 0 : SortString_3Z(sSrt, 0, iP, 1, 2, 3, True)
      Case 1 : SortString_3Z(sSrt, 0, iP, 3, 1, 2, True)
    End Select

  End Sub

  '_____________________ Liste erstellen

  Private Function EliSpecChars(att As String) As String
    'eliminiert Zeichen aus der vom Benutzer vorgegebenen Liste

    If iEliSpChar > 0 AndAlso att.Length > 0 Then
      For i = 0 To iEliSpChar - 1
        att = att.Replace(sEliSpChar(i), "")
      Next
    End If

    Return att
  End Function

  Private Sub AusListe()

    Dim i, ib, imax As Integer
    Dim sCol, sCad, sCade, sThClas, sZeit, sTh, sNb As String
    Dim sBorderF As String

    ' An optional "_border.txt" beside the GEDCOM file supplies its first line as extra attributes
    ' for every table tag.
    sBorderF = Path.GetDirectoryName(sGedFile) & "\_border.txt"

    'Sub Id
    Dim aszTh() As String = {"#", "INDI", ""}
    Dim aiTb() As Integer = {0, 0, 100}

    'imax hier wx Max IndList    

    Dim nR As Integer = CInt(nudOutRedPx.Value)
    ' nR indexes the four-entry width tables below, so the control's value is expected to be 0 to
    ' 3; iRed is the width of the spacer columns.
    Dim iRed As Integer = CInt(5 - System.Math.Max(0, nudOutRedPx.Value))

    sBorder = ""
    If File.Exists(sBorderF) Then
      sBorder = Get1LineIniFile(sBorderF, "", False)
    End If

    'Id Spalte
    aiTb(0) = {25, 22, 20, 18}(nR) + (Math.Max(iP.ToString.Length - 3, 0) * {7, 6, 6, 5}(nR))

    'INDI Spalte
    imax = 5
    For i = 0 To iP
      imax = Math.Max(imax, aIndiId(sSrt(0, i)).Length)
    Next
    ' imax is the longest person id of at least 5 characters; for nR = 0 and an 8-character id the
    ' width is 40 + 3 * 7 = 61 px.
    aiTb(1) = {40, 35, 30, 25}(nR) + (Math.Max(imax - 5, 0) * {7, 6, 6, 5}(nR))

    sNb = IIf(rdbColRe.Checked, " style=""text-align:right""", "")

    ' sTrCol and boLinCo are reset here so every list starts its rows from the same state.
    sTrCol = sTrColO : boLinCo = True

    sCad = "<col width=""" & aiTb(0) & "px"">" : sCade = "<td style=""width:" & aiTb(0) & "px"">" & sLzT   'Col Hd 0

    sTh = "<tr style=""font-weight:bold""><td>" & aszTh(0) & "</td>"

    For i = 1 To 2
      sZeit = IIf(i = 2, "90%", CStr(aiTb(i)) & "px")
      sCad &= "<col width=""" & iRed & "px"">" & "<col width=""" & sZeit & """>"
      sCade &= "<td style=""width:" & iRed & "px"">" & sLzT & "<td style=""width:" & sZeit & """>" & sLzT
      If aszTh(i).Length > 0 Then sTh &= sLsp & "<td>" & aszTh(i) & "</td>" Else sTh &= sLsp & "<td>&nbsp;</td>"
    Next

    ' The header lines are written before the table opens, and the footer follows the closing
    ' tags.
    AusKopfzeilen()

    sCol = "<colgroup>" & sCad & "</colgroup>" : sThClas = "<tr>" & sCade & "</tr>"
    oFiOut.WriteLine("<table" & sNb & " width=""100%""" & sBorder & ">")
    oFiOut.WriteLine(sCol)
    oFiOut.WriteLine(sThClas)            'Colgroup schreiben
    oFiOut.WriteLine(sTh & "</tr>")      'Sub Head sch,reiben

    For i = 0 To iP
      ' ib is the person index carried along in sort row 0, so rows follow the sorted order while
      ' the data comes from aIndiId/aIndiDat.
      ib = sSrt(0, i)

      sCade = "<td>" & CStr(i + 1) & "</td>"

      sCade &= sLsp & "<td>" & aIndiId(ib).Trim("@") & "</td>"

      sCade &= sLsp & "<td>"

      sCade = sCade & "<table" & sNb & " width=""100%""" & sBorder & ">"


      'individual
      sCade &= AusPrep_RecI(aIndiDat(ib))

      'family
      If sSrt(4, i).Length > 0 Then sCade &= AusPrep_RecF(sSrt(4, i))

      ' nudOutLZ adds that many blank lines after each person.
      If nudOutLZ.Value > 0 Then
        sCade &= "</tr><tr><td>"
        For k As Integer = 1 To CInt(nudOutLZ.Value) : sCade &= "<br>&nbsp;" : Next
        sCade &= "</td>"
      End If

      sCade &= "</td>"

      AusColLin(sCade & "</tr></table></tr>")

    Next

    oFiOut.WriteLine("</table></div>") : AusFusszeilen()
  End Sub

End Class
