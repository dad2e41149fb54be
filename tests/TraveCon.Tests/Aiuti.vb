' Aiuti comuni alle prove: le finestre predefinite del programma, una trave di prova e
' l'apertura di una finestra modale da una voce di menu.
Friend Module Aiuti

    Function Forme() As Global.TraveCon_2013.My.MyProject.MyForms
        Return Global.TraveCon_2013.My.MyProject.Forms
    End Function

    ' La finestra principale, mostrata, con i dati azzerati da "Nuovo file dati"
    Function Principale() As Global.TraveCon_2013.TraveCon
        Dim F = Forme.TraveCon
        If Not F.Visible Then F.Show()
        DatiDaSalvare = False
        F.NuovoToolStripMenuItem.PerformClick()
        Return F
    End Function

    ' nC campate di luce L e inerzia I, senza sbalzi, una condizione con il carico Carico su ogni campata
    Sub ImpostaTrave(nC As Short, L As Single, Carico As Single)
        nCamp = nC : SbaSin = False : SbaDes = False : nCC = 1 : TipoSez = 2 : Etra = 30000
        ReDim Ltra(nC + 1), Itra(nC + 1), Bw(nC + 1), Htot(nC + 1), B1f(nC + 1), H1f(nC + 1)
        ReDim Q(51, 1), Fsin(1), Fdes(1)
        For i = 1 To nC
            Ltra(i) = L : Itra(i) = 100000 : Q(i, 1) = Carico
        Next
    End Sub

    ' Clicca la voce di menu; la finestra modale che si apre viene letta da Leggi e poi chiusa
    Sub ApriEChiudi(Voce As ToolStripMenuItem, Leggi As Action)
        Dim Errore As Exception = Nothing
        Dim Aperta As Boolean = False
        Dim T As New Timer With {.Interval = 300}
        AddHandler T.Tick, Sub()
                               T.Stop()
                               Aperta = True
                               Try
                                   Leggi()
                               Catch ex As Exception
                                   Errore = ex
                               End Try
                               For Each F In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                   F.Close()
                               Next
                           End Sub
        ' un errore nella finestra va alla prova, non alla finestra d'errore che la bloccherebbe
        Dim Gestore As Threading.ThreadExceptionEventHandler = Sub(o, e) If Errore Is Nothing Then Errore = e.Exception
        AddHandler Application.ThreadException, Gestore
        T.Start()
        Voce.PerformClick()
        T.Dispose()
        RemoveHandler Application.ThreadException, Gestore
        Assert.True(Aperta, "la finestra non si è aperta")
        If Errore IsNot Nothing Then Throw Errore
    End Sub

    Function FileTemp(Est As String) As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & Est)
    End Function

End Module
