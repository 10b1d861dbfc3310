' Stand-in for the cameras behind FVIL.Video: these machines have none. A camera is an INI file
' that names its device type, its trigger mode, its exposure and the picture that each grab returns.
Namespace Video
    Public Enum DeviceType
        DEVICE_FHC3312
        DEVICE_FHC3612
        DEVICE_FHL3412
        DEVICE_FHL5412
        DEVICE_FHL6412
        DEVICE_FVL5412
        DEVICE_FHC3312_CONT
        DEVICE_FHC3313_CONT
    End Enum

    Public Class [Function]
        'INI の例: DeviceType=DEVICE_FHL5412 / ImageFile=camera.png (INI からの相対パス) / Trigger=0 / ExposureTime=2000
        Public Shared Function CreateInstance(ByVal iniPath As String) As CFviVideo
            Dim values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Try
                For Each line As String In IO.File.ReadAllLines(iniPath)
                    Dim pos As Integer = line.IndexOf("="c)
                    If pos > 0 Then values(line.Substring(0, pos).Trim()) = line.Substring(pos + 1).Trim()
                Next
            Catch ex As Exception
                Throw New CFviException(FviError.FileOpen, "CreateInstance")
            End Try
            Dim video As CFviVideo
            Try
                Dim type As DeviceType = CType([Enum].GetNames(GetType(DeviceType)).ToList().IndexOf(values("DeviceType")), DeviceType)
                If type < 0 Then Throw New ArgumentException(values("DeviceType"))
                Select Case type
                    Case DeviceType.DEVICE_FHC3312, DeviceType.DEVICE_FHC3312_CONT
                        video = New CFviVideoFHC3312()
                    Case DeviceType.DEVICE_FHC3313_CONT
                        video = New CFviVideoFHC3313()
                    Case Else
                        video = New CFviVideo()
                End Select
                video.DeviceType = type
                video.Trigger = UInt32.Parse(values("Trigger"))
                video.ExposureTime = UInt32.Parse(values("ExposureTime"))
                video.m_picturePath = IO.Path.Combine(IO.Path.GetDirectoryName(IO.Path.GetFullPath(iniPath)), values("ImageFile"))
            Catch ex As Exception
                Throw New CFviException(FviError.InvalidParameter, "CreateInstance")
            End Try
            Return video
        End Function
    End Class

    Public Class CFviVideo
        Friend m_picturePath As String
        Private m_opened As Boolean = True

        Public Property DeviceType As DeviceType
        Public Property Trigger As UInt32
        Public Property ExposureTime As UInt32
        Public Property ErrorCode As FviError

        '画像をフレームの大きさにする
        Public Sub ChangeImageSize(ByVal image As Data.CFviImage)
            Dim frame As New Data.CFviImage
            Grab(frame, "ChangeImageSize")
            image.Bitmap = New Bitmap(frame.Bitmap.Width, frame.Bitmap.Height)
        End Sub

        Public Sub GrabImageSync(ByVal image As Data.CFviImage)
            Grab(image, "GrabImageSync")
        End Sub

        Public Sub Close()
            m_opened = False
        End Sub

        Private Sub Grab(ByVal image As Data.CFviImage, ByVal func As String)
            ErrorCode = 0
            If Not m_opened Then
                ErrorCode = FviError.DeviceClosed
            Else
                Try
                    image.ReadFrom(m_picturePath)
                Catch ex As Exception
                    ErrorCode = FviError.FileOpen
                End Try
            End If
            If ErrorCode <> 0 Then Throw New CFviException(ErrorCode, func)
        End Sub
    End Class

    Public Class CFviVideoFHC3312
        Inherits CFviVideo

        Public ReadOnly Property ContinuousGrab As New CFviContinuousGrabFHC3312(Me)
    End Class

    Public Class CFviVideoFHC3313
        Inherits CFviVideo

        Public ReadOnly Property ContinuousGrab As New CFviContinuousGrabFHC3313(Me)
    End Class

    Public Class CFviContinuousGrab
        Private ReadOnly m_video As CFviVideo
        Private m_image As Data.CFviImage

        Friend Sub New(ByVal video As CFviVideo)
            m_video = video
        End Sub

        '取り込み先の画像
        Public Sub MemoryLock(ByVal image As Data.CFviImage)
            m_image = image
        End Sub

        Public Sub GrabSync(ByVal count As Integer)
            For i As Integer = 1 To count
                m_video.GrabImageSync(m_image)
            Next
        End Sub
    End Class

    Public Class CFviContinuousGrabFHC3312
        Inherits CFviContinuousGrab

        Friend Sub New(ByVal video As CFviVideo)
            MyBase.New(video)
        End Sub
    End Class

    Public Class CFviContinuousGrabFHC3313
        Inherits CFviContinuousGrab

        Friend Sub New(ByVal video As CFviVideo)
            MyBase.New(video)
        End Sub
    End Class
End Namespace
