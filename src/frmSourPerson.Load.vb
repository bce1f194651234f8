' Sets up and runs a single form that picks source and person criteria and a list of recently used
' files. On load it fills six tag combo boxes, resolves the program, user, ini and language
' directories, and loads language texts. It then checks the licence, ending the process unless the
' check returns 0, and restores the file list from the ini file. The start button is enabled only
' if the first listed file still exists. Closing writes that list back to the same ini file. Reset
' handlers and colour helpers keep the fields and their status colours in step with the form's
' shared variables.
Imports System.IO
#Disable Warning BC42309 ' XML-Kommentar: In einem name="..."-Attribut fehlt ein Komma oder Leerzeichen.
#Disable Warning BC42308 ' XML-Kommentar: Das name="..."-Attribut enthält die ungültigen Zeichen "".
#Disable Warning BC42302 ' Fehlendes schließendes XML-Tag für "param". XML-Kommentar wurde ignoriert.

Partial Public Class frmSourPerson
#Enable Warning BC42302 ' Fehlendes schließendes XML-Tag für "param". XML-Kommentar wurde ignoriert.
#Enable Warning BC42308 ' XML-Kommentar: Das name="..."-Attribut enthält die ungültigen Zeichen "".
#Enable Warning BC42309 ' XML-Kommentar: In einem name="..."-Attribut fehlt ein Komma oder Leerzeichen.

    Inherits System.Windows.Forms.Form

#Region "Globale Deklarationen"

#Region "Form aufbauen"
    Private WithEvents grpOutLvl2 As System.Windows.Forms.GroupBox
    Public WithEvents cmbUssdDatei As System.Windows.Forms.ComboBox
#End Region

#End Region

#Region "Ini-Datei lesen"
    ''' <summary>
    ''' Setting SelectedIndex to 0 needs sSourTag to hold at least one entry. Each change from -1 to
    ''' 0 raises CmbTag_SelectedIndexChanged, so SetTagColor runs before anything below.
    ''' </summary>
    Private Sub FrmSourPerson_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim fName As String = ""
        Dim lizKey As String = ""

        cmbTag1.Items.Clear()
        cmbTag1.Items.AddRange(sSourTag)
        cmbTag2.Items.Clear()
        cmbTag2.Items.AddRange(sSourTag)
        cmbTag3.Items.Clear()
        cmbTag3.Items.AddRange(sSourTag)
        cmbTag4.Items.Clear()
        cmbTag4.Items.AddRange(sSourTag)
        cmbTag5.Items.Clear()
        cmbTag5.Items.AddRange(sSourTag)
        cmbTag6.Items.Clear()
        cmbTag6.Items.AddRange(sSourTag)
        cmbTag1.SelectedIndex = 0
        cmbTag2.SelectedIndex = 0
        cmbTag3.SelectedIndex = 0
        cmbTag4.SelectedIndex = 0
        cmbTag5.SelectedIndex = 0
        cmbTag6.SelectedIndex = 0

        'gemeinsame Verzeichnisse festlegen
        Base.GetProjectDirs(ProjectAppDir, ProjectLngDir)
        ' Drops the last path segment, so "C:\Prog\Sub" becomes "C:\Prog" and "/opt/Prog/Sub"
        ' becomes "/opt/Prog" (Mono writes the path with "/").
        sAppDir = sAppDir.Substring(0, sAppDir.LastIndexOfAny({"\"c, "/"c}))
        ' Appends "\OFB" when OFB.exe sits in the parent folder just computed, otherwise
        ' "\GedcomSerPro", so sAppDir must be trimmed first.
        sUsrDir = sUsrDir & IIf(IO.File.Exists(sAppDir & "\OFB.exe"), "\OFB", "\GedcomSerPro")

        'alle Variablen füllen
        Base.DefineDirs_Lng(sAppDir, sUsrDir, ProjectAppDir, ProjectLngDir, sIniDir, sLngDir, boIniUsrDir, sGedLng, "g")
        sIniFile = sIniDir & sIniFiNa
        ' The flag passed is True when the first language file name contains "-de.".
        GetLngData(sGedLng(0).IndexOf("-de.") > -1)

        'Lizenz prüfen
        Select Case Base.GetLizenz(lizKey, xDat, True, {sIniDir, sAppDir})
            Case 0
                Me.Text = Me.Text & "  -  " & IIf(lizKey = "", lMs(33), lizKey)
            Case 1
                MessageBox.Show(lMs(25), lMs(24), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End
            Case Else
                MessageBox.Show(lMs(26) & vbCrLf & lMs(27), lMs(24), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
        End Select

        Base.GetBaseSetting(sIniDir, sAppDir, sGedTxtEdit, sLogTxtEdit, sBaseDir)
        lblVersion.Text = "Version: " & PgmVers
        InitFormData()
        cmdUssdLade.Focus()

        'inifile in Array einlesen
        sHomeP = Base.Get1LineFile(sLngDir & "Homepage.txt")
        ' Fills cmbUssdDatei from the single ini line, so it must run before the first item is
        ' read below.
        TransIniData(Base.Get1LineIniFile(sIniFile, sAppDir & sIniFile))

        ' Only the first entry counts. With an empty list fName stays "", File.Exists returns
        ' False and Start stays disabled.
        If cmbUssdDatei.Items.Count > 0 Then
            fName = cmbUssdDatei.Items(0)
        End If
        If IO.File.Exists(fName) Then
            Add1CmbUssdDatei(fName)
            cmdStart.Enabled = True
        Else
            cmdStart.Enabled = False
        End If

        TransMaskUssdData(MskOld)

        If cmdStart.Enabled Then
            WriteTss("")
            cmdStart.Focus()
        Else
            WriteTss(lMs(2))
            cmdGedLade.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Resets the form to its defaults. Setting nudPlacBue to 1 raises NudPlacBue_ValueChanged only
    ''' if the value actually changes, which also refills the place group box.
    ''' </summary>
    Private Sub InitFormData()
        FillGrpBox(0)
        SetTagColor()
        SetPersColor()
        txtGedDatei.Text = ""
        TransData("SourSelect")
        TransData("PersSelect")
        TransData("PlacSelect", "000001¤¤_BUERGERORT")
        TransData("DateSelect")
        TransData("OutOpt")
        TransData("OutData")
        sUssdFileLoaded = ""
        nudPlacBue.Value = 1
        TransMaskUssdData(MskOld)
        InitShowExpl()
        SetBaseColor()
    End Sub

    ''' <summary>
    ''' String.Split always returns at least one element, so the list is always cleared. An empty
    ''' line yields one empty entry, which File.Exists rejects. For example, "a.ged;b.ged" where
    ''' only a.ged exists leaves one item.
    ''' </summary>
    Private Sub TransIniData(sTxt As String)
        Dim arrIni As String()
        arrIni = sTxt.Split(";"c)
        If arrIni.Length > 0 Then
            cmbUssdDatei.Items.Clear()
            cmbUssdDatei.BeginUpdate()
            For i = 0 To arrIni.Length - 1
                If IO.File.Exists(arrIni(i)) Then
                    cmbUssdDatei.Items.Add(arrIni(i))
                End If
            Next i
            cmbUssdDatei.EndUpdate()
        End If
    End Sub
#End Region

#Region "Save IniFile"
    ''' <summary>
    ''' Does nothing when the list is empty, so an existing ini file is then left untouched. If the
    ''' writer cannot be created, it shows an error and returns without writing.
    ''' </summary>
    Private Sub WriteIniFile()
        'Write the IniFile data
        Dim outFile As StreamWriter
        Dim IniTxt As String = ""
        Dim k As Integer
        Dim iAnz As Integer = 0
        Dim iMax = iAnzDefFiles

        If cmbUssdDatei.Items.Count > 0 Then
            Try ' Create an instance of StreamWriter to write text to a file.
                ' False overwrites the file rather than appending, and it uses the system's
                ' default ANSI encoding.
                outFile = New StreamWriter(sIniFile, False, System.Text.Encoding.Default)
            Catch excpt As Exception
                MessageBox.Show(Base.InsDat(lMs(6), "WriteIniFile", "New Streamwriter") & vbCrLf & excpt.Message & vbCrLf & lMs(7), lMs(8), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End Try

            IniTxt = ""
            ' Skips empty or vanished paths and stops after iMax kept entries. For example, with
            ' items A, B, missing C and D and iMax = 2, the result is ";A;B".
            For k = 0 To cmbUssdDatei.Items.Count - 1
                If cmbUssdDatei.Items(k).ToString.Length > 0 _
                    AndAlso IO.File.Exists(cmbUssdDatei.Items(k)) Then
                    IniTxt = IniTxt & ";" & cmbUssdDatei.Items(k)
                    iAnz += 1
                    If iAnz = iMax Then Exit For
                End If
            Next k
            ' Removes the leading separator, so ";A;B" is written as "A;B", which TransIniData
            ' splits again on load.
            outFile.WriteLine(IniTxt.TrimStart(";"c))
            outFile.Close()
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Marks missing input in colour: a pink text box for an empty or nonexistent GEDCOM path, and
    ''' a red group caption when the combo box text is no existing file.
    ''' </summary>
    Private Sub SetBaseColor()

        If txtGedDatei.Text.Length = 0 OrElse Not IO.File.Exists(txtGedDatei.Text) Then
            txtGedDatei.BackColor = Color.Pink
        Else
            txtGedDatei.BackColor = SystemColors.Control
        End If

        If cmbUssdDatei.Text.Length = 0 OrElse Not IO.File.Exists(cmbUssdDatei.Text) Then
            grpUssdDatei.ForeColor = Color.Red
        Else
            grpUssdDatei.ForeColor = SystemColors.Highlight
        End If

    End Sub

    ''' <summary>
    ''' Picks the example label text for the other form from lFd(2) or lFd(3), depending on the
    ''' record option.
    ''' </summary>
    Private Sub InitShowExpl()
        If rdbRecord.Checked Then
            frmShowExpl.lblTagExpl2.Text = lFd(2)
        Else
            frmShowExpl.lblTagExpl2.Text = lFd(3)
        End If
    End Sub

#Region "Allgemein"
    Private Sub CmdLoeSour_Click(sender As Object, e As EventArgs) Handles cmdLoeSour.Click
        rdbIndi.Checked = True
        ' Checks one button in each option group, putting each group back to its default.
        rdbRecord.Checked = True
        rdbLvl1.Checked = True
        ' Each index change fires CmbTag_SelectedIndexChanged, which already clears the matching
        ' text boxes; the explicit clears below also cover boxes whose index was already 0.
        cmbTag1.SelectedIndex = 0
        cmbTag2.SelectedIndex = 0
        cmbTag3.SelectedIndex = 0
        cmbTag4.SelectedIndex = 0
        cmbTag5.SelectedIndex = 0
        cmbTag6.SelectedIndex = 0
        txtSour1.Text = ""
        txtSour2.Text = ""
        txtSour3.Text = ""
        txtSour4.Text = ""
        txtSour5.Text = ""
        txtSour6.Text = ""
    End Sub
#End Region

#Region "Place Patriarch - Definitions"

    ''' <summary>
    ''' The decimal value is used directly as an index into sPlacBue and, via FillGrpBox, into lMe.
    ''' The control's range must stay within both arrays.
    ''' </summary>
    Private Sub NudPlacBue_ValueChanged(sender As Object, e As EventArgs) Handles nudPlacBue.ValueChanged
        FillGrpBox(nudPlacBue.Value)
        txtPlacBue.Text = sPlacBue(nudPlacBue.Value)
        SetPlacColor()
    End Sub

    Private Sub FillGrpBox(grp As Integer)
        lblPlacBueMeth.Text = Base.InsDat(lMs(55), CStr(grp))
        lblPlacBueSchem.Text = lMe(grp)
    End Sub

#End Region

#Region "Person - Auswahl"

    Private Sub CmdLoePerson_Click(sender As Object, e As EventArgs) Handles cmdLoePerson.Click
        txtPersGN.Text = ""
        txtPersSN.Text = ""
        txtPersRel.Text = ""
        txtPersSex.Text = ""
        txtPersNote.Text = ""
        chkPersNoteLvl1.Checked = False
        chkDateBir.Checked = False
        chkDateDea.Checked = False
        chkDateMar.Checked = False
        chkPlacBir.Checked = False
        chkPlacDea.Checked = False
        chkPlacMar.Checked = False
        chkPlacBue.Checked = False
        chkPlac1.Checked = False
        ' If the value was nonzero, this raises NudPlacBue_ValueChanged, which refills the group
        ' box and txtPlacBue. The following call covers the case where it was already 0.
        nudPlacBue.Value = 0
        FillGrpBox(0)
        txtPlac.Text = ""
        txtDate1.Text = ""
        txtDate2.Text = ""

    End Sub
#End Region

#Region "Butons Form and Stop"
    Private Sub CmdEditLog_Click(sender As Object, e As EventArgs) Handles cmdEditLog.Click
        Base.EditFile(sLogFile, sLogTxtEdit, lMs(8), lMs(6) & vbCrLf)
    End Sub

    ''' <summary>
    ''' The order matters: pending changes are offered for saving, then the file list is stored, and
    ''' End stops the process even if other forms remain open.
    ''' </summary>
    Private Sub CmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Check4Save()
        WriteIniFile()
        Me.Close()
        End
    End Sub
#End Region

#Region "Source Level 1 - Select"
    ''' <summary>
    ''' Shared by all six combo boxes, so one change rechecks every pair and clears each text box
    ''' whose tag is at index 0.
    ''' </summary>
    Private Sub CmbTag_SelectedIndexChanged(sender As Object, e As EventArgs) Handles _
        cmbTag1.SelectedIndexChanged, cmbTag2.SelectedIndexChanged, cmbTag3.SelectedIndexChanged _
        , cmbTag4.SelectedIndexChanged, cmbTag5.SelectedIndexChanged, cmbTag6.SelectedIndexChanged
        SetTagColor()
        If cmbTag1.SelectedIndex = 0 Then txtSour1.Text = ""
        If cmbTag2.SelectedIndex = 0 Then txtSour2.Text = ""
        If cmbTag3.SelectedIndex = 0 Then txtSour3.Text = ""
        If cmbTag4.SelectedIndex = 0 Then txtSour4.Text = ""
        If cmbTag5.SelectedIndex = 0 Then txtSour5.Text = ""
        If cmbTag6.SelectedIndex = 0 Then txtSour6.Text = ""
    End Sub

#End Region

End Class
