' Loads a patch into the editor, ties each knob, checkbox and combo box to one byte of the patch's
' System Exclusive data, and sends edits out as parameter messages. Each control's Tag holds a
' parameter number, and its byte sits at buffer index Tag + 7, so the small get and set helpers
' translate between controls and that buffer. loadPatch clones the patch being edited and takes
' buffer from it, fillCombos builds the option lists, and loadDefaults copies buffer values into
' the controls. The change handlers then send each edit through SendParamSyx and enable the revert
' button, and OK and Cancel both finish through SendMeBack.
Imports VB = Microsoft.VisualBasic
Imports WelneMex
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Diagnostics



Partial Public Class frmEdit
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores a checkbox as 1 when checked and 0 otherwise, at the byte its Tag points to (Tag +
    ''' 7).
    ''' </summary>
    Public Sub GetCBX(ByVal c As CheckBox)
        buffer(c.Tag + 7) = IIf(c.Checked, 1, 0)
    End Sub

    ''' <summary>
    ''' Any byte other than exactly 1 leaves the box unchecked, so a stored 2 reads as off.
    ''' </summary>
    Public Sub setCbx(ByVal c As CheckBox)
        c.Checked = IIf(buffer(c.Tag + 7) = 1, True, False)
    End Sub

    ''' <summary>
    ''' Restores the name captured from the patch when the form loaded.
    ''' </summary>
    Private Sub bUndo_Click(sender As System.Object, e As System.EventArgs)
        tName.Text = defName
    End Sub

    ''' <summary>
    ''' Works on a clone of frmMain._editPatch, and buffer is taken from the clone's System
    ''' Exclusive data.
    ''' </summary>
    Sub loadPatch()
        P = frmMain._editPatch.clone()
        loadedArp = P.Name
        buffer = P.Sysex.getLongMessageData
    End Sub

    ''' <summary>
    ''' The form is fixed at 960 wide and JustPanel is sized to cover it. buffer must be filled
    ''' before fillCombos, because fillCombo calls setIndex, which reads buffer.
    ''' </summary>
    Private Sub frmEdit_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        brandom.ContextMenuStrip = rMenu
        AllPanel.Visible = False
        AllPanel.Width = 940
        section2.Left = 0
        section2.Top = 0
        section2.Height = section2.Height - 6
        Section1.Left = 20
        Me.Width = 960
        JustPanel.Left = 0
        JustPanel.Width = Me.Width
        JustPanel.Height = Me.Height
        JustPanel.Top = 0
        loadPatch()

        frmMain.LockPanels("true", "Editing ..")

        defName = P.Name

        ' The patch number is zero-padded to three digits, so index 7 shows as P.007.
        lNumber.Text = "P." + Format(P.index, "000")
        buffer = P.Sysex.getLongMessageData
        fillCombos()
        If cmbCat.Items.Count > 0 Then
        End If
        cmbCat.Focus()
        tName.SelectionLength = 0

        ' A global volume of exactly 100 leaves gVolume at its designer value.
        If _globalVolume <> 100 Then gVolume.Value = _globalVolume

        buildMenu()
        frmMain.LockPanels("true", "Editing..")
    End Sub

    ''' <summary>
    ''' Checks whether the lower-cased name occurs anywhere in the comma-joined list, which is a
    ''' substring test rather than an exact match. Listed knobs store their value offset by 64, so a
    ''' shown 0 is the centre.
    ''' </summary>
    Function isCenteredKnob(ByVal name As String) As Boolean
        Return InStr("o1p,o2p,o3p,o1d,o2d,o3d,vcavel,vcfvel,vakey,vcfkey,vcapan,vcfenv,md1,md2,md3,md4,md5,md6,md7,md8", name.ToLower) > 0
    End Function
    ''' <summary>
    '''  This function loads My Controls with My Values
    ''' </summary>
    Public Sub loadDefaults()

        tName.Text = Trim(P.Name)
        tName.SelectionLength = 0
        bUndo.Visible = False
        ' Only controls of the knob type are visited, so the cast to aKnob holds. Knobs with a
        ' skipped tag keep their current value.
        For Each C As Control In GetAllControls(Me, o1p.GetType)

            Dim K As aKnob = C
            'ACTUAL VALUE DISPLAY LOGIC THAT SETS MIDI VALUES
            If isSkippedKnob(K) Then Continue For

            If Not isArpStepKnob(K) Then
                ' Centered knobs show the stored byte minus 64, and the others show the byte
                ' unchanged.
                If isCenteredKnob(K.Name) Then
                    getPitchValue(K)
                Else
                    getMidiValue(K)
                End If
            Else
                ' Arp step knobs are unpacked from one shared byte instead of being read directly.
                setArpStepKnobs(K)

            End If

        Next

        Array.ForEach(Of CheckBox)({o1k, o2k, o3Sync}, AddressOf setCbx)


        ' If a stored byte is beyond a combo's item count, setIndex throws. The exception is only
        ' printed, so one bad value does not stop the rest from loading.
        For Each C As Control In GetAllControls(Me, cmbCat.GetType)
            If isSkippedControl(C) Then Continue For

            Try
                setIndex(C)
            Catch ex As Exception
                Debug.Print(C.Name & ":: " & ex.Message)
            End Try
        Next

        gVolume.Value = _globalVolume

        ' Nothing has been edited yet, so revert starts disabled.
        enRevert(False)

        setRandomizerMenu()

    End Sub

    ''' <summary>
    ''' Tag 301 is excluded from both loading and change handling.
    ''' </summary>
    Function isSkippedKnob(K As aKnob) As Boolean

        Dim SkipTags() As Integer = {301}
        Return SkipTags.Contains(K.Tag)

    End Function
    ''' <summary>
    ''' cmbArps is excluded from loading and from sending its index.
    ''' </summary>
    Function isSkippedControl(C As control) As Boolean

        Dim skipnames() As String = {"cmbArps"}
        Return skipnames.Contains(C.Name)

    End Function


    ''' <summary>
    ''' The index argument is not used. The selection always comes from buffer through setIndex, so
    ''' buffer must already be loaded.
    ''' </summary>
    Public Sub fillCombo(ByVal C As ComboBox, ByVal values() As String, Optional ByVal index As Integer = 0)

        C.Items.Clear()
        For Each s In values
            C.Items.Add(s)
        Next

        setIndex(C)

    End Sub

    Public Sub setIndex(C As ComboBox)

        C.SelectedIndex = buffer(C.Tag + 7)
    End Sub
    Public Sub getIndexvalue(C As ComboBox)
        buffer(C.Tag + 7) = C.SelectedIndex
    End Sub

    Public Sub fillMDsCombo(ByVal C As ComboBox)
        Dim mds() As String = Split("OFF,LFO1,LFO1*MODW,LFO1*PRS,LFO2,LFO2*ENVA,ENVF,ENVA,VELOCITY,KEYTRACK,PITCH FLW,PITCHBEND,MODWHEEL,PRESSURE,BREATH CT,CONTROL-X,V.RELEASE,M-ACCU,M-PRODUCT,M-DELAY,M-SMOOTH,M-MIN,M-MAX,K-HIGHEST,K-LOWEST", ",", , CompareMethod.Binary)
        fillCombo(C, mds)
    End Sub

    Public Sub fillMDtCombo(ByVal C As ComboBox)
        Dim mdt() As String = Split("PITCH,OSC1 PITCH,OSC2 PITCH,OSC3 PITCH,PULSEWIDTH1,PULSEWIDTH2,OSC1 LEVEL,OSC2 LEVEL,OSC3 LEVEL,NOISE LEVEL,CUTOFF,RESONANCE,VOLUME,PANNING,LFO1 SPEED,MOD1 AMOUNT,DRIVE,GLIDE RATE,ENVF RATES,ENVA RATES,UNISON DET,PARA FADE1,PARA FADE2,ARP SWING,CV OUT,M-ACCU,M-PRODUCT,M-DELAY,M-SMOOTH,M-MIN,M-MAX,VCF ENV AMT", ",", , CompareMethod.Binary)
        fillCombo(C, mdt)

    End Sub
    ''' <summary>
    ''' A combo's selected position equals its stored byte, so list order must match byte values.
    ''' EFL, EAL, EFT and EAT are filled directly without setIndex, so their selection is not set
    ''' here.
    ''' </summary>
    Sub fillCombos()
        Dim categories() As String = Split("NONE,ARP,TMO,BASS,DRUM,FX,KEYS,LEAD,MONO,PAD,PERC,POLY,SEQ,DUB,LUSH,STRG,PLUK,WIND,NOIS,EXFX,INIT", ",", , CompareMethod.Binary)
        Dim o1s() As String = Split("PWM,SAW,TRI,APW,UNISON-M,UNISON-P,UNIAPW-M,UNIAPW-P,PARA-8,PARA-4", ",", , CompareMethod.Binary)
        Dim o2s() As String = Split("PWM,SAW,TRI,X3-PWM,X1-PWM", ",", , CompareMethod.Binary)
        Dim o3s() As String = Split("SQR,SAW,TRI,EXT,FBK", ",", , CompareMethod.Binary)
        o1shape.Items.Clear()
        o2shape.Items.Clear()
        o3shape.Items.Clear()

        fillCombo(o1shape, o1s)
        fillCombo(o2shape, o2s)
        fillCombo(o3shape, o3s)

        fillCombo(cmbCat, categories)
        Array.ForEach(Of ComboBox)({MD1S, MD2S, MD3S, MD4S, MD5S, MD6S, MD7S, MD8S}, AddressOf fillMDsCombo)
        Array.ForEach(Of ComboBox)({MD1T, MD2T, MD3T, MD4T, MD5T, MD6T, MD7T, MD8T}, AddressOf fillMDtCombo)

        Dim OSCD() As String = Split("MIX,Level2,VCF,DRIVE", ",", , CompareMethod.Binary)
        Dim vcas() As String = Split("None,TUBE,FUZZ,Fx", ",", , CompareMethod.Binary)
        Dim vcfs() As String = Split("LP24,LP12,BP12,HP12", ",", , CompareMethod.Binary)


        fillCombo(vcaType, vcas)
        fillCombo(vcfType, vcfs)
        fillCombo(o3r, OSCD)
        EFL.Items.Clear()
        EAL.Items.Clear()
        EFL.Items.Add("OFF")
        EFL.Items.Add("A-D")
        EFL.Items.Add("D-D")
        EAL.Items.Add("OFF")
        EAL.Items.Add("A-D")
        EAL.Items.Add("D-D")
        EFT.Items.Clear()
        EAT.Items.Clear()
        EFT.Items.Add("SNG1")
        EFT.Items.Add("SNG2")
        EFT.Items.Add("RET1")
        EFT.Items.Add("RET2")
        EFT.Items.Add("RET3")
        EAT.Items.Add("SNG1")
        EAT.Items.Add("SNG2")
        EAT.Items.Add("RET1")
        EAT.Items.Add("RET2")
        EAT.Items.Add("RET3")

    End Sub

    ''' <summary>
    ''' Custom-text knobs are fired and refreshed so their label follows the new value.
    ''' </summary>
    Public Sub getMidiValue(ByVal K As aKnob)
        K.Value = buffer(K.Tag + 7)
        If K.UseCustomValueText Then
            K.Fire()
            K.Refresh()
        End If
    End Sub
    Public Sub setMidiValue(ByVal K As aKnob)
        buffer(K.Tag + 7) = K.Value
    End Sub
    ''' <summary>
    ''' A stored 64 becomes 0, and a stored 70 becomes 6.
    ''' </summary>
    Public Sub getTuneValue(ByRef K As aKnob)

        K.Value = buffer(K.Tag + 7) - 64
        Debug.WriteLine("TuneValue:" & K.Value)
    End Sub
    ''' <summary>
    ''' A stored 70 gives v = 6 and the label "+6". A stored 64 gives 0 and 50 gives -14, with no
    ''' plus sign for either.
    ''' </summary>
    Public Sub getPitchValue(ByVal K As aKnob)

        Dim v As Integer = buffer(K.Tag + 7) - 64
        K.UseCustomValueText = True
        K.CustomValueText = v
        If v > 0 Then K.CustomValueText = "+" & v
        K.Value = v
        If K.UseCustomValueText Then
            K.Fire()
            K.Refresh()
        End If
    End Sub

    Public Sub SetTuneValue(ByRef K As aKnob)
        buffer(K.Tag + 7) = K.Value + 64
    End Sub
    ''' <summary>
    ''' Reverses getPitchValue, so a knob value of -14 is stored as 50.
    ''' </summary>
    Public Sub SetPitchValue(ByVal K As aKnob)
        buffer(K.Tag + 7) = ValueCentered(K.Value)
    End Sub

    Function ValueCentered(v As Integer) As Integer
        Return v + 64
    End Function

    ''' <summary>
    ''' Identity mapping for uncentered knobs, keeping the send calls parallel with ValueCentered.
    ''' </summary>
    Function ValueAbsolute(v As Integer) As Integer
        Return v
    End Function

    ''' <summary>
    ''' Builds the outgoing message from P.Sysex through copySyxMessage and ClearPostion, then sends
    ''' it on port 1 through mMain.
    ''' </summary>
    Private Sub sendBuffer()

        Dim M As New MidiMsg
        M = copySyxMessage(P.Sysex)
        M = ClearPostion(M)
        Dim bx As Byte() = M.getLongMessageData
        M.Port = 1
        mMain.SendMessage(M)

    End Sub

    Sub setUndo()

        ' The undo button shows only while the name differs from the loaded one, and any exception
        ' from showing it is ignored.
        If tName.Text <> defName Then
            Try
                bUndo.Visible = True
            Catch ex As Exception

            End Try
            enRevert(True)
        Else
            bUndo.Visible = False
        End If


    End Sub
    Private Sub bNew_Click(sender As System.Object, e As System.EventArgs)
        tName.Text = mPhrase.getPhrase
    End Sub
    ''' <summary>
    ''' The trimmed, upper-cased name must pass isValidPatchName before anything is stored or sent.
    ''' On failure the form stays open.
    ''' </summary>
    Private Sub btnbSend_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click




        If Not isValidPatchName(Trim(tName.Text).ToUpper) Then
            MsgBox("Invalid Name for Patch," & vbCrLf & "Try Using Simple English Alphabets,Numbers,Characters")
            Exit Sub
        End If

        updatepatch()

        sendBuffer()

        DialogResult = Windows.Forms.DialogResult.OK

        SendMeBack()
    End Sub


    ''' <summary>
    ''' Marks editing finished and detaches the pulse message handler so mMain stops calling it,
    ''' then returns focus to the main form.
    ''' </summary>
    Sub SendMeBack()
        editDone = True
        RemoveHandler mMain.onPulseShortMessage, AddressOf processPulseShortMessage
        frmMain.Activate()


    End Sub

    Sub updatepatch()
        MsgBox("This Feature is Unavailable in Demo Version")

        doCancel()
    End Sub

    ''' <summary>
    ''' Cancel runs doCancel before SendMeBack detaches the pulse handler.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click

        DialogResult = Windows.Forms.DialogResult.Cancel
        doCancel()
        SendMeBack()

    End Sub

    Public Sub enRevert(Optional ByVal enable As Boolean = True)

        btnReset.Enabled = enable

    End Sub

    Private Sub cmbCat_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
        enRevert(True)
    End Sub

    Private Sub o1p_ValueChanged(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub o2p_ValueChanged(sender As System.Object, e As System.EventArgs)
        enRevert(True)
    End Sub
    ''' <summary>
    ''' Arp step knobs send their packed step byte. Centered knobs get a signed label and send value
    ''' + 64, and other knobs send their value unchanged. For example, o1p at -3 shows "-3" and
    ''' sends 61.
    ''' </summary>
    Private Sub KnobValueChanged(sender As Object, v As Integer)
        Dim K As aKnob = sender
        Dim tg = K.Tag
        If isSkippedKnob(K) Then Exit Sub

        If isArpStepKnob(K) Then
            ArpStepKnobChanged(K)
        Else
            If isCenteredKnob(K.Name) Then
                K.UseCustomValueText = True
                K.CustomValueText = K.Value
                If (K.Value > 0) Then K.CustomValueText = "+" & K.Value
                SendParamSyx(K.Tag, ValueCentered(K.Value))
            Else
                SendParamSyx(K.Tag, ValueAbsolute(K.Value))
            End If

            enRevert(True)
        End If

    End Sub
    ''' <summary>
    ''' Packs one step into a byte, with c in bits 0-3, d in bits 4-5 and g from bit 6 up. For g=1,
    ''' d=2 and c=5, (1&lt;&lt;2) Or 2 gives 6, shifted left by 4 gives 96, and Or 5 gives 101.
    ''' </summary>
    Function getArpStepValue(ArpStepNumber As Integer) As Integer
        Dim n As Integer = ArpStepNumber
        Dim c As aKnob = getControlByName("arp_" & n)
        Dim d As aKnob = getControlByName("arpd_" & n)
        Dim g As aKnob = getControlByName("arpg_" & n)
        Return (((g.Value << 2) Or d.Value) << 4) Or c.Value
    End Function

    ''' <summary>
    ''' Only a step's arp_ knob writes the packed byte. LastIndexOf(...) = 0 means the prefix occurs
    ''' only at the start of the name.
    ''' </summary>
    Sub SaveArpStepKnobs(K As aKnob)
        If K.Name.LastIndexOf("arp_") = 0 Then
            Dim n As Integer = CInt(K.Name.Substring(K.Name.LastIndexOf("_") + 1))
            buffer(K.Tag + 7) = getArpStepValue(n)
        End If
    End Sub

    ''' <summary>
    ''' Unpacks the byte. For 101, And 15 gives c=5 and &gt;&gt; 4 gives 6, so g = 6 &gt;&gt; 2 = 1
    ''' and d = 6 And 3 = 2.
    ''' </summary>
    Sub setArpStepKnobs(K As aKnob)
        If K.Name.LastIndexOf("arp_") = 0 Then
            Dim n As Integer = CInt(K.Name.Substring(K.Name.LastIndexOf("_") + 1))
            Dim abc As Integer = buffer(K.Tag + 7)
            Dim c As aKnob = getControlByName("arp_" & n)
            Dim d As aKnob = getControlByName("arpd_" & n)
            Dim g As aKnob = getControlByName("arpg_" & n)
            c.Value = abc And 15
            Dim rest As Integer = abc >> 4
            g.Value = (rest >> 2)
            d.Value = (rest And 3)
            Array.ForEach(Of aKnob)({c, d, g}, Sub(S)
                                                   If S.UseCustomValueText Then S.Fire() : S.Refresh()
                                               End Sub)
        End If


    End Sub

    ''' <summary>
    ''' Sends the whole packed step under the changed knob's own tag, then labels the knob by its
    ''' name prefix. The label arrays are indexed by knob value, so an arp_ value above 8, an arpd_
    ''' value above 3 or an arpg_ value above 1 would throw.
    ''' </summary>
    Sub ArpStepKnobChanged(K As aKnob)
        Dim n As Integer = CInt(K.Name.Substring(K.Name.LastIndexOf("_") + 1))
        SendParamSyx(K.Tag, ValueAbsolute(getArpStepValue(n)))
        enRevert(True)
        If K.UseCustomValueText Then
            If K.Name.LastIndexOf("arp_") = 0 Then
                K.CustomValueText = {"OFF", "SOFT", "NORM", "HARD", "EVEN", "ODD", "OCT", "1ST", "RSET"}(K.Value)
            ElseIf K.Name.LastIndexOf("arpd_") = 0 Then

                K.CustomValueText = {"25%", "50%", "75%", "100%"}(K.Value)
            ElseIf K.Name.LastIndexOf("arpg_") = 0 Then

                K.ValueBackgroundColor = IIf(K.Value = 1, Color.Crimson, Color.SteelBlue)
                K.CustomValueText = {"GL OFF", "GL ON"}(K.Value)
            End If
        End If


    End Sub
    ''' <summary>
    ''' Searches nested containers and returns the first match. When nothing matches the array is
    ''' empty, and indexing it throws.
    ''' </summary>
    Function getControlByName(ByVal s As String) As aKnob
        Return Controls.Find(s, True)(0)
    End Function
    ''' <summary>
    ''' Tags 90 through 105 mark the sixteen arp step knobs.
    ''' </summary>
    Private Function isArpStepKnob(K As aKnob) As Boolean
        Return ({90, 91, 92, 93, 94, 95, 96, 97, 98, 99, 100, 101, 102, 103, 104, 105}).Contains(K.Tag)

    End Function
    ''' <summary>
    ''' Revert is enabled even for a skipped combo, but only non-skipped combos send their index.
    ''' </summary>
    Private Sub ComboChanged(sender As Object, e As System.EventArgs)
        enRevert(True)
        Dim C As ComboBox = sender
        If isSkippedControl(C) Then Exit Sub
        SendParamSyx(C.Tag, C.SelectedIndex)
    End Sub
    ''' <summary>
    ''' Sends 1 for checked and 0 for unchecked, matching GetCBX.
    ''' </summary>
    Private Sub CheckBboxChanged(sender As Object, e As System.EventArgs)
        enRevert(True)
        Dim C As CheckBox = sender
        SendParamSyx(C.Tag, IIf(C.Checked, 1, 0))
    End Sub


    Private Sub o2d_ValueChanged(sender As System.Object, e As System.EventArgs)
        enRevert(True)
    End Sub

    Private Sub o2l_ValueChanged(sender As System.Object, e As System.EventArgs)
        enRevert(True)
    End Sub

    Private Sub o3p_ValueChanged(sender As System.Object, e As System.EventArgs)
        enRevert(True)
    End Sub

    Private Sub o3d_ValueChanged(sender As System.Object, e As System.EventArgs)
        enRevert(True)
    End Sub

    Private Sub o3l_ValueChanged(sender As System.Object, e As System.EventArgs)
        enRevert(True)
    End Sub

    Private Sub o1p_Load(sender As System.Object, e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Double-clicking returns the knob to centre 0, which is stored as 64.
    ''' </summary>
    Private Sub o1p_DoubleClick(sender As Object, e As System.EventArgs)
        o1p.Value = 0
    End Sub

    Private Sub o2p_DoubleClick(sender As Object, e As System.EventArgs)
        o2p.Value = 0
    End Sub

    Private Sub o3p_DoubleClick(sender As Object, e As System.EventArgs)
        o3p.Value = 0
    End Sub

    Private Sub Panel6_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)

    End Sub
End Class
