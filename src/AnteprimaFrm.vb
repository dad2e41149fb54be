Public Class AnteprimaFrm
    'Variabili di classe
    Public Xmin, Xmax, Ymin, Ymax As Single  'Scala in CS del diagramma
    Public Mmin, Mmax, Vmin, Vmax As Single  'Minimo e massimo del momento e taglio
    'Gestione dei diagrammi

    Private Sub AnteprimaFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PicGrafico.Width = Me.Width - 20
        PicGrafico.Height = Me.Height - 20
        Me.Text = "Diagrammi"
        nDiagr = 1
        TipoDiagr = 1
        ContaDiagrUd.Value = 1
        nPun = Trave.nPun
        ' Points run from 0 to nPun inclusive, so there are nPun + 1 of them.
        For i = 0 To nPun
            xPun(i) = Trave.Z(i) * 1000 'Importante: converto in mm
        Next i

        Xmin = Min1(0, nPun, xPun)
        Xmax = Max1(0, nPun, xPun)

        'troviamo il massimo e minimo del diagramma

        Mmin = 0
        Mmax = 0
        Vmin = 0
        Vmax = 0

        ' The extremes start at zero, so the axis always includes zero. They span every load
        ' condition, so switching condition keeps the same scale.
        For i = 1 To nCC
            Mmin = Math.Min(Mmin, Min1(0, nPun, CondCar(i).M))
            Mmax = Math.Max(Mmax, Max1(0, nPun, CondCar(i).M))
            Vmin = Math.Min(Vmin, Min1(0, nPun, CondCar(i).V))
            Vmax = Math.Max(Vmax, Max1(0, nPun, CondCar(i).V))
        Next i

        'Il diagramma del momento è invertito, perciò inverto anche i segni
        Ymin = -Mmax
        Ymax = -Mmin

        LeggiValori(nDiagr, TipoDiagr)

        'Aggiorno il grafico

        PicGrafico.Width = Me.Width - 20
        ' The extra 90 pixels leave room for the controls above the chart, which starts at y = 70.
        PicGrafico.Height = Me.Height - 90

        'Imposto lo stato del radiobutton
        MBtn.Checked = True

        AggiornaImmagine()

    End Sub

    Private Sub AnteprimaFrm_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        PicGrafico.Width = Me.Width - 20
        PicGrafico.Height = Me.Height - 90

        AggiornaImmagine()

    End Sub

    Private Sub ContaDiagrUd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContaDiagrUd.ValueChanged

        'Questa funzione permette di selezionare il diagramma desiderato.
        'Forziamo il valore a stare tra 1 e nCC


        If ContaDiagrUd.Value = 0 Then
            ' Assigning Value raises this event again, and that nested call runs with the clamped
            ' value.
            ContaDiagrUd.Value = 1
        ElseIf ContaDiagrUd.Value >= nCC Then
            ContaDiagrUd.Value = nCC
        End If

        'Convertiamo ed etichettiamo il valore sul diagramma

        nDiagr = ContaDiagrUd.Value
        NumDiagrLbl.Text = "Condizione di carico" + Str(nDiagr)

        'Importazione dei dati.

        LeggiValori(nDiagr, TipoDiagr)

        'Aggiorno l'immagine

        AggiornaImmagine()

    End Sub

    ''' <summary>
    ''' This handler runs both when MBtn is checked and when it is unchecked, so it covers the
    ''' switch to shear as well.
    ''' </summary>
    Private Sub MBtn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MBtn.CheckedChanged

        'Questa funzione permette il cambio del diagramma da taglio a momento.
        'Questa prevede la configurazione della situazione

        If MBtn.Checked = True Then
            'Imposto la variabile globale e il radio button
            TipoDiagr = 1
            VBtn.Checked = False

            'Etichettiamo il diagramma e scegliamo la nuova configurazione asse y
            TipoDiagrLbl.Text = "Diagramma del momento flettente"
            Ymin = -Mmax
            Ymax = -Mmin
        Else
            TipoDiagr = 2
            VBtn.Checked = True
            TipoDiagrLbl.Text = "Diagramma del taglio"
            Ymin = Vmin
            Ymax = Vmax
        End If

        'Importazione dei dati.

        LeggiValori(nDiagr, TipoDiagr)

        'Aggiorno l'immagine

        AggiornaImmagine()

    End Sub

    Private Sub PicGrafico_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PicGrafico.Paint

        'Questo evento, utilizzando le routine grafiche, disegna il diagramma selezionato.
        Call ScalaDisegnaDiagramma(False, Xmin, Xmax, Ymin, Ymax, PicGrafico, e, nPun, xPun, yPun)

    End Sub

    Private Sub AggiornaImmagine()
        ' Hiding and showing the picture box forces it to repaint, which raises Paint with the
        ' current data.
        PicGrafico.Visible = False
        PicGrafico.Visible = True
    End Sub

    Private Sub LeggiValori(ByVal nDiagr As Int16, ByVal TipoDiagr As Int16)

        If TipoDiagr = 1 Then
            For i = 0 To nPun
                ' The moment is negated so positive moments plot downward; Ymin and Ymax are set
                ' from -Mmax and -Mmin to match this sign.
                yPun(i) = -CondCar(nDiagr).M(i)
            Next i
        Else
            For i = 0 To nPun
                yPun(i) = CondCar(nDiagr).V(i)
            Next i
        End If

    End Sub

End Class
