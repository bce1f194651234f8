Imports System.Windows.Forms
Imports Xunit

''' <summary>Start reads the GEDCOM file, selects the persons and lists them.</summary>
Public Class AnalysisTests

    Private Const Tree As String =
"0 HEAD
1 CHAR UTF-8
0 @I1@ INDI
1 NAME Anna /Berger/
1 SEX F
1 OCCU Lehrerin
1 BIRT
2 DATE 15 MAR 1850
2 PLAC Bern, BE
1 SOUR @S1@
2 PAGE 12
1 FAMS @F1@
0 @I2@ INDI
1 NAME Carl /Amsler/
1 SEX M
1 SOUR @S2@
1 FAMS @F1@
1 FAMS @F2@
0 @I3@ INDI
1 NAME Doris /Zeller/
1 SEX F
1 SOUR @S2@
1 NOTE @N1@
0 @I4@ INDI
1 NAME Eva /Huber/
1 FAMS @F2@
1 SOUR @S2@
0 @F1@ FAM
1 HUSB @I2@
1 WIFE @I1@
1 MARR
2 DATE 3 JUN 1869
2 PLAC Bern
1 SOUR @S1@
0 @F2@ FAM
1 HUSB @I2@
1 WIFE @I4@
0 @F3@ FAM
1 HUSB @I9@
0 @S1@ SOUR
1 TITL Kirchenbuch Bern
1 REPO @R1@
0 @S2@ SOUR
1 TITL Zivilstand Basel
0 @N1@ NOTE Auswanderung nach Amerika
0 @R1@ REPO
1 NAME Staatsarchiv Bern
1 ADDR Falkenplatz 4
2 CITY Bern
0 TRLR
"

    ''' <summary>
    ''' Fills the first search row with tag index 1 and a pattern. The asserted matches of
    ''' lower-case patterns against titles such as "Kirchenbuch Bern" show that case is ignored.
    ''' </summary>
    Private Shared Sub SearchTitle(f As FormHelper, text As String)
        f.Form.cmbTag1.SelectedIndex = 1
        f.Form.txtSour1.Text = text
    End Sub

    <Fact>
    Public Sub SourRecordTitleSearchListsThePersonsCitingAMatchingSource()
        Using f As New FormHelper
            SearchTitle(f, "kirchenbuch*")
            Dim html As String = f.Run(Tree)
            Assert.Equal("I1", FormHelper.Listed(html))
            Assert.Contains("Anna /Berger/", html)
            Assert.Contains("15 MAR 1850", html)
            Assert.Contains("OCCU: </span>Lehrerin", html)
            Assert.Contains("SOUR: </span>Kirchenbuch Bern, REPO: @R1@", html)
            ' Run writes the GEDCOM as tree.ged, so the log lies beside it as tree.log, where
            ' Msg(30) is followed by counts per record type.
            Assert.Contains(f.Msg(30) & "1 INDI, 0 FAM, 0 NOTE, 1 SOUR, 0 REPO", IO.File.ReadAllText(IO.Path.Combine(f.Dir, "tree.log")))
            Assert.StartsWith("List with 1 entries", f.Status)
            Assert.Equal(2, CType(f.GetField("aSourId"), ArrayList).Count)
        End Using
    End Sub

    ''' <summary>
    ''' I1 meets both rows (Thun, Taufe 1870). I2 fails "taufe*" with Heirat 1869. I3's source sits
    ''' under BIRT at level 2, so I3 is listed only once rdbLvlAll is checked.
    ''' </summary>
    <Fact>
    Public Sub EmbeddedSourcesMatchEveryTagAndTheChosenLevels()
        Const Embedded As String =
"0 HEAD
1 CHAR ASCII
0 @I1@ INDI
1 NAME Anna /Berger/
1 SOUR Kirchenbuch Thun
2 TEXT Taufe 1870
0 @I2@ INDI
1 NAME Carl /Amsler/
1 SOUR Kirchenbuch Bern
2 TEXT Heirat 1869
0 @I3@ INDI
1 NAME Doris /Zeller/
1 BIRT
2 SOUR Kirchenbuch Spiez
3 TEXT Taufe 1872
0 TRLR
"
        Using f As New FormHelper
            f.Form.rdbEmbed.Checked = True
            SearchTitle(f, "kirchenbuch*")
            f.Form.cmbTag2.SelectedIndex = 2
            f.Form.txtSour2.Text = "taufe*"
            Assert.Equal("I1", FormHelper.Listed(f.Run(Embedded)))
            f.Form.rdbLvlAll.Checked = True
            Assert.Equal("I1 I3", FormHelper.Listed(f.Run(Embedded)))
            ' SOUR records stop an embedded run after reading: OK, and the log is closed
            Using ok As Process = FormHelper.Answer(f.Msg(24), "Return")
                f.Run(Tree)
                Assert.True(ok.WaitForExit(60000))
            End Using
            Assert.Contains(f.Msg(29) & "4 INDI", IO.File.ReadAllText(IO.Path.Combine(f.Dir, "tree.log")))
            Assert.True(f.Form.cmdNeu.Enabled And f.Form.cmdEditLog.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub FamModeListsTheSpousesOfTheMatchingFamiliesWithTheirFamilies()
        ' F1 cites S1, so its two spouses are listed, sorted by surname with Amsler before Berger,
        ' and each shows F1 only.
        Using f As New FormHelper
            f.Form.rdbFam.Checked = True
            SearchTitle(f, "kirchenbuch*")
            Dim html As String = f.Run(Tree)
            Assert.Equal("I2 I1", FormHelper.Listed(html))
            Assert.Contains("FAM: </span>@F1@", html)
            Assert.DoesNotContain("FAM: </span>@F2@", html)
            ' I1's own source and F1's under each spouse
            Assert.Equal(3, html.Split({"SOUR: </span>Kirchenbuch Bern"}, StringSplitOptions.None).Length - 1)
            ' F3's husband without a record is logged with Msg(18), and the run still writes its
            ' list.
            Assert.Contains(f.Msg(18).Replace("%1", "@I9@").Replace("%2", "@F3@"), IO.File.ReadAllText(IO.Path.Combine(f.Dir, "tree.log")))
            ' chkOutFam also prints I2's family F2, which did not match.
            f.Form.chkOutFam.Checked = True
            Assert.Contains("FAM: </span>@F2@", f.Run(Tree))
        End Using
    End Sub

    <Fact>
    Public Sub PersonPlaceAndDateCriteriaSelectTogether()
        ' I3 is male and I4 was born 1890, so both drop out. I2 was christened in Thun and passes
        ' the place test only through _BUERGERORT Bern, the scheme that citizenship method 1
        ' reads.
        Const People As String =
"0 HEAD
1 CHAR ANSI
0 @I1@ INDI
1 NAME Anna /Berger/
1 SEX F
1 BIRT
2 DATE 1850
2 PLAC Bern
1 SOUR Buch
0 @I2@ INDI
1 NAME Doris /Zeller/
1 SEX F
1 CHR
2 DATE 1870
2 PLAC Thun
1 _BUERGERORT Bern
1 SOUR Buch
0 @I3@ INDI
1 NAME Carl /Amsler/
1 SEX M
1 BIRT
2 DATE 1850
2 PLAC Bern
1 SOUR Buch
0 @I4@ INDI
1 NAME Eva /Huber/
1 SEX F
1 BIRT
2 DATE 1890
2 PLAC Bern
1 SOUR Buch
0 TRLR
"
        Using f As New FormHelper
            f.Form.rdbEmbed.Checked = True
            SearchTitle(f, "buch")
            f.Form.txtPersSex.Text = "f"
            f.Form.chkPlacBir.Checked = True
            f.Form.chkPlacBue.Checked = True
            f.Form.nudPlacBue.Value = 1
            f.Form.txtPlac.Text = "bern"
            f.Form.chkDateBir.Checked = True
            ' Bounds are written as yyyymmdd, with 00 for month and day in the lower bound.
            f.Form.txtDate1.Text = "18400000"
            f.Form.txtDate2.Text = "18751231"
            Assert.Equal("I1 I2", FormHelper.Listed(f.Run(People)))
        End Using
    End Sub

    <Fact>
    Public Sub ABadHeaderOrALogThatCannotBeOpenedStopsTheRun()
        Using f As New FormHelper
            SearchTitle(f, "*")
            ' A stray line before "0 HEAD" fails the header check, so no list is written and the
            ' status shows Msg(20) without its first character.
            Assert.Equal("", f.Run("HEAD" & vbLf & Tree))
            Assert.Equal(f.Msg(20).Substring(1), f.Status)
            ' An unsupported CHAR value gives Msg(19) with %1 replaced by that value.
            Assert.Equal("", f.Run(Tree.Replace("CHAR UTF-8", "CHAR UNICODE")))
            Assert.Equal(f.Msg(19).Substring(1).Replace("%1", "UNICODE"), f.Status)
            ' the log's place is taken by a folder: Cancel ends the run, the buttons come back
            IO.Directory.CreateDirectory(IO.Path.Combine(f.Dir, "tree.log"))
            ' Escape cancels the box Msg(8), which is shown when the log path, here a folder,
            ' cannot be opened.
            Using cancel As Process = FormHelper.Answer(f.Msg(8), "Escape")
                Assert.Equal("", f.Run(Tree))
                Assert.True(cancel.WaitForExit(60000))
            End Using
            Assert.True(f.Form.cmdNeu.Enabled And f.Form.cmdEditLog.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DatesCountByDayMonthYearAndRange()
        ' Sort index 2 is "none" in the sort list, so file order is kept. 15 MAR 1855, MAR 1855,
        ' ABT 1855, FROM 1855 TO 1860, 31 DEC 1855 and 1855/56 fall in the year. BET 1850 AND
        ' 1860, 1856 and 1 JAN 1856 fall out.
        Dim people As String = "0 HEAD" & vbLf & "1 CHAR UTF-8" & vbLf
        Dim dates() As String = {"15 MAR 1855", "MAR 1855", "ABT 1855", "BET 1850 AND 1860", "FROM 1855 TO 1860",
                                 "1856", "1 JAN 1856", "31 DEC 1855", "1855/56"}
        For i As Integer = 0 To dates.Length - 1
            people &= $"0 @I{i}@ INDI{vbLf}1 SOUR Buch{vbLf}1 BIRT{vbLf}2 DATE {dates(i)}{vbLf}"
        Next
        Using f As New FormHelper
            f.Form.rdbEmbed.Checked = True
            SearchTitle(f, "buch")
            f.Form.chkDateBir.Checked = True
            f.Form.txtDate1.Text = "18550000"
            f.Form.txtDate2.Text = "18551231"
            f.Form.cmbOutSort.SelectedIndex = 2
            Assert.Equal("I0 I1 I2 I4 I7 I8", FormHelper.Listed(f.Run(people & "0 TRLR")))
        End Using
    End Sub

    <Theory>
    <InlineData(1, "I1")>
    <InlineData(2, "I2")>
    <InlineData(3, "I3")>
    <InlineData(4, "I4")>
    <InlineData(5, "I5")>
    Public Sub EachCitizenshipMethodReadsItsOwnScheme(method As Integer, expected As String)
        ' Each person holds Bern as citizenship in a different form: a _BUERGERORT tag, a HEIM
        ' place, an EVEN Bürgerort with PLAC, an EVEN Bern with TYPE Bürgerort, and an EVEN with
        ' TYPE and PLAC. Method n lists person In alone.
        Const Citizens As String =
"0 HEAD
1 CHAR UTF-8
0 @I1@ INDI
1 SOUR Buch
1 _BUERGERORT Bern
0 @I2@ INDI
1 SOUR Buch
1 HEIM
2 PLAC Bern
0 @I3@ INDI
1 SOUR Buch
1 EVEN Bürgerort
2 PLAC Bern
0 @I4@ INDI
1 SOUR Buch
1 EVEN Bern
2 TYPE Bürgerort
0 @I5@ INDI
1 SOUR Buch
1 EVEN
2 TYPE Bürgerort
2 PLAC Bern
0 TRLR
"
        Using f As New FormHelper
            f.Form.rdbEmbed.Checked = True
            SearchTitle(f, "buch")
            f.Form.chkPlacBue.Checked = True
            f.Form.nudPlacBue.Value = method
            f.Form.txtPlac.Text = "bern"
            Assert.Equal(expected, FormHelper.Listed(f.Run(Citizens)))
        End Using
    End Sub

    <Fact>
    Public Sub ListIsSortedByNameOrByDate()
        ' By surname Öhler lands between Berger and Ohm, giving I2 I1 I3. By date the years 1801,
        ' 1850 and 1900 give I1 I3 I2. Index 2 keeps file order.
        Const People As String =
"0 HEAD
1 CHAR UTF-8
0 @I1@ INDI
1 NAME Zora /Öhler/
1 SOUR Buch
1 BIRT
2 DATE 1801
0 @I2@ INDI
1 NAME Anna /Berger/
1 SOUR Buch
1 BIRT
2 DATE 1900
0 @I3@ INDI
1 NAME Bea /Ohm/
1 SOUR Buch
1 BIRT
2 DATE 1850
0 TRLR
"
        Using f As New FormHelper
            f.Form.rdbEmbed.Checked = True
            SearchTitle(f, "buch")
            Assert.Equal("I2 I1 I3", FormHelper.Listed(f.Run(People)))
            f.Form.cmbOutSort.SelectedIndex = 1
            Assert.Equal("I1 I3 I2", FormHelper.Listed(f.Run(People)))
            f.Form.cmbOutSort.SelectedIndex = 2
            Assert.Equal("I1 I2 I3", FormHelper.Listed(f.Run(People)))
            f.Form.cmbOutSort.SelectedIndex = 0
            ' A record retyped as OBJE is no longer read as a person, so only two rows remain.
            Assert.Equal("I2 I1", FormHelper.Listed(f.Run(People.Replace("0 @I3@ INDI", "0 @I3@ OBJE"))))
        End Using
    End Sub

    <Fact>
    Public Sub NoteCriterionFindsPersonsByTheirNoteRecord()
        ' "*" lets every source match, so the pattern on the text of note record N1 alone picks
        ' I3, and the note is printed with that person.
        Using f As New FormHelper
            SearchTitle(f, "*")
            f.Form.txtPersNote.Text = "auswanderung*"
            Dim html As String = f.Run(Tree)
            Assert.Equal("I3", FormHelper.Listed(html))
            Assert.Contains("NOTE: </span>Auswanderung nach Amerika", html)
        End Using
    End Sub

    <Fact>
    Public Sub AllSixSearchTagsCanBeUsed()
        Using f As New FormHelper
            ' Only S2 matches in all six rows, and its citers come sorted by surname: Amsler,
            ' Huber, Zeller.
            For Each c As ComboBox In {f.Form.cmbTag1, f.Form.cmbTag2, f.Form.cmbTag3, f.Form.cmbTag4, f.Form.cmbTag5, f.Form.cmbTag6}
                c.SelectedIndex = 1
            Next
            For Each t As TextBox In {f.Form.txtSour1, f.Form.txtSour2, f.Form.txtSour3, f.Form.txtSour4, f.Form.txtSour5, f.Form.txtSour6}
                t.Text = "zivilstand*"
            Next
            Assert.Equal("I2 I4 I3", FormHelper.Listed(f.Run(Tree)))
        End Using
    End Sub

    <Fact>
    Public Sub OutputOptionsShapeTheList()
        ' Unlike the first test, REPO is resolved to the repository's name, address and city.
        ' nudOutLZ 2 ends the cell with two "<br>&nbsp;", and OCCU named in txtOutTagSup is left
        ' out of the list.
        Using f As New FormHelper
            SearchTitle(f, "kirchenbuch*")
            f.Form.txtNameTitl.Text = "Quellenliste"
            f.Form.chkOutId.Checked = True
            f.Form.nudOutLZ.Value = 2
            f.Form.chkTagOut.Checked = True
            f.Form.rdbTagOutSup.Checked = True
            f.Form.txtOutTagSup.Text = "OCCU"
            Dim html As String = f.Run(Tree)
            Assert.Contains("<h1><a name=""top""></a>Quellenliste</h1>", html)
            Assert.Contains("Kirchenbuch Bern, REPO: Staatsarchiv Bern, Falkenplatz 4, Bern", html)
            Assert.Contains("<br>&nbsp;<br>&nbsp;</td>", html)
            Assert.DoesNotContain("OCCU:", html)
        End Using
    End Sub

End Class
