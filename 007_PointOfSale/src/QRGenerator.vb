Imports ZXing
Imports System.Drawing.Imaging

Module QRGenerator

    Public Sub GenerarQR(texto As String, rutaImagen As String, Optional tamano As Integer = 80)

        Try
            ' Validar que se proporcione un texto para el QR
            If String.IsNullOrWhiteSpace(texto) Then
                Return
            End If

            ' Crear un objeto BarcodeWriter con el formato QR
            Dim codigoQR As New BarcodeWriter With {.Format = BarcodeFormat.QR_CODE}
            codigoQR.Options = New ZXing.Common.EncodingOptions With {.Height = tamano, .Width = tamano, .Margin = 1}

            ' Generar el código QR y guardar la imagen
            Using codigoQRBitmap = codigoQR.Write(texto)
                codigoQRBitmap.Save(rutaImagen, System.Drawing.Imaging.ImageFormat.Png)
            End Using

            Console.WriteLine("QR generado exitosamente en: ")
        Catch ex As Exception
            Console.WriteLine("Error al generar QR: " & ex.Message)
            Throw
        End Try

    End Sub
End Module
