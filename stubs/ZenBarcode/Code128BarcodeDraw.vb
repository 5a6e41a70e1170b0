' Stand-in for Zen.Barcode (Zen Barcode Rendering Framework), which no registry serves here.
' Only what the label screens call: BarcodeDrawFactory.Code128WithChecksum and Draw(text, height).
' The Code 128 symbol (with its check character) is made by ZXing.Net.
Imports ZXing
Imports ZXing.Common

Namespace Zen.Barcode

    ''' <summary>Draws a barcode of one symbology as an image.</summary>
    Public MustInherit Class BarcodeDraw
        Public MustOverride Function Draw(text As String, maxBarHeight As Integer) As Image
    End Class

    ''' <summary>Code 128; the check character is always part of the symbol.</summary>
    Public Class Code128BarcodeDraw
        Inherits BarcodeDraw

        ''' <summary>Bars one pixel per module, maxBarHeight pixels high, with a quiet zone on each side.</summary>
        Public Overrides Function Draw(text As String, maxBarHeight As Integer) As Image
            Dim escritor As New BarcodeWriter With {
                .Format = BarcodeFormat.CODE_128,
                .Options = New EncodingOptions With {.Height = maxBarHeight, .Width = 0, .PureBarcode = True}
            }
            Return escritor.Write(text)
        End Function
    End Class

    Public NotInheritable Class BarcodeDrawFactory
        Private Shared ReadOnly _Code128 As New Code128BarcodeDraw

        Public Shared ReadOnly Property Code128WithChecksum As Code128BarcodeDraw
            Get
                Return _Code128
            End Get
        End Property
    End Class

End Namespace
