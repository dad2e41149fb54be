Option Explicit On
Option Infer On

Imports TraveCon_2013.InpOut

Module Risoluzione

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '' Calcolo delle ascisse degli appoggi
    ''
    '' Parametri in ingresso (ByVal):
    ''  nCamp : numero di campate della trave
    ''  Ltra(0 To nCamp+2): array contenente le luci dei tratti sbalzo e campata della trave
    '' Parametri in uscita (ByRef):
    ''  X(0 To nCamp+2) : array contenente le ascisse degli appoggi
    ''  LT : lunghezza totale della trave
    '' Variabili locali
    ''  K : un superindice con valori crescenti da 1 a nCamp+2
    Sub AscisseAppoggi(ByVal nCamp As Short, ByVal Ltra() As Single, ByRef X() As Single, ByRef LT As Single)

        Dim K As Short

        ' Supports sit at X(1) to X(nCamp + 1); X(0) and X(nCamp + 2) are the overhang ends.
        ' Example: nCamp = 2, Ltra = 1, 4, 5, 2 gives X = 0, 1, 5, 10, 12 and LT = 12.
        X(0) = 0
        For K = 1 To nCamp + 2
            X(K) = X(K - 1) + Ltra(K - 1)
        Next K
        LT = X(nCamp + 2)

    End Sub

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '' Calcolo delle ascisse dei punti di discretizzazione
    ''
    '' La discretizzazione viene condotta con passo costante in ogni tratto:
    '' 50 suddivisioni per ogni campata e 20 per ogni sbalzo.
    '' Il numero totale dei punti dipende dalla presenza degli sbalzi
    '' alle estremità
    ''
    '' Parametri in ingresso (ByVal):
    ''  nCamp : numero di campate della trave
    ''  SbaSin, SbaDes : valori booleani che indicano se vi è la presenza di uno sbalzo
    ''          rispettivamente sinistro o destro 
    ''  Ltra(0 To nCamp+2): array contenente le luci dei tratti sbalzo e campata della trave
    '' Parametri in uscita (ByRef):
    ''  nPun : numero dei punti di discretizzazione
    ''  Z(0 To nPun) : array contenente le ascisse dei punti di discretizzazione
    '' Variabili locali :
    ''  iCamp : superindice per individuare i tratti
    ''  KinSna : superindice per i punti interni di ciascun tratto
    ''  iPoi : contatore per la numerazione dei punti
    ''  Xsca : variabile di appoggio per la determinazione coordinate dei punti
    ''  Kinf, Ksup : estremo inferiore e superiore di variazione di iCamp
    ''  nSuddiviso : numero di suddivisioni di ogni tratto

    Sub AscissePunti(ByVal nCamp As Short, ByVal SbaSin As Boolean, ByVal SbaDes As Boolean, ByVal Ltra() As Single, _
                     ByRef nPun As Integer, ByRef Z() As Single)

        Dim KinSna, iCamp As Short
        Dim iPoi As Integer
        Dim nSuddiviso As Short
        Dim Ksup, Kinf As Short
        Dim Xsca As Single


        ''----------------------------------------------------------------------------------
        ''   dimensione dell'array e dichiarazione della lunghezza

        ' punti delle campate
        nPun = nCamp * (nPunCam + 1) + 1

        ' sbalzo sinistro
        If SbaSin = True Then
            ' Each segment stores its own start and end points: 51 per span, 21 per overhang. The
            ' extra 1 counted for the spans is the closing slot Z(nPun).
            nPun = nPun + nPunSba + 1
        End If

        ' sbalzo a destra
        If SbaDes = True Then
            nPun = nPun + nPunSba + 1
        End If

        ''----------------------------------------------------------------------------------
        ''   dimensionamento dell'array delle ascisse Z dei punti 
        ReDim Z(0 To nPun)

        ''-----------------------------------------------------------------------------------
        ''   definizione delle ascisse dei punti

        iPoi = 0
        Z(0) = 0.0F
        Xsca = 0.0F
        If SbaSin = True Then
            Kinf = 0
        Else
            Kinf = 1
        End If
        If SbaDes = True Then
            Ksup = nCamp + 1
        Else
            Ksup = nCamp
        End If
        ' Index 0 and nCamp + 1 are the overhangs and are sampled only when present, so without a
        ' left overhang Z starts at the first support.
        For iCamp = Kinf To Ksup

            If iCamp = 0 Or iCamp = nCamp + 1 Then
                nSuddiviso = nPunSba
            Else
                nSuddiviso = nPunCam
            End If

            ' Starting at 0 repeats the previous segment's end abscissa, so each inner support has
            ' two points and the shear can jump there.
            For KinSna = 0 To nSuddiviso

                iPoi = iPoi + 1

                Z(iPoi) = Xsca + KinSna * Ltra(iCamp) / nSuddiviso

            Next KinSna
            Xsca = Xsca + Ltra(iCamp)

        Next iCamp

        ' Example with two spans and no overhangs: nPun = 103, points 1 to 102 are sampled and
        ' Z(103) repeats the total length.
        Z(nPun) = Xsca


    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '' Calcolo dei risultati
    ''
    '' Soluzione iperstatica della trave continua e calcolo delle caratteristiche
    '' di sollecitazione nei punti di discretizzazione
    ''
    '' Parametri in ingresso (ByVal):
    '' nCamp : numero delle campate della trave
    '' Ltra(0 To nCamp + 2) : array contenente le luci di ogni tratto sbalzo/campata della trave
    '' Itra(0 To nCamp + 2) : array contenente i momenti di inerzia delle sezioni di ogni tratto sbalzo/campata
    '' Etra : modulo di elasticità della trave
    '' nPun : numero dei punti di discretizzazione
    '' Q(0 To nCamp + 2) : array contenente il valore del carico uniforme applicato su ogni tratto sbalzo/campata
    '' Fsin, Fdes : forza concentrata in cima all'eventuale sbalzo sinistro/destro della trave
    '' Mnod(0 to nCamp + 2) : array contenente il valore dei momenti concentrati sugli appoggi della trave
    ''
    '' Parametri in uscita (ByRef):
    '' Ms(0 to nCamp+2), Md(0 to nCamp+2) : array contenenti i momenti agenti a inizio e fine di ogni tratto 
    '' Vs(0 to nCamp+2), Vd(0 to nCamp+2) : array contenenti i valori di taglio agenti a inizio e fine di ogni tratto
    '' Fi(0 To nCamp + 1) : array contenente le rotazioni dei nodi
    '' M(0 To nPun) : array contenente i valori dei momenti flettenti nei punti
    '' V(0 To nPun) : array contenente i valori del taglio nei punti
    ''
    '' Variabili locali :
    ''  K : array contenente le rigidezze delle campate
    ''  A, B : array contenenti gli elementi delle diagonali del sistema,
    ''         trattate col metodo delle dimensioni ridotte
    ''  KinNod : superindice per individuare un nodo o un tratto
    ''  Kinf, Ksup : estremo inferiore/superiore di variazione dei tratti
    ''  Kpcamp : superindice per la numerazione dei punti interni di ciascun tratto
    ''  Npas : numero di suddivisioni di ogni tratto
    ''  Kpun : contatore per la numerazione dei punti
    ''  htra, Xscal : variabili di appoggio usate nel calcolo delle sollecitazioni 
    ''                lungo ogni tratto
    Sub CalcolaRisultati(ByVal nCamp As Short, ByVal Ltra() As Single, ByVal Itra() As Single, ByVal Etra As Single, _
                         ByVal nPun As Integer, ByVal Q() As Single, ByVal Fsin As Single, ByVal Fdes As Single, ByVal Mnod() As Single, _
                         ByRef Ms() As Single, ByRef Md() As Single, ByRef Vs() As Single, ByRef Vd() As Single, ByRef Fi() As Single, _
                         ByRef W() As Single, ByRef M() As Single, ByRef V() As Single)

        ' Segment range and step counts below must match AscissePunti, so M(k) and V(k) belong to
        ' abscissa Z(k).
        Dim K() As Single, A() As Double, B() As Double, htra As Single
        Dim KinNod, Kinf, Ksup, Kpcamp, Npas As Short
        Dim Kpun As Integer
        Dim Xscal As Single

        '' dichiarazione degli array

        ReDim K(0 To nCamp)
        ' Fi is re-created here, so the caller's array is replaced and Fi(0) stays 0.
        ReDim A(0 To nCamp + 1), B(0 To nCamp + 1), Fi(0 To nCamp + 1)

        '--------------------------------------------------------------------------------
        ' momenti di incastro perfetto

        '   sbalzo bordo sinistro
        Ms(0) = 0
        ' Cantilever root moment: Q*L^2/2 from the load plus the tip force times the length.
        ' Example: Q = 10, L = 2, Fsin = 5 gives 30. It is negated later to become hogging.
        Md(0) = Q(0) * Ltra(0) ^ 2 / 2 + Fsin * Ltra(0)

        For KinNod = 1 To nCamp

            'momento flettente a fine campata
            Md(KinNod) = Q(KinNod) * Ltra(KinNod) ^ 2 / 12
            'momento flettente a inizio campata
            Ms(KinNod) = -Md(KinNod)

        Next KinNod

        '   sbalzo bordo destro
        ' momento flettente sullo sbalzo destro
        Ms(nCamp + 1) = -Q(nCamp + 1) * Ltra(nCamp + 1) ^ 2 / 2 - Fdes * Ltra(nCamp + 1)
        Md(nCamp + 1) = 0

        ' vettore delle rigidezze delle campate
        For KinNod = 1 To nCamp
            K(KinNod) = Etra * Itra(KinNod) / Ltra(KinNod) / 100000.0
        Next

        '--------------------------------------------------------------------------------
        ' Soluzione col metodo delle dimensioni ridotte
        '

        '   elementi delle diagonali 

        A(1) = 4 * K(1)
        B(1) = 2 * K(1)
        'costruzione del termine noto del sistema per il primo nodo
        Fi(1) = Mnod(1) - Md(0) - Ms(1)

        ' Nodes are the supports 1 to nCamp + 1. Each diagonal term sums 4K of the spans on either
        ' side; the off-diagonal is 2K of the span to the right.
        For KinNod = 2 To nCamp + 1

            A(KinNod) = 4 * K(KinNod - 1)
            Fi(KinNod) = Mnod(KinNod) - Md(KinNod - 1) - Ms(KinNod)

            ' contributo della campata successiva
            If KinNod < nCamp + 1 Then
                A(KinNod) = A(KinNod) + 4 * K(KinNod)
                B(KinNod) = 2 * K(KinNod)
            End If

            ' Forward elimination of the tridiagonal system removes the coupling to the previous
            ' node. With one span, A(2) = 4K - (2K)^2/(4K) = 3K.
            A(KinNod) = A(KinNod) - B(KinNod - 1) ^ 2 / A(KinNod - 1)

            ' The right-hand side is reduced by the same factor. Fi holds the right-hand side
            ' until back substitution overwrites it with rotations; each update is rounded to
            ' Single while A and B stay Double.
            Fi(KinNod) = Fi(KinNod) - B(KinNod - 1) * Fi(KinNod - 1) / A(KinNod - 1)
        Next KinNod

        '-------------------------------------------------------------------------------
        '  rotazione sull'ultimo nodo
        Fi(nCamp + 1) = Fi(nCamp + 1) / A(nCamp + 1)

        '   soluzione del sistema con la sostituzione all'indietro
        For KinNod = nCamp To 1 Step -1
            ' The last node has no span to its right, so B(nCamp + 1) is never set and back
            ' substitution starts at nCamp.
            Fi(KinNod) = (Fi(KinNod) - B(KinNod) * Fi(KinNod + 1)) / A(KinNod)
        Next KinNod

        '  sbalzo bordo sinistro (al termine del ciclo KinNod = 0)
        Md(0) = -Md(0)
        Vs(0) = -Fsin
        ' Relies on the Step -1 loop leaving KinNod at 0; placed after the span loop it would read
        ' index nCamp + 1 instead.
        Vd(0) = -Fsin - Q(KinNod) * Ltra(KinNod)

        '--------------------------------------------------------------------------------
        ' calcolo delle sollecitazioni agli estremi delle campate (Ms - Md)
        For KinNod = 1 To nCamp

            ' Slope-deflection: the end moments from the rotations, 4K at the near end and 2K at
            ' the far end, are added to the fixed-end moments.
            Ms(KinNod) = Ms(KinNod) + (4 * Fi(KinNod) + 2 * Fi(KinNod + 1)) * K(KinNod)
            ' Md is negated so both ends share the sign of the sampled moment M(h) = Ms + Vs*h -
            ' Q*h^2/2, which then gives exactly Md at h = L.
            Md(KinNod) = -(Md(KinNod) + (4 * Fi(KinNod + 1) + 2 * Fi(KinNod)) * K(KinNod))

            ' From moment equilibrium of the span; Vd below always equals Vs - Q*L. Example: Ms =
            ' -10, Md = -20, L = 5, Q = 4 gives Vs = 8 and Vd = -12.
            Vs(KinNod) = (Md(KinNod) - Ms(KinNod)) / Ltra(KinNod) + Q(KinNod) * Ltra(KinNod) / 2
            Vd(KinNod) = (Md(KinNod) - Ms(KinNod)) / Ltra(KinNod) - Q(KinNod) * Ltra(KinNod) / 2

        Next KinNod

        '-------------------------------------------------------------------------
        ' risultati sullo sbalzo destro (al termine del ciclo KinNod = nCamp + 1)
        Vs(nCamp + 1) = Fdes + Q(KinNod) * Ltra(KinNod)
        ' The tip shear equals the tip force, so the shear changes by Q*L along the overhang, as
        ' Vd = Vs - Q*L in every segment.
        Vd(nCamp + 1) = Fdes

        ''----------------------------------------------------------------------------
        ''   Calcolo delle caratteristiche di sollecitazione nei punti

        ' Estremi del ciclo FOR sui tratti
        If SbaSin = True Then
            Kinf = 0
        Else
            Kinf = 1
        End If

        If SbaDes = True Then
            Ksup = nCamp + 1
        Else
            Ksup = nCamp
        End If

        Kpun = 0
        Xscal = 0
        V(0) = 0
        M(0) = 0

        ' ciclo sui TRATTI
        For KinNod = Kinf To Ksup

            ' numero delle suddivisioni del tratto
            If KinNod = 0 Or KinNod = nCamp + 1 Then
                Npas = nPunSba
            Else
                Npas = nPunCam
            End If

            ' punti di discretizzazione del tratto
            For Kpcamp = 0 To Npas

                ' Kpcamp = 0 repeats the shared support point, so each inner support gets two
                ' entries: Vd of the segment before and Vs of the segment after.
                Kpun = Kpun + 1
                ' coordinata effettiva del punto sul TRATTO
                htra = Ltra(KinNod) * Kpcamp / Npas
                ' calcolo del taglio V e del Momento Flettente M
                V(Kpun) = Vs(KinNod) - Q(KinNod) * htra
                M(Kpun) = Ms(KinNod) + Vs(KinNod) * htra - Q(KinNod) * htra ^ 2 / 2

            Next Kpcamp
            ' fine del ciclo di posizione sul Tratto

            ' passo alla ascissa successiva
            Xscal = Xscal + Ltra(KinNod)

        Next KinNod
        ' fine del ciclo sui TRATTI
        V(Kpun + 1) = 0
        ' Kpun + 1 equals nPun when the segments match AscissePunti, so the closing slot is set to
        ' zero like index 0.
        M(Kpun + 1) = 0

    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '' routine ausiliaria per la soluzione delle travi continue
    Sub Ris_TraveContinua(ByVal Trave As TraveContinua, ByVal nCC As Short, ByRef CondCar() As CondizioneCarico)

        ''------------------------------------------------------------------------
        '' calcolo dei risultati 

        Dim ic As Short

        ' Load cases are numbered from 1. Each case is solved and appended to the report at once,
        ' so data and results appear case by case.
        For ic = 1 To nCC
            CalcolaRisultati(Trave.nCamp, Trave.Ltra, Trave.Itra, Trave.Etra, Trave.nPun, CondCar(ic).Q, CondCar(ic).Fsin, CondCar(ic).Fdes, CondCar(ic).Mnod, _
                                      CondCar(ic).Ms, CondCar(ic).Md, CondCar(ic).Vs, CondCar(ic).Vd, CondCar(ic).Fi, CondCar(ic).W, CondCar(ic).M, CondCar(ic).V)

            ''-------------------------------------------------------------------
            '' stampa del problema e dei risultati

            StampaDatiCar(Trave.nCamp, Trave.SbaSin, Trave.SbaDes, CondCar(ic).Q, CondCar(ic).Mnod, CondCar(ic).Fsin, CondCar(ic).Fdes)
            ' StampaRisultati recomputes its stations from Ms, Vs and Q, so it does not use the
            ' sampled M and V.
            StampaRisultati(Trave.nCamp, Trave.Ltra, CondCar(ic).Q, CondCar(ic).Ms, CondCar(ic).Md, CondCar(ic).Vs, CondCar(ic).Vd, CondCar(ic).Fi)

        Next ic


    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '' routine ausiliaria per la stampa dei dati di carico

    Public Sub StampaDatiCar(ByVal nCamp As Short, ByVal SbaSin As Boolean, ByVal SbaDes As Boolean, ByVal Q() As Single, _
                             ByVal Mnod() As Single, ByVal Fsin As Single, ByVal Fdes As Single)

        Dim KCamp As Short
        Dim Testo As String

        AggiungiRiga(TxtOut, "")
        AggiungiRiga(TxtOut, "")
        Testo = "DATI DI CARICO:"
        AggiungiRiga(TxtOut, Testo)
        AggiungiRiga(TxtOut, "")
        Testo = "CARICHI UNIFORMI                        MOMENTI CONCENTRATI"
        AggiungiRiga(TxtOut, Testo)
        AggiungiRiga(TxtOut, "")
        Testo = "tratto        carico [kN/m]             appoggio     momento [kNm]"
        AggiungiRiga(TxtOut, Testo)

        ''   sbalzo sinistro
        If SbaSin Then
            Testo = "sbalzo sin       " + NumFormat("####.#                    ", Q(0))
            AggiungiRiga(TxtOut, Testo)
        End If

        ''   campate e momenti sugli appoggi
        For KCamp = 1 To nCamp
            ' Each row pairs span K with support K, its left support; the last support has no span
            ' of its own and is printed below.
            Testo = NumFormat("campata ##       ", KCamp) + NumFormat("####.#                    ", Q(KCamp))
            Testo = Testo + NumFormat("##         ", KCamp) + NumFormat("####.# ", Mnod(KCamp))
            AggiungiRiga(TxtOut, Testo)
        Next KCamp

        ''   sbalzo destro e ultimo appoggio
        If SbaDes Then
            Testo = "sbalzo des       " + NumFormat("####.#                    ", Q(nCamp + 1))
        Else
            ' Blank as wide as the overhang label plus load field, so the support number and
            ' moment stay in their columns.
            Testo = "                                           "
        End If
        Testo = Testo + NumFormat("##         ", nCamp + 1) + NumFormat("####.# ", Mnod(nCamp + 1))
        AggiungiRiga(TxtOut, Testo)
        AggiungiRiga(TxtOut, "")

        ''   forze concentrate agli estremi degli sbalzi
        If SbaSin Then
            Testo = NumFormat("forza concentrata all'estremo dello sbalzo sin         ####.# kN", Fsin)
            AggiungiRiga(TxtOut, Testo)
        End If
        If SbaDes Then
            Testo = NumFormat("forza concentrata all'estremo dello sbalzo des         ####.# kN", Fdes)
            AggiungiRiga(TxtOut, Testo)
        End If
        AggiungiRiga(TxtOut, "")

    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '' routine ausiliaria per la stampa dei dati

    Public Sub StampaDatiGeo(ByVal nCamp As Short, ByVal SbaSin As Boolean, ByVal SbaDes As Boolean, ByVal TipoSez As Short, ByVal Etra As Single, _
                             ByVal Ltra() As Single, ByVal Bw() As Single, ByVal Htot() As Single, ByVal B1f() As Single, ByVal H1f() As Single, ByVal Itra() As Single)

        Dim KCamp As Short
        Dim Testo As String

        '' titolo e avvertenze
        Testo = "RISOLUZIONE DI UNO SCHEMA DI TRAVE CONTINUA"
        AggiungiRiga(TxtOut, Testo)
        AggiungiRiga(TxtOut, "")
        AggiungiRiga(TxtOut, "")
        Testo = "Schema geometrico:      aste rettilinee a sezione costante, rettangolare o a T oppure generica."
        AggiungiRiga(TxtOut, Testo)
        Testo = "Vincoli esterni:        appoggi fissi."
        AggiungiRiga(TxtOut, Testo)
        Testo = "Tipi di carico ammessi: carichi uniformemente distribuiti sulle travi (positivi"
        AggiungiRiga(TxtOut, Testo)
        Testo = "                             se diretti verso il basso);"
        AggiungiRiga(TxtOut, Testo)
        Testo = "                        momenti concentrati sugli appoggi (positivi se orari);"
        AggiungiRiga(TxtOut, Testo)
        Testo = "                        forze concentrate agli estremi degli sbalzi."
        AggiungiRiga(TxtOut, Testo)
        AggiungiRiga(TxtOut, "")
        Testo = "Convenzione dei segni per i risultati:"
        AggiungiRiga(TxtOut, Testo)
        AggiungiRiga(TxtOut, "")
        Testo = "   momento flettente: positivo se tende le fibre inferiori"
        AggiungiRiga(TxtOut, Testo)
        Testo = "   taglio:            positivo se diretto verso il basso, come azione"
        AggiungiRiga(TxtOut, Testo)
        Testo = "                         sulla faccia di normale uscente verso destra"
        AggiungiRiga(TxtOut, Testo)
        Testo = "   abbassamento:      positivo se verso il basso"
        AggiungiRiga(TxtOut, Testo)
        Testo = "   rotazione:         positiva se antioraria"
        AggiungiRiga(TxtOut, Testo)
        AggiungiRiga(TxtOut, "")
        AggiungiRiga(TxtOut, "")

        ''------------------------------------------------------------------------------
        '' stampa dei dati geometrici

        Testo = "DATI GEOMETRICI ED ELASTICI"
        AggiungiRiga(TxtOut, Testo)
        AggiungiRiga(TxtOut, "")

        Testo = "Tratto       luce      larghezza    altezza    largh.tot   spessore     momento"
        AggiungiRiga(TxtOut, Testo)
        Testo = "                         anima      totale        ala         ala      d'inerzia"
        AggiungiRiga(TxtOut, Testo)

        For KCamp = 0 To nCamp + 1
            If KCamp = 0 Then
                Testo = "sbalzo sin"
            ElseIf KCamp = nCamp + 1 Then
                Testo = "sbalzo des"
            Else
                Testo = "campata " + NumFormat("##", KCamp)
            End If
            Testo = Testo + NumFormat(" ###.## m ", Ltra(KCamp))
            If TipoSez = 1 Then
                Testo = Testo + NumFormat("  ####.# cm ", Bw(KCamp))
                Testo = Testo + NumFormat("  ####.# cm ", Htot(KCamp))
                Testo = Testo + NumFormat("  ####.# cm ", B1f(KCamp))
                Testo = Testo + NumFormat("  ####.# cm ", H1f(KCamp))
            Else
                ' Dashes fill the width of the four 12-character dimension fields, keeping the
                ' inertia column aligned.
                Testo = Testo + "    ---         ---         ---         ---     "
            End If
            Testo = Testo + NumFormat("######### cm4", Itra(KCamp))

            ' Rows for absent overhangs are built but not printed.
            If (KCamp = 0 And Not (SbaSin)) Or (KCamp = nCamp + 1 And Not (SbaDes)) Then
            Else
                AggiungiRiga(TxtOut, Testo)
            End If
        Next KCamp

        AggiungiRiga(TxtOut, "")
        Testo = NumFormat("Modulo elastico            ####### MPa", Etra)
        AggiungiRiga(TxtOut, Testo)

    End Sub

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '' routine ausiliaria per la stampa dei risultati

    Public Sub StampaRisultati(ByVal nCamp As Short, ByVal Ltra() As Single, ByVal Q() As Single, ByVal Ms() As Single, ByVal Md() As Single, _
                               ByVal Vs() As Single, ByVal Vd() As Single, ByVal Fi() As Single)

        Dim Testo As String
        Dim Vtra, Mtra, ingscal As Single
        Dim iCamp, iPsca, iPs, iPd As Short

        AggiungiRiga(TxtOut, "")

        ''----------------------------------------------------------------------------
        ''    stampa delle rotazioni dei nodi 

        Testo = "ROTAZIONE DEI NODI"
        AggiungiRiga(TxtOut, Testo)
        AggiungiRiga(TxtOut, "")

        Testo = "   nodo     rotazione"
        AggiungiRiga(TxtOut, Testo)
        For iCamp = 1 To nCamp + 1
            ' Printed with the opposite sign so it follows the counterclockwise-positive rotation
            ' stated in the report header.
            Testo = NumFormat("    ##     ", iCamp) + NumFormat("##.###^^^^", -Fi(iCamp))
            AggiungiRiga(TxtOut, Testo)
        Next iCamp

        ''----------------------------------------------------------------------------
        ''    stampa dei risultati in ciascun tratto 

        AggiungiRiga(TxtOut, "")

        Testo = "CARATTERISTICHE DI SOLLECITAZIONE"
        AggiungiRiga(TxtOut, Testo)

        If SbaSin Then
            iPs = 0
        Else
            iPs = 1
        End If
        If SbaDes Then
            iPd = nCamp + 1
        Else
            iPd = nCamp
        End If
        For iCamp = iPs To iPd
            AggiungiRiga(TxtOut, "")

            ''   titolo tratto
            If iCamp = 0 Then
                Testo = "    Sbalzo sinistro"
            ElseIf iCamp = nCamp + 1 Then
                Testo = "    Sbalzo destro"
            Else
                Testo = NumFormat("    Campata ##", iCamp)
            End If
            AggiungiRiga(TxtOut, Testo)
            AggiungiRiga(TxtOut, "")

            ''  creazione dei 3 vettori di risultati separati affiancati
            Dim TestoX, TestoM, TestoV As String
            TestoX = "ascissa"
            TestoM = "momento"
            TestoV = "taglio "

            '' ciclo su ogni riga della tabella
            For iPsca = 0 To 5
                ' Six stations at fifths of the length; for L = 5 m they fall at 0, 1, 2, 3, 4, 5
                ' m. Same formulas as the point sampling.
                ingscal = iPsca / 5 * Ltra(iCamp)
                Vtra = Vs(iCamp) - Q(iCamp) * ingscal
                Mtra = Ms(iCamp) + Vs(iCamp) * ingscal - Q(iCamp) * System.Math.Pow(ingscal, 2) / 2
                TestoX = TestoX + NumFormat("   ###.## m ", ingscal)
                TestoM = TestoM + NumFormat("  ####.# kNm", Mtra)
                TestoV = TestoV + NumFormat("  ####.# kN ", Vtra)
            Next iPsca

            '' stampa riga per riga dei risultati
            AggiungiRiga(TxtOut, TestoX)
            AggiungiRiga(TxtOut, TestoM)
            AggiungiRiga(TxtOut, TestoV)
        Next iCamp

        AggiungiRiga(TxtOut, "")
        AggiungiRiga(TxtOut, "")
        AggiungiRiga(TxtOut, "")


    End Sub

End Module
