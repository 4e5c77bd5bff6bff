Imports ixvirio

''' <summary>
''' Each test runs on the UI thread against the one shared main window, and each ends by selecting
''' Alpha again, so the next test starts from the bank App.Main wrote.
''' </summary>
Public Class BankTests
    <Fact>
    Public Sub AnotherBankLoadsFromTheListAndReLoadRestoresIt()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   ' A plain file in the bank folder must not fill a pad: the expected pads are
                   ' the two sounds written, then INIT.
                   File.WriteAllText(Path.Combine(App.Banks, "Beta", "notes.txt"), "notes!")
                   App.Fresh("Beta")
                   Assert.Equal({"ZAP FX", "KEYS ONE", "INIT"}, App.Pads().Take(3).Select(Function(x) Trim(x.Name)).ToArray())
                   Assert.Equal("Beta Bank", f.lblbank.Text)
                   ' The rename changes only the pad in memory; Load Bank reads the folder again,
                   ' so the first pad is back to ZAP FX.
                   App.Pads()(0).setName("CHANGED")
                   f.btnLoadBank.PerformClick()
                   Assert.Equal("ZAP FX", Trim(App.Pads()(0).Name))
                   App.Fresh("Alpha")
               End Sub)
    End Sub

    <Fact>
    Public Sub NewBankIsEmptyAndNamedAndRefusesDuplicateOrIllegalNames()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   Ui.Messages.Clear()
                   ' The answer is queued before the click so that the name prompt the New button
                   ' raises receives it.
                   Ui.Answer("Fresh")
                   f.btnBankNew.PerformClick()
                   Assert.Equal("Fresh", f.lblbank.Text)
                   Assert.True(App.Pads().All(Function(p) Trim(p.Name) = "INIT"))
                   ' Alpha already exists, so this name must be refused with the duplicate
                   ' message.
                   Ui.Answer("Alpha", Nothing)
                   f.btnBankNew.PerformClick()
                   Assert.Equal("Error! Another bank with Same Name Already Exists", Ui.LastMessage())
                   Ui.Answer("a/b")
                   f.btnBankNew.PerformClick()
                   Assert.Equal("Illegal Bank Name", Ui.LastMessage())
                   ' Neither refused name replaced the bank made first.
                   Assert.Equal("Fresh", f.lblbank.Text)
                   App.Fresh("Alpha")
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteBankAsksAndRefusesTheFactoryBank()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   App.WriteBank("Gone", "OLD ONE")
                   App.WriteBank("__FACTORY__", "FACTORY ONE")
                   ' Reloads the list with Gone selected, since the delete button acts on the
                   ' selected bank.
                   f.refreshBanks("Gone")
                   Assert.Equal("Gone", f.cmbbank.SelectedItem)
                   ' With No as the answer to the confirmation, the folder must survive.
                   Ui.Answer(MsgBoxResult.No)
                   f.bnkdel.PerformClick()
                   Assert.True(Directory.Exists(Path.Combine(App.Banks, "Gone")))
                   Ui.Answer(MsgBoxResult.Yes)
                   f.bnkdel.PerformClick()
                   Assert.StartsWith("Are You sure you want to delete the bank : Gone", Ui.LastMessage())
                   Assert.False(Directory.Exists(Path.Combine(App.Banks, "Gone")))
                   Assert.DoesNotContain("Gone", f.cmbbank.Items.Cast(Of String))
                   ' The factory bank is refused by name; the test deletes that folder itself
                   ' afterwards so it does not appear in the bank list of later tests.
                   f.removebank("__FACTORY__")
                   Assert.Equal("Factory Bank Cannot be Deleted", Ui.LastMessage())
                   Assert.True(Directory.Exists(Path.Combine(App.Banks, "__FACTORY__")))
                   Directory.Delete(Path.Combine(App.Banks, "__FACTORY__"), True)
                   f.refreshBanks("Alpha")
               End Sub)
    End Sub
End Class
