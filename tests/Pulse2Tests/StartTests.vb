Imports ixvirio

Public Class StartTests
    <Fact>
    Public Sub TheMainWindowOpensOnTheFirstBankWithPortsOpen()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   ' The title carries the version and the DEMO mark.
                   Assert.StartsWith("Pulse2 Librarion v1.0.0 - DEMO", f.Text)
                   Assert.Equal(New String() {"Alpha", "Beta"}, App.StartBanks)
                   Assert.Contains("Downloads", f.cmbBrowser.Items.Cast(Of String))
                   ' The first bank loads 499 pads, and the panel holds one control per pad.
                   Assert.Equal(499, App.StartPads.Length)
                   ' Each entry is "name/category", so the fourth pad is INIT with category NONE.
                   Assert.Equal({"BRIGHT LEAD/ARP", "DEEP BASS/TMO", "SOFT PAD/BASS", "INIT/NONE"}, App.StartPads.Take(4).ToArray())
                   Assert.Equal(499, f.FLP.Controls.Count)
                   Assert.True(mMain.mIN.Connected)
                   Assert.True(mMain.mOUT1.Connected)
                   Assert.Empty(App.StartMessages)
                   ' Randomize at the start: the first random number is not one an unseeded thread draws.
                   Dim unseeded As New List(Of Single)
                   ' A thousand values are drawn on a fresh thread. Join makes the list complete
                   ' before it is compared.
                   Dim t As New Threading.Thread(Sub() unseeded.AddRange(Enumerable.Range(0, 1000).Select(Function(i) Rnd())))
                   t.Start()
                   t.Join()
                   Assert.DoesNotContain(App.StartRandom, unseeded)
               End Sub)
    End Sub
End Class
