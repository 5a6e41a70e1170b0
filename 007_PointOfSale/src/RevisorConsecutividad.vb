' Checks four kinds of stored document and, for each one, calls Funciones.Process_Revisor when the
' document has no detail rows and no matching facturaelectronica record. EjecutaRevisarDocumentos
' sets the shared module fields before each RevisarDocumentos call. RevisarDocumentos and both
' Existe functions read those fields, so they must be set before any of them runs.
Imports MySql.Data.MySqlClient

Module RevisorConsecutividad

    ''' <summary>
    ''' Compared with facturaelectronica.TipoDocumento and set to 1 through 4, one value per
    ''' document table.
    ''' </summary>
    Dim TipoDoc As Integer
    Dim TablaDetalle As String
    Dim TablaPrincipal As String
    Dim Parametro As String

    ''' <summary>
    ''' Runs four passes in a fixed order: factura (1), notadebito (2), notacredito (3), tiquete
    ''' (4). Each pass overwrites all four shared fields, so a pass sees only the values set just
    ''' before it.
    ''' </summary>
    Sub EjecutaRevisarDocumentos()

        TablaPrincipal = "factura"
        TablaDetalle = "facturadetalle"
        Parametro = "IdFactura"
        TipoDoc = 1
        RevisarDocumentos()

        TablaPrincipal = "notadebito"
        TablaDetalle = "notadebitodetalle"
        Parametro = "IdNotaDebito"
        TipoDoc = 2

        RevisarDocumentos()

        TablaPrincipal = "notacredito"
        TablaDetalle = "notacreditodetalle"
        Parametro = "IdNotaCredito"
        TipoDoc = 3

        RevisarDocumentos()

        TablaPrincipal = "tiquete"
        TablaDetalle = "tiquetedetalle"
        Parametro = "IdTiquete"
        TipoDoc = 4

        RevisarDocumentos()

    End Sub


    Sub RevisarDocumentos()
        Try
            ' All ids are read into this list first, so the reader is closed before the
            ' per-document COUNT queries reuse the same connection.
            Dim documentosATI As New List(Of Integer)

            ' Conectar a la base de datos
            ConexionDB.Conectar()

            ' Obtener los IDs de los documentos desde la tabla principal
            Dim queryTodosLosDocumentos As String = $"SELECT Id FROM {TablaPrincipal}"
            Using cmd As New MySqlCommand(queryTodosLosDocumentos, ConexionDB.Conexion)

                Using reader As MySqlDataReader = cmd.ExecuteReader()
                    While reader.Read()
                        documentosATI.Add(reader.GetInt32("Id"))
                    End While
                End Using
            End Using

            ConexionDB.Desconectar()

            ' Revisar cada documento en la lista local
            For Each idFactura As Integer In documentosATI
                Try
                    ' Connects again for each document, and the Finally always disconnects, so an
                    ' error on one id is shown and the loop moves on to the next id.
                    ConexionDB.Conectar()

                    ' Verificar la existencia en las tablas relevantes
                    Dim existeEnDetalle As Boolean = ExisteEnTiqueteDetalle(idFactura)
                    Dim existeEnFacturaElectronica As Boolean = ExisteEnFacturaElectronicaTI(idFactura)

                    ' Si no existe en ninguna de las dos tablas, ejecutar el proceso de revisión
                    If Not existeEnDetalle AndAlso Not existeEnFacturaElectronica Then
                        Funciones.Process_Revisor()
                    End If

                Catch ex As Exception
                    MessageBox.Show($"Error al procesar documento Id {idFactura}: {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    ConexionDB.Desconectar() ' Desconectar la conexión después de procesar cada documento
                End Try
            Next

        Catch ex As Exception
            MessageBox.Show("El proceso de revisión de documentos ha finalizado. " & ex.Message, "Proceso completado", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Finally
            ConexionDB.Desconectar()
        End Try
    End Sub


    Private Function ExisteEnTiqueteDetalle(idDocumento As Integer) As Boolean

        ' The table and column names come from the shared fields; only the id is bound as a
        ' parameter.
        Dim consulta As String = $"SELECT COUNT(*) FROM {TablaDetalle} WHERE {Parametro} = @Id"
        Dim cmd As New MySqlCommand(consulta, ConexionDB.Conexion)
        cmd.Parameters.AddWithValue("@Id", idDocumento)
        Dim resultado As Object = cmd.ExecuteScalar()
        ' COUNT(*) always returns one row, so a missing document gives 0 and False.
        Return Convert.ToInt32(resultado) > 0
    End Function

    Private Function ExisteEnFacturaElectronicaTI(idDocumento As Integer) As Boolean

        ' ConsecutivoInterno is matched with the document's Id, and TipoDoc keeps the four kinds
        ' apart within the one table.
        Dim consulta As String = "SELECT COUNT(*) FROM facturaelectronica WHERE ConsecutivoInterno = @Id AND TipoDocumento = @TipoDoc"
        Dim cmd As New MySqlCommand(consulta, ConexionDB.Conexion)
        cmd.Parameters.AddWithValue("@Id", idDocumento)
        cmd.Parameters.AddWithValue("@TipoDoc", TipoDoc)
        Dim resultado As Object = cmd.ExecuteScalar()
        Return Convert.ToInt32(resultado) > 0
    End Function

End Module
