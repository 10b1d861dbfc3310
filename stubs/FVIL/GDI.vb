' Replacement for the vision library FVIL, which can't be had here: the figures, overlays and the
' display settings that the image view paints, written from the sample's calls. All of it is
' serializable, since the form's .resx carries a CFviDisplay.
Namespace GDI
    Public Enum FigureStyle
        DOT
        PLUS
        CROSS
    End Enum

    '倍率をかけるときの画素座標の基準
    Public Enum ScalingMode
        PIXEL_EDGE
        PIXEL_CENTER
    End Enum

    <Serializable()> _
    Public Class CFviGdiPen
        Public Property Color As Color = Color.Black
    End Class

    <Serializable()> _
    Public MustInherit Class CFviGdiFigure
        Public Property Enable As Boolean = True
        Public ReadOnly Property Pen As New CFviGdiPen

        'toView: 画像座標から画面座標へ
        Friend MustOverride Sub Draw(ByVal g As Graphics, ByVal toView As Func(Of CFviPoint, PointF))
    End Class

    <Serializable()> _
    Public Class CFviGdiPoint
        Inherits CFviGdiFigure

        Private m_point As New CFviPoint
        Public Property Style As FigureStyle
        Public Property Size As Size = New Size(3, 3)

        Public Sub CopyFrom(ByVal point As CFviPoint)
            m_point = New CFviPoint(point.X, point.Y)
        End Sub

        Public Function ToCFviPoint() As CFviPoint
            Return New CFviPoint(m_point.X, m_point.Y)
        End Function

        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal toView As Func(Of CFviPoint, PointF))
            Dim c As PointF = toView(m_point)
            Dim dx As Single = Size.Width / 2.0F, dy As Single = Size.Height / 2.0F
            Using p As New Pen(Pen.Color)
                Select Case Style
                    Case FigureStyle.CROSS
                        g.DrawLine(p, c.X - dx, c.Y - dy, c.X + dx, c.Y + dy)
                        g.DrawLine(p, c.X - dx, c.Y + dy, c.X + dx, c.Y - dy)
                    Case FigureStyle.PLUS
                        g.DrawLine(p, c.X - dx, c.Y, c.X + dx, c.Y)
                        g.DrawLine(p, c.X, c.Y - dy, c.X, c.Y + dy)
                    Case Else
                        g.DrawEllipse(p, c.X - dx, c.Y - dy, 2 * dx, 2 * dy)
                End Select
            End Using
        End Sub
    End Class

    <Serializable()> _
    Public Class CFviGdiPolyline
        Inherits CFviGdiFigure

        Private m_line As New CFviPolyline
        Public Property FillEnable As Boolean
        Public Property FillColor As Color
        Public Property FillAlpha As Integer = 255

        Public Sub CopyFrom(ByVal line As CFviPolyline)
            m_line = New CFviPolyline
            m_line.Points.AddRange(line.Points.Select(Function(p) New CFviPoint(p.X, p.Y)))
        End Sub

        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal toView As Func(Of CFviPoint, PointF))
            Dim points As PointF() = m_line.Points.Select(toView).ToArray()
            If points.Length < 2 Then Return
            If FillEnable Then
                Using b As New SolidBrush(Color.FromArgb(FillAlpha, FillColor))
                    g.FillPolygon(b, points)
                End Using
            End If
            Using p As New Pen(Pen.Color)
                g.DrawLines(p, points)
            End Using
        End Sub
    End Class

    <Serializable()> _
    Public Class CFviGdiCluster
        Inherits CFviGdiFigure

        Public ReadOnly Property Figures As New List(Of CFviGdiFigure)
        Public Property BasePosition As New CFviPoint

        Friend Overrides Sub Draw(ByVal g As Graphics, ByVal toView As Func(Of CFviPoint, PointF))
            For Each figure As CFviGdiFigure In Figures
                If figure.Enable Then figure.Draw(g, toView)
            Next
        End Sub
    End Class

    <Serializable()> _
    Public Class CFviOverlay
        Public ReadOnly Property Figures As New List(Of CFviGdiFigure)
        Public Property Enable As Boolean = True
        Public Property Active As Boolean = True
        Public Property Scaling As Boolean '図形に表示倍率をかける
        Public Property ScalingMode As ScalingMode
    End Class

    <Serializable()> _
    Public Class CFviDisplay
        Public Property Magnification As Double = 1.0
        Public ReadOnly Property Overlays As New List(Of CFviOverlay)
        '濃度プロファイル(Ascope)の表示
        Public ReadOnly Property OverlayAscope As New CFviOverlay With {.Enable = False, .Active = False}
    End Class
End Namespace
