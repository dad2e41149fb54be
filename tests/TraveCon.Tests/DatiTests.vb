''' <summary>
''' Drives the data-entry forms as a user would. Each test resets the main form with Principale and
''' sets up the global beam data with ImpostaTrave. It then fills text boxes or grid cells, presses
''' OK or Esc, and checks the global arrays and menu states that result. Inputs use comma decimals
''' and DBNull cells, so the tests also cover how the forms parse what is typed or cleared.
''' </summary>
Public Class DatiTests

    <Fact>
    Public Sub DatiGenerali_MemorizzaDimensionaEAttivaIMenu()
        Dim F = Principale()
        Dim D = Forme.DatGenFrm
        D.Show()
        D.nCampTxt.Text = "3"
        D.SbaSinChk.Checked = True
        D.nCCTxt.Text = "2"
        D.Sez2RBtn.Checked = True
        ' The test expects the comma to be read as the decimal separator, giving 30000.5.
        D.EtraTxt.Text = "30000,5"
        ' After OK the arrays are expected to be sized for nCamp = 3 with index 0 and 4 for the
        ' overhangs (UBound 4). The load arrays are sized to nCC = 2.
        D.OkBtn.PerformClick()

        Assert.Equal(3S, nCamp)
        Assert.True(SbaSin)
        Assert.False(SbaDes)
        Assert.Equal(2S, nCC)
        Assert.Equal(2S, TipoSez)
        Assert.Equal(30000.5!, Etra)
        Assert.Equal(4, UBound(Ltra))
        Assert.Equal(4, UBound(Itra))
        Assert.Equal(2, UBound(Q, 2))
        Assert.Equal(2, UBound(Fsin))
        Assert.True(DatiDaSalvare)
        Assert.True(F.LunghezzaTrattiToolStripMenuItem.Enabled)
        Assert.True(F.CarichiToolStripMenuItem.Enabled)
        Assert.False(F.VisualizzaRisultatiToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub LunghezzaTratti_LeggeLaVirgolaESaltaLoSbalzoAssente()
        Principale()
        ImpostaTrave(2, 0, 0)
        SbaDes = True
        Dim D = Forme.LungFrm
        D.Show()
        ' Two spans plus the right overhang give three rows. Without a left overhang, row 0 fills
        ' Ltra(1) and the last row fills Ltra(3), so Ltra(0) stays 0.
        Assert.Equal(3, D.LungDgv.Rows.Count)
        D.LungDgv.Item(0, 0).Value = "1,5"
        D.LungDgv.Item(0, 1).Value = "4"
        D.LungDgv.Item(0, 2).Value = "2,25"
        D.OkBtn.PerformClick()

        Assert.Equal({0, 1.5!, 4, 2.25!}, Ltra)
    End Sub

    <Fact>
    Public Sub Sezioni_CalcolaLInerziaDellaSezioneAT()
        Principale()
        ImpostaTrave(2, 4, 10)
        ' TipoSez 1 is the T-section case handled by SezFrm; ImpostaTrave had set 2.
        TipoSez = 1
        Dim D = Forme.SezFrm
        D.Show()
        D.SezDgv.Item(0, 0).Value = "30"
        D.SezDgv.Item(1, 0).Value = "50"
        D.SezDgv.Item(2, 0).Value = "100"
        D.SezDgv.Item(3, 0).Value = "10"
        ' seconda campata rettangolare: le celle dell'ala svuotate valgono DBNull
        D.SezDgv.Item(0, 1).Value = "30"
        D.SezDgv.Item(1, 1).Value = "50"
        D.SezDgv.Item(2, 1).Value = DBNull.Value
        D.SezDgv.Item(3, 1).Value = DBNull.Value
        D.OkBtn.PerformClick()

        ' anima 30 x 50 e striscia 70 x 10 sulla stessa base: baricentro a 205/11 dalla base
        Dim Attesa = 30 * 50 ^ 3 / 12 + 1500 * (25 - 205 / 11) ^ 2 + 70 * 10 ^ 3 / 12 + 700 * (5 - 205 / 11) ^ 2
        ' Precision 0 compares after rounding to whole units, which absorbs the Single rounding of
        ' Itra.
        Assert.Equal(Attesa, Itra(1), 0)
        Assert.Equal(30 * 50 ^ 3 / 12, Itra(2), 0)
        ' Columns 0 and 2 land in Bw and B1f from index 1, since there are no overhangs. The
        ' DBNull flange cells of span 2 leave B1f(2) at 0.
        Assert.Equal({0, 30.0!, 30, 0}, Bw)
        Assert.Equal({0, 100.0!, 0, 0}, B1f)
    End Sub

    <Fact>
    Public Sub SezioniGeneriche_MemorizzaLeInerzie()
        Principale()
        ImpostaTrave(1, 4, 10)
        ' With a left overhang, grid row 0 is Itra(0), so the two rows fill Itra(0) and Itra(1).
        ' Itra(2), the absent right overhang, stays 0.
        SbaSin = True
        Dim D = Forme.SezGenFrm
        D.Show()
        D.SezGenDgv.Item(0, 0).Value = "12000"
        D.SezGenDgv.Item(0, 1).Value = "8000,5"
        D.OkBtn.PerformClick()

        Assert.Equal({12000, 8000.5!, 0}, Itra)
    End Sub

    <Fact>
    Public Sub Carichi_OgniCondizioneTieneIPropriCarichi()
        Dim F = Principale()
        ImpostaTrave(2, 4, 0)
        SbaSin = True : Ltra(0) = 2 : Itra(0) = 100000
        nCC = 2
        ' ImpostaTrave sized the load arrays for one condition, so they are redimensioned here for
        ' nCC = 2 before the form is shown.
        ReDim Q(51, 2), Fsin(2), Fdes(2)
        Dim D = Forme.CarichiFrm
        D.Show()
        ' Left overhang plus two spans make three rows. Only the left tip force box is enabled,
        ' because only SbaSin is set.
        Assert.Equal(3, D.CarichiDgv.Rows.Count)
        Assert.True(D.FsinTxt.Enabled)
        Assert.False(D.FdesTxt.Enabled)
        D.CarichiDgv(0, 0).Value = "5"
        D.CarichiDgv(0, 1).Value = "10,5"
        D.CarichiDgv(0, 2).Value = "12"
        D.FsinTxt.Text = "3"
        ' Changing ContaDiagrUd is expected to store the grid into the current condition and show
        ' the next one. Condition 2 starts empty, and going back restores condition 1's values.
        D.ContaDiagrUd.Value = 2
        Assert.Equal("", D.CarichiDgv(0, 1).Value)
        D.CarichiDgv(0, 1).Value = "7"
        D.ContaDiagrUd.Value = 1
        ' Stored values come back formatted with a point and padding, so the test trims "10.5".
        Assert.Equal("10.5", Trim(D.CarichiDgv(0, 1).Value))
        ' una cella svuotata dall'utente vale DBNull e si legge come carico nullo
        D.CarichiDgv(0, 2).Value = DBNull.Value
        D.OkBtn.PerformClick()

        ' Row 0 is the overhang Q(0, ·). Condition 1's third cell, cleared to DBNull, becomes 0.
        ' The tip force typed while condition 1 was shown goes only to Fsin(1).
        Assert.Equal({5, 10.5!, 0}, {Q(0, 1), Q(1, 1), Q(2, 1)})
        Assert.Equal({0, 7.0!, 0}, {Q(0, 2), Q(1, 2), Q(2, 2)})
        Assert.Equal({0, 3.0!, 0}, Fsin)
        ' With lengths, inertias and loads now complete, OK enables the results menu.
        Assert.True(F.VisualizzaRisultatiToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub Carichi_ConCinquantaCampateMostraTutteLeRighe()
        Dim F = Principale()
        ' 50 spans plus both overhangs give 52 rows, indices 0 to 51, which is exactly the first
        ' dimension ImpostaTrave gives Q.
        ImpostaTrave(50, 4, 10)
        SbaSin = True : SbaDes = True
        F.AttivaMenu()
        Dim Righe As Integer
        ApriEChiudi(F.CarichiToolStripMenuItem, Sub() Righe = Forme.CarichiFrm.CarichiDgv.Rows.Count)
        Assert.Equal(52, Righe)
    End Sub

    <Fact>
    Public Sub Annulla_ChiudeLeFinestreSenzaCambiareIDati()
        Dim F = Principale()
        ImpostaTrave(2, 4, 10)
        F.AttivaMenu()
        ' For each form: open it, type 99 in the first cell, press Esc and record the grid rows
        ' and visibility, then reopen it to see the grid rebuilt from the unchanged data.
        Dim Prova = Sub(Voce As ToolStripMenuItem, Finestra As Form, Griglia As DataGridView, Esc As Button)
                        Dim Righe As Integer = -1, Aperta As Boolean = True
                        ApriEChiudi(Voce, Sub()
                                              Griglia.Item(0, 0).Value = "99"
                                              Esc.PerformClick()
                                              Righe = Griglia.Rows.Count
                                              Aperta = Finestra.Visible
                                          End Sub)
                        ' Esc is expected to empty the grid and hide the form before ApriEChiudi
                        ' closes the remaining modal windows.
                        Assert.Equal(0, Righe)
                        Assert.False(Aperta)
                        ApriEChiudi(Voce, Sub() Righe = Griglia.Rows.Count)
                        ' Two spans with no overhangs give two rows again on reopening.
                        Assert.Equal(2, Righe)
                    End Sub
        Prova(F.LunghezzaTrattiToolStripMenuItem, Forme.LungFrm, Forme.LungFrm.LungDgv, Forme.LungFrm.EscBtn)
        Prova(F.CarichiToolStripMenuItem, Forme.CarichiFrm, Forme.CarichiFrm.CarichiDgv, Forme.CarichiFrm.EscBtn)
        Prova(F.SezioniToolStripMenuItem, Forme.SezGenFrm, Forme.SezGenFrm.SezGenDgv, Forme.SezGenFrm.EscBtn)
        ' The same Sezioni menu item opens SezFrm when TipoSez is 1 and SezGenFrm when it is 2,
        ' the value set by ImpostaTrave.
        TipoSez = 1
        Prova(F.SezioniToolStripMenuItem, Forme.SezFrm, Forme.SezFrm.SezDgv, Forme.SezFrm.EscBtn)

        ' None of the 99 entries reached the globals; every array keeps its ImpostaTrave values.
        Assert.Equal({0, 4.0!, 4, 0}, Ltra)
        Assert.Equal({0, 100000.0!, 100000, 0}, Itra)
        Assert.Equal({0.0!, 0, 0, 0}, Bw)
        Assert.Equal({0, 10.0!, 10}, {Q(0, 1), Q(1, 1), Q(2, 1)})
    End Sub

End Class
