''' <summary>
''' Shows the program version in VersLbl when the form loads, and closes the form on OK.
''' </summary>
Public Class InfoFrm

    Private Sub InfoFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' versione del programma
        VersLbl.Text = Vers
    End Sub

    Private Sub OkBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkBtn.Click
        Me.Close()
    End Sub

End Class
