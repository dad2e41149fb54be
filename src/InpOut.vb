Module InpOut
    Sub AggiungiRiga(ByRef Txt As Testo, Dato As String)

        ' Lines are stored from index 1, and slot 0 stays unused.
        Txt.NumRighe += 1
        ReDim Preserve Txt.a(Txt.NumRighe)
        Txt.a(Txt.NumRighe) = Dato
    End Sub
    Sub AggiungiRigaInCoda(ByRef Txt As Testo, Dato As String)

        ' Joins onto the last line. With NumRighe 0 the text goes to slot 0, which SalvaOutput
        ' never writes.
        Txt.a(Txt.NumRighe) = Txt.a(Txt.NumRighe) & ", " & Dato
    End Sub
    Function AncoraDati(Txt As Testo, ReqDati As Integer) As Boolean

        ' True when at least ReqDati lines remain after the current one, e.g. RigaCorr 7, ReqDati
        ' 3, NumRighe 10.
        If Txt.RigaCorr + ReqDati <= Txt.NumRighe Then
            Return True
        Else
            Return False
        End If
    End Function
    Sub DecrementaRiga(ByRef Txt As Testo, nDecr As Int16, ByRef ER As Boolean)

        ' Once ER is set it stays set and nothing moves. A step back below zero sets ER instead.
        If ER = False Then
            If Txt.RigaCorr >= nDecr Then
                Txt.RigaCorr = Txt.RigaCorr - nDecr
            Else
                ER = True
            End If
        End If
    End Sub
    Sub LeggiDati(FI As String, ByRef InpDati() As String, ByRef NumDati As Integer)

        'SCARTA DATI DI COMMENTO DOPO UN APICE
        'A VIRGOLE SEPARA I DATI DIVERSI
        'SALVA I DATI IN InpDati (ARRAY)
        'NumDati INDICA IL NUMERO DEI DATI
        'FI = File Input

        Dim Nr As Integer, nP As Integer, nO As Integer, Stringa As String, StrOut As String

        ' APRO FILE INPUT
        Nr = FreeFile()
        FileOpen(Nr, FI, OpenMode.Input)

        NumDati = 0
        Do While Not EOF(Nr)
            'LEGGI RIGA
            Stringa = LineInput(Nr)
            'TOGLI LE PAROLE DOPO UN APICE
            nP = InStr(Stringa, "'")
            ' The apostrophe cuts the line before quotes are seen, so it cannot appear inside a
            ' quoted value.
            If nP > 0 Then Stringa = Left(Stringa, nP - 1)

            Do While Len(Stringa) > 0
                'SEPARA DATI
                nP = InStr(Stringa, ",")
                nO = InStr(Stringa, """")
                ' A quote is taken only if a comma follows it; with no comma left it stays as
                ' plain text. Commas inside the quotes stay in the value.
                If nO > 0 And nO < nP Then
                    Stringa = Right(Stringa, Len(Stringa) - nO)
                    nO = InStr(Stringa, """")
                    If nO = 0 Then
                        StrOut = Stringa
                        Stringa = ""
                    Else
                        StrOut = Left(Stringa, nO - 1)
                        ' Skips from the closing quote to the next comma, or drops just the quote
                        ' if none is left. For example, "a,b", 3 gives a,b then 3.
                        nP = InStr(nO, Stringa, ",")
                        Stringa = Right(Stringa, Len(Stringa) - Math.Max(nP, nO))
                    End If
                Else
                    nP = InStr(Stringa, ",")
                    If nP = 0 Then
                        StrOut = Stringa
                        Stringa = ""
                    Else
                        StrOut = Left(Stringa, nP - 1)
                        Stringa = Right(Stringa, Len(Stringa) - nP)
                    End If

                End If
                StrOut = Trim(StrOut)
                ' Empty fields, as in "1,,2", are skipped. Values fill InpDati from index 1.
                If StrOut <> "" Then
                    NumDati = NumDati + 1
                    ReDim Preserve InpDati(NumDati)
                    InpDati(NumDati) = StrOut
                End If
            Loop
        Loop
        FileClose(Nr)

    End Sub
    Sub LeggiScriviBoolean(Leggi As Boolean, ByRef Var As Boolean, InCoda As Boolean)

        'IMPORTA DA INPUT (O ESPORTA SU OUTPUT) UNA VARIABILE ESTERNA DI TIPO BOOLEAN
        'SE Leggi = True LEGGE, ALTRIMENTI SCRIVE
        'Var è PER IMPORTAZIONE
        'InCoda indica se il dato acquisito deve essere accodato in coda ad una riga precedente
        '(come può avvenire nelle linee di percorso della rete)
        Dim Dato As String

        If Leggi Then
            ' Only the exact, case-sensitive text "True" reads as True. An empty read after an
            ' error gives False.
            If PrelevaStringa(TxtInp, ER) = "True" Then
                Var = True
            Else
                Var = False
            End If
        Else
            If Var = True Then
                Dato = "True"
            Else
                Dato = "False"
            End If
            If InCoda Then
                AggiungiRigaInCoda(TxtOut, Dato)
            Else
                AggiungiRiga(TxtOut, Dato)
            End If
        End If
    End Sub
    Sub LeggiScriviDouble(Leggi As Boolean, ByRef Var As Double, InCoda As Boolean)
        'IMPORTA DA INPUT (O ESPORTA SU OUTPUT) UNA VARIABILE ESTERNA DI TIPO DOUBLE
        'SE Leggi = True LEGGE, ALTRIMENTI SCRIVE
        'Var è PER IMPORTAZIONE
        'InCoda indica se il dato acquisito deve essere accodato in coda ad una riga precedente
        '(come può avvenire nelle linee di percorso della rete)
        If Leggi Then
            ' Str writes a point decimal and a leading space for non-negatives. Val reads only
            ' points, stops at the first other character, and gives 0 for "".
            Var = Val(PrelevaStringa(TxtInp, ER))
        Else
            If InCoda Then
                AggiungiRigaInCoda(TxtOut, VirgPunt(Str(Var)))
            Else
                AggiungiRiga(TxtOut, VirgPunt(Str(Var)))
            End If
        End If
    End Sub
    Sub LeggiScriviInteger(Leggi As Boolean, ByRef Var As Integer, InCoda As Boolean)
        'IMPORTA DA INPUT (O ESPORTA SU OUTPUT) UNA VARIABILE ESTERNA DI TIPO INTEGER
        'SE Leggi = True LEGGE, ALTRIMENTI SCRIVE
        'Var è PER IMPORTAZIONE
        'InCoda indica se il dato acquisito deve essere accodato in coda ad una riga precedente
        '(come può avvenire nelle linee di percorso della rete)
        If Leggi Then
            ' The Double from Val is converted on assignment: fractions round to even, and
            ' out-of-range values raise an overflow.
            Var = Val(PrelevaStringa(TxtInp, ER))
        Else
            If InCoda Then
                AggiungiRigaInCoda(TxtOut, VirgPunt(Str(Var)))
            Else
                AggiungiRiga(TxtOut, VirgPunt(Str(Var)))
            End If
        End If
    End Sub
    Sub LeggiScriviShort(Leggi As Boolean, ByRef Var As Int16, InCoda As Boolean)
        'IMPORTA DA INPUT (O ESPORTA SU OUTPUT) UNA VARIABILE ESTERNA DI TIPO SHORT
        'SE Leggi = True LEGGE, ALTRIMENTI SCRIVE
        'Var è PER IMPORTAZIONE
        'InCoda indica se il dato acquisito deve essere accodato in coda ad una riga precedente
        '(come può avvenire nelle linee di percorso della rete)
        If Leggi Then
            Var = Val(PrelevaStringa(TxtInp, ER))
        Else
            If InCoda Then
                AggiungiRigaInCoda(TxtOut, VirgPunt(Str(Var)))
            Else
                AggiungiRiga(TxtOut, VirgPunt(Str(Var)))
            End If
        End If
    End Sub
    Sub LeggiScriviSingle(Leggi As Boolean, ByRef Var As Single, InCoda As Boolean)
        'IMPORTA DA INPUT (O ESPORTA SU OUTPUT) UNA VARIABILE ESTERNA DI TIPO SINGLE
        'SE Leggi = True LEGGE, ALTRIMENTI SCRIVE
        'Var è PER IMPORTAZIONE
        'InCoda indica se il dato acquisito deve essere accodato in coda ad una riga precedente
        '(come può avvenire nelle linee di percorso della rete)
        If Leggi Then
            Var = Val(PrelevaStringa(TxtInp, ER))
        Else
            If InCoda Then
                AggiungiRigaInCoda(TxtOut, VirgPunt(Str(Var)))
            Else
                AggiungiRiga(TxtOut, VirgPunt(Str(Var)))
            End If
        End If
    End Sub
    Sub LeggiScriviString(Leggi As Boolean, ByRef Var As String, InCoda As Boolean)
        'IMPORTA DA INPUT (O ESPORTA SU OUTPUT) UNA VARIABILE ESTERNA DI TIPO STRING
        'SE Leggi = True LEGGE, ALTRIMENTI SCRIVE
        'Var è PER IMPORTAZIONE
        'InCoda indica se il dato acquisito deve essere accodato in coda ad una riga precedente
        '(come può avvenire nelle linee di percorso della rete)
        If Leggi Then
            Var = PrelevaStringa(TxtInp, ER)
        Else
            If InCoda Then
                AggiungiRigaInCoda(TxtOut, Var)
            Else
                AggiungiRiga(TxtOut, Var)
            End If
        End If
    End Sub
    Function NumFormat(ByRef F As String, ByVal V As Double) As String

        'FORMATTA UN NUMERO CON UN FORMATO QUALSIASI (LISTING DEBUG)
        'F = FORMATO ES. "#.##"
        'le cifre possono essere solo destra del punto
        'V = VALORE

        Dim StrNE As String, StrE As String, StrVirg As String, StrVal As String, Spazi As String
        Dim Esp As String, iVirg As Int16, StrNum As String, Man As Double
        Dim nDV As Int16, nDF As Int16, nDE As Int16, P As Integer, Segno As String
        Dim TipoFormat As Int16, Ese As Int16, NumLunInt As Int16, NumLunEse As Int16

        Esp = ""
        StrNE = ""
        StrVirg = ""

        'CERCA LA POSIZIONE DELLA VIRGOLA
        nDF = InStr(F, "#")
        nDV = InStr(F, ".")
        ' A point ahead of the first # also starts the number, so ".##" works. Text before the
        ' start, such as "X=", is copied as a prefix.
        If nDV <> 0 And nDV < nDF Then
            iVirg = nDV
        Else
            iVirg = nDF
        End If
        If iVirg = 0 Then
            Stop
        ElseIf iVirg = 1 Then
            'NUMERO INTERO
            StrVirg = ""
            StrNE = F
        Else
            StrVirg = Left(F, iVirg - 1)
            StrNE = Right(F, Len(F) - iVirg + 1)
        End If

        'NUMERO CIFRE PARTE NON ESPONENTE
        nDE = 0
        nDF = Len(StrNE)
        For P = 1 To Len(StrNE)
            StrVal = Mid(StrNE, P, 1)
            If StrVal = "." Then
                If nDE = 0 Then
                    nDE = P
                Else
                    nDF = P - 1
                    Exit For
                End If
            ElseIf StrVal <> "#" Then
                nDF = P - 1
                Exit For
            End If
        Next
        ' Without a point, NumLunInt becomes -1 and the value prints as an integer across all nDF
        ' positions.
        If nDE = 0 Then nDE = nDF + 1
        NumLunInt = nDF - nDE

        'CALCOLA NUMERO DIGITI ESPONENTI
        NumLunEse = nDE - 1
        Ese = 0
        ' Four carets right after the digits ask for a two-digit exponent. The five-caret test
        ' comes second so that it overrides, giving three digits.
        If InStr(StrNE, "^^^^", CompareMethod.Binary) = nDF + 1 Then Ese = 2
        If InStr(StrNE, "^^^^^", CompareMethod.Binary) = nDF + 1 Then Ese = 3

        If Ese Then
            TipoFormat = CalcEsponente(V, NumLunEse)
            Esp = FormEsponente(TipoFormat, Ese)
            V = V * 10 ^ TipoFormat
        End If
        StrNum = Left(StrNE, nDF)
        If nDF < Len(StrNE) Then
            StrE = Right(StrNE, Len(StrNE) - nDF)
        Else
            StrE = ""
        End If

        'L'ESPONENTE ELIMINA DUE DIGITI
        If Ese Then StrE = Right(StrE, Len(StrE) - Ese - 2)

        'ARROTONDA A INTERO
        'VALORE ARRONDATO
        If NumLunInt <> -1 Then
            ' Halves round up, so 2.5 gives 3 and -2.5 gives -2.
            Man = Int(V * 10 ^ NumLunInt + 0.5)
        Else
            Man = Int(V + 0.5)
        End If
        StrNum = Str(Man)
        'TOGLI PRIMO SPAZIO DEI NEGATIVI
        If Left(StrNum, 1) = " " Then Segno = "" Else Segno = "-"
        StrNum = Right(StrNum, Len(StrNum) - 1)

        'PARTE INTERA IMPONE NR CIFRE DECIMALI
        If Len(StrNum) < NumLunInt Then
            ' Zero padding keeps decimals right below one. For example, 0.05 in "#.##" gives Man
            ' 5, padded to "05", and then "0.05" once the empty integer part becomes "0".
            StrNum = New String("0", NumLunInt - Len(StrNum)) & StrNum
        End If
        'SEPARA NON INTERO
        If NumLunInt = -1 Then
            StrVal = ""
        ElseIf NumLunInt = 0 Then
            StrVal = "."
        Else
            StrVal = "." & Right(StrNum, NumLunInt)
            StrNum = Left(StrNum, Len(StrNum) - NumLunInt)
        End If
        If StrNum = "" And NumLunEse > 0 Then StrNum = "0"

        ' The sign counts toward the width. If the number does not fit, both fields fill with "+"
        ' so the total width stays fixed; for example, -0.05 in "#.##" gives "+.++".
        If Len(StrNum) + Len(Segno) > NumLunEse Then
            'SEGNALAZIONE DI errore
            StrVal = New String("+", Len(StrVal))
            StrNum = New String("+", NumLunEse)
        Else
            Spazi = Space(NumLunEse - Len(Segno) - Len(StrNum))
            StrNum = Spazi & Segno & StrNum
        End If
        NumFormat = StrVirg & StrNum & StrVal & Esp & StrE

    End Function
    Private Function CalcEsponente(ByRef V As Double, ByRef NumInt As Integer) As Int16

        'CALCOLA L'ESPONENTE DA FORMATTARE
        If V = 0 Then Return 0

        If Math.Sign(V) <> -1 Then
            ' Returns the power of ten to apply to V, leaving one integer digit plus a sign slot.
            ' For example, V=12345 at width 2 gives 2-4-2=-4, so "##.##^^^^" prints " 1.23E+04".
            ' The 1e-9 keeps exact powers such as 1000 at the right count, since their log ratio
            ' falls just under the integer.
            CalcEsponente = NumInt - Int(Math.Log(V) / Math.Log(10) + 0.000000001) - 2
        Else
            CalcEsponente = NumInt - Int(Math.Log(-V) / Math.Log(10) + 0.000000001) - 2
        End If
    End Function
    Private Function FormEsponente(Esponente As Int32, NumExp As Int32) As String

        'FORMATTA L'ESPONENTE
        Dim ESP As String
        Dim SegnoEsp As String
        Dim StrOut As String = ""
        Dim P As Integer

        ' The sign is flipped because the argument is the scale applied to V, not the exponent
        ' itself. Zero prints as E+.
        If Math.Sign(Esponente) <> 1 Then SegnoEsp = "+" Else SegnoEsp = "-"
        ESP = Right(Str(Esponente), Len(Str(Esponente)) - 1)
        P = Len(ESP)
        ' An exponent longer than the caret field shows a message and ends the whole program.
        If P > NumExp Then
            MsgBox("Errore in Numformat: Si stà cercando di stampare un numero troppo grande. Il programma è stato interrotto")
            End
        ElseIf P < NumExp Then
            StrOut = New String("0", NumExp - Len(ESP))
        End If
        FormEsponente = "E" & SegnoEsp & StrOut & ESP
    End Function
    Function PrelevaStringa(ByRef Txt As Testo, ByRef ER As Boolean) As String

        PrelevaStringa = ""
        ' After the first read past the end, every later read returns "" without moving.
        If ER = True Then Exit Function
        If Txt.RigaCorr >= Txt.NumRighe Then
            ER = True
            Exit Function
        End If
        Txt.RigaCorr = Txt.RigaCorr + 1
        PrelevaStringa = Txt.a(Txt.RigaCorr)

    End Function
    Sub ResetTesto(ByRef Txt As Testo)

        ReDim Txt.a(0)
        Txt.NumRighe = 0
        Txt.RigaCorr = 0

    End Sub
    Sub SalvaOutput(Txt As Testo, FO As String)

        'SALVA TESTO IN PART. OUTPUT DI IMMAGINI
        Dim i As Integer, N As Int16

        N = FreeFile()
        ' Output mode replaces any existing file.
        FileOpen(N, FO, OpenMode.Output)
        For i = 1 To Txt.NumRighe
            PrintLine(N, Txt.a(i))
        Next
        FileClose(N)

    End Sub
    Function VirgPunt(S As String) As String

        'SOSTITUISCE ALLE VIRGOLE DI UNA STRINGA PUNTI
        Dim i As Int16, Dato As String, N As String, Lungh As Int16

        ' An empty string returns "0".
        If Len(S) = 0 Then
            VirgPunt = 0
            Exit Function
        End If
        N = ""
        Lungh = Len(S)
        For i = 1 To Lungh
            Dato = Mid(S, i, 1)
            If Dato = "," Then Dato = "."
            N = N & Dato
        Next

        VirgPunt = N

    End Function
    Function VirgPuntN(V As Object) As String

        VirgPuntN = VirgPunt(Str(V))

    End Function

End Module
