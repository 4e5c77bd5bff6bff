Imports WelneMex

Public Class KnobTests
    <Fact>
    Public Sub ValueStaysInRangeAndChangesAreReported()
        Using k As New aKnob With {.MinimumValue = -64, .MaximumValue = 63}
            Dim seen As New List(Of Integer)
            AddHandler k.valueChanged, Sub(s, v) seen.Add(v)
            k.Value = 10
            k.Value = 100
            Assert.Equal(10, k.Value)
            k.Increment(80)
            Assert.Equal(63, k.Value)
            k.Decrement(200)
            Assert.Equal(-64, k.Value)
            Assert.Equal(New Integer() {63, -64}, seen.ToArray())
            Using bmp As New Drawing.Bitmap(k.Width, k.Height)
                k.DrawToBitmap(bmp, New Drawing.Rectangle(0, 0, k.Width, k.Height))
            End Using
        End Using
    End Sub
End Class
