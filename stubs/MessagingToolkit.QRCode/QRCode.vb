' Stand-in for the MessagingToolkit.QRCode library, which no registry here serves: only the members
' that Form1 calls, handing the real encoding and decoding on to ZXing.Net.
Imports System.Drawing
Imports ZXing
Imports ZXing.QrCode

Namespace MessagingToolkit.QRCode.Codec

    Public Class QRCodeEncoder

        Public Function Encode(content As String) As Bitmap
            Dim writer As New BarcodeWriter With {
                .Format = BarcodeFormat.QR_CODE,
                .Options = New QrCodeEncodingOptions With {.Width = 200, .Height = 200, .CharacterSet = "UTF-8"}
            }
            Return writer.Write(content)
        End Function
    End Class

    Public Class QRCodeDecoder

        Public Function Decode(image As Data.QRCodeBitmapImage) As String
            Dim reader As New BarcodeReader()
            reader.Options.PossibleFormats = {BarcodeFormat.QR_CODE}
            Dim result = reader.Decode(image.Bitmap)
            If result Is Nothing Then Throw New InvalidOperationException("Nenhum QRCode encontrado na imagem")
            Return result.Text
        End Function
    End Class
End Namespace

Namespace MessagingToolkit.QRCode.Codec.Data

    Public Class QRCodeBitmapImage

        Public ReadOnly Property Bitmap As Bitmap

        Public Sub New(image As Bitmap)
            Bitmap = image
        End Sub
    End Class
End Namespace
