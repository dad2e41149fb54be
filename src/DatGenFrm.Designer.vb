<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class DatGenFrm
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.OkBtn = New System.Windows.Forms.Button()
        Me.nCCTxt = New System.Windows.Forms.TextBox()
        Me.nCampTxt = New System.Windows.Forms.TextBox()
        Me.nCCLbl = New System.Windows.Forms.Label()
        Me.nPilLbl = New System.Windows.Forms.Label()
        Me.EscBtn = New System.Windows.Forms.Button()
        Me.MaterialeLbl = New System.Windows.Forms.Label()
        Me.EtraTxt = New System.Windows.Forms.TextBox()
        Me.EtraLbl = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SbaSinChk = New System.Windows.Forms.CheckBox()
        Me.SbaDesChk = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Sez1RBtn = New System.Windows.Forms.RadioButton()
        Me.Sez2RBtn = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'OkBtn
        '
        Me.OkBtn.Location = New System.Drawing.Point(29, 290)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(93, 23)
        Me.OkBtn.TabIndex = 7
        Me.OkBtn.Text = "Ok"
        Me.OkBtn.UseVisualStyleBackColor = True
        '
        'nCCTxt
        '
        Me.nCCTxt.Location = New System.Drawing.Point(209, 101)
        Me.nCCTxt.Name = "nCCTxt"
        Me.nCCTxt.Size = New System.Drawing.Size(65, 20)
        Me.nCCTxt.TabIndex = 3
        '
        'nCampTxt
        '
        Me.nCampTxt.Location = New System.Drawing.Point(209, 14)
        Me.nCampTxt.Name = "nCampTxt"
        Me.nCampTxt.Size = New System.Drawing.Size(65, 20)
        Me.nCampTxt.TabIndex = 0
        '
        'nCCLbl
        '
        Me.nCCLbl.AutoSize = True
        Me.nCCLbl.Location = New System.Drawing.Point(26, 104)
        Me.nCCLbl.Name = "nCCLbl"
        Me.nCCLbl.Size = New System.Drawing.Size(160, 13)
        Me.nCCLbl.TabIndex = 7
        Me.nCCLbl.Text = "numero di combinazioni di carico"
        '
        'nPilLbl
        '
        Me.nPilLbl.AutoSize = True
        Me.nPilLbl.Location = New System.Drawing.Point(26, 17)
        Me.nPilLbl.Name = "nPilLbl"
        Me.nPilLbl.Size = New System.Drawing.Size(97, 13)
        Me.nPilLbl.TabIndex = 6
        Me.nPilLbl.Text = "numero di campate"
        '
        'EscBtn
        '
        Me.EscBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.EscBtn.Location = New System.Drawing.Point(181, 290)
        Me.EscBtn.Name = "EscBtn"
        Me.EscBtn.Size = New System.Drawing.Size(93, 23)
        Me.EscBtn.TabIndex = 8
        Me.EscBtn.Text = "Annulla"
        Me.EscBtn.UseVisualStyleBackColor = True
        '
        'MaterialeLbl
        '
        Me.MaterialeLbl.AutoSize = True
        Me.MaterialeLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaterialeLbl.Location = New System.Drawing.Point(26, 225)
        Me.MaterialeLbl.Name = "MaterialeLbl"
        Me.MaterialeLbl.Size = New System.Drawing.Size(139, 13)
        Me.MaterialeLbl.TabIndex = 18
        Me.MaterialeLbl.Text = "dati relativi al materiale"
        '
        'EtraTxt
        '
        Me.EtraTxt.Location = New System.Drawing.Point(209, 251)
        Me.EtraTxt.Name = "EtraTxt"
        Me.EtraTxt.Size = New System.Drawing.Size(65, 20)
        Me.EtraTxt.TabIndex = 6
        '
        'EtraLbl
        '
        Me.EtraLbl.AutoSize = True
        Me.EtraLbl.Location = New System.Drawing.Point(26, 254)
        Me.EtraLbl.Name = "EtraLbl"
        Me.EtraLbl.Size = New System.Drawing.Size(115, 13)
        Me.EtraLbl.TabIndex = 17
        Me.EtraLbl.Text = "E = modulo di elasticità"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(280, 254)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "MPa"
        '
        'SbaSinChk
        '
        Me.SbaSinChk.AutoSize = True
        Me.SbaSinChk.Location = New System.Drawing.Point(29, 45)
        Me.SbaSinChk.Name = "SbaSinChk"
        Me.SbaSinChk.Size = New System.Drawing.Size(138, 17)
        Me.SbaSinChk.TabIndex = 1
        Me.SbaSinChk.Text = "c'è uno sbalzo a sinistra"
        Me.SbaSinChk.UseVisualStyleBackColor = True
        '
        'SbaDesChk
        '
        Me.SbaDesChk.AutoSize = True
        Me.SbaDesChk.Location = New System.Drawing.Point(29, 74)
        Me.SbaDesChk.Name = "SbaDesChk"
        Me.SbaDesChk.Size = New System.Drawing.Size(135, 17)
        Me.SbaDesChk.TabIndex = 2
        Me.SbaDesChk.Text = "c'è uno sbalzo a destra"
        Me.SbaDesChk.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(26, 138)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "tipo di sezione delle travi"
        '
        'Sez1RBtn
        '
        Me.Sez1RBtn.AutoSize = True
        Me.Sez1RBtn.Location = New System.Drawing.Point(29, 166)
        Me.Sez1RBtn.Name = "Sez1RBtn"
        Me.Sez1RBtn.Size = New System.Drawing.Size(105, 17)
        Me.Sez1RBtn.TabIndex = 4
        Me.Sez1RBtn.TabStop = True
        Me.Sez1RBtn.Text = "rettangolari o a T"
        Me.Sez1RBtn.UseVisualStyleBackColor = True
        '
        'Sez2RBtn
        '
        Me.Sez2RBtn.AutoSize = True
        Me.Sez2RBtn.Location = New System.Drawing.Point(29, 189)
        Me.Sez2RBtn.Name = "Sez2RBtn"
        Me.Sez2RBtn.Size = New System.Drawing.Size(72, 17)
        Me.Sez2RBtn.TabIndex = 5
        Me.Sez2RBtn.TabStop = True
        Me.Sez2RBtn.Text = "generiche"
        Me.Sez2RBtn.UseVisualStyleBackColor = True
        '
        'DatGenFrm
        '
        Me.AcceptButton = Me.OkBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.EscBtn
        Me.ClientSize = New System.Drawing.Size(330, 325)
        Me.Controls.Add(Me.Sez2RBtn)
        Me.Controls.Add(Me.Sez1RBtn)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SbaDesChk)
        Me.Controls.Add(Me.SbaSinChk)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.MaterialeLbl)
        Me.Controls.Add(Me.EtraTxt)
        Me.Controls.Add(Me.EtraLbl)
        Me.Controls.Add(Me.EscBtn)
        Me.Controls.Add(Me.OkBtn)
        Me.Controls.Add(Me.nCCTxt)
        Me.Controls.Add(Me.nCampTxt)
        Me.Controls.Add(Me.nCCLbl)
        Me.Controls.Add(Me.nPilLbl)
        Me.Name = "DatGenFrm"
        Me.Text = "Dati generali"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OkBtn As System.Windows.Forms.Button
    Friend WithEvents nCCTxt As System.Windows.Forms.TextBox
    Friend WithEvents nCampTxt As System.Windows.Forms.TextBox
    Friend WithEvents nCCLbl As System.Windows.Forms.Label
    Friend WithEvents nPilLbl As System.Windows.Forms.Label
    Friend WithEvents EscBtn As System.Windows.Forms.Button
    Friend WithEvents MaterialeLbl As System.Windows.Forms.Label
    Friend WithEvents EtraTxt As System.Windows.Forms.TextBox
    Friend WithEvents EtraLbl As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents SbaSinChk As System.Windows.Forms.CheckBox
    Friend WithEvents SbaDesChk As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Sez1RBtn As System.Windows.Forms.RadioButton
    Friend WithEvents Sez2RBtn As System.Windows.Forms.RadioButton
End Class
