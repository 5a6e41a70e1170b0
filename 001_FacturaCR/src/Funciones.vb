Imports System.Text

Module Funciones

    ''' <summary>
    ''' Codifica el texto (UTF-8) en Base64, como lo pide el comprobanteXml del API de Hacienda.
    ''' </summary>
    Public Function EncodeStrToBase64(ByVal texto As String) As String
        Return Convert.ToBase64String(Encoding.UTF8.GetBytes(texto))
    End Function

End Module
