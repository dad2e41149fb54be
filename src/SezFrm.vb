''' <summary>
''' Lets the user edit four section dimensions for each span in a grid, and stores them in shared
''' arrays together with a derived moment of inertia. Load fills one grid row per existing array
''' index. Index 0 exists only when SbaSin is set, and index nCamp+1 only when SbaDes is set. OK
''' walks the same indices in the same order, validates every row, and only then writes all arrays
''' through Assegna. RigheDaEliminare makes sure the grid rows are removed once, whether the form
''' closes through OK, Esc or FormClosing.
''' </summary>
Public Class SezFrm

    Public ContrNum As Boolean
    Public nCampi As Short 'numero dei campi riempiti in colonna 0 e 1
    Public RigheDaEliminare As Boolean

    Private Sub SezFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Punto As Point, AltO As Short, EsisteRT As Boolean, Str1 As String
        Dim ii As Short, Rig As Short, Hmax As Short = 450

        ' Example: nCamp = 3 with only SbaSin set gives nCampi = 4 rows, mapped to indices 0 to 3;
        ' index 4 is skipped.
        nCampi = nCamp
        If SbaSin Then nCampi += 1
        If SbaDes Then nCampi += 1
        ' Each row is 22 pixels high, and the grid height is capped at Hmax.
        AltO = Math.Min(22 * nCampi + SezDgv.ColumnHeadersHeight + 2, Hmax)
        ContrNum = False

        For ii = 0 To nCampi - 1
            SezDgv.Rows.Insert(ii, "", "")
        Next
        ContrNum = True
        With SezDgv
            .Width = 483
            ' At the cap a vertical scrollbar appears, so column 4 gives up its width to keep the
            ' total width at 483.
            If AltO = Hmax Then
                .Columns(4).Width = 100 - SystemInformation.VerticalScrollBarWidth
            Else
                .Columns(4).Width = 100
            End If
            Rig = 0
            For ii = 0 To nCamp + 1
                EsisteRT = True
                If (ii = 0 And Not SbaSin) Or (ii = nCamp + 1 And Not SbaDes) Then EsisteRT = False
                If EsisteRT Then
                    ' A zero value is shown as an empty cell. On OK, an empty cell reads back as
                    ' 0.
                    If Bw(ii) = 0 Then Str1 = "" Else Str1 = Str(Bw(ii))
                    .Item(0, Rig).Value = Str1
                    If Htot(ii) = 0 Then Str1 = "" Else Str1 = Str(Htot(ii))
                    .Item(1, Rig).Value = Str1
                    If B1f(ii) = 0 Then Str1 = "" Else Str1 = Str(B1f(ii))
                    .Item(2, Rig).Value = Str1
                    If H1f(ii) = 0 Then Str1 = "" Else Str1 = Str(H1f(ii))
                    .Item(3, Rig).Value = Str1
                    Rig += 1
                End If
            Next
            NumerazioneTratti(SezDgv, 4)
            .Height = AltO
            .AllowUserToAddRows = False
            .Item(0, 0).Selected = False
        End With
        With Punto
            .X = 20
            .Y = AltO + 40
        End With
        OkBtn.Location = Punto
        Punto.X = 181
        EscBtn.Location = Punto
        Me.Height = AltO + 110
        Me.Visible = True
        ' From here on, closing without OK must still remove the inserted rows.
        RigheDaEliminare = True
    End Sub

    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        Dim ii As Short, Rig As Short, EsisteRT As Boolean, BwN(nCamp + 1) As Single
        Dim HtotN(nCamp + 1) As Single, b1(nCamp + 1) As Single, h1(nCamp + 1) As Single
        Dim ItraN(nCamp + 1) As Single

        ContrNum = False
        Rig = 0
        For ii = 0 To nCamp + 1
            EsisteRT = True
            If (ii = 0 And Not SbaSin) Or (ii = nCamp + 1 And Not SbaDes) Then EsisteRT = False
            If EsisteRT Then
                BwN(ii) = Val(VirgPunt(Convert.ToString(SezDgv.Item(0, Rig).Value)))
                HtotN(ii) = Val(VirgPunt(Convert.ToString(SezDgv.Item(1, Rig).Value)))
                b1(ii) = Val(VirgPunt(Convert.ToString(SezDgv.Item(2, Rig).Value)))
                h1(ii) = Val(VirgPunt(Convert.ToString(SezDgv.Item(3, Rig).Value)))
                ' Returning here leaves every shared array untouched, because nothing is written
                ' until all rows pass. An empty width or height cell reads back as 0 and is
                ' rejected.
                If BwN(ii) <= 0 Or HtotN(ii) <= 0 Then
                    MsgBox("Attenzione: indicare un valore maggiore di 0")
                    Exit Sub
                End If
                If b1(ii) < 0 Or h1(ii) < 0 Then
                    MsgBox("Attenzione: non indicare un valore negativo")
                    Exit Sub
                End If
                Rig += 1
            Else
                ' Indices with no row are stored as zero, so they still get an inertia value from
                ' zero inputs.
                BwN(ii) = 0 : HtotN(ii) = 0 : b1(ii) = 0 : h1(ii) = 0
            End If
            ItraN(ii) = MomInerzia(BwN(ii), HtotN(ii), b1(ii), h1(ii))
        Next
        For ii = 0 To nCamp + 1
            Assegna(Bw(ii), BwN(ii), DatiDaSalvare)
            Assegna(Htot(ii), HtotN(ii), DatiDaSalvare)
            Assegna(B1f(ii), b1(ii), DatiDaSalvare)
            Assegna(H1f(ii), h1(ii), DatiDaSalvare)
            Assegna(Itra(ii), ItraN(ii), DatiDaSalvare)
        Next
        ' Clearing the flag after the removal stops FormClosing, which Me.Close raises, from
        ' removing the rows a second time.
        EliminaRighe(SezDgv, nCampi)
        RigheDaEliminare = False
        TraveCon.AttivaMenu()
        Me.Close()
    End Sub

    Private Sub EscBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EscBtn.Click
        ContrNum = False
        ' The flag is still set if Load ran and OK did not.
        If RigheDaEliminare Then EliminaRighe(SezDgv, nCampi)
        RigheDaEliminare = False
        Me.Close()
    End Sub

    Private Sub SezFrm_FormClosing(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.FormClosing
        ContrNum = False
        If RigheDaEliminare Then EliminaRighe(SezDgv, nCampi)
        RigheDaEliminare = False
    End Sub

    Private Sub NumPDgv_CellContent(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        If ContrNum Then NumerazioneTratti(SezDgv, 4)
    End Sub

End Class
