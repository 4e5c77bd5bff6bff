' Draws a knob control in one of two forms: a rotating bitmap dial (radial), or a horizontal or
' vertical slider painted with rectangles and gradients, with an optional caption band and an
' optional value band above or below it. setLayout turns the label positions, font height, padding
' and margins into band offsets stored in positions, and resizes the control to fit. OnPaint asks
' OverlayImgs for a finished off-screen frame, which draws the bands and then either the rotated
' tick image or drawsliders. The mouse handlers change _value through Increment and Decrement and
' raise valueChanged. Every painter reads positions, so setLayout must run, from Load or from a
' layout property, before the first paint.
Imports System.ComponentModel

Public Class aKnob

    '-------------------------Layout Variables------------------------------


    Private Structure ItemAttributes
        ''' <summary>
        ''' toplabel and bottomlabel both receive the same label band height (FontHeight plus twice
        ''' the padding) from setLayout. knobheight is the height of the knob area, and the
        ''' *Position fields are top offsets in control pixels.
        ''' </summary>
        Dim toplabel As Integer
        Dim bottomlabel As Integer
        Dim knobheight As Integer
        Dim knobposition As Integer
        Dim toplabelPosition As Integer
        Dim BottomlabelPosition As Integer
        Public Sub SetItems(ByVal a As Integer, ByVal b As Integer, ByVal c As Integer)
            toplabel = a
            bottomlabel = b
            knobheight = c
        End Sub


    End Structure
    ''' <summary>
    ''' Written only by setLayout; read by getRect to place the bands and by drawsliders to place
    ''' the slider area.
    ''' </summary>
    Dim positions As ItemAttributes

    '-----------------------------BackGrounds--------------------------------
    Dim bgimage As Bitmap = getKnobBG(_knobStyle)
    ''' <summary>
    ''' Both images are reloaded by aKnob_KnobStyleChanged whenever a dial or tick style property is
    ''' set.
    ''' </summary>
    Dim fgimage As Bitmap = getKnobTick(_knobTickStyle)

    '-------------------Private Variable-----------------------------------
    Dim _dragging, _dragged, _tightMode As Boolean

    ''' <summary>
    ''' The range setters keep _min strictly below _max, so getAngle and getPos never divide by
    ''' zero.
    ''' </summary>
    Dim _min As Integer = 0

    Dim _max As Integer = 100

    Dim _value As Integer = 0

    ''' <summary>
    ''' Last mouse position in screen coordinates. MouseMove updates it after each step it accepts,
    ''' so each delta is measured from the previous accepted point rather than from the press.
    ''' </summary>
    Dim p As New System.Drawing.Point(0, 0)

    ''' <summary>
    ''' Each variable gets its own 300 ms timer. _dTimer restores the caption after the text label
    ''' has shown the value during a drag.
    ''' </summary>
    Dim _dTimer, _clickTimer As New System.Timers.Timer(300)

    Dim _clicked As Boolean = False

    ''' <summary>
    ''' Text drawn in the caption band: normally the caption, or the value while dragging with the
    ''' value band hidden.
    ''' </summary>
    Dim _currentLabel As String = ""

    '--------------------------------Local properties ------------------------
    Dim _height As Integer


    '--------------------------fucntional Properties--------------------------

    Public Event valueChanged(ByVal Sender As Object, ByVal v As Integer)
    ''' <summary>
    ''' Raised by the two style setters; the handler reloads the bitmaps and repaints.
    ''' </summary>
    Private Event KnobStyleChanged()

    ''' <summary>
    ''' Units added or removed per increment factor; the Steps setter keeps it above zero.
    ''' </summary>
    Dim _steps As Integer = 1


    '--------------------------------------------------------------------------



    '--------------------------------General Control Properties--------------
    ''' <summary>
    ''' Fires the Value Changed Event Forcibly 
    ''' </summary>
    ''' <remarks></remarks>
    <Description("Fires the Value Changed Event Forcibly")> Public Sub Fire()
        ' Raises the event with the current value without changing it.
        RaiseEvent valueChanged(Me, _value)
    End Sub

    ''' <summary>
    ''' The setter discards assignments, so the size stays under setLayout's control.
    ''' </summary>
    Overrides Property AutoSize As Boolean
        Get
            Return MyBase.AutoSize
        End Get
        Set(value As Boolean)
        End Set
    End Property
#Region "Value Properties Group"
    Dim _valueColor As Color = Color.Black
    Dim _useCustomValueText As Boolean
    Dim _customValueText As String

    ''' <summary>
    ''' When set, OverlayImgs draws CustomValueText in place of the number in the value band.
    ''' </summary>
    <Category("aKnobControl General"), Description("Use Custom Text Label instead of Numeric Value , Set the CustomValueText on valuechanged Event ")> Property UseCustomValueText As Boolean
        Get
            Return _useCustomValueText
        End Get
        Set(value As Boolean)
            _useCustomValueText = value
            Me.Invalidate()
        End Set
    End Property


    <Category("aKnobControl General"), Description("Custom Text to Show instead of The Value")> Property CustomValueText As String
        Get
            Return _customValueText
        End Get
        Set(value As String)
            _customValueText = value
            Me.Invalidate()
        End Set
    End Property


    Public Sub New()


        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Dim _padding As Integer = 2

    ''' <summary>
    ''' Padding is added above and below the font height in each band. For example, FontHeight 13
    ''' with padding 2 gives a 17-pixel band. Negative input becomes 0.
    ''' </summary>
    <Category("aKnobControl General"), Description("Vertical Padding for Knob and Labels")> Property KnobPadding As Integer
        Get
            Return _padding
        End Get
        Set(value As Integer)
            If value <= 0 Then
                value = 0
            End If
            _padding = value
            setLayout()
        End Set
    End Property


#End Region

    Dim _margin As Integer = 2

    ''' <summary>
    ''' Negative margins become 0; setLayout adds the margin between bands, knob and edges.
    ''' </summary>
    <Category("aKnobControl General"), Description("Vertical Margin for Knob and Labels")> Property KnobMargin As Integer
        Get
            Return _margin
        End Get
        Set(value As Integer)
            If value < 0 Then
                value = 0
            End If
            _margin = value
            setLayout()
        End Set
    End Property

    Dim _cyclic As Boolean = False

    ''' <summary>
    ''' With wrapping on, Increment and Decrement jump straight to the opposite limit when a step
    ''' passes a limit. They do not carry the remainder over: 98 + 5 with a range of 0..100 gives 0,
    ''' not 3.
    ''' </summary>
    <Category("aKnobControl General"), Description("when true, the value resets when it reaches it's range limits ")> Property isCyclic As Boolean
        Get
            Return _cyclic
        End Get
        Set(value As Boolean)
            _cyclic = value
        End Set
    End Property

    Dim _drawBorder As Boolean = True

    ''' <summary>
    ''' The same flag also controls the frame drawn around the slider area in drawsliders.
    ''' </summary>
    <Category("aKnobControl General"), Description("Draw Border for Label in ForeColor?")> Property DrawLabelBordersinForecolor As Boolean
        Get
            Return _drawBorder
        End Get
        Set(value As Boolean)
            _drawBorder = value
            Me.Invalidate()
        End Set
    End Property


    ''' <summary>
    ''' Used for the caption text, the caption border and the slider frame.
    ''' </summary>
    <Category("aKnobControl General"), Description("Color of Text Label Font")> Overrides Property ForeColor As System.Drawing.Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(value As System.Drawing.Color)
            MyBase.ForeColor = value
        End Set
    End Property


    <Category("aKnobControl General"), Description("Color of Value Text")> Property ValueForeColor As Color
        Get
            Return _valueColor
        End Get
        Set(value As Color)
            _valueColor = value
            Me.Invalidate()
        End Set
    End Property

    Dim _valueBackColor As Color = Color.Transparent

    <Category("aKnobControl General"), Description("Color of the Value Background")> Property ValueBackgroundColor As Color
        Get
            Return _valueBackColor
        End Get
        Set(value As Color)
            _valueBackColor = value
            Me.Invalidate()
        End Set
    End Property


#Region "Slider Properties Group"

    Dim _baseColor As Color = Color.FromArgb(52, 52, 52)

    <Category("aKnobControl Sliders"), Description("Background color of the slider cutout, should be dark colors")> Property BaseColor As Color
        Get
            Return _baseColor
        End Get
        Set(value As Color)
            _baseColor = value
            Me.Invalidate()
        End Set
    End Property

    Dim _knobheight As Integer = 16

    ''' <summary>
    ''' Values below 6 are raised to 6; the height feeds the horizontal layout height and the knob
    ''' rectangle.
    ''' </summary>
    <Category("aKnobControl Sliders"), Description("Height of the Sliders Moving Knob")> Property SliderKnobHeight As Integer
        Get
            Return _knobheight
        End Get
        Set(value As Integer)
            If value < 6 Then
                value = 6
            End If
            _knobheight = value
            setLayout()
        End Set
    End Property

    Dim _knobBGHeight As Integer = 10

    <Category("aKnobControl Sliders"), Description("Height of the Cutout")> Property KnobCutoutHeight As Integer
        Get
            Return _knobBGHeight
        End Get
        Set(value As Integer)
            If value < 2 Then
                value = 2
            End If
            _knobBGHeight = value
            setLayout()
        End Set
    End Property

    Dim _knobwidth As Integer = 16

    <Category("aKnobControl Sliders"), Description("width of the Sliders Moving Know")> Property SliderKnobwidth As Integer
        Get
            Return _knobwidth
        End Get
        Set(value As Integer)
            If value < 6 Then
                value = 6
            End If
            _knobwidth = value
            setLayout()
        End Set
    End Property

    Dim _sliderTickColor As Color = Color.Crimson

    <Category("aKnobControl Sliders"), Description("Color of the Slider Tick")> Property SliderTickColor As Color
        Get
            Return _sliderTickColor
        End Get
        Set(value As Color)
            _sliderTickColor = value
            Me.Invalidate()
        End Set
    End Property

    Dim _tickWidth As Integer = 2

    ''' <summary>
    ''' Even widths drop to the next odd width (4 becomes 3, 2 becomes 1), and anything below 1
    ''' becomes 1. The vertical slider tick is centred using TickWidth \ 2. The field default of 2
    ''' does not go through this setter.
    ''' </summary>
    <Category("aKnobControl Sliders"), Description("Width of the Tick (Small Numbers)")> Property TickWidth As Integer
        Get
            Return _tickWidth
        End Get
        Set(value As Integer)
            If value > 0 And value Mod 2 = 0 Then
                value = value - 1
            End If
            If value < 1 Then
                value = 1
            End If
            _tickWidth = value
            Me.Invalidate()
        End Set
    End Property

    Dim _sliderKnobColor As Color = Color.Gray

    <Category("aKnobControl Sliders"), Description("Color of the Slider Knob")> Property SliderKnobColor As Color
        Get
            Return _sliderKnobColor
        End Get
        Set(value As Color)
            ' Transparent or the empty default colour falls back to Gray, so the knob body stays
            ' visible.
            If value = Color.Transparent Or value = Nothing Then
                value = Color.Gray
            End If
            _sliderKnobColor = value
            Me.Invalidate()
        End Set
    End Property

    Dim _hmargin As Integer = 4

    <Category("aKnobControl Sliders"), Description("Spacing of the horizontal Knob from labels ")> Property HorizontalKnobSpacing As Integer
        Get
            Return _hmargin
        End Get
        Set(value As Integer)
            ' Values of 0 or less become 1. setLayout adds this spacing once per visible label to
            ' the horizontal knob height.
            _hmargin = IIf(value > 0, value, 1)
            setLayout()
        End Set
    End Property

    Dim _drawMarkers As Boolean = True

    <Category("aKnobControl Sliders"), Description("Draw Marker Ticks?")> Property DrawMarkers As Boolean
        Get
            Return _drawMarkers
        End Get
        Set(value As Boolean)
            _drawMarkers = value
            Me.Invalidate()
        End Set
    End Property

    Dim _markerColor As Color = Color.White

    <Category("aKnobControl Sliders"), Description("Color of the  Marker")> Property MarkerTickColor As Color
        Get
            Return _markerColor
        End Get
        Set(value As Color)
            _markerColor = value
            Me.Invalidate()
        End Set
    End Property

    Dim _marker_spacing As Integer = 10

    ''' <summary>
    ''' Markers are spaced by this many value units, kept between 1 and 50. drawsliders turns the
    ''' count into pixels.
    ''' </summary>
    <Category("aKnobControl Sliders"), Description("Draws the Marker Every X Steps of the Range ")> Property DrawMakerEveryXSteps As Integer
        Get
            Return _marker_spacing
        End Get
        Set(value As Integer)
            If value < 1 Then
                value = 1
            End If
            If value > 50 Then
                value = 50
            End If
            _marker_spacing = value
            Me.Invalidate()
        End Set
    End Property


#End Region

    <Category("aKnobControl General"), Description("Back Color of the knob Control")> Overrides Property BackColor As Color
        Get
            Return MyBase.BackColor
        End Get
        Set(value As Color)
            MyBase.BackColor = value
        End Set
    End Property


#Region "Text LABEL PROPERTY GROUP"

    Public Enum KnobStyle
        Coated
        MiniSteel1
        MiniSteel2
        StainlessSteel
        StainlessSteelLight
        BrushedGreen
        Cobalt
    End Enum
    Public Enum KnobTypes

        Radial
        Horizontal
        Vertical
    End Enum
    Public Enum TickStyle
        Black
        Red
        MiniMedRedDot
        MiniMedBlackDot
        MiniRedTick
        MiniRedDot
        MiniBlackTick
        MiniBlackDot
        MiniBlueDot

    End Enum
    Dim _knobType As KnobTypes = KnobTypes.Radial


    <Category("aKnobControl General"), Description("Type on Knob Radial or Slidiers")> Property KnobType As KnobTypes
        Get
            Return _knobType
        End Get
        Set(value As KnobTypes)
            _knobType = value
            setLayout()
        End Set
    End Property


    Public Enum LabelPositions
        AboveKnob
        BelowKnob
        None
    End Enum

    Dim _textLabelPos As LabelPositions = LabelPositions.AboveKnob

    <Category("aKnobControl General"), Description("Position of Text Label relative to knob")> Property TextLabelPosition As LabelPositions
        Get
            Return _textLabelPos
        End Get
        Set(value As LabelPositions)
            _textLabelPos = value
            setLayout()
        End Set
    End Property


    Dim _text As String = "Knob"


    ''' <summary>
    ''' Refresh repaints at once rather than queuing an invalidation.
    ''' </summary>
    <Category("aKnobControl General"), Description("Value of the Text Label")> Property Caption As String
        Get
            Return _text
        End Get
        Set(value As String)
            _text = value
            Me.Refresh()
        End Set
    End Property


#End Region

    Dim _resetOnShiftClick As Boolean = False


    <Category("aKnobControl General"), Description("Set Value to the Default Reset Value on Shift clicking")> Property ResetOnShiftClick As Boolean
        Get
            Return _resetOnShiftClick
        End Get
        Set(value As Boolean)
            _resetOnShiftClick = value
        End Set
    End Property


    Dim _resetValue As Integer = 0

    ''' <summary>
    ''' Stored as Integer but exposed as String, so VB converts both ways. The setter compares the
    ''' string numerically with _min and keeps the larger; a non-numeric string throws a cast error.
    ''' </summary>
    <Category("aKnobControl General"), Description("Default Value of the Knob")> Property ResetValue As String
        Get
            Return _resetValue
        End Get
        Set(value As String)
            _resetValue = IIf(value > _min, value, _min)
        End Set
    End Property


#Region "Value Label Property Group"

    Dim _valueLabelPos As LabelPositions = LabelPositions.BelowKnob


    <Category("aKnobControl General"), Description("Position of Value Label relatve to knob")> Property ValueLabelPosition As LabelPositions
        Get
            Return _valueLabelPos
        End Get
        Set(value As LabelPositions)
            _valueLabelPos = value
            setLayout()
        End Set
    End Property


    Dim _data As Object

    ''' <summary>
    ''' Held only for callers; the control never reads it.
    ''' </summary>
    <Category("aKnobControl General"), Description("Assign any data object to this  use with casting")> Property Data As Object
        Get
            Return _data
        End Get
        Set(value As Object)
            _data = value
        End Set
    End Property

#End Region

#Region "Backgrounds PROPERTY GROUP"

    ''' <summary>
    ''' Maps each dial style to a resource name and loads that bitmap from the project resources;
    ''' Case Else covers integers cast to the enum outside its members.
    ''' </summary>
    Function getKnobBG(ByVal k As KnobStyle) As Bitmap

        Dim s As String = "k1"

        Select Case k
            Case Is = KnobStyle.BrushedGreen
                s = "k2"
            Case Is = KnobStyle.Coated
                s = "k1"
            Case Is = KnobStyle.StainlessSteel
                s = "k3"
            Case Is = KnobStyle.StainlessSteelLight
                s = "k5"
            Case Is = KnobStyle.Cobalt
                s = "k4"
            Case Is = KnobStyle.MiniSteel1
                s = "steel_knob_mini1"
            Case Is = KnobStyle.MiniSteel2
                s = "steel_knob_mini2"
            Case Else
                s = "k1"
        End Select

        Return CType(My.Resources.ResourceManager.GetObject(s), Bitmap)
    End Function

    ''' <summary>
    ''' Same mapping as getKnobBG, but for the tick overlay drawn rotated on top of the dial.
    ''' </summary>
    Function getKnobTick(ByVal k As TickStyle) As Bitmap

        Dim s As String = "k1t"

        Select Case k
            Case Is = (TickStyle.Black)
                s = "k1t"
            Case Is = TickStyle.Red
                s = "k2t"
            Case Is = TickStyle.MiniBlackDot
                s = "mini_dot_black"
            Case Is = TickStyle.MiniBlueDot
                s = "mini_dot_blue"
            Case Is = TickStyle.MiniRedDot
                s = "mini_dot_red"
            Case Is = TickStyle.MiniBlackTick
                s = "mini_tick_black"
            Case Is = TickStyle.MiniRedTick
                s = "mini_tick_red"
            Case Is = TickStyle.MiniMedBlackDot
                s = "mini_black_med_dot"
            Case Is = TickStyle.MiniMedRedDot
                s = "mini_red_med_dot"
            Case Else
                s = "k1t"
        End Select

        Return CType(My.Resources.ResourceManager.GetObject(s), Bitmap)
    End Function

#End Region

    Dim _labelBackColor As Color = Color.Transparent

    <Category("aKnobControl General"), Description("Background Color of the Text Label")> Property LabelBackgroundColor As Color
        Get
            Return _labelBackColor
        End Get
        Set(value As Color)
            _labelBackColor = value
            Me.Invalidate()
        End Set
    End Property


    Dim _knobStyle As KnobStyle = KnobStyle.Coated
    Dim _knobTickStyle As TickStyle = TickStyle.Black


    ''' <summary>
    ''' Setting either style raises KnobStyleChanged, which reloads both bitmaps and repaints.
    ''' </summary>
    <Category("aKnobControl Radial"), Description("Tick Style of the Knob")> Property KnobTickStyle As TickStyle
        Get
            Return _knobTickStyle
        End Get
        Set(value As TickStyle)
            _knobTickStyle = value
            RaiseEvent KnobStyleChanged()
        End Set
    End Property

    <Category("aKnobControl Radial"), Description("Dial Style of the Knob")> Property KnobDialStyle As KnobStyle
        Get
            Return _knobStyle
        End Get
        Set(value As KnobStyle)
            _knobStyle = value
            RaiseEvent KnobStyleChanged()
        End Set
    End Property


    ''' <summary>
    ''' Numer of steps to Increment /Decrement at a time
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("aKnobControl General"), Description("Numer of steps to Increment /Decrement at a time")> Property Steps As Integer
        Get
            Return _steps
        End Get
        Set(value As Integer)
            If value > 0 Then
                _steps = value
            End If
        End Set
    End Property

    Dim _knobIsLabelOnly As Boolean = False
    ''' <summary>
    ''' setLayout forces this back to False when both labels are None, so the control is never left
    ''' with nothing to draw.
    ''' </summary>
    <Category("aKnobControl General"), Description("Only Labels (no knob graphic)  are Drawn")> Property KnobIsTextOnly As Boolean
        Get
            Return _knobIsLabelOnly
        End Get
        Set(value As Boolean)
            _knobIsLabelOnly = value
            setLayout()
        End Set
    End Property

#Region "Range Property Group"

    ''' <summary>
    ''' The new minimum is accepted only when below _max, and then pulls _value up into range. The
    ''' reset value is raised to at least _min, and layout reruns, even when the new minimum is
    ''' rejected.
    ''' </summary>
    <Category("aKnobControl General"), Description("Minimum Data Value")> Property MinimumValue As Integer
        Get
            Return _min
        End Get
        Set(value As Integer)
            If value < _max Then
                _min = value
                If _value < _min Then _value = _min
            End If
            _resetValue = IIf(_resetValue > _min, _resetValue, _min)
            setLayout()
        End Set
    End Property

    ''' <summary>
    ''' Accepted only when above _min; it then pulls _value down and reruns layout. Rejected input
    ''' changes nothing.
    ''' </summary>
    <Category("aKnobControl General"), Description("Maximum Data Value")> Property MaximumValue As Integer
        Get
            Return _max
        End Get
        Set(value As Integer)
            If value > _min Then
                _max = value
                If _value > _max Then _value = _max
                setLayout()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Out-of-range input leaves the value unchanged without error. Setting the value never raises
    ''' valueChanged; only mouse input and Fire do.
    ''' </summary>
    <Category("aKnobControl General"), Description("Get/Set value of the Knob")> Property Value As Integer
        Get
            Return _value
        End Get
        Set(value As Integer)
            _value = IIf(value >= _min And value <= _max, value, _value)
            Me.Invalidate()
        End Set
    End Property

#End Region


    Sub setLayout()
        ' Every change to Width or Height below raises Resize. Detaching layoutHandler for the
        ' duration stops setLayout from re-entering itself; the handler is reattached at the end.
        RemoveHandler Me.Resize, AddressOf layoutHandler

        Dim toppos As Integer = 0

        ' The control width drives the layout: the radial knob is a square as wide as the control,
        ' at least 32 pixels.
        Dim h As Integer = Me.Width
        Dim mHeight As Integer = 32
        If _knobType = KnobTypes.Radial AndAlso h < mHeight Then
            h = mHeight
        End If


        If _textLabelPos = LabelPositions.None And _valueLabelPos = LabelPositions.None Then
            _knobIsLabelOnly = False
        End If

        ' One band height, shared by both label kinds. Example: FontHeight 13 and padding 2 give
        ' 17.
        toppos = Me.FontHeight + _padding * 2


        positions.bottomlabel = toppos
        positions.toplabel = toppos

        ' toppos now sums the visible bands and numbercount counts them (0 to 2). With both labels
        ' shown, toppos becomes 34 in the example above.
        toppos = 0

        Dim numbercount As Integer = 0
        If _valueLabelPos <> LabelPositions.None Then
            toppos += (Me.FontHeight + _padding * 2)
            numbercount += 1
        End If

        Select Case _textLabelPos

            Case LabelPositions.None
            Case Else
                toppos += (Me.FontHeight + _padding * 2)
                numbercount += 1
        End Select

        ' Text-only: no knob area. With both labels, margin 2: toppos 36, Height = 36 + 2*(3-2) +
        ' 2 = 40.
        If _knobIsLabelOnly Then

            toppos += _margin

            positions.knobheight = 0

            Me.Height = (toppos + _margin * (3 - numbercount) + (_margin))


        Else

            ' One margin per visible band; with both labels, 34 becomes 38.
            If _textLabelPos <> LabelPositions.None Then
                toppos += _margin
            End If
            If _valueLabelPos <> LabelPositions.None Then
                toppos += _margin
            End If
        End If


        ' Minimum slider width is the knob plus a margin on each side. minReqHeight, with toppos
        ' 38, margin 2, two labels, knob height 16 and spacing 4, is 38 + 0 + 16 + 32 + 8 = 94.
        Dim w As Integer = _margin * 2 + _knobwidth
        Dim minReqHeight As Integer = (toppos + _margin * (2 - numbercount) + _knobheight + 32 + _hmargin * numbercount)

        If Not KnobIsTextOnly Then
            '--------------------------Calculation for the LABELS--------

            '-----------------------HORIZONTAL SHINANIGANS--------------------
            If _knobType = KnobTypes.Radial Then
                ' Radial height is the bands plus the square knob: width 60 gives 38 + 60 = 98.
                _height = toppos + h
                Me.Height = (_height)
                positions.knobheight = h
            Else
                If Me.Height < minReqHeight Then
                    Me.Height = minReqHeight
                End If
                If h < w Then
                    h = w
                End If

                If _knobType = KnobTypes.Horizontal Then
                    ' Horizontal height is fixed by content. Same example: 38 + 4 + (16 + 8) + 0 =
                    ' 66, replacing the minReqHeight applied just above.
                    _height = (toppos + ((numbercount) * _margin))
                    positions.knobheight = (getSliderparam(_knobheight, _knobwidth) + _hmargin * numbercount)
                    _height += positions.knobheight + (_margin) * (2 - numbercount)
                    Me.Height = _height
                Else
                    ' Vertical sliders keep the height the user set (at least minReqHeight) and
                    ' give the knob area whatever is left: 94 - 38 = 56.
                    _height = Me.Height
                    positions.knobheight = Me.Height - (toppos + (_margin) * ((2 - numbercount)))
                End If
            End If

        End If



        ' A caption below the knob sits after the knob area, and also after the value band if that
        ' is above the knob. Radial takes back two margins: width 60, value above, band 17, margin
        ' 2 gives 60 + 2 + 21 - 4 = 79.
        Select Case _textLabelPos


            Case LabelPositions.None, LabelPositions.AboveKnob
                positions.toplabelPosition = (_margin)
            Case LabelPositions.BelowKnob

                positions.toplabelPosition = (positions.knobheight + _margin) + (IIf(_valueLabelPos = LabelPositions.AboveKnob, (positions.bottomlabel + _margin * 2), _margin))

                positions.toplabelPosition = CInt(IIf(_knobType = KnobTypes.Radial, (positions.toplabelPosition - _margin * 2), positions.toplabelPosition))


        End Select

        ' A value band above the knob sits under the caption if the caption is also above. Below,
        ' it sits after the knob and after any caption band. Radial, caption above, width 60: 60 +
        ' 4 + 19 - 4 = 79.
        Select Case _valueLabelPos
            Case LabelPositions.AboveKnob
                positions.BottomlabelPosition = (IIf(_textLabelPos = LabelPositions.AboveKnob, (positions.bottomlabel + _margin * 2), _margin))

            Case LabelPositions.BelowKnob

                positions.BottomlabelPosition = (positions.knobheight + _margin * 2) + IIf(_textLabelPos = LabelPositions.None, 0, (positions.bottomlabel + _margin))

                positions.BottomlabelPosition = CInt(IIf(_knobType = KnobTypes.Radial, (positions.BottomlabelPosition - _margin * 2), positions.BottomlabelPosition))

        End Select


        ' knobposition is the top of the slider area used by drawsliders. It is one margin with no
        ' band above, margin*2 + band with exactly one band above, and margin + 2*(band + margin)
        ' with both bands above.
        If _textLabelPos = _valueLabelPos And (_textLabelPos = LabelPositions.None Or _textLabelPos = LabelPositions.BelowKnob) Then

            positions.knobposition = (_margin)

        ElseIf _textLabelPos = LabelPositions.AboveKnob Xor _valueLabelPos = LabelPositions.AboveKnob Then


            positions.knobposition = (_margin * 2) + (positions.bottomlabel)

        ElseIf _textLabelPos = LabelPositions.AboveKnob And _valueLabelPos = LabelPositions.AboveKnob Then

            positions.knobposition = (_margin) + ((positions.bottomlabel + _margin) * 2)

        Else

            positions.knobposition = (_margin)

        End If
        ' Writes back the clamped width (32 for radial, the knob plus margins for sliders).
        Me.Width = (h)


        Me.Refresh()


        AddHandler Me.Resize, AddressOf layoutHandler

    End Sub

    ''' <summary>
    ''' Picks the first argument for Horizontal and the second otherwise, so drawsliders and getPos
    ''' can state both orientations in one expression.
    ''' </summary>
    Function getSliderparam(ByVal v1 As Integer, ByVal v2 As Integer) As Integer
        Return (If(_knobType = KnobTypes.Horizontal, v1, v2))
    End Function
    ''' <summary>
    '''   Adjusts the size of the control on resizing 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub layoutHandler(ByVal sender As Object, ByVal e As EventArgs)


        ' Any resize recomputes the layout, which may force the size back to what the content
        ' needs.
        setLayout()

    End Sub


    Private Enum RectTypes
        ValueLabel
        TextLabel
        ValueString
        TextString
    End Enum
    ''' <summary>
    '''   Returns Rectangle of the Passed Label/ value
    ''' </summary>
    ''' <param name="r"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getRect(ByVal r As RectTypes) As Rectangle
        ' All rectangles span the full width. The band rectangles get the band height, and the
        ' string rectangles are inset by the padding with font height, so text is centred in the
        ' band. An unknown kind returns an empty rectangle.
        Dim a As Rectangle


        Dim toplabelSpace As New Rectangle(0, positions.toplabelPosition, Me.Width, positions.toplabel)
        Dim toplabelString As New Rectangle(0, positions.toplabelPosition + _padding, Me.Width, Me.FontHeight)

        Select Case r
            Case RectTypes.TextLabel
                a = toplabelSpace
            Case RectTypes.TextString
                a = toplabelString
            Case RectTypes.ValueLabel
                a = New Rectangle(0, positions.BottomlabelPosition, Me.Width, positions.bottomlabel)
            Case RectTypes.ValueString
                a = New Rectangle(0, positions.BottomlabelPosition + _padding, Me.Width, Me.FontHeight)
        End Select
        Return a
    End Function

    Private Sub aKnob_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Timer handlers are attached once, when the control loads. The label timer raises its
        ' handler on the control's thread.
        AddHandler _dTimer.Elapsed, AddressOf resetLabel
        _dTimer.SynchronizingObject = Me
        AddHandler _clickTimer.Elapsed, AddressOf _timerclick

        ' Repaints the whole control on resize, since every part of the frame depends on the size.
        Me.ResizeRedraw = True

        setLayout()

        _dTimer.Enabled = False
    End Sub
    ''' <summary>
    ''' Clears the click flag and stops its timer.
    ''' </summary>
    Private Sub _timerclick(ByVal sender As Object, ByVal t As System.Timers.ElapsedEventArgs)
        _clicked = False
        _clickTimer.Stop()
    End Sub

    ''' <summary>
    ''' Disabling first stops the repeating timer after one tick. The invalidate forces a repaint
    ''' that shows the caption again once the drag has ended.
    ''' </summary>
    Private Sub resetLabel(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)

        _dTimer.Enabled = False
        _currentLabel = _text

        Me.Invalidate()
    End Sub


    ''' <summary>
    '''  Main Drawing Method 
    ''' </summary>
    ''' <param name="BackgroundImg"></param>
    ''' <param name="OverlayImg"></param>
    ''' <param name="Position"></param>
    ''' <param name="width"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function OverlayImgs(ByVal BackgroundImg As Bitmap, ByVal OverlayImg As Bitmap, ByVal Position As Point, Optional ByVal width As Integer = -1) As Bitmap

        ' A negative width means the control width; for radial knobs this width is also the drawn
        ' knob size.
        width = IIf(width < 0, Me.Width, width)

        Dim v As String = _value

        If UseCustomValueText Then
            v = _customValueText
        End If


        Dim screen As New Bitmap(width, Me.Height)

        Dim g As Graphics = Graphics.FromImage(screen)

        g.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        g.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
        g.SmoothingMode = Drawing2D.SmoothingMode.None
        g.CompositingMode = Drawing2D.CompositingMode.SourceOver

        Dim s As New StringFormat()

        s.Alignment = StringAlignment.Center
        s.LineAlignment = StringAlignment.Center

        ' The caption is the default each paint. With the value band hidden and a drag in
        ' progress, the value is shown there instead, and the timer schedules a later repaint to
        ' restore the caption.
        _currentLabel = _text

        If _valueLabelPos = LabelPositions.None And _dragging Then
            _currentLabel = v
            _dTimer.Enabled = True
        End If

        If _valueLabelPos <> LabelPositions.None Then
            ' Fill, then centred text, then a border inset by one pixel on the left so that edge
            ' stays inside the bitmap.
            g.FillRectangle(New SolidBrush(_valueBackColor), getRect(RectTypes.ValueLabel))
            g.DrawString(v, Font, New SolidBrush(_valueColor), getRect(RectTypes.ValueString), s)

            Dim _valueLabelRect As Rectangle = getRect(RectTypes.ValueLabel)
            Dim _valueLabelBorder As New Rectangle(_valueLabelRect.Left + 1, _valueLabelRect.Top, _valueLabelRect.Width - 1, _valueLabelRect.Height)
            If _drawBorder Then
                g.DrawRectangle(New Pen(_valueColor), _valueLabelBorder)
            End If
        End If
        If _textLabelPos <> LabelPositions.None Then

            g.FillRectangle(New SolidBrush(_labelBackColor), getRect(RectTypes.TextLabel))
            Dim _textLabelRect As Rectangle = getRect(RectTypes.TextLabel)
            Dim _textLabelBorder As New Rectangle(_textLabelRect.Left + 1, _textLabelRect.Top + (1), _textLabelRect.Width - 1, _textLabelRect.Height - 1)
            If _drawBorder Then
                g.DrawRectangle(New Pen(ForeColor), _textLabelBorder)
            End If

            g.DrawString(_currentLabel, Font, New SolidBrush(ForeColor), getRect(RectTypes.TextString), s)

        End If

        ' Vertical offset of the radial knob. Example with one band above: 13 + 2 + 2*2 = 19. With
        ' both bands below, or neither shown, it is 0.
        Dim knobpos = New Point(0, 0)

        If _textLabelPos = _valueLabelPos And Not _textLabelPos = LabelPositions.None Then
            If _valueLabelPos = LabelPositions.AboveKnob Then
                knobpos.Y = (Me.FontHeight + _padding) * 2 + (_margin * 2)
            Else
                knobpos.Y = 0

            End If
        ElseIf _textLabelPos = LabelPositions.AboveKnob Or _valueLabelPos = LabelPositions.AboveKnob Then
            knobpos.Y = Me.FontHeight + _margin + (_padding * 2)

        Else
            knobpos.Y = 0
        End If

        If Not KnobIsTextOnly Then
            If _knobType = KnobTypes.Radial Then
                ' The dial is drawn unrotated. Then the transform moves the origin to the knob
                ' centre, rotates by getAngle and moves back, so the tick image spins about the
                ' centre. ResetTransform keeps later drawing unrotated.
                Dim cX As Double = (width / 2 + knobpos.X)
                Dim cY As Double = (width / 2 + knobpos.Y)

                g.DrawImage(BackgroundImg, knobpos.X, knobpos.Y, width, width)

                g.TranslateTransform(cX, cY)
                g.RotateTransform(getAngle())
                g.TranslateTransform(-cX, -cY)
                g.DrawImage(OverlayImg, knobpos.X, knobpos.Y, width, width)
                g.ResetTransform()
            Else
                drawsliders(g)
            End If
        End If
        ' The matrix keeps RGB and multiplies alpha by 0.4, so a disabled control draws at 40%
        ' opacity. The frame is cloned, and a fresh transparent bitmap is painted from the clone
        ' through that matrix.
        If Not Enabled Then
            Dim matrix As New Imaging.ColorMatrix(New Single()() {
                New Single() {1, 0, 0, 0, 0},
                New Single() {0, 1, 0, 0, 0},
                New Single() {0, 0, 1, 0, 0},
                New Single() {0, 0, 0, 0.4, 0},
                New Single() {0, 0, 0, 0, 1}})

            Dim attributes As New Imaging.ImageAttributes()

            attributes.SetColorMatrix(matrix)
            Dim rect As New Rectangle(0, 0, Me.Width, Me.Height)
            Dim i = screen.Clone
            g.Dispose()
            screen.Dispose()
            screen = New Bitmap(Me.Width, Me.Height)

            g = Graphics.FromImage(screen)
            g.DrawImage(i, rect, 0, 0, Me.Width, Me.Height, GraphicsUnit.Pixel, attributes)
            i.Dispose()

        End If
        g.Dispose()
        ' The caller owns the returned bitmap; OnPaint disposes it after use.
        Return screen
    End Function

    ''' <summary>
    '''   Draws the Slider type knob
    ''' </summary>
    ''' <param name="g"></param>
    ''' <remarks></remarks>
    Sub drawsliders(ByVal g As Graphics)

        Dim brushedMetal1 As Color = Color.FromArgb(200, Color.Black)
        Dim brushedMetal2 As Color = Color.FromArgb(100, Color.Black)

        Dim gray As New SolidBrush(brushedMetal2)
        Dim dimwhite As New SolidBrush(Color.FromArgb(180, Color.White))
        Dim dimwhite2 As New SolidBrush(Color.FromArgb(200, _sliderTickColor))


        Dim toplabel_topoffset As Integer = positions.knobposition
        Dim knobheight As Integer = positions.knobheight

        Dim _knobfullheight As Integer = _knobheight
        Dim _cornerFactor As Integer = 1

        ' Cutout size: horizontal is the CutoutHeight thick and Width minus knob width long;
        ' vertical is CutoutHeight wide and the knob area minus the knob and two margins tall.
        Dim _backHeight As Integer = getSliderparam(_knobBGHeight, knobheight - (_knobfullheight + _margin * 2))


        Dim _backWidth As Integer = getSliderparam(Me.Width - _knobwidth, _knobBGHeight)

        ' Centres the cutout vertically in the slider area and, for vertical sliders, horizontally
        ' in the control.
        Dim _backRect_top As Integer = (knobheight / 2 + toplabel_topoffset) - (_backHeight / 2)
        Dim _backRect_left As Integer = getSliderparam(_knobwidth / 2, (Me.Width / 2 - _backWidth / 2))

        If _drawMarkers Then
            Dim ystart As Integer
            Dim yend As Integer
            If _knobType = KnobTypes.Horizontal Then

                Dim unit As Decimal = 1D
                ' With unit fixed at 1, each horizontal marker runs from the top of the slider
                ' area (ystart plus half the height) to its bottom (yend).
                ystart = toplabel_topoffset - knobheight / 2 + (knobheight * (1 - unit) / 2)
                yend = CInt((knobheight * unit) + toplabel_topoffset)

                ' Pixels between markers: a track of 84 over range 100 with every 10 units gives
                ' 8.4, stored as 8. It is kept at least 1 so the loop step stays positive.
                Dim spacing As Integer = _backWidth / (_max - _min) * _marker_spacing
                If spacing < 1 Then
                    spacing = 1
                End If

                For i = 0 To _backWidth Step spacing

                    Dim xstart = (_backRect_left + (i))
                    g.DrawLine(New Pen(_markerColor, 1), (xstart), CInt(ystart + knobheight / 2), (xstart), yend)

                    Console.WriteLine("drawing at " & (_backRect_left + i))
                Next


            Else

                ' Same spacing rule along the cutout height; the lines run across the control from
                ' the left margin.
                Dim spacing As Integer = _backHeight / (_max - _min) * _marker_spacing
                If spacing < 1 Then
                    spacing = 1
                End If

                For i = 0 To _backHeight Step spacing
                    Dim y = i + _backRect_top + 1

                    g.DrawLine(New Pen(_markerColor, 1), _margin, y, Me.Width - _margin * 2, y)

                    Console.WriteLine("drawing at " & (_backRect_left + i))
                Next

            End If
        End If

        ' Three overlapping fills give an inset look: a light strip shifted down, a black strip
        ' shifted up-left, then the base colour. Each later fill covers most of the earlier one,
        ' so the order matters.
        Dim _backRect As New Rectangle(_backRect_left + _margin, _backRect_top + _cornerFactor * 2 + _margin, _backWidth - _margin * 2 + _cornerFactor, _backHeight - _margin - _cornerFactor)
        g.FillRectangle(dimwhite, _backRect)


        _backRect = New Rectangle(_margin + _backRect_left - _cornerFactor, _backRect_top + _margin - _cornerFactor, _backWidth - _margin * 2 + _cornerFactor, _backHeight - _margin - _cornerFactor)
        g.FillRectangle(New SolidBrush(Color.Black), _backRect)

        _backRect = New Rectangle(_backRect_left + _margin, _backRect_top + _margin + _cornerFactor, _backWidth - _margin * 2, _backHeight - _margin - _cornerFactor)
        g.FillRectangle(New SolidBrush(_baseColor), _backRect)

        ' For vertical sliders the knob is centred horizontally. Its position along the track
        ' comes from getPos: left offset for horizontal, top offset for vertical.
        _backRect_left = getSliderparam(_knobwidth / 2, (Me.Width / 2 - _knobwidth / 2))
        Dim _kleft As Integer = getSliderparam(CInt(getPos(Me.Width)), _backRect_left)
        Dim _ktop As Integer = getSliderparam(0, CInt(getPos(_backHeight)))


        ' Horizontal knobs are centred over the cutout thickness; vertical knobs are centred on
        ' the value's point on the track.
        Dim _knobRect_top As Single = _backRect_top + _ktop - getSliderparam((Math.Abs(_knobfullheight / 2 - _knobBGHeight / 2)), (_knobfullheight / 2))


        Dim _knobAdjust As Integer = getSliderparam(0, -1)
        ' Thin edge strips around the knob, filled with gradients: white fading on the left and
        ' top, dark rising on the right and bottom, giving a bevel.
        Dim _knobRect As New Rectangle(_kleft + _knobAdjust, _knobRect_top, _cornerFactor, _knobfullheight)
        Dim _knobRect_top_p As New Rectangle(_kleft + (_knobAdjust) + _cornerFactor, _knobRect_top, _knobwidth - _cornerFactor * 2, _cornerFactor)
        Dim _knobRect_rails As New Rectangle((_knobAdjust) + _kleft + _knobwidth - _cornerFactor, _knobRect_top + _cornerFactor, _cornerFactor, _knobfullheight - _cornerFactor)
        Dim _knobRect_bottom_p As New Rectangle((_kleft + (_knobAdjust) + _cornerFactor), _knobRect_top + _knobfullheight - _cornerFactor, _knobwidth - _cornerFactor * 2, _cornerFactor)


        Dim _corners As Integer = 5

        ' Five shadow copies offset 1 to 5 pixels with alpha 150/i (150, 75, 50, 38, 30), drawn
        ' before the body so only the outer edges show.
        For i As Integer = 1 To _corners Step 1
            Dim _dropShadowRect As New Rectangle(_kleft + i, _knobRect_top + i, _knobwidth, _knobheight)
            g.FillRectangle(New SolidBrush(Color.FromArgb(150 / i, Color.Black)), _dropShadowRect)
        Next

        Dim _knobRect2 As New Rectangle(_kleft - 1, _knobRect_top, _knobwidth, _knobheight)
        g.FillRectangle(New SolidBrush(_sliderKnobColor), _knobRect2)


        Dim br = New Drawing2D.LinearGradientBrush(_knobRect, Color.FromArgb(180, Color.White), Color.FromArgb(0, Color.White), Drawing2D.LinearGradientMode.Horizontal)
        Dim br2 As New Drawing2D.LinearGradientBrush(_knobRect_top_p, Color.FromArgb(180, Color.White), Color.FromArgb(0, Color.White), Drawing2D.LinearGradientMode.Vertical)

        Dim br3 As New Drawing2D.LinearGradientBrush(_knobRect_rails, Color.FromArgb(0, brushedMetal1), brushedMetal1, Drawing2D.LinearGradientMode.Horizontal)

        Dim br4 As New Drawing2D.LinearGradientBrush(_knobRect_bottom_p, Color.FromArgb(0, brushedMetal1), brushedMetal1, Drawing2D.LinearGradientMode.Vertical)

        g.FillRectangle(br, _knobRect)
        g.FillRectangle(br3, _knobRect_rails)
        g.FillRectangle(br2, _knobRect_top_p)
        g.FillRectangle(br4, _knobRect_bottom_p)


        If _knobType = KnobTypes.Horizontal Then


            ' Horizontal tick: a light 2-pixel line, then the tick colour one pixel to its left,
            ' leaving a highlight edge.
            _knobRect = New Rectangle(_kleft + _knobwidth / 2 - 1, _knobRect_top + _cornerFactor, _cornerFactor * 2, _knobfullheight - _cornerFactor * 2)
            g.FillRectangle(dimwhite, _knobRect)

            _knobRect = New Rectangle(_kleft + _knobwidth / 2 - 2, _knobRect_top + _cornerFactor, _cornerFactor * 2, _knobfullheight - _cornerFactor * 2)
            g.FillRectangle(dimwhite2, _knobRect)

        Else

            ' Vertical tick: a dark line just above and a light line just below a band TickWidth
            ' high, centred on the knob middle. TickWidth 3 gives a band from middle-1 to
            ' middle+1.
            _knobRect = New Rectangle(_kleft + _cornerFactor, _knobRect_top + _knobheight / 2 - _tickWidth \ 2 - 1, _knobwidth - _cornerFactor * 2, 1)
            g.FillRectangle(gray, _knobRect)
            _knobRect = New Rectangle(_kleft + _cornerFactor, _knobRect_top + _knobheight / 2 + _tickWidth \ 2 + 1, _knobwidth - _cornerFactor * 2, 1)
            g.FillRectangle(dimwhite, _knobRect)

            _knobRect = New Rectangle(_kleft + _cornerFactor, _knobRect_top + _knobheight / 2 - _tickWidth \ 2, _knobwidth - _cornerFactor * 2, _tickWidth)
            g.FillRectangle(dimwhite2, _knobRect)
        End If

        If _drawBorder Then
            g.DrawRectangle(New Pen(ForeColor), New Rectangle(_cornerFactor, toplabel_topoffset + _cornerFactor, Me.Width - _cornerFactor, knobheight - _cornerFactor))
        End If

    End Sub

    ''' <summary>
    '''   Returns rotation angle based on the value of the knob for the radial type
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function getAngle() As Single

        ' Maps the value linearly to -135..+135 degrees across the range: with 0..100, value 0
        ' gives -135, 50 gives 0 and 100 gives +135.
        Dim r As Long = _max - _min
        Dim _rv As Double = (_value - _min) * 100 / r
        Dim an As Double = (270 * _rv / 100) - 135
        Return an

    End Function
    ''' <summary>
    '''   Returns position for slider knob
    ''' </summary>
    ''' <param name="p"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function getPos(ByVal p As Integer) As Single

        ' Horizontal returns the knob's left edge from 0 to p minus the knob width: width 100,
        ' knob 16, value 50 of 0..100 gives 42. Vertical is inverted so the maximum is at the top:
        ' p 40 at value 25 gives 30.
        Dim r As Long = _max - _min
        Dim _rv As Double = Math.Abs(_value - _min) * 100 / r
        Dim knobSize As Integer
        knobSize = getSliderparam(_knobwidth, _knobheight)
        Dim a As Single


        If _knobType = KnobTypes.Horizontal Then
            a = ((p - knobSize) * _rv / 100)
        Else
            a = ((p) * (100 - _rv) / 100)
        End If
        Return a
    End Function
    ''' <summary>
    '''   Stores Mouse1 position on mouse down
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub aKnob_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        ' Screen coordinates let deltas keep working when the pointer moves outside the control
        ' during a drag.
        p.X = Control.MousePosition.X


        p.Y = Control.MousePosition.Y

        ' Cleared at each press; MouseMove sets it when the drag changes the value.
        _dragged = False

        _dragging = True
        Me.Invalidate()


    End Sub

    Private Sub aKnob_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

        _dragging = False
        Me.Invalidate()

    End Sub

    ''' <summary>
    '''  Monitor Mouse movements on the knob
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub aKnob_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove


        If (e.Button = Windows.Forms.MouseButtons.Left) And _dragging Then

            Dim FinishPoint As New Point(Control.MousePosition.X, Control.MousePosition.Y)

            Dim y As Integer = FinishPoint.Y - p.Y
            Dim fromY As Integer = p.Y, toY As Integer = FinishPoint.Y
            ' When the horizontal move is larger, X replaces Y for this step, so sideways drags
            ' also turn the knob. A rightward move then counts like a downward one and decrements.
            ' The stored press point keeps its own Y for the next move.
            If Math.Abs(y) < Math.Abs(FinishPoint.X - p.X) Then
                toY = FinishPoint.X
                fromY = p.X
                y = toY - fromY
            End If
            Dim r As Integer = _max - _min
            Dim _angle As Integer


            ' Fine mode (Ctrl held, or a range under 45): movement builds up until it passes a
            ' pixel threshold of 270/range capped at 30, then steps by exactly one. Range 10 needs
            ' 27 pixels. Otherwise half the pixel delta is the factor, so a 20-pixel move gives 10
            ' steps and a 1-pixel move rounds to 0.
            If (Control.ModifierKeys And Keys.Control) <> 0 Or r < 45 Then
                _angle = IIf(270 / r > 30, 30, 270 / r)
                If Math.Abs(y) < _angle Then
                    Exit Sub
                End If
                y = 1
            Else
                y = CInt(y / 2)
            End If
            Dim _oldvalue As Integer = _value


            ' Increment and Decrement use the absolute factor; the direction comes only from this
            ' comparison. Up, or left when X wins, increments.
            If toY < fromY Then
                Increment(y, RaiseValueChangedEvent:=False)
            Else
                Decrement(y, RaiseValueChangedEvent:=False)

            End If
            p.Y = FinishPoint.Y
            p.X = FinishPoint.X

            ' Any move of the press that changed the value counts. MouseClick reads it to skip its
            ' click step after a drag.
            _dragged = _dragged Or _oldvalue <> _value

            reDraw()


            Me.Invalidate()
            ' Raised for every accepted move, even when the value stayed at a limit.
            RaiseEvent valueChanged(Me, _value)

        End If
    End Sub

    ''' <summary>
    '''   Increment
    ''' </summary>
    ''' <param name="factor"></param>
    ''' <param name="RaiseValueChangedEvent"></param>
    ''' <remarks></remarks>
    Sub Increment(ByVal factor As Integer, Optional ByVal RaiseValueChangedEvent As Boolean = True)
        ' Overshooting _max gives _max, or _min when cyclic. Steps 5 from 98 with max 100 gives
        ' 100, or the minimum if wrapping.
        Dim increm As Integer = _value + _steps * Math.Abs(factor)
        If increm > _max Then
            increm = IIf(_cyclic, _min, _max)

        End If
        _value = increm
        If RaiseValueChangedEvent Then RaiseEvent valueChanged(Me, _value)


    End Sub

    ''' <summary>
    '''   Decrement
    ''' </summary>
    ''' <param name="factor"></param>
    ''' <param name="RaiseValueChangedEvent"></param>
    ''' <remarks></remarks>
    Sub Decrement(ByVal factor As Integer, Optional ByVal RaiseValueChangedEvent As Boolean = True)
        ' Mirror of Increment: undershooting _min gives _min, or _max when cyclic.
        Dim dec As Integer = _value - _steps * Math.Abs(factor)
        If dec < _min Then
            dec = IIf(_cyclic, _max, _min)

        End If

        _value = dec
        If RaiseValueChangedEvent Then RaiseEvent valueChanged(Me, _value)
    End Sub

    ''' <summary>
    '''   Used to Increment /Dcrement Value at Double clicking
    ''' </summary>
    ''' <remarks></remarks>
    Sub Decrement()

        ' Despite its name, this overload raises the value by one step, stopping at _max, and
        ' neither raises valueChanged nor repaints.
        _value = IIf(_value < _max, _value + _steps, _value)
        _value = IIf(_value > _max, _max, _value)


    End Sub

    Private Sub aKnob_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter

    End Sub

    Private Sub aKnob_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        ' Leaving the control ends the drag, so later moves do nothing until the next press.
        _dragging = False


    End Sub
    Private Sub aKnob_KnobStyleChanged() Handles Me.KnobStyleChanged
        bgimage = getKnobBG(_knobStyle)
        fgimage = getKnobTick(_knobTickStyle)
        reDraw()
    End Sub
    Private Sub reDraw()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The whole frame is built off-screen and drawn in one call, and the bitmap is disposed after
    ''' each paint.
    ''' </summary>
    Protected Overrides Sub OnPaint(pe As PaintEventArgs)
        MyBase.OnPaint(pe)


        Using screen As Bitmap = OverlayImgs(bgimage, fgimage, New Point(0, 0))
            pe.Graphics.DrawImage(screen, New Point(0, 0))
        End Using
    End Sub

    ''' <summary>
    ''' Band heights depend on FontHeight, so the layout is recomputed.
    ''' </summary>
    Private Sub aKnob_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FontChanged
        setLayout()
    End Sub


    Private Sub shiftClickReset(sender As Object, e As EventArgs)
        If _resetOnShiftClick Then
            ' Assigns the stored reset value directly, without the range check the Value property
            ' applies.
            _value = _resetValue
            Me.Invalidate()
            RaiseEvent valueChanged(Me, _value)
        End If
        _clicked = False
    End Sub

    ''' <summary>
    ''' Also handles double clicks, so a double click steps the value twice in all. A click that
    ''' follows a drag which changed the value is skipped; otherwise left click adds one step, other
    ''' buttons remove one, and both raise valueChanged.
    ''' </summary>
    Private Sub aKnob_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick, Me.MouseDoubleClick
        If (Control.ModifierKeys And Keys.Shift) <> 0 Then
            shiftClickReset(sender, e)
            Exit Sub
        End If


        If Not _dragged Then
            If Not e.Button = System.Windows.Forms.MouseButtons.Left Then
                Decrement(1)
            Else
                Increment(1)
            End If
        End If
        _dragged = False
    End Sub


    ''' <summary>
    ''' Repaints so the 40% opacity fade in OverlayImgs is applied or removed.
    ''' </summary>
    Private Sub aKnob_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.EnabledChanged
        Me.Invalidate()
    End Sub

End Class
