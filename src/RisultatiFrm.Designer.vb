<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RisultatiFrm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.BoxOutput = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'BoxOutput
        '
        Me.BoxOutput.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BoxOutput.Location = New System.Drawing.Point(231, 69)
        Me.BoxOutput.Multiline = True
        Me.BoxOutput.Name = "BoxOutput"
        Me.BoxOutput.ReadOnly = True
        Me.BoxOutput.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.BoxOutput.Size = New System.Drawing.Size(131, 129)
        Me.BoxOutput.TabIndex = 5
        '
        'RisultatiFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 266)
        Me.Controls.Add(Me.BoxOutput)
        Me.Name = "RisultatiFrm"
        Me.Text = "Risultati"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BoxOutput As System.Windows.Forms.TextBox

End Class
