''' <summary>
''' Exercises the main form's file commands. Nuovo resets the global data and disables the menus.
''' LeggiScriviDati(False) writes the globals to FileOut, and LeggiScriviDati(True) reads them back
''' from FileInp. Every file is a temporary .CON path that is deleted in Finally.
''' </summary>
Public Class FileDatiTests

    <Fact>
    Public Sub Nuovo_AzzeraIDatiEDisattivaIMenu()
        Dim F = Principale()
        ImpostaTrave(2, 4, 10)
        F.AttivaMenu()
        Assert.True(F.VisualizzaRisultatiToolStripMenuItem.Enabled)

        F.NuovoToolStripMenuItem.PerformClick()

        Assert.Equal(0S, nCamp)
        Assert.Equal(0S, nCC)
        Assert.Equal(0!, Etra)
        Assert.False(F.LunghezzaTrattiToolStripMenuItem.Enabled)
        Assert.False(F.SezioniToolStripMenuItem.Enabled)
        Assert.False(F.VisualizzaRisultatiToolStripMenuItem.Enabled)
        Assert.False(F.CreaDXFToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub SalvaEApri_RestituisconoGliStessiDati()
        Dim F = Principale()
        ' due campate, due sbalzi, sezioni a T, due condizioni di carico
        nCamp = 2 : SbaSin = True : SbaDes = True : nCC = 2 : TipoSez = 1 : Etra = 31000.5
        Ltra = {1.5, 4, 5, 2}
        Bw = {30, 30, 30, 30} : Htot = {50, 60, 60, 50} : B1f = {100, 0, 0, 80} : H1f = {10, 0, 0, 12}
        Itra = {509242, 540000, 540000, 474414}
        ReDim Q(51, 2)
        Q(0, 1) = 5 : Q(1, 1) = 10 : Q(2, 1) = 12.5 : Q(3, 1) = 3 : Q(2, 2) = 7
        Fsin = {0, 8, 0} : Fdes = {0, 0, -4.5}
        ScalaL = 50 : ScalaM = 10 : ScalaV = 5 : Dist = 2
        ' The arrays are cloned so that the expected values survive whatever Nuovo and the read do
        ' to the globals.
        Dim Attesi = {Ltra.Clone(), Itra.Clone(), Bw.Clone(), Htot.Clone(), B1f.Clone(), H1f.Clone(), Q.Clone(), Fsin.Clone(), Fdes.Clone()}
        Dim Percorso = FileTemp(".CON")
        Try
            FileOut = Percorso
            F.LeggiScriviDati(False)
            F.NuovoToolStripMenuItem.PerformClick()
            ' The drawing scales are zeroed by hand, so the later check proves they were restored
            ' from the file.
            ScalaL = 0 : ScalaM = 0 : ScalaV = 0 : Dist = 0

            FileInp = Percorso
            F.LeggiScriviDati(True)
        Finally
            IO.File.Delete(Percorso)
        End Try

        Assert.Equal(2S, nCamp)
        Assert.True(SbaSin And SbaDes)
        Assert.Equal(2S, nCC)
        Assert.Equal(1S, TipoSez)
        Assert.Equal(31000.5!, Etra)
        Assert.Equal(Attesi, {Ltra, Itra, Bw, Htot, B1f, H1f, Q, Fsin, Fdes})
        Assert.Equal({50.0!, 10, 5, 2}, {ScalaL, ScalaM, ScalaV, Dist})
        ' A fresh read is expected to leave nothing to save and, with complete data, to enable the
        ' results and DXF menus.
        Assert.False(DatiDaSalvare)
        Assert.True(F.VisualizzaRisultatiToolStripMenuItem.Enabled)
        Assert.True(F.CreaDXFToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub Apri_DopoUnFileTroncatoLeggeIlFileBuono()
        Dim F = Principale()
        ImpostaTrave(3, 4.5, 10)
        Dim Buono = FileTemp(".CON"), Troncato = FileTemp(".CON")
        Try
            FileOut = Buono
            F.LeggiScriviDati(False)
            ' The truncated file holds only the first two fields. Reading it must not leave state
            ' that spoils the next read of the good file.
            IO.File.WriteAllText(Troncato, " 2, True")
            F.NuovoToolStripMenuItem.PerformClick()

            FileInp = Troncato
            F.LeggiScriviDati(True)
            FileInp = Buono
            F.LeggiScriviDati(True)
        Finally
            IO.File.Delete(Buono)
            IO.File.Delete(Troncato)
        End Try

        Assert.Equal(3S, nCamp)
        ' Three spans give Ltra five slots, and the two overhang ends stay 0.
        Assert.Equal({0, 4.5!, 4.5!, 4.5!, 0}, Ltra)
        Assert.Equal(10.0!, Q(3, 1))
    End Sub

End Class
