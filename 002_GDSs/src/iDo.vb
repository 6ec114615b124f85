''' <summary>
''' Slides a control toward a point and draws styled text straight onto a control's surface. MoveObj
''' stores the control and the destination in shared fields and starts a Windows Forms timer. On
''' each tick, MoveIt steps the control one pixel per axis and disposes the timer on arrival. Every
''' running timer reads the same fields, so each tick moves whatever the latest call stored. iDraw
''' and NiceText draw through a Graphics from CreateGraphics, so the next repaint of the control
''' covers the result. Each NiceText method sets the text rendering, creates its brushes, draws,
''' disposes what it created and returns Nothing.
''' </summary>
Public Class iDo
    ''' <summary>
    ''' The control that each tick moves, set by MoveObj.
    ''' </summary>
    Private Shared MoveIs As Control
    Private Shared MoveAt As Control
    ''' <summary>
    ''' Destination Left and Top that MoveIt steps toward.
    ''' </summary>
    Private Shared MoveLeft As Integer
    Private Shared MoveTop As Integer

    Public Shared Function MoveObj(ByVal MoveWath As Control, ByVal MoveIn As Control, ByVal MoveX As Integer, ByVal MoveY As Integer)
        MoveIs = MoveWath
        MoveAt = MoveIn
        MoveLeft = MoveX
        MoveTop = MoveY
        Dim stepTimer As New Timer
        ' The interval is in milliseconds. Setting Enabled starts ticking at once, and the handler
        ' runs until MoveIt disposes the timer.
        stepTimer.Interval = 1
        stepTimer.Enabled = True
        AddHandler stepTimer.Tick, AddressOf MoveIt
        Return Nothing
    End Function

    Public Shared Sub MoveIt(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Both axes step in the same tick, so the path is diagonal until one axis matches, then
        ' straight. From (10, 10) to (13, 11), the ticks give (11, 11), then (12, 11), then (13,
        ' 11), and the timer is disposed. If the control already sits at the target, the first
        ' tick only disposes the timer.
        If MoveLeft <> MoveIs.Left Then
            If MoveLeft < MoveIs.Left Then
                MoveIs.Left -= 1
            Else
                MoveIs.Left += 1
            End If
        End If
        If MoveTop <> MoveIs.Top Then
            If MoveTop < MoveIs.Top Then
                MoveIs.Top -= 1
            Else
                MoveIs.Top += 1
            End If
        End If
        ' Once the target is reached, the timer that ticked is stopped and released.
        If MoveLeft = MoveIs.Left AndAlso MoveTop = MoveIs.Top Then CType(sender, Timer).Dispose()
    End Sub
End Class

Public Class iDraw
    Public Shared Function Eraser(ByVal EraseWhat As Control, ByVal EraseWith As Color)
        ' Fills the control's whole drawing surface with one color; the control's own paint
        ' restores its normal look.
        Dim g As Graphics = EraseWhat.CreateGraphics()
        g.Clear(EraseWith)
        g.Dispose()
        Return Nothing
    End Function

    Public Class NiceText
        Public Shared Function Normal(ByVal DrawIn As Control, ByVal UseAA As Boolean, ByVal UseFont As Font, ByVal UseColor As Color, ByVal UseText As String, ByVal LocX As Integer, ByVal LocY As Integer)
            Dim g As Graphics = DrawIn.CreateGraphics()
            Dim loc As New PointF(LocX, LocY)
            If UseAA = True Then
                ' AntiAliasGridFit smooths glyph edges while fitting them to the pixel grid;
                ' SystemDefault uses the system's setting.
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
            Else
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
            End If
            Dim sb As New SolidBrush(UseColor)
            g.DrawString(UseText, UseFont, sb, loc)
            sb.Dispose()
            g.Dispose()
            Return Nothing
        End Function

        Public Shared Function Gradient(ByVal DrawIn As Control, ByVal UseAA As Boolean, ByVal UseFont As Font, ByVal TextColor As Color, ByVal GradientColor As Color, ByVal UseText As String, ByVal LocX As Integer, ByVal LocY As Integer, ByVal GraLocX As Integer, ByVal GraLocY As Integer)
            Dim g As Graphics = DrawIn.CreateGraphics()
            Dim loc As New PointF(LocX, LocY)
            If UseAA = True Then
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
            Else
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
            End If
            Dim gradientStart As New PointF(0, 0)
            ' The gradient runs from the control's origin to (GraLocX, GraLocY), not from the text
            ' position, so text placed elsewhere shows a different part of it. Past the end point
            ' the colors repeat, because the brush tiles by default.
            Dim gradientEnd As New PointF(GraLocX, GraLocY)
            Dim lgb As New Drawing2D.LinearGradientBrush(gradientStart, gradientEnd, TextColor, GradientColor)
            g.DrawString(UseText, UseFont, lgb, loc)
            lgb.Dispose()
            g.Dispose()
            Return Nothing
        End Function

        Public Shared Function Block(ByVal DrawIn As Control, ByVal UseAA As Boolean, ByVal UseFont As Font, ByVal UseColor As Color, ByVal BevelColor As Color, ByVal UseText As String, ByVal LocX As Integer, ByVal LocY As Integer, ByVal EffectLevel As Integer)
            Dim g As Graphics = DrawIn.CreateGraphics()
            Dim sbBevel As New SolidBrush(BevelColor)
            Dim sb As New SolidBrush(UseColor)
            If UseAA = True Then
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
            Else
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
            End If
            ' Copies step from (LocX - EffectLevel, LocY + EffectLevel) up to (LocX, LocY). With
            ' 3, they land at offsets (-3, 3), (-2, 2), (-1, 1) and (0, 0). A negative EffectLevel
            ' draws no copies.
            For j As Integer = EffectLevel To 0 Step -1
                g.DrawString(UseText, UseFont, sbBevel, LocX - j, LocY + j)
            Next
            ' Drawn last, the face covers the copy at offset (0, 0), leaving the bevel visible
            ' only below and to the left.
            g.DrawString(UseText, UseFont, sb, LocX, LocY)
            sbBevel.Dispose()
            sb.Dispose()
            g.Dispose()
            Return Nothing
        End Function

        Public Shared Function HatchBrush(ByVal DrawIn As Control, ByVal UseAA As Boolean, ByVal UseFont As Font, ByVal UseColor1 As Color, ByVal UseColor2 As Color, ByVal useText As String, ByVal LocX As Integer, ByVal LocY As Integer, ByVal UseHatch As Drawing2D.HatchStyle)
            Dim g As Graphics = DrawIn.CreateGraphics()
            ' UseColor1 fills the hatch lines and UseColor2 the gaps between them.
            Dim brush As New Drawing2D.HatchBrush(UseHatch, UseColor1, UseColor2)
            If UseAA = True Then
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
            Else
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
            End If
            g.DrawString(useText, UseFont, brush, LocX, LocY)
            brush.Dispose()
            g.Dispose()
            Return Nothing
        End Function

        Public Shared Function Shadow(ByVal DrawIn As Control, ByVal UseAA As Boolean, ByVal UseFont As Font, ByVal UseColor As Color, ByVal ShadowColor As Color, ByVal UseText As String, ByVal LocX As Integer, ByVal LocY As Integer, ByVal EffectLevel As Integer)
            Dim g As Graphics = DrawIn.CreateGraphics()
            Dim sbShadow As New SolidBrush(ShadowColor)
            Dim sb As New SolidBrush(UseColor)
            If UseAA = True Then
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
            Else
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
            End If
            ' The shadow is drawn first, offset down and right by EffectLevel, so the text drawn
            ' after it covers the overlap.
            g.DrawString(UseText, UseFont, sbShadow, LocX + EffectLevel, LocY + EffectLevel)
            g.DrawString(UseText, UseFont, sb, LocX, LocY)
            sbShadow.Dispose()
            sb.Dispose()
            g.Dispose()
            Return Nothing
        End Function

        Public Shared Function Shear(ByVal DrawIn As Control, ByVal UseAA As Boolean, ByVal UseFont As Font, ByVal UseColor As Color, ByVal UseText As String, ByVal LocX As Integer, ByVal LocY As Integer, ByVal EffectLevel As Single)
            Dim g As Graphics = DrawIn.CreateGraphics()
            Dim sb As New SolidBrush(UseColor)
            If UseAA = True Then
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
            Else
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
            End If
            g.TranslateTransform(LocX, LocY)
            ' Getting Transform returns a copy, so the sheared matrix takes effect only once it is
            ' assigned back.
            Dim tempMatrix As Drawing2D.Matrix = g.Transform
            ' The shear is prepended to the translation, so the slant pivots on (LocX, LocY): a
            ' point y pixels below it moves EffectLevel * y to the right.
            tempMatrix.Shear(EffectLevel, 0)
            g.Transform = tempMatrix
            g.DrawString(UseText, UseFont, sb, 0.0F, 0.0F)
            tempMatrix.Dispose()
            sb.Dispose()
            g.Dispose()
            Return Nothing
        End Function

        Public Shared Function Reflect(ByVal DrawIn As Control, ByVal UseAA As Boolean, ByVal UseFont As Font, ByVal UseColor As Color, ByVal ReflectionColor As Color, ByVal UseText As String, ByVal LocX As Integer, ByVal LocY As Integer, ByVal EffectLevel As Integer)
            Dim g As Graphics = DrawIn.CreateGraphics()
            Dim sb As New SolidBrush(UseColor)
            Dim sbReflection As New SolidBrush(ReflectionColor)
            If UseAA = True Then
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAliasGridFit
            Else
                g.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
            End If
            g.TranslateTransform(LocX, LocY)
            ' Ascent and line spacing are in font design units, and their ratio times the pixel
            ' height gives the ascent in pixels. With 1800 and 2400 at height 20, that is 15.
            ' EffectLevel 2 adds 300 to each, giving 2100/2700 * 20, about 15.6.
            Dim cellAscent As Integer = UseFont.FontFamily.GetCellAscent(UseFont.Style) + (EffectLevel * 150)
            Dim lineSpacing As Integer = UseFont.FontFamily.GetLineSpacing(UseFont.Style) + (EffectLevel * 150)
            Dim h As Single = UseFont.GetHeight(g)
            Dim ascent As Single = h * cellAscent / lineSpacing
            Dim gs As Drawing2D.GraphicsState = g.Save()
            ' Inside the flip, y = -ascent puts the baseline of the mirrored text at LocY and its
            ' top ascent pixels below it, so the reflection hangs under the real text.
            g.ScaleTransform(1.0F, -1.0F)
            g.DrawString(UseText, UseFont, sbReflection, 0, -ascent)
            g.Restore(gs)
            ' When the computed ascent matches the real one, this text's baseline sits at LocY.
            ' Line spacing is at least the ascent, so a positive EffectLevel raises or keeps the
            ' computed ascent. That lifts this text, lowers the reflection and opens a gap between
            ' them.
            g.DrawString(UseText, UseFont, sb, 0, -ascent)
            sbReflection.Dispose()
            sb.Dispose()
            g.Dispose()
            Return Nothing
        End Function
    End Class
End Class
