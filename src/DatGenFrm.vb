Public Class DatGenFrm

    Private Sub DatGenFrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '
        ' numero delle campate
        nCampTxt.Text = Val_Null(nCamp)
        '
        ' presenza dello sbalzo sinistro
        If SbaSin = True Then
            SbaSinChk.Checked = True
            SbaSinChk.CheckState = CheckState.Checked
        Else
            SbaSinChk.Checked = False
            SbaSinChk.CheckState = CheckState.Unchecked
        End If
        '
        ' presenza dello sbalzo destro
        If SbaDes = True Then
            SbaDesChk.Checked = True
            SbaDesChk.CheckState = CheckState.Checked
        Else
            SbaDesChk.Checked = False
            SbaDesChk.CheckState = CheckState.Unchecked
        End If
        '
        ' numero di combinazioni di carico
        nCCTxt.Text = Val_Null(nCC)
        '
        ' tipo di sezione delle travi
        If TipoSez = 1 Then            ' sezioni rettangolari o a T
            Sez1RBtn.Checked = True
            Sez2RBtn.Checked = False
        Else                           ' sezioni generiche
            Sez1RBtn.Checked = False
            Sez2RBtn.Checked = True
        End If
        '
        ' modulo elastico delle travi
        EtraTxt.Text = Val_Null(Etra)

    End Sub
    '
    Private Sub OkBtn_Click(sender As Object, e As EventArgs) Handles OkBtn.Click
        ' lettura parametri
        Dim n As Short
        Dim bSbaSin, bSbaDes As Boolean
        Dim nCombCar As Short
        Dim tSez As Short
        Dim EL As Single
        Dim ii As Short
        '
        n = Int(VirgPunt(nCampTxt.Text))             ' numero di campate
        bSbaSin = (SbaSinChk.Checked = True)         ' presenza dello sbalzo sinistro
        bSbaDes = (SbaDesChk.Checked = True)           ' presenza dello sbalzo destro
        nCombCar = Int(VirgPunt(nCCTxt.Text))        ' numero di combinazioni di carico
        If Sez1RBtn.Checked = True Then
            tSez = 1                                 ' sezioni rettangolari o a T
        Else
            tSez = 2
        End If
        EL = Val(VirgPunt(EtraTxt.Text))             ' modulo elastico delle travi
        '
        If (n < 1 Or nCombCar < 1 Or EL <= 0) Then
            MsgBox("Attenzione: indicare un valore maggiore di 0")
            Exit Sub
        ElseIf (n > nCampMax) Then
            MsgBox("Attenzione: il massimo numero previsto di pilastri è" & Str(nCampMax))
            Exit Sub
        End If
        '
        ' dimesionamento matrici 
        Assegna(nCamp, n, DatiDaSalvare)
        Assegna(SbaSin, bSbaSin, DatiDaSalvare)
        Assegna(SbaDes, bSbaDes, DatiDaSalvare)
        Assegna(nCC, nCombCar, DatiDaSalvare)
        Assegna(TipoSez, tSez, DatiDaSalvare)
        Assegna(Etra, EL, DatiDaSalvare)
        ' The bounds read nCamp and nCC, so the stored values must be assigned first. Preserve
        ' keeps the existing span data; with 3 spans the bounds run 0 to 4.
        ReDim Preserve Ltra(nCamp + 1), Bw(nCamp + 1), Htot(nCamp + 1), B1f(nCamp + 1), H1f(nCamp + 1), Itra(nCamp + 1)
        ' Preserve can resize only the last dimension, so the first bound of Q stays fixed at
        ' nCampMax + 1, which covers the span limit.
        ReDim Preserve Q(nCampMax + 1, nCC), Fsin(nCC), Fdes(nCC)
        ' Without a cantilever, zero its forces so values left from an earlier setup don't carry
        ' over; index 0 is not cleared.
        If (SbaSin = False) Then
            For ii = 1 To nCC
                Fsin(ii) = 0
            Next ii
        End If
        If (SbaDes = False) Then
            For ii = 1 To nCC
                Fdes(ii) = 0
            Next ii
        End If
        ' attivazione del menu
        TraveCon.AttivaMenu()
        Me.Close()
        '
    End Sub
    '
    Private Sub EscBtn_Click(sender As Object, e As EventArgs) Handles EscBtn.Click
        ' Closes without storing anything.
        Me.Close()
    End Sub

End Class
