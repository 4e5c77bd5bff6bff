Imports WelneMex

Public Class KnobTests
    Private Shared Sub Raise(k As aKnob, handler As String, Optional button As MouseButtons = MouseButtons.Left)
        ' Calls the protected mouse handler by reflection. The event's own coordinates are zero,
        ' because the knob reads Cursor.Position.
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(k, {New MouseEventArgs(button, 1, 0, 0, 0)})
    End Sub

    <Fact>
    Public Sub ValueStaysInRangeAndChangesAreReported()
        Ui.Run(Sub()
                   Using k As New aKnob With {.MinimumValue = -64, .MaximumValue = 63}
                       Dim seen As New List(Of Integer)
                       AddHandler k.valueChanged, Sub(s, v) seen.Add(v)
                       ' 10 is accepted. The following 100 lies outside -64..63 and is ignored,
                       ' not clamped.
                       k.Value = 10
                       k.Value = 100
                       Assert.Equal(10, k.Value)
                       ' 10 + 80 clamps to 63 and 63 - 200 clamps to -64. Only these two steps are
                       ' reported, so assigning Value raises no valueChanged.
                       k.Increment(80)
                       Assert.Equal(63, k.Value)
                       k.Decrement(200)
                       Assert.Equal(-64, k.Value)
                       Assert.Equal(New Integer() {63, -64}, seen.ToArray())
                       Using bmp As New Drawing.Bitmap(k.Width, k.Height)
                           ' Painting the knob into a bitmap must complete without throwing.
                           k.DrawToBitmap(bmp, New Drawing.Rectangle(0, 0, k.Width, k.Height))
                       End Using
                       ' A drag down from -62 whose last move finds the knob at its end, then the release:
                       ' the knob reads the pointer's screen position.
                       k.Value = -62
                       Cursor.Position = New Point(100, 100)
                       Raise(k, "OnMouseDown")
                       For Each y In {110, 120}
                           Cursor.Position = New Point(100, y)
                           Raise(k, "OnMouseMove")
                       Next
                       Raise(k, "OnMouseUp")
                       Raise(k, "OnMouseClick")
                       ' Dropping 20 pixels from -62 is clamped at -64, and the click that follows
                       ' the drag does not step the value.
                       Assert.Equal(-64, k.Value)
                       Raise(k, "OnMouseDown")
                       Raise(k, "OnMouseClick")
                       ' A left click without movement steps up by one, and a right click steps
                       ' down by one.
                       Assert.Equal(-63, k.Value)
                       Raise(k, "OnMouseDown", MouseButtons.Right)
                       Raise(k, "OnMouseClick", MouseButtons.Right)
                       Assert.Equal(-64, k.Value)
                       ' A sideways drag, then a downward one measured from the press height.
                       k.Value = 0
                       Cursor.Position = New Point(100, 100)
                       Raise(k, "OnMouseDown")
                       For Each pt In {New Point(130, 100), New Point(130, 110)}
                           Cursor.Position = pt
                           Raise(k, "OnMouseMove")
                       Next
                       Raise(k, "OnMouseUp")
                       ' -20 from 0 matches two steps for each of the 10 pixels below the press
                       ' point.
                       Assert.Equal(-20, k.Value)
                       k.MaximumValue = -30
                       ' Lowering the maximum below the current value pulls the value down to the
                       ' new maximum.
                       Assert.Equal(-30, k.Value)
                   End Using
               End Sub)
    End Sub
End Class
