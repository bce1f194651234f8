Partial Public Class frmSourPerson
  Inherits System.Windows.Forms.Form

  Private Sub GetIndiRec()

    Dim iIB, iB As Integer
    Dim sTag As String = "", sDat As String = ""
    Dim asLvlPhac(,) As String = {{"", "", "", ""}, {"", "", "", ""}}

    If iRecI = iMaxI Then
      iMaxI += 2000
      ReDim Preserve sDaI(bI, iMaxI)
    End If

    'Init Merkmale Satz
    For iIB = 0 To bI
      sDaI(iIB, iRecI) = ""
    Next
    sDaI(0, iRecI) = xRef

    iBuff = aBuff.Count

    iB = 0

    Do While iB < iBuff

      SplitTagMerkmal(sTag, sDat, aBuff(iB).ToString, True)

      ' Bürgerort: the first level-1 line that fits the scheme of method nudPlacBue
      If sDaI(6, iRecI) = "" AndAlso sTag.StartsWith("1 ") Then sDaI(6, iRecI) = GetPlacBue(sTag, sDat, iB)

      Select Case sTag

        Case "1 NAME"
          ' "Given /Surname/": the surname stands between the slashes
          iIB = sDat.IndexOf("/")
          If iIB < 0 Then
            sDaI(1, iRecI) &= "¤"
            sDaI(2, iRecI) &= "¤" & sDat
          Else
            sDaI(1, iRecI) &= "¤" & sDat.Substring(iIB + 1).Split("/"c)(0).Trim
            sDaI(2, iRecI) &= "¤" & sDat.Substring(0, iIB).Trim
          End If

        Case "1 SEX"
          sDaI(3, iRecI) &= "¤" & sDat

        Case "1 RELI"
          sDaI(4, iRecI) &= "¤" & sDat

        Case "1 NOTE"
          sDaI(5, iRecI) &= "¤" & sDat

        Case "2 NOTE", "3 NOTE", "4 NOTE"
          If Not chkPersNoteLvl1.Checked Then sDaI(5, iRecI) &= "¤" & sDat

        Case "1 BIRT", "1 CHR", "1 DEAT", "1 BURI"
          GetSubLvlBCDBM("2"c, Array.IndexOf({"1 BIRT", "1 CHR", "1 DEAT", "1 BURI"}, sTag), iB, asLvlPhac)

        Case "1 FAMS"
          sDaI(16, iRecI) &= "¤" & sDat

        Case "1 SOUR"
          If rdbIndi.Checked Then GetSubLvlSour(sTag, sDat, iB, sDaI(13, iRecI), sDaI(14, iRecI), sDaI(15, iRecI))

        Case "2 SOUR", "3 SOUR", "4 SOUR"
          If rdbIndi.Checked AndAlso rdbLvlAll.Checked Then GetSubLvlSour(sTag, sDat, iB, sDaI(13, iRecI), sDaI(14, iRecI), sDaI(15, iRecI))

        Case "1 CHAN", "1 _CREAT"
          SkipSubLvl("2"c, iB)

      End Select
      iB += 1
    Loop

    ' Birth, else christening; death, else burial
    sDaI(7, iRecI) = If(asLvlPhac(0, 0) <> "", asLvlPhac(0, 0), asLvlPhac(0, 1))
    sDaI(8, iRecI) = If(asLvlPhac(1, 0) <> "", asLvlPhac(1, 0), asLvlPhac(1, 1))
    sDaI(9, iRecI) = If(asLvlPhac(0, 2) <> "", asLvlPhac(0, 2), asLvlPhac(0, 3))
    sDaI(10, iRecI) = If(asLvlPhac(1, 2) <> "", asLvlPhac(1, 2), asLvlPhac(1, 3))
  End Sub

  ''' <summary>
  ''' The first PLAC (row 0) and DATE (row 1) below the event at iB into column iEv Mod 4 of
  ''' asLvlPhac: 0 BIRT, 1 CHR, 2 DEAT, 3 BURI; MARR (4) takes column 0. iB is taken by value, so the
  ''' caller's loop still reads the SOUR and NOTE lines below the event.
  ''' </summary>
  Private Sub GetSubLvlBCDBM(cLvl As Char, iEv As Integer, ByVal iB As Integer, ByRef asLvlPhac(,) As String)

    Dim sTag As String = "", sDat As String = ""

    Do While iB < iBuff - 1 AndAlso cLvl <= aBuff(iB + 1).ToString.Chars(0)
      iB += 1
      SplitTagMerkmal(sTag, sDat, aBuff(iB).ToString, True)
      If sTag = cLvl & " PLAC" AndAlso asLvlPhac(0, iEv Mod 4) = "" AndAlso BuildPlac(sDat) <> "" Then asLvlPhac(0, iEv Mod 4) = "¤" & BuildPlac(sDat)
      If sTag = cLvl & " DATE" AndAlso asLvlPhac(1, iEv Mod 4) = "" Then asLvlPhac(1, iEv Mod 4) = GetDatNum(sDat)
    Loop

  End Sub

  ''' <summary>
  ''' A GEDCOM date as "¤yyyymmdd", 00 for a missing day or month; each year closes a date, so a
  ''' range (BET .. AND, FROM .. TO) gives both ends. Without a year "".
  ''' </summary>
  Private Function GetDatNum(sDat As String) As String

    Dim sRet As String = "", sD As String = "00", sM As String = "00"
    Dim asW() As String = sDat.ToUpper.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
    Dim iM As Integer

    For iX As Integer = 0 To asW.Length - 1
      iM = Array.IndexOf(sMonG, asW(iX))
      If iM > -1 Then
        sM = bMonG(iM).ToString("00")
      ElseIf IsNumeric(asW(iX)) AndAlso iX < asW.Length - 1 AndAlso Array.IndexOf(sMonG, asW(iX + 1)) > -1 Then
        sD = CInt(asW(iX)).ToString("00")
      ElseIf IsNumeric(asW(iX).Split("/"c)(0)) Then
        ' "1699/00" counts as 1699
        sRet &= "¤" & CInt(asW(iX).Split("/"c)(0)).ToString("0000") & sM & sD
        sD = "00" : sM = "00"
      End If
    Next

    Return sRet
  End Function

  ''' <summary>
  ''' The Bürgerort of the level-1 line at iB by the scheme of method nudPlacBue (lMe(1) to lMe(5))
  ''' with the text txtPlacBue, as "¤place"; "" where the line does not fit.
  ''' </summary>
  Private Function GetPlacBue(sTag As String, sDat As String, iB As Integer) As String

    Dim sTx As String = txtPlacBue.Text.ToUpper, sT As String = "", sD As String = ""
    Dim sPlac As String = "", boType As Boolean = False

    Do While iB < iBuff - 1 AndAlso "2"c <= aBuff(iB + 1).ToString.Chars(0)
      iB += 1
      SplitTagMerkmal(sT, sD, aBuff(iB).ToString, True)
      If sT = "2 PLAC" Then sPlac = sD
      If sT = "2 TYPE" Then boType = (sD.ToUpper = sTx)
    Loop

    Select Case nudPlacBue.Value
      Case 1 ' 1 text xxx
        sPlac = IIf(sTag.ToUpper = "1 " & sTx, sDat, "")
      Case 2 ' 1 text, 2 PLAC xxx
        sPlac = IIf(sTag.ToUpper = "1 " & sTx, sPlac, "")
      Case 3 ' 1 EVEN text, 2 PLAC xxx
        sPlac = IIf(sTag = "1 EVEN" AndAlso sDat.ToUpper = sTx, sPlac, "")
      Case 4 ' 1 EVEN xxx, 2 TYPE text
        sPlac = IIf(sTag = "1 EVEN" AndAlso boType, sDat, "")
      Case 5 ' 1 EVEN, 2 TYPE text, 2 PLAC xxx
        sPlac = IIf(sTag = "1 EVEN" AndAlso boType, sPlac, "")
      Case Else
        sPlac = ""
    End Select

    sPlac = BuildPlac(sPlac)
    Return If(sPlac = "", "", "¤" & sPlac)
  End Function

  Private Sub GetSubLvlSourF(sTag As String, sDat As String, ByRef iB As Integer)
    'eine SOUR der Familie in sDaF 5 (Id bzw. Text), 6 (TEXT) und 7 (NOTE)
    GetSubLvlSour(sTag, sDat, iB, sDaF(5, iRecF), sDaF(6, iRecF), sDaF(7, iRecF))
  End Sub

  ''' <summary>
  ''' One SOUR citation at iB: the SOUR record id or, embedded, the SOUR text into sSou, the TEXT
  ''' lines below it (TEXT, DATA.TEXT) into sText and the NOTEs directly below it into sNote, each
  ''' with "¤" before. iB is left on the citation's last line.
  ''' </summary>
  Private Sub GetSubLvlSour(sTag As String, sDat As String, ByRef iB As Integer,
                            ByRef sSou As String, ByRef sText As String, ByRef sNote As String)

    Dim cLvl As Char = Chr(Asc(sTag.Chars(0)) + 1)
    Dim sT As String = "", sD As String = ""

    sSou &= "¤" & sDat
    Do While iB < iBuff - 1 AndAlso cLvl <= aBuff(iB + 1).ToString.Chars(0)
      iB += 1
      SplitTagMerkmal(sT, sD, aBuff(iB).ToString, True)
      If sT.EndsWith(" TEXT") Then sText &= "¤" & sD
      If sT = cLvl & " NOTE" Then sNote &= "¤" & sD
    Loop

  End Sub

  ''' <summary>
  ''' One SOUR record into row iRecS of sDaS (0 xRef, 1 TITL, 2 TEXT and DATA.TEXT, 3 NOTE, 4 PUBL,
  ''' 5 AUTH, 6 DATA.AGNC, 7 DATA.NOTE, 8 REPO ids) and its text for the list into aSourId and
  ''' aSourDat, NOTE and REPO ids between the sPhN and sPhR markers.
  ''' </summary>
  Private Sub GetSourRec()

    Dim iIB, iB, iCol As Integer
    Dim sTag As String = "", sDat As String = "", sKey As String = "", sPar As String = ""
    Dim sOut As String = ""

    If iRecS = iMaxS Then
      iMaxS += 2000
      ReDim Preserve sDaS(bS, iMaxS)
    End If

    For iIB = 0 To bS
      sDaS(iIB, iRecS) = ""
    Next
    sDaS(0, iRecS) = xRef

    iBuff = aBuff.Count

    For iB = 1 To iBuff - 1
      SplitTagMerkmal(sTag, sDat, aBuff(iB).ToString, True)

      ' Key as in sSourTag: "TITL" on level 1, "DATA.AGNC" below a level-1 DATA
      If sTag.StartsWith("1 ") Then
        sPar = sTag.Substring(2)
        sKey = sPar
      Else
        sKey = sPar & "." & sTag.Substring(2)
      End If
      If sKey = "DATA.TEXT" Then sKey = "TEXT"
      iCol = Array.IndexOf(sSourTag, sKey)
      If iCol > 7 Then iCol = -1
      If sKey = "REPO" Then iCol = 8

      If iCol > 0 Then
        sDaS(iCol, iRecS) &= "¤" & sDat
        If sDat.StartsWith("@") AndAlso sKey.EndsWith("NOTE") Then sDat = sPhN & sDat & sPhN
        If sDat.StartsWith("@") AndAlso iCol = 8 Then sDat = sPhR & sDat & sPhR
        sOut &= ", " & IIf(iCol = 1, "", sKey & ": ") & sDat
      End If
    Next

    aSourId.Add(xRef)
    aSourDat.Add(If(sOut = "", "", sOut.Substring(2)))
  End Sub

  ''' <summary>
  ''' One REPO record into row iRecR of sDaR (0 xRef, 1 NAME, 2 ADDR with its sub-lines joined by
  ''' ", ", 3 NOTE) and its text into aRepoId and aRepoDat, NOTE ids between sPhN markers.
  ''' </summary>
  Private Sub GetRepoRec()

    Dim iIB, iB As Integer
    Dim sTag As String = "", sDat As String = "", sPar As String = ""
    Dim sOut As String = ""

    If iRecR = iMaxR Then
      iMaxR += 2000
      ReDim Preserve sDaR(bR, iMaxR)
    End If

    For iIB = 0 To bR
      sDaR(iIB, iRecR) = ""
    Next
    sDaR(0, iRecR) = xRef

    iBuff = aBuff.Count

    For iB = 1 To iBuff - 1
      SplitTagMerkmal(sTag, sDat, aBuff(iB).ToString, True)
      If sTag.StartsWith("1 ") Then sPar = sTag
      If sDat = "" Then Continue For

      If sTag = "1 NAME" Then
        sDaR(1, iRecR) &= "¤" & sDat
        sOut &= ", " & sDat
      ElseIf sTag = "1 ADDR" Then
        sDaR(2, iRecR) &= "¤" & sDat
        sOut &= ", " & sDat
      ElseIf sPar = "1 ADDR" AndAlso sTag.StartsWith("2 ") Then
        sDaR(2, iRecR) &= IIf(sDaR(2, iRecR) = "", "¤", ", ") & sDat
        sOut &= ", " & sDat
      ElseIf sTag = "1 NOTE" Then
        sDaR(3, iRecR) &= "¤" & sDat
        sOut &= ", NOTE: " & IIf(sDat.StartsWith("@"), sPhN & sDat & sPhN, sDat)
      End If
    Next

    aRepoId.Add(xRef)
    aRepoDat.Add(If(sOut = "", "", sOut.Substring(2)))
  End Sub

  ''' <summary>
  ''' Sorts the INDI ids into aIdIso with their rows in iIndi for FindIndexOf, then gives HUSB and
  ''' WIFE of each family its marriage place and date (sDaI 11, 12); in FAM mode also the sources
  ''' and the id of each family that ScanFamRec kept (sDaI 13 to 15, 17).
  ''' </summary>
  Private Sub TransferFam2Indi()

    Dim asId(iRecI - 1) As String, aiIx(iRecI - 1) As Integer
    Dim aFamSel As ArrayList = ReduceMulti2One(aIdF)
    Dim iFa, iX As Integer

    For iX = 0 To iRecI - 1
      asId(iX) = sDaI(0, iX)
      aiIx(iX) = iX
    Next
    Array.Sort(asId, aiIx)
    aIdIso.Clear()
    aIdIso.AddRange(asId)
    ReDim iIndi(1, Math.Max(0, iRecI - 1))
    For iX = 0 To iRecI - 1
      iIndi(0, iX) = aiIx(iX)
    Next

    For iFa = 0 To iRecF - 1
      For Each sSp As String In {sDaF(1, iFa), sDaF(2, iFa)}
        If sSp = "" Then Continue For
        iX = FindIndexOf(sSp)
        If iX < 0 Then
          oFiLog.WriteLine(InsDat(lMs(18), sSp, sDaF(0, iFa)))
        Else
          sDaI(11, iX) &= sDaF(4, iFa)
          sDaI(12, iX) &= sDaF(3, iFa)
          If rdbFam.Checked AndAlso aFamSel.BinarySearch(sDaF(0, iFa)) > -1 Then
            sDaI(13, iX) &= sDaF(5, iFa)
            sDaI(14, iX) &= sDaF(6, iFa)
            sDaI(15, iX) &= sDaF(7, iFa)
            sDaI(17, iX) &= "¤" & sDaF(0, iFa)
          End If
        End If
      Next
    Next

  End Sub

  ''' <summary>
  ''' Reads the GEDCOM file again for the list: the selected persons (aIdI) into aIndiId and
  ''' aIndiDat, the families in aIdFout into aFamId and aFamDat (the lines below the level-0 line,
  ''' CONT and CONC folded as ReadGedData folds them, joined by "¤"); fills sSrt.
  ''' </summary>
  Private Sub AusReadGedDataIF()

    Dim tx As String, sId As String = "", sDat As String = "", cTyp As Char = "X"c
    Dim aSelI As ArrayList = ReduceMulti2One(aIdI)
    Dim iX, iRw As Integer

    oFiR = FileOpen4Read(sGedFile, boUtf8)
    Do
      tx = oFiR.ReadLine
      If tx IsNot Nothing Then tx = tx.TrimStart
      ' A level-0 line, or the end of the file, closes the record read so far.
      If tx Is Nothing OrElse tx Like "0 [@_A-Z]*" Then
        If cTyp = "I"c Then aIndiId.Add(sId) : aIndiDat.Add(sDat.TrimStart("¤"c))
        If cTyp = "F"c Then aFamId.Add(sId) : aFamDat.Add(sDat.TrimStart("¤"c))
        If tx Is Nothing Then Exit Do
        iX = tx.IndexOf("@ ")
        sId = If(iX < 2, "", tx.Substring(2, iX - 1))
        sDat = ""
        cTyp = "X"c
        If tx Like "0 @*@ INDI*" AndAlso aSelI.BinarySearch(sId) > -1 Then cTyp = "I"c
        If tx Like "0 @*@ FAM*" AndAlso aIdFout.BinarySearch(sId) > -1 Then cTyp = "F"c
      ElseIf tx Like "# [@_A-Z]*" Then
        If tx.IndexOf(" CONT") = 1 Then tx = tx.Replace(" CONT", " CONC, ")
        If tx.IndexOf(" CONC") = 1 Then
          sDat &= tx.Substring(6)
        Else
          sDat &= "¤" & tx
        End If
      End If
    Loop
    oFiR.Close()

    ' 0 index into aIndiId, 1 surname, 2 given name, 3 sort date, 4 families for the list
    ' aIndiId and aIdIor (the rows of sDaI) both follow the file's order
    ReDim sSrt(4, iP)
    iRw = -1
    For iX = 0 To iP
      iRw = aIdIor.IndexOf(aIndiId(iX), iRw + 1)
      sSrt(0, iX) = iX
      sSrt(1, iX) = sDaI(1, iRw).TrimStart("¤"c).Split("¤"c)(0)
      sSrt(2, iX) = sDaI(2, iRw).TrimStart("¤"c).Split("¤"c)(0)
      sSrt(3, iX) = sDaI({8, 10, 12}(Math.Max(0, cmbOutSortDate.SelectedIndex)), iRw).TrimStart("¤"c).Split("¤"c)(0)
      sSrt(4, iX) = ""
      For Each sF As String In (sDaI(16, iRw) & sDaI(17, iRw)).Split("¤"c)
        If sF <> "" AndAlso aIdFout.BinarySearch(sF) > -1 AndAlso Not (sSrt(4, iX) & "¤").Contains("¤" & sF & "¤") Then sSrt(4, iX) &= "¤" & sF
      Next
    Next

    WriteScrnLog(aIndiId.Count.ToString("#,##0") & " INDI, " & aFamId.Count.ToString("#,##0") & " FAM " & lMs(32))
  End Sub

End Class
