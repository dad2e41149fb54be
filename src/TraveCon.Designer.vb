<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TraveCon
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuovoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EsciToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatiGeneraliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LunghezzaTrattiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SezioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CarichiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RisultatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisualizzaRisultatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisualizzaDiagrammiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalvaRisultatiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreaDXFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgrLbl = New System.Windows.Forms.Label()
        Me.VersLbl = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.DatiToolStripMenuItem, Me.RisultatiToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(292, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuovoToolStripMenuItem, Me.ApriToolStripMenuItem, Me.SalvaToolStripMenuItem1, Me.EsciToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NuovoToolStripMenuItem
        '
        Me.NuovoToolStripMenuItem.Name = "NuovoToolStripMenuItem"
        Me.NuovoToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.NuovoToolStripMenuItem.Text = "Nuovo file dati"
        '
        'ApriToolStripMenuItem
        '
        Me.ApriToolStripMenuItem.Name = "ApriToolStripMenuItem"
        Me.ApriToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.ApriToolStripMenuItem.Text = "Apri file dati"
        '
        'SalvaToolStripMenuItem1
        '
        Me.SalvaToolStripMenuItem1.Name = "SalvaToolStripMenuItem1"
        Me.SalvaToolStripMenuItem1.Size = New System.Drawing.Size(154, 22)
        Me.SalvaToolStripMenuItem1.Text = "Salva file dati"
        '
        'EsciToolStripMenuItem
        '
        Me.EsciToolStripMenuItem.Name = "EsciToolStripMenuItem"
        Me.EsciToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.EsciToolStripMenuItem.Text = "Esci"
        '
        'DatiToolStripMenuItem
        '
        Me.DatiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatiGeneraliToolStripMenuItem, Me.LunghezzaTrattiToolStripMenuItem, Me.SezioniToolStripMenuItem, Me.CarichiToolStripMenuItem})
        Me.DatiToolStripMenuItem.Name = "DatiToolStripMenuItem"
        Me.DatiToolStripMenuItem.Size = New System.Drawing.Size(38, 20)
        Me.DatiToolStripMenuItem.Text = "Dati"
        '
        'DatiGeneraliToolStripMenuItem
        '
        Me.DatiGeneraliToolStripMenuItem.Name = "DatiGeneraliToolStripMenuItem"
        Me.DatiGeneraliToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.DatiGeneraliToolStripMenuItem.Text = "Dati generali"
        '
        'LunghezzaTrattiToolStripMenuItem
        '
        Me.LunghezzaTrattiToolStripMenuItem.Enabled = False
        Me.LunghezzaTrattiToolStripMenuItem.Name = "LunghezzaTrattiToolStripMenuItem"
        Me.LunghezzaTrattiToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.LunghezzaTrattiToolStripMenuItem.Text = "Lunghezza tratti"
        '
        'SezioniToolStripMenuItem
        '
        Me.SezioniToolStripMenuItem.Enabled = False
        Me.SezioniToolStripMenuItem.Name = "SezioniToolStripMenuItem"
        Me.SezioniToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SezioniToolStripMenuItem.Text = "Sezioni"
        '
        'CarichiToolStripMenuItem
        '
        Me.CarichiToolStripMenuItem.Enabled = False
        Me.CarichiToolStripMenuItem.Name = "CarichiToolStripMenuItem"
        Me.CarichiToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.CarichiToolStripMenuItem.Text = "Carichi sulla trave"
        '
        'RisultatiToolStripMenuItem
        '
        Me.RisultatiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VisualizzaRisultatiToolStripMenuItem, Me.VisualizzaDiagrammiToolStripMenuItem, Me.SalvaRisultatiToolStripMenuItem, Me.CreaDXFToolStripMenuItem})
        Me.RisultatiToolStripMenuItem.Name = "RisultatiToolStripMenuItem"
        Me.RisultatiToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.RisultatiToolStripMenuItem.Text = "Risultati"
        '
        'VisualizzaRisultatiToolStripMenuItem
        '
        Me.VisualizzaRisultatiToolStripMenuItem.Enabled = False
        Me.VisualizzaRisultatiToolStripMenuItem.Name = "VisualizzaRisultatiToolStripMenuItem"
        Me.VisualizzaRisultatiToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.VisualizzaRisultatiToolStripMenuItem.Text = "Visualizza risultati"
        '
        'VisualizzaDiagrammiToolStripMenuItem
        '
        Me.VisualizzaDiagrammiToolStripMenuItem.Enabled = False
        Me.VisualizzaDiagrammiToolStripMenuItem.Name = "VisualizzaDiagrammiToolStripMenuItem"
        Me.VisualizzaDiagrammiToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.VisualizzaDiagrammiToolStripMenuItem.Text = "Visualizza diagrammi"
        '
        'SalvaRisultatiToolStripMenuItem
        '
        Me.SalvaRisultatiToolStripMenuItem.Enabled = False
        Me.SalvaRisultatiToolStripMenuItem.Name = "SalvaRisultatiToolStripMenuItem"
        Me.SalvaRisultatiToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.SalvaRisultatiToolStripMenuItem.Text = "Salva risultati"
        '
        'CreaDXFToolStripMenuItem
        '
        Me.CreaDXFToolStripMenuItem.Enabled = False
        Me.CreaDXFToolStripMenuItem.Name = "CreaDXFToolStripMenuItem"
        Me.CreaDXFToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.CreaDXFToolStripMenuItem.Text = "Crea file DXF"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InfoToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(24, 20)
        Me.ToolStripMenuItem1.Text = "?"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.InfoToolStripMenuItem.Text = "Informazioni su..."
        '
        'ProgrLbl
        '
        Me.ProgrLbl.AutoSize = True
        Me.ProgrLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgrLbl.Location = New System.Drawing.Point(20, 40)
        Me.ProgrLbl.MinimumSize = New System.Drawing.Size(254, 0)
        Me.ProgrLbl.Name = "ProgrLbl"
        Me.ProgrLbl.Size = New System.Drawing.Size(254, 17)
        Me.ProgrLbl.TabIndex = 1
        Me.ProgrLbl.Text = "TraveCon"
        Me.ProgrLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VersLbl
        '
        Me.VersLbl.AutoSize = True
        Me.VersLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersLbl.Location = New System.Drawing.Point(12, 57)
        Me.VersLbl.MinimumSize = New System.Drawing.Size(268, 0)
        Me.VersLbl.Name = "VersLbl"
        Me.VersLbl.Size = New System.Drawing.Size(268, 15)
        Me.VersLbl.TabIndex = 5
        Me.VersLbl.Text = "versione 2"
        Me.VersLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TraveCon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.VersLbl)
        Me.Controls.Add(Me.ProgrLbl)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "TraveCon"
        Me.Text = "TraveCon 2013"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApriToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NuovoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EsciToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatiGeneraliToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LunghezzaTrattiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CarichiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProgrLbl As System.Windows.Forms.Label
    Friend WithEvents VersLbl As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SezioniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RisultatiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisualizzaRisultatiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisualizzaDiagrammiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalvaRisultatiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreaDXFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
