Imports System.Drawing.Imaging
Imports ZXing
Imports ZXing.Common

''' <summary>
''' GenerarQR uses tamano for both width and height, so the image is always square, 80 by 80 pixels
''' by default.
''' </summary>
Module QRGenerator
    ''' <summary>
    ''' Genera una imagen QR a partir de un texto y la guarda en la ruta indicada.
    ''' </summary>
    ''' <param name="texto">El contenido a codificar (ej: "Factura ID: 1234").</param>
    ''' <param name="rutaImagen">La ruta completa donde se guardará la imagen (ej: "C:\Temp\qr.png").</param>
    ''' <param name="tamano">Tamaño en píxeles (opcional).</param>
    Public Sub GenerarQR(ByVal texto As String, ByVal rutaImagen As String, Optional ByVal tamano As Integer = 80)

        Try
            ' Empty or blank text returns without writing a file or changing the message label.
            If String.IsNullOrWhiteSpace(texto) Then Return

            ' 1. Configurar el escritor
            Dim writer As New BarcodeWriter()

            ' Usamos QR_CODE
            writer.Format = BarcodeFormat.QR_CODE

            ' 2. Configurar opciones
            writer.Options = New EncodingOptions With {
                .Height = tamano,
                .Width = tamano,
                .Margin = 1 ' Borde blanco
            }

            ' 3. Generar y Guardar
            Using bitmap As Bitmap = writer.Write(texto)
                ' The file is always written as PNG, whatever extension rutaImagen has, and its
                ' folder must already exist.
                bitmap.Save(rutaImagen, ImageFormat.Png)
            End Using

            Form1.lblMsgError.Text = "QR generado exitosamente en: "
        Catch ex As Exception

            ' Errors are not rethrown, so the label on Form1 is the only place a failure shows up.
            Form1.lblMsgError.Text = "Error al generar QR: " & ex.Message
        End Try

    End Sub
End Module

Module Variables
    Public PathBaseDatos As String

    Public Folder As String


    'hace referencia a los datos del Cliente para generar facturas a Hacienda
    Public Clave As String
    'Numero consecutivo de las facturas
    Public Consecutivo01 As String
    'Respuesta de Hacienda
    Public ClaveHacienda As String

    Public ConsecutivoHacienda As String
    Public EmisorNumero As String
    Public EmisorTipo As String
    Public ReceptorNumero As String
    Public ReceptorTipo As String
    Public Fecha As String
    Public CorreoReceptor As String
    Public DocumentoSinRespuesta As Boolean ' Asumimos que se encuentra respuesta en el servidor
    Public DocumentoSinEnviar As Boolean
    Public DocumentoSinCorreo As Boolean
    Public EnviadoHacienda As String 'variable para revisar si el documento se envió o no
    Public EstadoEnvio As String 'Enviado Hacienda : S/N
    Public EstadoRespuestaHacienda As String 'Hace referencia a la clave del ultimo documento electronico
    Public EnvioCorreo As String 'Envia automático
    Public xmlArchivo As String 'Nombre del archivo en formato 'XML'

    Public TipoDocumento As String  'Guarda el tipo de documento
    Public Estado_DGT As String 'Almacena el estado de la factura para la DGT
    Public Confirmacion As String 'Almacena la confirmacion emitida por la DGT
    Public Recibido As String

    'Relacionados con Facturación
    Public TerminalTXT As Integer = 0
    Public TerminalPos As String
    Public SituacionComprobante As String
    Public ConsecutivoInterno As String
    Public NumeroConsecutivo As String
    Public NumeroFactura As String
    Public CodigoSeguridad As String
    Public Opcion As String
    Public xmlCompra As String

    'Para manejar el tiempo en el Envio de documentos electronicos
    Public Segundos As Integer = 0
    Public DetenerContador As Boolean = False

    'Respuesta de Hacienda
    Public RespuestaH As String

End Module

Module ConexionBD

    ''' <summary>
    ''' This is evaluated once, when the module is first used, so later changes to PathBaseDatos
    ''' never reach this connection string.
    ''' </summary>
    Public CadenaConexion As String = String.Format(PathBaseDatos)

    Public oConexion As MySql.Data.MySqlClient.MySqlConnection

    Public Function Conectar() As Boolean
        ' Si fue necesario puede solicitar al usuario la contraseña de acceso

        ' Instanciar clase
        oConexion = New MySql.Data.MySqlClient.MySqlConnection

        ' Asignar cadena de conexión
        oConexion.ConnectionString = CadenaConexion

        ' Only MySqlException is swallowed here; any other exception still propagates to the
        ' caller. A failed open shows up as the False return below.
        Try
            ' Abrir conexión
            oConexion.Open()
        Catch ex As MySql.Data.MySqlClient.MySqlException
        End Try

        ' Verifica que sea posible utilizar la conexión
        If oConexion.State = ConnectionState.Open Then
            ' Retorna éxito
            Return True
        Else
            ' Falló la conexión
            Return False
        End If
    End Function

    ''' <summary>
    ''' Conectar must have been called first, since oConexion stays Nothing until then. A connection
    ''' that is not open is left untouched.
    ''' </summary>
    Public Sub Desconectar()
        ' Verifica el estado de la conexión
        If oConexion.State = ConnectionState.Open Then
            ' Desecha la instancia de la conexión
            oConexion.Dispose()

            ' Cerrar la conexión
            oConexion.Close()
        End If
    End Sub

End Module
