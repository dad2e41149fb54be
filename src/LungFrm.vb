''' <summary>
''' Edits the lengths of a continuous beam's spans and of its left and right cantilevers through a
''' one-column grid, reading and writing the shared Ltra array. Load inserts one row per span plus
''' one per existing cantilever, fills them from Ltra and labels them with NumerazioneTratti. OK
''' validates every shown value and copies all lengths back through Assegna, which sets
''' DatiDaSalvare only on change. RigheDaEliminare makes sure the inserted rows are removed once,
''' whether the form ends through OK, Esc or plain closing.
''' </summary>
Public Class LungFrm
#Region "Variabili"
    Public ContrNum As Boolean
    Public nCampi As Short
    Public RigheDaEliminare As Boolean

#End Region

#Region "Funzioni"

    Private Sub LungFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Const AltMax As Short = 50 * 9
        Dim AltO As Short
        Dim i As Short
        Dim P2 As Point, StrTmp As String


        ' Row count is the number of spans plus one for each cantilever present, e.g. nCamp = 3
        ' with both cantilevers gives 5 rows.
        nCampi = nCamp
        If SbaSin Then nCampi = nCampi + 1
        If SbaDes Then nCampi = nCampi + 1

        'inizializzo il datagridview

        AltO = Math.Min(22 * nCampi + LungDgv.ColumnHeadersHeight + 2, AltMax)
        ' ContrNum stays False while rows are inserted, so NumPDgv_CellContent skips renumbering
        ' until the rows exist.
        ContrNum = False
        For i = 0 To nCampi - 1
            LungDgv.Rows.Insert(i, "", "")
        Next
        ContrNum = True
        With LungDgv
            'calcolo la larghezza della scrollbar verticale in pixel in modo da 
            'evitare la comparsa della scrollbar
            If AltO = AltMax Then
                ' AltO equal to AltMax (450) means the rows overflow the grid and a vertical
                ' scroll bar appears, so the column is narrowed by its width.
                .Columns(0).Width = .Width - 83 - SystemInformation.VerticalScrollBarWidth
            Else
                .Columns(0).Width = .Width - 83
            End If


            Dim RigaTra As Short = 0
            Dim mostra As Boolean
            For i = 0 To nCamp + 1
                mostra = True
                ' Ltra index 0 is the left cantilever and nCamp+1 the right one; absent ones get
                ' no row, and RigaTra advances only on shown rows, keeping grid rows contiguous.
                If i = 0 And SbaSin = False Or i = nCamp + 1 And SbaDes = False Then mostra = False
                If mostra Then
                    If Ltra(i) = 0 Then
                        StrTmp = ""
                    Else
                        If Formatta Then
                            StrTmp = Format(Ltra(i), "0.00")
                        Else
                            StrTmp = Str(Ltra(i))
                        End If
                    End If
                    .Item(0, RigaTra).Value = StrTmp
                    RigaTra = RigaTra + 1
                End If
            Next
            NumerazioneTratti(LungDgv, 1)
            .Height = AltO

            .AllowUserToAddRows = False

            .Item(0, 0).Selected = False 'nessun elemento è selezionato
        End With

        P2.X = 20
        P2.Y = AltO + 40
        OkBtn.Location = P2
        P2.X = 181
        EscBtn.Location = P2

        Me.Height = AltO + 110
        Me.Visible = True
        RigheDaEliminare = True
    End Sub

    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        Dim j As Short, k As Short
        Dim Lung(0 To nCamp + 1) As Single, mostra As Boolean

        ContrNum = False
        k = 0
        For j = 0 To nCamp + 1
            mostra = True
            If j = 0 And SbaSin = False Or j = nCamp + 1 And SbaDes = False Then mostra = False
            If mostra Then
                ' A blank or non-numeric cell gives 0 from Val and fails the check below, so Exit
                ' Sub leaves Ltra untouched.
                Lung(j) = Val(VirgPunt(Convert.ToString(LungDgv.Item(0, k).Value)))
                If Lung(j) <= 0 Then
                    MsgBox("Attenzione: indicare un valore maggiore di 0")
                    Exit Sub
                End If
                k = k + 1
            Else
                Lung(j) = 0
            End If
        Next
        ' Every length goes through Assegna only after all shown rows passed validation; absent
        ' cantilevers are stored as 0.
        For j = 0 To nCamp + 1
            Assegna(Ltra(j), Lung(j), DatiDaSalvare)
        Next
        EliminaRighe(LungDgv, nCampi)
        ' Cleared so the FormClosing raised by Me.Close does not remove the rows a second time.
        RigheDaEliminare = False

        TraveCon.AttivaMenu()

        Me.Close()
    End Sub

    Private Sub EscBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EscBtn.Click
        ContrNum = False
        If RigheDaEliminare Then EliminaRighe(LungDgv, nCampi)
        RigheDaEliminare = False

        Me.Close()
    End Sub

    Private Sub LungFrm_FormClosing(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.FormClosing
        ContrNum = False

        If RigheDaEliminare Then
            EliminaRighe(LungDgv, nCampi)
        End If
        RigheDaEliminare = False
    End Sub

    Private Sub NumPDgv_CellContent(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        If ContrNum = True Then
            NumerazioneTratti(LungDgv, 1)
        End If
    End Sub

#End Region

End Class
