' Runs one selection pass over a GEDCOM file from this form. It checks the inputs by the colors of
' their controls, resets shared state and builds search patterns, then reads the file record by
' record into the per-type arrays sDaI, sDaF, sDaS and sDaR. After reading, it scans repositories,
' sources, families and individuals in that order, logs the counts and produces output. The
' methods share state through form fields: the flags boFam, boSou, boRep and boNot, the counters
' iRec*, the data arrays sDa* and the id lists aId*. CmdStart_Click fixes the call order:
' PrepSourScan, then ReadGedData, then the scans.
Imports System.IO

Partial Public Class frmSourPerson
    Inherits System.Windows.Forms.Form

    #Region "One click events"

    ''' <summary>
    ''' Disables the three buttons for the run. Every exit path, including Cancel on the log dialog
    ''' and the embedded-source stop, reaches EndOfRun, which enables them again.
    ''' </summary>
    Private Sub CmdStart_Click(sender As Object, e As EventArgs) _
                           Handles cmdStart.Click

        WriteTss("") ' Textstatus löschen
        cmdBrowser.Enabled = False
        cmdNeu.Enabled = False
        cmdEditLog.Enabled = False

        ' IsReady4Start also switches to the tab that holds the faulty input.
        If IsReady4Start() Then
            ' GED-Datei UTF-8N checken und wenn nötig konvertieren
            boUtf8 = CheckAndConvert2Utf8N(txtGedDatei.Text, False)

            ' The run goes ahead only when ReadHeaderData returns False. On True, only the buttons
            ' are enabled again.
            If Not ReadHeaderData() Then

                ' Retries deleting and opening the log until it works; Cancel ends the run before
                ' any data is read.
                Do
                    Try
                        If File.Exists(sLogFile) Then
                            File.Delete(sLogFile)
                        End If
                        oFiLog = FileOpen4Write(sLogFile, True)
                        ' The log opens with the start time and the GED file's path together with
                        ' its last write time.
                        oFiLog.WriteLine(lMs(12) & Now() & lMs(13))
                        oFiLog.WriteLine(InsDat(lMs(50), txtGedDatei.Text, _
                                                File.GetLastWriteTime(txtGedDatei.Text), "", ""))
                        Exit Do
                    Catch ex As Exception
                        Dim iResp As DialogResult
                        iResp = MessageBox.Show(InsDat(lMs(6), lMs(39), sLogFile, "", "") _
                                                & ex.Message & lMs(38) & lMs(5), _
                                                lMs(8), _
                                                MessageBoxButtons.RetryCancel, _
                                                MessageBoxIcon.Error)
                        If iResp = Windows.Forms.DialogResult.Cancel Then
                            ' Leaves before PrepSourScan, so no data is read and no scan state is
                            ' reset.
                            GoTo EndOfRun
                        End If
                    End Try
                Loop

                PrepSourScan() ' Vorbereitung der auszuwertenden SOURces
                ReadGedData()  ' Einlesen & temp. Speicherung der GED-Daadn
                ' If the embedded option is chosen but the file holds level-0 SOUR records, the
                ' run ends with a message before any scan.
                If iRecS > 0 AndAlso rdbEmbed.Checked Then
                    MessageBox.Show(lMs(21), lMs(24), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    oFiLog.Close()
                    GoTo EndOfRun
                End If

                WriteTss(lMs(17)) ' Scanning GED-Data

                ' ScanIndiRec runs last because it matches tag criteria against the id lists aIdS
                ' and aIdNS.
                If boRep Then ScanRepoRec()
                If boSou Then ScanSourRec()
                ' FAM data is passed to individuals whenever boFam is set, even when only marriage
                ' place or date filters asked for it and no family selection runs.
                If boFam Then
                    If rdbFam.Checked Then ScanFamRec()
                    TransferFam2Indi()
                End If
                ScanIndiRec()

                ' The log gets found counts only; the status line below shows found/total, e.g.
                ' "120/4,500 INDI".
                sTxt = lMs(30) & aIdI.Count.ToString("#,##0") & " INDI, " _
                       & aIdF.Count.ToString("#,##0") & " FAM, " _
                       & iFndN.ToString("#,##0") & " NOTE, " _
                       & aIdS.Count.ToString("#,##0") & " SOUR, " _
                       & aIdR.Count.ToString("#,##0") & " REPO"
                oFiLog.WriteLine(sTxt)
                sTxt = lMs(30) & aIdI.Count.ToString("#,##0") & "/" & iRecI.ToString("#,##0") & " INDI, " _
                       & aIdF.Count.ToString("#,##0") & "/" & iRecF.ToString("#,##0") & " FAM, " _
                       & iFndN.ToString("#,##0") & "/" & iRecN.ToString("#,##0") & " NOTE, " _
                       & aIdS.Count.ToString("#,##0") & "/" & iRecS.ToString("#,##0") & " SOUR, " _
                       & aIdR.Count.ToString("#,##0") & "/" & iRecR.ToString("#,##0") & " REPO"
                WriteTss(sTxt)

                ' Output is produced only if at least one individual was selected. Id-to-text
                ' conversion runs only when notes, sources or repositories were found.
                If aIdI.Count > 0 Then
                    If iFndN + aIdS.Count + aIdR.Count > 0 Then
                        ModId2TextSour()
                    End If
                    AusSourPerson()
                End If

                oFiLog.WriteLine(Now() & lMs(22))
                oFiLog.Close()
            End If

            cmdBrowser.Enabled = True
            cmdBrowser.Focus()

        Else
            WriteTss(lMs(4)) ' Start mit vorgaben nicht möglich/Kriterien unvollständig
        End If

EndOfRun:
        cmdBrowser.Enabled = True
        cmdNeu.Enabled = True
        cmdEditLog.Enabled = True

    End Sub

    ''' <summary>
    ''' Each input's validity is read from its color. "Control" or "Window" means valid, and the
    ''' file group's ForeColor must be "Highlight". When both checks fail, tab 0 is selected last
    ''' and stays visible.
    ''' </summary>
    Private Function IsReady4Start() As Boolean
        'Prüfung auf ausreichende Vorgaben für den Start

        Dim bFlag, bSel As Boolean

        ' Ist eine GED-Datei angegeben und existent?
        bFlag = (txtGedDatei.BackColor.Name = "Control" AndAlso _
                grpUssdDatei.ForeColor.Name = "Highlight" AndAlso _
                pnlTag1.BackColor.Name = "Control" AndAlso _
                pnlTag2.BackColor.Name = "Control" AndAlso _
                pnlTag3.BackColor.Name = "Control" AndAlso _
                pnlTag4.BackColor.Name = "Control" AndAlso _
                pnlTag5.BackColor.Name = "Control" AndAlso _
                pnlTag6.BackColor.Name = "Control" AndAlso _
                txtSour1.BackColor.Name = "Window" AndAlso _
                txtSour2.BackColor.Name = "Window" AndAlso _
                txtSour3.BackColor.Name = "Window" AndAlso _
                txtSour4.BackColor.Name = "Window" AndAlso _
                txtSour5.BackColor.Name = "Window" AndAlso _
                txtSour6.BackColor.Name = "Window")

        ' Sind die Filterdaten korrekt?
        bSel = (txtDate1.BackColor.Name = "Window" AndAlso _
                txtDate2.BackColor.Name = "Window" AndAlso _
                txtPlac.BackColor.Name = "Window")
        ' The radius fields count only when the fourth place option (boPlacSel(3)) is on.
        If boPlacSel(3) Then bSel = (bSel AndAlso txtPlacBue.BackColor.Name = "Window" AndAlso _
                       nudPlacBue.BackColor.Name = "Window")
        If Not bSel Then TabMain.SelectTab(1)
        If Not bFlag Then TabMain.SelectTab(0)

        Return (bFlag AndAlso bSel)

    End Function

    ''' <summary>
    ''' Must run before ReadGedData. It sets the flags that decide which record types get stored and
    ''' clears every counter and list from a previous run.
    ''' </summary>
    Private Sub PrepSourScan()
        ' Vorbereitung der auszuwertenden SOURces

        GetDateTexte(True, sDatVG, sMonG, bDatVG, bMonG, iDatV2And, iDatV2To, False)
        ' FAM records are needed for family selection and also for the marriage place and marriage
        ' date filters.
        boFam = (rdbFam.Checked OrElse chkPlacMar.Checked OrElse chkDateMar.Checked)
        boSou = rdbRecord.Checked
        boRep = False
        boNot = boPersSel(4)
        ' A selected criterion code in {3,7,10} turns on note reading, and one in {8,9,10} turns
        ' on repository reading. Code 10 sets both.
        For ix As Integer = 0 To bSourSelAnz - 1
            boNot = (boNot OrElse _
                     (Array.IndexOf({3, 7, 10}, iSourSel(ix)) >= 0) _
                    )
            boRep = (boRep OrElse _
                     (Array.IndexOf({8, 9, 10}, iSourSel(ix)) >= 0) _
                    )
        Next
        ' Repositories are read only when SOUR records are scanned too.
        boRep = (boRep AndAlso boSou) ' Repositories nur mit Sour checken
        boOutIdDat = chkOutId.Checked

        iRecI = 0 ' Anzahl Records bestimmter RTYPs
        iRecF = 0
        iRecN = 0
        iRecS = 0
        iRecR = 0
        ' Starting sizes of the second dimension; ReadGedData trims each array to its record count
        ' afterwards.
        iMaxI = 50
        iMaxF = 30
        iMaxS = 30
        iMaxR = 20
        iFndN = 0     ' Anz. Notes
        ReDim sDaI(bI, iMaxI)
        ReDim sDaF(bF, iMaxF)
        ReDim sDaS(bS, iMaxS)
        ReDim sDaR(bR, iMaxR)
        aIdNS.Clear()
        aIdND.Clear()
        aIdNR.Clear()
        aIdNI.Clear()
        aIdS.Clear() ' Liste der Sour-IDs
        aIdR.Clear()
        aIdI.Clear() ' Liste der Indi-IDs (Bezeichner)
        aIdIor.Clear()
        aIdIso.Clear()
        aIdF.Clear() ' Liste der Fam-IDs für Selektion
        aIdFout.Clear() ' Liste der Fam-IDs für Ausgabe

        ' Used as the progress bar maximum while reading.
        iCntGedMax = GetLinesOfFile(sGedFile)

        ' A text box beyond the number of active source criteria gives "", which becomes the
        ' one-element array {""}.
        sSourSel1 = PrepSrchText(IIf(bSourSelAnz > 0, txtSour1.Text.Trim({";"c}).ToLower, ""))
        sSourSel2 = PrepSrchText(IIf(bSourSelAnz > 1, txtSour2.Text.Trim({";"c}).ToLower, ""))
        sSourSel3 = PrepSrchText(IIf(bSourSelAnz > 2, txtSour3.Text.Trim({";"c}).ToLower, ""))
        sSourSel4 = PrepSrchText(IIf(bSourSelAnz > 3, txtSour4.Text.Trim({";"c}).ToLower, ""))
        sSourSel5 = PrepSrchText(IIf(bSourSelAnz > 4, txtSour5.Text.Trim({";"c}).ToLower, ""))
        sSourSel6 = PrepSrchText(IIf(bSourSelAnz = 6, txtSour6.Text.Trim({";"c}).ToLower, ""))
        sPersSelSN = PrepSrchText(IIf(boPersSel(0), txtPersSN.Text.Trim({";"c}).ToLower, ""))
        sPersSelGN = PrepSrchText(IIf(boPersSel(1), txtPersGN.Text.Trim({";"c}).ToLower, ""))
        sPersSelSex = PrepSrchText(IIf(boPersSel(2), txtPersSex.Text.Trim({";"c}).ToLower, ""))
        sPersSelRel = PrepSrchText(IIf(boPersSel(3), txtPersRel.Text.Trim({";"c}).ToLower, ""))
        sPersSelNote = PrepSrchText(IIf(boPersSel(4), txtPersNote.Text.Trim({";"c}).ToLower, ""))
        sPlacSel = PrepSrchText(IIf(txtPlac.Text.Length > 0, txtPlac.Text.Trim({";"c}).ToLower, ""))
        sDateSel(0) = txtDate1.Text
        sDateSel(1) = txtDate2.Text
        ' With no end date, a zero-padded start date spans a period: "19500000" gives "19501231",
        ' and "19500300" gives "19500331".
        If sDateSel(1) = "" Then
            If sDateSel(0).EndsWith("0000") Then
                sDateSel(1) = sDateSel(0).Substring(0, 4) & "1231"
            ElseIf sDateSel(0).EndsWith("00") Then
                sDateSel(1) = sDateSel(0).Substring(0, 6) & "31"
            End If
        End If
        ' The range test in CheckDate applies only when the end date has 8 characters; otherwise a
        ' date must equal the start date exactly.
        boDate2 = (sDateSel(1).Length = 8)
        boPlDa = (boPlac OrElse boPersSel(6))
        aNoteId.Clear()
        aNoteDat.Clear()
        aRepoId.Clear()
        aRepoDat.Clear()
        aSourId.Clear()
        aSourDat.Clear()
        aIndiId.Clear()
        aIndiDat.Clear()
        aFamId.Clear()
        aFamDat.Clear()

    End Sub

    ''' <summary>
    ''' Splits the filter on ';' and puts "*" &amp; ChrW(164) in front of each non-empty part that
    ''' lacks a leading '*'. For example, "müller;*meier" becomes {"*¤müller", "*meier"}. With Like,
    ''' the prefixed part must stand at the end of the text after a "¤". Empty parts stay empty and
    ''' match only empty text.
    ''' </summary>
    Private Function PrepSrchText(ByVal sTxt As String) As String()
        ' Text in Teile splitten und ungültige Filterzeichen filtern

        Dim sa() As String = sTxt.Split(";"c)
        For ix As Integer = 0 To sa.Length - 1
            If (sa(ix).Length > 0) AndAlso Not sa(ix).StartsWith("*") Then
                sa(ix) = "*" & ChrW(164) & sa(ix)
            End If
        Next

        Return sa

    End Function

    ''' <summary>
    ''' Lines are buffered in aBuff until the next level-0 line arrives. Then the record in the
    ''' buffer is passed to the handler for cRtyp, the previous record's type, and FindRtyp runs
    ''' with the new level-0 line in sFrst.
    ''' </summary>
    Private Sub ReadGedData()
        ' Einlesen & temp. Speicherung relevanter GED-Daadn

        Dim tx As String, ix As Integer

        aBuff.Clear()
        oFiLog.WriteLine(Now() & lMs(23))
        prbMain.Visible = True
        prbMain.Maximum = iCntGedMax
        prbMain.Value = 0
        WriteTss(lMs(16))

        oFiR = FileOpen4Read(sGedFile, boUtf8)
        tx = oFiR.ReadLine
        iCntGed = 1
        ' A file that does not start with "0 HEAD" yields no records, and all counts stay zero.
        ' cRtyp "H" matches no handler, so the header is never processed here.
        If Not tx Is Nothing AndAlso tx.StartsWith("0 HEAD") Then
            cRtyp = "H"c
            sFrst = tx
            aBuff.Add(sFrst)
            iBuff = 1
            tx = oFiR.ReadLine
            Do While Not tx Is Nothing
                tx = tx.TrimStart
                iCntGed += 1
                ' Refreshes the progress bar every 100 lines, and DoEvents keeps the form
                ' responsive. Math.Min guards against more lines than were counted beforehand.
                If iCntGed Mod 100 = 0 Then
                    prbMain.Value = Math.Min(iCntGed, prbMain.Maximum)
                    Application.DoEvents()
                End If
                If tx.Length = 0 Then GoTo Nextline
                ' Only lines of one digit, a space, then '@', '_' or an uppercase letter pass. "1
                ' NAME" is kept, while "10 DATE" and "1 name" are skipped.
                If Not tx Like "# [@_A-Z]*" Then GoTo Nextline
                If tx.StartsWith("0") Then
                    ' neue GEDOBJ-ID
                    sFrst = tx
                    ' xRef lesen am Lev 0 - RTYP erkennen
                    ix = aBuff(0).ToString.IndexOf("@ ")
                    If ix < 2 Then
                        xRef = ""
                    Else
                        xRef = aBuff(0).ToString.Substring(2, ix - 1)
                    End If
                    Select Case cRtyp

                        ' Reaching the trailer ends reading at once; lines after it are ignored.
                        Case "T"c ' TRLR
                            GoTo EndOfRec

                        ' INDI records are always stored. The other types are stored only when the
                        ' scan needs them or ids are output, but every type is counted.
                        Case "I"c ' INDI
                            GetIndiRec()
                            aIdIor.Add(xRef)
                            iRecI += 1
                        Case "F"c ' FAM
                            If boFam OrElse boOutIdDat Then GetFamRec()
                            iRecF += 1
                        Case "S"c ' SOUR
                            If boSou OrElse boOutIdDat Then GetSourRec()
                            iRecS += 1
                        Case "N"c ' NOTE
                            If boNot OrElse boOutIdDat Then ScanNoteRec()
                            iRecN += 1
                        Case "R"c ' REPO
                            If boRep OrElse boOutIdDat Then GetRepoRec()
                            iRecR += 1
                        Case "X"c ' andere Exotenrecords

                    End Select
                    cRtyp = FindRtyp()
                Else
                    ' ein Datensatz - einer der ziel-GEDOBJs-----------------------------
                    If tx.IndexOf(" CONT") = 1 Then tx = tx.Replace(" CONT", " CONC, ")
                    If tx.IndexOf(" CONC") = 1 Then
                        aBuff(aBuff.Count - 1) &= tx.Substring(6)
                    Else
                        aBuff.Add(tx)
                    End If
                End If
Nextline:
                tx = oFiR.ReadLine
            Loop ' lese nächsten Datensatz--------------------------
        End If

EndOfRec:
        oFiR.Close()
        oFiLog.WriteLine(lMs(28) & iCntGedMax.ToString("#,##0"))
        tx = lMs(29) & iRecI.ToString("#,##0") & " INDI, " _
                   & iRecF.ToString("#,##0") & " FAM, " _
                   & iRecN.ToString("#,##0") & " NOTE, " _
                   & iRecS.ToString("#,##0") & " SOUR, " _
                   & iRecR.ToString("#,##0") & " REPO"
        WriteScrnLog(tx)
        prbMain.Visible = False

        ' Arrays von überflüssigen leeren Sets bereinigen
        ReDim Preserve sDaI(bI, iRecI)
        ReDim Preserve sDaF(bF, CInt(IIf(boFam, iRecF, 0)))
        ReDim Preserve sDaS(bS, CInt(IIf(boSou, iRecS, 0)))
        ReDim Preserve sDaR(bR, CInt(IIf(boRep, iRecR, 0)))

    End Sub

    ''' <summary>
    ''' With chkPlac1 checked, keeps only the part before the first comma. It then removes trailing
    ''' spaces, spaces before commas, trailing commas and repeated commas, so "Berlin , , Germany ,"
    ''' becomes "Berlin, Germany".
    ''' </summary>
    Private Function BuildPlac(ByVal att As String) As String
        ' aufbereitete Plac erstellen

        Dim ix As Integer

        If chkPlac1.Checked Then
            ix = att.IndexOf(",")
            If ix > 0 Then att = att.Substring(0, ix)
        End If
        att = att.TrimEnd()
        att = att.Replace(" ,", ",")
        att = att.TrimEnd(","c)
        Do While att.IndexOf(",,") > -1
            att = att.Replace(",,", ",")
        Loop

        Return att

    End Function

    ''' <summary>
    ''' by counts the active criteria (tag options 1–3, person options 0–6), and each matching
    ''' criterion adds at most 1 to iy. An individual is selected only when all of them match. With
    ''' surname and tag 1 active, by = 2, so a source hit alone (iy = 1) is not enough. With none
    ''' active, every individual is selected.
    ''' </summary>
    Private Sub ScanIndiRec()
        ' INDI Records selektieren

        Dim ix, iy, iz As Integer, by As Byte

        ' auszuwertende Suchkriterien prüfen
        by = 0
        For ix = 1 To 3
            by += CByte(IIf(boTagSel(ix), 1, 0))
        Next
        For ix = 0 To 6
            by += CByte(IIf(boPersSel(ix), 1, 0))
        Next

        For ix = 0 To iRecI - 1
            ' für jeden indi-Record prüfen
            iy = 0
            If boTagSel(1) Then
                If sDaI(13, ix) <> "" Then
                    ' A value starting with sR is an sR-separated id list; the first id found in
                    ' aIdS counts once. Other values are tested as text.
                    If sDaI(13, ix).StartsWith(sR) Then
                        For iz = 0 To sDaI(13, ix).Trim(sR).Split(sR).Length - 1
                            If aIdS.IndexOf(sDaI(13, ix).Trim(sR).Split(sR)(iz)) >= 0 Then
                                iy += 1
                                Exit For
                            End If
                        Next
                    Else
                        iy += CInt(IIf(CheckSourText(1, sDaI(13, ix)), 1, 0))
                    End If
                End If
            End If
            If boTagSel(2) Then
                If sDaI(14, ix) <> "" Then
                    iy += CInt(IIf(CheckSourText(2, sDaI(14, ix)), 1, 0))
                End If
            End If
            If boTagSel(3) Then
                If sDaI(15, ix) <> "" Then
                    If sDaI(15, ix).StartsWith(sR) Then
                        For iz = 0 To sDaI(15, ix).Trim(sR).Split(sR).Length - 1
                            ' Note ids are checked against aIdNS in the same way.
                            If aIdNS.IndexOf(sDaI(15, ix).Trim(sR).Split(sR)(iz)) >= 0 Then
                                iy += 1
                                Exit For
                            End If
                        Next
                    Else
                        iy += CInt(IIf(CheckSourText(3, sDaI(15, ix)), 1, 0))
                    End If
                End If
            End If
            ' Person options 0–4 check columns 1–5 of sDaI.
            For iz = 0 To 4
                If boPersSel(iz) Then
                    If sDaI(iz + 1, ix) <> "" Then
                        iy += CInt(IIf(CheckPersText(iz, sDaI(iz + 1, ix)), 1, 0))
                    End If
                End If
            Next
            If boPersSel(5) Then iy += CInt(IIf(CheckPlac(ix), 1, 0))
            If boPersSel(6) Then iy += CInt(IIf(CheckDate(ix), 1, 0))

            If iy = by Then
                aIdI.Add(sDaI(0, ix))
                ' Families in column 17 always go to the output list; those in column 16 only with
                ' chkOutFam checked.
                If sDaI(17, ix) <> "" Then
                    aIdFout.AddRange(sDaI(17, ix).Trim(sR).Split(sR))
                End If
                ' zugehörigen Fam-Records ausgeben - ohne Selektion
                If chkOutFam.Checked AndAlso sDaI(16, ix) <> "" Then
                    aIdFout.AddRange(sDaI(16, ix).Trim(sR).Split(sR))
                End If
            End If
        Next
        ' One family can be added once for each selected member; the list goes through
        ' ReduceMulti2One once, after all individuals.
        aIdFout = ReduceMulti2One(aIdFout)

    End Sub

    ''' <summary>
    ''' Checks columns 8, 10 and 12 for date options 0–2 in turn and stops at the first hit. Each
    ''' column may hold several sR-separated dates. Dates are compared as strings, so "19500615"
    ''' lies between "19500000" and "19501231".
    ''' </summary>
    Private Function CheckDate(ByVal idx As Integer) As Boolean
        ' Prüfung ob mind. ein Dat im Pers-Record brauchbar ist

        Dim ix As Integer, iy As Integer, bo As Boolean, se() As String, sa As String = ""
        Dim ia() As Integer = {8, 10, 12}

        ix = 0
        bo = False
        Do
            If boDateSel(ix) Then
                sa = sDaI(ia(ix), idx)
                If sa <> "" Then
                    se = sa.Trim(sR).Split(sR)
                    For iy = 0 To se.Length - 1
                        If boDate2 Then
                            bo = (se(iy) >= sDateSel(0) AndAlso se(iy) <= sDateSel(1))
                        Else
                            bo = (se(iy) = sDateSel(0))
                        End If
                        If bo Then Exit For
                    Next
                End If
            End If
            ix += 1
        Loop While ix < 3 AndAlso Not bo

        Return bo

    End Function

    ''' <summary>
    ''' Checks columns 7, 9, 11 and 6 for place options 0–3, lowercased, against every place
    ''' pattern, and stops at the first match.
    ''' </summary>
    Private Function CheckPlac(ByVal idx As Integer) As Boolean
        ' Prüfung ob PLAC im Pers-Record brauchbar ist

        Dim ix, iy As Integer, bo As Boolean, s As String
        Dim ia() As Integer = {7, 9, 11, 6}

        ix = 0
        bo = False
        Do
            If boPlacSel(ix) Then
                s = sDaI(ia(ix), idx).ToLower
                If s <> "" Then
                    For iy = 0 To sPlacSel.Length - 1
                        bo = (s Like sPlacSel(iy))
                        If bo Then Exit For
                    Next
                End If
            End If
            ix += 1
        Loop While ix < 4 AndAlso Not bo

        Return bo

    End Function

    ''' <summary>
    ''' idx 0–4 picks the surname, given name, sex, relation or note patterns. For idx 0–3, the text
    ''' matches if any pattern matches.
    ''' </summary>
    Private Function CheckPersText(ByVal idx As Integer, _
                                   ByVal sTxt As String) As Boolean
        ' Prüfung ob ein Personen-Text brauchbar ist

        Dim br() As String = {""}, bo As Boolean
        bo = False

        Select Case idx
            Case 0
                br = sPersSelSN.Clone
            Case 1
                br = sPersSelGN.Clone
            Case 2
                br = sPersSelSex.Clone
            Case 3
                br = sPersSelRel.Clone
            Case 4
                br = sPersSelNote.Clone
        End Select
        ' Note ids stay as they stand in the file ("@N1@"), as aIdNI holds them.
        If idx <> 4 OrElse Not sTxt.StartsWith(sR) Then sTxt = sTxt.ToLower
        Select Case idx
            Case Is <= 3 ' SN/GN System SEX REL
                For ixx As Integer = 0 To br.Length - 1
                    bo = (bo OrElse (sTxt Like br(ixx)))
                Next
            Case 4 ' NOTE
                If sTxt <> "" Then
                    ' A note value starting with sR is a list of note ids checked against aIdNI;
                    ' otherwise it is note text matched against the note patterns.
                    If sTxt.StartsWith(sR) Then
                        ' Prüfung ob existente NOTEID im array
                        For ixx As Integer = 0 To sTxt.Trim(sR).Split(sR).Length - 1
                            If aIdNI.IndexOf(sTxt.Trim(sR).Split(sR)(ixx)) >= 0 Then
                                bo = True
                                Exit For
                            End If
                        Next
                    Else
                        ' Prüfung ob existentes NOTE-Text im array
                        For ixx As Integer = 0 To br.Length - 1
                            bo = (sTxt Like sPersSelNote(ixx))
                            If bo Then Exit For
                        Next
                    End If
                End If
        End Select

        Return bo

    End Function

    ''' <summary>
    ''' idx is a criterion code. Its position in iSourSel picks one of the six pattern arrays; for
    ''' example, iSourSel = {2,5} with idx 5 gives ix = 1 and sSourSel2. Code 20 always uses the
    ''' note patterns.
    ''' </summary>
    Private Function CheckSourText(ByVal idx As Integer, _
                                   ByVal sTxt As String) As Boolean
        ' Prüfung ob ein Source-Text brauchbar ist

        Dim br() As String = {""}, bo As Boolean, ix As Integer = Array.IndexOf(iSourSel, idx)
        If idx = 20 Then ix = 20
        bo = False

        Select Case ix
            Case 0
                br = sSourSel1.Clone
            Case 1
                br = sSourSel2.Clone
            Case 2
                br = sSourSel3.Clone
            Case 3
                br = sSourSel4.Clone
            Case 4
                br = sSourSel5.Clone
            Case 5
                br = sSourSel6.Clone
            Case 20
                br = sPersSelNote.Clone
            ' A code that is not selected gives False without any matching.
            Case Else
                ix = -1
        End Select

        If ix > -1 Then
            sTxt = sTxt.ToLower
            For ixx As Integer = 0 To br.Length - 1
                bo = (sTxt Like br(ixx))
                If bo Then Exit For
            Next
        End If

        Return bo

    End Function

    #End Region

End Class
