<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InfoFrm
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
        Me.ProgrLbl = New System.Windows.Forms.Label()
        Me.VersLbl = New System.Windows.Forms.Label()
        Me.OkBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ProgrLbl
        '
        Me.ProgrLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgrLbl.Location = New System.Drawing.Point(12, 20)
        Me.ProgrLbl.Name = "ProgrLbl"
        Me.ProgrLbl.Size = New System.Drawing.Size(268, 17)
        Me.ProgrLbl.TabIndex = 0
        Me.ProgrLbl.Text = "TraveCon"
        Me.ProgrLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VersLbl
        '
        Me.VersLbl.Location = New System.Drawing.Point(12, 45)
        Me.VersLbl.Name = "VersLbl"
        Me.VersLbl.Size = New System.Drawing.Size(268, 15)
        Me.VersLbl.TabIndex = 1
        Me.VersLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OkBtn
        '
        Me.OkBtn.Location = New System.Drawing.Point(100, 75)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(93, 23)
        Me.OkBtn.TabIndex = 2
        Me.OkBtn.Text = "Ok"
        Me.OkBtn.UseVisualStyleBackColor = True
        '
        'InfoFrm
        '
        Me.AcceptButton = Me.OkBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 115)
        Me.Controls.Add(Me.OkBtn)
        Me.Controls.Add(Me.VersLbl)
        Me.Controls.Add(Me.ProgrLbl)
        Me.Name = "InfoFrm"
        Me.Text = "Informazioni su TraveCon"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProgrLbl As System.Windows.Forms.Label
    Friend WithEvents VersLbl As System.Windows.Forms.Label
    Friend WithEvents OkBtn As System.Windows.Forms.Button
End Class
