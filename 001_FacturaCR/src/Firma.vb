' Firma: firma XAdES-EPES (enveloped, RSA-SHA256) del comprobante con el certificado de Hacienda.
Public Class Firma
    Public Sub FirmaXML_Xades(ByVal pathXml As String, ByVal certificado As String, ByVal certificadoInstalado As Boolean, ByVal pin As String)
        Throw New NotImplementedException()
    End Sub
End Class
