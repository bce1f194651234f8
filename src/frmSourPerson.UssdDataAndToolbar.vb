' Stores and restores this form's settings as seven "Name=value" strings, and handles the general
' toolbar buttons. TransMaskUssdData flattens the controls into strings in which flag characters
' and "¤"-separated fields carry each group. TransData parses one such string back into the
' controls, so both methods must agree on field order and flag positions. Check4Save rebuilds the
' current strings into MskNew and compares them with MskOld to decide whether to offer
' UssdSpeicher. The toolbar handlers open help, editor, viewer and browser programs, reset the
' form and validate the Ged file path.
Imports System.IO
Imports OFB_Base.OFB_Base

Partial Public Class frmSourPerson
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parses one saved setting, chosen by sName, into the controls. An empty sName does nothing,
    ''' and an unknown one matches no Case and changes nothing. Each value is a run of flag
    ''' characters plus "¤"-separated texts, in the layout that TransMaskUssdData writes.
    ''' </summary>
    Public Sub TransData(ByVal sName As String, Optional ByVal sValue As String = "")      'Daten von ShowExpl uebernehmen (=Ausfuellen der Controls)
        If sName.Length > 0 Then
            Dim asPart As String()
            Dim sExp As String
            Select Case sName
                Case "GedFile"
                    txtGedDatei.Text = sValue
                    ' Validating right after filling colors the box and enables or disables
                    ' cmdStart to match the new path.
                    CheckGedFileExists()
                Case "SourSelect"
                    ' Thirteen extra separators guarantee at least 14 parts after Split, so
                    ' indices 0 to 12 exist even when sValue is short or empty; surplus parts are
                    ' ignored.
                    asPart = (sValue & "¤¤¤¤¤¤¤¤¤¤¤¤¤").Split("¤"c)
                    ' PadRight supplies "0" for missing flag characters so Chars(5) never runs
                    ' past the end. Only the odd positions are read because each radio pair is
                    ' written as two complementary characters. For example, "010100" checks rdbFam
                    ' and rdbEmbed and leaves rdbLvl1 on.
                    sExp = asPart(0).PadRight(6, "0"c)
                    rdbFam.Checked = "1" = sExp.Chars(1)
                    rdbIndi.Checked = Not rdbFam.Checked
                    rdbEmbed.Checked = "1" = sExp.Chars(3)
                    rdbRecord.Checked = Not rdbEmbed.Checked
                    rdbLvlAll.Checked = "1" = sExp.Chars(5)
                    rdbLvl1.Checked = Not rdbLvlAll.Checked
                    ' An empty part maps to 0 and any number is clamped to 0..11, so "15" selects
                    ' index 11 and "-1" selects 0.
                    cmbTag1.SelectedIndex = Math.Min(11, Math.Max(0, CInt((IIf(asPart(1).Length = 0, 0, asPart(1))))))
                    cmbTag2.SelectedIndex = Math.Min(11, Math.Max(0, CInt((IIf(asPart(3).Length = 0, 0, asPart(3))))))
                    txtSour1.Text = asPart(2)
                    txtSour2.Text = asPart(4)
                    cmbTag3.SelectedIndex = Math.Min(11, Math.Max(0, CInt((IIf(asPart(5).Length = 0, 0, asPart(5))))))
                    cmbTag4.SelectedIndex = Math.Min(11, Math.Max(0, CInt((IIf(asPart(7).Length = 0, 0, asPart(7))))))
                    txtSour3.Text = asPart(6)
                    txtSour4.Text = asPart(8)
                    cmbTag5.SelectedIndex = Math.Min(11, Math.Max(0, CInt((IIf(asPart(9).Length = 0, 0, asPart(9))))))
                    cmbTag6.SelectedIndex = Math.Min(11, Math.Max(0, CInt((IIf(asPart(11).Length = 0, 0, asPart(11))))))
                    txtSour5.Text = asPart(10)
                    txtSour6.Text = asPart(12)

                Case "PersSelect"
                    ' Five separators ensure six parts, so asPart(5), the note-level flag, exists
                    ' even for an empty value.
                    asPart = (sValue & "¤¤¤¤¤").Split("¤"c)
                    txtPersGN.Text = asPart(0)
                    txtPersSN.Text = asPart(1)
                    txtPersRel.Text = asPart(2)
                    txtPersSex.Text = asPart(3)
                    txtPersNote.Text = asPart(4)
                    sExp = asPart(5).PadRight(1, "0"c)
                    chkPersNoteLvl1.Checked = "1" = sExp.Chars(0)

                Case "PlacSelect"
                    asPart = (sValue & "¤¤").Split("¤"c)
                    ' Characters 0 to 4 are check flags, and character 5 is a single digit for
                    ' nudPlacBue.
                    sExp = asPart(0).PadRight(6, "0"c)
                    chkPlacBir.Checked = "1" = sExp.Chars(0)
                    chkPlacDea.Checked = "1" = sExp.Chars(1)
                    chkPlacMar.Checked = "1" = sExp.Chars(2)
                    chkPlacBue.Checked = "1" = sExp.Chars(3)
                    chkPlac1.Checked = "1" = sExp.Chars(4)
                    Try
                        ' A non-digit character makes CInt throw, and the handler then resets the
                        ' count to 0 and calls FillGrpBox(0).
                        nudPlacBue.Value = Math.Min(nudPlacBue.Maximum, Math.Max(0, CInt(sExp.Chars(5).ToString())))
                    Catch ex As Exception
                        nudPlacBue.Value = 0
                        FillGrpBox(0)
                    End Try
                    txtPlac.Text = asPart(1)
                    ' IIf evaluates both branches, so sPlacBue is indexed with nudPlacBue.Value
                    ' even when asPart(2) holds text, and that value must stay a valid index. An
                    ' empty third part falls back to that array entry.
                    txtPlacBue.Text = CType(IIf(asPart(2) = "", sPlacBue(Convert.ToInt32(nudPlacBue.Value)), asPart(2)), String)

                Case "DateSelect"
                    asPart = (sValue & "¤¤").Split("¤"c)
                    sExp = asPart(0).PadRight(3, "0"c)
                    chkDateBir.Checked = "1" = sExp.Chars(0)
                    chkDateDea.Checked = "1" = sExp.Chars(1)
                    chkDateMar.Checked = "1" = sExp.Chars(2)
                    txtDate1.Text = asPart(1)
                    txtDate2.Text = asPart(2)

                Case "OutOpt"
                    asPart = (sValue & "¤¤").Split("¤"c)
                    txtNameTitl.Text = asPart(0)
                    ' Part 1 holds nine characters: 0 and 1 are the column radio pair (only 0 is
                    ' read), 2 and 3 are single digits for the two spinners, 4 and 5 are flags, 6
                    ' and 7 are sort indices clamped to 0..2, and 8 is the Id flag.
                    sExp = asPart(1).PadRight(9, "0"c)
                    rdbColRe.Checked = "1" = sExp.Chars(0)
                    rdbColLi.Checked = Not rdbColRe.Checked
                    Try
                        ' Each digit has its own Try, so a bad RedPx character leaves the LZ
                        ' parsing intact.
                        nudOutRedPx.Value = Math.Min(nudOutRedPx.Maximum, Math.Max(0, CInt(sExp.Chars(2).ToString())))
                    Catch ex As Exception
                        nudOutRedPx.Value = 0
                    End Try
                    Try
                        nudOutLZ.Value = Math.Min(nudOutLZ.Maximum, Math.Max(0, CInt(sExp.Chars(3).ToString())))
                    Catch ex As Exception
                        nudOutLZ.Value = 0
                    End Try
                    chkLvl1NL.Checked = "1" = sExp.Chars(4)
                    chkNoteNL.Checked = "1" = sExp.Chars(5)
                    ' These two reads have no Try, so characters 6 and 7 must be digits; the
                    ' padding zeros cover a string that is too short.
                    cmbOutSort.SelectedIndex = Math.Min(2, Math.Max(0, CInt(sExp.Chars(6).ToString())))
                    cmbOutSortDate.SelectedIndex = Math.Min(2, Math.Max(0, CInt(sExp.Chars(7).ToString())))
                    chkOutId.Checked = "1" = sExp.Chars(8)
                    txtEliSoZei.Text = asPart(2)

                Case "OutData"
                    asPart = (sValue & "¤¤¤").Split("¤"c)
                    ' Flags 0, 1, 2, 4 and 5 are read; flag 3 is the complement of flag 2 and is
                    ' ignored.
                    sExp = asPart(0).PadRight(6, "0"c)
                    chkTagOut.Checked = "1" = sExp.Chars(0)
                    chkOutFam.Checked = "1" = sExp.Chars(1)
                    rdbTagOutSup.Checked = "1" = sExp.Chars(2)
                    rdbTagOutSel.Checked = Not rdbTagOutSup.Checked
                    chkLvl1Note.Checked = "1" = sExp.Chars(4)
                    chkLvl2Note.Checked = "1" = sExp.Chars(5)
                    txtOutTagSup.Text = asPart(1)
                    txtLvl1.Text = asPart(2)
                    txtLvl2.Text = asPart(3)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Fills Arr(0) to Arr(6), one entry per setting, each "Name=" followed by exactly the layout
    ''' that TransData parses for that name; Arr needs at least seven slots. Moving a field here
    ''' requires the same change in TransData, and already stored strings would then be read
    ''' differently.
    ''' </summary>
    Private Sub TransMaskUssdData(ByRef Arr As String())        'Ausfuellen von Maske1 mit aktuellsten Daten
        Arr(0) = "GedFile=" & txtGedDatei.Text
        ' Both radios of each pair are written, giving six flag characters whose odd positions
        ' TransData reads. Combo indices and texts then alternate.
        Arr(1) = "SourSelect=" & CStr(IIf(rdbIndi.Checked, "1", "0")) & CStr(IIf(rdbFam.Checked, "1", "0")) & CStr(IIf(rdbRecord.Checked, "1", "0")) & CStr(IIf(rdbEmbed.Checked, "1", "0")) & CStr(IIf(rdbLvl1.Checked, "1", "0")) & CStr(IIf(rdbLvlAll.Checked, "1", "0")) & "¤" & cmbTag1.SelectedIndex & "¤" & txtSour1.Text & "¤" & cmbTag2.SelectedIndex & "¤" & txtSour2.Text & "¤" & cmbTag3.SelectedIndex & "¤" & txtSour3.Text & "¤" & cmbTag4.SelectedIndex & "¤" & txtSour4.Text & "¤" & cmbTag5.SelectedIndex & "¤" & txtSour5.Text & "¤" & cmbTag6.SelectedIndex & "¤" & txtSour6.Text
        Arr(2) = "PersSelect=" & txtPersGN.Text & "¤" & txtPersSN.Text & "¤" & txtPersRel.Text & "¤" & txtPersSex.Text & "¤" & txtPersNote.Text & "¤" & CStr(IIf(chkPersNoteLvl1.Checked, "1", "0"))
        ' nudPlacBue.Value follows the five flags as the sixth character, which TransData reads
        ' back as a single digit.
        Arr(3) = "PlacSelect=" & CStr(IIf(chkPlacBir.Checked, "1", "0")) & CStr(IIf(chkPlacDea.Checked, "1", "0")) & CStr(IIf(chkPlacMar.Checked, "1", "0")) & CStr(IIf(chkPlacBue.Checked, "1", "0")) & CStr(IIf(chkPlac1.Checked, "1", "0")) & nudPlacBue.Value.ToString & "¤" & txtPlac.Text & "¤" & txtPlacBue.Text
        Arr(4) = "DateSelect=" & CStr(IIf(chkDateBir.Checked, "1", "0")) & CStr(IIf(chkDateDea.Checked, "1", "0")) & CStr(IIf(chkDateMar.Checked, "1", "0")) & "¤" & txtDate1.Text & "¤" & txtDate2.Text
        ' Clamping the sort indices keeps each one a single digit, so an unselected combo (-1) is
        ' written as 0 and the Id flag stays at position 8.
        Arr(5) = "OutOpt=" & txtNameTitl.Text & "¤" & CStr(IIf(rdbColRe.Checked, "1", "0")) & CStr(IIf(rdbColLi.Checked, "1", "0")) & nudOutRedPx.Value.ToString & nudOutLZ.Value.ToString & CStr(IIf(chkLvl1NL.Checked, "1", "0")) & CStr(IIf(chkNoteNL.Checked, "1", "0")) & Math.Min(2, Math.Max(0, cmbOutSort.SelectedIndex)) & Math.Min(2, Math.Max(0, cmbOutSortDate.SelectedIndex)) & CStr(IIf(chkOutId.Checked, "1", "0")) & "¤" & txtEliSoZei.Text
        Arr(6) = "OutData=" & CStr(IIf(chkTagOut.Checked, "1", "0")) & CStr(IIf(chkOutFam.Checked, "1", "0")) & CStr(IIf(rdbTagOutSup.Checked, "1", "0")) & CStr(IIf(rdbTagOutSel.Checked, "1", "0")) & CStr(IIf(chkLvl1Note.Checked, "1", "0")) & CStr(IIf(chkLvl2Note.Checked, "1", "0")) & "¤" & txtOutTagSup.Text & "¤" & txtLvl1.Text & "¤" & txtLvl2.Text
    End Sub

    ''' <summary>
    ''' Compares the current settings with MskOld entry by entry up to MskMax. The first difference
    ''' raises one Yes/No question, and Yes calls UssdSpeicher. Exit For limits this to one prompt,
    ''' however many entries differ.
    ''' </summary>
    Private Sub Check4Save()     'wenn alle Daten != alte Daten
        TransMaskUssdData(MskNew)
        ' The loop counter is a Byte, so MskMax must fit in 0..255.
        For i As Byte = 0 To MskMax
            If MskOld(i) <> MskNew(i) Then
                Dim Result As DialogResult
                Result = MessageBox.Show(lMs(42), lMs(43), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If Result = DialogResult.Yes Then UssdSpeicher()
                Exit For
            End If
        Next

    End Sub

#Region "ToolBar: Allg.Io"

    Private Sub CmdHilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHilfe.Click
        ' lMs(53) names the help file. The copy in the ini folder wins over the one in the
        ' application folder, and if neither exists the status line shows the ini path followed by
        ' lMs(54).
        Dim sHFile As String = lMs(53)
        Dim sHFileApp As String = sAppDir & "\" & sHFile
        Dim sHFileIni As String = sIniDir & "\" & sHFile

        If File.Exists(sHFileIni) Then
            ' Process.Start opens the file with the program associated with its type.
            Process.Start(sHFileIni)
        ElseIf File.Exists(sHFileApp) Then
            Process.Start(sHFileApp)
        Else
            WriteTss("!" & sHFileIni & lMs(54))
        End If
    End Sub

    ''' <summary>
    ''' Handles both cmdNeu and cmdInit, so either button resets the form through InitFormData and
    ''' then shows lMs(2).
    ''' </summary>
    Private Sub CmdNeu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNeu.Click, cmdInit.Click
        InitFormData()
        WriteTss(lMs(2))
    End Sub

    Private Sub CmdEditGed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditGed.Click
        ' Passes the Ged file to Base.EditFile with the editor path sGedTxtEdit, together with
        ' lMs(8) and lMs(6) plus a line break.
        Base.EditFile(txtGedDatei.Text, sGedTxtEdit, lMs(8), lMs(6) & vbNewLine)
    End Sub

    ''' <summary>
    ''' A right click opens the Ged file in GedShow.exe instead. It looks first in the application
    ''' folder, then under ProjectAppDir's Release build path. If neither exists nothing happens,
    ''' and any exception is swallowed.
    ''' </summary>
    Private Sub CmdEditGed_MouseDown(sender As Object, e As MouseEventArgs) Handles cmdEditGed.MouseDown
        If e.Button = MouseButtons.Right Then
            Try
                If e.Button = Windows.Forms.MouseButtons.Right Then 'Spezialfall End()-Prozess
                    Dim sGedShowExe As String = sAppDir & "\GedShow.exe"
                    If File.Exists(sGedShowExe) Then
                        Base.EditFile(txtGedDatei.Text, sGedShowExe, lMs(8), lMs(6) & vbNewLine)
                    Else
                        sGedShowExe = ProjectAppDir & "\Util\GedShow\GedShow\bin\Release\GedShow.exe"
                        If File.Exists(sGedShowExe) Then Base.EditFile(txtGedDatei.Text, sGedShowExe, lMs(8), lMs(6) & vbNewLine)
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' An empty path gives lMs(11) and a missing file gives lMs(10). An empty message means the
    ''' file exists: the box keeps the normal color and cmdStart is enabled. Otherwise the box turns
    ''' pink and cmdStart is disabled.
    ''' </summary>
    Private Sub CheckGedFileExists()
        Dim sTssWrt As String = ""
        If txtGedDatei.Text.Length = 0 Then
            sTssWrt = lMs(11)
        ElseIf Not File.Exists(txtGedDatei.Text) Then
            sTssWrt = lMs(10)
        End If
        WriteTss(sTssWrt)
        txtGedDatei.BackColor = CType(IIf(sTssWrt.Length > 0, Color.Pink, SystemColors.Control), Color)
        cmdStart.Enabled = sTssWrt.Length = 0
    End Sub

    Private Sub CmdInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInfo.Click
        ' Shows the path of the ini file in a box titled lMs(15).
        MessageBox.Show(sIniFile, lMs(15), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
    End Sub

    Private Sub CmdBrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowser.Click
        ' Opens sPersFile with its associated program. A missing file only writes lMs(3), with the
        ' path filled in by Base.InsDat, to the status line. A failed start shows the exception
        ' text in an error box.
        If File.Exists(sPersFile) Then
            Try
                Process.Start(sPersFile)
            Catch ex As Exception
                MessageBox.Show(Base.InsDat(lMs(6), "Browser", "Process.Start(" & sPersFile & ")", "", "") & ex.Message, lMs(8), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            WriteTss(Base.InsDat(lMs(3), sPersFile, "", "", ""))
        End If
    End Sub

    Private Sub CmdShowExpl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowExpl.Click
        ' Shows frmShowExpl without blocking this form.
        frmShowExpl.Show()
    End Sub

#End Region

End Class
