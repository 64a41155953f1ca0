Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.IO

Module mdl_images
    Function ImageToBase64(ByVal image As Image, ByVal format As ImageFormat) As String
        Using ms As MemoryStream = New MemoryStream()
            ' Convert Image to byte[]
            image.Save(ms, format)
            Dim imageBytes As Byte() = ms.ToArray()

            ' Convert byte[] to Base64 String
            Return Convert.ToBase64String(imageBytes)
        End Using
    End Function
    Function Base64ToImage(ByVal base64String As String) As Image
        ' Convert Base64 String to byte[]
        Dim imageBytes() As Byte = Convert.FromBase64String(base64String)
        Dim ms As MemoryStream = New MemoryStream(imageBytes, 0,
          imageBytes.Length)

        ' Convert byte[] to Image
        ms.Write(imageBytes, 0, imageBytes.Length)
        ' The stream stays open because GDI+ may read image data from it for as long as the
        ' returned Image is alive.
        Return Image.FromStream(ms, True)
    End Function
End Module
