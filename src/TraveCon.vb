Public Class TraveCon

    Private Sub TraveCon_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        VersLbl.Text = Vers

        ' Impostazione iniziale di DatiDaSalvare a FALSE
        DatiDaSalvare = False

    End Sub

    Private Sub NuovoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NuovoToolStripMenuItem.Click


        ' Verifica, in caso di modifica, della possibilità di salvare i dati preesistenti
        Dim Prosegui As Boolean = True

        ' The prompt repeats until the data is saved, the user picks No, or the user picks Cancel.
        ' If the save dialog is cancelled, DatiDaSalvare stays True and the question comes back.
        While DatiDaSalvare And Prosegui

            Select Case MsgBox("ATTENZIONE: i dati non sono stati salvati. Vuoi farlo?", MsgBoxStyle.YesNoCancel)

                Case MsgBoxResult.Yes
                    GestioneScriviDati()

                Case MsgBoxResult.Cancel
                    Prosegui = False

                Case MsgBoxResult.No
                    DatiDaSalvare = False

            End Select

        End While

        ' nCamp = 0 and nCC = 0 make AttivaMenu disable every item except "Dati generali".
        If Prosegui Then

            ' Azzeramento delle variabili
            FileInp = ""

            nCamp = 0
            SbaSin = False
            SbaDes = False

            nCC = 0

            ReDim Ltra(nCamp)
            ReDim Bw(nCamp)
            ReDim Htot(nCamp)
            ReDim B1f(nCamp)
            ReDim H1f(nCamp)
            ReDim Itra(nCamp)

            ReDim Q(nCampMax + 1, nCC)

            Etra = 0

            ' Attivazione solo delle voci del menù "Dati" che riguardano i dati generali
            AttivaMenu()

        End If

    End Sub

    Private Sub ApriToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApriToolStripMenuItem.Click

        ' Verifica, in caso di modifica, della possibilità di salvare i dati preesistenti
        If Not EffettuaChiusura(True) Then Exit Sub

        Dim FileS As New OpenFileDialog

        ' Imposta filtro e avvia OpenFileDialog
        FileS.Filter = "File di input per TraveCon (*.CON)|*.CON"
        FileS.ShowDialog()

        ' Apertura del file preesistente
        If FileS.FileName <> "" Then

            ' Assegnazione del nome file
            FileInp = FileS.FileName

            ' Lettura di tutti i dati contenuti nel file di input
            LeggiScriviDati(True)

        End If

    End Sub

    Private Sub SalvaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvaToolStripMenuItem1.Click

        ' Acquisizione del nome file e scrittura dei dati
        GestioneScriviDati()

    End Sub

    Private Sub EsciToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EsciToolStripMenuItem.Click

        If EffettuaChiusura(True) Then End

    End Sub

    Private Sub DatiGeneraliToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatiGeneraliToolStripMenuItem.Click

        ' Inserimento dei dati generali
        DatGenFrm.ShowDialog()

    End Sub

    Private Sub LunghezzaTrattiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LunghezzaTrattiToolStripMenuItem.Click

        ' Inserimento delle lunghezze dei tratti di trave
        LungFrm.ShowDialog()

    End Sub

    Private Sub SezioniToolStripMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SezioniToolStripMenuItem.Click

        If TipoSez = 1 Then

            ' Inserimento dei dati per ciascuna sezione
            SezFrm.ShowDialog()

        Else

            ' Inserimento delle rigidezze flessionali per ciascun tratto
            SezGenFrm.ShowDialog()

        End If

    End Sub

    Private Sub CarichiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CarichiToolStripMenuItem.Click

        ' Inserimento dei carichi nelle condizioni scelte
        CarichiFrm.ShowDialog()

    End Sub

    Private Sub VisualizzaRisultatiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisualizzaRisultatiToolStripMenuItem.Click

        ' Resetta il testo e copia i dati nella struttura dedicata Trave
        ResetTesto(TxtOut)
        DatiInStruttura()

        ' Ristampa i dati geometrici
        Risoluzione.StampaDatiGeo(Trave.nCamp, Trave.SbaSin, Trave.SbaDes, Trave.TipoSez, Trave.Etra, Trave.Ltra, Trave.Bw, Trave.Htot, Trave.B1f, Trave.H1f, Trave.Itra)

        ' Stampa i risultati nella variabile TxtOut e resetta le variabili prima di effettuare il ridimensionamento
        Risoluzione.Ris_TraveContinua(Trave, nCC, CondCar)

        ' Visualizza i risultati numerici
        RisultatiFrm.ShowDialog()

    End Sub

    Private Sub VisualizzaDiagrammiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VisualizzaDiagrammiToolStripMenuItem.Click

        ' Resetta il testo e copia i dati nella struttura dedicata Trave
        ResetTesto(TxtOut)
        DatiInStruttura()

        ' Ristampa i dati geometrici
        Risoluzione.StampaDatiGeo(Trave.nCamp, Trave.SbaSin, Trave.SbaDes, Trave.TipoSez, Trave.Etra, Trave.Ltra, Trave.Bw, Trave.Htot, Trave.B1f, Trave.H1f, Trave.Itra)

        ' Stampa i risultati nella variabile TxtOut e resetta le variabili prima di effettuare il ridimensionamento
        Risoluzione.Ris_TraveContinua(Trave, nCC, CondCar)

        ' Assegnazione dei parametri che determinano le curve da visualizzare
        nDiagr = 1
        TipoDiagr = 1
        nPun = Trave.nPun

        ' Inserimento delle ordinate dei punti
        xPun = Trave.Z
        ReDim yPun(nPun)

        ' Visualizzazione dei diagrammi
        AnteprimaFrm.ShowDialog()

    End Sub

    Private Sub SalvaRisultatiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalvaRisultatiToolStripMenuItem.Click

        Dim FileOutput As New SaveFileDialog

        ' Impostazione dei caratteri nome file
        Dim FileMost As String

        ' The default name is the last results file, otherwise the input name with .OUT, otherwise
        ' Risultati.OUT.
        If FileRis = "" Then
            If FileInp = "" Then
                FileMost = "Risultati.OUT"
            Else
                FileMost = NomeFileSenzaEst(FileInp) & ".OUT"
            End If
        Else
            FileMost = FileRis
        End If

        ' Attivazione del SaveFileDialog
        FileOutput.FileName = FileMost
        FileOutput.Filter = "File di output risultati (*.OUT)|*.OUT"

        If FileOutput.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        ' Assegnazione dei dati generali da FileOutput
        If FileOutput.FileName <> "" Then

            ' Assegnazione del nome file
            FileOut = FileOutput.FileName

            ' Resetta il testo e copia i dati nella struttura dedicata Trave
            ResetTesto(TxtOut)
            DatiInStruttura()

            ' Stampa i dati geometrici
            Risoluzione.StampaDatiGeo(Trave.nCamp, Trave.SbaSin, Trave.SbaDes, Trave.TipoSez, Trave.Etra, Trave.Ltra, Trave.Bw, Trave.Htot, Trave.B1f, Trave.H1f, Trave.Itra)

            ' Stampa i risultati nella variabile TxtOut e resetta le variabili prima di effettuare il ridimensionamento
            Risoluzione.Ris_TraveContinua(Trave, nCC, CondCar)

            ' Salva il contenuto di TxtOut in FileOut
            SalvaOutput(TxtOut, FileOut)

        End If

    End Sub

    Private Sub CreaDXFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreaDXFToolStripMenuItem.Click

        ' Copia i dati nella struttura dedicata Trave
        DatiInStruttura()

        ' Resetta le variabili prima di effettuare il ridimensionamento
        Risoluzione.Ris_TraveContinua(Trave, nCC, CondCar)

        ' Visualizza inputbox e crea il file DXF
        CreaDxfFrm.ShowDialog()

    End Sub

    Private Sub InfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoToolStripMenuItem.Click

        ' Visualizza la finestra delle informazioni
        InfoFrm.ShowDialog()

    End Sub

    ''' <summary>
    ''' FormClosing gets no cancel argument here, and EffettuaChiusura(False) always returns True,
    ''' so closing always ends the program after the save prompt.
    ''' </summary>
    Private Sub TraveCon_FormClosing(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosing

        ' Controlla i dati non salvati prima di chiudere
        If EffettuaChiusura(False) Then
            End
        End If

    End Sub

    ''' <summary>
    ''' With no spans or no load cases, only "Dati generali" stays enabled. Otherwise the results
    ''' items are enabled only when some load is non-zero and every segment in use has a non-zero
    ''' length and inertia.
    ''' </summary>
    Sub AttivaMenu()

        If nCamp > 0 And nCC > 0 Then

            ' Verifica della completezza dei dati ed attivazione delle voci di menù
            Dim Fatto As Boolean = False

            ' Se entrambe le condizioni di carico non hanno carichi verticali o momenti concentrati 
            ' prima della prima sezione o dopo l'ultima, i diagrammi sono nulli e non ha senso
            ' effettuare la ricerca delle sezioni

            LunghezzaTrattiToolStripMenuItem.Enabled = True
            SezioniToolStripMenuItem.Enabled = True
            CarichiToolStripMenuItem.Enabled = True

            ' A load case counts as loaded through Fsin, Fdes or Q over the spans and the existing overhangs.
            For iCC As Short = 1 To nCC
                If Fsin(iCC) <> 0.0 Then Fatto = True

                For i As Short = 0 To nCamp + 1
                    If Q(i, iCC) <> 0.0 And (i > 0 Or SbaSin) And (i <= nCamp Or SbaDes) Then Fatto = True
                Next

                If Fdes(iCC) <> 0.0 Then Fatto = True
            Next

            ' Controlla che, se è stato inserito il vincolo sinistro, sia anche stata ancora immessa 
            ' la lunghezza e l'inerzia del primo tratto di trave
            If Fatto Then
                ' And does not short-circuit, so Ltra(0) and Itra(0) are read even when SbaSin is
                ' False. The same holds for nCamp + 1 further down.
                If (SbaSin And (Ltra(0) = 0.0 Or Itra(0) = 0.0)) Then Fatto = False

                For i As Short = 1 To nCamp
                    If (Ltra(i) = 0.0 Or Itra(i) = 0.0) Then Fatto = False
                Next

                ' Controlla che, se è stato inserito il vincolo destro, sia anche stata ancora immessa
                ' la lunghezza e l'inerzia dell'ultimo tratto di trave
                If (SbaDes And (Ltra(nCamp + 1) = 0.0 Or Itra(nCamp + 1) = 0.0)) Then Fatto = False
            End If

            ' Abilitazione delle voci dei menu successivi
            VisualizzaRisultatiToolStripMenuItem.Enabled = Fatto
            VisualizzaDiagrammiToolStripMenuItem.Enabled = Fatto
            SalvaRisultatiToolStripMenuItem.Enabled = Fatto
            CreaDXFToolStripMenuItem.Enabled = Fatto

        Else

            ' Disabilitazione delle voci dei menu che derivano da "Dati"
            LunghezzaTrattiToolStripMenuItem.Enabled = False
            SezioniToolStripMenuItem.Enabled = False
            CarichiToolStripMenuItem.Enabled = False

            ' Disabilitazione delle voci dei menu "Risultati"
            VisualizzaRisultatiToolStripMenuItem.Enabled = False
            VisualizzaDiagrammiToolStripMenuItem.Enabled = False
            SalvaRisultatiToolStripMenuItem.Enabled = False
            CreaDXFToolStripMenuItem.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Asks about unsaved data and returns False only when the user picks Cancel. With canc False
    ''' the box offers just Yes and No, so the result is always True. The prompt repeats while
    ''' DatiDaSalvare stays True, including when the save dialog is cancelled.
    ''' </summary>
    Private Function EffettuaChiusura(canc As Boolean) As Boolean

        ' Verifica, in caso di modifica, della possibilità di salvare i dati preesistenti
        Dim Prosegui As Boolean = True

        While DatiDaSalvare And Prosegui

            Dim Risposta As Int16

            ' Messaggio di richiesta se salvare o no e relative istruzioni in caso di SI, NO, CANCEL
            If canc Then
                Risposta = MsgBox("ATTENZIONE: i dati non sono stati salvati. Vuoi farlo?", MsgBoxStyle.YesNoCancel)
            Else
                Risposta = MsgBox("ATTENZIONE: i dati non sono stati salvati. Vuoi farlo?", MsgBoxStyle.YesNo)
            End If

            Select Case Risposta

                Case MsgBoxResult.Yes
                    GestioneScriviDati()

                Case MsgBoxResult.Cancel
                    Prosegui = False

                Case MsgBoxResult.No
                    DatiDaSalvare = False

            End Select

        End While

        Return Prosegui

    End Function

    ''' <summary>
    ''' If the dialog is cancelled, the method returns before DatiDaSalvare is cleared, so callers
    ''' keep seeing unsaved data.
    ''' </summary>
    Sub GestioneScriviDati()

        ' Acquisizione del nome file e scrittura dei dati

        Dim FileOutput As New SaveFileDialog

        ' Imposta il nome file di default
        Dim FileMost As String
        If FileInp = "" Then
            FileMost = "Dati.CON"
        Else
            FileMost = FileInp
        End If
        FileOutput.FileName = FileMost
        FileOutput.Filter = "File di output per TraveCon (*.CON)|*.CON"

        If FileOutput.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        ' Assegna FileOut e salva i dati in memoria nel file di output
        If FileOutput.FileName <> "" Then

            ' Assegnazione del nome file
            FileOut = FileOutput.FileName

            ' Scrittura dei dati in memoria in FileOut
            LeggiScriviDati(False)

        End If

        ' Imposta DatiDaSalvare a FALSE
        DatiDaSalvare = False

    End Sub

    ''' <summary>
    ''' One routine both reads and writes the data file, so the order of the calls below is the file
    ''' layout. Moving, adding or removing a field, or changing the True/False third arguments,
    ''' changes the format and breaks files already saved.
    ''' </summary>
    Sub LeggiScriviDati(Leggi As Boolean)

        If Leggi Then

            ResetTesto(TxtInp)
            ER = False

            ' Leggi il file di testo FileInp
            LeggiDati(FileInp, TxtInp.a, TxtInp.NumRighe)

        Else

            ResetTesto(TxtOut)

        End If

        ' Leggi il numero di campate nCamp
        LeggiScriviShort(Leggi, nCamp, False)

        ' Leggi SbaSin e SbaDes
        LeggiScriviBoolean(Leggi, SbaSin, True)
        LeggiScriviBoolean(Leggi, SbaDes, True)

        ' Leggi il numero di condizioni di carico nCC
        LeggiScriviShort(Leggi, nCC, True)

        ' Leggi il tipo di sezione immessa TipoSez
        LeggiScriviShort(Leggi, TipoSez, True)

        ' Lettura del modulo elastico del materiale della trave
        LeggiScriviSingle(Leggi, Etra, True)

        ' Ridimensiona gli array in lettura
        If Leggi Then
            ReDim Ltra(nCamp + 1)
            ReDim Bw(nCamp + 1)
            ReDim Htot(nCamp + 1)
            ReDim B1f(nCamp + 1)
            ReDim H1f(nCamp + 1)
            ReDim Itra(nCamp + 1)

            ReDim Q(nCampMax + 1, nCC)
            ReDim Fsin(nCC)
            ReDim Fdes(nCC)
        End If

        ' Lettura delle lunghezze delle campate
        Dim Cambio As Boolean = False
        Dim iCamp As Int16

        ' Segments run from 0 to nCamp + 1, so index 0 and nCamp + 1 are the two end segments
        ' beside the spans. For example, nCamp = 3 gives five values, Ltra(0) to Ltra(4).
        For iCamp = 0 To nCamp + 1
            LeggiScriviSingle(Leggi, Ltra(iCamp), Cambio)

            Cambio = True
        Next

        ' Lettura delle inerzie delle campate
        For iCamp = 0 To nCamp + 1
            Cambio = False
            LeggiScriviSingle(Leggi, Itra(iCamp), Cambio)

            ' Lettura delle due aree e delle due distanze delle aree caratteristiche
            If TipoSez = 1 Then
                Cambio = True
                LeggiScriviSingle(Leggi, Bw(iCamp), Cambio)
                LeggiScriviSingle(Leggi, Htot(iCamp), Cambio)
                LeggiScriviSingle(Leggi, B1f(iCamp), Cambio)
                LeggiScriviSingle(Leggi, H1f(iCamp), Cambio)
            End If
        Next

        ' Lettura dei carichi ripartiti nelle diverse condizioni di carico
        Dim iCC As Int16

        For iCC = 1 To nCC

            ' Lettura del carico uniformemente ripartito
            Cambio = False

            For iCamp = 0 To nCamp + 1
                LeggiScriviSingle(Leggi, Q(iCamp, iCC), Cambio)

                Cambio = True
            Next

            ' Lettura dei carichi concentrati alle estremità della trave
            LeggiScriviSingle(Leggi, Fsin(iCC), Cambio)
            LeggiScriviSingle(Leggi, Fdes(iCC), Cambio)

        Next

        ' The scale and distance values come after all load cases, so their position depends on
        ' nCamp, nCC and TipoSez.
        LeggiScriviSingle(Leggi, ScalaL, False)

        LeggiScriviSingle(Leggi, ScalaM, True)
        LeggiScriviSingle(Leggi, ScalaV, True)
        LeggiScriviSingle(Leggi, Dist, True)

        ' Immissione dei dati in struttura per la risoluzione
        If Leggi Then
            DatiInStruttura()

            DatiDaSalvare = False

            ' Attivazione delle voci di menu successive all'immissione dei dati generali
            AttivaMenu()

        Else

            ' Salvataggio dell'output
            SalvaOutput(TxtOut, FileOut)

        End If

    End Sub

    ''' <summary>
    ''' Copies the global input into Trave and CondCar. Every results action calls this first, so
    ''' changes made in the data forms are picked up.
    ''' </summary>
    Sub DatiInStruttura()

        ' Caricamento dei dati nella struttura Trave

        ReDim Trave.Ltra(nCamp)

        Trave.nCamp = nCamp

        Trave.SbaSin = SbaSin
        Trave.SbaDes = SbaDes

        Trave.TipoSez = TipoSez

        ' Imposta la lunghezza del vettore dell'ascissa delle sezioni prima di effettuare la funzione AscisseAppoggi
        Trave.Ltra = Ltra

        Trave.Bw = Bw
        Trave.Htot = Htot
        Trave.B1f = B1f
        Trave.H1f = H1f

        Trave.Itra = Itra
        Trave.Etra = Etra

        ' Calcola l'ascissa delle sezioni di appoggio e determina la lunghezza totale della trave
        ReDim Trave.X(Trave.nCamp + 2) ' Perchè ci sono due appoggi oltre all'estremità della trave
        Risoluzione.AscisseAppoggi(Trave.nCamp, Trave.Ltra, Trave.X, Trave.LungT)

        ' Calcola l'ascissa dei punti di calcolo e ne inserisce il numero totale nella struttura Trave
        Risoluzione.AscissePunti(Trave.nCamp, Trave.SbaSin, Trave.SbaDes, Trave.Ltra, Trave.nPun, Trave.Z)

        ' Index 0 is never filled; load cases run from 1 to nCC. The per-segment arrays use the
        ' same 0 to nCamp + 1 range as Q.
        ReDim CondCar(nCC)
        For iCC As Int16 = 1 To nCC

            CondCar(iCC).Q = New Single(Trave.nCamp + 1) {}
            CondCar(iCC).Mnod = New Single(Trave.nCamp + 1) {}
            CondCar(iCC).Ms = New Single(Trave.nCamp + 1) {}
            CondCar(iCC).Md = New Single(Trave.nCamp + 1) {}
            CondCar(iCC).Vs = New Single(Trave.nCamp + 1) {}
            CondCar(iCC).Vd = New Single(Trave.nCamp + 1) {}
            CondCar(iCC).Fi = New Single(Trave.nCamp + 1) {}

            CondCar(iCC).W = New Single(Trave.nPun) {}
            CondCar(iCC).M = New Single(Trave.nPun) {}
            CondCar(iCC).V = New Single(Trave.nPun) {}

            For i As Int16 = 0 To Trave.nCamp + 1
                CondCar(iCC).Q(i) = Q(i, iCC)
            Next

            CondCar(iCC).Fsin = Fsin(iCC)
            CondCar(iCC).Fdes = Fdes(iCC)

        Next

    End Sub

End Class
