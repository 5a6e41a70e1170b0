' Reads the FacturaElectronica table to find the first document that is waiting for a Hacienda
' response, waiting to be submitted, or waiting for the customer email. It also loads the single
' company row and the single Hacienda settings row into new Emp and Hac objects. Each routine
' opens the shared connection with Conectar, reads through a MySqlDataReader and closes the
' connection with Desconectar in Finally. Errors are reported on Form1.lblMsgError instead of
' being returned. Results travel through shared state: the flags DocumentoSinRespuesta,
' DocumentoSinEnviar and DocumentoSinCorreo, the Variables fields and the Email object, which
' later steps such as EnviarCorreoCliente read, so each check must run before the step that uses
' its values.
Imports MySql.Data.MySqlClient
Imports FacturaCR.Form1
Imports System.IO
Imports System.Xml

Module ConsultasSQL
#Region "Declaracion de variables"

    ''' <summary>
    ''' Scans every FacturaElectronica row in the order the server returns them, since the query has
    ''' no WHERE or ORDER BY. It stops at the first row whose trimmed EstadoEnvio is "Procesando"
    ''' and whose trimmed EnviadoHacienda is "Correcto". The fields are blanked before Conectar, so
    ''' an empty table leaves them all empty and the flag False.
    ''' </summary>
    Public Sub RevisarDocumentoSinRespuestaHacienda()

        Variables.EstadoEnvio = ""
        Variables.ClaveHacienda = ""
        Variables.EnviadoHacienda = ""
        Variables.ConsecutivoHacienda = ""
        Variables.EstadoRespuestaHacienda = ""
        Variables.DocumentoSinRespuesta = False
        Conectar()
        Try
            Dim CMD0 As MySqlCommand = New MySqlCommand("SELECT ClaveHacienda, ConsecutivoHacienda, EnviadoHacienda, EstadoEnvio, RespuestaHacienda FROM FacturaElectronica", oConexion)
            Using (CMD0)
                Using Reader0 As MySqlDataReader = CMD0.ExecuteReader()
                    While Reader0.Read()

                        ' The fields are cleared and refilled on every row. After the loop they
                        ' hold the matching row, or the last row read when nothing matched while
                        ' DocumentoSinRespuesta stays False, so callers must check the flag before
                        ' using them.
                        Variables.EstadoEnvio = ""
                        Variables.ClaveHacienda = ""
                        Variables.EnviadoHacienda = ""
                        Variables.ConsecutivoHacienda = ""
                        Variables.EstadoRespuestaHacienda = ""
                        ' Trim lets padded values such as "Procesando  " still equal the literals
                        ' below; ClaveHacienda, ConsecutivoHacienda and RespuestaHacienda are kept
                        ' untrimmed.
                        Variables.EstadoEnvio = Reader0("EstadoEnvio").ToString().Trim
                        Variables.ClaveHacienda = Reader0("ClaveHacienda").ToString()
                        Variables.EnviadoHacienda = Reader0("EnviadoHacienda").ToString().Trim

                        Variables.ConsecutivoHacienda = Reader0("ConsecutivoHacienda").ToString()
                        Variables.EstadoRespuestaHacienda = Reader0("RespuestaHacienda").ToString()

                        If Variables.EstadoEnvio = "Procesando" And Variables.EnviadoHacienda = "Correcto" Then

                            Variables.DocumentoSinRespuesta = True
                            ' Leaving the loop here keeps later rows from overwriting the matched
                            ' values.
                            Exit While
                        End If

                    End While
                End Using
            End Using
        Catch mex As MySqlException

            ' Only MySqlException is caught; the method then returns normally with whatever fields
            ' were already set.
            Form1.lblMsgError.Text = mex.Message

        Finally

            ' Runs whether the read succeeded or failed, so the shared connection is closed before
            ' another routine calls Conectar.
            Desconectar()

        End Try

    End Sub
    ''' <summary>
    ''' Finds the first row whose trimmed EnviadoHacienda and EstadoEnvio are both "Pendiente" and
    ''' sets DocumentoSinEnviar. As in the response check, without a match the fields keep the last
    ''' row's values.
    ''' </summary>
    Public Sub RevisarDocumentoSinEnviarHacienda()

        Variables.xmlArchivo = ""
        Variables.EstadoEnvio = ""
        Variables.TipoDocumento = ""
        Variables.EnviadoHacienda = ""
        Variables.ConsecutivoInterno = ""
        Variables.DocumentoSinEnviar = False
        Conectar()
        Try
            Dim CMD0 As MySqlCommand = New MySqlCommand("SELECT ConsecutivoInterno, TipoDocumento, ConsecutivoHacienda, EnviadoHacienda, EstadoEnvio FROM FacturaElectronica", oConexion)
            Using (CMD0)
                Using Reader0 As MySqlDataReader = CMD0.ExecuteReader()
                    While Reader0.Read()

                        Variables.xmlArchivo = ""
                        Variables.EstadoEnvio = ""
                        Variables.TipoDocumento = ""
                        Variables.EnviadoHacienda = ""
                        Variables.ConsecutivoInterno = ""

                        Variables.ConsecutivoInterno = Reader0("ConsecutivoInterno").ToString()
                        ' xmlArchivo is filled from the ConsecutivoHacienda column, not from
                        ' ConsecutivoInterno.
                        Variables.xmlArchivo = Reader0("ConsecutivoHacienda").ToString()
                        Variables.EnviadoHacienda = Reader0("EnviadoHacienda").ToString().Trim
                        Variables.EstadoEnvio = Reader0("EstadoEnvio").ToString().Trim
                        Variables.TipoDocumento = Reader0("TipoDocumento").ToString()
                        ' The label is set for every row read, so it ends up showing the type of
                        ' the matching row, or of the last row when none matched.
                        Factura.lbltipoDoc.Text = Variables.TipoDocumento
                        If Variables.EnviadoHacienda = "Pendiente" And Variables.EstadoEnvio = "Pendiente" Then

                            Variables.DocumentoSinEnviar = True
                            Exit While
                        End If

                    End While
                End Using
            End Using
        Catch mex As MySqlException

            Form1.lblMsgError.Text = mex.Message

        Finally

            Desconectar()

        End Try

    End Sub
    ''' <summary>
    ''' Looks for the first row with RespuestaHacienda "Aceptado" and EnvioCorreo "1", then prepares
    ''' Email for EnviarCorreoCliente. File base names come from ClaveHacienda, and addresses and
    ''' names come from the signed XML in the Atv folder. Unlike the two checks above, the document
    ''' fields are filled only on a match, so they stay empty when none is found.
    ''' </summary>
    Public Sub RevisarDocumentoSinEmailAlCliente()

        ' A new instance per call means no values from a previously prepared document remain.
        Email = New CorreoElectronico
        Variables.EnvioCorreo = ""
        Variables.ClaveHacienda = ""
        Variables.ConsecutivoHacienda = ""
        Variables.EstadoRespuestaHacienda = ""
        Variables.DocumentoSinCorreo = False

        With Email
            .xmlFirmadoEnviar = ""
            .xmlRespuestaEnviar = ""
            .pdfarchivoEnviar = ""
            .CorreoReceptor = ""
            .CorreoEmisor = ""
            .NombreReceptor = ""
            .NombreEmisor = ""
            .TipoDocumento = ""
        End With
        Conectar()

        Try
            Dim CMD0 As MySqlCommand = New MySqlCommand("SELECT ConsecutivoHacienda, TipoDocumento, ClaveHacienda, EnvioCorreo, RespuestaHacienda FROM FacturaElectronica", oConexion)

            Using (CMD0)
                Using Reader0 As MySqlDataReader = CMD0.ExecuteReader()
                    While Reader0.Read()

                        ' A NULL EnvioCorreo becomes "0", so such rows never match. After a send
                        ' attempt EnviarCorreoCliente stores 3 or 2, which also stops the row from
                        ' matching again.
                        Variables.EnvioCorreo = If(IsDBNull(Reader0("EnvioCorreo")), "0", Reader0("EnvioCorreo").ToString())
                        Variables.EstadoRespuestaHacienda = Reader0("RespuestaHacienda").ToString().Trim

                        If Variables.EstadoRespuestaHacienda = "Aceptado" And Variables.EnvioCorreo = "1" Then

                            Variables.DocumentoSinCorreo = True
                            Variables.ClaveHacienda = Reader0("ClaveHacienda").ToString().Trim
                            Variables.ConsecutivoHacienda = Reader0("ConsecutivoHacienda").ToString().Trim
                            Email.TipoDocumento = Reader0("TipoDocumento").ToString().Trim
                            ' All three attachments share the key as base name and
                            ' EnviarCorreoCliente adds the extensions, so a key ABC gives ABC.pdf,
                            ' ABC.xml and ABC_respuesta.xml.
                            Email.pdfarchivoEnviar = Variables.ClaveHacienda
                            Email.xmlFirmadoEnviar = Variables.ClaveHacienda
                            Email.xmlRespuestaEnviar = Variables.ClaveHacienda & "_respuesta"
                            '--------------------------------------------------------------------------------- se utiliza para tomar el correo electronico del cliente

                            Dim xmlFilePath As String = Path.Combine(Application.StartupPath, "Atv", Email.xmlFirmadoEnviar & ".xml")

                            ' Cargar el archivo XML en un objeto XmlDocument
                            If File.Exists(xmlFilePath) Then
                                ' When the signed XML is absent this block is skipped, but the row
                                ' is still chosen because DocumentoSinCorreo is already True; the
                                ' receptor and emisor fields then stay empty.
                                Dim xmlDoc As New XmlDocument()
                                ' Load can throw XmlException or an I/O exception; only
                                ' MySqlException is caught below, so such errors reach the caller
                                ' after Finally closes the connection.
                                xmlDoc.Load(xmlFilePath)

                                ' Buscar las secciones receptor y emisor en el archivo XML
                                Dim receptorNodes As XmlNodeList = xmlDoc.GetElementsByTagName("Receptor")
                                ' GetElementsByTagName searches the whole tree, so a Receptor or
                                ' Emisor element at any depth counts, and only the first one found
                                ' is used.
                                Dim emisorNodes As XmlNodeList = xmlDoc.GetElementsByTagName("Emisor")

                                If receptorNodes.Count > 0 Then
                                    Dim receptorNode As XmlNode = receptorNodes(0) ' Tomar la primera sección receptor
                                    ' The indexer returns the first direct child element with that
                                    ' name, or Nothing when there is none, which the checks below
                                    ' handle by leaving the field empty.
                                    Dim correoReceptorXmlNode As XmlNode = receptorNode("CorreoElectronico")

                                    ' Verificar si se encontró el nodo CorreoElectronico dentro de receptor
                                    If correoReceptorXmlNode IsNot Nothing Then
                                        ' Obtener el valor de CorreoElectronico (correo del receptor)
                                        Email.CorreoReceptor = correoReceptorXmlNode.InnerText
                                    End If

                                    Dim nombreReceptorXmlNode As XmlNode = receptorNode("NombreComercial")

                                    ' Verificar si se encontró el nodo NombreComercial dentro de receptor
                                    If nombreReceptorXmlNode IsNot Nothing Then
                                        ' Obtener el valor de NombreComercial (nombre del receptor)
                                        Email.NombreReceptor = nombreReceptorXmlNode.InnerText
                                    End If
                                End If
                                ' NombreEmisor read here later becomes the message body in
                                ' EnviarCorreoCliente.
                                If emisorNodes.Count > 0 Then
                                    Dim emisorNode As XmlNode = emisorNodes(0) ' Tomar la primera sección emisor
                                    Dim correoEmisorXmlNode As XmlNode = emisorNode("CorreoElectronico")

                                    ' Verificar si se encontró el nodo CorreoElectronico dentro de emisor
                                    If correoEmisorXmlNode IsNot Nothing Then
                                        ' Obtener el valor de CorreoElectronico (correo del emisor)
                                        Email.CorreoEmisor = correoEmisorXmlNode.InnerText
                                    End If

                                    Dim nombreEmisorXmlNode As XmlNode = emisorNode("NombreComercial")

                                    ' Verificar si se encontró el nodo NombreComercial dentro de emisor
                                    If nombreEmisorXmlNode IsNot Nothing Then
                                        ' Obtener el valor de NombreComercial (nombre del emisor)
                                        Email.NombreEmisor = nombreEmisorXmlNode.InnerText
                                    End If
                                End If


                            End If


                            ' Only one qualifying row is prepared per call; the next is found once
                            ' this row's EnvioCorreo changes.
                            Exit While
                        End If

                    End While
                End Using
            End Using
        Catch mex As MySqlException

            Form1.lblMsgError.Text = mex.Message

        Finally

            Desconectar()

        End Try

    End Sub
    ''' <summary>
    ''' Loads the company row with Id 1 into a new Emp, mapping each NULL column to an empty string
    ''' and a NULL Id to 0, so callers need no DBNull checks. If the row is missing or any exception
    ''' occurs, Emp remains a fresh clsEmpresa with nothing read from the database, and the reason
    ''' is shown on Form1.lblMsgError.
    ''' </summary>
    Public Sub CargarDatosEmpresa()
        ' Crear una nueva instancia de la clase Empresa
        Emp = New clsEmpresa()
        ' Conectar is inside Try here, so a failed connection is also reported on the label;
        ' Desconectar still runs in Finally.
        Try
            ' Establecer la conexión
            Conectar()

            ' Consulta SQL para obtener los datos de la empresa (solo lectura)
            Dim sqlQuery As String = "SELECT * FROM Empresa WHERE Id = 1"

            ' Crear el comando con la consulta
            Using comando As New MySqlCommand(sqlQuery, oConexion)
                ' Ejecutar la consulta
                Using reader As MySqlDataReader = comando.ExecuteReader()
                    ' Read returns False when no row has Id 1; at most one row is read.
                    If reader.Read() Then
                        ' Asignar los datos al objeto Emp
                        With Emp
                            .Id = If(IsDBNull(reader("Id")), 0, Convert.ToInt32(reader("Id")))
                            .NombreComercial = If(IsDBNull(reader("NombreComercial")), "", reader("NombreComercial").ToString())
                            .Representante = If(IsDBNull(reader("Representante")), "", reader("Representante").ToString())
                            .Cedula = If(IsDBNull(reader("Cedula")), "", reader("Cedula").ToString())
                            .TipoCedula = If(IsDBNull(reader("TipoCedula")), "", reader("TipoCedula").ToString())
                            .Direccion1 = If(IsDBNull(reader("Direccion1")), "", reader("Direccion1").ToString())
                            .Direccion2 = If(IsDBNull(reader("Direccion2")), "", reader("Direccion2").ToString())
                            .Telefono = If(IsDBNull(reader("Telefono")), "", reader("Telefono").ToString())
                            .Celular = If(IsDBNull(reader("Celular")), "", reader("Celular").ToString())
                            .Fax = If(IsDBNull(reader("Fax")), "", reader("Fax").ToString())
                            .CorreoElectronico = If(IsDBNull(reader("CorreoElectronico")), "", reader("CorreoElectronico").ToString())
                            .Web = If(IsDBNull(reader("Web")), "", reader("Web").ToString())
                            .RegistroTributario = If(IsDBNull(reader("RegistroTributario")), "", reader("RegistroTributario").ToString())
                            .CodigoBarrio = If(IsDBNull(reader("CodigoBarrio")), "", reader("CodigoBarrio").ToString())
                            .Barrio = If(IsDBNull(reader("Barrio")), "", reader("Barrio").ToString())
                            .CodigoDistrito = If(IsDBNull(reader("CodigoDistrito")), "", reader("CodigoDistrito").ToString())
                            .Distrito = If(IsDBNull(reader("Distrito")), "", reader("Distrito").ToString())
                            .CodigoCanton = If(IsDBNull(reader("CodigoCanton")), "", reader("CodigoCanton").ToString())
                            .Canton = If(IsDBNull(reader("Canton")), "", reader("Canton").ToString())
                            .CodigoProvincia = If(IsDBNull(reader("CodigoProvincia")), "", reader("CodigoProvincia").ToString())
                            .Provincia = If(IsDBNull(reader("Provincia")), "", reader("Provincia").ToString())
                            .CodigoPais = If(IsDBNull(reader("CodigoPais")), "", reader("CodigoPais").ToString())
                            .Pais = If(IsDBNull(reader("Pais")), "", reader("Pais").ToString())
                            .CodigoPostal = If(IsDBNull(reader("CodigoPostal")), "", reader("CodigoPostal").ToString())
                            .CasaMatriz = If(IsDBNull(reader("CasaMatriz")), "", reader("CasaMatriz").ToString())
                            .Terminal = If(IsDBNull(reader("Terminal")), "", reader("Terminal").ToString())
                            .CodigoActividad = If(IsDBNull(reader("CodigoActividad")), "", reader("CodigoActividad").ToString())
                            .ProveedorSistemas = If(IsDBNull(reader("ProveedorSistemas")), "", reader("ProveedorSistemas").ToString())
                        End With
                    Else
                        ' Si no se encuentra la empresa con Id = 1, mostrar un mensaje
                        Form1.lblMsgError.Text = "No se encontró la empresa con ID = 1."
                    End If
                End Using
            End Using
        Catch ex As Exception
            ' Manejar cualquier error que ocurra
            Form1.lblMsgError.Text = "Error al cargar datos de la empresa: " & ex.Message
        Finally
            ' Cerrar la conexión
            Desconectar()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the Hacienda settings row with Id 1 into a new Hac, trimming each text value and
    ''' mapping NULL to an empty string. Several properties take a column with another name, for
    ''' example Thumbprint from CertificadoInstalado and PathCertificado from CertificadoP12. Only
    ''' MySqlException is caught, so other exceptions, such as a failing conversion of Id, reach the
    ''' caller after Desconectar.
    ''' </summary>
    Public Sub CargarDatosHacienda()
        ' Crear una nueva instancia de la clase Hacienda
        Hac = New Hacienda()
        Try
            ' Establecer la conexión
            Conectar()

            ' Consulta SQL para obtener los datos de Hacienda (solo lectura)
            Dim sqlQuery As String = "SELECT * FROM Hacienda WHERE Id = 1"

            ' Crear el comando con la consulta
            Using comando As New MySqlCommand(sqlQuery, oConexion)
                ' Ejecutar la consulta
                Using reader As MySqlDataReader = comando.ExecuteReader()
                    If reader.Read() Then
                        ' Asignar los datos al objeto Hac
                        With Hac
                            .Id = If(IsDBNull(reader("Id")), 0, Convert.ToInt32(reader("Id")))
                            .CorreoElectronicoRecepcion = If(IsDBNull(reader("CorreoElectronicoRecepcion")), "", reader("CorreoElectronicoRecepcion").ToString().Trim)
                            .ClaveCorreo = If(IsDBNull(reader("ClaveCorreo")), "", reader("ClaveCorreo").ToString().Trim)
                            .FolderSalida = If(IsDBNull(reader("FolderSalida")), "", reader("FolderSalida").ToString().Trim)
                            .Thumbprint = If(IsDBNull(reader("CertificadoInstalado")), "", reader("CertificadoInstalado").ToString().Trim)
                            .PathCertificado = If(IsDBNull(reader("CertificadoP12")), "", reader("CertificadoP12").ToString().Trim)
                            .CertificadoPIN = If(IsDBNull(reader("Pin")), "", reader("Pin").ToString().Trim)
                            .APIUsuario = If(IsDBNull(reader("Usuario")), "", reader("Usuario").ToString().Trim)
                            .APIClave = If(IsDBNull(reader("ClaveUsuario")), "", reader("ClaveUsuario").ToString().Trim)
                            .ApiRecepcion = If(IsDBNull(reader("UrlApiRecepcion")), "", reader("UrlApiRecepcion").ToString().Trim)
                            .AccesToken = If(IsDBNull(reader("UrlAccesToken")), "", reader("UrlAccesToken").ToString().Trim)
                            .ApiClinteId = If(IsDBNull(reader("ApiClienteId")), "", reader("ApiClienteId").ToString().Trim)
                            .Version = If(IsDBNull(reader("Version")), "", reader("Version").ToString().Trim)
                            ' AndAlso skips Convert.ToBoolean when the value is DBNull, which that
                            ' call cannot convert; a stored 1 gives True, while 0 or NULL gives
                            ' False.
                            .EnvioXml = If(Not IsDBNull(reader("EnvioXml")) AndAlso Convert.ToBoolean(reader("EnvioXml")), True, False)


                        End With
                        ' The checkbox is updated only when the row exists; otherwise it keeps its
                        ' current state.
                        Form1.cheFacturaCR.Checked = Hac.EnvioXml
                    Else
                        ' Si no se encuentra la configuración de Hacienda con Id = 1, mostrar un mensaje
                        Form1.lblMsgError.Text = "No se encontró configuración de Hacienda con ID = 1."
                    End If
                End Using
            End Using
        Catch ex As MySqlException
            ' Manejar cualquier error de MySQL
            Form1.lblMsgError.Text = "Error al cargar datos de Hacienda: " & ex.Message
        Finally
            ' Cerrar la conexión
            Desconectar()
        End Try
    End Sub


#End Region

End Module
