<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CarichiFrm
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

    'NOTA: è richiesta dalla Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.CarichiDgv = New System.Windows.Forms.DataGridView
        Me.Carico = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.tratto = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NumDiagrLbl = New System.Windows.Forms.Label
        Me.ContaDiagrUd = New System.Windows.Forms.NumericUpDown
        Me.EscBtn = New System.Windows.Forms.Button
        Me.OkBtn = New System.Windows.Forms.Button
        Me.SelDiagrLbl = New System.Windows.Forms.Label
        Me.Q1Lbl = New System.Windows.Forms.Label
        Me.FsinTxt = New System.Windows.Forms.TextBox
        Me.FdesTxt = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        CType(Me.CarichiDgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContaDiagrUd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CarichiDgv
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CarichiDgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.CarichiDgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CarichiDgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Carico, Me.tratto})
        Me.CarichiDgv.Location = New System.Drawing.Point(20, 60)
        Me.CarichiDgv.Name = "CarichiDgv"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CarichiDgv.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.CarichiDgv.RowHeadersVisible = False
        Me.CarichiDgv.Size = New System.Drawing.Size(253, 87)
        Me.CarichiDgv.TabIndex = 0
        '
        'Carico
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Carico.DefaultCellStyle = DataGridViewCellStyle3
        Me.Carico.FillWeight = 150.0!
        Me.Carico.HeaderText = "carico uniforme q [kN/m]"
        Me.Carico.Name = "Carico"
        Me.Carico.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Carico.ToolTipText = "positiva se verso il basso"
        Me.Carico.Width = 150
        '
        'tratto
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.tratto.DefaultCellStyle = DataGridViewCellStyle4
        Me.tratto.HeaderText = "campata"
        Me.tratto.Name = "tratto"
        Me.tratto.ReadOnly = True
        Me.tratto.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'NumDiagrLbl
        '
        Me.NumDiagrLbl.AutoSize = True
        Me.NumDiagrLbl.Location = New System.Drawing.Point(17, 20)
        Me.NumDiagrLbl.Name = "NumDiagrLbl"
        Me.NumDiagrLbl.Size = New System.Drawing.Size(102, 13)
        Me.NumDiagrLbl.TabIndex = 1
        Me.NumDiagrLbl.Text = "Condizione di carico"
        '
        'ContaDiagrUd
        '
        Me.ContaDiagrUd.Location = New System.Drawing.Point(386, 18)
        Me.ContaDiagrUd.Name = "ContaDiagrUd"
        Me.ContaDiagrUd.Size = New System.Drawing.Size(37, 20)
        Me.ContaDiagrUd.TabIndex = 3
        '
        'EscBtn
        '
        Me.EscBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.EscBtn.Location = New System.Drawing.Point(300, 209)
        Me.EscBtn.Name = "EscBtn"
        Me.EscBtn.Size = New System.Drawing.Size(93, 23)
        Me.EscBtn.TabIndex = 4
        Me.EscBtn.Text = "Annulla"
        Me.EscBtn.UseVisualStyleBackColor = True
        '
        'OkBtn
        '
        Me.OkBtn.Location = New System.Drawing.Point(20, 209)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(93, 23)
        Me.OkBtn.TabIndex = 3
        Me.OkBtn.Text = "Ok"
        Me.OkBtn.UseVisualStyleBackColor = True
        '
        'SelDiagrLbl
        '
        Me.SelDiagrLbl.AutoSize = True
        Me.SelDiagrLbl.Location = New System.Drawing.Point(260, 20)
        Me.SelDiagrLbl.Name = "SelDiagrLbl"
        Me.SelDiagrLbl.Size = New System.Drawing.Size(112, 13)
        Me.SelDiagrLbl.TabIndex = 13
        Me.SelDiagrLbl.Text = "Seleziona cond.carico"
        '
        'Q1Lbl
        '
        Me.Q1Lbl.AutoSize = True
        Me.Q1Lbl.Location = New System.Drawing.Point(311, 64)
        Me.Q1Lbl.Name = "Q1Lbl"
        Me.Q1Lbl.Size = New System.Drawing.Size(145, 13)
        Me.Q1Lbl.TabIndex = 14
        Me.Q1Lbl.Text = "Forza all'estremo libero F [kN]"
        '
        'FsinTxt
        '
        Me.FsinTxt.Location = New System.Drawing.Point(314, 83)
        Me.FsinTxt.Name = "FsinTxt"
        Me.FsinTxt.Size = New System.Drawing.Size(80, 20)
        Me.FsinTxt.TabIndex = 1
        '
        'FdesTxt
        '
        Me.FdesTxt.Location = New System.Drawing.Point(314, 109)
        Me.FdesTxt.Name = "FdesTxt"
        Me.FdesTxt.Size = New System.Drawing.Size(80, 20)
        Me.FdesTxt.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(403, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "a sinistra"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(403, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "a destra"
        '
        'CarichiFrm
        '
        Me.AcceptButton = Me.OkBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.EscBtn
        Me.ClientSize = New System.Drawing.Size(492, 266)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.FdesTxt)
        Me.Controls.Add(Me.FsinTxt)
        Me.Controls.Add(Me.Q1Lbl)
        Me.Controls.Add(Me.SelDiagrLbl)
        Me.Controls.Add(Me.EscBtn)
        Me.Controls.Add(Me.OkBtn)
        Me.Controls.Add(Me.ContaDiagrUd)
        Me.Controls.Add(Me.NumDiagrLbl)
        Me.Controls.Add(Me.CarichiDgv)
        Me.Name = "CarichiFrm"
        Me.Text = "Carichi e momenti flettenti"
        CType(Me.CarichiDgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContaDiagrUd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CarichiDgv As System.Windows.Forms.DataGridView
    Friend WithEvents NumDiagrLbl As System.Windows.Forms.Label
    Friend WithEvents ContaDiagrUd As System.Windows.Forms.NumericUpDown
    Friend WithEvents EscBtn As System.Windows.Forms.Button
    Friend WithEvents OkBtn As System.Windows.Forms.Button
    Friend WithEvents SelDiagrLbl As System.Windows.Forms.Label
    Friend WithEvents Q1Lbl As System.Windows.Forms.Label
    Friend WithEvents FsinTxt As System.Windows.Forms.TextBox
    Friend WithEvents Carico As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tratto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FdesTxt As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
