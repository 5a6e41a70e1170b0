' Stand-in for MessagingToolkit.QRCode (QRCodeEncoder), which no registry serves here.
' Only what the sale screens call: New and Encode(text) As Bitmap. The QR symbol is made by ZXing.Net.
Imports ZXing
Imports ZXing.QrCode
Imports ZXing.QrCode.Internal

Namespace MessagingToolkit.QRCode.Codec

    Public Class QRCodeEncoder
        ' Pixels per module and the white border around the symbol, in modules.
        Private Const Escala As Integer = 4
        Private Const Borde As Integer = 2

        ''' <summary>QR code of the text, error correction M, Escala pixels per module.</summary>
        Public Function Encode(content As String) As Bitmap
            Dim opciones As New QrCodeEncodingOptions With {.ErrorCorrection = ErrorCorrectionLevel.M, .Margin = Borde}
            Dim escritor As New BarcodeWriter With {.Format = BarcodeFormat.QR_CODE, .Options = opciones}
            ' With no size asked for, ZXing gives one pixel per module: that size sets the scale.
            Dim modulos As Integer = escritor.Encode(content).Width
            opciones.Width = modulos * Escala
            opciones.Height = modulos * Escala
            Return escritor.Write(content)
        End Function
    End Class

End Namespace
