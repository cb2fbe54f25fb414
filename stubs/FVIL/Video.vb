' Stand-in for the vision library that GS2 imports (FVIL.Video): the real library and the capture
' boards it drives can't be had here. Every device type delivers the picture that its settings
' file names; FILEREAD reads that file for real.
Imports FVIL.Data

Namespace FVIL.Video

    Public Enum DeviceType
        FILEREAD
        SMOOTH7
        ULTRA8
        IGT4K
        ULTRA8E
        SMOOTH7E
        FHC3312
        FHC3313
        JAI
        AVT
        PLEORA
        AVIRAW
    End Enum

    Public NotInheritable Class [Function]

        ''' <summary>
        ''' Opens the device that a settings file describes:
        ''' [Video] DeviceType=, File= (relative to the file's folder), Trigger=, ExposureTime=.
        ''' </summary>
        Public Shared Function CreateInstance(iniPath As String) As CFviVideo
            Dim keys As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Try
                For Each line As String In IO.File.ReadAllLines(iniPath)
                    Dim text As String = line.Split(";"c)(0)
                    Dim eq As Integer = text.IndexOf("="c)
                    If eq > 0 Then keys(text.Substring(0, eq).Trim()) = text.Substring(eq + 1).Trim()
                Next
            Catch ex As Exception
                Throw CFviException.FromIO(ex, "CreateInstance")
            End Try

            Dim trigger As Integer = 0
            Dim exposure As UInteger = 1000
            If Not keys.ContainsKey("DeviceType") OrElse Not [Enum].IsDefined(GetType(DeviceType), keys("DeviceType")) OrElse
               Not keys.ContainsKey("File") OrElse
               (keys.ContainsKey("Trigger") AndAlso Not Integer.TryParse(keys("Trigger"), trigger)) OrElse
               (keys.ContainsKey("ExposureTime") AndAlso Not UInteger.TryParse(keys("ExposureTime"), exposure)) Then
                Throw New CFviException(ErrorCode.ERR_INVALID_PARAM, "CreateInstance")
            End If
            Dim type As DeviceType = DirectCast([Enum].Parse(GetType(DeviceType), keys("DeviceType")), DeviceType)

            Dim video As CFviVideo
            Select Case type
                Case DeviceType.FHC3312
                    video = New CFviVideoFHC3312
                Case DeviceType.FHC3313
                    video = New CFviVideoFHC3313
                Case Else
                    video = New CFviVideo
            End Select
            video.m_type = type
            video.m_file = IO.Path.Combine(IO.Path.GetDirectoryName(IO.Path.GetFullPath(iniPath)), keys("File"))
            video.Trigger = trigger
            video.ExposureTime = exposure
            ' The picture is read once here, so a missing one is reported on opening.
            video.GrabImageSync(video.m_frame)
            Return video
        End Function
    End Class

    Public Class CFviVideo
        Inherits CFviObject

        Friend m_type As DeviceType
        Friend m_file As String
        Friend ReadOnly m_frame As New CFviImage
        Private m_closed As Boolean

        Public ReadOnly Property DeviceType As DeviceType
            Get
                Return m_type
            End Get
        End Property

        ''' <summary>0 normal, 1 internal, 2 external.</summary>
        Public Property Trigger As Integer
        ''' <summary>Microseconds.</summary>
        Public Property ExposureTime As UInteger

        ''' <summary>Gives the image the frame size, 8-bit grey.</summary>
        Public Sub ChangeImageSize(image As CFviImage)
            image.Allocate(m_frame.m_width, m_frame.m_height, 1)
        End Sub

        Public Sub GrabImageSync(image As CFviImage)
            If m_closed Then Throw New CFviException(ErrorCode.ERR_DEVICE_CLOSED, "GrabImageSync")
            File.Function.LoadImageFile(m_file, image, PixelMode.PIXELMODE_8U)
        End Sub

        Public Sub Close()
            m_closed = True
        End Sub
    End Class

    Public Class CFviContinuousGrab
        Private ReadOnly m_video As CFviVideo
        Private m_image As CFviImage

        Friend Sub New(video As CFviVideo)
            m_video = video
        End Sub

        ''' <summary>The image that the following grabs fill.</summary>
        Public Sub MemoryLock(image As CFviImage)
            m_image = image
        End Sub

        Public Sub GrabSync(count As Integer)
            If m_image Is Nothing Then Throw New CFviException(ErrorCode.ERR_IMAGE_EMPTY, "GrabSync")
            For i As Integer = 1 To count
                m_video.GrabImageSync(m_image)
            Next
        End Sub
    End Class

    Public Class CFviContinuousGrabFHC3312
        Inherits CFviContinuousGrab

        Friend Sub New(video As CFviVideo)
            MyBase.New(video)
        End Sub
    End Class

    Public Class CFviContinuousGrabFHC3313
        Inherits CFviContinuousGrab

        Friend Sub New(video As CFviVideo)
            MyBase.New(video)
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

End Namespace
