''' <summary>
''' Dialog that reads the drawing scales and the diagram spacing, stores them in the shared values,
''' and writes the moment and shear diagrams of every load case to a DXF file.
''' </summary>
Public Class CreaDxfFrm

    '**********************************************************************
    'Evento Load della form: carica nella form i dati gia` inseriti dall'utente
    '**********************************************************************
    Private Sub CreaDxfFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'scrivi dati gia' inseriti
        If ScalaL <> 0 Then ScalaLTxt.Text = Format(ScalaL, "")
        ' A stored value of zero means "not set yet" and leaves the box empty.
        If ScalaM <> 0 Then ScalaMTxt.Text = Format(ScalaM, "")
        If ScalaV <> 0 Then ScalaVTxt.Text = Format(ScalaV, "")
        If Dist <> 0 Then DistTxt.Text = Format(Dist, "")

    End Sub

    '**********************************************************************
    'Tasto "Crea DXF"
    '**********************************************************************
    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click

        Dim fileSaveAs As SaveFileDialog
        Dim ScalaLInp As Single
        Dim ScalaMInp As Single
        Dim ScalaVInp As Single
        Dim DistInp As Single
        Dim NomeFileDefault As String

        'leggi dati inseriti dall'utente (convertendoli se non compare una virgola)
        ScalaLInp = Val(VirgPunt(ScalaLTxt.Text))
        ScalaMInp = Val(VirgPunt(ScalaMTxt.Text))
        ScalaVInp = Val(VirgPunt(ScalaVTxt.Text))
        ' Val returns 0 for empty or non-numeric text, so a blank scale is caught by the check
        ' below.
        DistInp = Val(VirgPunt(DistTxt.Text))

        ' Only the three scales must be positive, since they divide one another in CreaFileDxf.
        ' Dist is accepted as entered, including 0.
        If ScalaLInp <= 0 Or ScalaMInp <= 0 Or ScalaVInp <= 0 Then
            MsgBox("Attenzione: la scala deve essere un numero positivo")
            Exit Sub
        End If

        'se qualche modifica, registra il fatto
        If ScalaLInp <> ScalaL Then
            ' Values are stored before the save dialog opens, so they are kept even if the user
            ' then cancels it.
            ScalaL = ScalaLInp
            DatiDaSalvare = True
        End If
        If ScalaMInp <> ScalaM Then
            ScalaM = ScalaMInp
            DatiDaSalvare = True
        End If
        If ScalaVInp <> ScalaV Then
            ScalaV = ScalaVInp
            DatiDaSalvare = True
        End If
        If DistInp <> Dist Then
            Dist = DistInp
            DatiDaSalvare = True
        End If

        'dai il nome di default del file DXF
        If FileInp = "" Then
            NomeFileDefault = "Risultati.DXF"   ' Imposta il nome del file.
        Else
            NomeFileDefault = NomeFileSenzaEst(FileInp) + ".DXF"
        End If

        'scegli il nome effettivo del file da scrivere
        fileSaveAs = New SaveFileDialog
        fileSaveAs.FileName = NomeFileDefault
        fileSaveAs.Filter = "Nome del file in cui scrivere (*.dxf)|*.dxf"

        ' Cancel or an empty name skips the export, but the form still closes.
        If fileSaveAs.ShowDialog() = DialogResult.OK AndAlso fileSaveAs.FileName <> "" Then

            FileDxf = fileSaveAs.FileName
            CreaFileDxf()

        End If

        Me.Close()

    End Sub

    '**********************************************************************
    'Tasto "Annulla"
    '**********************************************************************
    Private Sub EscBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EscBtn.Click

        Me.Close()

    End Sub


    '**********************************************************************
    'Crea file DXF
    '**********************************************************************
    Private Sub CreaFileDxf()

        'attenzione: le linee del DXF vanno scritte in gruppi di 2 e SENZA righe vuote,
        'per cui anche se le righe effettivamente scritte sono tante devo registrare
        'quelle che vanno con la loro giusta numerazione
        Dim numRig As Integer = 0
        ' Element 0 is never written. Lines start at index 1, and the write loop relies on that.
        Dim RigTxt(0 To numRig) As String
        Dim i As Integer
        Dim NumFileDxf As Short
        Dim j As Short
        ' Example: Dist = 10 and ScalaL = 50 put the moment baseline at 750 and the shear baseline
        ' at 250, 500 units apart.
        Dim xIniz As Single

        'lo spazio tra i due diagrammi (M e V) in unita` architetturali
        xIniz = 1.5 * Dist * ScalaL

        'intestazione
        AggiungiRiga("0", numRig, RigTxt)
        ' Only an ENTITIES section is written, with no HEADER or TABLES.
        AggiungiRiga("SECTION", numRig, RigTxt)
        AggiungiRiga("2", numRig, RigTxt)
        AggiungiRiga("ENTITIES", numRig, RigTxt)

        'linea di chiusura del primo diagramma
        LineDxf(Trave.Z(0), xIniz, Trave.Z(Trave.nPun) * 100, xIniz, numRig, RigTxt)

        'grafici delle varie condizioni di carico (primo diagramma)
        For j = 1 To nCC
            ' The negative factor draws positive moments below the baseline. Example: ScalaL = 50,
            ' ScalaM = 10 and M = 20 give a point 100 units below it.
            Diagramma(Trave.nPun, Trave.Z, CondCar(j).M, 100, -ScalaL / ScalaM, 0.0, xIniz, numRig, RigTxt)
        Next

        'diminuisco di "Dist * ScalaL" la x iniziale
        xIniz = xIniz - Dist * ScalaL

        'linea di chiusura del secondo diagramma
        LineDxf(Trave.Z(0), xIniz, Trave.Z(Trave.nPun) * 100, xIniz, numRig, RigTxt)

        'grafici delle varie condizioni di carico (secondo diagramma)
        For j = 1 To nCC
            ' The positive factor draws positive shear above the baseline.
            Diagramma(Trave.nPun, Trave.Z, CondCar(j).V, 100, +ScalaL / ScalaV, 0.0, xIniz, numRig, RigTxt)
        Next

        'la chiusura
        AggiungiRiga("0", numRig, RigTxt)
        AggiungiRiga("ENDSEC", numRig, RigTxt)
        AggiungiRiga("0", numRig, RigTxt)
        AggiungiRiga("EOF", numRig, RigTxt)

        'apri il file
        NumFileDxf = FreeFile()
        ' Output mode replaces any existing file.
        FileOpen(NumFileDxf, FileDxf, OpenMode.Output)

        'scrivi file
        For i = 1 To numRig
            PrintLine(NumFileDxf, RigTxt(i))
        Next

        'chiudi file
        FileClose(NumFileDxf)

    End Sub

    '**********************************************************************
    'Dato il numero di punti "nPun", i rispettivi vettori "x" e "y", i "moltiplicativi"
    'per passare dalle coordinate di x e y nel diagramma sullo schermo alle
    'coordinate architetturali di destinazione (grafico DXF ), e infine le prime 2
    'quantita` che rappresentano il "delta" delle coordinate di ogni punto del primo diagramma,
    'crea le linee del diagramma (a parte il primo punto che e` tra il secondo diagramma e gli
    'assi delle x).
    '
    'Inoltre utilizza in ingresso "numRig", ovvero il numero di linee LINE e ARC gia` scritte,
    'e "RigTxT" la matrice in cui sono state eseguite le varie scritture.
    'Dalla routine escono "numRig" e "RigTxt" aggiornate alle scritture eseguite nel sottoprogramma
    '**********************************************************************
    Private Sub Diagramma(ByVal nPun As Single, _
                          ByVal x As Single(), ByVal y As Single(), _
                          ByVal MoltX As Single, ByVal MoltY As Single, _
                          ByVal DeltaX0 As Single, ByVal DeltaY0 As Single, _
                          ByRef numRig As Integer, ByRef RigTxt() As String)

        Dim i As Short
        Dim xdxf0 As Single
        Dim ydxf0 As Single
        Dim xdxf1 As Single
        Dim ydxf1 As Single

        xdxf0 = x(0) * MoltX + DeltaX0
        ydxf0 = y(0) * MoltY + DeltaY0


        ' Closing verticals are drawn only when the end ordinate is off the baseline, so no
        ' zero-length lines are written.
        If ydxf0 <> DeltaY0 Then
            LineDxf(xdxf0, DeltaY0, xdxf0, ydxf0, numRig, RigTxt)
        End If

        'linee del diagramma
        For i = 1 To nPun
            ' Points 0 to nPun give nPun segments, and each one recomputes both ends from the
            ' arrays.
            xdxf0 = x(i - 1) * MoltX + DeltaX0
            ydxf0 = y(i - 1) * MoltY + DeltaY0
            xdxf1 = x(i) * MoltX + DeltaX0
            ydxf1 = y(i) * MoltY + DeltaY0
            LineDxf(xdxf0, ydxf0, xdxf1, ydxf1, numRig, RigTxt)
        Next

        ' After the loop, ydxf1 holds the last point of the diagram.
        If ydxf1 <> DeltaY0 Then
            LineDxf(xdxf1, ydxf1, xdxf1, DeltaY0, numRig, RigTxt)
        End If

    End Sub

    '**********************************************************************
    'Data la linea compresa tra (x1,y1) e (x2,y2), la scrive scrive in RigTxT(numRig) 
    'aggiornato (esce aggiornato), il numero di oggetti scritti
    'E' molto semplice, ma tanto dovro` scrivere sempre gli elementi LINE in questo modo...
    '**********************************************************************
    Private Sub LineDxf(ByVal x1 As Object, ByVal y1 As Object, _
                        ByVal x2 As Object, ByVal y2 As Object, _
                        ByRef numRig As Object, ByRef RigTxT() As Object)

        '  0
        'LINE
        '  8
        '  0
        ' 10
        '<XPrima di inizio>	Questa e` una coordinata in UNITA` ARCHITETTUTURALI X  Prima di fine linea
        ' 20
        '<YPrima di inizio>	Questa e` una coordinata in UNITA` ARCHITETTUTURALI Y Prima di fine linea
        ' 11
        '<XPrima di fine>	Questa e` una coordinata in UNITA` ARCHITETTUTURALI X  Prima di inizio linea
        ' 21
        '<YPrima di fine>	Questa e` una coordinata in UNITA` ARCHITETTUTURALI Y Prima di inizio linea

        AggiungiRiga("0", numRig, RigTxT)
        ' Group code 8 followed by "0" puts every line on layer 0. Codes 10/20 and 11/21 carry the
        ' start and end X/Y.
        AggiungiRiga("LINE", numRig, RigTxT)
        AggiungiRiga("8", numRig, RigTxT)
        AggiungiRiga("0", numRig, RigTxT)
        AggiungiRiga("10", numRig, RigTxT)
        ' Str always uses a period as the decimal separator, whatever the regional settings, as
        ' DXF needs. It adds a leading space for non-negative values.
        AggiungiRiga(Str(x1), numRig, RigTxT)
        AggiungiRiga("20", numRig, RigTxT)
        AggiungiRiga(Str(y1), numRig, RigTxT)
        AggiungiRiga("11", numRig, RigTxT)
        AggiungiRiga(Str(x2), numRig, RigTxT)
        AggiungiRiga("21", numRig, RigTxT)
        AggiungiRiga(Str(y2), numRig, RigTxT)

    End Sub

    '**********************************************************************
    'Aggiunge la riga RigaCorr al testo contenuto in RigTxT(0 To numRig), 
    'incrementando di 1 numRigNew
    'All'uscita: numRig e RigTxT(0 To numRig) sono aggiornati
    '**********************************************************************
    Private Sub AggiungiRiga(ByVal RigaCorr As String, ByRef numRig As Integer, _
                             ByRef RigTxT() As String)

        numRig = numRig + 1
        ' ReDim Preserve replaces the array, which is why it is passed ByRef all the way down.
        ReDim Preserve RigTxT(0 To numRig)
        RigTxT(numRig) = RigaCorr

    End Sub

End Class
