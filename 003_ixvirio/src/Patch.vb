' Keeps one sysex patch as a MidiMsg together with a WinForms Button that shows it, and draws that
' button itself from the patch's name, category, extra text and slot number. Bytes come in through
' LoadFromFile, fromByteArray, Init, fromSyx or fromBase64. Each builds a MidiMsg, stamps a slot
' position into it with Pulse.SetPosition, reads the name back with Pulse.getName and rebuilds the
' label. setName and setCategory edit the sysex bytes and then pass them back through fromSyx.
' Setting State picks pad colours that doPaint, blink and resetbutton all use, and the button's
' mouse events are raised again as events of this class.
Imports System.Windows.Forms

<Serializable()> Public Class Patch
    Implements IDisposable
    ''' <summary>
    ''' MouseClick is raised again only while isDisabled is False, but MouseDown is always raised;
    ''' in both the sender is the Button, not the Patch.
    ''' </summary>
    Public Event MouseClick(sender As Object, e As MouseEventArgs)
    Public Event MouseDown(sender As Object, e As MouseEventArgs)

    Public Enum ColorStates
        INVERT
        HILIGHT
        RESET
        TRIGGER
        BROWSER
    End Enum

    ''' <summary>
    ''' One-based slot number; fromSyx and clone pass index - 1 to Pulse.SetPosition, and getLabel
    ''' and doPaint show it.
    ''' </summary>
    Public Property index As Integer = 1

    Private ReadOnly _defBgColor As Color = Color.YellowGreen
    Private ReadOnly _defForeColor As Color = Color.Black

    ''' <summary>
    ''' These two colours are what doPaint fills and writes with; setState overwrites them whenever
    ''' State changes.
    ''' </summary>
    Public Property PadBackColor As Color = _defBgColor

    Public Property PadForeColor As Color = _defForeColor

    Private _name As String = ""

    Public Property Sysex As MidiMsg

    Private _button As Button
    Private Property _label As String = ""
    ''' <summary>
    ''' Ticks left in the current blink; it is a field, so a timer still running from an earlier
    ''' blink call uses the same counter.
    ''' </summary>
    Private _blinkcount As Integer = 1

    Public Property isDisabled As Boolean = False


    Private _triggered As Boolean = False
    Private Property _extraText As String = ""

    ''' <summary>
    ''' The Paint handler fills the whole button rectangle, so its own drawing covers the standard
    ''' button text.
    ''' </summary>
    Public Sub New()
        Sysex = New MidiMsg()
        _button = New Button
        With _button
            .AutoSize = False
            .ForeColor = PadForeColor
            .BackColor = PadBackColor
            .FlatStyle = FlatStyle.Flat
            .Font = New Font("verdana", 8, FontStyle.Bold)
            .FlatAppearance.BorderSize = 0
            .FlatAppearance.MouseOverBackColor = Color.Tomato
            .TextAlign = ContentAlignment.MiddleLeft
            .AllowDrop = True

            AddHandler .MouseDown, AddressOf doMouseDown
            AddHandler .MouseClick, AddressOf doMouseClick

            AddHandler .Paint, AddressOf doPaint

        End With
    End Sub


    Public Sub doPaint(sender As Object, p As PaintEventArgs)

        Dim b As Button = sender

        Dim bgRect As New Rectangle(0, 0, b.Width, b.Height)

        ' The icon column is getDPIwidth(32) wide, and the name text starts one pixel to its
        ' right.
        Dim iconOffset = getDPIwidth(32) + 1
        Dim textRect As New Rectangle(iconOffset, b.Height / 2 - 4, b.Width - iconOffset - 4, 16)

        Dim catRect As New Rectangle(b.Width - getDPIwidth(40), 6, getDPIwidth(32), 10)
        Dim extraRect As New Rectangle(4, b.Height - 14, b.Width - 8, 10)

        Dim iconRect As New Rectangle(0, 0, getDPIwidth(32), b.Height)

        Dim fpen As Single = 2

        ' The border rectangle is inset by half the pen width so a 2-pixel border stays inside the
        ' button.
        Dim fgRect As New Rectangle(fpen / 2, fpen / 2, b.Width - fpen, b.Height - fpen)

        Dim ih As Integer = b.Font.Height
        ' Centres one font-height line: a 40-pixel button with a 14-pixel font gives yy = 13, and
        ' the rectangle starts one pixel above that.
        Dim yy = b.Height / 2 - ih / 2
        Dim iconTextRect As New Rectangle(2, yy - 1, getDPIwidth(28), ih)

        Dim smallFont As New Font(FontFamily.GenericSansSerif, 6.5, FontStyle.Regular)
        Dim miniFont As New Font(FontFamily.GenericSansSerif, 7)

        Dim mainFont2 As New Font("verdana", 8.25, FontStyle.Bold)

        Dim sfBottom As New StringFormat
        sfBottom.Alignment = StringAlignment.Far
        sfBottom.LineAlignment = StringAlignment.Center
        Dim sfMid As New StringFormat
        sfMid.Alignment = StringAlignment.Near

        ' Brushes and fonts are created on every paint and disposed at the end of the handler.
        Dim backBrush As New SolidBrush(PadBackColor), foreBrush As New SolidBrush(PadForeColor)
        'background
        p.Graphics.FillRectangle(backBrush, bgRect)
        'text
        p.Graphics.DrawString(_name, mainFont2, foreBrush, textRect, sfMid)
        Dim catForeColor As Color
        'paint(foreback) category
        catForeColor = PadForeColor
        Dim catBrush As New SolidBrush(catForeColor)
        p.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        ' The category text is Pulse.CATEGORYNAMES indexed by byte 134 of the sysex data.
        p.Graphics.DrawString(getCategoryName, smallFont, catBrush, catRect, sfBottom)
        p.Graphics.DrawString(TextExtra, smallFont, catBrush, extraRect, sfBottom)
        'bg of icon
        p.Graphics.FillRectangle(Brushes.SteelBlue, iconRect)

        'border
        If _selected Then
            Using borderPen As New Pen(Color.White, fpen)
                p.Graphics.DrawRectangle(borderPen, fgRect)
            End Using
        End If

        ' The slot is drawn as three digits, so index 7 shows as "007".
        p.Graphics.DrawString(Format(index, "000"), b.Font, Brushes.White, iconTextRect)

        smallFont.Dispose()
        miniFont.Dispose()
        mainFont2.Dispose()
        backBrush.Dispose()
        foreBrush.Dispose()
        catBrush.Dispose()
    End Sub

    Public Function getCategoryName() As String
        Return Pulse.CATEGORYNAMES(getCategory)
    End Function

    Public Sub invert()
        State = ColorStates.INVERT
    End Sub

    Public Sub reset()
        ' BROWSER colouring is kept, and reset does not replace it.
        If State = ColorStates.BROWSER Then
            Return
        End If
        ' reset returns to TRIGGER colours while the patch is triggered, otherwise to the
        ' defaults.
        State = IIf(isTriggered, ColorStates.TRIGGER, ColorStates.RESET)
    End Sub

    Public Sub highlight()
        ' Even when reset leaves BROWSER alone, the next step still switches to HILIGHT.
        reset()
        State = ColorStates.HILIGHT
    End Sub

    Public Sub remove()
        ' Only the reference is dropped; getButton later creates a plain Button with no handlers,
        ' styling or text.
        _button = Nothing
    End Sub

    Public Sub LoadFromFile(fileName As String, Optional Position As Integer = 1)

        Dim b As Byte()
        b = (My.Computer.FileSystem.ReadAllBytes(fileName))
        fromByteArray(b, Position)

    End Sub

    ''' <summary>
    ''' Position is one-based here: Position - 1 goes into the message and the label shows Position,
    ''' but index is left unchanged.
    ''' </summary>
    Public Sub fromByteArray(fbytes As Byte(), Optional Position As Integer = 1)
        Dim p As MidiMsg = New MidiMsg
        p.LongMessage("syxex", fbytes)
        p = Pulse.SetPosition(Position - 1, p)
        Sysex = p
        _name = Pulse.getName(Sysex)
        ' getLabel reads Name, which is why _name has to be set on the line before.
        _label = getLabel(Position)

        With _button
            .Text = _label
            .Refresh()
        End With
    End Sub


    Public Function getLabel(position As Integer)
        ' Three-digit slot, three spaces, then the name, for example 5 and "Bass" give "005
        ' Bass".
        Return Format(position, "000") & "   " & Name
    End Function


    Public Sub Init()
        ' Init loads a clone of Pulse._blank into slot 1.
        fromByteArray(Pulse._blank.Clone, 1)
    End Sub


    Public Function getButton() As Button
        If IsNothing(_button) Then
            _button = New Button
        End If
        Return _button
    End Function

    Public Property Label As String
        Get
            Return _label
        End Get
        Set(value As String)
            _label = value

            _button.Text = _label
        End Set
    End Property

    Public Property Name As String
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
        End Set
    End Property

    Public Property TextExtra As String
        Get
            Return _extraText
        End Get
        Set(value As String)
            _extraText = value
            ' Refreshes through getButton, so a new bare button is created if remove was called.
            getButton().Refresh()
        End Set
    End Property

    Public Sub setName(s As String)
        Dim fb() As Byte
        fb = Sysex.getLongMessageData

        Dim newname As String = Trim(s)
        ' The name is trimmed and cut to 14 characters, then padded with spaces to exactly 14, so
        ' "Lead" becomes 4 letters and 10 spaces.
        If newname.Length > 14 Then newname = Trim(newname.Substring(0, 14))
        Dim l = newname.Length
        Dim padding As String = StrDup(14 - l, " ")
        newname = Trim(newname) & padding

        Dim i As Integer
        For i = 0 To Len(newname) - 1
            ' The 14 name characters go into bytes 120 to 133, right before the category byte at
            ' 134.
            fb(120 + i) = Asc(newname(i))
        Next


        _name = Trim(newname)
        ' fromSyx rebuilds the message from the edited bytes and reads the name and label back
        ' from them.
        fromSyx(fb)
    End Sub

    Private _selected As Boolean

    Public Property isSelected As Boolean
        Get
            Return _selected
        End Get
        Set(value As Boolean)
            _selected = value
            _button.Refresh()
        End Set
    End Property

    Public Property isTriggered As Boolean
        Get
            Return _triggered
        End Get
        Set(value As Boolean)
            _triggered = value
            ' Setting this changes colours at once and replaces any current state, BROWSER
            ' included.
            State = IIf(_triggered, ColorStates.TRIGGER, ColorStates.RESET)
        End Set
    End Property

    'Event handler to fire when MouseClick event is triggered
    '    the main form will be handling the events
    Private Sub doMouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        'this will bubble click event to the form

        If isDisabled Then Return
        RaiseEvent MouseClick(sender, e)

    End Sub

    Private Sub doMouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        RaiseEvent MouseDown(sender, e)
    End Sub

    Public Sub blink(Optional count As Integer = 1)

        ' An even count is raised to the next odd one, for example 2 becomes 3. Count 3 goes
        ' white, pad, white, pad across three 100 ms ticks, giving two flashes.
        _blinkcount = IIf(count Mod 2 = 0, count + 1, count)

        Dim tmr As New Timers.Timer
        AddHandler tmr.Elapsed, AddressOf resetbutton
        ' Each tick runs on the button's thread, where its colours may be changed.
        tmr.SynchronizingObject = _button
        tmr.Interval = 100
        With _button
            .BackColor = Color.White
            .ForeColor = Color.Black
        End With
        tmr.Enabled = True
    End Sub

    Private Sub resetbutton(sender As Object, e As System.EventArgs)

        Dim tmr As Timers.Timer = sender

        ' Every tick first puts back the pad colours; white is set again only on even counts above
        ' 1.
        With _button
            .BackColor = PadBackColor
            .ForeColor = PadForeColor
        End With

        If Not _blinkcount > 1 Then
            ' The last tick stops and disposes the timer that raised it.
            tmr.Stop()
            tmr.Dispose()
        Else
            If _blinkcount Mod 2 = 0 Then
                With _button
                    .BackColor = Color.White
                    .ForeColor = Color.Black
                End With
            End If
            _blinkcount -= 1
        End If
    End Sub


    Public Sub setDimension(width As Integer, height As Integer)
        With _button
            .Width = width
            .Height = height
        End With
    End Sub

    Public Function getCategory() As Integer
        Dim data() As Byte = Sysex.getLongMessageData
        ' The category is the single byte at offset 134.
        Return data(134)
    End Function

    Public Sub setCategory(i As Integer)
        Dim data As Byte() = Sysex.getLongMessageData

        data(134) = i
        ' fromSyx re-stamps the slot and rebuilds name and label; the refresh then redraws the
        ' category text.
        fromSyx(data)
        _button.Refresh()
    End Sub

    Public Function clone() As Patch
        Dim p As New Patch
        p.Name = Me._name
        p.Label = Me._label
        p.index = Me.index
        Dim m As New MidiMsg
        ' The copied bytes are stamped with this patch's index - 1, and the new button gets this
        ' patch's label.
        p.Sysex = Pulse.SetPosition(index - 1, m.LongMessage("Sysex", Sysex.getLongMessageData.Clone))

        p._button.Text = Label
        Return p
    End Function

    Public Sub copyFrom(p As Patch)
        _name = p._name
        Name = p.Name
        ' The label is built from this patch's index with the name just taken from p.
        Label = getLabel(index)
        Sysex.LongMessage("Sysex", p.Sysex.getLongMessageData.Clone)
    End Sub
    Public Function fromBase64(b64 As String) As Boolean
        Dim b As Byte() = Convert.FromBase64String(b64)
        ' Only a 137-byte payload is loaded; any other length returns False and leaves the patch
        ' as it was.
        If b.Length = 137 Then
            fromSyx(b)
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub fromSyx(b As Byte())
        Dim p As New MidiMsg
        p.LongMessage("sysex", b)

        ' Stamps the current slot into the message and stores a clone of the result.
        Sysex = Pulse.SetPosition(index - 1, p).clone

        Name = Pulse.getName(Sysex)
        Label = getLabel(index)
    End Sub
    ''' <summary>
    ''' With disposing True the button is disposed; any exception is caught and dropped, and
    ''' Dispose() does the same around its own calls.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Code to dispose the managed resources of the class
            If disposing Then
                ' Dispose sub-objects in here
                _button.Dispose()
            End If
        Catch e As Exception
            ' Error handling. Handle any application defined exceptions here.
        End Try
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Dispose(True)
            System.GC.SuppressFinalize(Me)
        Catch e As Exception
            ' Error handling. Handle any application defined exceptions here.
        End Try
    End Sub


    Private _state As ColorStates


    Public Property State() As ColorStates
        Get
            Return _state
        End Get
        Set(value As ColorStates)
            _state = value
            setState()
        End Set
    End Property

    Private Sub setState()
        ' Each state maps to a fixed foreground and background pair, and RESET restores the
        ' defaults set at construction.
        Select Case _state
            Case ColorStates.RESET
                PadForeColor = _defForeColor
                PadBackColor = _defBgColor
            Case ColorStates.HILIGHT
                PadForeColor = Color.Cornsilk
                PadBackColor = Color.Crimson
            Case ColorStates.INVERT
                PadForeColor = Color.Cornsilk
                PadBackColor = Color.Teal
            Case ColorStates.TRIGGER
                PadForeColor = Color.Black
                PadBackColor = Color.LightSkyBlue()
            Case ColorStates.BROWSER
                PadForeColor = Color.Black
                PadBackColor = Color.Thistle()
        End Select
        ' The new colours go straight onto the button as well, so a blink that ends restores them
        ' through resetbutton.
        With _button
            .ForeColor = PadForeColor
            .BackColor = PadBackColor
        End With
    End Sub

    Public Function GetBase64() As String
        ' Encodes the sysex data for fromBase64, which loads it back only when the decoded data is
        ' 137 bytes long.
        Return Convert.ToBase64String(Sysex.getLongMessageData)
    End Function


End Class
