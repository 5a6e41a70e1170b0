''' <summary>
''' Datos de la fila Hacienda (Id = 1) que CargarDatosHacienda carga: correo de recepción,
''' certificado, usuario y URLs del API de Hacienda.
''' </summary>
Public Class Hacienda

    Public Property Id As Integer
    Public Property CorreoElectronicoRecepcion As String
    Public Property ClaveCorreo As String
    Public Property FolderSalida As String
    Public Property Thumbprint As String
    Public Property PathCertificado As String
    Public Property CertificadoPIN As String
    Public Property APIUsuario As String
    Public Property APIClave As String
    Public Property ApiRecepcion As String
    Public Property AccesToken As String
    Public Property ApiClinteId As String
    Public Property Version As String
    Public Property EnvioXml As Boolean

End Class
