' Backs the main window's menus, keys and form events: opening the patch editor over the bank,
' filtering patch buttons by category, learning and loading trigger mappings, sharing a patch, and
' sending randomized controller values. Most handlers act on the selected patch through buttonId,
' which is one-based and -1 when nothing is selected, so every bank lookup uses buttonId - 1.
' loadEditor locks the panels, and frmMain_Activated unlocks them once the editor is hidden or
' reports editDone. Trigger flags on the bank's patches are rebuilt from tMap by setTriggerStates
' after each mapping change.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refuses to run while any frmBrowse is open, then takes the selected bank patch as _editPatch
    ''' and locks the panels; DoEvents lets the lock and caption repaint before the editor shows. An
    ''' editor that is already open is reset through editDone and changePatch instead of being shown
    ''' again.
    ''' </summary>
    Public Sub loadEditor()

        If (From frm As frmBrowse In Application.OpenForms.OfType(Of frmBrowse)()).Any Then
            MsgBox("Please Close Patch Central Browser First!")
            Exit Sub
        End If


        _editPatch = New Patch
        _editPatch = BNK.Patches(buttonId - 1)

        sendBuffer()
        LockPanels(True, "Loading Editor")
        setCaption("   Please Wait..")
        Application.DoEvents()

        ' Both branches re-centre the editor over this form, so it appears in the same place
        ' whether it was just shown or reused.
        If Not frmEdit.Visible Then
            frmEdit.Show()
            frmeditpos()

        Else
            sendBuffer()
            frmEdit.editDone = False
            frmEdit.Activate()
            frmEdit.changePatch()
            frmeditpos()

        End If
    End Sub
    Private Sub frmMain_ExternalMessage() Handles Me.ExternalMessage
        sendBuffer()
    End Sub

    ''' <summary>
    ''' Centres frmEdit on this form; for example Left 100, Width 800 and an editor Width of 400
    ''' give 100 + 400 - 200 = 300.
    ''' </summary>
    Public Sub frmeditpos()
        frmEdit.Left = Me.Left + (Me.Width / 2) - (frmEdit.Width / 2)
        frmEdit.Top = Me.Top + (Me.Height / 2) - (frmEdit.Height / 2)
    End Sub

    ''' <summary>
    ''' Undoes the LockPanels(True) from loadEditor: while the editor is open and not done, focus is
    ''' pushed back to it; otherwise the panels unlock and the randomizer menu is re-synced.
    ''' </summary>
    Private Sub frmMain_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If frmEdit.Visible Then
            If frmEdit.editDone = False Then
                frmEdit.Activate()
                MsgBox("Please close the Editor First")
                frmeditpos()
            Else
                LockPanels(False)
                setCaption("")
                frmeditpos()
                setRandomizerMenu()
            End If
        Else
            LockPanels(False)
            frmeditpos()
            setRandomizerMenu()
        End If
    End Sub

    ''' <summary>
    ''' Keeps an open editor centred while the main window is dragged.
    ''' </summary>
    Private Sub frmMain_Move(sender As Object, e As System.EventArgs) Handles Me.Move
        If frmEdit.Visible Then
            frmeditpos()
        End If
    End Sub

    Private Sub frmMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Each Dispose is attempted even if an earlier one raises, so a failure on one MIDI port
        ' does not leave the others open.
        On Error Resume Next

        frmEdit.Close()
        frmEdit.Dispose()
        mIN.Dispose()
        mIN2.Dispose()


        mOUT1.Dispose()
        mOUT2.Dispose()

        On Error GoTo 0
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox1.CheckedChanged


    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox2.CheckedChanged


    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox3.CheckedChanged


    End Sub

    Private Sub footer_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles footer.Paint

    End Sub

    ''' <summary>
    ''' cat is the combo index: 0 shows and resets every button, 1 shows only triggered patches, and
    ''' any higher value shows patches whose category is cat - 2 (cat 4 shows category 2), hiding
    ''' the rest.
    ''' </summary>
    Public Sub setCat(cat As Integer)
        Dim tot As Integer = 0

        Try
            FLP.SuspendLayout()
            For Each p In BNK.Patches
                Dim t As Integer = p.getCategory
                Dim t2 As Boolean = p.isTriggered
                ' And binds tighter than Or, so this reads (t = cat - 2) Or (cat = 1 And t2); both
                ' sides are always evaluated because Or does not short-circuit.
                If t = cat - 2 Or cat = 1 And t2 Then
                    tot += 1
                    p.getButton.Visible = True
                Else

                    ' When cat is 0, unmatched buttons are made visible and reset, which clears
                    ' any earlier filter.
                    If cat > 0 Then
                        p.getButton.Visible = False
                    Else
                        p.getButton.Visible = True
                        p.reset()
                    End If
                End If
            Next
            ' The count caption quotes the selected combo item, so setCat expects cat to match
            ' cmbCat.SelectedIndex.
            If cat <> 0 Then
                setCaption(tot & " [ " & cmbCat.Items.Item(cmbCat.SelectedIndex) & " ] Patches Found")
            Else
                setCaption("")
            End If

        Catch ex As Exception

        End Try
        ' Runs after the Try block, so layout resumes even when the loop raised an error.
        FLP.ResumeLayout()



    End Sub

    Private Sub cmbCat_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbCat.SelectedIndexChanged
        ' The loaded flag stops filtering while the combo is being filled during start-up.
        If loaded = True Then
            setCat(cmbCat.SelectedIndex)
        End If
    End Sub


    ''' <summary>
    ''' Editor mode unchecks cbxbuffer and CbxWrite so only one multi-edit mode stays on; MultiMode
    ''' tells the patch buttons that a click opens the editor.
    ''' </summary>
    Private Sub cbxEditorMode_checkchanged(sender As System.Object, e As System.EventArgs) Handles cbxEditorMode.CheckedChanged
        If cbxEditorMode.Checked = True Then
            cbxbuffer.Checked = False
            MultiMode = MultiEditModes.EDITOR
            For Each p In BNK.Patches
                p.highlight()
            Next
            CbxWrite.Checked = False
            setCaption("Patch Edit Mode: Click on a patch to Show Editor")
        Else
            MultiMode = MultiEditModes.NONE
            For Each p In BNK.Patches
                p.reset()
            Next
            setCaption("")
        End If
    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        _versioncheckmodeIsAuto = False
        helpers.CheckVersion()
    End Sub

    Private Sub OpenBankFolderToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenBankFolderToolStripMenuItem.Click
        ' Opens the Banks folder under appRoot in the shell's default handler.
        System.Diagnostics.Process.Start(appRoot + "\Banks")

    End Sub

    Private Sub SavePatchToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SavePatchToolStripMenuItem.Click

        SavePatch(BNK.Patches(buttonId - 1), _currentLoadedBank)
        setCaption("")
    End Sub

    Private Sub pcontainer_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles pcontainer.Paint

    End Sub

#Region "BrowserPanel "
    Private Sub btnBrowse_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowse.Click
        PopulateBrowser()

    End Sub

    Private Sub FlickerButton1_Click(sender As System.Object, e As System.EventArgs) Handles FlickerButton1.Click
        browser.Visible = False
        SetPanels()
    End Sub

    Private Sub Button1_Click_2(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        browser.Visible = Not browser.Visible
        SetPanels()

    End Sub

    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click
        refreshBanks(_currentLoadedBank)
    End Sub

    Private Sub cmbBrowser_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbBrowser.SelectedIndexChanged

    End Sub

    Private Sub tFind_TextChanged(sender As System.Object, e As System.EventArgs) Handles tFind.TextChanged
        ' The populating loop runs beneath this handler (it raised it through DoEvents), so it can
        ' only see _stopPopulation and finish once this handler has returned.
        If _isPopulating Then _stopPopulation = True

    End Sub

    Private Sub tFind_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles tFind.KeyDown
        If e.KeyCode = Keys.Enter Then
            PopulateBrowser()
        End If
    End Sub

    Private Sub BrowserToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BrowserToolStripMenuItem.Click
        browser.Visible = Not browser.Visible
        SetPanels()
    End Sub

#End Region


    Private Sub LearnTriggerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LearnTriggerToolStripMenuItem.Click
        doLearning()
    End Sub

    ''' <summary>
    ''' Counts triggered patches and stops as soon as three are found, so a fourth mapping is never
    ''' recorded; otherwise the selected slot becomes _CurrentTrigger and the trigger dialog records
    ''' it modally.
    ''' </summary>
    Private Sub doLearning()
        Dim tot As Integer = 0
        For Each p In BNK.Patches
            If p.isTriggered Then tot = tot + 1
            If tot >= 3 Then
                MsgBox("DemoVersion Mapping Limit Reached : 3 Slots")
                Exit Sub
            End If
        Next


        _CurrentTrigger = buttonId - 1

        frmTrigger.LoadAsRecordReady = True
        frmTrigger.ShowDialog()
        ' After the modal dialog closes, the flags are rebuilt from tMap before the input is
        ' stopped and reopened.
        setTriggerStates()
        StopInput()
        ForceOpen()
    End Sub

    ''' <summary>
    ''' tMap reports a zero-based patch index, so buttonId is set to index + 1 to select the same
    ''' patch before it is sent and blinked.
    ''' </summary>
    Private Sub onTrigger(index As Integer) Handles tMap.Triggered

        Dim p As Patch = BNK.Patches(index)
        buttonId = index + 1
        TriggerPatch(p)
        setSelected()
        p.blink(5)

    End Sub
    Private Sub ViewToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ViewToolStripMenuItem.Click


    End Sub

    ''' <summary>
    ''' Starts an empty mapping named untitled.tgm and clears every patch's trigger flag and extra
    ''' text to match.
    ''' </summary>
    Private Sub NewTrigerMappingToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NewTrigerMappingToolStripMenuItem.Click
        tMap = New TriggerMap(_mappath, "untitled.tgm")

        For Each p In BNK.Patches
            p.isTriggered = False
            p.TextExtra = ""
        Next
    End Sub

    Private Sub LoadTriggerMappingToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LoadTriggerMappingToolStripMenuItem.Click
        Loadmap()

    End Sub

    ''' <summary>
    ''' setTriggerStates runs even when the dialog is cancelled, which simply re-applies the
    ''' unchanged map.
    ''' </summary>
    Private Sub Loadmap()
        Using OpenFileDialog1 As New OpenFileDialog
            OpenFileDialog1.Title = "Browse For Trigger Mapping"
            OpenFileDialog1.Filter = "*.tgm|*.tgm"
            OpenFileDialog1.InitialDirectory = _mappath

            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                tMap.LoadFromFile(OpenFileDialog1.FileName)
                _currentMap = Path.GetFileName(OpenFileDialog1.FileName)

            End If
        End Using
        setTriggerStates()
    End Sub

    Private Sub SaveTriggerMappingToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveTriggerMappingToolStripMenuItem.Click
        SaveMap()
    End Sub

    ''' <summary>
    ''' Offers _currentMap as the default name and remembers only the file name of what was saved.
    ''' </summary>
    Private Sub SaveMap()
        Using dialog As New SaveFileDialog
            dialog.Title = "Browse For Trigger Mapping"
            dialog.Filter = "*.tgm|*.tgm"
            dialog.FileName = _currentMap
            dialog.InitialDirectory = _mappath
            If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                tMap.SaveToFile(dialog.FileName)
                _currentMap = Path.GetFileName(dialog.FileName)

            End If
        End Using
    End Sub

    ''' <summary>
    ''' Rebuilds every patch's isTriggered and TextExtra from tMap by zero-based index; TextExtra is
    ''' cleared first so untriggered patches lose stale text.
    ''' </summary>
    Public Sub setTriggerStates()

        Dim max As Integer = BNK.Patches.Length - 1
        For i = 0 To max
            BNK.Patches(i).isTriggered = tMap.isTriggeredIndex(i)
            BNK.Patches(i).TextExtra = ""
            If BNK.Patches(i).isTriggered Then _
              BNK.Patches(i).TextExtra = tMap.getTriggerText(i)
        Next
        ' Re-applies the triggered-only filter when it is the active category so newly mapped or
        ' cleared patches appear or vanish.
        If cmbCat.SelectedIndex = 1 Then setCat(1)
    End Sub

    Public Sub ClearMapping()
        ' Clears the selected slot's trigger by storing an empty MidiMsg for it.
        tMap.SetTrigger(buttonId - 1, New MidiMsg)
        setTriggerStates()
    End Sub

    Private Sub ClearTriggerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ClearTriggerToolStripMenuItem.Click
        ClearMapping()
    End Sub

    Private Sub QuickLearnToolStripMenuItem_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles QuickLearnToolStripMenuItem.CheckStateChanged
        My.Settings.AUTOLEARN = QuickLearnToolStripMenuItem.Checked
    End Sub
    Private Sub NewBankToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NewBankToolStripMenuItem.Click
        btnBankNew.PerformClick()
    End Sub

    Private Sub SaveBankToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveBankToolStripMenuItem.Click
        btnsave.PerformClick()
    End Sub

    Private Sub RequestDumpToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RequestDumpToolStripMenuItem.Click
        btnbDump.PerformClick()
    End Sub

    Private Sub SendBankToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SendBankToolStripMenuItem.Click
        btnbSend.PerformClick()
    End Sub

    Private Sub PatchCenterToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PatchCenterToolStripMenuItem.Click

        frmBrowse.Show()

    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub SharePatchToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SharePatchToolStripMenuItem.Click
        doShare()
    End Sub
    ''' <summary>
    ''' Needs two confirmations: the Yes/No prompt, and either an already valid PROFILE or an OK
    ''' from the profile dialog.
    ''' </summary>
    Public Sub doShare()

        If MsgBox("Are You Sure you want to Post this patch online?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

            Dim result As DialogResult = DialogResult.Cancel
            If PROFILE.isValid = False Then

                result = frmProfile.ShowDialog()


            Else
                result = Windows.Forms.DialogResult.OK
            End If


            If result = Windows.Forms.DialogResult.OK Then
                ' The position data is cleared on the result of clone, so the patch in the bank is
                ' not the object that gets edited and posted.
                Dim p As Patch = BNK.Patches(buttonId - 1).clone
                p.Sysex = Pulse.ClearPostion(p.Sysex)
                SharePatch(p)
            End If
        End If

    End Sub
    Private Sub EditProfileToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        frmProfile.ShowDialog()
    End Sub

    Private Sub CategoryToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CategoryToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Checked means the arpeggiator is off, so the caption is the reverse of the box's state
    ''' before setArpMode receives it.
    ''' </summary>
    Private Sub arpOff_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles arpOff.CheckedChanged
        If arpOff.Checked = True Then
            arpOff.Text = "ARP OFF"
        Else
            arpOff.Text = "ARP ON"
        End If

        setArpMode(arpOff.Checked)
    End Sub

    ''' <summary>
    ''' Optionally sends an initialised patch named RANDOM first, then for each enabled group in
    ''' R.Params sends every controller CCMAP lists for that group with its new value.
    ''' </summary>
    Public Sub AdvancedRandomizer(R As RandomizerParams)
        If R.InitializeBefore Then
            Dim p As New Patch
            p.Init()
            p.setName("RANDOM")
            TriggerPatch(p)
        End If
        For Each pair As KeyValuePair(Of String, Boolean) In R.Params
            If pair.Value Then
                Dim ccl As List(Of CCITEM) = CCMAP.getItems(pair.Key)

                For Each CC In ccl
                    ' A fresh MidiMsg is built for each controller before it is sent through
                    ' mMain.
                    Dim m As New MidiMsg
                    ' These lines handle the PITCH CC autotune feature
                    If (CC.Title = "o1p" Or CC.Title = "o2p" Or CC.Title = "o3p") And R.AutoTune And pair.Key = "PITCH" Then

                        ' Centres the raw value on 64, then rounds it to the nearest multiple of
                        ' 12 away from or toward zero: 71 gives 7, remainder 7, so 12 and a sent
                        ' value of 76; 59 gives -5, remainder 5, so 0 and 64.
                        Dim intvalue As Integer = CC.getNewValue - 64
                        Dim intmod As Integer = Math.Abs(intvalue) Mod 12
                        ' For a centred value of 0 this is 0/0, but the remainder is then 0, so
                        ' the rounding below is skipped and sign is never used.
                        Dim sign As Double = intvalue / Math.Abs(intvalue)

                        Debug.Print("dev " & intmod & "******************")
                        Debug.Print(CC.Title & " incoming Pitch value : " & intvalue)
                        If intmod <> 0 Then
                            If intmod < 6 Then
                                intvalue = (Math.Abs(intvalue) \ 12) * sign * 12

                            Else
                                intvalue = ((Math.Abs(intvalue) \ 12) + 1) * 12 * sign

                            End If
                            ' add here a constraint to scale to the maximum pitch
                            If intvalue < -48 Then
                                intvalue = -48
                            ElseIf intvalue > 48 Then
                                intvalue = 48

                            End If
                        End If

                        Debug.Print("outgoing Pitch value : " & intvalue)
                        ' Adds 64 back so the rounded interval returns to the controller's range.
                        m.shortMessage(176, 176, pulseChannel, CC.CC, CByte(intvalue + 64), 1)
                    Else

                        m.shortMessage(176, 176, pulseChannel, CC.CC, CC.getNewValue, 1)
                    End If
                    mMain.SendMessage(m)
                Next

            End If
        Next
    End Sub


    Private Sub GLIDEToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GLIDEToolStripMenuItem.Click
        ' Each randomizer menu reads the sender's Checked property late-bound and stores it under
        ' its group key in RANDPARAMS.
        RANDPARAMS.Params("GLIDE") = sender.checked

    End Sub

    ''' <summary>
    ''' Pushes the RANDPARAMS state back into the menu checks, so menus match the stored settings
    ''' whenever the form is activated.
    ''' </summary>
    Public Sub setRandomizerMenu()

        UseAdvancedRandomizerToolStripMenuItem.Checked = useAdvancedRandomizer
        PreInitialzePatchToolStripMenuItem.Checked = RANDPARAMS.InitializeBefore
        AutoTuneOscilllatorsToolStripMenuItem.Checked = RANDPARAMS.AutoTune
        OSCToolStripMenuItem.Checked = RANDPARAMS.Params("OSC")
        EGAmpToolStripMenuItem.Checked = RANDPARAMS.Params("EGA")
        EGFilterToolStripMenuItem.Checked = RANDPARAMS.Params("EGF")
        VCAToolStripMenuItem.Checked = RANDPARAMS.Params("VCA")
        VCFToolStripMenuItem.Checked = RANDPARAMS.Params("VCF")
        LFOToolStripMenuItem.Checked = RANDPARAMS.Params("LFO")
        RANDPARAMS.Params("GLIDE") = RANDPARAMS.Params("GLIDE")
        MODMATRIXToolStripMenuItem.Checked = RANDPARAMS.Params("MOD")
        GLIDEToolStripMenuItem.Checked = RANDPARAMS.Params("GLIDE")
        PITCHToolStripMenuItem.Checked = RANDPARAMS.Params("PITCH")


    End Sub
    Private Sub UseAdvancedRandomizerToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UseAdvancedRandomizerToolStripMenuItem.Click
        useAdvancedRandomizer = sender.checked

    End Sub

    Private Sub PreInitialzePatchToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PreInitialzePatchToolStripMenuItem.Click
        RANDPARAMS.InitializeBefore = sender.checked
    End Sub

    Private Sub AutoTuneOscilllatorsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AutoTuneOscilllatorsToolStripMenuItem.Click
        RANDPARAMS.AutoTune = sender.checked

    End Sub

    Private Sub OSCToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OSCToolStripMenuItem.Click

        RANDPARAMS.Params("OSC") = sender.checked

    End Sub

    Private Sub EGAmpToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EGAmpToolStripMenuItem.Click
        RANDPARAMS.Params("EGA") = sender.checked
    End Sub

    Private Sub EGFilterToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EGFilterToolStripMenuItem.Click
        RANDPARAMS.Params("EGF") = sender.checked
    End Sub

    Private Sub VCFToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VCFToolStripMenuItem.Click
        RANDPARAMS.Params("VCF") = sender.checked

    End Sub

    Private Sub VCAToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VCAToolStripMenuItem.Click
        RANDPARAMS.Params("VCA") = sender.checked
    End Sub

    Private Sub LFOToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LFOToolStripMenuItem.Click
        RANDPARAMS.Params("LFO") = sender.checked
    End Sub

    Private Sub MODMATRIXToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MODMATRIXToolStripMenuItem.Click
        RANDPARAMS.Params("MOD") = sender.checked
    End Sub

    Private Sub PITCHToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PITCHToolStripMenuItem.Click
        RANDPARAMS.Params("PITCH") = sender.checked
    End Sub
    Private Sub SaveArpPatternToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveArpPatternToolStripMenuItem.Click
        SaveArp(BNK.Patches(buttonId - 1))
    End Sub
    ''' <summary>
    ''' Moves the selection by direction and wraps across 1 to 499: moving back from 1 lands on 499
    ''' and moving forward from 499 lands on 1. Without a selection (-1) nothing happens; with
    ''' Trigger False only the selection moves.
    ''' </summary>
    Public Sub patchNavigate(Optional direction As Integer = 1, Optional Trigger As Boolean = True)
        If buttonId = -1 Then Exit Sub
        buttonId = buttonId + direction
        If buttonId < 1 Then
            buttonId = 499
        ElseIf buttonId > 499 Then
            buttonId = 1
        End If

        setButtonId(buttonId)
        If Trigger = True Then
            Dim p As Patch = BNK.Patches(buttonId - 1)
            TriggerPatch(p, False)
            p.blink(1)
        End If
    End Sub
    Private Sub frmmain_PreviewKeyDown(sender As System.Object, e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Me.PreviewKeyDown

    End Sub
    Private Sub frmMain_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

            Case Keys.F7
                ' Holding Shift passes False, so F7 and F9 move the selection without sending the
                ' patch.
                patchNavigate(-1, IIf(My.Computer.Keyboard.ShiftKeyDown, False, True))

            ' F8 resends the selected patch and blinks it longer than navigation does.
            Case Keys.F8
                If buttonId = -1 Then Exit Sub
                Dim p As Patch = BNK.Patches(buttonId - 1)
                TriggerPatch(p, False)
                p.blink(10)
            Case Keys.F9
                patchNavigate(1, IIf(My.Computer.Keyboard.ShiftKeyDown, False, True))

            ' F4 seeds bulkcounter with the zero-based selection before opening the editor.
            Case Keys.F4
                If buttonId = -1 Then Exit Sub
                bulkcounter = buttonId - 1
                loadEditor()

        End Select

    End Sub

    Private Sub DrumMapsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DrumMapsToolStripMenuItem.Click
        frmSyx.Show()
    End Sub

    Private Sub HelpTextToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HelpTextToolStripMenuItem.Click
        dlghelp.ShowDialog()
    End Sub

    Private Sub HelpToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HelpToolStripMenuItem.Click

        Process.Start(My.Resources.HELPURL)


    End Sub

    Private Sub RememberSendPerPatchVolumeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub ToolStripMenuItem2_Click_1(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem2.Click
        setIOPorts()
    End Sub

    Private Sub RememberSendPerPatchVolumeToolStripMenuItem_Click_1(sender As System.Object, e As System.EventArgs) Handles RememberSendPerPatchVolumeToolStripMenuItem.Click
        My.Settings.REMEMBERPATCHVOLEMES = RememberSendPerPatchVolumeToolStripMenuItem.Checked

    End Sub

    Private Sub EditProfileToolStripMenuItem_Click_1(sender As System.Object, e As System.EventArgs) Handles EditProfileToolStripMenuItem.Click
        frmProfile.ShowDialog()

    End Sub

    ''' <summary>
    ''' USEALTDPI is saved at once but only read at start-up, hence the restart prompt.
    ''' </summary>
    Private Sub UuseDPIFIXToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UuseDPIFIXToolStripMenuItem.Click
        My.Settings.USEALTDPI = UuseDPIFIXToolStripMenuItem.Checked


        MsgBox("Please restart the program for the changes to take effect")
    End Sub

    ''' <summary>
    ''' Besides the designer components, disposes the patch held for the editor; any error from that
    ''' is swallowed so the base Dispose still runs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
                Try
                    _editPatch.Dispose()
                Catch ex As Exception

                End Try
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
