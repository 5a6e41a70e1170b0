''' <summary>
''' Datos del correo al cliente que RevisarDocumentoSinEmailAlCliente llena y EnviarCorreoCliente envía.
''' </summary>
Public Class CorreoElectronico

    ''' <summary>
    ''' Plain auto-properties with no validation: every string starts as Nothing and CorreoEnviado
    ''' as 0 until the code that fills the object sets them, so readers must allow for unset values.
    ''' </summary>
    Public Property TipoDocumento As String
    Public Property NombreDocumento As String
    Public Property EmailDestino As String
    Public Property EmailOrigen As String
    Public Property CorreoReceptor As String
    Public Property CorreoEmisor As String
    Public Property NombreReceptor As String
    Public Property NombreEmisor As String
    Public Property Path1 As String
    Public Property Path2 As String
    Public Property Path3 As String
    Public Property xmlFirmadoEnviar As String
    Public Property xmlRespuestaEnviar As String
    Public Property pdfarchivoEnviar As String
    Public Property CorreoEnviado As Integer

End Class
