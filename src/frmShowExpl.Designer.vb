<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowExpl
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShowExpl))
        Me.cmdClose = New System.Windows.Forms.Button
        Me.lblTagExpl3 = New System.Windows.Forms.Label
        Me.lblTagExpl1 = New System.Windows.Forms.Label
        Me.lblExplTitel = New System.Windows.Forms.Label
        Me.lblTagExpl2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdClose.Location = New System.Drawing.Point(336, 215)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(84, 24)
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = "Schließen"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'lblTagExpl3
        '
        Me.lblTagExpl3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTagExpl3.AutoSize = True
        Me.lblTagExpl3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTagExpl3.Location = New System.Drawing.Point(12, 182)
        Me.lblTagExpl3.Name = "lblTagExpl3"
        Me.lblTagExpl3.Size = New System.Drawing.Size(275, 52)
        Me.lblTagExpl3.TabIndex = 80
        Me.lblTagExpl3.Text = resources.GetString("lblTagExpl3.Text")
        '
        'lblTagExpl1
        '
        Me.lblTagExpl1.AutoSize = True
        Me.lblTagExpl1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTagExpl1.Location = New System.Drawing.Point(12, 32)
        Me.lblTagExpl1.Name = "lblTagExpl1"
        Me.lblTagExpl1.Size = New System.Drawing.Size(368, 13)
        Me.lblTagExpl1.TabIndex = 0
        Me.lblTagExpl1.Text = "Für die nachfolgend beschriebene Tags werden die Texte übernommen von:"
        '
        'lblExplTitel
        '
        Me.lblExplTitel.AutoSize = True
        Me.lblExplTitel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExplTitel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblExplTitel.Location = New System.Drawing.Point(12, 12)
        Me.lblExplTitel.Name = "lblExplTitel"
        Me.lblExplTitel.Size = New System.Drawing.Size(254, 15)
        Me.lblExplTitel.TabIndex = 81
        Me.lblExplTitel.Text = "Erklärung zur Auswahl der SOUR-Tags"
        '
        'lblTagExpl2
        '
        Me.lblTagExpl2.AutoSize = True
        Me.lblTagExpl2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTagExpl2.Location = New System.Drawing.Point(20, 48)
        Me.lblTagExpl2.Name = "lblTagExpl2"
        Me.lblTagExpl2.Size = New System.Drawing.Size(300, 130)
        Me.lblTagExpl2.TabIndex = 83
        Me.lblTagExpl2.Text = resources.GetString("lblTagExpl2.Text")
        '
        'frmShowExpl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 251)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblTagExpl2)
        Me.Controls.Add(Me.lblTagExpl3)
        Me.Controls.Add(Me.lblExplTitel)
        Me.Controls.Add(Me.lblTagExpl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(450, 290)
        Me.Name = "frmShowExpl"
        Me.Text = "Datenauswahl Erklärungen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lblTagExpl3 As System.Windows.Forms.Label
    Friend WithEvents lblTagExpl1 As System.Windows.Forms.Label
    Friend WithEvents lblExplTitel As System.Windows.Forms.Label
    Friend WithEvents lblTagExpl2 As System.Windows.Forms.Label
End Class
