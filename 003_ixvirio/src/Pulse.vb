Imports System.IO

Module Pulse
    Public Const DEMOMESSAGE = "This Feature is Unavailable in Demo Version"

    Public pulseChannel As Integer = 0
    Public _globalVolume As Integer = 75

    Public Structure Position
        Public Bank As Integer
        Public Program As Integer
    End Structure

    ''' <summary>
    ''' Rows of tab-separated fields filled by loadAlphas; alpha2Filename, getName and getAlphaItem
    ''' all read fields 1 and 2 of each row, so loadAlphas must run before any of them.
    ''' </summary>
    Dim ALPHA_KEYS() As String
    ''' <summary>
    ''' illegal and repl are parallel: the character at 1-based position d in illegal is written
    ''' into file names as "-" &amp; repl(d - 1) &amp; "-", so both must keep the same count (16,
    ''' the doubled quote being one character) and order.
    ''' </summary>
    Dim illegal As String = "~#%&*{}\:<>?/+|"""
    Public _blank() As Byte = getSyxfromString(Trim(My.Resources.BLANK))
    Dim repl() As String = Split("tde hsh per amp asx lbr rbr fsl col law raw que bsl pls pip qot", " ")

    Public CATEGORYNAMES() As String = Split("NONE,ARP,TMO,BASS,DRUM,FX,KEYS,LEAD,MONO,PAD,PERC,POLY,SEQ,DUB,LUSH,STRG,PLUK,WIND,NOIS,EXFX,INIT", ",")

    Public RANDPARAMS As New RandomizerParams
    Public tempPatch As New Patch
    Public CCMAP As New CCS
    ''' <summary>
    ''' Splits a flat index into 128 programs per bank, e.g. n = 300 gives Bank 2, Program 44.
    ''' </summary>
    Public Function getPostion(ByVal n As Integer) As Position
        getPostion.Bank = n \ 128
        getPostion.Program = n Mod 128
    End Function
    ''' <summary>
    ''' Same split with 100 per bank, e.g. n = 250 gives Bank 2, Program 50.
    ''' </summary>
    Public Function getCCPostion(ByVal n As Integer) As Position
        getCCPostion.Bank = n \ 100
        getCCPostion.Program = n Mod 100
    End Function
    ''' <summary>
    ''' Stores the bank and program for index n in sysex bytes 5 and 6, builds a new message from
    ''' that data and recomputes the checksum, since both bytes are part of the summed range.
    ''' </summary>
    Public Function SetPosition(ByVal n As Integer, ByVal m As MidiMsg) As MidiMsg
        Dim pos As Position = getPostion(n)
        Dim b() As Byte = m.getLongMessageData
        b(5) = pos.Bank
        b(6) = pos.Program
        SetPosition = New MidiMsg
        SetPosition.LongMessage("Sysex", b)
        SetPosition = ComputeChecksum(SetPosition)

    End Function

    ''' <summary>
    ''' Sets bank 127 and program 0; writePatch uses this so every saved file has the same position
    ''' bytes. The buffer is replaced with a clone before the checksum is refreshed.
    ''' </summary>
    Public Function ClearPostion(ByVal m As MidiMsg) As MidiMsg
        Dim b As Byte() = m.getLongMessageData
        b(5) = 127
        b(6) = 0
        m._longMessageBuffer = b.Clone()
        m = ComputeChecksum(m)
        Return m
    End Function



    ''' <summary>
    ''' Rejects a name containing any character listed in illegal; an empty string passes.
    ''' </summary>
    Public Function isValidFileName(ByVal s As String) As Boolean
        Dim i As Integer
        For i = 0 To Len(illegal) - 1
            If InStr(s, illegal(i)) > 0 Then Return False
        Next
        Return True

    End Function
    ''' <summary>
    ''' Walks the name one character at a time and looks each up by field 1 of ALPHA_KEYS; a match
    ''' is appended as is, or as its repl token when it is an illegal character, and characters with
    ''' no row are dropped. Example: "A&amp;B", if all three have rows, gives "A-amp-B" because
    ''' &amp; is the fourth illegal character and repl(3) is "amp".
    ''' </summary>
    Public Function alpha2Filename(ByVal name As String) As String
        Debug.WriteLine(illegal)

        'init string to be returned
        alpha2Filename = ""

        'convert individual letters
        For k = 1 To name.Length
            For j = 0 To ALPHA_KEYS.Length - 1
                Dim letter, alpha As Object
                Dim fields As Object = Split(ALPHA_KEYS(j), vbTab)
                alpha = fields(2)
                letter = fields(1)
                Dim out As String = CStr(letter)
                If Mid(name, k, 1) = letter Then
                    'return equivalent char
                    Dim d As Integer = InStr(illegal, letter)
                    If d > 0 Then
                        out = "-" & repl(d - 1) & "-"
                    End If
                    alpha2Filename &= out
                    ' Only leaves the row search; the outer loop moves on to the next character.
                    Exit For
                End If
            Next

        Next
    End Function
    ''' <summary>
    ''' Decodes the 14 name bytes at offsets 120-133: each byte minus &amp;H20 picks an ALPHA_KEYS
    ''' row, so &amp;H41 reads row 33. Bytes outside the table or rows with too few fields are
    ''' skipped silently, so the result can be shorter than 14.
    ''' </summary>
    Public Function getName(ByVal m As MidiMsg) As String
        Dim b() As Byte = m.getLongMessageData
        getName = ""
        For n As Integer = 120 To 133
            Try
                Dim s() As String = Split(ALPHA_KEYS(b(n) - &H20), vbTab)
                getName &= s(1)
            Catch ex As Exception

            End Try
        Next
    End Function

    Public Sub loadAlphas()
        ALPHA_KEYS = Split(My.Resources.alpha, vbCrLf)
    End Sub


    Public Function getChecksum(ByVal b() As Byte) As Byte
        'returns sysex checksum from provided byte array
        Dim i As Integer
        Dim c As Integer
        ' Sums from the second byte to the third-from-last, leaving out the first byte and the
        ' last two (the second-to-last is where ComputeChecksum writes the result), then keeps the
        ' low 7 bits, so a sum of 300 gives 44.
        For i = 1 To b.Length - 3
            c += b(i)
        Next
        Return c Mod 128
    End Function
    Public Function ComputeChecksum(ByVal m As MidiMsg) As MidiMsg
        'computes checksum and returns midimsg with checksum bytes applied
        Dim b() As Byte = m.getLongMessageData
        Dim c As Byte = getChecksum(b)
        ' The checksum goes into the second-to-last byte, the slot getChecksum leaves out of its
        ' sum.
        b(b.Length - 2) = c
        m.LongMessage("sysex", b)
        Return m
    End Function

    ''' <summary>
    ''' With itemType "KEY", maps a field-2 value back to its field-1 character; otherwise maps a
    ''' field-1 character to its field-2 value wrapped in tildes. Returns an empty string when no
    ''' row matches.
    ''' </summary>
    Public Function getAlphaItem(ByVal v As String, Optional ByVal itemType As String = "VALUE")
        For i = 0 To ALPHA_KEYS.Length - 1
            Dim cnvt, key As Object
            Dim fields As Object = Split(ALPHA_KEYS(i), vbTab)
            key = fields(2)
            cnvt = fields(1)
            If itemType = "KEY" Then
                If key = v Then Return cnvt
            Else
                If cnvt = v Then Return "~" & key & "~"
            End If
        Next
        Return ""
    End Function


    Public Function isValidPatchName(ByVal s As String)
        'purpose: determine if a string is a valid Patchname for Pulse.
        ' -in use ascii range from 32 - 126
        ' -max string length 14
        ' leading & trailing whitespace check added 06022015
        s = Trim(s.ToUpper())
        ' Trimming first means a name of only spaces fails here.
        If s.Length < 1 Then Return False
        If s.Length > 14 Then Return False
        For i = 0 To s.Length - 1
            If Asc(s.Chars(i)) < 32 Or Asc(s.Chars(i)) > 126 Then Return False
        Next
        Return True

    End Function


    Public Sub writeArp(ByVal p As Patch)


    End Sub

    ''' <summary>
    ''' The file name comes from the decoded patch name; a positive counter adds a zero-padded
    ''' prefix, e.g. 7 gives "007 - NAME.syx". Failures creating the bank folder are ignored, so a
    ''' missing folder only shows up when writePatch creates the file.
    ''' </summary>
    Public Sub WritePreset(ByVal bankName As String, ByVal p As MidiMsg, Optional ByVal counter As Integer = -1, Optional ByVal autorename As Boolean = True)
        Dim name As String = getName(p)
        Dim filename As String = alpha2Filename(Trim(name)) & ".syx"
        If counter > 0 Then
            filename = Format(counter, "000") & " - " & filename
        End If
        Dim f As String = appRoot & "\Banks"
        Try
            Directory.CreateDirectory(f & "\" & bankName)
        Catch ex As Exception

        End Try
        Dim patchPath As String = f & "\" & bankName & "\" & filename

        ' Only the Snapshots bank renames: an underscore goes before the extension until no file
        ' has that path; other banks overwrite.
        While autorename And bankName = "Snapshots" And File.Exists(patchPath)
            patchPath = Replace(patchPath, ".syx", "_.syx")
        End While
        writePatch(p, patchPath)
    End Sub
    ''' <summary>
    ''' Returns True only after a file is written. An .arp or .syx ending is removed from the patch
    ''' name before it seeds the prompt.
    ''' </summary>
    Public Function SaveArp(ByVal pc As Patch) As Boolean
        With pc
            Dim p As MidiMsg = .Sysex
            If Trim(pc.Name).ToLower.EndsWith(".arp") Then
                .Name = Replace(pc.Name, ".arp", "", 1, , vbTextCompare)
            End If
            If Trim(pc.Name).ToLower.EndsWith(".syx") Then
                .Name = Replace(pc.Name, ".syx", "", 1, , vbTextCompare)
            End If
            .Name = Trim(.Name)
            While True
                Dim t As String = InputBox("Enter Arp Pattern Name ", "Save Arp Pattern", .Name).ToUpper
                If Trim(t) = "" Then Return False
                ' An invalid name reprompts; leaving it blank or unchanged cancels the save.
                While Not isValidFileName(t)
                    Dim lastname As String = t
                    MsgBox("The Provided Name is not a Valid Filename")
                    t = InputBox("Enter ARP Pattern Name", "Save Arp Pattern", t).ToUpper()
                    If Trim(t) = "" Or Trim(t) = lastname Then Return False
                End While
                'enumerate filename
                Dim fn As String = alpha2Filename(Trim(t)) & ".arp"
                Dim fp As String = ARPDIR & "\" & fn
                ' Yes overwrites, No restarts the outer prompt, Cancel stops without writing.
                If File.Exists(fp) Then
                    Dim result As MsgBoxResult = MsgBox(
                        "Arp: " & Path.GetFileName(fp) & " Already Exists!" & vbCrLf & vbCrLf &
                        "Press Yes To OverWrite" & vbCrLf &
                        "Press No to Rename" & vbCrLf & vbCrLf &
                        "Press Cancel to Abort", vbYesNoCancel, "Confirm Required")

                    If result = vbCancel Then Return False
                    If result = vbNo Then Continue While
                End If

                writePatch(p, fp)
                Return True
            End While
        End With
    End Function

    ''' <summary>
    ''' Saves into the download bank folder; if the file exists, Yes overwrites, No appends
    ''' underscores until the name is free, Cancel writes nothing.
    ''' </summary>
    Public Sub DownloadPreset(ByVal pc As Patch)
        Dim p = pc.Sysex
        Dim name As String = getName(p)
        Dim filename As String = alpha2Filename(name) & ".syx"
        Dim f As String = appRoot & "\Banks\" & My.Resources.DOWNLOADBANK
        Try
            Directory.CreateDirectory(f)
        Catch ex As Exception

        End Try
        Dim patchPath As String = f & "\" & filename
        If File.Exists(patchPath) Then
            'exists - address

            Dim result As MsgBoxResult = MsgBox(
                "Patch: " & Path.GetFileName(patchPath) & " Already Exists!" & vbCrLf & vbCrLf &
                "Press Yes To OverWrite" & vbCrLf &
                "Press No to Auto Rename" & vbCrLf & vbCrLf &
                "Press Cancel to Abort", vbYesNoCancel, "Patch Downloader")

            If result = vbCancel Then Return
            While result = vbNo And File.Exists(patchPath)
                patchPath = Replace(patchPath, ".syx", "_.syx")
            End While
        End If
        writePatch(p, patchPath)
        MsgBox("Patch Downlaoded to: " & My.Resources.DOWNLOADBANK & "/" & Path.GetFileName(patchPath))
    End Sub

    ''' <summary>
    ''' Writes a position-cleared copy, so the caller's message keeps its bank and program;
    ''' File.Create replaces any existing file at the path.
    ''' </summary>
    Public Sub writePatch(ByVal p As MidiMsg, ByVal FilePath As String)
        Dim t As New MidiMsg
        t.LongMessage("sysex", p.getLongMessageData.Clone)
        t = ClearPostion(t)
        Using binwrtr As New BinaryWriter(File.Create(FilePath))
            binwrtr.Write(t.getLongMessageData)
        End Using
    End Sub
    ''' <summary>
    ''' Copies the message type and a clone of its data, so the copy never holds the original's
    ''' array.
    ''' </summary>
    Public Function copySyxMessage(ByVal m As MidiMsg) As MidiMsg
        copySyxMessage = New MidiMsg
        copySyxMessage.LongMessage(m._longMessage, m.getLongMessageData.Clone)
    End Function

End Module
