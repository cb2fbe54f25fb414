' Stand-in for the vision library that GS2 imports (FVIL): the real library can't be had here.
' Library basics: set-up and licence answer, errors, the time counter and shared enums.
Namespace FVIL

    Public Enum ErrorCode
        SUCCESS = 0
        ERR_APEX_IMAGE_NOT_SUPPORT
        ERR_APEX_NOT_SUPPORT
        ERR_FILE_NOT_FOUND
        ERR_FILE_FORMAT
        ERR_INVALID_PARAM
        ERR_IMAGE_EMPTY
        ERR_PATTERN_SIZE
        ERR_DEVICE_CLOSED
    End Enum

    Public Enum PixelMode
        PIXELMODE_8U
        PIXELMODE_8UC3
        Compatible
        PIXEL_INPUT
    End Enum

    Public NotInheritable Class _SetUp
        Public Shared Sub InitVisionLibrary()
        End Sub

        ''' <summary>This machine has no licence key, so the answer is always no.</summary>
        Public Shared Function IsLicensed() As Boolean
            Return False
        End Function
    End Class

    Public Class CFviException
        Inherits Exception

        Public ReadOnly Property ErrorCode As ErrorCode
        Public ReadOnly Property [Function] As String

        Public Sub New(code As ErrorCode, func As String)
            MyBase.New(String.Format("{0} in {1}", code, func))
            ErrorCode = code
            [Function] = func
        End Sub

        ''' <summary>Reports a file that can't be read or written as the library's own error.</summary>
        Friend Shared Function FromIO(ex As Exception, func As String) As CFviException
            If TypeOf ex Is CFviException Then Return DirectCast(ex, CFviException)
            Dim missing As Boolean = TypeOf ex Is IO.FileNotFoundException OrElse TypeOf ex Is IO.DirectoryNotFoundException
            Return New CFviException(If(missing, ErrorCode.ERR_FILE_NOT_FOUND, ErrorCode.ERR_FILE_FORMAT), func)
        End Function
    End Class

    Public Class CFviTimeCounter
        Private ReadOnly m_watch As New Diagnostics.Stopwatch

        Public Sub Start()
            m_watch.Restart()
        End Sub

        ''' <summary>Milliseconds since Start.</summary>
        Public Function [Stop]() As Double
            m_watch.Stop()
            Return m_watch.Elapsed.TotalMilliseconds
        End Function
    End Class

    ''' <summary>Settings that most library objects carry; they only keep their value.</summary>
    Public MustInherit Class CFviObject
        Public Property AllocateOption As Short
        Public Property DenyDisposeBody As Boolean
        Public Property ErrorCode As ErrorCode
    End Class

End Namespace
