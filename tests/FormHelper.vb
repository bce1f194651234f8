Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Makes frmSourPerson as its Load does up to the licence check (the six tag lists, the folders,
''' the language), then the form defaults behind the check (InitFormData). Private members are
''' reached by reflection. Each helper works in a lower-case folder of its own.
''' </summary>
Friend NotInheritable Class FormHelper
    Implements IDisposable

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
    Public ReadOnly Form As New frmSourPerson
    Public ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "sope" & Guid.NewGuid().ToString("n"))

    Public Sub New(Optional german As Boolean = False)
        Directory.CreateDirectory(Dir)
        For Each cmb As ComboBox In {Form.cmbTag1, Form.cmbTag2, Form.cmbTag3, Form.cmbTag4, Form.cmbTag5, Form.cmbTag6}
            cmb.Items.AddRange(GetField("sSourTag"))
            cmb.SelectedIndex = 0
        Next
        SetField("sAppDir", Dir)
        SetField("sIniDir", Dir)
        SetField("sIniFile", Dir & GetField("sIniFiNa"))
        Invoke("GetLngData", german)
        Invoke("InitFormData")
    End Sub

    Public Function Invoke(name As String, ParamArray args() As Object) As Object
        Return GetType(frmSourPerson).GetMethod(name, Flags).Invoke(Form, args)
    End Function

    Public Function GetField(name As String) As Object
        Return GetType(frmSourPerson).GetField(name, Flags).GetValue(Form)
    End Function

    Public Sub SetField(name As String, value As Object)
        GetType(frmSourPerson).GetField(name, Flags).SetValue(Form, value)
    End Sub

    ''' <summary>lMs(i), the message text in the form's language.</summary>
    Public Function Msg(i As Integer) As String
        Return CType(GetField("lMs"), String())(i)
    End Function

    ''' <summary>The status line without its leading blank.</summary>
    Public ReadOnly Property Status As String
        Get
            Return Form.tssLabel.Text.Trim()
        End Get
    End Property

    Public Function WriteFile(name As String, text As String) As String
        Dim file As String = Path.Combine(Dir, name)
        IO.File.WriteAllText(file, text)
        Return file
    End Function

    ''' <summary>
    ''' Names the GEDCOM file, saves the selection as UssdSpeicher does after its dialog, clicks
    ''' Start and returns the list ("" where none was written).
    ''' </summary>
    Public Function Run(ged As String) As String
        Form.txtGedDatei.Text = WriteFile("tree.ged", ged)
        Invoke("CheckGedFileExists")
        SetField("sUssdFileLoaded", Path.Combine(Dir, "sel.ussd"))
        Invoke("WriteUssdData")
        SetField("boLoad", False)
        Invoke("Add1CmbUssdDatei", GetField("sUssdFileLoaded"))
        SetField("boLoad", True)
        Invoke("SetBaseColor")
        Invoke("CmdStart_Click", Nothing, EventArgs.Empty)
        Dim list As String = Path.Combine(Dir, "tree_sope.html")
        Return If(IO.File.Exists(list), IO.File.ReadAllText(list), "")
    End Function

    ''' <summary>Loads a control file as cmdUssdLade does after its dialog.</summary>
    Public Sub LoadUssd(file As String)
        Invoke("InitFormData")
        SetField("boLoad", False)
        Invoke("Add1CmbUssdDatei", file)
        SetField("boLoad", True)
        Invoke("UssdLade", "B"c)
    End Sub

    ''' <summary>
    ''' Presses key in the message box with this caption once it shows. "--window 0" presses and
    ''' releases it at the focus alike, so no key stays down when the box closes on the press.
    ''' </summary>
    Public Shared Function Answer(caption As String, key As String) As Process
        Return Process.Start(New ProcessStartInfo("xdotool", $"search --sync --onlyvisible --name ""^{caption}$"" windowfocus --sync key --window 0 {key}") With {.UseShellExecute = False})
    End Function

    ''' <summary>The person ids of the list's rows, in their order.</summary>
    Public Shared Function Listed(html As String) As String
        Return String.Join(" ", Text.RegularExpressions.Regex.Matches(html, "<td>\d+</td><td>&nbsp;</td><td>(\w+)</td>") _
                           .Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Groups(1).Value))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        Directory.Delete(Dir, True)
    End Sub
End Class
