' ===============================================================================
'  A TEXTBOX THAT HOLDS A NUMBER, KEPT WITHIN MinValue .. MaxValue
' ===============================================================================
Friend Class MyTextBox
    Inherits TextBox

    ''' <summary>
    ''' MinValue starts at 0 and MaxValue at 100 unless the designer sets them.
    ''' </summary>
    Public Property MinValue As Double
    Public Property MaxValue As Double = 100
    Public Property ArrowsIncrement As Double = 1
    Public Property BackColor_Over As Color = Color.Moccasin
    Public Property RectangleColor As Color = Color.PowderBlue
    Public Property RectangleStyle As ButtonBorderStyle = ButtonBorderStyle.Solid
    Public Property ShadowColor As Color = Color.LightGray
    Public Property DimFactorGray As Integer
    Public Property Increment As Decimal
    Public Property RoundingStep As Decimal

    Public Property NumericValue As Double
        Get
            Dim v As Double
            ' A failed parse leaves v at 0, so empty text or a lone "-" reads as 0, clamped into
            ' range. With MinValue 1 it reads as 1.
            Double.TryParse(Text, v)
            Return Math.Min(Math.Max(v, MinValue), MaxValue)
        End Get
        Set(ByVal value As Double)
            ' Formatted in the current culture; the caret goes to the end so typing continues
            ' after a programmatic set.
            Text = Math.Min(Math.Max(value, MinValue), MaxValue).ToString()
            SelectionStart = Text.Length
        End Set
    End Property

    Public Property NumericValueInteger As Integer
        Get
            ' CInt rounds half to even: 2.5 gives 2 and 3.5 gives 4.
            Return CInt(NumericValue)
        End Get
        Set(ByVal value As Integer)
            NumericValue = value
        End Set
    End Property

    ' ===============================================================================
    '  TYPING
    ' ===============================================================================
    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        Dim sep As String = Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
        ' Filters single key presses only: "-" and the separator are accepted anywhere, so "4-2"
        ' can be typed and then fails to parse. Control characters pass, so Ctrl+V pastes
        ' unfiltered text, which only OnTextChanged clamps.
        If Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = "-"c OrElse sep.Contains(e.KeyChar)) Then
            e.Handled = True
        End If
        MyBase.OnKeyPress(e)
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        Select Case e.KeyCode
            ' Steps go through NumericValue, so they are clamped: 42 then Up Up Down Up gives 44.
            ' Handled stops the key from being processed further.
            Case Keys.Up : NumericValue += ArrowsIncrement : e.Handled = True
            Case Keys.Down : NumericValue -= ArrowsIncrement : e.Handled = True
        End Select
        MyBase.OnKeyDown(e)
    End Sub

    ' A number out of range is put back in range; setting Text raises TextChanged again.
    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        Dim v As Double
        ' Only a parsable out-of-range number is rewritten. Returning before MyBase hides that
        ' text from TextChanged handlers; the clamped set raises the event again and passes.
        ' "5000" with MaxValue 999 becomes "999", and unparsable text goes through unchanged.
        If Double.TryParse(Text, v) AndAlso (v < MinValue OrElse v > MaxValue) Then
            NumericValue = v
            Return
        End If
        MyBase.OnTextChanged(e)
    End Sub

    ' ===============================================================================
    '  MOUSE OVER COLOUR
    ' ===============================================================================
    Private m_BackColor As Color
    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        ' The colour saved here is what leave restores, so a BackColor set while the pointer is
        ' inside is lost on leave.
        m_BackColor = BackColor
        BackColor = BackColor_Over
        MyBase.OnMouseEnter(e)
    End Sub
    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        BackColor = m_BackColor
        MyBase.OnMouseLeave(e)
    End Sub

    ' ===============================================================================
    '  FRAME AND SHADOW, DRAWN ON THE PARENT SINCE BorderStyle IS None
    ' ===============================================================================
    Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
        ' A handler is added on each new parent, because the frame is painted by the parent,
        ' outside the box's own bounds.
        If Parent IsNot Nothing Then AddHandler Parent.Paint, AddressOf Parent_Paint
        MyBase.OnParentChanged(e)
    End Sub

    Private Sub Parent_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        ' Bounds is in parent coordinates, matching the parent's Graphics. Inflating by 2 puts the
        ' frame 2 px outside the box.
        Dim r As Rectangle = Bounds
        r.Inflate(2, 2)
        Using p As New Pen(ShadowColor, 2)
            ' A 2 px shadow along the bottom and right, just outside the frame.
            e.Graphics.DrawLine(p, r.Left + 2, r.Bottom + 1, r.Right + 1, r.Bottom + 1)
            e.Graphics.DrawLine(p, r.Right + 1, r.Top + 2, r.Right + 1, r.Bottom + 1)
        End Using
        ' Drawn after the shadow so the frame stays on top of it.
        ControlPaint.DrawBorder(e.Graphics, r, RectangleColor, RectangleStyle)
    End Sub
End Class
