Imports ixvirio

Public Class SiteTests
    <Fact>
    Public Sub SharingAPadAsksForAValidProfileAndPostsTheSound()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   ' Site.Start restarts the server and returns only once version.txt reads 1.0.0.
                   Site.Start("1.0.0")
                   ' An empty email makes sharing open the profile dialog.
                   helpers.PROFILE.email = ""
                   App.Fresh("Alpha")
                   App.PadMenu(2)
                   Ui.Messages.Clear()
                   ' The answers are used in order: Yes to the confirm prompt, then the handler
                   ' for the profile dialog, then Nothing for the prompts after it.
                   Ui.Answer(MsgBoxResult.Yes,
                             New Action(Of Form)(Sub(d)
                                                     Dim p = CType(d, frmProfile)
                                                     p.tEmail.Text = "not an email"
                                                     ' Both actions are queued on the dialog's message
                                                     ' loop. The first click runs with the bad address
                                                     ' and raises the validation message; the second runs
                                                     ' later with a valid address.
                                                     d.BeginInvoke(New Action(Sub() Clicks.Click(p.OK_Button)))
                                                     d.BeginInvoke(New Action(Sub()
                                                                                  p.tEmail.Text = "Me@Example.com"
                                                                                  Clicks.Click(p.OK_Button)
                                                                              End Sub))
                                                 End Sub), Nothing, Nothing)
                   f.SharePatchToolStripMenuItem.PerformClick()
                   ' The three messages prove the order: confirm, rejected email, then success.
                   Assert.Equal({"Are You Sure you want to Post this patch online?", "Please enter a valid email address", "Patch DEEP BASS was shared on Patch Central."}, Ui.Messages)
                   Assert.Equal("Me@Example.com", helpers.PROFILE.email)
                   ' The accepted address is saved to profile.txt under appRoot as well as kept in
                   ' memory.
                   Assert.Equal("Me@Example.com", File.ReadAllText(Path.Combine(mMisc.appRoot, "profile.txt")))
                   Dim page = Site.Fetch("")
                   Assert.Contains("<td>DEEP BASS</td><td>TMO</td><td>Me@Example.com</td>", page)
                   ' The token is the text after "#SYXTOKEN" (9 characters, hence +9) up to the
                   ' next "<".
                   Dim token = page.Substring(page.IndexOf("#SYXTOKEN") + 9).Split("<"c)(0)
                   Dim posted = Convert.FromBase64String(token)
                   ' The posted sound has its position cleared to &H7F, 0 and carries a valid
                   ' checksum.
                   Assert.Equal({&H7F, 0, Pulse.getChecksum(posted)}, {CInt(posted(5)), CInt(posted(6)), CInt(posted(135))})
                   Dim browser As New frmBrowse
                   ' getUSER returns the stored address in lower case.
                   Assert.Equal("me@example.com", browser.getUSER())
                   browser.Dispose()
               End Sub)
    End Sub

    <Fact>
    Public Sub CheckForUpdatesComparesTheSitesVersion()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   Site.Start("1.0.0")
                   f.CheckForUpdatesToolStripMenuItem.PerformClick()
                   Assert.Equal("You have the latest version (1.0.0).", Ui.LastMessage())
                   Site.Start("1.2.0")
                   f.CheckForUpdatesToolStripMenuItem.PerformClick()
                   ' 1.2.0 is newer than the program's 1.0.0, so the message names the newer
                   ' version.
                   Assert.Equal("A newer version (1.2.0) is available at Patch Central.", Ui.LastMessage())
                   Site.Stop()
                   f.CheckForUpdatesToolStripMenuItem.PerformClick()
                   ' With the server stopped, the check reports it cannot reach the site.
                   Assert.StartsWith("Unable to reach Patch Central to check for updates.", Ui.LastMessage())
               End Sub)
    End Sub

    <Fact>
    Public Sub PatchCentralPageCallsPreviewAndDroppedTokensLoadIntoPads()
        Ui.Run(Sub()
                   Dim f = App.Main()
                   App.Fresh("Alpha")
                   f.PatchCenterToolStripMenuItem.PerformClick()
                   Dim browser = Application.OpenForms.OfType(Of frmBrowse).Single()
                   Dim posted = App.Sound("POSTED ONE", 5)
                   ' A preview sends exactly one dump, which carries the posted name.
                   Dim played = App.Dumps(App.Sent(Sub() browser.patchPreview(Convert.ToBase64String(posted))))
                   Assert.Equal("POSTED ONE", App.DumpName(played.Single()))
                   Ui.Messages.Clear()
                   ' Ten bytes are too short to be a patch, and "not base64" fails to decode; both
                   ' give "Invalid Patch".
                   browser.patchPreview(Convert.ToBase64String(New Byte(9) {}))
                   browser.patchPreview("not base64")
                   browser.DownloadPatch(Convert.ToBase64String(posted))
                   Assert.Equal({"Invalid Patch", "Invalid Patch", "Downloading Not Available in Demo Version"}, Ui.Messages)
                   Assert.True(browser.isBrowser())
                   browser.Close()
                   App.UserClick(1)
                   ' Dropping a link that ends in #SYXTOKEN plus base64 onto pad 3 loads that
                   ' sound, and the pad keeps index 3.
                   App.Drop(Nothing, 3, helpers.HOMEROOT & "#SYXTOKEN" & Convert.ToBase64String(posted))
                   Assert.Equal({"BRIGHT LEAD", "DEEP BASS", "POSTED ONE"}, App.Names(3))
                   Assert.Equal(3, App.Pads()(2).index)
                   ' A zeroed 136-byte token is refused with "Incorrect Patch", and pad 2 keeps
                   ' DEEP BASS.
                   App.Drop(Nothing, 2, helpers.HOMEROOT & "#SYXTOKEN" & Convert.ToBase64String(New Byte(135) {}))
                   Assert.Equal("Incorrect Patch", Ui.LastMessage())
                   Assert.Equal("DEEP BASS", App.Names(2)(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub HelpAddressIsServedAndVersionsAndProfilesFollowTheirRules()
        Site.Start("1.0.0")
        ' HELPURL with HOMEROOT stripped from its front is the path of the help page on the local
        ' server.
        Assert.Contains("help", Site.Fetch(Global.ixvirio.My.Resources.HELPURL.Substring(helpers.HOMEROOT.Length)))
        Assert.True(helpers.isNewerVersion("1.0.1", "1.0.0"))
        Assert.True(helpers.isNewerVersion(" 2.0 ", "1.9.9.9"))
        Assert.False(helpers.isNewerVersion("1.0.0", "1.0.0"))
        Assert.False(helpers.isNewerVersion("0.9.9", "1.0.0"))
        ' Text that is not a version, such as an HTML page, never counts as newer.
        Assert.False(helpers.isNewerVersion("<html>", "1.0.0"))
        ' An address passes only with a dot in the domain, no spaces and no empty value.
        Assert.True(New UserProfile With {.email = "a.b@example.org"}.isValid)
        Assert.False(New UserProfile With {.email = "a.b@example"}.isValid)
        Assert.False(New UserProfile With {.email = "a b@example.org"}.isValid)
        Assert.False(New UserProfile With {.email = ""}.isValid)
    End Sub
End Class
