''' <summary>
''' Tests calculation and text routines directly, without opening data forms. It compares solved
''' beams with hand results and checks the section inertia, NumFormat picture strings, LeggiDati
''' tokenising and AttivaMenu's completeness test. Risolvi repeats the steps the results menu takes
''' before each solve.
''' </summary>
Public Class RegoleTests

    ' Risolve la trave impostata nei dati globali, come fanno le voci del menu "Risultati"
    Private Sub Risolvi()
        ' TxtOut is reset first, then Trave is built from the globals by DatiInStruttura, then
        ' every condition is solved into CondCar.
        ResetTesto(TxtOut)
        Forme.TraveCon.DatiInStruttura()
        Risoluzione.Ris_TraveContinua(Trave, nCC, CondCar)
    End Sub

    <Fact>
    Public Sub CalcolaRisultati_ComeIlCalcoloAMano()
        Principale()
        ' una campata, L = 4, q = 10: momenti nulli agli estremi, qL^2/8 = 20 in mezzeria (punto 26)
        ImpostaTrave(1, 4, 10)
        Risolvi()
        Assert.Equal(0, CondCar(1).Ms(1), 3)
        Assert.Equal(0, CondCar(1).Md(1), 3)
        Assert.Equal(20, CondCar(1).M(26), 3)

        ' due campate uguali: -qL^2/8 sull'appoggio centrale
        ImpostaTrave(2, 4, 10)
        Risolvi()
        Assert.Equal(-20, CondCar(1).Md(1), 3)
        Assert.Equal(-20, CondCar(1).Ms(2), 3)

        ' sbalzo sinistro di 2 m con q = 10 e forza in punta 5: -(qL^2/2 + FL) = -30 all'incastro
        ImpostaTrave(1, 4, 10)
        SbaSin = True : Ltra(0) = 2 : Itra(0) = 100000 : Q(0, 1) = 10 : Fsin(1) = 5
        Risolvi()
        ' At the overhang's inner end the shear is -(qL + F) = -(20 + 5) = -25. The same -30
        ' moment appears at diagram point 21 and at the left end of span 1.
        Assert.Equal(-30, CondCar(1).Md(0), 3)
        Assert.Equal(-25, CondCar(1).Vd(0), 3)
        Assert.Equal(-30, CondCar(1).M(21), 3)
        Assert.Equal(-30, CondCar(1).Ms(1), 3)
    End Sub

    <Fact>
    Public Sub MomInerzia_RettangoloEAlaPiuStrettaDellAnima()
        Assert.Equal(30 * 50 ^ 3 / 12, CSng(MomInerzia(30, 50, 0, 0)), 0)
        ' un'ala non più larga dell'anima non conta (la sezione a T è nella prova di SezFrm)
        Assert.Equal(30 * 50 ^ 3 / 12, CSng(MomInerzia(30, 50, 20, 10)), 0)
    End Sub

    <Fact>
    Public Sub NumFormat_InteriDecimaliEsponenteEFuoriCampo()
        ' Each # is one right-aligned character position and the value is rounded to the decimals
        ' shown (-12.34 gives -12.3). ^^^^ adds a four-character exponent, and a value wider than
        ' the field fills it with +.
        Assert.Equal("campata  7", NumFormat("campata ##", 7))
        Assert.Equal(" -12.3 kN", NumFormat("####.# kN", -12.34))
        Assert.Equal("  0.05", NumFormat("###.##", 0.05))
        Assert.Equal(" 1.23E+04", NumFormat("##.##^^^^", 12345))
        Assert.Equal("-1.00E+03", NumFormat("##.##^^^^", -1000))
        Assert.Equal("++", NumFormat("##", 123))
    End Sub

    <Fact>
    Public Sub LeggiDati_ApiceVirgoletteECampiVuoti()
        Dim Percorso = FileTemp(".CON")
        Dim T As Testo = Nothing
        Try
            ' An apostrophe starts a comment that drops the rest of the line, a quoted field keeps
            ' its comma, and an empty field between commas yields no token.
            IO.File.WriteAllLines(Percorso, {"3, 4 ' commento, 9", """a,b"", 5", "1,,2"})
            ResetTesto(T)
            LeggiDati(Percorso, T.a, T.NumRighe)
        Finally
            IO.File.Delete(Percorso)
        End Try

        Assert.Equal({"3", "4", "a,b", "5", "1", "2"}, T.Lines)
        Dim Errore As Boolean = False
        ' Six reads consume all six tokens without setting Errore; a seventh returns an empty
        ' string and sets it.
        For i = 1 To 6
            PrelevaStringa(T, Errore)
        Next
        Assert.False(Errore)
        Assert.Equal("", PrelevaStringa(T, Errore))
        Assert.True(Errore)
    End Sub

    <Fact>
    Public Sub AttivaMenu_RisultatiSoloConDatiCompleti()
        Dim F = Principale()
        ' AttivaMenu recomputes the menus from the globals on each call, so every change below is
        ' checked afresh.
        Dim Attivi = Function()
                         F.AttivaMenu()
                         Return F.VisualizzaRisultatiToolStripMenuItem.Enabled
                     End Function
        ImpostaTrave(2, 4, 10)
        Assert.True(Attivi())

        ' Results stay disabled with a zero span length, a zero inertia, a right overhang whose
        ' Ltra(3) and Itra(3) are 0, or no load at all. A single force in Fsin(1) is enough load.
        Ltra(2) = 0
        Assert.False(Attivi())
        Ltra(2) = 4 : Itra(1) = 0
        Assert.False(Attivi())
        Itra(1) = 100000 : SbaDes = True
        Assert.False(Attivi())
        SbaDes = False : Q(1, 1) = 0 : Q(2, 1) = 0
        Assert.False(Attivi())
        Fsin(1) = 5
        Assert.True(Attivi())
        Assert.True(F.LunghezzaTrattiToolStripMenuItem.Enabled)
    End Sub

End Class
