' Handles the form's inputs. Event handlers keep colour cues and enabled states in step with the
' checkboxes, combos and text boxes. Pink marks a missing or out-of-order entry. The handlers also
' record the selections in shared arrays such as boPersSel, boDateSel, boPlacSel, iSourSel and
' boTagSel. Key-press filters limit what the tag and date boxes accept, and choosing a GEDCOM file
' derives the output and log file names. The USSD part reads name=value lines into TransData,
' keeps a most-recent-first list in cmbUssdDatei and writes MskNew back to disk, with the boLoad
' flag muting the combo's change handler while the code itself changes its selection.
Imports System.IO
Imports OFB_Base

Partial Public Class frmSourPerson
    Inherits System.Windows.Forms.Form

#Region " *** Sour ***"
    ''' <summary>
    ''' Runs for any of the six boxes but recolours all six, so every box reflects its own combo at
    ''' once.
    ''' </summary>
    Private Sub TxtSour_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSour1.TextChanged, txtSour3.TextChanged, txtSour2.TextChanged, txtSour4.TextChanged, txtSour6.TextChanged, txtSour5.TextChanged
        txtSour1.BackColor = CType(IIf(cmbTag1.SelectedIndex > 0 AndAlso txtSour1.Text = "", Color.Pink, SystemColors.Window), Color)
        txtSour2.BackColor = CType(IIf(cmbTag2.SelectedIndex > 0 AndAlso txtSour2.Text = "", Color.Pink, SystemColors.Window), Color)
        txtSour3.BackColor = CType(IIf(cmbTag3.SelectedIndex > 0 AndAlso txtSour3.Text = "", Color.Pink, SystemColors.Window), Color)
        txtSour4.BackColor = CType(IIf(cmbTag4.SelectedIndex > 0 AndAlso txtSour4.Text = "", Color.Pink, SystemColors.Window), Color)
        txtSour5.BackColor = CType(IIf(cmbTag5.SelectedIndex > 0 AndAlso txtSour5.Text = "", Color.Pink, SystemColors.Window), Color)
        txtSour6.BackColor = CType(IIf(cmbTag6.SelectedIndex > 0 AndAlso txtSour6.Text = "", Color.Pink, SystemColors.Window), Color)
    End Sub

    ''' <summary>
    ''' Recolours the six tag panels and text boxes from the combo selections and copies the
    ''' selections into iSourSel, bSourSelAnz and boTagSel; index 0 in a combo means no tag chosen.
    ''' </summary>
    Private Sub SetTagColor()
        Dim iSel(5) As Integer
        iSel(0) = cmbTag1.SelectedIndex
        iSel(1) = cmbTag2.SelectedIndex
        iSel(2) = cmbTag3.SelectedIndex
        iSel(3) = cmbTag4.SelectedIndex
        iSel(4) = cmbTag5.SelectedIndex
        iSel(5) = cmbTag6.SelectedIndex
        Dim boColor(5) As Boolean : For i As Byte = 0 To 5 : boColor(i) = True : Next

        If cmbTag1.SelectedIndex = 0 Then                                               ' disable
            pnlTag1.BackColor = Color.Pink
            boColor(0) = False
        Else
            pnlTag1.BackColor = SystemColors.Control
        End If

        ' Finds the first gap, an empty combo followed by a filled one, and from there on flags
        ' each filled combo pink. Example: selections 2,0,3,0,1,0 give a gap at position 1, so
        ' panels 3 and 5 turn pink while panel 2 stays normal. Exit For means only the first gap
        ' is handled.
        For i As Byte = 0 To 4                                                         ' disable subsequently
            If iSel(i) = 0 AndAlso iSel(i + 1) > 0 Then
                For i2 As Byte = i + 1 To 5 : boColor(i2) = iSel(i2) = 0 : Next
                Exit For
            End If
        Next
        pnlTag2.BackColor = CType(IIf(boColor(1), SystemColors.Control, Color.Pink), Color)
        pnlTag3.BackColor = CType(IIf(boColor(2), SystemColors.Control, Color.Pink), Color)
        pnlTag4.BackColor = CType(IIf(boColor(3), SystemColors.Control, Color.Pink), Color)
        pnlTag5.BackColor = CType(IIf(boColor(4), SystemColors.Control, Color.Pink), Color)
        pnlTag6.BackColor = CType(IIf(boColor(5), SystemColors.Control, Color.Pink), Color)

        txtSour1.BackColor = CType(IIf(iSel(0) <> 0 AndAlso txtSour1.Text = "", Color.Pink, SystemColors.Window), Color)
        txtSour2.BackColor = CType(IIf(iSel(1) <> 0 AndAlso txtSour2.Text = "", Color.Pink, SystemColors.Window), Color)
        txtSour3.BackColor = CType(IIf(iSel(2) <> 0 AndAlso txtSour3.Text = "", Color.Pink, SystemColors.Window), Color)
        txtSour4.BackColor = CType(IIf(iSel(3) <> 0 AndAlso txtSour4.Text = "", Color.Pink, SystemColors.Window), Color)
        txtSour5.BackColor = CType(IIf(iSel(4) <> 0 AndAlso txtSour5.Text = "", Color.Pink, SystemColors.Window), Color)
        txtSour6.BackColor = CType(IIf(iSel(5) > 0 AndAlso txtSour6.Text = "", Color.Pink, SystemColors.Window), Color)

        iSourSel = CType(iSel.Clone(), Integer())                                       ' for CheckTitle No.

        ' bSourSelAnz counts combos with a tag chosen, and boTagSel marks each tag index chosen
        ' anywhere. boTagSel is cleared up to iSourTag first so tags dropped since the last call
        ' no longer count, and it must hold an entry for the largest combo index. Example:
        ' 2,0,3,0,1,0 gives a count of 3 with boTagSel(1), (2) and (3) true.
        bSourSelAnz = 0
        For i As Byte = 0 To iSourTag
            boTagSel(i) = False                                                        ' for OutputTitle
        Next
        For i As Byte = 0 To 5
            bSourSelAnz += CType(IIf(iSourSel(i) > 0, 1, 0), Byte)
            If iSourSel(i) > 0 Then boTagSel(iSourSel(i)) = True
        Next
    End Sub
#End Region
#Region " *** Tag_Personen_STABs ***"
    Private Sub TxtPers_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPersSex.TextChanged, txtPersSN.TextChanged, txtPersNote.TextChanged, txtPersRel.TextChanged, txtPersGN.TextChanged
        SetPersColor()
    End Sub

    ''' <summary>
    ''' Slots 0 to 4 of boPersSel record which person text fields hold anything; slot 5 is set by
    ''' SetPlacColor and slot 6 by SetDateColor.
    ''' </summary>
    Private Sub SetPersColor()
        boPersSel(0) = txtPersSN.Text.Length > 0
        boPersSel(1) = txtPersGN.Text.Length > 0
        boPersSel(2) = txtPersSex.Text.Length > 0
        boPersSel(3) = txtPersRel.Text.Length > 0
        boPersSel(4) = txtPersNote.Text.Length > 0

        chkPersNoteLvl1.Enabled = boPersSel(4)
    End Sub
#End Region
#Region " *** OUT ***"
    Private Sub TxtTag_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLvl1.KeyPress, txtLvl2.KeyPress, txtOutTagSup.KeyPress
        Dim iCode As Integer = Asc(e.KeyChar)
        If iCode = 8 Then Exit Sub                                                      ' Backspace is OK
        If iCode >= 48 AndAlso iCode <= 57 Then Exit Sub                                ' 0-9 is OK

        ' Besides Backspace and digits, only ";" (59), upper-case A to Z (65 to 90) and "_" (95)
        ' pass. Every other key, lower-case letters included, is swallowed by setting Handled.
        If iCode <> 59 AndAlso (iCode < 65 OrElse iCode > 90) AndAlso iCode <> 95 Then
            e.Handled = True
        End If
    End Sub
#End Region
#Region " *** Date ***"
    Private Sub TxtDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDate1.KeyPress, txtDate2.KeyPress
        Dim iCode As Integer = Asc(e.KeyChar)
        If iCode = 8 Then Exit Sub                                                      ' Backspace is OK
        ' Date boxes accept digits only, and SetDateColor treats exactly eight characters as a
        ' complete date.
        If iCode < 48 OrElse iCode > 57 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Any of the three date checkboxes enables both boxes; TxtDate_TextChanged then narrows
    ''' txtDate2 to when txtDate1 holds eight characters.
    ''' </summary>
    Private Sub ChkDate_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkDateMar.CheckedChanged, chkDateDea.CheckedChanged, chkDateBir.CheckedChanged
        SetDateColor()
        txtDate1.Enabled = chkDateBir.Checked OrElse chkDateDea.Checked OrElse chkDateMar.Checked
        txtDate2.Enabled = txtDate1.Enabled
    End Sub
    Private Sub TxtDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate1.TextChanged, txtDate2.TextChanged
        SetDateColor()
        ' Example: typing "1900" keeps the second date disabled, while "19000101" enables it.
        txtDate2.Enabled = txtDate1.Text.Length = 8 AndAlso txtDate1.Enabled
    End Sub
    Private Sub SetDateColor()
        boDateSel(0) = chkDateBir.Checked : boDateSel(1) = chkDateDea.Checked : boDateSel(2) = chkDateMar.Checked
        ' boPersSel(6) is the date part of the person selection, true when any date kind is
        ' ticked.
        boPersSel(6) = boDateSel(0) OrElse boDateSel(1) OrElse boDateSel(2)

        txtDate1.BackColor = SystemColors.Window
        If boPersSel(6) Then
            If txtDate1.Text.Length <> 8 Then
                txtDate1.BackColor = Color.Pink
            Else
                txtDate1.BackColor = SystemColors.Window
            End If
            ' The colour Name is "Window" only when the lines above set SystemColors.Window. So
            ' the second date turns pink only once the first is complete, and an empty second box
            ' stays white while the first is incomplete.
            If txtDate1.BackColor.Name = "Window" AndAlso txtDate2.Text.Length <> 8 Then
                txtDate2.BackColor = Color.Pink
            Else
                txtDate2.BackColor = SystemColors.Window
            End If
        Else
            txtDate1.BackColor = SystemColors.Window
            txtDate2.BackColor = SystemColors.Window
        End If
    End Sub
#End Region
#Region " *** Place ***"
    Private Sub ChkPlac_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPlacBue.CheckedChanged, chkPlacMar.CheckedChanged, chkPlacDea.CheckedChanged, chkPlacBir.CheckedChanged
        SetPlacColor()
        ' Ticking chkPlacBue also raises ChkPlacBue_CheckedChanged, which enables its own panel
        ' and group.
        txtPlac.Enabled = chkPlacBir.Checked OrElse chkPlacDea.Checked OrElse chkPlacMar.Checked OrElse chkPlacBue.Checked
    End Sub
    Private Sub TxtPlac_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlac.TextChanged
        SetPlacColor()
    End Sub
    Private Sub SetPlacColor()
        boPlacSel(0) = chkPlacBir.Checked : boPlacSel(1) = chkPlacDea.Checked : boPlacSel(2) = chkPlacMar.Checked : boPlacSel(3) = chkPlacBue.Checked
        boPlac = boPlacSel(0) OrElse boPlacSel(1) OrElse boPlacSel(2) OrElse boPlacSel(3)

        txtPlac.BackColor = If(boPlac AndAlso txtPlac.Text.Length = 0, Color.Pink, SystemColors.Window)
        ' With chkPlacBue unchecked, the count and text colours keep whatever they had before.
        If boPlacSel(3) Then
            nudPlacBue.BackColor = If(nudPlacBue.Value = 0, Color.Pink, SystemColors.Window)
            txtPlacBue.BackColor = If(txtPlacBue.Text.Length = 0, Color.Pink, SystemColors.Window)
        End If

        ' chkPlacBue counts as a person place filter too; it has its own count and text fields.
        boPersSel(5) = boPlacSel(0) OrElse boPlacSel(1) OrElse boPlacSel(2) OrElse boPlacSel(3)
    End Sub
    ''' <summary>
    ''' Runs in addition to ChkPlac_CheckedChanged for the same checkbox.
    ''' </summary>
    Private Sub ChkPlacBue_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPlacBue.CheckedChanged
        pnlPlacBue.Enabled = chkPlacBue.Checked
        grpPlacBue.Enabled = chkPlacBue.Checked
    End Sub
#End Region
#Region " *** Tag table, ... ***"
    ''' <summary>
    ''' Both radio buttons raise this handler when the choice switches. The refill does not depend
    ''' on the sender, so running twice gives the same result. Only combos 1 to 3 are refilled;
    ''' combos 4 to 6 sit in pnlSourTag4_6, usable only in record mode.
    ''' </summary>
    Private Sub RdbRecord_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbRecord.CheckedChanged, rdbEmbed.CheckedChanged
        FillCmbTag(cmbTag1)
        FillCmbTag(cmbTag2)
        FillCmbTag(cmbTag3)

        InitShowExpl()

        pnlSourTag4_6.Enabled = rdbRecord.Checked
    End Sub

    ''' <summary>
    ''' Rebuilds the list for the current mode: all of sSourTag for record mode, otherwise its first
    ''' four entries. It keeps the old index where it still fits. Example: index 5 becomes 0 when
    ''' switching to embed, 2 stays 2, and -1 (nothing chosen) stays -1.
    ''' </summary>
    Private Sub FillCmbTag(ByRef cmbTag As ComboBox)
        Dim iIndex As Integer = cmbTag.SelectedIndex
        cmbTag.Items.Clear()
        If rdbRecord.Checked Then
            cmbTag.Items.AddRange(sSourTag)
        Else
            For i As Byte = 0 To 3
                cmbTag.Items.Add(sSourTag(i))
            Next
        End If
        cmbTag.SelectedIndex = CType(IIf(iIndex > 3, 0, iIndex), Integer)
    End Sub
#End Region
#Region " *** Options ***"
    ''' <summary>
    ''' The two options exclude each other. Clearing the other box raises its handler, which acts
    ''' only when checked, so there is no loop.
    ''' </summary>
    Private Sub ChkNoteNL_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNoteNL.CheckedChanged
        If chkNoteNL.Checked Then chkLvl1NL.Checked = False
    End Sub
    Private Sub ChkLvl1NL_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkLvl1NL.CheckedChanged
        If chkLvl1NL.Checked Then chkNoteNL.Checked = False
    End Sub
#End Region
#Region " *** Option OUT TAG ***"
    ''' <summary>
    ''' Also bound to both radio buttons, so switching between rdbTagOutSel and rdbTagOutSup
    ''' re-evaluates which groups are usable; with chkTagOut unchecked all stay disabled.
    ''' </summary>
    Private Sub ChkTagOut_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbTagOutSel.CheckedChanged, rdbTagOutSup.CheckedChanged, chkTagOut.CheckedChanged
        If chkTagOut.Checked Then
            pnlTagOut.Enabled = True
            grpOutTagSup.Enabled = rdbTagOutSup.Checked
            grpOutLvl1.Enabled = rdbTagOutSel.Checked
            grpOutLvl2.Enabled = rdbTagOutSel.Checked
        Else
            pnlTagOut.Enabled = False
            grpOutTagSup.Enabled = False
            grpOutLvl1.Enabled = False
            grpOutLvl2.Enabled = False
        End If
    End Sub
#End Region
#Region " *** GEDCOM-file ***"
    ''' <summary>
    ''' Opens the dialog at the current path if there is one. Setting txtGedDatei.Text raises
    ''' TxtGedDatei_TextChanged, which derives sPersFile and sLogFile. Cancelling disables cmdStart
    ''' even if a path was already in the box.
    ''' </summary>
    Private Sub CmdGedLade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGedLade.Click
        If txtGedDatei.Text.Length > 0 Then
            fileLade.FileName = txtGedDatei.Text
            fileLade.InitialDirectory = Path.GetDirectoryName(txtGedDatei.Text)
        Else
            fileLade.InitialDirectory = "C:\"
            fileLade.FileName = ""
        End If
        fileLade.Filter = lFd(0)
        If fileLade.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtGedDatei.Text = fileLade.FileName
            txtGedDatei.BackColor = SystemColors.Control
            cmdStart.Enabled = True
        Else
            WriteTss(lMs(9))
            cmdStart.Enabled = False
        End If
        TransMaskUssdData(MskOld)
    End Sub
    Private Sub TxtGedDatei_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGedDatei.TextChanged
        If txtGedDatei.Text.Length = 0 Then
            ' Clearing all three together leaves no output names from an earlier file.
            sLogFile = "" : sPersFile = "" : sGedFile = ""
        Else
            sGedFile = txtGedDatei.Text.ToLower
            ' Lower-cases the whole path first. Example: "C:\Data\Tree.GED" gives
            ' "c:\data\tree_sope.html" and "c:\data\tree.log"; without the extension ".ged" the
            ' whole name is kept: "tree.txt" gives "tree.txt_sope.html" and "tree.txt.log".
            Dim sGedName As String = If(Path.GetExtension(sGedFile) = ".ged", Path.ChangeExtension(sGedFile, Nothing), sGedFile)
            sPersFile = sGedName & "_sope.html"                                 ' gedcom file: _sope.html
            sLogFile = sGedName & ".log"
        End If
    End Sub
#End Region
#Region " *** USSD-file Laden ***"
    ''' <summary>
    ''' Check4Save runs before the dialog whenever the combo names a file, even if the dialog is
    ''' then cancelled.
    ''' </summary>
    Private Sub CmdUssdLade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUssdLade.Click
        WriteTss("")
        If cmbUssdDatei.Text.Length > 0 Then
            Check4Save()
            fileLade.FileName = cmbUssdDatei.Text
            fileLade.InitialDirectory = Path.GetDirectoryName(cmbUssdDatei.Text)
        Else
            fileLade.InitialDirectory = sBaseDir
            fileLade.FileName = ""
        End If
        fileLade.Filter = lFd(4)
        If fileLade.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            InitFormData()
            ' With boLoad false, the selection change made by Add1CmbUssdDatei reaches
            ' CmbUssdDatei_SelectedIndexChanged without Check4Save or a reload. UssdLade("B"c)
            ' then loads the file once.
            boLoad = False
            Add1CmbUssdDatei(fileLade.FileName)
            boLoad = True
            UssdLade("B"c)
        Else
            WriteTss(lMs(9))
        End If
        TransMaskUssdData(MskOld)
    End Sub
    ''' <summary>
    ''' Loads only when the combo names a file other than sUssdFileLoaded, so reselecting the loaded
    ''' file does nothing. For "C" the save check runs here, while the button path did it in
    ''' CmdUssdLade_Click. sUssdFileLoaded is set before reading because WriteUssdData, which
    ''' ReadUssdData may call, writes to that name.
    ''' </summary>
    Private Sub UssdLade(ByVal cTyp As Char)                                        ' cTyp: "C"=Click, "B"=Button
        If cmbUssdDatei.Text.Length > 0 AndAlso sUssdFileLoaded <> cmbUssdDatei.Text Then
            WriteTss("")
            If cTyp = "C" AndAlso sUssdFileLoaded.Length > 0 Then Check4Save()
            sUssdFileLoaded = cmbUssdDatei.Text
            ReadUssdData(sUssdFileLoaded)
            TransMaskUssdData(MskOld)
        End If
    End Sub
    Private Sub ReadUssdData(ByVal sUssdFile As String)
        Dim sName As String = ""
        Dim sValue As String = ""
        Dim sTxt As String
        ' Taken before CheckAndConvert2Utf8N handles the file.
        Dim boWriteUssd As Boolean = Base.IsLastSaveOlderThan(iDaysSave, sUssdFile)

        Base.CheckAndConvert2Utf8N(sUssdFile, True)

        oFiR = New StreamReader(sUssdFile, System.Text.Encoding.Default)
        sTxt = oFiR.ReadLine
        ' The word after the last space of the first line is the version: "x 0.9.1" gives a
        ' rewrite, "x 0.9.2" and "x 1.10.0" do not. An empty file or a word that is no version
        ' counts as old.
        Dim vUssd As Version = Nothing
        Dim boWriteUserGuide4New As Boolean = Not Version.TryParse(If(sTxt, "").Substring(1 + If(sTxt, "").LastIndexOf(" ")), vUssd) OrElse vUssd < New Version("0.9.2")

        Do While Not sTxt Is Nothing
            ' Skips blank lines and lines starting with "//"; other lines are split at "=" into
            ' name and value, and empty or "TBD" names are ignored.
            If Not sTxt.StartsWith("//") AndAlso sTxt.Length <> 0 Then
                Base.SplitNameText(sName, sValue, sTxt, "="c)
                If sName <> "" AndAlso sName <> "TBD" Then
                    TransData(sName, sValue)
                End If
            End If
            sTxt = oFiR.ReadLine
        Loop
        ' Closing the reader before the possible rewrite lets WriteUssdData open the same path for
        ' writing.
        oFiR.Close()

        ' The file is rewritten when its version is below 0.9.2 or boWriteUssd is set.
        If boWriteUserGuide4New OrElse boWriteUssd Then WriteUssdData()

        Refresh()
        WriteTss(lMs(49))

        cmdStart.Enabled = True
    End Sub

    ''' <summary>
    ''' Picking an entry below the top moves it up through Add1CmbUssdDatei. Its SelectedIndex = 0
    ''' raises this handler again with index 0, where bo is false, so the nesting stops after one
    ''' level.
    ''' </summary>
    Private Sub CmbUssdDatei_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbUssdDatei.SelectedIndexChanged
        Dim sFile As String = CType(cmbUssdDatei.SelectedItem, String)
        Dim bo As Boolean = cmbUssdDatei.SelectedIndex > 0
        If boLoad Then Check4Save()
        If bo Then Add1CmbUssdDatei(sFile)
        ' Both calls after Then belong to the single-line If, so neither runs while boLoad is
        ' false.
        If boLoad Then InitFormData() : UssdLade("C"c)
    End Sub
    ''' <summary>
    ''' Paths that do not exist are ignored. Otherwise every copy of the path is removed and the
    ''' path is put at the top. Walking backwards keeps removals from shifting entries not yet
    ''' checked. Example: a, b, c with b added gives b, a, c.
    ''' </summary>
    Private Sub Add1CmbUssdDatei(ByVal sTxt As String)
        If IO.File.Exists(sTxt) Then
            If cmbUssdDatei.Items.Count = 0 Then
                cmbUssdDatei.Items.Add(sTxt)
            Else
                For i As Integer = cmbUssdDatei.Items.Count - 1 To 0 Step -1
                    If cmbUssdDatei.Items(i) = sTxt Then cmbUssdDatei.Items.RemoveAt(i)
                Next
                cmbUssdDatei.Items.Insert(0, sTxt)
            End If
            cmbUssdDatei.SelectedIndex = 0                                          ' call: Sub CmbUssdDatei_SelectedIndexChanged
        End If
    End Sub
#End Region
#Region " *** USSD-file Speichern ***"
    Private Sub CmdUssdSpeicher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUssdSpeicher.Click
        UssdSpeicher()
    End Sub
    Private Sub UssdSpeicher()
        ' Remembers the name before the dialog, so the combo list is reordered only when saving
        ' under a new name.
        Dim sLastFile As String = sUssdFileLoaded
        WriteTss("")
        If sUssdFileLoaded.Length > 0 Then
            fileSave.FileName = sUssdFileLoaded
            fileSave.InitialDirectory = Path.GetDirectoryName(sUssdFileLoaded)
        Else
            fileSave.InitialDirectory = sBaseDir
            fileSave.FileName = ""
        End If
        fileSave.Filter = lFd(4)
        Try
            If fileSave.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                sUssdFileLoaded = fileSave.FileName
                WriteUssdData()
                TransMaskUssdData(MskOld)
                boLoad = False                                                                                         ' if not, InitFormData will be executed: Bug!
                If sLastFile <> sUssdFileLoaded Then Add1CmbUssdDatei(fileSave.FileName)
                boLoad = True
                SetBaseColor()
            Else
                WriteTss(lMs(9))
            End If
        Catch exp As Exception
            ' Errors from WriteUssdData end here; by then sUssdFileLoaded already holds the chosen
            ' name.
            MessageBox.Show(Base.InsDat(lMs(6), "UssdSpeicher", "WriteUssdData", "", "") & exp.Message, lMs(8), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Refresh()
        End Try
    End Sub

    ''' <summary>
    ''' Calls TransMaskUssdData with MskNew, then overwrites sUssdFileLoaded in UTF-8. It writes
    ''' three header lines and each non-empty MskNew entry from 0 to MskMax.
    ''' </summary>
    Private Sub WriteUssdData()
        TransMaskUssdData(MskNew)
        oFiW = New StreamWriter(sUssdFileLoaded, False, System.Text.Encoding.UTF8)

        oFiW.WriteLine(lMs(45))
        ' Cuts the form title after the "-" and one space of the first "-  ". Example: "Name -
        ' 1.2" gives " 1.2". Without "-  ", IndexOf gives -1 and only the first character is
        ' dropped.
        oFiW.WriteLine(lMs(46) & Text.Substring(2 + Text.IndexOf("-  ")))
        oFiW.WriteLine(lMs(47))
        For i As Byte = 0 To MskMax
            If MskNew(i).Length > 0 Then oFiW.WriteLine(MskNew(i))
        Next
        oFiW.Close()

        WriteTss(lMs(48))
    End Sub
#End Region
End Class
