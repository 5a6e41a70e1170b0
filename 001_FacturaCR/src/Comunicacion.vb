' Comunicacion: envia el comprobante al API de recepcion de Hacienda y consulta su estado.
Public Class Comunicacion
    Public jsonEnvio As String = ""
    Public jsonRespuesta As String = ""
    Public xmlRespuesta As System.Xml.XmlDocument = Nothing
    Public mensajeRespuesta As String = ""
    Public Sub EnvioDatosRespuesta(ByVal token As String, ByVal objRecepcion As Recepcion)
        Throw New NotImplementedException()
    End Sub
End Class
