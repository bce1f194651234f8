Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.SourPerson.frmSourPerson
        End Sub
    End Class
End Namespace
