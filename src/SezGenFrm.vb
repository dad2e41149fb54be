' Shows the entries of the shared array Itra in a one-column grid, lets the user edit them, and
' writes them back on OK. Indices 0 to nCamp+1 are walked in order: index 0 is skipped when SbaSin
' is false and index nCamp+1 when SbaDes is false, so each grid row maps to one shown index. OK
' saves nothing unless every shown value is positive. OK, cancel and closing all remove the rows
' through EliminaRighe, and RigheDaEliminare makes sure that happens only once.
Option Explicit On 
Public Class SezGenFrm
    Public ContrNum As Boolean
    Public nCampi As Short
    Public RigheDaEliminare As Boolean

    Private Sub SezGenFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Punto As Point
        Dim Hmax, AltO As Short

        Hmax = 450
        ' The row count is nCamp plus one for each of SbaSin and SbaDes that is set.
        nCampi = nCamp
        If SbaSin Then
            nCampi = nCampi + 1
        End If
        If SbaDes Then
            nCampi = nCampi + 1
        End If
        ' Grid height is 22 px per row plus 23 for the header, capped at Hmax; e.g. 3 rows give
        ' 3*22+23 = 89.
        AltO = Math.Min(nCampi * 22 + 23, Hmax)
        ' ContrNum stays false while rows are inserted, so NumPDgv_CellContent does not renumber a
        ' half-built grid.
        ContrNum = False
        For i As Short = 0 To nCampi - 1 'inserisce le righe
            Me.SezGenDgv.Rows.Insert(i, "", "")
        Next i
        ContrNum = True
        With Me.SezGenDgv
            .Width = 223
            ' When the height is capped, the grid shows a vertical scroll bar, so column 1 is
            ' narrowed by its width.
            If AltO = Hmax Then
                .Columns(1).Width = 100 - SystemInformation.VerticalScrollBarWidth
            Else
                .Columns(1).Width = 100
            End If
            Dim j As Short = 0
            Dim stringa As String
            ' k walks every Itra index, and j counts only the shown rows. For example, if SbaSin
            ' is false, Itra(1) fills row 0.
            For k As Short = 0 To nCamp + 1
                Dim mostra As Boolean
                mostra = True
                If k = 0 And Not SbaSin Or k = nCamp + 1 And Not SbaDes Then
                    mostra = False
                End If
                If mostra Then
                    If Itra(k) = 0 Then
                        stringa = ""
                    Else
                        ' This rounds to the nearest whole number, so 12.6 becomes Int(13.1) = 13.
                        ' A zero value shows as an empty cell.
                        stringa = Str(Int(Itra(k) + 0.5))
                    End If
                    .Item(0, j).Value = stringa
                    j = j + 1
                End If
            Next k
            NumerazioneTratti(Me.SezGenDgv, 1)
            .Height = AltO
            .AllowUserToAddRows = False
            .Item(0, 0).Selected = False
        End With
        'Serve a posizionare la tabella
        Punto.X = 20
        Punto.Y = AltO + 40
        OkBtn.Location = Punto
        Punto.X = 181
        EscBtn.Location = Punto
        Me.Height = AltO + 110
        Me.Visible = True
        ' From here on, any exit must remove the inserted rows.
        RigheDaEliminare = True
    End Sub

    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        Dim ItraN(nCamp + 1) As Single
        Dim mostra As Boolean
        Dim jj As Short

        ContrNum = False
        jj = 0
        For i As Short = 0 To nCamp + 1
            mostra = True
            If i = 0 And Not SbaSin Or i = nCamp + 1 And Not SbaDes Then
                mostra = False
            End If
            If mostra Then
                ' This uses the same skip rule as loading, so jj reads the rows in the order they
                ' were filled.
                ItraN(i) = Val(VirgPunt(Convert.ToString(SezGenDgv.Item(0, jj).Value)))
                ' An empty or non-numeric cell gives 0 and is rejected. Nothing is saved, because
                ' writing happens only after this loop finishes.
                If ItraN(i) <= 0 Then
                    MsgBox("Attenzione: indicare un valore maggiore di 0")
                    Exit Sub
                Else
                    jj = jj + 1
                End If
            Else
                ItraN(i) = 0
            End If
        Next i
        For i As Short = 0 To nCamp + 1
            Assegna(Itra(i), ItraN(i), DatiDaSalvare)
        Next i
        EliminaRighe(Me.SezGenDgv, nCampi)
        ' Cleared so that the FormClosing raised by Me.Close does not remove the rows a second
        ' time.
        RigheDaEliminare = False
        TraveCon.AttivaMenu()
        Me.Close()
    End Sub

    Private Sub EscBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EscBtn.Click
        ContrNum = False
        If RigheDaEliminare Then EliminaRighe(Me.SezGenDgv, nCampi)
        RigheDaEliminare = False
        Me.Close()
    End Sub

    Private Sub SezGenFrm_FormClosing(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.FormClosing
        ContrNum = False
        If RigheDaEliminare Then
            EliminaRighe(Me.SezGenDgv, nCampi)
        End If
        RigheDaEliminare = False
    End Sub

    Private Sub NumPDgv_CellContent(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        If ContrNum Then
            NumerazioneTratti(Me.SezGenDgv, 1)
        End If

    End Sub

End Class
