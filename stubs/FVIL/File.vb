' Stand-in for the vision library that GS2 imports (FVIL.File): the real library can't be had here.
' Image files through System.Drawing, raw pixel bytes and the stand-in's own pattern files.
Imports System.Drawing.Imaging
Imports FVIL.Data

Namespace FVIL.File

    Public NotInheritable Class [Function]

        Private Shared ReadOnly Formats As New Dictionary(Of String, ImageFormat) From {
            {".bmp", ImageFormat.Bmp}, {".dib", ImageFormat.Bmp}, {".png", ImageFormat.Png},
            {".jpg", ImageFormat.Jpeg}, {".jpeg", ImageFormat.Jpeg}, {".tif", ImageFormat.Tiff}, {".tiff", ImageFormat.Tiff}}

        ''' <summary>Reads a picture into the image as 8-bit grey (PIXELMODE_8U) or 8-bit colour.</summary>
        Public Shared Sub LoadImageFile(path As String, image As CFviImage, mode As PixelMode)
            Try
                Using stream As New IO.MemoryStream(IO.File.ReadAllBytes(path)), bmp As New Bitmap(stream)
                    image.FromBitmap(bmp, If(mode = PixelMode.PIXELMODE_8U, 1, 3))
                End Using
            Catch ex As Exception
                Throw CFviException.FromIO(ex, "LoadImageFile")
            End Try
        End Sub

        ''' <summary>Writes the image in the format of the file name's extension.</summary>
        Public Shared Sub SaveImageFile(path As String, image As CFviImage)
            Dim ext As String = IO.Path.GetExtension(path).ToLowerInvariant()
            If ext = ".pat" Then
                If Not TypeOf image Is CFviPattern Then Throw New CFviException(ErrorCode.ERR_APEX_IMAGE_NOT_SUPPORT, "SaveImageFile")
                DirectCast(image, CFviPattern).Save(path)
            ElseIf ext = ".raw" Then
                IO.File.WriteAllBytes(path, image.m_pixels)
            ElseIf Not Formats.ContainsKey(ext) Then
                Throw New CFviException(ErrorCode.ERR_APEX_NOT_SUPPORT, "SaveImageFile")
            ElseIf image.IsEmpty Then
                Throw New CFviException(ErrorCode.ERR_APEX_IMAGE_NOT_SUPPORT, "SaveImageFile")
            Else
                Using bmp As Bitmap = image.ToBitmap()
                    bmp.Save(path, Formats(ext))
                End Using
            End If
        End Sub
    End Class

End Namespace
