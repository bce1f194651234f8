Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>What the form does around the analysis, each behind the licence check.</summary>
Public Class FormTests

    ''' <summary>
    ''' Two helpers run side by side, one per language. The sort list's order (surname, date, none)
    ''' is what the analysis tests' indexes 0 to 2 rely on.
    ''' </summary>
    <Fact>
    Public Sub TextsComeInGermanOrEnglish()
        Using de As New FormHelper(german:=True), en As New FormHelper(german:=False)
            Assert.Equal("Erstellen Liste von Personen für definierte Quellen", de.Form.lblTitel.Text)
            Assert.Equal("Create List of Persons for defined Sources", en.Form.lblTitel.Text)
            Assert.Equal({"Nachname, Vorname, Datum", "Datum, Nachname, Vorname", "keine"}, de.Form.cmbOutSort.Items.Cast(Of String))
            Assert.Equal({"Surname, GivenName, Date", "Date, Surname, GivenName", "none"}, en.Form.cmbOutSort.Items.Cast(Of String))
            Assert.Equal("Analyse wegen fehlender Lizenz nicht möglich", de.Msg(25))
            Assert.Equal("Due to missing license no analysis possible", en.Msg(25))
            Assert.Equal("Initialize values", en.Form.ToolTip1.GetToolTip(en.Form.cmdInit))
        End Using
    End Sub

    ''' <summary>
    ''' TransData replaces a ".ged" extension with "_sope.html" for the list and ".log" for the log.
    ''' An empty name gives Msg(11) and disables Start. A file that does not exist gives Msg(10) and
    ''' a pink box.
    ''' </summary>
    <Fact>
    Public Sub GedFileGivesListAndLogNamesAndAMissingOneIsMarked()
        Using f As New FormHelper
            Dim ged As String = f.WriteFile("tree.ged", "0 HEAD")
            f.Invoke("TransData", "GedFile", ged)
            Assert.Equal(Path.Combine(f.Dir, "tree_sope.html"), f.GetField("sPersFile"))
            Assert.Equal(Path.Combine(f.Dir, "tree.log"), f.GetField("sLogFile"))
            Assert.True(f.Form.cmdStart.Enabled)
            Assert.Equal("", f.Status)
            f.Invoke("TransData", "GedFile", "")
            Assert.Equal(f.Msg(11), f.Status)
            Assert.False(f.Form.cmdStart.Enabled)
            f.Invoke("TransData", "GedFile", ged & "x")
            Assert.Equal(f.Msg(10), f.Status)
            Assert.Equal(Color.Pink, f.Form.txtGedDatei.BackColor)
            ' a file without ".ged", in a folder whose name holds it: the list and log go beside it
            Dim txt As String = Path.Combine(f.Dir, "a.ged", "tree.txt")
            ' Both suffixes are appended to the whole file name, including its ".txt".
            f.Invoke("TransData", "GedFile", txt)
            Assert.Equal(txt & "_sope.html", f.GetField("sPersFile"))
            Assert.Equal(txt & ".log", f.GetField("sLogFile"))
        End Using
    End Sub

    ''' <summary>
    ''' Fields on the three tabs are set and snapshotted into the seven-element array by
    ''' TransMaskUssdData. They are then written to sel.ussd and wiped by InitFormData, read back,
    ''' and compared element by element.
    ''' </summary>
    <Fact>
    Public Sub SavedSelectionLoadsBackIntoAllThreeTabs()
        Using f As New FormHelper
            f.Form.txtGedDatei.Text = f.WriteFile("tree.ged", "0 HEAD")
            f.Form.rdbFam.Checked = True
            f.Form.rdbLvlAll.Checked = True
            f.Form.cmbTag1.SelectedIndex = 1
            f.Form.txtSour1.Text = "buch*;akte"
            f.Form.cmbTag2.SelectedIndex = 9
            f.Form.txtSour2.Text = "bern"
            f.Form.txtPersSN.Text = "berger"
            f.Form.txtPersNote.Text = "*reise*"
            f.Form.chkPersNoteLvl1.Checked = True
            f.Form.chkPlacMar.Checked = True
            f.Form.chkPlacBue.Checked = True
            f.Form.nudPlacBue.Value = 4
            f.Form.txtPlac.Text = "thun"
            f.Form.chkDateDea.Checked = True
            f.Form.txtDate1.Text = "18000101"
            f.Form.txtDate2.Text = "18991231"
            f.Form.txtNameTitl.Text = "Liste"
            f.Form.rdbColRe.Checked = True
            f.Form.nudOutRedPx.Value = 2
            f.Form.nudOutLZ.Value = 3
            f.Form.chkNoteNL.Checked = True
            f.Form.cmbOutSort.SelectedIndex = 1
            f.Form.cmbOutSortDate.SelectedIndex = 2
            f.Form.chkOutId.Checked = True
            f.Form.txtEliSoZei.Text = "-'"
            f.Form.chkTagOut.Checked = True
            f.Form.chkOutFam.Checked = True
            f.Form.chkLvl2Note.Checked = True
            f.Form.txtLvl1.Text = "OCCU"
            f.Form.txtLvl2.Text = "AGE"
            Dim saved As String() = New String(6) {}
            f.Invoke("TransMaskUssdData", New Object() {saved})
            f.SetField("sUssdFileLoaded", Path.Combine(f.Dir, "sel.ussd"))
            f.Invoke("WriteUssdData")
            f.Invoke("InitFormData")
            Assert.Equal("", f.Form.txtPersSN.Text)

            ' picked in cmbUssdDatei
            f.Invoke("Add1CmbUssdDatei", Path.Combine(f.Dir, "sel.ussd"))
            Dim loaded As String() = New String(6) {}
            f.Invoke("TransMaskUssdData", New Object() {loaded})
            Assert.Equal(saved, loaded)
            ' Adding the file to cmbUssdDatei loads it and sets the status to Msg(49).
            Assert.Equal(f.Msg(49), f.Status)
            Assert.True(f.Form.cmdStart.Enabled)

            ' an older entry picked again from the list, after another file was loaded
            f.LoadUssd(f.WriteFile("other.ussd", f.Msg(45) & vbCrLf & "PersSelect=¤Meier"))
            Assert.Equal("Meier", f.Form.txtPersSN.Text)
            ' Loading other.ussd pushed sel.ussd to index 1, so selecting that index reloads the
            ' saved selection unchanged.
            f.Form.cmbUssdDatei.SelectedIndex = 1
            f.Invoke("TransMaskUssdData", New Object() {loaded})
            Assert.Equal(saved, loaded)
        End Using
    End Sub

    <Fact>
    Public Sub AnOldControlFileIsReadAndRewritten()
        Using f As New FormHelper
            Dim ussd As String = Path.Combine(f.Dir, "old.ussd")
            ' The 0.9.1 header is written in code page 1252. Its ü must come back intact, and the
            ' header line is replaced by Msg(45).
            File.WriteAllText(ussd, "// Steuerdaten, Version 0.9.1" & vbCrLf & "PersSelect=¤Müller", System.Text.Encoding.GetEncoding(1252))
            f.Invoke("Add1CmbUssdDatei", ussd)
            Assert.Equal("Müller", f.Form.txtPersSN.Text)
            Assert.Equal(f.Msg(45), File.ReadAllLines(ussd)(0))
            ' a version with two-digit parts is read and not rewritten; an empty file is rewritten
            Dim newer As String = f.WriteFile("newer.ussd", "// Steuerdaten, Version 1.10.0" & vbCrLf & "PersSelect=¤Meier")
            f.LoadUssd(newer)
            Assert.Equal("Meier", f.Form.txtPersSN.Text)
            Assert.Equal("// Steuerdaten, Version 1.10.0", File.ReadAllLines(newer)(0))
            Dim empty As String = f.WriteFile("empty.ussd", "")
            f.LoadUssd(empty)
            Assert.Equal(f.Msg(45), File.ReadAllLines(empty)(0))
        End Using
    End Sub

    <Fact>
    Public Sub RecentControlFilesComeBackInOrderWhileTheyExist()
        Using f As New FormHelper
            ' The order c, a, b is not alphabetical, so the result shows the stored order is kept.
            Dim files As String() = {f.WriteFile("c.ussd", ""), f.WriteFile("a.ussd", ""), f.WriteFile("b.ussd", "")}
            f.Form.cmbUssdDatei.Items.AddRange(files)
            f.Invoke("WriteIniFile")
            f.Form.cmbUssdDatei.Items.Clear()
            File.Delete(files(1))
            ' WriteIniFile stored the list in SourPerson.ini. TransIniData takes the line that
            ' Get1LineIniFile reads back and drops a.ussd, which was deleted in between.
            f.Invoke("TransIniData", OFB_Base.OFB_Base.Get1LineIniFile(Path.Combine(f.Dir, "SourPerson.ini"), ""))
            Assert.Equal({files(0), files(2)}, f.Form.cmbUssdDatei.Items.Cast(Of String))
        End Using
    End Sub

    ''' <summary>
    ''' Each case starts from a valid selection and spoils one field: a tag chosen in row three, a
    ''' first date not in eight digits, or an empty place while a place box is checked.
    ''' </summary>
    <Fact>
    Public Sub RedFieldsStopTheRun()
        ' the first sets nothing wrong: that run gets past the check
        Dim wrong() As Action(Of frmSourPerson) = {
            Sub(x) x.Refresh(),
            Sub(x) x.cmbTag3.SelectedIndex = 1,
            Sub(x) x.txtDate1.Text = "1850",
            Sub(x) x.txtPlac.Text = ""}
        For Each setWrong As Action(Of frmSourPerson) In wrong
            Using f As New FormHelper
                f.Form.cmbTag1.SelectedIndex = 1
                f.Form.txtSour1.Text = "*"
                f.Form.txtSour3.Text = "*"
                f.Form.chkDateBir.Checked = True
                f.Form.txtDate1.Text = "18500000"
                f.Form.txtDate2.Text = "18501231"
                f.Form.chkPlacBir.Checked = True
                f.Form.txtPlac.Text = "bern"
                setWrong(f.Form)
                f.Run("0 HEAD" & vbLf & "1 CHAR ASCII" & vbLf & "0 TRLR")
                ' The status must equal Msg(4) for every spoiled field, and anything else for the
                ' untouched baseline.
                Assert.Equal(setWrong IsNot wrong(0), f.Status = f.Msg(4).Substring(1))
            End Using
        Next
    End Sub

    ''' <summary>
    ''' Each button clears only its own part. CmdLoeSour resets the source type and rows,
    ''' CmdLoePerson clears the person, place and date fields, and CmdNeu also clears the title and
    ''' shows Msg(2).
    ''' </summary>
    <Fact>
    Public Sub ClearButtonsAndResetEmptyTheirTabs()
        Using f As New FormHelper
            f.Form.rdbFam.Checked = True
            f.Form.cmbTag1.SelectedIndex = 2
            f.Form.txtSour1.Text = "x"
            f.Form.txtPersGN.Text = "anna"
            f.Form.chkPlacDea.Checked = True
            f.Form.txtPlac.Text = "bern"
            f.Form.txtNameTitl.Text = "Liste"
            f.Invoke("CmdLoeSour_Click", Nothing, EventArgs.Empty)
            Assert.True(f.Form.rdbIndi.Checked)
            Assert.Equal(0, f.Form.cmbTag1.SelectedIndex)
            Assert.Equal("", f.Form.txtSour1.Text)
            Assert.Equal("anna", f.Form.txtPersGN.Text)
            f.Invoke("CmdLoePerson_Click", Nothing, EventArgs.Empty)
            Assert.Equal("", f.Form.txtPersGN.Text)
            Assert.False(f.Form.chkPlacDea.Checked)
            Assert.Equal("", f.Form.txtPlac.Text)
            Assert.Equal("Liste", f.Form.txtNameTitl.Text)
            f.Invoke("CmdNeu_Click", Nothing, EventArgs.Empty)
            Assert.Equal("", f.Form.txtNameTitl.Text)
            Assert.Equal(f.Msg(2), f.Status)
        End Using
    End Sub

    ''' <summary>
    ''' Neither the list nor the help file is in the fresh temp folder, so each click reports its
    ''' path in the status line. The help path is built from sAppDir, which the helper set to Dir.
    ''' </summary>
    <Fact>
    Public Sub BrowserAndHelpSayWhenTheirFileIsMissing()
        Using f As New FormHelper
            f.Invoke("TransData", "GedFile", Path.Combine(f.Dir, "tree.ged"))
            f.Invoke("CmdBrowser_Click", Nothing, EventArgs.Empty)
            Assert.Equal(f.Msg(3).Replace("%1", Path.Combine(f.Dir, "tree_sope.html")).Substring(1).Trim(), f.Status)
            f.Invoke("CmdHilfe_Click", Nothing, EventArgs.Empty)
            Assert.Equal(f.Dir & "\" & f.Msg(53) & f.Msg(54), f.Status)
        End Using
    End Sub

    ''' <summary>
    ''' The default instance of frmShowExpl follows the source-type radio buttons at once, taking
    ''' its label from the shared lFd array: entry 3 for embedded sources and entry 2 for records.
    ''' cmdClose hides it again.
    ''' </summary>
    <Fact>
    Public Sub ExplanationFollowsTheSourTypeAndCloses()
        Using f As New FormHelper
            Dim expl As frmShowExpl = Global.SourPerson.My.MyProject.Forms.frmShowExpl
            f.Form.rdbEmbed.Checked = True
            Assert.Equal(frmSourPerson.lFd(3), expl.lblTagExpl2.Text)
            f.Form.rdbRecord.Checked = True
            Assert.Equal(frmSourPerson.lFd(2), expl.lblTagExpl2.Text)
            f.Invoke("CmdShowExpl_Click", Nothing, EventArgs.Empty)
            Assert.True(expl.Visible)
            expl.cmdClose.PerformClick()
            Assert.False(expl.Visible)
        End Using
    End Sub

End Class
