''' <summary>
''' A form that closes from its button, whose caption is copied on load from frmSourPerson's close
''' button.
''' </summary>
Public Class frmShowExpl

#Region "Eigene Methoden"

  Private Sub FrmShowExpl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Reading My.Forms.frmSourPerson creates its default instance if none exists yet.
    cmdClose.Text = My.Forms.frmSourPerson.cmdClose.Text
  End Sub
#End Region

#Region "Eigene Controls"

  Private Sub CmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
    Me.Close()
  End Sub
#End Region

End Class
