''' <summary>
''' Checks what the user sees first. One test runs the application's own main-form creation on a
''' separate thread and inspects the version label and which menus start enabled. The other opens
''' the Info window from the menu and reads its version label while it is still modal.
''' </summary>
Public Class AvvioTests

    <Fact>
    Public Sub Avvio_MostraVersioneESoloDatiGenerali()
        ' un thread nuovo ha finestre predefinite nuove, come all'avvio del programma
        Dim Errore As Exception = Nothing
        ' Any assertion that fails inside the thread is caught and stored in Errore, because an
        ' exception left unhandled on a worker thread would not reach xUnit as a normal test
        ' failure.
        Dim Prova As New Threading.Thread(
            Sub()
                Try
                    ' l'avvio del programma: OnCreateMainForm sceglie la finestra principale
                    Dim App = Global.TraveCon_2013.My.MyProject.Application
                    Dim Nascosto = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
                    ' OnCreateMainForm and MainForm are non-public members of the application
                    ' object, so both are reached by reflection; the test expects MainForm to be
                    ' the default TraveCon instance.
                    App.GetType().GetMethod("OnCreateMainForm", Nascosto).Invoke(App, Nothing)
                    Dim F = Forme.TraveCon
                    Assert.Same(F, App.GetType().GetProperty("MainForm", Nascosto).GetValue(App))
                    F.Show()
                    Assert.Equal(Vers, F.VersLbl.Text)
                    Assert.True(F.DatiGeneraliToolStripMenuItem.Enabled)
                    Assert.False(F.LunghezzaTrattiToolStripMenuItem.Enabled)
                    Assert.False(F.CarichiToolStripMenuItem.Enabled)
                    Assert.False(F.VisualizzaRisultatiToolStripMenuItem.Enabled)
                Catch ex As Exception
                    Errore = ex
                End Try
            End Sub)
        Prova.Start()
        Prova.Join()
        ' Join comes first, so Errore is complete before it is rethrown on the test thread.
        If Errore IsNot Nothing Then Throw Errore
    End Sub

    <Fact>
    Public Sub Informazioni_MostraLaVersione()
        Dim F = Principale()
        Dim Testo As String = ""
        ' The label must be read inside the callback, while the modal window is open; ApriEChiudi
        ' closes it afterwards.
        ApriEChiudi(F.InfoToolStripMenuItem, Sub() Testo = Forme.InfoFrm.VersLbl.Text)
        Assert.Equal(Vers, Testo)
    End Sub

End Class
