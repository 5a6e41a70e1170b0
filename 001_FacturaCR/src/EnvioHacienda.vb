Imports System.IO
Imports System.Text
Imports System.Xml
Imports MySql.Data.MySqlClient

''' <summary>
''' Paso de Hacienda del ciclo de Form1 para los documentos de venta: firma el XML que
''' CargarGenerarXML_44 dejo en DocXmls, lo envia al API de recepcion y consulta la respuesta.
''' Los archivos quedan en Respaldos con el nombre &lt;xmlArchivo&gt;_NN como los buscan
''' CreaDocumentoPDF y Copiar_Archivos, y los estados en FacturaElectronica.
''' </summary>
Module EnvioHacienda

    ''' <summary>
    ''' Firma DocXmls\&lt;xmlArchivo&gt;.xml, lo envia a Hacienda y deja Respaldos\&lt;xmlArchivo&gt;_01_SF.xml,
    ''' _02_Firmado.xml, _03_jsonEnvio.txt, _04_jsonRespuesta.txt y _05_RESP.xml (o
    ''' _05_RESP_SinRespuesta.txt). Enviado el documento: EnviadoHacienda "Correcto", EstadoEnvio
    ''' "Procesando". Si algo falla el documento queda "Pendiente" y se reintenta en otro ciclo; DocumentoSinEnviar
    ''' queda en False: el ciclo no hace su PDF ni sus copias ni borra Respaldos\*.txt.
    ''' </summary>
    Public Sub FirmarEnviarDocumentoHacienda()
        Dim RUTA As String = Application.StartupPath & "\Respaldos\"
        Dim NOMBRECOMPROBANTE As String = Variables.xmlArchivo.Trim
        ' En la misma carpeta donde lo escribe GenerarDocumentoXml_44.
        Dim origen As String = My.Application.Info.DirectoryPath & "\DocXmls\" & NOMBRECOMPROBANTE & ".xml"
        Try
            If Not File.Exists(origen) Then
                Form1.lblMsgError.Text = "No existe el XML del documento: " & origen
                Variables.DocumentoSinEnviar = False
                Exit Sub
            End If
            Directory.CreateDirectory(RUTA)

            'grabar el archivo sin firmar (UTF-8 sin BOM)
            Dim xmlDoc As New XmlDocument()
            xmlDoc.Load(origen)
            Dim xmlWrite As New XmlTextWriter(RUTA & NOMBRECOMPROBANTE & "_01_SF.xml", New UTF8Encoding(False))
            xmlDoc.WriteTo(xmlWrite)
            xmlWrite.Close()

            'FIRMAR XML: con el .p12 de Hacienda; sin archivo, con el certificado instalado
            Dim f As New Firma
            If VariablesClases.Hac.PathCertificado.Trim.Length > 0 Then
                f.FirmaXML_Xades(RUTA & NOMBRECOMPROBANTE, VariablesClases.Hac.PathCertificado.Trim, False, VariablesClases.Hac.CertificadoPIN)
            Else
                f.FirmaXML_Xades(RUTA & NOMBRECOMPROBANTE, VariablesClases.Hac.Thumbprint.Trim, True, VariablesClases.Hac.CertificadoPIN)
            End If
            Dim xmlFirmado As New XmlDocument
            xmlFirmado.Load(RUTA & NOMBRECOMPROBANTE & "_02_Firmado.xml")

            Dim laRecepcion As New Recepcion
            laRecepcion.clave = Dato(xmlFirmado, "Clave", "")
            laRecepcion.fecha = Dato(xmlFirmado, "FechaEmision", "")
            laRecepcion.emisor = New Emisor With {.TipoIdentificacion = Dato(xmlFirmado, "Emisor", "Tipo"), .numeroIdentificacion = Dato(xmlFirmado, "Emisor", "Numero")}
            ' El tiquete no lleva receptor.
            If Dato(xmlFirmado, "Receptor", "Numero").Length > 0 Then
                laRecepcion.receptor = New Receptor With {.TipoIdentificacion = Dato(xmlFirmado, "Receptor", "Tipo"), .numeroIdentificacion = Dato(xmlFirmado, "Receptor", "Numero")}
            Else
                laRecepcion.receptor = New Receptor With {.sinReceptor = True}
            End If
            laRecepcion.comprobanteXml = Funciones.EncodeStrToBase64(xmlFirmado.OuterXml)

            Dim th As New TokenHacienda
            th.GetTokenHacienda(VariablesClases.Hac.APIUsuario.Trim, VariablesClases.Hac.APIClave.Trim)

            Dim cx As New Comunicacion
            cx.EnvioDatosRespuesta(th.accessToken, laRecepcion)
            File.WriteAllText(RUTA & NOMBRECOMPROBANTE & "_03_jsonEnvio.txt", cx.jsonEnvio)
            File.WriteAllText(RUTA & NOMBRECOMPROBANTE & "_04_jsonRespuesta.txt", cx.jsonRespuesta)
            If cx.estadoFactura = "" Then
                ' Hacienda no recibio el documento.
                Form1.lblMsgError.Text = cx.mensajeRespuesta & ": " & cx.jsonRespuesta
                Variables.DocumentoSinEnviar = False
                Exit Sub
            End If
            If Not IsNothing(cx.xmlRespuesta) Then
                cx.xmlRespuesta.Save(RUTA & NOMBRECOMPROBANTE & "_05_RESP.xml")
            Else
                File.WriteAllText(RUTA & NOMBRECOMPROBANTE & "_05_RESP_SinRespuesta.txt", "")
            End If

            ConexionBD.Conectar()
            Dim comando As New MySqlCommand("UPDATE FacturaElectronica SET EnviadoHacienda=@EnviadoHacienda, EstadoEnvio=@EstadoEnvio, FechaEnvio=@FechaEnvio WHERE ClaveHacienda=@Clave", ConexionBD.oConexion)
            comando.Parameters.AddWithValue("@EnviadoHacienda", "Correcto")
            comando.Parameters.AddWithValue("@EstadoEnvio", "Procesando")
            comando.Parameters.AddWithValue("@FechaEnvio", DateTime.Now)
            comando.Parameters.AddWithValue("@Clave", laRecepcion.clave)
            comando.ExecuteNonQuery()
            Form1.lblMsgError.Text = "Documento " & NOMBRECOMPROBANTE & " enviado a Hacienda"
        Catch ex As Exception
            Form1.lblMsgError.Text = "Error al firmar o enviar " & NOMBRECOMPROBANTE & ": " & ex.Message
            Variables.DocumentoSinEnviar = False
        Finally
            If ConexionBD.oConexion IsNot Nothing Then ConexionBD.Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Consulta en Hacienda el documento que RevisarDocumentoSinRespuestaHacienda encontro
    ''' (Variables.ClaveHacienda). Con respuesta guarda Respaldos\&lt;ConsecutivoHacienda&gt;_07_RespuestaClave.xml
    ''' y pone EstadoEnvio y RespuestaHacienda en "Aceptado" o "Rechazado"; sin respuesta sigue
    ''' "Procesando".
    ''' </summary>
    Public Sub ConsultarRespuestaHacienda()
        Dim clave As String = Variables.ClaveHacienda.Trim
        Try
            Dim th As New TokenHacienda
            th.GetTokenHacienda(VariablesClases.Hac.APIUsuario.Trim, VariablesClases.Hac.APIClave.Trim)
            Dim cx As New Comunicacion
            cx.ConsultaEstado(th.accessToken, clave)
            If IsNothing(cx.xmlRespuesta) Then
                Form1.lblMsgError.Text = cx.mensajeRespuesta & " " & clave
                Exit Sub
            End If
            Directory.CreateDirectory(Application.StartupPath & "\Respaldos")
            cx.xmlRespuesta.Save(Application.StartupPath & "\Respaldos\" & Variables.ConsecutivoHacienda.Trim & "_07_RespuestaClave.xml")

            Dim estado As String = StrConv(cx.estadoFactura, VbStrConv.ProperCase)
            ConexionBD.Conectar()
            Dim comando As New MySqlCommand("UPDATE FacturaElectronica SET EstadoEnvio=@Estado, RespuestaHacienda=@Estado, FechaRespuesta=@FechaRespuesta WHERE ClaveHacienda=@Clave", ConexionBD.oConexion)
            comando.Parameters.AddWithValue("@Estado", estado)
            comando.Parameters.AddWithValue("@FechaRespuesta", DateTime.Now)
            comando.Parameters.AddWithValue("@Clave", clave)
            comando.ExecuteNonQuery()
            Variables.EstadoRespuestaHacienda = estado
            Form1.lblMsgError.Text = "Documento " & Variables.ConsecutivoHacienda.Trim & ": " & estado
        Catch ex As Exception
            Form1.lblMsgError.Text = "Error al consultar " & clave & " en Hacienda: " & ex.Message
        Finally
            If ConexionBD.oConexion IsNot Nothing Then ConexionBD.Desconectar()
        End Try
    End Sub

    ' Texto del primer elemento "hijo" dentro del primer "padre" (o del primer "padre" si hijo = "").
    Private Function Dato(doc As XmlDocument, padre As String, hijo As String) As String
        Dim p As XmlNode = doc.GetElementsByTagName(padre)(0)
        If p Is Nothing Then Return ""
        If hijo = "" Then Return p.InnerText.Trim
        Dim h As XmlNode = p.SelectSingleNode(".//*[local-name()='" & hijo & "']")
        Return If(h Is Nothing, "", h.InnerText.Trim)
    End Function

End Module
