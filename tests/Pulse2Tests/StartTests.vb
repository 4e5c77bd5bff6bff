Imports ixvirio

Public Class StartTests
    <Fact>
    Public Sub TheMainWindowOpensOnTheFirstBankWithPortsOpen()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   Assert.StartsWith("Pulse2 Librarion v1.0.0 - DEMO", f.Text)
                   Assert.Equal(New String() {"Alpha", "Beta"}, f.cmbbank.Items.Cast(Of String).ToArray())
                   Assert.Contains("Downloads", f.cmbBrowser.Items.Cast(Of String))
                   Dim p = App.Pads()
                   Assert.Equal(499, p.Length)
                   Assert.Equal({"BRIGHT LEAD", "DEEP BASS", "SOFT PAD", "INIT"}, p.Take(4).Select(Function(x) Trim(x.Name)).ToArray())
                   Assert.Equal("ARP", p(0).getCategoryName)
                   Assert.Equal(499, f.FLP.Controls.Count)
                   Assert.True(mMain.mIN.Connected)
                   Assert.True(mMain.mOUT1.Connected)
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub
End Class
