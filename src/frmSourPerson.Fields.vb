' Declares the shared state of a Windows form that works with GEDCOM-style records: paths, fixed
' tag tables, selection flags, ID and data lists, and HTML fragments used when building output.
' The other parts of the partial class read and write these fields, so their array bounds and list
' contents are shared contracts. The constructor builds the designer controls, and Dispose
' releases them before the base form cleans up.
Imports VB = Microsoft.VisualBasic
Imports System


Partial Public Class frmSourPerson
    Inherits System.Windows.Forms.Form

    'Windows Form-Designer erfordert diese Deklaration.

#Region " Variablen "
    Private ReadOnly PgmVers As String = "1.2.0"
    Private ReadOnly Base As OFB_Base.OFB_Base = New OFB_Base.OFB_Base
    Private sHomeP As String = ""
    ''' <summary>
    ''' Application.ExecutablePath includes the executable's file name, not just its folder.
    ''' </summary>
    Private sAppDir As String = Application.ExecutablePath
    ''' <summary>
    ''' This is the per-user roaming application data folder.
    ''' </summary>
    Private sUsrDir As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData)
    Private ProjectLngDir As String = ""
    Private ProjectAppDir As String = ""
    Private sBaseDir As String = "C:\"
    Private ReadOnly sPgmName As String = "SourPerson"
    Private sIniDir As String = ""
    Private ReadOnly sIniFiNa As String = "\SourPerson.ini"
    Private boLoad As Boolean = True
    Private sGedLng() As String = {"ged-de.lng"}
    Private ReadOnly sR As String = "¤@"
    ''' <summary>
    ''' Index 0 is an empty entry, so real tags start at 1. Dotted entries such as DATA.AGNC name a
    ''' subtag under its parent tag.
    ''' </summary>
    Private ReadOnly sSourTag() As String = {"", "TITL", "TEXT", "NOTE", "PUBL", "AUTH", "DATA.AGNC", "DATA.NOTE", "REPO.NAME", _
                                  "REPO.ADDR", "REPO.NOTE"}
    ''' <summary>
    ''' The array has 11 entries, so this is 10, the highest index. boTagSel is sized from it and
    ''' therefore has one flag for each entry of sSourTag, including the empty one.
    ''' </summary>
    Private ReadOnly iSourTag As Byte = sSourTag.Length - 1
    ''' <summary>
    ''' VB array declarations give the upper bound, so (5) means six elements, indices 0 to 5. The
    ''' same holds for the other arrays here.
    ''' </summary>
    Private iSourSel(5) As Integer
    Private boTagSel(iSourTag) As Boolean
    Private boPlacSel(3) As Boolean
    Private boDateSel(2) As Boolean
    Private boPersSel(6) As Boolean
    Private sDateSel(1) As String
    Private bSourSelAnz As Byte = 0
    Private ReadOnly bI As Byte = 17
    Private ReadOnly bF As Byte = 8
    Private ReadOnly bS As Byte = 8
    Private ReadOnly bR As Byte = 3
    ''' <summary>
    ''' With bI = 17, this gives 18 rows and a single column. The one-column starting size suggests
    ''' the second dimension is grown later.
    ''' </summary>
    Private sDaI(bI, 0) As String
    Private sDaF(bF, 0) As String
    Private sDaS(bS, 0) As String
    ''' <summary>
    ''' With bR = 3, this is a 4 by 3 array.
    ''' </summary>
    Private sDaR(bR, 2) As String
    Private aIdNS As New ArrayList
    Private aIdND As New ArrayList
    Private aIdNR As New ArrayList
    Private aIdNI As New ArrayList
    Private aIdR As New ArrayList
    Private aIdS As New ArrayList
    Private aIdI As New ArrayList
    Private aIdF As New ArrayList
    Private aIdIor As New ArrayList
    Private aIdIso As New ArrayList
    Private aNoteId As New ArrayList
    Private aNoteDat As New ArrayList
    Private aRepoId As New ArrayList
    Private aRepoDat As New ArrayList
    Private aSourId As New ArrayList
    Private aSourDat As New ArrayList
    Private aIndiId As New ArrayList
    Private aIndiDat As New ArrayList
    Private aFamId As New ArrayList
    Private aFamDat As New ArrayList
    Private aIdFout As New ArrayList
    Private iIndi(1, 0) As Integer
    Private sSrt(4, 0) As String
    Private iBuff As Integer = 0
    Private aBuff As New ArrayList
    ''' <summary>
    ''' HTML fragments that use CSS classes and inline styles and are concatenated into table cells
    ''' and rows.
    ''' </summary>
    Private ReadOnly sLzT As String = "<span class=""lzt"">&nbsp;</span></td>"
    Private ReadOnly sTg1O As String = "; <span class=""tg1"">"
    Private ReadOnly sTg2 As String = ", <span class=""tg2"">"
    Private ReadOnly sTgN2 As String = ", <span class=""tgn"">"
    Private ReadOnly sTgS1 As String = "<br><span class=""tgs"">"
    Private ReadOnly sTgS2 As String = ", <span class=""tgs"">"
    Private ReadOnly sPan As String = "</span>"
    Private ReadOnly sLsp As String = "<td>&nbsp;</td>"
    Private ReadOnly sFamTit As String = "<br><span style=""color:blue; font-style:italic; font-weight:bold; "">FAM: </span>"
    Private ReadOnly sTrColO As String = "<tr bgcolor=""whitesmoke"">"
    Private ReadOnly aSkipTagO As New ArrayList From {"GIVN", "MAP", "SUBM", "SURN", "ANCI", "DESI", _
    "AFN", "RFN", "OBJE", "REPO", "RIN", "_LOC", "_UID", "CHAN", "_CREAT", "FONE", "ROMN", "HUSB", "WIFE", "CHIL"}
    ''' <summary>
    ''' Every tag in this list also appears in aSkipTagO.
    ''' </summary>
    Private ReadOnly aSkipTagMin As New ArrayList From {"GIVN", "MAP", "SUBM", "SURN", "_LOC", "_UID", "CHAN", "_CREAT", _
                "FONE", "ROMN"}
    ''' <summary>
    ''' Starts empty and is filled elsewhere. aOut1 and aOut2 likewise start empty.
    ''' </summary>
    Private aSkipTag As New ArrayList
    Private aOut1 As New ArrayList
    Private aOut2 As New ArrayList
    Private ReadOnly aOut1O As New ArrayList From {"NAME", "SOUR", "BIRT", "BURI", "CHR", "DEAT", "SEX", _
    "RELI", "FAMS", "MARR", "DIV"}
    Private aOut2O As New ArrayList From {"SOUR", "TYPE", "DATE", "PLAC"}
    Private ReadOnly sPlacBue() As String = {"", "_BUERGERORT", "HEIM", "Bürgerort", "Bürgerort", "Bürgerort"}
    ''' <summary>
    ''' MskMax is an upper bound, so each array has MskMax + 1 elements.
    ''' </summary>
    Private MskOld(MskMax) As String
    Private MskNew(MskMax) As String
    ''' <summary>
    ''' Shared, so every instance of the form sees the same 11 entries.
    ''' </summary>
    Public Shared lFd(10) As String
    Private lMs(55) As String
    Private lMe(5) As String
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the components
        ' throws.
        Try
            ' When disposing is False, the managed components are not touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
