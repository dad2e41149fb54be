''' <summary>
''' Checks each form of output for a beam with q = 10: the report text in RisultatiFrm, the moment
''' and shear diagrams in AnteprimaFrm, the report saved to a file, and the DXF drawing. The
''' expected values are the hand results qL²/8 and qL/2.
''' </summary>
Public Class RisultatiTests

    <Fact>
    Public Sub VisualizzaRisultati_MostraIlResoconto()
        Dim F = Principale()
        ImpostaTrave(2, 4, 10)
        F.AttivaMenu()
        Dim Righe As String() = Nothing
        ApriEChiudi(F.VisualizzaRisultatiToolStripMenuItem, Sub() Righe = Forme.RisultatiFrm.BoxOutput.Lines)

        Assert.Equal("RISOLUZIONE DI UNO SCHEMA DI TRAVE CONTINUA", Righe(0))
        ' due campate uguali: sull'appoggio centrale M = -qL^2/8 = -20 kNm
        Dim Momenti = Righe.Where(Function(r) r.StartsWith("momento")).ToArray()
        ' Each span contributes one line starting with "momento". The central support's -20 ends
        ' span 1's line and starts span 2's.
        Assert.Equal(2, Momenti.Length)
        Assert.EndsWith("  -20.0 kNm", Momenti(0))
        Assert.StartsWith("momento   -20.0 kNm", Momenti(1))
    End Sub

    ' Quanti pixel del colore C ha il disegno della figura
    Private Function PixelDiColore(P As PictureBox, C As Color) As Integer
        ' Renders the PictureBox into a bitmap and counts only pixels whose ARGB matches C
        ' exactly.
        Dim N As Integer = 0
        Using B As New Bitmap(P.Width, P.Height)
            P.DrawToBitmap(B, New Rectangle(0, 0, P.Width, P.Height))
            For x = 0 To B.Width - 1
                For y = 0 To B.Height - 1
                    If B.GetPixel(x, y).ToArgb() = C.ToArgb() Then N += 1
                Next
            Next
        End Using
        Return N
    End Function

    <Fact>
    Public Sub VisualizzaDiagrammi_DisegnaMomentoETaglio()
        Dim F = Principale()
        ImpostaTrave(2, 4, 10)
        F.AttivaMenu()
        Dim Momento As Single() = Nothing, Taglio As Single() = Nothing
        Dim Pixel As Integer
        Dim Scala As Single() = Nothing
        ApriEChiudi(F.VisualizzaDiagrammiToolStripMenuItem,
                    Sub()
                        Dim A = Forme.AnteprimaFrm
                        Scala = {A.Xmin, A.Xmax, A.Ymax}
                        ' yPun is cloned because pressing VBtn is expected to refill it with the
                        ' shear values.
                        Momento = CType(yPun.Clone(), Single())
                        Pixel = PixelDiColore(A.PicGrafico, Color.Blue)
                        A.VBtn.PerformClick()
                        Taglio = CType(yPun.Clone(), Single())
                    End Sub)

        ' ascisse in mm; il momento è rovesciato, quindi Ymax = -Mmin = qL^2/8
        Assert.Equal({0, 8000, 20}, Scala.Select(Function(v) Math.Round(v, 3)))
        ' The moment diagram is plotted with its sign reversed, so positive sagging moments are
        ' drawn downward.
        Assert.Equal(CondCar(1).M.Select(Function(m) -m), Momento)
        Assert.Equal(CondCar(1).V, Taglio)
        ' More than 100 blue pixels shows a line was drawn, without depending on the exact picture
        ' size.
        Assert.True(Pixel > 100, "il diagramma non è disegnato")
    End Sub

    <Fact>
    Public Sub SalvaRisultati_ScriveIlResoconto()
        Dim F = Principale()
        ImpostaTrave(2, 4, 10)
        FileOut = FileTemp(".OUT")
        Try
            ' quello che fa la voce di menu dopo la scelta del file
            ResetTesto(TxtOut)
            F.DatiInStruttura()
            ' StampaDatiGeo writes the geometry part of the report before the solver appends the
            ' results, as the menu does.
            Risoluzione.StampaDatiGeo(Trave.nCamp, Trave.SbaSin, Trave.SbaDes, Trave.TipoSez, Trave.Etra, Trave.Ltra, Trave.Bw, Trave.Htot, Trave.B1f, Trave.H1f, Trave.Itra)
            Risoluzione.Ris_TraveContinua(Trave, nCC, CondCar)
            SalvaOutput(TxtOut, FileOut)

            Dim Righe = IO.File.ReadAllLines(FileOut)
            ' The saved file must match TxtOut line by line.
            Assert.Equal(TxtOut.Lines, Righe)
            Assert.Contains(Righe, Function(r) r.StartsWith("momento") And r.EndsWith("  -20.0 kNm"))
        Finally
            IO.File.Delete(FileOut)
        End Try
    End Sub

    <Fact>
    Public Sub CreaDxf_ScriveIDiagrammiInScala()
        Dim F = Principale()
        ImpostaTrave(1, 4, 10)
        ScalaL = 50 : ScalaM = 10 : ScalaV = 5 : Dist = 10
        FileDxf = FileTemp(".DXF")
        Try
            ' quello che fanno la voce di menu e il tasto "Crea DXF" dopo la scelta del file
            F.DatiInStruttura()
            Risoluzione.Ris_TraveContinua(Trave, nCC, CondCar)
            Using D As New CreaDxfFrm
                ' CreaFileDxf is non-public, so it is invoked by reflection on a form that is
                ' never shown; it writes to FileDxf.
                GetType(CreaDxfFrm).GetMethod("CreaFileDxf", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(D, Nothing)
            End Using

            Dim Righe = IO.File.ReadAllLines(FileDxf).Select(Function(r) r.Trim()).ToArray()
            Assert.Equal({"0", "SECTION", "2", "ENTITIES"}, Righe.Take(4))
            Assert.Equal({"0", "ENDSEC", "0", "EOF"}, Righe.Skip(Righe.Length - 4))
            ' After trimming, each DXF value follows its group-code line, so the test reads
            ' offsets 4, 6, 8 and 10 after LINE as start x, start y, end x and end y.
            Dim Linee = Enumerable.Range(0, Righe.Length).Where(Function(i) Righe(i) = "LINE").
                Select(Function(i) {Val(Righe(i + 4)), Val(Righe(i + 6)), Val(Righe(i + 8)), Val(Righe(i + 10))}).ToList()
            ' The test expects nPun + 1 LINE entities for each of the two diagrams.
            Assert.Equal(2 * (Trave.nPun + 1), Linee.Count)
            ' asse del momento a 1,5 * Dist * ScalaL = 750; in mezzeria M = qL^2/8 = 20 scende di 20 * 50 / 10
            Assert.Contains(Linee, Function(l) l(0) = 0 And l(1) = 750 And l(2) = 400 And l(3) = 750)
            Assert.Contains(Linee, Function(l) Math.Abs(l(2) - 200) < 0.01 And Math.Abs(l(3) - 650) < 0.01)
            ' asse del taglio a 750 - Dist * ScalaL = 250; all'appoggio V = qL/2 = 20 sale di 20 * 50 / 5
            Assert.Contains(Linee, Function(l) l(0) = 0 And l(1) = 250 And l(2) = 0 And Math.Abs(l(3) - 450) < 0.01)
        Finally
            IO.File.Delete(FileDxf)
        End Try
    End Sub

End Class
