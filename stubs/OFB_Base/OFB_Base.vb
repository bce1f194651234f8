' Stand-in for the base library OFB_Base, which is not to be had here: only the members that
' SourPerson calls, each doing its work from its arguments. Its licence check always refuses.
Imports System.Collections
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Namespace OFB_Base
    Public Class OFB_Base

        ''' <summary>The reader that ReadHeaderData assigns and closes.</summary>
        Public Shared oFiRead As StreamReader
        ''' <summary>Separator between two texts of one message.</summary>
        Public Shared sComChar As String = ", "

        Private Shared ReadOnly Ansi As Encoding = Encoding.GetEncoding(1252)

#Region "Folders, settings, licence"
        ''' <summary>Development folders: the folder holding the project folder whose bin the
        ''' program runs from, and its Lng folder; "" where the program does not run from a bin.</summary>
        Public Shared Sub GetProjectDirs(ByRef projectAppDir As String, ByRef projectLngDir As String)
            Dim dir As String = Path.GetDirectoryName(Application.ExecutablePath)
            Dim i As Integer = dir.LastIndexOf(Path.DirectorySeparatorChar & "bin" & Path.DirectorySeparatorChar)
            projectAppDir = ""
            projectLngDir = ""
            If i > 0 Then
                projectAppDir = Path.GetDirectoryName(dir.Substring(0, i))
                projectLngDir = Path.Combine(projectAppDir, "Lng")
            End If
        End Sub

        ''' <summary>The ini folder (the user folder, made where missing), the language folder
        ''' (projectLngDir where it exists, else appDir\Lng, ending in a separator) and the language
        ''' file: ged-de.lng for a German user interface, else ged-en.lng. group is not used here.</summary>
        Public Shared Sub DefineDirs_Lng(appDir As String, usrDir As String, projectAppDir As String, projectLngDir As String,
                                         ByRef iniDir As String, ByRef lngDir As String, ByRef iniInUsrDir As Boolean,
                                         ByRef gedLng() As String, group As String)
            Directory.CreateDirectory(usrDir)
            iniDir = usrDir
            iniInUsrDir = True
            lngDir = If(projectLngDir <> "" AndAlso Directory.Exists(projectLngDir), projectLngDir, Path.Combine(appDir, "Lng"))
            lngDir &= Path.DirectorySeparatorChar
            gedLng = {If(Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName = "de", "ged-de.lng", "ged-en.lng")}
        End Sub

        ''' <summary>Stand-in for the licence check: it always refuses. key stays "" and the answer
        ''' is 1, whatever the arguments.</summary>
        Public Shared Function GetLizenz(ByRef key As String, expiry As String, testAllowed As Boolean, dirs() As String) As Integer
            key = ""
            Return 1
        End Function

        ''' <summary>Editors and base folder from the name=value file OFB_Base.ini in iniDir, else in
        ''' appDir; missing entries give "" for the editors and the documents folder.</summary>
        Public Shared Sub GetBaseSetting(iniDir As String, appDir As String, ByRef gedEditor As String,
                                         ByRef logEditor As String, ByRef baseDir As String)
            Dim file As String = Path.Combine(iniDir, "OFB_Base.ini")
            Dim name As String = "", value As String = ""
            gedEditor = ""
            logEditor = ""
            baseDir = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            If Not IO.File.Exists(file) Then file = Path.Combine(appDir, "OFB_Base.ini")
            If Not IO.File.Exists(file) Then Return
            For Each line As String In IO.File.ReadAllLines(file)
                SplitNameText(name, value, line, "="c)
                Select Case name
                    Case "GedEditor" : gedEditor = value
                    Case "LogEditor" : logEditor = value
                    Case "BaseDir" : baseDir = value
                End Select
            Next
        End Sub
#End Region

#Region "Files"
        ''' <summary>First line of file, "" where it is missing or empty.</summary>
        Public Shared Function Get1LineFile(file As String) As String
            Return Get1LineIniFile(file, "", False)
        End Function

        ''' <summary>First line of file, else of altFile, else ""; trimmed unless boTrim is False
        ''' (a border attribute keeps its leading blank).</summary>
        Public Shared Function Get1LineIniFile(file As String, altFile As String, Optional boTrim As Boolean = True) As String
            If Not IO.File.Exists(file) Then file = altFile
            If Not IO.File.Exists(file) Then Return ""
            Using sr As New StreamReader(file, True)
                Dim line As String = sr.ReadLine()
                If line Is Nothing Then Return ""
                Return If(boTrim, line.Trim(), line)
            End Using
        End Function

        ''' <summary>Opens file in editor, or in the system's program for it where editor is "".</summary>
        Public Shared Sub EditFile(file As String, editor As String, caption As String, errorText As String)
            Try
                If editor = "" Then
                    Process.Start(file)
                Else
                    Process.Start(editor, """" & file & """")
                End If
            Catch ex As Exception
                MessageBox.Show(errorText & ex.Message, caption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        Public Shared Function IsLastSaveOlderThan(days As Integer, file As String) As Boolean
            Return IO.File.GetLastWriteTime(file) < Date.Now.AddDays(-days)
        End Function

        ''' <summary>True where file is UTF-8 (a BOM, or valid UTF-8 bytes). With convert, a file
        ''' that is not is rewritten from Windows-1252 as UTF-8 with BOM.</summary>
        Public Shared Function CheckAndConvert2Utf8N(file As String, convert As Boolean) As Boolean
            Dim bytes() As Byte = IO.File.ReadAllBytes(file)
            If bytes.Length >= 3 AndAlso bytes(0) = &HEF AndAlso bytes(1) = &HBB AndAlso bytes(2) = &HBF Then Return True
            Try
                Call New UTF8Encoding(False, True).GetString(bytes)
                Return True
            Catch ex As DecoderFallbackException
            End Try
            If Not convert Then Return False
            IO.File.WriteAllText(file, Ansi.GetString(bytes), Encoding.UTF8)
            Return True
        End Function

        Public Shared Function FileOpen4Read(file As String, utf8 As Boolean) As StreamReader
            Return New StreamReader(file, If(utf8, Encoding.UTF8, Ansi))
        End Function

        Public Shared Function FileOpen4Write(file As String, utf8 As Boolean) As StreamWriter
            Return New StreamWriter(file, False, If(utf8, Encoding.UTF8, Ansi))
        End Function

        Public Shared Function GetLinesOfFile(file As String) As Integer
            Dim n As Integer = 0
            Using sr As New StreamReader(file)
                Do While sr.ReadLine() IsNot Nothing
                    n += 1
                Loop
            End Using
            Return n
        End Function

        ''' <summary>Size of file in the unit: "K" KB, "M" MB, else bytes.</summary>
        Public Shared Function GetFileSize(file As String, unit As Char) As Double
            Dim size As Double = New FileInfo(file).Length
            Select Case unit
                Case "K"c : Return size / 1024
                Case "M"c : Return size / 1024 / 1024
            End Select
            Return size
        End Function

        ''' <summary>Reads the HEAD record: charSet is its CHAR value, line the CHAR line. iP is 9
        ''' where CHAR is not ASCII, ANSEL, ANSI or UTF-8, else 0 where the file starts with a
        ''' UTF-8 BOM, else 1.</summary>
        Public Shared Sub GetHeadData(file As String, ByRef iP As Integer, ByRef charSet As String, ByRef line As String)
            Dim tx As String
            charSet = ""
            Using sr As New StreamReader(file, Encoding.UTF8)
                tx = sr.ReadLine()
                Do
                    tx = sr.ReadLine()
                    If tx Is Nothing OrElse tx.TrimStart().StartsWith("0") Then Exit Do
                    If tx.Trim().StartsWith("1 CHAR") Then
                        line = tx
                        charSet = tx.Trim().Substring(6).Trim()
                    End If
                Loop
            End Using
            Dim bytes() As Byte = IO.File.ReadAllBytes(file)
            If Array.IndexOf({"ASCII", "ANSEL", "ANSI", "UTF-8"}, charSet.ToUpper()) < 0 Then
                iP = 9
            ElseIf bytes.Length >= 3 AndAlso bytes(0) = &HEF AndAlso bytes(1) = &HBB AndAlso bytes(2) = &HBF Then
                iP = 0
            Else
                iP = 1
            End If
        End Sub
#End Region

#Region "Texts"
        ''' <summary>text with %1 to %4 replaced by p1 to p4.</summary>
        Public Shared Function InsDat(text As String, Optional p1 As String = "", Optional p2 As String = "",
                                     Optional p3 As String = "", Optional p4 As String = "") As String
            Return text.Replace("%1", p1).Replace("%2", p2).Replace("%3", p3).Replace("%4", p4)
        End Function

        ''' <summary>name and value around the first sep; without sep the whole line is the name.</summary>
        Public Shared Sub SplitNameText(ByRef name As String, ByRef value As String, line As String, sep As Char)
            Dim i As Integer = line.IndexOf(sep)
            If i < 0 Then
                name = line.Trim()
                value = ""
            Else
                name = line.Substring(0, i).Trim()
                value = line.Substring(i + 1)
            End If
        End Sub

        ''' <summary>"1 BIRT Y" gives tag "1 BIRT" and data "Y"; without data, data is "".
        ''' With boTrim the data is trimmed.</summary>
        Public Shared Sub SplitTagMerkmal(ByRef tag As String, ByRef data As String, line As String, boTrim As Boolean)
            Dim i As Integer = line.IndexOf(" "c, 2)
            If i < 0 Then
                tag = line.TrimEnd()
                data = ""
            Else
                tag = line.Substring(0, i)
                data = line.Substring(i + 1)
            End If
            If boTrim Then data = data.Trim()
        End Sub

        ''' <summary>The GEDCOM date words: qualifiers in sDatV (bDatV: 1 opens a range, 2 closes
        ''' one, else 0; iV2And and iV2To: the indices of the qualifiers closed by AND and by TO),
        ''' month names in sMon with their numbers in bMon. boGed gives the GEDCOM words, boDe the
        ''' German ones.</summary>
        Public Shared Sub GetDateTexte(boGed As Boolean, ByRef sDatV() As String, ByRef sMon() As String,
                                       ByRef bDatV() As Integer, ByRef bMon() As Integer,
                                       ByRef iV2And() As Integer, ByRef iV2To() As Integer, boDe As Boolean)
            Dim mon As New List(Of String), dat As New List(Of String)
            If boGed Then
                mon.AddRange({"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"})
                dat.AddRange({"ABT", "CAL", "EST", "BEF", "AFT", "INT", "BET", "AND", "FROM", "TO"})
            End If
            If boDe Then
                mon.AddRange({"JAN", "FEB", "MÄR", "APR", "MAI", "JUN", "JUL", "AUG", "SEP", "OKT", "NOV", "DEZ"})
                dat.AddRange({"UM", "CA", "GESCH", "VOR", "NACH", "INT", "ZW", "UND", "VON", "BIS"})
            End If
            sMon = mon.ToArray()
            sDatV = dat.ToArray()
            bMon = New Integer(sMon.Length - 1) {}
            bDatV = New Integer(sDatV.Length - 1) {}
            For i As Integer = 0 To sMon.Length - 1
                bMon(i) = i Mod 12 + 1
            Next
            ' each set of ten words ends with BET AND FROM TO (ZW UND VON BIS)
            Dim closedByAnd As New List(Of Integer), closedByTo As New List(Of Integer)
            For i As Integer = 6 To sDatV.Length - 1 Step 10
                bDatV(i) = 1 : bDatV(i + 1) = 2 : bDatV(i + 2) = 1 : bDatV(i + 3) = 2
                closedByAnd.Add(i)
                closedByTo.Add(i + 2)
            Next
            iV2And = closedByAnd.ToArray()
            iV2To = closedByTo.ToArray()
        End Sub

        ''' <summary>Sorted, each value once.</summary>
        Public Shared Function ReduceMulti2One(list As ArrayList) As ArrayList
            Dim result As New ArrayList
            Dim sorted As ArrayList = CType(list.Clone(), ArrayList)
            sorted.Sort()
            For Each item As Object In sorted
                If result.Count = 0 OrElse Not result(result.Count - 1).Equals(item) Then result.Add(item)
            Next
            Return result
        End Function

        ''' <summary>Shortens path in its middle with "..." until it fits pixels in font.</summary>
        Public Shared Sub BuildShortPath(ByRef path As String, pixels As Integer, font As Drawing.Font)
            Dim cut As Integer = 1
            Dim full As String = path
            Do While TextRenderer.MeasureText(path, font).Width > pixels AndAlso cut < full.Length - 1
                Dim keep As Integer = (full.Length - cut) \ 2
                path = full.Substring(0, keep) & "..." & full.Substring(full.Length - (full.Length - cut - keep))
                cut += 1
            Loop
        End Sub

        ''' <summary>Runs of blanks as one.</summary>
        Public Shared Function RemMultBlank(text As String) As String
            Do While text.Contains("  ")
                text = text.Replace("  ", " ")
            Loop
            Return text
        End Function

        ''' <summary>ä ö ü ß and the capitals as ae oe ue ss.</summary>
        Public Shared Function Umlaut2Text(text As String) As String
            Return text.Replace("ä", "ae").Replace("ö", "oe").Replace("ü", "ue").Replace("ß", "ss") _
                       .Replace("Ä", "Ae").Replace("Ö", "Oe").Replace("Ü", "Ue")
        End Function

        ''' <summary>Sorts the entries from..to of arr's second dimension by the rows key1, key2
        ''' and key3, moving every row along.</summary>
        Public Shared Sub SortString_3Z(ByRef arr(,) As String, from As Integer, [to] As Integer,
                                        key1 As Integer, key2 As Integer, key3 As Integer, ascending As Boolean)
            Dim a(,) As String = arr
            Dim idx As New List(Of Integer)
            For i As Integer = from To [to]
                idx.Add(i)
            Next
            idx.Sort(Function(x, y)
                         Dim c As Integer = 0
                         For Each k As Integer In {key1, key2, key3}
                             If c = 0 Then c = String.CompareOrdinal(a(k, x), a(k, y))
                         Next
                         If Not ascending Then c = -c
                         Return If(c = 0, x.CompareTo(y), c)
                     End Function)
            Dim copy(,) As String = CType(arr.Clone(), String(,))
            For n As Integer = 0 To idx.Count - 1
                For r As Integer = 0 To arr.GetUpperBound(0)
                    arr(r, from + n) = copy(r, idx(n))
                Next
            Next
        End Sub
#End Region

    End Class
End Namespace
