''' <summary>
''' Shows the text held in TxtOut in an output box that fills the form when it loads.
''' </summary>
Public Class RisultatiFrm


    Private Sub RisultatiFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        BoxOutput.Lines = TxtOut.Lines
        BoxOutput.Visible = True
        BoxOutput.Dock = DockStyle.Fill

    End Sub
End Class
