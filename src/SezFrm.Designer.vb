<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SezFrm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.EscBtn = New System.Windows.Forms.Button()
        Me.OkBtn = New System.Windows.Forms.Button()
        Me.SezDgv = New System.Windows.Forms.DataGridView()
        Me.b = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.b1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.h1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tratto1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.SezDgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'EscBtn
        '
        Me.EscBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.EscBtn.Location = New System.Drawing.Point(180, 225)
        Me.EscBtn.Name = "EscBtn"
        Me.EscBtn.Size = New System.Drawing.Size(93, 23)
        Me.EscBtn.TabIndex = 7
        Me.EscBtn.Text = "Annulla"
        Me.EscBtn.UseVisualStyleBackColor = True
        '
        'OkBtn
        '
        Me.OkBtn.Location = New System.Drawing.Point(19, 225)
        Me.OkBtn.Name = "OkBtn"
        Me.OkBtn.Size = New System.Drawing.Size(93, 23)
        Me.OkBtn.TabIndex = 6
        Me.OkBtn.Text = "Ok"
        Me.OkBtn.UseVisualStyleBackColor = True
        '
        'SezDgv
        '
        Me.SezDgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SezDgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.b, Me.DataGridViewTextBoxColumn1, Me.b1, Me.h1, Me.tratto1})
        Me.SezDgv.Location = New System.Drawing.Point(19, 18)
        Me.SezDgv.Name = "SezDgv"
        Me.SezDgv.RowHeadersVisible = False
        Me.SezDgv.Size = New System.Drawing.Size(483, 47)
        Me.SezDgv.TabIndex = 5
        '
        'b
        '
        Me.b.HeaderText = "b anima [cm]"
        Me.b.Name = "b"
        Me.b.ToolTipText = "larghezza dell'anima della trave a T (o della sezione rettangolare)"
        Me.b.Width = 95
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "h totale (cm)"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ToolTipText = "altezza totale della trave (a T o rettangolare)"
        Me.DataGridViewTextBoxColumn1.Width = 95
        '
        'b1
        '
        Me.b1.HeaderText = "b ala [cm]"
        Me.b1.Name = "b1"
        Me.b1.ToolTipText = "larghezza totale dell'ala della trave a T; se la sezione è rettangolare non indic" & _
    "are valore"
        Me.b1.Width = 95
        '
        'h1
        '
        Me.h1.HeaderText = "h ala [cm]"
        Me.h1.Name = "h1"
        Me.h1.ToolTipText = "altezza dell'ala della trave a T; se la sezione è rettangolare non indicare valore" & _
    ""
        Me.h1.Width = 95
        '
        'tratto1
        '
        Me.tratto1.HeaderText = "campata"
        Me.tratto1.Name = "tratto1"
        Me.tratto1.ReadOnly = True
        Me.tratto1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'SezFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(525, 266)
        Me.Controls.Add(Me.EscBtn)
        Me.Controls.Add(Me.OkBtn)
        Me.Controls.Add(Me.SezDgv)
        Me.Name = "SezFrm"
        Me.Text = "Sezioni a T o rettangolari"
        CType(Me.SezDgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents EscBtn As System.Windows.Forms.Button
    Friend WithEvents OkBtn As System.Windows.Forms.Button
    Friend WithEvents SezDgv As System.Windows.Forms.DataGridView
    Friend WithEvents b As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents b1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents h1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tratto1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
