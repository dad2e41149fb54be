<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SezGenFrm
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
    'Non modificarla utilizzando l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.EscBtn = New System.Windows.Forms.Button()
        Me.OkBtn = New System.Windows.Forms.Button()
        Me.SezGenDgv = New System.Windows.Forms.DataGridView()
        Me.Iner = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tratto1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.SezGenDgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EscBtn
        '
        Me.EscBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.EscBtn.Location = New System.Drawing.Point(180, 225)
        Me.EscBtn.Name = "EscBtn"
        Me.EscBtn.Size = New System.Drawing.Size(93, 23)
        Me.EscBtn.TabIndex = 10
        Me.EscBtn.Text = "Annulla"
        Me.EscBtn.UseVisualStyleBackColor = True
        '
        'OkBtn
        '
        Me.OkBtn.Location = New System.Drawing.Point(19, 225)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(93, 23)
        Me.OkBtn.TabIndex = 9
        Me.OkBtn.Text = "Ok"
        Me.OkBtn.UseVisualStyleBackColor = True
        '
        'SezGenDgv
        '
        Me.SezGenDgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SezGenDgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Iner, Me.tratto1})
        Me.SezGenDgv.Location = New System.Drawing.Point(19, 18)
        Me.SezGenDgv.Name = "SezGenDgv"
        Me.SezGenDgv.RowHeadersVisible = False
        Me.SezGenDgv.Size = New System.Drawing.Size(223, 47)
        Me.SezGenDgv.TabIndex = 8
        '
        'Iner
        '
        Me.Iner.HeaderText = "mom. inerzia [cm4]"
        Me.Iner.Name = "Iner"
        Me.Iner.ToolTipText = "momento d'inerzia della sezione"
        Me.Iner.Width = 120
        '
        'tratto1
        '
        Me.tratto1.HeaderText = "campata"
        Me.tratto1.Name = "tratto1"
        Me.tratto1.ReadOnly = True
        Me.tratto1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'SezGenFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.EscBtn)
        Me.Controls.Add(Me.OkBtn)
        Me.Controls.Add(Me.SezGenDgv)
        Me.Name = "SezGenFrm"
        Me.Text = "Sezioni di forma qualsiasi"
        CType(Me.SezGenDgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents EscBtn As System.Windows.Forms.Button
    Friend WithEvents OkBtn As System.Windows.Forms.Button
    Friend WithEvents SezGenDgv As System.Windows.Forms.DataGridView
    Friend WithEvents Iner As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tratto1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
