' Loads single database records into shared objects on VariablesClases and into module-level
' globals. Each loader does the same steps in order: it replaces its target with a fresh instance,
' opens the connection with Conectar, and queries through buscar or through a MySqlCommand on
' Conexion. It then copies the first row's columns and shows a message when no row exists, and
' Desconectar runs last. Callers must set the key in PasaCodigo, TerminalTXT or
' VariablesClases.Terminal before calling. Results come back only through shared state such as
' Respuesta, EstadoDeCaja, SaldoPendiente and EnvioXml. Methods with and without the _old suffix
' read the same tables but differ in exception handling and NULL conversion.
Imports MySql.Data.MySqlClient

Module ConsultasSQL
    ''' <summary>
    ''' Fills VariablesClases.Empresa from the Empresa row whose Id is the fixed key 1, so only one
    ''' issuer row is ever read. No Try surrounds the work, so an exception from the query or a
    ''' column lookup leaves before the final Desconectar.
    ''' </summary>
    Public Sub CargarDatosEmisor_old()
        ' The object is replaced before the query, so when the row is missing callers see a new
        ' empty clsEmpresa rather than the previous issuer.
        VariablesClases.Empresa = New clsEmpresa
        Conectar()
        Dim Datos As MySqlDataReader = buscar("Empresa", "*", "where Id=?", "1")
        If hayDatos(Datos) Then
            ' Read is reached only after hayDatos reports data, and only the first row is copied.
            Datos.Read()
            ' Id is assigned from the raw column value through implicit conversion. The other
            ' fields use ToString, which turns a NULL column into an empty string.
            VariablesClases.Empresa.Id = Datos.Item("Id")
            VariablesClases.Empresa.NombreComercial = Datos.Item("NombreComercial").ToString
            VariablesClases.Empresa.Representante = Datos.Item("Representante").ToString
            VariablesClases.Empresa.Cedula = Datos.Item("Cedula").ToString
            VariablesClases.Empresa.TipoCedula = Datos.Item("TipoCedula").ToString
            VariablesClases.Empresa.Direccion1 = Datos.Item("Direccion1").ToString
            VariablesClases.Empresa.Direccion2 = Datos.Item("Direccion2").ToString
            VariablesClases.Empresa.Telefono = Datos.Item("Telefono").ToString
            VariablesClases.Empresa.Celular = Datos.Item("Celular").ToString
            VariablesClases.Empresa.Fax = Datos.Item("Fax").ToString
            VariablesClases.Empresa.CorreoElectronico = Datos.Item("CorreoElectronico").ToString
            VariablesClases.Empresa.Web = Datos.Item("Web").ToString
            VariablesClases.Empresa.RegistroTributario = Datos.Item("RegistroTributario").ToString
            VariablesClases.Empresa.CodigoBarrio = Datos.Item("CodigoBarrio").ToString
            VariablesClases.Empresa.Barrio = Datos.Item("Barrio").ToString
            VariablesClases.Empresa.CodigoDistrito = Datos.Item("CodigoDistrito").ToString
            VariablesClases.Empresa.Distrito = Datos.Item("Distrito").ToString
            VariablesClases.Empresa.CodigoCanton = Datos.Item("CodigoCanton").ToString
            VariablesClases.Empresa.Canton = Datos.Item("Canton").ToString
            VariablesClases.Empresa.CodigoProvincia = Datos.Item("CodigoProvincia").ToString
            VariablesClases.Empresa.Provincia = Datos.Item("Provincia").ToString
            VariablesClases.Empresa.CodigoPais = Datos.Item("CodigoPais").ToString
            VariablesClases.Empresa.Pais = Datos.Item("Pais").ToString
            VariablesClases.Empresa.CodigoPostal = Datos.Item("CodigoPostal").ToString
            VariablesClases.Empresa.CasaMatriz = Datos.Item("CasaMatriz").ToString
            VariablesClases.Empresa.Terminal = Datos.Item("Terminal").ToString
            VariablesClases.Empresa.CodigoActividad = Datos.Item("CodigoActividad").ToString
            VariablesClases.Empresa.ProveedorSistemas = Datos.Item("ProveedorSistemas").ToString
        Else
            MessageBox.Show("Registro no existe....")
        End If
        Desconectar()
    End Sub
    ''' <summary>
    ''' Loads the same fixed Empresa row (Id 1) inside Try/Finally, so Desconectar runs even when a
    ''' column lookup or conversion throws. Errors only produce a message and are not rethrown. A
    ''' caller can therefore tell failure from success only by inspecting VariablesClases.Empresa.
    ''' </summary>
    Public Sub CargarDatosEmisor()
        Try

            VariablesClases.Empresa = New clsEmpresa
            Conectar()

            ' Declared before assignment so that the close step below can test it for Nothing.
            Dim Datos As MySqlDataReader = Nothing
            Datos = buscar("Empresa", "*", "WHERE Id =?", "1")

            If hayDatos(Datos) Then
                Datos.Read()

                ' Every column, Id included, goes through ToString here, so a NULL value becomes
                ' an empty string instead of throwing.
                VariablesClases.Empresa.Id = Datos.Item("Id").ToString
                VariablesClases.Empresa.NombreComercial = Datos.Item("NombreComercial").ToString
                VariablesClases.Empresa.Representante = Datos.Item("Representante").ToString
                VariablesClases.Empresa.Cedula = Datos.Item("Cedula").ToString
                VariablesClases.Empresa.TipoCedula = Datos.Item("TipoCedula").ToString
                VariablesClases.Empresa.Direccion1 = Datos.Item("Direccion1").ToString
                VariablesClases.Empresa.Direccion2 = Datos.Item("Direccion2").ToString
                VariablesClases.Empresa.Telefono = Datos.Item("Telefono").ToString
                VariablesClases.Empresa.Celular = Datos.Item("Celular").ToString
                VariablesClases.Empresa.Fax = Datos.Item("Fax").ToString
                VariablesClases.Empresa.CorreoElectronico = Datos.Item("CorreoElectronico").ToString
                VariablesClases.Empresa.Web = Datos.Item("Web").ToString
                VariablesClases.Empresa.RegistroTributario = Datos.Item("RegistroTributario").ToString
                VariablesClases.Empresa.CodigoBarrio = Datos.Item("CodigoBarrio").ToString
                VariablesClases.Empresa.Barrio = Datos.Item("Barrio").ToString
                VariablesClases.Empresa.CodigoDistrito = Datos.Item("CodigoDistrito").ToString
                VariablesClases.Empresa.Distrito = Datos.Item("Distrito").ToString
                VariablesClases.Empresa.CodigoCanton = Datos.Item("CodigoCanton").ToString
                VariablesClases.Empresa.Canton = Datos.Item("Canton").ToString
                VariablesClases.Empresa.CodigoProvincia = Datos.Item("CodigoProvincia").ToString
                VariablesClases.Empresa.Provincia = Datos.Item("Provincia").ToString
                VariablesClases.Empresa.CodigoPais = Datos.Item("CodigoPais").ToString
                VariablesClases.Empresa.Pais = Datos.Item("Pais").ToString
                VariablesClases.Empresa.CodigoPostal = Datos.Item("CodigoPostal").ToString
                VariablesClases.Empresa.CasaMatriz = Datos.Item("CasaMatriz").ToString
                VariablesClases.Empresa.Terminal = Datos.Item("Terminal").ToString
                VariablesClases.Empresa.CodigoActividad = Datos.Item("CodigoActividad").ToString
                VariablesClases.Empresa.ProveedorSistemas = Datos.Item("ProveedorSistemas").ToString
            Else
                MessageBox.Show("Registro no existe....Empresa")

            End If


            ' The reader is closed only on the path without exceptions. When anything above
            ' throws, control jumps to Catch and only Desconectar runs.
            If Not IsNothing(Datos) Then
                Datos.Close()
            End If

        Catch ex As Exception

            ' The message is the only error signal. VariablesClases.Empresa keeps whatever fields
            ' were copied before the failure.
            MessageBox.Show("Error al cargar los datos: " & ex.Message)

        Finally
            Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the product whose Codigo equals PasaCodigo, which the caller must set first, and
    ''' reports the outcome in Respuesta. Numeric columns are assigned directly from the reader, so
    ''' a NULL in any of them throws, and with no Try the trailing Desconectar is then skipped.
    ''' </summary>
    Public Sub CargarDatosProducto_old()
        VariablesClases.Producto = New clsProducto
        Conectar()
        Dim Datos As MySqlDataReader = buscar("Productos", "*", "where Codigo=?", PasaCodigo)
        If hayDatos(Datos) Then
            Datos.Read()
            ' Set before the fields are copied, so a conversion failure further down leaves
            ' Respuesta True with a partly filled product.
            Respuesta = True
            VariablesClases.Producto.Codigo = Datos.Item("Codigo").ToString
            VariablesClases.Producto.Detalle = Datos.Item("Detalle").ToString
            VariablesClases.Producto.Cabys = Datos.Item("Cabys").ToString
            ' Raw Item values are converted implicitly to the property types. A DBNull in one of
            ' these columns cannot convert and raises an exception.
            VariablesClases.Producto.Costo = Datos.Item("Costo")
            VariablesClases.Producto.Utilidad1 = Datos.Item("Utilidad1")
            VariablesClases.Producto.Utilidad2 = Datos.Item("Utilidad2")
            VariablesClases.Producto.Utilidad3 = Datos.Item("Utilidad3")
            VariablesClases.Producto.Tarifa = Datos.Item("Tarifa")
            VariablesClases.Producto.Precio1 = Datos.Item("Precio1")
            VariablesClases.Producto.Precio2 = Datos.Item("Precio2")
            VariablesClases.Producto.Precio3 = Datos.Item("Precio3")
            VariablesClases.Producto.Pvp = Datos.Item("Pvp")
            VariablesClases.Producto.Existencia = Datos.Item("Existencia")
            VariablesClases.Producto.Minimo = Datos.Item("Minimo")
            VariablesClases.Producto.Maximo = Datos.Item("Maximo")
            VariablesClases.Producto.Descuento = Datos.Item("Descuento")
            VariablesClases.Producto.Estado = Datos.Item("Estado").ToString
            VariablesClases.Producto.UnidadMedida = Datos.Item("UnidadMedida").ToString
            VariablesClases.Producto.Factsinexistencia = Datos.Item("Factsinexistencia")
            VariablesClases.Producto.CodigoTarifa = Datos.Item("CodigoTarifa").ToString
            VariablesClases.Producto.CodigoImpuesto = Datos.Item("CodigoImpuesto").ToString
            VariablesClases.Producto.CodigoPs = Datos.Item("CodigoPs").ToString
            VariablesClases.Producto.IdProveedor = Datos.Item("IdProveedor")
            VariablesClases.Producto.IdCategoria = Datos.Item("IdCategoria")
            VariablesClases.Producto.Peso = Datos.Item("Peso")
            VariablesClases.Producto.Foto = Datos.Item("Foto").ToString
            VariablesClases.Producto.RegistroMedicamento = Datos.Item("RegistroMedicamento").ToString
            VariablesClases.Producto.FormaFarmaceutica = Datos.Item("FormaFarmaceutica").ToString
        Else
            MessageBox.Show("Registro no existe....")
            Respuesta = False
        End If
        Desconectar()
    End Sub
    ''' <summary>
    ''' Same lookup by PasaCodigo into a fresh VariablesClases.Producto, with Respuesta as the
    ''' result flag. It is True when the row is found and every column copies, and False when the
    ''' row is missing or any exception occurs.
    ''' </summary>
    Public Sub CargarDatosProducto()
        ' Created outside Try, so the previous product is discarded even if the connection then
        ' fails.
        VariablesClases.Producto = New clsProducto

        Try
            Conectar()

            Dim Datos As MySqlDataReader = buscar("Productos", "*", "WHERE Codigo=?", PasaCodigo)

            If hayDatos(Datos) Then
                Datos.Read()
                ' Set before copying, but Catch sets it back to False if a later conversion
                ' throws, so True means the whole row was copied.
                Respuesta = True

                VariablesClases.Producto.Codigo = Datos.Item("Codigo").ToString
                VariablesClases.Producto.Detalle = Datos.Item("Detalle").ToString
                VariablesClases.Producto.Cabys = Datos.Item("Cabys").ToString
                ' A NULL numeric column becomes 0 instead of failing. For example, a row with
                ' Costo NULL and Precio1 2500 gives Costo 0 and Precio1 2500. The If expression
                ' yields an Object, so the value still goes through implicit conversion to the
                ' property type.
                VariablesClases.Producto.Costo = If(IsDBNull(Datos.Item("Costo")), 0, Datos.Item("Costo"))
                VariablesClases.Producto.Utilidad1 = If(IsDBNull(Datos.Item("Utilidad1")), 0, Datos.Item("Utilidad1"))
                VariablesClases.Producto.Utilidad2 = If(IsDBNull(Datos.Item("Utilidad2")), 0, Datos.Item("Utilidad2"))
                VariablesClases.Producto.Utilidad3 = If(IsDBNull(Datos.Item("Utilidad3")), 0, Datos.Item("Utilidad3"))
                VariablesClases.Producto.Tarifa = If(IsDBNull(Datos.Item("Tarifa")), 0, Datos.Item("Tarifa"))
                VariablesClases.Producto.Precio1 = If(IsDBNull(Datos.Item("Precio1")), 0, Datos.Item("Precio1"))
                VariablesClases.Producto.Precio2 = If(IsDBNull(Datos.Item("Precio2")), 0, Datos.Item("Precio2"))
                VariablesClases.Producto.Precio3 = If(IsDBNull(Datos.Item("Precio3")), 0, Datos.Item("Precio3"))
                VariablesClases.Producto.Pvp = If(IsDBNull(Datos.Item("Pvp")), 0, Datos.Item("Pvp"))
                VariablesClases.Producto.Existencia = If(IsDBNull(Datos.Item("Existencia")), 0, Datos.Item("Existencia"))
                VariablesClases.Producto.Minimo = If(IsDBNull(Datos.Item("Minimo")), 0, Datos.Item("Minimo"))
                VariablesClases.Producto.Maximo = If(IsDBNull(Datos.Item("Maximo")), 0, Datos.Item("Maximo"))
                VariablesClases.Producto.Descuento = If(IsDBNull(Datos.Item("Descuento")), 0, Datos.Item("Descuento"))
                VariablesClases.Producto.Estado = Datos.Item("Estado").ToString
                VariablesClases.Producto.UnidadMedida = Datos.Item("UnidadMedida").ToString
                ' Factsinexistencia is handled as a number like the price fields, with NULL mapped
                ' to 0 before conversion to the property type.
                VariablesClases.Producto.Factsinexistencia = If(IsDBNull(Datos.Item("Factsinexistencia")), 0, Datos.Item("Factsinexistencia"))
                VariablesClases.Producto.CodigoTarifa = Datos.Item("CodigoTarifa").ToString
                VariablesClases.Producto.CodigoImpuesto = Datos.Item("CodigoImpuesto").ToString
                VariablesClases.Producto.CodigoPs = Datos.Item("CodigoPs").ToString
                VariablesClases.Producto.IdProveedor = If(IsDBNull(Datos.Item("IdProveedor")), 0, Datos.Item("IdProveedor"))
                VariablesClases.Producto.IdCategoria = If(IsDBNull(Datos.Item("IdCategoria")), 0, Datos.Item("IdCategoria"))
                VariablesClases.Producto.Peso = If(IsDBNull(Datos.Item("Peso")), 0, Datos.Item("Peso"))
                VariablesClases.Producto.Foto = Datos.Item("Foto").ToString
                VariablesClases.Producto.RegistroMedicamento = Datos.Item("RegistroMedicamento").ToString
                VariablesClases.Producto.FormaFarmaceutica = Datos.Item("FormaFarmaceutica").ToString
            Else
                MessageBox.Show("Registro no existe....", "Atención", MessageBoxButtons.OK)
                Respuesta = False
            End If
        Catch ex As Exception
            MessageBox.Show("Error al cargar datos: " & ex.Message)
            Respuesta = False
        Finally
            Desconectar()
        End Try
    End Sub
    ''' <summary>
    ''' Fills VariablesClases.Cliente from Clientes where Id equals PasaCodigo. No Respuesta flag is
    ''' set, so a missing client is visible only through the message box and the empty new object.
    ''' CreditoMaximo is assigned without a NULL check, and there is no handler, so an exception
    ''' ends the call before Desconectar.
    ''' </summary>
    Public Sub CargarDatosCliente_old()
        VariablesClases.Cliente = New clsCliente
        Conectar()
        Dim Datos As MySqlDataReader = buscar("Clientes", "*", "where Id =?", PasaCodigo)
        If hayDatos(Datos) Then
            Datos.Read()
            VariablesClases.Cliente.Id = Datos.Item("Id").ToString
            VariablesClases.Cliente.NombreComercial = Datos.Item("NombreComercial").ToString
            VariablesClases.Cliente.Representante = Datos.Item("Representante").ToString
            VariablesClases.Cliente.Cedula = Datos.Item("Cedula").ToString
            VariablesClases.Cliente.TipoCedula = Datos.Item("TipoCedula").ToString
            VariablesClases.Cliente.Telefono = Datos.Item("Telefono").ToString
            VariablesClases.Cliente.CorreoElectronico = Datos.Item("CorreoElectronico").ToString
            VariablesClases.Cliente.MedioPago = Datos.Item("MedioPago").ToString
            VariablesClases.Cliente.Condicion = Datos.Item("Condicion").ToString
            VariablesClases.Cliente.Precio = Datos.Item("Precio").ToString
            VariablesClases.Cliente.Plazo = Datos.Item("Plazo").ToString
            VariablesClases.Cliente.CreditoMaximo = Datos.Item("CreditoMaximo")
            VariablesClases.Cliente.Direccion = Datos.Item("Direccion").ToString
            ' Exoneracion is copied as the column's text, leaving its conversion to the property
            ' type to VB.
            VariablesClases.Cliente.Exoneracion = (Datos.Item("Exoneracion").ToString)
            VariablesClases.Cliente.TipoDocumentoEX = Datos.Item("TipoDocumentoEX").ToString
            VariablesClases.Cliente.NumeroDocumentoEX = Datos.Item("NumeroDocumentoEX").ToString
            VariablesClases.Cliente.Articulo = Datos.Item("Articulo").ToString
            VariablesClases.Cliente.Inciso = Datos.Item("Inciso").ToString
            VariablesClases.Cliente.CodigoInstitucion = Datos.Item("CodigoInstitucion").ToString
            VariablesClases.Cliente.FechaEmisionEX = Datos.Item("FechaEmisionEX").ToString
            VariablesClases.Cliente.TarifaExonerada = Datos.Item("TarifaExonerada").ToString
            VariablesClases.Cliente.CodigoActividad = Datos.Item("CodigoActividad").ToString
        Else
            MessageBox.Show("Registro no existe....")
        End If
        Desconectar()
    End Sub
    ''' <summary>
    ''' Loads the client keyed by PasaCodigo with NULL handling for CreditoMaximo and Exoneracion. A
    ''' missing row or an error only produces a message, and Finally always runs Desconectar.
    ''' </summary>
    Public Sub CargarDatosCliente()
        Try
            VariablesClases.Cliente = New clsCliente

            Conectar()

            Dim Datos As MySqlDataReader = buscar("Clientes", "*", "WHERE Id = ?", PasaCodigo)

            If hayDatos(Datos) Then
                Datos.Read()

                VariablesClases.Cliente.Id = Datos.Item("Id").ToString
                VariablesClases.Cliente.NombreComercial = Datos.Item("NombreComercial").ToString
                VariablesClases.Cliente.Representante = Datos.Item("Representante").ToString
                VariablesClases.Cliente.Cedula = Datos.Item("Cedula").ToString
                VariablesClases.Cliente.TipoCedula = Datos.Item("TipoCedula").ToString
                VariablesClases.Cliente.Telefono = Datos.Item("Telefono").ToString
                VariablesClases.Cliente.CorreoElectronico = Datos.Item("CorreoElectronico").ToString
                VariablesClases.Cliente.MedioPago = Datos.Item("MedioPago").ToString
                VariablesClases.Cliente.Condicion = Datos.Item("Condicion").ToString
                VariablesClases.Cliente.Precio = Datos.Item("Precio").ToString
                VariablesClases.Cliente.Plazo = Datos.Item("Plazo").ToString
                ' A NULL credit limit becomes 0, so a client with no limit recorded reads as
                ' having a limit of zero.
                VariablesClases.Cliente.CreditoMaximo = If(IsDBNull(Datos.Item("CreditoMaximo")), 0, Datos.Item("CreditoMaximo"))
                VariablesClases.Cliente.Direccion = Datos.Item("Direccion").ToString


                ' Convert.ToBoolean accepts a Boolean or a number, where 1 gives True and 0 gives
                ' False. NULL is mapped to False here because Convert.ToBoolean throws on DBNull.
                If Not IsDBNull(Datos.Item("Exoneracion")) Then
                    VariablesClases.Cliente.Exoneracion = Convert.ToBoolean(Datos.Item("Exoneracion"))
                Else
                    VariablesClases.Cliente.Exoneracion = False
                End If
                VariablesClases.Cliente.TipoDocumentoEX = Datos.Item("TipoDocumentoEX").ToString
                VariablesClases.Cliente.NumeroDocumentoEX = Datos.Item("NumeroDocumentoEX").ToString
                VariablesClases.Cliente.Articulo = Datos.Item("Articulo").ToString
                VariablesClases.Cliente.Inciso = Datos.Item("Inciso").ToString
                VariablesClases.Cliente.CodigoInstitucion = Datos.Item("CodigoInstitucion").ToString
                VariablesClases.Cliente.FechaEmisionEX = Datos.Item("FechaEmisionEX").ToString
                VariablesClases.Cliente.TarifaExonerada = Datos.Item("TarifaExonerada").ToString
                VariablesClases.Cliente.CodigoActividad = Datos.Item("CodigoActividad").ToString
            Else
                MessageBox.Show("Registro del cliente no existe....", "Atención", MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
        Finally
            Desconectar()
        End Try
    End Sub
    ''' <summary>
    ''' Reads the supplier row from Proveedores by PasaCodigo into a new VariablesClases.Proveedor.
    ''' There is no exception handling, so a failure such as a NULL CreditoMaximo propagates to the
    ''' caller and the final Desconectar is not reached.
    ''' </summary>
    Public Sub CargarDatosProveedor_old()
        VariablesClases.Proveedor = New clsProveedor
        Conectar()
        Dim Datos As MySqlDataReader = buscar("Proveedores", "*", "where Id =?", PasaCodigo)
        If hayDatos(Datos) Then
            Datos.Read()
            VariablesClases.Proveedor.Id = Datos.Item("Id").ToString
            VariablesClases.Proveedor.NombreComercial = Datos.Item("NombreComercial").ToString
            VariablesClases.Proveedor.Representante = Datos.Item("Representante").ToString
            VariablesClases.Proveedor.Cedula = Datos.Item("Cedula").ToString
            VariablesClases.Proveedor.TipoCedula = Datos.Item("TipoCedula").ToString
            VariablesClases.Proveedor.Telefono = Datos.Item("Telefono").ToString
            VariablesClases.Proveedor.CorreoElectronico = Datos.Item("CorreoElectronico").ToString
            VariablesClases.Proveedor.MedioPago = Datos.Item("MedioPago").ToString
            VariablesClases.Proveedor.Condicion = Datos.Item("Condicion").ToString
            VariablesClases.Proveedor.Plazo = Datos.Item("Plazo").ToString
            VariablesClases.Proveedor.CreditoMaximo = Datos.Item("CreditoMaximo")
            VariablesClases.Proveedor.Direccion = Datos.Item("Direccion").ToString
        Else
            MessageBox.Show("Registro no existe....")
        End If
        Desconectar()
    End Sub
    ''' <summary>
    ''' Rejects an empty PasaCodigo before querying and converts CreditoMaximo to Decimal, using 0
    ''' for NULL. The reader is closed explicitly, and then Finally disconnects.
    ''' </summary>
    Public Sub CargarDatosProveedor()
        Try
            VariablesClases.Proveedor = New clsProveedor
            ' Conectar runs before the PasaCodigo check, so even a rejected call opens and then
            ' closes the connection.
            Conectar()

            ' Ensure PasaCodigo is valid before executing
            If String.IsNullOrEmpty(PasaCodigo) Then
                MessageBox.Show("El código del proveedor no es válido.")
                ' Return inside Try still runs Finally, so Desconectar is called.
                ' VariablesClases.Proveedor is left as the fresh empty object.
                Return
            End If

            Dim Datos As MySqlDataReader = buscar("Proveedores", "*", "WHERE Id = ?", PasaCodigo)

            If hayDatos(Datos) Then
                Datos.Read()
                VariablesClases.Proveedor.Id = Datos.Item("Id").ToString
                VariablesClases.Proveedor.NombreComercial = Datos.Item("NombreComercial").ToString
                VariablesClases.Proveedor.Representante = Datos.Item("Representante").ToString
                VariablesClases.Proveedor.Cedula = Datos.Item("Cedula").ToString
                VariablesClases.Proveedor.TipoCedula = Datos.Item("TipoCedula").ToString
                VariablesClases.Proveedor.Telefono = Datos.Item("Telefono").ToString
                VariablesClases.Proveedor.CorreoElectronico = Datos.Item("CorreoElectronico").ToString
                VariablesClases.Proveedor.MedioPago = Datos.Item("MedioPago").ToString
                VariablesClases.Proveedor.Condicion = Datos.Item("Condicion").ToString
                VariablesClases.Proveedor.Plazo = Datos.Item("Plazo").ToString
                ' The value is tested against DBNull.Value and converted with Convert.ToDecimal. A
                ' NULL gives 0D, and a value such as 150000 becomes the Decimal 150000.
                VariablesClases.Proveedor.CreditoMaximo = If(Datos.Item("CreditoMaximo") Is DBNull.Value, 0D, Convert.ToDecimal(Datos.Item("CreditoMaximo")))
                VariablesClases.Proveedor.Direccion = Datos.Item("Direccion").ToString
            Else
                MessageBox.Show("El registro no existe.", "Atención", MessageBoxButtons.OK)
            End If
            ' Runs whether or not a row was found, but is skipped when anything above throws.
            ' Finally still disconnects in that case.
            Datos.Close()
        Catch ex As Exception
            MessageBox.Show("Error al cargar los datos: " & ex.Message)
        Finally
            Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Copies a category's Id and Nombre into a new VariablesClases.Categoria for the key in
    ''' PasaCodigo. Both fields go through ToString, so NULLs become empty strings. Only a failure
    ''' in the query or connection would skip Desconectar.
    ''' </summary>
    Public Sub CargarDatosCategoria_old()
        VariablesClases.Categoria = New clsCategorias
        Conectar()

        Dim Datos As MySqlDataReader = buscar("Categorias", "*", "where Id =?", PasaCodigo)
        If hayDatos(Datos) Then
            Datos.Read()
            VariablesClases.Categoria.Id = Datos.Item("Id").ToString
            VariablesClases.Categoria.Nombre = Datos.Item("Nombre").ToString
        Else
            MessageBox.Show("Registro no existe....")
        End If
        Desconectar()
    End Sub
    ''' <summary>
    ''' Same category lookup wrapped in Try/Finally. On a missing row or an error the new object
    ''' stays empty and only a message tells the user.
    ''' </summary>
    Public Sub CargarDatosCategoria()
        Try
            VariablesClases.Categoria = New clsCategorias
            Conectar()
            Dim Datos As MySqlDataReader = buscar("Categorias", "*", "WHERE Id = ?", PasaCodigo)
            If hayDatos(Datos) Then
                Datos.Read()
                VariablesClases.Categoria.Id = Datos.Item("Id").ToString
                VariablesClases.Categoria.Nombre = Datos.Item("Nombre").ToString
            Else
                MessageBox.Show("Registro no existe....")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al cargar los datos: " & ex.Message)
        Finally
            Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Sets Respuesta to whether any CierreCajas row matched the register in TerminalTXT, and sets
    ''' EstadoDeCaja to ABIERTA or CERRADA. Every row returned is scanned. Conectar and the command
    ''' setup sit outside Try, and only MySqlException is caught, so any other exception reaches the
    ''' caller after Finally disconnects.
    ''' </summary>
    Public Sub BuscarEstadoDeCaja_old()

        Conectar()
        ' The register id is bound as the @IdCaja parameter rather than concatenated into the SQL
        ' text.
        Dim sqlBuscarEstadoCaja As MySqlCommand = New MySqlCommand("SELECT * FROM CierreCajas WHERE CierreCajas.IdCaja=@IdCaja", Conexion)
        sqlBuscarEstadoCaja.Parameters.AddWithValue("@IdCaja", TerminalTXT)
        Dim leer As MySqlDataReader

        Try

            leer = sqlBuscarEstadoCaja.ExecuteReader

            Respuesta = False
            'Solo hay una linea para cada caja
            While leer.Read
                ' Respuesta becomes True on the first matching row and stays True. Each later
                ' match overwrites EstadoDeCaja, so rows reading ABIERTA and then CERRADA leave
                ' CERRADA.
                If TerminalTXT = leer.Item("IdCaja") Then
                    Respuesta = True
                    If leer.Item("EstadoCaja").ToString = "ABIERTA" Then
                        EstadoDeCaja = "ABIERTA"
                    Else
                        EstadoDeCaja = "CERRADA"
                    End If

                End If
            End While
            ' No matching row means the register is treated as closed.
            If Respuesta = False Then EstadoDeCaja = "CERRADA"

        Catch ex As MySqlException

            MsgBox(ex.Message)

        Finally

            Desconectar()
            sqlBuscarEstadoCaja = Nothing
            leer = Nothing

        End Try
        ' Desconectar runs a second time, after Finally has already called it on every path that
        ' reaches this point.
        Desconectar()


    End Sub
    ''' <summary>
    ''' Reads only EstadoCaja from the first CierreCajas row for TerminalTXT. Respuesta is True when
    ''' such a row exists. EstadoDeCaja is ABIERTA only when the column reads ABIERTA and is CERRADA
    ''' otherwise, including when no row exists. For example, a stored PENDIENTE gives Respuesta
    ''' True and EstadoDeCaja CERRADA.
    ''' </summary>
    Public Sub BuscarEstadoDeCaja()
        Conectar()

        Dim sqlBuscarEstadoCaja As MySqlCommand = New MySqlCommand("SELECT EstadoCaja FROM CierreCajas WHERE IdCaja = @IdCaja", Conexion)
        sqlBuscarEstadoCaja.Parameters.AddWithValue("@IdCaja", TerminalTXT)

        Dim leer As MySqlDataReader

        Try
            leer = sqlBuscarEstadoCaja.ExecuteReader()

            Respuesta = False

            ' Only the first row is consulted, so when several rows share the IdCaja, the order
            ' the server returns them in decides the state.
            If leer.Read() Then
                Respuesta = True
                If leer.Item("EstadoCaja").ToString = "ABIERTA" Then
                    EstadoDeCaja = "ABIERTA"
                Else
                    EstadoDeCaja = "CERRADA"
                End If
            End If

            If Respuesta = False Then EstadoDeCaja = "CERRADA"

        Catch ex As MySqlException
            ' Only MySqlException is handled. If the failure comes before the reader runs,
            ' EstadoDeCaja and Respuesta keep their earlier values.
            MsgBox(ex.Message)
        Finally
            Desconectar()
            sqlBuscarEstadoCaja = Nothing
            leer = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Totals the credit invoices of the client in PasaCodigo into SaldoPendiente. buscar receives
    ''' an aggregate column list and a GROUP BY ... HAVING clause, so the groups are filtered to
    ''' this client and Condicion Crédito, leaving at most one row. The sum is assigned as text, and
    ''' VB converts it to SaldoPendiente's type.
    ''' </summary>
    Public Sub SumarPendientes_old()
        ' Reset first, so a client with no credit invoices reads 0.
        SaldoPendiente = 0.0
        Conectar()
        ' Example: invoices of 10000 and 5000 under Crédito plus one of 3000 under another
        ' Condicion for the same client give one row with SumaDeTotal 15000.
        Dim Datos As MySqlDataReader = buscar("Factura", " Factura.IdCliente, Factura.Condicion, Sum(Factura.Total) AS SumaDeTotal", "GROUP BY Factura.IdCliente, Factura.Condicion HAVING Factura.IdCliente =? AND Factura.Condicion='Crédito'", PasaCodigo)
        If hayDatos(Datos) Then
            Datos.Read()
            SaldoPendiente = Datos.Item("SumaDeTotal").ToString
        Else
            SaldoPendiente = 0.0
        End If
        Desconectar()

    End Sub
    ''' <summary>
    ''' Computes the same credit total, converted with Convert.ToDecimal inside Try. If all of the
    ''' client's credit invoices have a NULL Total, SUM returns NULL and Convert.ToDecimal throws on
    ''' DBNull. The general Catch then shows its message, and SaldoPendiente stays at the 0 set
    ''' above.
    ''' </summary>
    Public Sub SumarPendientes()
        Try
            SaldoPendiente = 0.0
            Conectar()

            ' The server compares the accented literal 'Crédito' using the column's collation.
            ' Invoices whose Condicion does not match it are not summed.
            Dim Datos As MySqlDataReader = buscar("Factura", " Factura.IdCliente, Factura.Condicion, Sum(Factura.Total) AS SumaDeTotal", "GROUP BY Factura.IdCliente, Factura.Condicion HAVING Factura.IdCliente =? AND Factura.Condicion='Crédito'", PasaCodigo)

            If hayDatos(Datos) Then
                Datos.Read()
                SaldoPendiente = Convert.ToDecimal(Datos.Item("SumaDeTotal"))
            Else
                SaldoPendiente = 0.0
            End If

            ' Desconectar runs here and again in Finally on the success path.
            Desconectar()

        Catch mysqlEx As MySqlException
            ' MySqlException is caught first, so database errors get their own message and
            ' anything else falls to the general handler.
            MessageBox.Show("Error al conectar con la base de datos: " & mysqlEx.Message)

        Catch ex As Exception
            MessageBox.Show("Ha ocurrido un error: " & ex.Message)
        Finally
            Desconectar()
        End Try
    End Sub
    ''' <summary>
    ''' Finds the ArqueoCajas row marked ABIERTA for VariablesClases.Terminal.Id and copies it into
    ''' a fresh VariablesClases.Arqueo. When no such row exists, only EstadoCaja is set, to CERRADA.
    ''' </summary>
    Public Sub CargarUltimoArqueo_old()
        Dim EstadoCajas As String = "ABIERTA"
        Dim encontroCaja As Boolean = False
        VariablesClases.Arqueo = New clsAqueoCaja
        Conectar()

        ' The state literal is concatenated into the clause, while the terminal id is passed as
        ' the value for the ?. Because EstadoCajas is a fixed local, the text always reads where
        ' ArqueoCajas.EstadoCaja='ABIERTA'.
        Dim Datos As MySqlDataReader = buscar("ArqueoCajas", "*", "where ArqueoCajas.EstadoCaja='" & EstadoCajas & "' AND ArqueoCajas.IdCaja =?", VariablesClases.Terminal.Id)
        If hayDatos(Datos) Then
            encontroCaja = True
            ' If several open counts exist for the terminal, only the first row returned is
            ' copied.
            Datos.Read()
            VariablesClases.Arqueo.Id = Datos.Item("Id").ToString
            VariablesClases.Arqueo.FechaInicio = Datos.Item("FechaInicio").ToString
            VariablesClases.Arqueo.IdCaja = Datos.Item("IdCaja").ToString
            VariablesClases.Arqueo.IdCajero = Datos.Item("IdCajero").ToString
            VariablesClases.Arqueo.HoraInicio = Datos.Item("HoraInicio").ToString
            VariablesClases.Arqueo.EfectivoInicio = Datos.Item("EfectivoInicio").ToString
            VariablesClases.Arqueo.FechaCierre = Datos.Item("FechaCierre").ToString
            VariablesClases.Arqueo.HoraCierre = Datos.Item("HoraCierre").ToString
            VariablesClases.Arqueo.EfectivoCierre = Datos.Item("EfectivoCierre").ToString
            VariablesClases.Arqueo.EfectivoVenta = Datos.Item("EfectivoVenta").ToString
            VariablesClases.Arqueo.VentaTarjeta = Datos.Item("VentaTarjeta").ToString
            VariablesClases.Arqueo.PagosRecibidos = Datos.Item("PagosRecibidos").ToString
            VariablesClases.Arqueo.VentaCredito = Datos.Item("VentaCredito").ToString
            VariablesClases.Arqueo.NotaCredito = Datos.Item("NotaCredito").ToString
            VariablesClases.Arqueo.Cheque = Datos.Item("Cheque").ToString
            VariablesClases.Arqueo.Transferencia = Datos.Item("Transferencia").ToString
            ' EstadoCaja is assigned without ToString. Given the filter, a row found here carries
            ' ABIERTA.
            VariablesClases.Arqueo.EstadoCaja = Datos.Item("EstadoCaja")
        Else
            ' encontroCaja is still False on this branch, so CERRADA is set whenever no row
            ' matches.
            If encontroCaja = False Then
                VariablesClases.Arqueo.EstadoCaja = "CERRADA"
            End If
        End If
        Desconectar()
    End Sub
    ''' <summary>
    ''' Same open-count lookup inside Try/Finally. If VariablesClases.Terminal is Nothing, reading
    ''' its Id throws before the query, and the general Catch reports it.
    ''' </summary>
    Public Sub CargarUltimoArqueo()
        Dim EstadoCajas As String = "ABIERTA"
        Dim encontroCaja As Boolean = False
        ' Replaced before Try, so even a failed load leaves callers a new object rather than the
        ' previous count.
        VariablesClases.Arqueo = New clsAqueoCaja
        Try
            Conectar()

            Dim Datos As MySqlDataReader = buscar("ArqueoCajas", "*", "where ArqueoCajas.EstadoCaja='" & EstadoCajas & "' AND ArqueoCajas.IdCaja =?", VariablesClases.Terminal.Id)
            If hayDatos(Datos) Then
                encontroCaja = True
                Datos.Read()
                VariablesClases.Arqueo.Id = Datos.Item("Id").ToString
                VariablesClases.Arqueo.FechaInicio = Datos.Item("FechaInicio").ToString
                VariablesClases.Arqueo.IdCaja = Datos.Item("IdCaja").ToString
                VariablesClases.Arqueo.IdCajero = Datos.Item("IdCajero").ToString
                VariablesClases.Arqueo.HoraInicio = Datos.Item("HoraInicio").ToString
                VariablesClases.Arqueo.EfectivoInicio = Datos.Item("EfectivoInicio").ToString
                VariablesClases.Arqueo.FechaCierre = Datos.Item("FechaCierre").ToString
                VariablesClases.Arqueo.HoraCierre = Datos.Item("HoraCierre").ToString
                VariablesClases.Arqueo.EfectivoCierre = Datos.Item("EfectivoCierre").ToString
                VariablesClases.Arqueo.EfectivoVenta = Datos.Item("EfectivoVenta").ToString
                VariablesClases.Arqueo.VentaTarjeta = Datos.Item("VentaTarjeta").ToString
                VariablesClases.Arqueo.PagosRecibidos = Datos.Item("PagosRecibidos").ToString
                VariablesClases.Arqueo.VentaCredito = Datos.Item("VentaCredito").ToString
                VariablesClases.Arqueo.NotaCredito = Datos.Item("NotaCredito").ToString
                VariablesClases.Arqueo.Cheque = Datos.Item("Cheque").ToString
                VariablesClases.Arqueo.Transferencia = Datos.Item("Transferencia").ToString
                VariablesClases.Arqueo.EstadoCaja = Datos.Item("EstadoCaja")
            Else
                If encontroCaja = False Then
                    VariablesClases.Arqueo.EstadoCaja = "CERRADA"
                End If
            End If

        Catch mysqlEx As MySqlException
            ' CERRADA is set only on the no-row branch. After an exception, EstadoCaja keeps
            ' whatever the new clsAqueoCaja started with.
            MessageBox.Show("Error en la base de datos: " & mysqlEx.Message)
        Catch ex As Exception
            MessageBox.Show("Error inesperado: " & ex.Message)
        Finally
            Desconectar()
        End Try
    End Sub

    ''' <summary>
    ''' Fills a new VariablesClases.Cajero from Cajeros by PasaCodigo. Id is copied without
    ''' ToString, so it relies on implicit conversion. With no handler, an exception there ends the
    ''' call before Desconectar.
    ''' </summary>
    Public Sub CargarDatosCajero_old()
        VariablesClases.Cajero = New clsCajeros
        Conectar()
        Dim Datos As MySqlDataReader = buscar("Cajeros", "*", "where Id =?", PasaCodigo)
        If hayDatos(Datos) Then
            Datos.Read()
            VariablesClases.Cajero.Id = Datos.Item("Id")
            VariablesClases.Cajero.Nombre = Datos.Item("Nombre").ToString
            VariablesClases.Cajero.Cedula = Datos.Item("Cedula").ToString
            VariablesClases.Cajero.Telefono = Datos.Item("Telefono").ToString
        Else
            MessageBox.Show("Registro no existe....")
        End If
        Desconectar()
    End Sub
    ''' <summary>
    ''' Same cashier lookup inside Try/Finally. The fields are copied in order, so a conversion
    ''' failure on Id means Nombre, Cedula and Telefono are never copied.
    ''' </summary>
    Public Sub CargarDatosCajero()
        Try
            VariablesClases.Cajero = New clsCajeros
            Conectar()

            Dim Datos As MySqlDataReader = buscar("Cajeros", "*", "WHERE Id = ?", PasaCodigo)

            If hayDatos(Datos) Then
                Datos.Read()
                VariablesClases.Cajero.Id = Datos.Item("Id")
                VariablesClases.Cajero.Nombre = Datos.Item("Nombre").ToString
                VariablesClases.Cajero.Cedula = Datos.Item("Cedula").ToString
                VariablesClases.Cajero.Telefono = Datos.Item("Telefono").ToString
            Else
                MessageBox.Show("Registro no existe....")
            End If
        Catch ex As Exception
            MessageBox.Show("Error al cargar los datos: " & ex.Message)
        Finally
            Desconectar()
        End Try
    End Sub

    Public Function IdRegistrado(id As String) As Boolean
        Dim sqlBusqueda As MySqlCommand
        Dim leer As MySqlDataReader
        Dim Retorno As Boolean = False

        Conectar()
        Try
            If IdDetalle = "IdProducto" Then
                sqlBusqueda = New MySqlCommand("Select * from " & TablaFactura & " where " & IdDetalle & "=@id", Conexion)
            Else
                sqlBusqueda = New MySqlCommand("Select * from " & TablaFactura & " where " & IdDetalle & "=@id", Conexion)
            End If
            sqlBusqueda.Parameters.AddWithValue("@id", id)
            leer = sqlBusqueda.ExecuteReader
            ' One matching row is enough, and the reader is not read further.
            If leer.Read() Then
                Retorno = True
            End If
            ' With no Finally block, Desconectar is called here on success and in Catch on
            ' failure.
            Desconectar()
        Catch ex As Exception
            Desconectar()
            ' The full exception text, stack trace included, is shown. Retorno stays False, so the
            ' caller treats an error as not registered.
            MsgBox("Error en el procedimiento: " & ex.ToString)
        End Try
        Return Retorno
    End Function
    ''' <summary>
    ''' Reads the EnvioXml flag as text; on any error EnvioXml is left unchanged and a message is shown.
    ''' </summary>
    Public Sub BuscaEnvioXML_old()
        Try
            Conectar()
            Dim comando As MySqlCommand

            comando = Conexion.CreateCommand()
            ' When no Hacienda row with Id '1' exists, EnvioXml stays unchanged and no message is
            ' shown. The first column is read as text, so a NULL gives an empty string.
            comando.CommandText = "select  EnvioXml from Hacienda where Id='1'"
            Dim Datos As MySqlDataReader
            Datos = comando.ExecuteReader
            If Datos.Read() Then
                EnvioXml = Datos.Item(0).ToString
            End If
            Desconectar()

        Catch ex As Exception
            MessageBox.Show("Registro no existe Envio Xml...." & ex.Message)
        Finally
            Desconectar()
        End Try


    End Sub
    ''' <summary>
    ''' Reads the EnvioXml flag from the Hacienda row with Id 1 as a Boolean. NULL gives False and a
    ''' numeric 1 gives True through CBool. A missing row leaves EnvioXml untouched without any
    ''' message.
    ''' </summary>
    Public Sub BuscaEnvioXML()
        Try
            Conectar()

            Dim comando As MySqlCommand
            comando = Conexion.CreateCommand()
            comando.CommandText = "SELECT EnvioXml FROM Hacienda WHERE Id = 1"

            Dim Datos As MySqlDataReader
            Datos = comando.ExecuteReader()

            If Datos.Read() Then
                EnvioXml = If(Not IsDBNull(Datos.Item("EnvioXml")), CBool(Datos.Item("EnvioXml")), False)
            End If

            ' Desconectar runs here and again in Finally when no exception occurs.
            Desconectar()

        Catch ex As Exception

            ' Any failure, including a bad conversion of the column, is reported with this text
            ' even though the row may exist.
            MessageBox.Show("Registro no existe Envio Xml...." & ex.Message)
        Finally
            Desconectar()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the seven Encabezado texts, the five Pie texts and Medida from the Encabezados row
    ''' with Id 1 into a new VariablesClases.Ticket, which is replaced before the connection opens.
    ''' </summary>
    Public Sub CargarDatosTicket()
        VariablesClases.Ticket = New clsTicket

        Try

            Conectar()
            ' Using disposes the reader when the block ends, before Finally calls Desconectar.
            ' This happens on the found path, on the not-found path, and when a column lookup
            ' throws.
            Using Datos As MySqlDataReader = buscar("Encabezados", "*", "where Id=?", "1")

                If hayDatos(Datos) Then
                    Datos.Read()
                    ' Id is copied without ToString, so a NULL Id throws. The general Catch
                    ' reports it, and the text fields are never copied.
                    VariablesClases.Ticket.Id = Datos.Item("Id")
                    VariablesClases.Ticket.Encabezado1 = Datos.Item("Encabezado1").ToString
                    VariablesClases.Ticket.Encabezado2 = Datos.Item("Encabezado2").ToString
                    VariablesClases.Ticket.Encabezado3 = Datos.Item("Encabezado3").ToString
                    VariablesClases.Ticket.Encabezado4 = Datos.Item("Encabezado4").ToString
                    VariablesClases.Ticket.Encabezado5 = Datos.Item("Encabezado5").ToString
                    VariablesClases.Ticket.Encabezado6 = Datos.Item("Encabezado6").ToString
                    VariablesClases.Ticket.Encabezado7 = Datos.Item("Encabezado7").ToString
                    VariablesClases.Ticket.Pie1 = Datos.Item("Pie1").ToString
                    VariablesClases.Ticket.Pie2 = Datos.Item("Pie2").ToString
                    VariablesClases.Ticket.Pie3 = Datos.Item("Pie3").ToString
                    VariablesClases.Ticket.Pie4 = Datos.Item("Pie4").ToString
                    VariablesClases.Ticket.Pie5 = Datos.Item("Pie5").ToString
                    VariablesClases.Ticket.Medida = Datos.Item("Medida").ToString
                Else
                    MessageBox.Show("Registro no existe Ticket....!!")
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show("Error al cargar los datos: " & ex.Message)
        Finally
            Desconectar()
        End Try
    End Sub
    ''' <summary>
    ''' Copies four settings from the configuracion row with Id 1 into module-level globals:
    ''' httpURL, ModoUso, ImpresoraCocina and ImpPapel. The values are read as text, so NULL columns
    ''' become empty strings. A missing row leaves all four globals as they were, since nothing
    ''' resets them first.
    ''' </summary>
    Sub CargarDatosCofiguracion()
        Try
            Conectar()

            Dim Datos As MySqlDataReader = buscar("configuracion", "*", "where Id=?", "1")
            If hayDatos(Datos) Then
                Datos.Read()
                httpURL = Datos.Item("HttpURL").ToString
                ModoUso = Datos.Item("ModoUso").ToString
                ImpresoraCocina = Datos.Item("ImpresoraCocina").ToString
                ' The column is Medida but the global is ImpPapel. Encabezados has its own Medida
                ' column, which CargarDatosTicket loads separately into VariablesClases.Ticket.
                ImpPapel = Datos.Item("Medida").ToString
            Else
                MessageBox.Show("Registro no existe Configuracion....")
            End If
        Catch sqlEx As MySqlException
            ' MySqlException is caught before the general Exception, so connection and query
            ' errors get a distinct message.
            MessageBox.Show("Error al ejecutar la consulta o con la conexión: " & sqlEx.Message)
        Catch ex As Exception
            MessageBox.Show("Error inesperado: " & ex.Message)
        Finally
            Desconectar()
        End Try
    End Sub

End Module
