' Replacement for the vision library FVIL, which can't be had here: the Data Matrix parser, which
' decodes through ZXing.Net, written from the sample's calls.
Imports ZXing

Namespace DM
    Public Enum ColorType
        COLOR_BLACK
        COLOR_WHITE
    End Enum

    Public Class CFviDMParam
        Public Property SlantAllowance As Integer = 15
        Public Property SizeMin As Integer = 8
        Public Property SizeMax As Integer = 144
        Public Property CellWidthMin As Integer = 3
        Public Property CellWidthMax As Integer = 48
        Public Property MinVar As Integer = 100
        Public Property ColorType As ColorType = DM.ColorType.COLOR_BLACK
    End Class

    Public Class CFviDMResult
        Friend ReadOnly Texts As New List(Of String)
        Friend ReadOnly Corners As New List(Of CFviPoint())

        Public ReadOnly Property Handle As CFviDMResult
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property DecodedIndexes As List(Of Integer)
            Get
                Return Enumerable.Range(0, Texts.Count).ToList()
            End Get
        End Property
    End Class

    '結果の1シンボル: Handle の Index 番目
    Public Class CFviDMData
        Public Property Handle As CFviDMResult
        Public Property Index As Integer

        Public ReadOnly Property Text As String
            Get
                Return Handle.Texts(Index)
            End Get
        End Property

        'コーナー4点の平均
        Public ReadOnly Property Center As CFviPoint
            Get
                Dim corners As CFviPoint() = Handle.Corners(Index)
                Return New CFviPoint(corners.Average(Function(p) p.X), corners.Average(Function(p) p.Y))
            End Get
        End Property

        '閉じた折れ線 (左上, 左下, 右下, 右上, 左上)
        Public Function GetCornerAsCFviPolyline() As CFviPolyline
            Dim line As New CFviPolyline
            line.Points.AddRange(Handle.Corners(Index))
            line.Points.Add(Handle.Corners(Index)(0))
            Return line
        End Function
    End Class

    Public Class CFviDM
        Private Const Cell As Integer = 4 '領域分けの升目(画素)

        Public ReadOnly Property SrcImages As Data.CFviImage() = New Data.CFviImage(0) {}
        Public ReadOnly Property Param As New CFviDMParam
        Public ReadOnly Property Result As New CFviDMResult

        '画像がないとき 0 以外
        Public Shared Function CheckValidity(ByVal image As Data.CFviImage) As Integer
            If image Is Nothing OrElse image.Bitmap Is Nothing Then
                Return FviError.InvalidImage
            End If
            Return 0
        End Function

        'シンボルごとの領域に分けて、それぞれを復号する
        Public Sub Execute()
            If CheckValidity(SrcImages(0)) <> 0 Then
                Throw New CFviException(FviError.InvalidImage, "Execute")
            End If
            Result.Texts.Clear()
            Result.Corners.Clear()
            Dim grey As Byte(,) = SrcImages(0).GreyLevels()
            Dim w As Integer = grey.GetLength(0), h As Integer = grey.GetLength(1)
            Dim threshold As Integer = (CInt(grey.Cast(Of Byte).Min()) + grey.Cast(Of Byte).Max()) \ 2
            Dim black As Boolean = (Param.ColorType = ColorType.COLOR_BLACK)
            'シンボルの色を黒にした濃度 (ZXing は明るい背景に暗いシンボルを読む)
            Dim lum(w * h - 1) As Byte
            Dim ink((w - 1) \ Cell, (h - 1) \ Cell) As Boolean
            For y As Integer = 0 To h - 1
                For x As Integer = 0 To w - 1
                    lum(y * w + x) = If(black, grey(x, y), CByte(255 - grey(x, y)))
                    If If(black, grey(x, y) < threshold, grey(x, y) > threshold) Then ink(x \ Cell, y \ Cell) = True
                Next
            Next
            Dim source As New RGBLuminanceSource(lum, w, h, RGBLuminanceSource.BitmapFormat.Gray8)
            Dim reader As New BarcodeReaderGeneric()
            reader.Options.PossibleFormats = New List(Of BarcodeFormat) From {BarcodeFormat.DATA_MATRIX}
            reader.Options.TryHarder = True
            Dim regions As List(Of Rectangle) = InkRegions(ink)
            For Each region As Rectangle In regions
                '他の領域に含まれる領域(シンボル内の島)は飛ばす
                If regions.Exists(Function(other) other <> region AndAlso other.Contains(region)) Then Continue For
                Dim area As Rectangle = Rectangle.Inflate(region, 2 * Cell, 2 * Cell)
                area.Intersect(New Rectangle(0, 0, w, h))
                Dim found As ZXing.Result = reader.Decode(source.crop(area.X, area.Y, area.Width, area.Height))
                If found IsNot Nothing Then
                    Result.Texts.Add(found.Text)
                    Result.Corners.Add(found.ResultPoints.Select(Function(p) New CFviPoint(p.X + area.X, p.Y + area.Y)).ToArray())
                End If
            Next
        End Sub

        '8近傍でつながるシンボル色の升目の外接矩形(画素)
        Private Shared Function InkRegions(ByVal ink As Boolean(,)) As List(Of Rectangle)
            Dim cw As Integer = ink.GetLength(0), ch As Integer = ink.GetLength(1)
            Dim seen(cw - 1, ch - 1) As Boolean
            Dim regions As New List(Of Rectangle)
            For cy As Integer = 0 To ch - 1
                For cx As Integer = 0 To cw - 1
                    If Not ink(cx, cy) OrElse seen(cx, cy) Then Continue For
                    Dim x0 As Integer = cx, x1 As Integer = cx, y0 As Integer = cy, y1 As Integer = cy
                    Dim todo As New Stack(Of Point)
                    todo.Push(New Point(cx, cy))
                    seen(cx, cy) = True
                    While todo.Count > 0
                        Dim c As Point = todo.Pop()
                        x0 = Math.Min(x0, c.X) : x1 = Math.Max(x1, c.X)
                        y0 = Math.Min(y0, c.Y) : y1 = Math.Max(y1, c.Y)
                        For ny As Integer = Math.Max(c.Y - 1, 0) To Math.Min(c.Y + 1, ch - 1)
                            For nx As Integer = Math.Max(c.X - 1, 0) To Math.Min(c.X + 1, cw - 1)
                                If ink(nx, ny) AndAlso Not seen(nx, ny) Then
                                    seen(nx, ny) = True
                                    todo.Push(New Point(nx, ny))
                                End If
                            Next
                        Next
                    End While
                    regions.Add(New Rectangle(x0 * Cell, y0 * Cell, (x1 - x0 + 1) * Cell, (y1 - y0 + 1) * Cell))
                Next
            Next
            Return regions
        End Function
    End Class
End Namespace
