Imports System.Drawing.Drawing2D

' ===============================================================================
'  GRADIENT COLOURS AND THEIR POSITIONS (0 to 1)
' ===============================================================================
Friend Class cBlendItems
    ''' <summary>
    ''' Parallel arrays: iColor(i) is drawn at position iPoint(i). ColorBlend needs both of the same
    ''' length, with the first position 0 and the last 1.
    ''' </summary>
    Public iColor As Color()
    Public iPoint As Single()
End Class

' ===============================================================================
'  DESIGNER VALUES (nothing draws with them)
' ===============================================================================
Friend Class DesignerRectTracker
    Public IsActive As Boolean
    Public TrackerRectangle As RectangleF
End Class

' ===============================================================================
'  A BUTTON THAT PAINTS ITS OWN GRADIENT FACE
' ===============================================================================
Friend Class MyButton
    Inherits Button

    Friend Enum eFillType
        LinearVertical
        GradientPath
    End Enum
    Friend Enum eShape
        Rectangle
    End Enum

    ''' <summary>
    ''' RoundedPath reads the four named corners and doubles each into an arc diameter.
    ''' </summary>
    Friend Class cCorners
        Public All, LowerLeft, LowerRight, UpperLeft, UpperRight As Short
    End Class
    Friend Class cFocalPoints
        ''' <summary>
        ''' Fractions of the width and height: 0.5, 0.5 puts the path-gradient centre in the middle
        ''' of the button.
        ''' </summary>
        Public CenterPtX As Single = 0.5!
        Public CenterPtY As Single = 0.5!
        Public FocusPtX, FocusPtY As Single
    End Class

    ''' <summary>
    ''' Raised after the base Click and after the toggle, so handlers see Checked already changed.
    ''' </summary>
    Public Event ClickButtonArea(ByVal Sender As Object, ByVal e As EventArgs)

    Public Property BorderShow As Boolean
    Public Property CheckButton As Boolean
    Public Property ColorFillBlend As New cBlendItems
    Public Property ColorFillBlendChecked As New cBlendItems
    Public Property FillType As eFillType
    Public Property FillTypeChecked As eFillType
    Public Property DimFactorOver As Integer
    Public Property SideImage As Image
    Public Property SideImageAlign As ContentAlignment
    Public Property SideImageSize As Size
    Public Property TextMargin As Padding
    Public Property TextShadow As Color = Color.Transparent
    Public ReadOnly Property Corners As New cCorners
    Public ReadOnly Property FocalPoints As New cFocalPoints
    Public ReadOnly Property FocalPointsChecked As New cFocalPoints
    Public Property CenterPtTracker As DesignerRectTracker
    Public Property FocusPtTracker As DesignerRectTracker
    Public Property ColorFillSolid As Color
    Public Property ColorFillSolidChecked As Color
    Public Property ImageSize As Size
    Public Property Shape As eShape

    Private m_Checked As Boolean
    Public Property Checked As Boolean
        Get
            Return m_Checked
        End Get
        Set(ByVal value As Boolean)
            ' Repainting here makes the face switch between the normal and the checked blend as
            ' soon as the value is set, from a click or from code.
            m_Checked = value
            Invalidate()
        End Set
    End Property

    Private m_Over As Boolean
    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        ' OnPaint reads m_Over to choose the lightened colours; Invalidate makes the change show
        ' at once.
        m_Over = True
        Invalidate()
        MyBase.OnMouseEnter(e)
    End Sub
    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        m_Over = False
        Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        ' Toggles before MyBase.OnClick, so Click handlers and ClickButtonArea both see the new
        ' state; each click gives exactly one toggle and one ClickButtonArea.
        If CheckButton Then Checked = Not Checked
        MyBase.OnClick(e)
        RaiseEvent ClickButtonArea(Me, e)
    End Sub

    ' ===============================================================================
    '  PAINT
    ' ===============================================================================
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias
        g.Clear(BackColor)
        ' Width - 1 and Height - 1 keep the right and bottom edges of the border inside the
        ' control.
        Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
        Using path As GraphicsPath = RoundedPath(r)
            Dim items As cBlendItems = If(Checked, ColorFillBlendChecked, ColorFillBlend)
            Dim fp As cFocalPoints = If(Checked, FocalPointsChecked, FocalPoints)
            Dim blend As New ColorBlend With {.Positions = items.iPoint, .Colors = items.iColor}
            ' Only the colours change, the positions stay. With DimFactorOver 20, (100, 0, 200)
            ' becomes (100 + 155 * 20 \ 100, 0 + 51, 200 + 11) = (131, 51, 211). A factor above
            ' 100 pushes channels past 255, which FromArgb rejects.
            If m_Over Then blend.Colors = Array.ConvertAll(items.iColor, Function(c) Lighten(c, DimFactorOver))
            If If(Checked, FillTypeChecked, FillType) = eFillType.GradientPath Then
                Using b As New PathGradientBrush(path)
                    ' The centre is computed in the same pixel coordinates as the path, from the
                    ' fractions of the state in use.
                    b.CenterPoint = New PointF(r.Width * fp.CenterPtX, r.Height * fp.CenterPtY)
                    ' A path gradient runs from the edge (0) to the centre (1)
                    Dim inner As New ColorBlend With {.Positions = Array.ConvertAll(blend.Positions, Function(p) 1 - p),
                                                      .Colors = CType(blend.Colors.Clone(), Color())}
                    ' Positions are mirrored by 1 - p, then reversed to rise again: (0, 0.3, 1)
                    ' becomes (1, 0.7, 0), then (0, 0.7, 1), with colours (c0, c1, c2) reversed to
                    ' (c2, c1, c0). The first colour thus lands at the centre and the last at the
                    ' edge. Colours are cloned because reversing in place would reorder the
                    ' button's own iColor array.
                    Array.Reverse(inner.Positions)
                    Array.Reverse(inner.Colors)
                    b.InterpolationColors = inner
                    g.FillPath(b, path)
                End Using
            Else
                ' Vertical mode puts blend position 0 on the top edge and 1 on the bottom.
                Using b As New LinearGradientBrush(r, Color.White, Color.Black, LinearGradientMode.Vertical)
                    b.InterpolationColors = blend
                    g.FillPath(b, path)
                End Using
            End If
            ' Drawn after the fill so the border line stays on top of it.
            If BorderShow Then g.DrawPath(Pens.DimGray, path)
        End Using

        If SideImage IsNot Nothing Then
            ' The image is placed within the whole client area, not the text margin, so text and
            ' image can overlap.
            g.DrawImage(SideImage, AlignedRect(SideImageSize, ClientRectangle, SideImageAlign))
        End If

        Dim tr As New RectangleF(TextMargin.Left, TextMargin.Top,
                                 Width - TextMargin.Horizontal, Height - TextMargin.Vertical)
        ' Near, Center and Far are 0, 1 and 2, so the column and row indexes map straight onto
        ' StringAlignment.
        Using sf As New StringFormat With {.Alignment = CType(AlignCol(TextAlign), StringAlignment),
                                           .LineAlignment = CType(AlignRow(TextAlign), StringAlignment)}
            ' The default Transparent has alpha 0, so no shadow is drawn. Otherwise the shadow
            ' goes one pixel down and right, and is drawn first so the text covers it.
            If TextShadow.A > 0 Then
                Using b As New SolidBrush(TextShadow)
                    g.DrawString(Text, Font, b, New RectangleF(tr.X + 1, tr.Y + 1, tr.Width, tr.Height), sf)
                End Using
            End If
            Using b As New SolidBrush(ForeColor)
                g.DrawString(Text, Font, b, tr, sf)
            End Using
        End Using
    End Sub

    Private Function RoundedPath(ByVal r As Rectangle) As GraphicsPath
        Dim p As New GraphicsPath
        ' A radius is doubled into the arc's bounding box: UpperLeft 5 gives a 10 by 10 box in the
        ' top-left corner.
        Dim ul As Integer = Corners.UpperLeft * 2, ur As Integer = Corners.UpperRight * 2
        Dim lr As Integer = Corners.LowerRight * 2, ll As Integer = Corners.LowerLeft * 2
        ' The zero-length line keeps a square corner as a point of the figure, so the next segment
        ' joins there. Each arc sweeps 90 degrees clockwise from where the previous side ends.
        If ul > 0 Then p.AddArc(r.Left, r.Top, ul, ul, 180, 90) Else p.AddLine(r.Left, r.Top, r.Left, r.Top)
        If ur > 0 Then p.AddArc(r.Right - ur, r.Top, ur, ur, 270, 90) Else p.AddLine(r.Right, r.Top, r.Right, r.Top)
        If lr > 0 Then p.AddArc(r.Right - lr, r.Bottom - lr, lr, lr, 0, 90) Else p.AddLine(r.Right, r.Bottom, r.Right, r.Bottom)
        If ll > 0 Then p.AddArc(r.Left, r.Bottom - ll, ll, ll, 90, 90) Else p.AddLine(r.Left, r.Bottom, r.Left, r.Bottom)
        ' Joins the bottom-left corner back to the top-left, giving the left side.
        p.CloseFigure()
        Return p
    End Function

    Private Shared Function Lighten(ByVal c As Color, ByVal percent As Integer) As Color
        Return Color.FromArgb(c.A, c.R + (255 - c.R) * percent \ 100,
                              c.G + (255 - c.G) * percent \ 100, c.B + (255 - c.B) * percent \ 100)
    End Function

    ' ContentAlignment values are powers of two: 1, 2, 4 (top), 16, 32, 64 (middle), 256, 512, 1024 (bottom)
    Private Shared Function AlignCol(ByVal align As ContentAlignment) As Integer
        ' Log base 2 gives the bit index: MiddleCenter 32 is bit 5, giving column 1 and row 1.
        ' BottomRight 1024 is bit 10, giving column 2 and row 2. Index 3 never occurs, since 8,
        ' 128 and 2048 are not alignments.
        Return CInt(Math.Log(align, 2)) Mod 4
    End Function
    Private Shared Function AlignRow(ByVal align As ContentAlignment) As Integer
        Return CInt(Math.Log(align, 2)) \ 4
    End Function

    Private Shared Function AlignedRect(ByVal s As Size, ByVal area As Rectangle, ByVal align As ContentAlignment) As Rectangle
        ' The offset is the free space times column or row over 2: 0 is flush, 1 is half the gap,
        ' 2 is the whole gap. An area 100 wide with an image 20 wide at column 1 gives 80 * 1 \ 2
        ' = 40. An image larger than the area gives a negative offset.
        Return New Rectangle(area.Left + (area.Width - s.Width) * AlignCol(align) \ 2,
                             area.Top + (area.Height - s.Height) * AlignRow(align) \ 2, s.Width, s.Height)
    End Function
End Class
