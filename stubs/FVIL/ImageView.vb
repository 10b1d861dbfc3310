' Replacement for the vision library FVIL, which can't be had here: the image view control, written
' from the sample's calls.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace Forms
    Public Class CFviImageView
        Inherits Control

        Public Property Image As Data.CFviImage
        Public Property Display As New GDI.CFviDisplay

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.DimGray
        End Sub

        Public Function GetOverlayActive(ByVal index As Integer) As Boolean
            Return Display.Overlays(index).Active
        End Function

        Public Sub SetOverlayActive(ByVal index As Integer, ByVal active As Boolean)
            Display.Overlays(index).Active = active
        End Sub

        '画像全体が収まる倍率にする
        Public Sub FitImageSize()
            If DM.CFviDM.CheckValidity(Image) <> 0 Then Return
            Display.Magnification = Math.Min(ClientSize.Width / Image.Bitmap.Width, ClientSize.Height / Image.Bitmap.Height)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim mag As Double = Display.Magnification
            Dim hasImage As Boolean = (DM.CFviDM.CheckValidity(Image) = 0)
            If hasImage Then
                g.InterpolationMode = InterpolationMode.NearestNeighbor
                g.PixelOffsetMode = PixelOffsetMode.Half
                g.DrawImage(Image.Bitmap, 0.0F, 0.0F, CSng(Image.Bitmap.Width * mag), CSng(Image.Bitmap.Height * mag))
                g.PixelOffsetMode = PixelOffsetMode.Default
            End If
            For Each overlay As GDI.CFviOverlay In Display.Overlays
                If Not (overlay.Enable AndAlso overlay.Active) Then Continue For
                Dim scale As Double = If(overlay.Scaling, mag, 1.0)
                Dim shift As Double = If(overlay.Scaling AndAlso overlay.ScalingMode = GDI.ScalingMode.PIXEL_CENTER, 0.5, 0.0)
                For Each figure As GDI.CFviGdiFigure In overlay.Figures
                    If figure.Enable Then
                        figure.Draw(g, Function(p) New PointF(CSng((p.X + shift) * scale), CSng((p.Y + shift) * scale)))
                    End If
                Next
            Next
            '画像中央の行の濃度: 0 が画像の下端、255 が上端
            If hasImage AndAlso Display.OverlayAscope.Enable AndAlso Display.OverlayAscope.Active Then
                Dim grey As Byte(,) = Image.GreyLevels()
                Dim w As Integer = grey.GetLength(0), h As Integer = grey.GetLength(1)
                Dim profile(w - 1) As PointF
                For x As Integer = 0 To w - 1
                    profile(x) = New PointF(CSng((x + 0.5) * mag), CSng(h * (1 - grey(x, h \ 2) / 255.0) * mag))
                Next
                If w > 1 Then g.DrawLines(Pens.Lime, profile)
            End If
        End Sub
    End Class
End Namespace
