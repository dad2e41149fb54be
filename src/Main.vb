Module Main
#Region "Costanti"
    Public Const Vers As String = "versione 2.2.b del 05.14"
    Public Const nCampMax As Integer = 50 'numero max di campate
    Public Const nPunCam As Integer = 50
    Public Const nPunSba As Integer = 20

#End Region

#Region "Variabili"

#Region "Pubbliche"

    Public Formatta As Boolean = True 'formatta i numeri negli output su file

    '===inizio gestione file
    Public FileInp As String 'alloca variabne per il nome del file di input
    Public FileOut As String 'alloca variabile per il nome del file di output 
    Public FileRis As String 'alloca variabile per il nome del file di risultati
    Public FileDxf As String 'alloca variabile per il nome del file dxf

    '===inizio gestione traviContinue
    Public DatiDaAssegnare As Short

    Public nDiagr As Short, TipoDiagr As Short '=0 N ; T 1; M 2; hanno senso solo per legno
    Public TipoSez As Short = 1 'tipo di sezione=1 rettangolare variabile,
    '=2 tubolare

    Public nCamp As Short 'numero di campate
    Public SbaSin As Boolean 'esistenza di sbalzi laterali
    Public SbaDes As Boolean
    Public nCC As Short 'codice della condizione di carico
    Public Bw() As Single 'larghezza sezione 
    Public Htot() As Single 'altezza totale sezione 
    Public B1f() As Single, H1f() As Single 'larghezza della parte attorno all'anima 
    Public Itra() As Single 'momenti di inerzia delle sezioni
    Public Q(,) As Single 'carichi su ogni campata
    Public Fsin() As Single, Fdes() As Single 'forze concentrate sugli sbalzi
    Public Etra As Single 'modulo di young della trave
    ''' <summary>
    ''' Index 0 is the left overhang, 1 to nCamp the spans, nCamp+1 the right overhang; an absent
    ''' overhang holds 0.
    ''' </summary>
    Public Ltra() As Single 'lunghezze campate e sbalzi
    Public ScalaL As Single
    Public ScalaM As Single, ScalaV As Single 'soglie per il controllo dei diagrammi
    Public Dist As Single 'distanza parametro da tenere in considerazione nel disegnare i diagrammi e nel calcolare le reazioni vincolari

    Public TxtInp As Testo
    Public TxtOut As Testo
    Public ER As Boolean
    Public ScalaLx As Single, ScalaLy As Single
    Public ScalaPx As Single = 0.2
    Public ScalaPy As Single = 0.2
    Public PixW As Integer, PixH As Integer
    Public nLin As Integer
    Public x1a() As Single, y1a() As Single, x2a() As Single, y2a() As Single
    Public nPun As Integer
    Public xPun() As Single, yPun() As Single

#End Region
    Public Structure TraveContinua
        Dim nCamp As Short
        Dim SbaSin As Boolean
        Dim SbaDes As Boolean
        Dim TipoSez As Short
        Dim Ltra() As Single
        Dim Bw() As Single
        Dim Htot() As Single
        Dim B1f() As Single
        Dim H1f() As Single
        Dim Itra() As Single
        Dim Etra As Single
        Dim X() As Single
        Dim LungT As Single
        Dim nPun As Short
        Dim Z() As Single
    End Structure

    Public Trave As TraveContinua

    Public Structure CondizioneCarico
        Dim Q() As Single
        Dim Fsin As Single
        Dim Fdes As Single
        Dim Mnod() As Single
        Dim Ms() As Single, Md() As Single, Vs() As Single, Vd() As Single
        Dim Fi() As Single

        Dim W() As Single, M() As Single, V() As Single
    End Structure

    Public CondCar() As CondizioneCarico

    Public Structure Testo
        Dim NumRighe As Integer
        Dim RigaCorr As Integer
        Dim a() As String

        ' Righe del testo da 1 a NumRighe (la posizione 0 resta inutilizzata), come in SalvaOutput
        ReadOnly Property Lines() As String()
            Get
                Dim Righe(NumRighe - 1) As String
                If NumRighe > 0 Then Array.Copy(a, 1, Righe, 0, NumRighe)
                Return Righe
            End Get
        End Property
    End Structure

    '===variabili di appoggio
    Public TmpQ(,) As Single
    Public TmpFsin() As Single, TmpFdes() As Single
    ''' <summary>
    ''' Set True by Assegna when a value changes; nothing here resets it.
    ''' </summary>
    Public DatiDaSalvare As Boolean

#End Region

#Region "Funzioni"

    ''' <summary>
    ''' Modificato is only ever set True, never cleared. The comparison is late-bound on Object
    ''' values.
    ''' </summary>
    Public Sub Assegna(ByRef Var As Object, ByVal TmpVar As Object, ByRef Modificato As Object)
        If Var = TmpVar Then
        Else
            Var = TmpVar
            Modificato = True
        End If
    End Sub

    Public Function NomeFileConEst(ByVal NF As String) As String
        Dim NomeF As String
        Dim Pos As Short
        ' Reversing lets InStr find the last backslash. For "C:\dati\trave.tc" it sits at 9 in the
        ' reversed text, giving Right(NF, 8) = "trave.tc". A path ending in "\" gives "".
        Dim Tmp As String = RevStringa(NF)
        Pos = InStr(Tmp, "\")
        NomeF = ""
        If Pos = 0 Then
            NomeF = NF
        ElseIf Pos > 1 Then
            NomeF = Right(NF, Pos - 1)
        End If
        Return NomeF
    End Function

    Public Function NomeFileSenzaEst(ByVal NF As String) As String
        Dim Tmp As String = NomeFileConEst(NF)
        Dim NomeF As String
        ' InStr finds the first dot, so "trave.v2.tc" gives "trave"; a name starting with a dot
        ' gives "".
        Dim Pos As Short = InStr(Tmp, ".")
        NomeF = ""
        If Pos = 0 Then
            NomeF = Tmp
        ElseIf Pos > 1 Then
            NomeF = Left(Tmp, Pos - 1)
        End If
        Return NomeF
    End Function

    Public Function RevStringa(ByVal Str As String) As String
        Dim i As Short
        Dim L As Short = Len(Str)
        Dim Tmp As String = ""
        For i = 1 To L
            Tmp &= Mid(Str, L + 1 - i, 1)
        Next
        Return Tmp
    End Function

    Public Function Val_Null(ByVal V As Object) As String
        ' Zero and text that Val cannot read both give an empty string.
        If Val(V) = 0 Then
            Return ""
        Else
            Return Format(V, "")
        End If
    End Function

    ''' <summary>
    ''' Always removes row 0, so the first nRighe rows go; asking for more rows than the grid holds
    ''' fails.
    ''' </summary>
    Public Sub EliminaRighe(ByRef DGV As DataGridView, ByVal nRighe As Short)
        Dim i As Short
        For i = 0 To nRighe - 1
            DGV.Rows.RemoveAt(0)
        Next
    End Sub

    ''' <summary>
    ''' Same row mapping as LungFrm: the grid needs one row per span and per existing overhang.
    ''' </summary>
    Public Sub NumerazioneTratti(ByRef Dgv As DataGridView, ByVal Col As Short)
        Dim mostra As Boolean
        Dim StrTmp As String
        Dim i As Short
        Dim RigaTra As Short = 0
        For i = 0 To nCamp + 1
            mostra = True
            If i = 0 And SbaSin = False Or i = nCamp + 1 And SbaDes = False Then mostra = False
            If mostra Then
                If i = 0 Then
                    StrTmp = "sbalzo sin"
                ElseIf i = nCamp + 1 Then
                    StrTmp = "sbalzo des"
                Else
                    ' Str puts a leading space before a positive number, giving "campata 1".
                    StrTmp = "campata" & Str(i)
                End If
                Dgv.Item(Col, RigaTra).Value = StrTmp
                RigaTra = RigaTra + 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rectangle B by H plus, only where B1 exceeds B, a strip Bx wide and H1 high on the same base
    ''' line. The inertia is taken about the base, then moved to the centroid.
    ''' </summary>
    Public Function MomInerzia(ByVal B As Single, ByVal H As Single, ByVal B1 As Single, ByVal H1 As Single) As Object
        Dim Area As Single, Bx As Single, Ix As Single, Sx As Single, Yg As Single
        If B1 > B Then
            Bx = B1 - B
        Else
            Bx = 0
        End If
        Area = B * H + Bx * H1
        Sx = B * H ^ 2 / 2 + Bx * H1 ^ 2 / 2
        Ix = B * H ^ 3 / 3 + Bx * H1 ^ 3 / 3
        ' Zero area would divide by zero.
        If Area = 0 Then
            Yg = 0
        Else
            Yg = Sx / Area
        End If
        ' For B 0.3, H 0.5 and no strip: Ix 0.0125, Area 0.15, Yg 0.25, giving 0.003125, which is
        ' B*H^3/12.
        Return Ix - Area * Yg ^ 2
    End Function

    ' Minimo degli elementi di v dall'indice i1 all'indice i2 compresi
    Public Function Min1(ByVal i1 As Integer, ByVal i2 As Integer, ByVal v() As Single) As Single
        Dim i As Integer
        Min1 = v(i1)
        For i = i1 + 1 To i2
            If v(i) < Min1 Then Min1 = v(i)
        Next
    End Function

    ' Massimo degli elementi di v dall'indice i1 all'indice i2 compresi
    Public Function Max1(ByVal i1 As Integer, ByVal i2 As Integer, ByVal v() As Single) As Single
        Dim i As Integer
        Max1 = v(i1)
        For i = i1 + 1 To i2
            If v(i) > Max1 Then Max1 = v(i)
        Next
    End Function

#End Region

End Module
