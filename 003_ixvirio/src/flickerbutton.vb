''' <summary>
''' A flat-styled button whose border color alternates between two colors on a timer. The timer
''' starts in the constructor and ticks every StateTimeout milliseconds on the button's thread. Each
''' tick swaps the border color unless the border is hidden. Pause stops the flicker and leaves the
''' border on the base color, and Start resumes it from whichever phase it was in.
''' </summary>
Public Class FlickerButton
    Inherits Button

    Private _state As Boolean
    Private _originalcolor As Color = Color.White
    Private WithEvents _timer As New System.Timers.Timer

    Private Property _flickerColor As Color = Color.Yellow
    Private _statetimeout As Integer = 500

    <System.ComponentModel.Category("Flicker Button"), System.ComponentModel.Description("Alternate Border Color")>
    Public Property FlickerColor As Color
        Get
            Return _flickerColor
        End Get
        Set(value As Color)
            _flickerColor = value
        End Set
    End Property

    <System.ComponentModel.Category("Flicker Button"), System.ComponentModel.Description("Primary Border Color")>
    Public Property BaseColor As Color
        Get
            Return _originalcolor
        End Get
        Set(value As Color)
            _originalcolor = value
        End Set
    End Property

    <System.ComponentModel.Category("Flicker Button"), System.ComponentModel.Description("Delay Between State Changes (ms)")>
    Public Property StateTimeout As Integer
        Get
            Return _statetimeout
        End Get
        Set(value As Integer)
            ' The delay is held to 10 through 3000 ms, so 5 becomes 10 and 5000 becomes 3000. The
            ' running timer is given the new interval at once.
            If value < 10 Then
                value = 10
            ElseIf value > 3000 Then
                value = 3000
            End If
            _statetimeout = value
            _timer.Interval = _statetimeout
        End Set
    End Property

    Public Sub New()
        FlatStyle = Windows.Forms.FlatStyle.Flat
        BackColor = Color.Gray
        _timer.Interval = _statetimeout
        ' The border changes on each tick, so the ticks are raised on the button's thread.
        _timer.SynchronizingObject = Me
        _timer.Start()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The button owns the timer, so the timer is disposed with it and no ticks arrive after
        ' disposal.
        If disposing Then _timer.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Public Overrides Property BackColor() As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(value As Color)
            MyBase.BackColor = value
        End Set
    End Property


    Private Sub _timer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles _timer.Elapsed
        ' With no border there is nothing to show, so the tick is skipped without toggling _state,
        ' and flicker picks up in the same phase once a border is set.
        If FlatAppearance.BorderSize < 1 Then
            Return
        End If

        ' _state picks this tick's color and then flips. A tick with _state False shows the base
        ' color, and the next tick shows the flicker color.
        FlatAppearance.BorderColor = CType(IIf(_state, _flickerColor, _originalcolor), Color)
        _state = Not _state

    End Sub

    Public Sub Pause()
        ' The base color is set before stopping, so the border stays steady whichever phase it was
        ' in.
        FlatAppearance.BorderColor = _originalcolor
        _timer.Stop()
    End Sub

    Public Sub Start()
        _timer.Start()
    End Sub

End Class
