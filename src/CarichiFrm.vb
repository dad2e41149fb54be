' A form for editing the loads of a beam: a distributed load for each span and cantilever, plus
' the two end forces, for each of nCC load conditions. Load copies the global Q, Fsin and Fdes
' into TmpQ, TmpFsin and TmpFdes. The grid shows one condition at a time. LeggiValori and
' VisualizzaQF move values between the grid and the temporary arrays as the user steps between
' conditions. Only OK copies the temporary arrays back through Assegna, so Esc or closing the form
' leaves the global arrays unchanged.
Option Explicit On

Public Class CarichiFrm
    Public nCampi As Short
    Public RigheDaEliminare As Boolean

    '---------------------------------------------------------
    Private Sub Carichi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Const MaxHeight As Short = 450
        Dim r As Short, i As Short
        Dim Height As Short
        Dim tmpLoc As System.Drawing.Point

        ' The first bound is fixed at nCampMax + 1, as for Q, so it covers nCamp + 1 up to the span
        ' limit.
        ReDim TmpQ(nCampMax + 1, nCC)
        ReDim TmpFsin(nCC), TmpFdes(nCC)
        For i = 1 To nCC
            For r = 0 To nCamp + 1
                TmpQ(r, i) = Q(r, i)
            Next r
            TmpFsin(i) = Fsin(i)
            TmpFdes(i) = Fdes(i)
        Next i

        ' The grid has one row per span, plus one row for each cantilever that exists. For
        ' example, nCamp = 3 with only SbaSin gives 4 rows.
        nCampi = nCamp
        If SbaSin Then nCampi += 1
        If SbaDes Then nCampi += 1

        ' Each row takes 22 pixels, and the height is capped at 450. When the cap applies, the
        ' vertical scrollbar appears, so column 1 is narrowed by the scrollbar's width to keep the
        ' grid width at 253.
        Height = Math.Min(22 * nCampi + CarichiDgv.ColumnHeadersHeight + 2, MaxHeight)

        With Me.CarichiDgv
            .Width = 253
            If Height = MaxHeight Then
                .Columns(1).Width = 100 - SystemInformation.VerticalScrollBarWidth
            Else
                .Columns(1).Width = 100
            End If
            .Height = Height
            .AllowUserToAddRows = False
            For r = 0 To nCampi - 1
                .Rows.Insert(r, "", "")
            Next r
        End With
        If SbaSin Then
            FsinTxt.Enabled = True
        Else
            FsinTxt.Enabled = False
        End If
        If SbaDes Then
            FdesTxt.Enabled = True
        Else
            FdesTxt.Enabled = False
        End If
        NumerazioneTratti(CarichiDgv, 1)

        ' The 130-pixel minimum keeps the buttons below the end-force boxes when there are only a
        ' few rows.
        If Height < 130 Then Height = 130
        tmpLoc.X = 20 : tmpLoc.Y = Height + 80
        OkBtn.Location = tmpLoc
        tmpLoc.X = 320
        EscBtn.Location = tmpLoc
        Me.Height = Height + 150

        nDiagr = 1
        VisualizzaQF()
        ContaDiagrUd.Value = nDiagr
        Me.Visible = True
        'le condizioni che seguono servono perche' se si preme ESC non vengono assegnati i valori
        RigheDaEliminare = True
    End Sub

    '-----------------------------------------------------------
    Private Sub ContaDiagrUd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContaDiagrUd.ValueChanged

        ' The value is clamped to the range 1..nCC, because index 0 of the temporary arrays is
        ' never loaded.
        If ContaDiagrUd.Value = 0 Then
            ContaDiagrUd.Value = 1
        ElseIf ContaDiagrUd.Value >= nCC Then
            ContaDiagrUd.Value = nCC
        End If
        ' The grid still holds the condition that was on display, so it is saved under the old
        ' nDiagr before nDiagr changes. In the reverse order, the edits would be lost or would be
        ' written into the wrong condition.
        LeggiValori(nDiagr)
        nDiagr = ContaDiagrUd.Value
        VisualizzaQF()

    End Sub

    '--------------------------------------------------------- 
    Private Sub OkBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        Dim r As Short, i As Short


        ' The condition still on display is saved first, because edits reach TmpQ only when the
        ' user switches conditions.
        LeggiValori(nDiagr)
        For i = 1 To nCC
            For r = 0 To nCamp + 1
                Assegna(Q(r, i), TmpQ(r, i), DatiDaSalvare)
            Next r
            Assegna(Fsin(i), TmpFsin(i), DatiDaSalvare)
            Assegna(Fdes(i), TmpFdes(i), DatiDaSalvare)
        Next i
        EliminaRighe(CarichiDgv, nCampi)
        ' Cleared so that FormClosing, triggered by Me.Close, does not delete the rows a second
        ' time.
        RigheDaEliminare = False
        My.Forms.TraveCon.AttivaMenu()
        Me.Close()

    End Sub

    '-----------------------------------------------------------
    Private Sub EscBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EscBtn.Click

        If RigheDaEliminare Then EliminaRighe(CarichiDgv, nCampi)
        RigheDaEliminare = False
        Me.Close()

    End Sub

    '-----------------------------------------------------------
    Private Sub Carichi_FormClosing(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FormClosing

        If RigheDaEliminare = True Then EliminaRighe(CarichiDgv, nCampi)
        RigheDaEliminare = False

    End Sub

    '--------------------------------------------------------------
    Private Sub LeggiValori(ByVal nDiagr As Short)
        Dim i As Short, k As Short
        Dim mostra As Boolean

        k = 0
        ' Grid row k maps to array index i, skipping index 0 when there is no left cantilever and
        ' index nCamp + 1 when there is no right one. For example, with nCamp = 2 and only SbaDes,
        ' rows 0..2 map to i = 1..3.
        For i = 0 To nCamp + 1
            mostra = True
            If ((i = 0) And (Not SbaSin)) Or ((i = (nCamp + 1)) And (Not SbaDes)) Then mostra = False
            If mostra Then
                ' Val turns an empty cell into 0, so a blank cell means no load.
                TmpQ(i, nDiagr) = Val(VirgPunt(Convert.ToString(CarichiDgv(0, k).Value)))
                k += 1
            End If
        Next i
        TmpFsin(nDiagr) = Val(VirgPunt(FsinTxt.Text))
        TmpFdes(nDiagr) = Val(VirgPunt(FdesTxt.Text))
    End Sub
    '--------------------------------------------------------------
    Private Sub VisualizzaQF()
        Dim k As Short, i As Short
        Dim mostra As Boolean
        Dim strCariche As String, strFsin As String, strFdes As String

        NumDiagrLbl.Text = "Condizione di carico" & Str(nDiagr)
        k = 0
        For i = 0 To nCamp + 1
            mostra = True
            ' This uses the same index mapping as LeggiValori, so that each value returns to the
            ' row it was read from.
            If ((i = 0) And (Not SbaSin)) Or ((i = (nCamp + 1)) And (Not SbaDes)) Then mostra = False
            If mostra Then
                ' Zero is shown as an empty cell, which LeggiValori reads back as 0, so the two
                ' methods round-trip.
                If TmpQ(i, nDiagr) = 0 Then
                    strCariche = ""
                Else
                    strCariche = Str(TmpQ(i, nDiagr))
                End If
                CarichiDgv(0, k).Value = strCariche
                k += 1
            End If
        Next i
        If TmpFsin(nDiagr) = 0 Then
            strFsin = ""
        Else
            strFsin = Str(TmpFsin(nDiagr))
        End If
        FsinTxt.Text = strFsin
        If TmpFdes(nDiagr) = 0 Then
            strFdes = ""
        Else
            strFdes = Str(TmpFdes(nDiagr))
        End If
        FdesTxt.Text = strFdes
    End Sub

End Class
