' Datos que viajan al API de recepcion de Hacienda.
Public Class Emisor
    ''' <summary>
    ''' Body posted to the reception API; comprobanteXml carries the signed document as Base64 of
    ''' its UTF-8 text, the form EncodeStrToBase64 produces.
    ''' </summary>
    Public Property numeroIdentificacion As String
    Public Property TipoIdentificacion As String
End Class

Public Class Receptor
    Public Property numeroIdentificacion As String
    Public Property TipoIdentificacion As String
    Public Property sinReceptor As Boolean
End Class

Public Class Recepcion
    Public Property clave As String
    Public Property fecha As String
    Public Property emisor As Emisor
    Public Property receptor As Receptor
    Public Property consecutivoReceptor As String
    Public Property comprobanteXml As String
End Class
