' Declares the controls of a Windows Forms dialog and the private state that the form's other
' partial parts share: file paths, flags, counters, selection arrays, lookup arrays and four
' stream fields for reading, writing and logging. No member here runs code, so each field starts
' at its type default (Nothing, False or 0) until other code in the class assigns it. The Imports
' alias lets that code reach OFB_Base.Ini through the short name OFB.
Option Explicit On
Imports OFB = OFB_Base.Ini

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSourPerson
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the class attach through Handles clauses, and
    ''' assigning a new instance to one of these fields moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents rdbTagOutSup As System.Windows.Forms.RadioButton
    Friend WithEvents grpOutTagSup As System.Windows.Forms.GroupBox
    Friend WithEvents lblOutTagSup As System.Windows.Forms.Label
    Friend WithEvents lblOutSupTag As System.Windows.Forms.Label
    Friend WithEvents lblTagOut1 As System.Windows.Forms.Label
    Friend WithEvents lblTagOut2 As System.Windows.Forms.Label
    Friend WithEvents lblOutSup As System.Windows.Forms.Label
    Friend WithEvents chkLvl1Note As System.Windows.Forms.CheckBox
    Friend WithEvents pnlTagOut As System.Windows.Forms.Panel
    Friend WithEvents chkTagOut As System.Windows.Forms.CheckBox
    Friend WithEvents grpOutNL As System.Windows.Forms.GroupBox
    Friend WithEvents fileSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents grpUssdDatei As System.Windows.Forms.GroupBox
    Friend WithEvents cmdUssdSpeicher As System.Windows.Forms.Button
    Friend WithEvents cmdUssdLade As System.Windows.Forms.Button
    Friend WithEvents cmdInit As System.Windows.Forms.Button
    Friend WithEvents chkPersNoteLvl1 As System.Windows.Forms.CheckBox
    Friend WithEvents pnlTag6 As System.Windows.Forms.Panel
    Friend WithEvents pnlTag5 As System.Windows.Forms.Panel
    Friend WithEvents pnlTag4 As System.Windows.Forms.Panel
    Friend WithEvents pnlTag3 As System.Windows.Forms.Panel
    Friend WithEvents pnlTag2 As System.Windows.Forms.Panel
    Friend WithEvents pnlTag1 As System.Windows.Forms.Panel
    Friend WithEvents pnlSourTag4_6 As System.Windows.Forms.Panel
    Friend WithEvents chkOutId As System.Windows.Forms.CheckBox
    Friend WithEvents grpPlacBue As System.Windows.Forms.GroupBox
    Friend WithEvents txtPlacBue As System.Windows.Forms.TextBox
    Friend WithEvents lblPlacBue2 As System.Windows.Forms.Label
    Friend WithEvents lblPlacBueMeth As System.Windows.Forms.Label
    Friend WithEvents lblPlacBueSchem As System.Windows.Forms.Label
    Friend WithEvents lblPlacBueExpl As System.Windows.Forms.Label
    Friend WithEvents lblPlacBue1 As System.Windows.Forms.Label
    Friend WithEvents cmdHilfe As System.Windows.Forms.Button

    ''' <summary>
    ''' As a Const, this value is fixed at compile time, so any branch that tests it takes the same
    ''' path on every run.
    ''' </summary>
    Private Const TestLic As Boolean = True  'Testlizenz zulassen ?

    'Privat
    Private Const xDat As String = "999999"
    '-- Allgemeine Deklarationen (Identisch bei allen Projekten !)
    Private sIniFile As String
    Private boIniUsrDir As Boolean
    Private sLngDir As String
    Private sUssdFileLoaded As String
    Private iAnzDefFiles As Integer

    Private Const iDaysSave As Integer = 360              'Tage, die der Datei-Eintrag in der Liste als Default-Datei zum Speichern vorgehalten wird
    ''' <summary>
    ''' The c suffix makes the literal a Char rather than a one-character String.
    ''' </summary>
    Private Const cErsC As Char = "_"c
    Private sGedTxtEdit As String
    Private sLogTxtEdit As String
    Private boUtf8 As Boolean
    Private boDate2 As Boolean
    Private boPlDa As Boolean
    Private boPlac As Boolean
    ''' <summary>
    ''' These arrays are declared without bounds, so each is Nothing until it is assigned or sized
    ''' with ReDim. Reading Length or an element before then throws a NullReferenceException.
    ''' </summary>
    Private sSourSel1() As String
    Private sSourSel2() As String
    Private sSourSel3() As String
    Private sSourSel4() As String
    Private sSourSel5() As String
    Private sSourSel6() As String
    ''' <summary>
    ''' Like the source arrays above, these have no size until assigned. Their declarations alone do
    ''' not keep their lengths equal.
    ''' </summary>
    Private sPersSelSN() As String
    Private sPersSelGN() As String
    Private sPersSelSex() As String
    Private sPersSelRel() As String
    Private sPersSelNote() As String
    Private sPlacSel() As String
    Private iMaxI As Integer
    Private iMaxF As Integer
    Private iMaxS As Integer
    Private iMaxR As Integer
    Private boFam As Boolean
    Private boNot As Boolean
    Private boRep As Boolean
    Private boSou As Boolean
    Private boOutIdDat As Boolean
    Private iRecI As Integer
    Private iRecF As Integer
    Private iRecN As Integer
    Private iRecS As Integer
    Private iRecR As Integer
    Private iFndN As Integer
    Private sTxt As String
    Private sData As String
    Private iB As Integer
    Private cRtyp As Char
    Private sFrst As String
    Private xRef As String
    Private sGedFile As String
    Private sPersFile As String
    Private sLogFile As String
    Private iCntGed As Integer
    Private iCntGedMax As Integer
    ''' <summary>
    ''' The String and Integer arrays here share name stems, but nothing in the declarations ties
    ''' their lengths together. Each is Nothing until it is assigned.
    ''' </summary>
    Private sMonG() As String
    Private sDatVG() As String
    Private bMonG() As Integer
    Private bDatVG() As Integer
    Private iDatV2And() As Integer
    Private iDatV2To() As Integer
    Private sTg1 As String
    Private sTgN1 As String
    Private sTrCol As String
    Private boLinCo As Boolean
    ''' <summary>
    ''' Holds the HTML line-break tag as a constant, so output code can insert it without repeating
    ''' the literal.
    ''' </summary>
    Private Const sBr As String = "<br>"
    Private boOutNote1 As Boolean
    Private boOutNote2 As Boolean
    Private boOutAll As Boolean
    Private boFamc As Boolean

    Private sEliSpChar As String
    Private iEliSpChar As Integer
    Private iP As Integer
    ''' <summary>
    ''' These three constants share the same frame and differ only in the middle letter, which keeps
    ''' them distinct from one another. Being Const, they cannot change at run time.
    ''' </summary>
    Private Const sPhN As String = "€~N€"
    Private Const sPhR As String = "€~R€"
    Private Const sPhS As String = "€~S€"
    Private sBorder As String
    Private Const MskMax As Byte = 6
    ''' <summary>
    ''' Because these streams are held as fields, one can stay open across several method calls. A
    ''' StreamWriter buffers its output, so text reaches the file only after Flush, Close or Dispose
    ''' is called on it.
    ''' </summary>
    Private oFiR As IO.StreamReader   'File to read 
    Private oFiW As IO.StreamWriter   'File to write 
    Private oFiLog As IO.StreamWriter   'File Logfile 
    Private oFiOut As IO.StreamWriter

End Class
