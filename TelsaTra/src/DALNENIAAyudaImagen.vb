#Region "Imports"

Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

#End Region

''' <summary>
''' Image helpers for the company logo.
''' </summary>
Public Class DALNENIAAyudaImagen

    ''' <summary>
    ''' Draws the image at intAncho x intAlto and returns it re-encoded in the given format.
    ''' </summary>
    Public Shared Function ConvertirImagen(ByVal imgOriginal As Image, ByVal formatImagen As ImageFormat, _
                                           ByVal intAncho As Integer, ByVal intAlto As Integer) As Image
        Dim bmpNueva As New Bitmap(intAncho, intAlto)

        Using grfNueva As Graphics = Graphics.FromImage(bmpNueva)
            grfNueva.DrawImage(imgOriginal, 0, 0, intAncho, intAlto)
        End Using
        Return ObtenerImagenComoBytes(ObtenerBytesComoImagen(bmpNueva, formatImagen))
    End Function

    ''' <summary>
    ''' Turns stored bytes back into an image.
    ''' </summary>
    Public Shared Function ObtenerImagenComoBytes(ByVal bytesImagen() As Byte) As Image
        Return Image.FromStream(New MemoryStream(bytesImagen))
    End Function

    ''' <summary>
    ''' Encodes an image as bytes in the given format, for storing.
    ''' </summary>
    Public Shared Function ObtenerBytesComoImagen(ByVal imgImagen As Image, ByVal formatImagen As ImageFormat) As Byte()
        Using msImagen As New MemoryStream()
            imgImagen.Save(msImagen, formatImagen)
            Return msImagen.ToArray()
        End Using
    End Function

End Class
