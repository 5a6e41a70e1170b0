Imports System.Windows.Forms

Module Variables
    'PARA CONECTARNOS A OPEN POS BD
    Public Servidor As String
    Public PathBaseDatos As String
    Public FolderSalida As String

    Public HostName As String
    ''' <summary>
    ''' Set by GettingIpaddress to the first IPv4 address found, or to the last address when there
    ''' is no IPv4 one.
    ''' </summary>
    Public HostIP As String
    Public NombreForm As String

    Public PasaCodigo As String
    Public PasaPorcCabys As String
    Public PasaCedula As String
    Public rutaArchivoXml As String
    Public nombreArchivo As String

    Public PasaCantidad As Double
    Public PasaClave As String
    Public PasaTipoDocumento As String
    Public NombreCliente As String

    Public BuscarCodigo As Boolean

    Public TablaFactura As String
    Public TablaDetalle As String
    Public IdDetalle As String
    Public Respuesta As Boolean
    Public CrearTerminal As Boolean
    Public FechaEnvio As String
    Public FechaRegistro As String
    Public FechaRespuesta As String
    Public EstadoEnvio As String
    Public EnviadoHacienda As String
    Public EnvioCorreo As String
    Public EstadoRespuestaHacienda As String
    Public NumeroConsecutivo As String

    Public Clave As String
    Public EstadoDeCaja As String

    Public MontoVuelto As Double
    Public MontoFactura As Double
    Public MontoRecibido As Double

    'VARIABLES PARA POR CADA PAIS 
    Public Y As Integer
    Public Z As Integer
    Public p As Integer
    Public X As Integer
    Public CodigoSeguridad As String
    Public TerminalPos As String
    Public NumeroFactura As String
    Public CasaMatriz As String
    Public NumeroCedula As String
    Public TipoDocumento As String
    Public Dia As String
    Public Mes As String
    Public Anno As String

    Public CodigoPais As String

    'FECHA LICENCIA
    Public Licencia As Boolean
    Public FechaActual As Date
    Public FechaVence As String
    Public Parameter As String
    ''' <summary>
    ''' Decoded yyyyMMdd expiry text, which Dencrypta produces through Resul.
    ''' </summary>
    Public LogFecha As String
    Public Resul As String
    Public Pass As String
    Public EnvioXml As Boolean
    Public RespuestaH As String
    Public EstadoH As String
    Public msjError As String
    ''' <summary>
    ''' Name of the last ping status, or TimedOut after any ping exception.
    ''' </summary>
    Public StateStr As String

    Public CodigoCategoria As Integer
    Public httpURL As String

    Public TerminalTXT As Integer = 0

    ''' <summary>
    ''' Held as text but compared with 1, 2 and 3 in VerificarConsecutivo.
    ''' </summary>
    Public ModoUso As String
    Public ImpresoraCocina As String
    Public ImpPapel As String
    Public PartError As String
    Public SituacionComprobante As String = "3"
    ''' <summary>
    ''' Set True by VerificarVareables when any check fails.
    ''' </summary>
    Public Bandera As Boolean
    Public SaldoPendiente As Double = 0
    Public nombreArchivoQR As String = "miqr.png"
    Public Reenviado As Boolean = False
    Public versionXML As String
    Public textoQR As String
    Public Seccion As Integer = 0


End Module
