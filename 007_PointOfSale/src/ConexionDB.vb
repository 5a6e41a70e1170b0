Imports MySql.Data.MySqlClient
Imports System.Data
Module ConexionDB
    'Creamos nuestra variable conexion. Si tenemos el servidor instalado
    Public Conexion As MySqlConnection
    Public CadenaConexion As String = String.Format(PathBaseDatos)

    ''' <summary>
    ''' Funcion para conectarse a la base de datos. Devuelve un booleano que indica si esta establecida la conexion con la base de datos
    ''' </summary>
    ''' <returns></returns>
    Public Function Conectar() As Boolean
        ' Each call replaces the module-wide Conexion that every query below uses.
        Conexion = New MySqlConnection(CadenaConexion)
        Try
            'Abrimos la conexion
            Conexion.Open()

            'Chequeamos el estado de la conexion.
            If Conexion.State = ConnectionState.Open Then
                Return True
            Else
                Return False
            End If

            'Esta excepcion se genera cuando se produce un error durante la coneccion con la base de datos
            'En este caso, se informa y se genera una excepcion para que le mensaje sea capturado por el formulario
        Catch ex As MySqlException
            MessageBox.Show("Error de conexión: " & ex.Message)
            Return False
            'Esta excepcion se genera para cualquier otro tipo de error
        Catch ex As Exception
            MessageBox.Show("Error inesperado: " & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Esta funcion desconecta la base de datos actual
    ''' </summary>
    Public Sub Desconectar()
        Try
            ' The Nothing check covers the case where Conectar was never called.
            If Conexion IsNot Nothing AndAlso Conexion.State = ConnectionState.Open Then
                Conexion.Close()
            End If
            If Conexion IsNot Nothing Then Conexion.Dispose()
        Catch ex As Exception
            MessageBox.Show("Error al desconectar: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Esta funcion se utiliza para buscar informacion en la base de datos. Necesita un comando en sql y 
    ''' devuelve un MySqlDataReader
    ''' </summary>
    ''' <param name="Tabla"></param>
    ''' <param name="Campos"></param>
    ''' <param name="Condicion"></param>
    ''' <param name="Valores"></param>
    ''' <returns></returns>
    Public Function buscar(Tabla As String, Campos As String, Condicion As String, ParamArray Valores() As Object) As MySqlDataReader
        Dim comando As New MySqlCommand()
        Dim lector As MySqlDataReader
        Dim sql As String

        ' Condicion is appended as written, so it must carry its own WHERE or ORDER BY and refer
        ' to the values as @0, @1 and so on, in the order of Valores.
        sql = "SELECT " & Campos & " FROM " & Tabla & " " & Condicion

        comando.Connection = Conexion
        comando.CommandText = sql
        ' If valores avaible then pass to statement 
        If Valores.Length > 0 Then
            For i As Integer = 0 To Valores.Length - 1
                comando.Parameters.AddWithValue("@" & i, Valores(i))
            Next
        End If
        Try
            ' The caller owns the reader and must close it before this connection can run another
            ' command.
            lector = comando.ExecuteReader()
        Catch ex As Exception
            ' A failed query returns Nothing with no message, so callers must check the result, as
            ' hayDatos does.
            lector = Nothing
        End Try
        Return lector
    End Function
    Public Function valor(Tabla As String, Campo As String, Condicion As String, ParamArray Valores() As Object) As Object
        Dim comando As New MySqlCommand()
        Dim sql As String

        sql = "SELECT " & Campo & " FROM " & Tabla & " " & Condicion

        comando.Connection = Conexion
        comando.CommandText = sql
        ' If valores avaible then pass to statement 
        If Valores.Length > 0 Then
            For i As Integer = 0 To Valores.Length - 1
                comando.Parameters.AddWithValue("@" & i, Valores(i))
            Next
        End If
        ' Stays "" only when the query throws; with no matching row ExecuteScalar returns Nothing,
        ' and DBNull for a NULL value.
        Dim resultado As Object = ""
        Try
            resultado = comando.ExecuteScalar()
        Catch ex As Exception
        End Try
        Return resultado

    End Function
    Public Function hayDatos(lector As MySqlDataReader) As Boolean
        Dim hayReg As Boolean = False
        ' A failed query and an empty result both count as no data here.
        If lector Is Nothing Then
            hayReg = False
        Else
            If lector.HasRows Then
                hayReg = True
            Else
                hayReg = False
            End If
        End If
        Return hayReg
    End Function

    ''' <summary>
    ''' Esta funcion se encarga de eliminar elementos de la base de datos. Recibe como parametro el nombre de la tabla, la condicion para eliminar los datos y los valores de la condicion
    ''' La condicion funciona de manera similar a la opcion WHERE de SQL.
    ''' Devuelve la cantidad de registros que se borraron.
    ''' </summary>
    ''' <param name="Tabla"></param>
    ''' <param name="Condicion"></param>
    ''' <param name="Valores"></param>
    ''' <returns></returns>
    Public Function Eliminar(Tabla As String, Condicion As String, ParamArray Valores() As Object) As Integer
        Dim comando As New MySqlCommand()
        Dim sql As String
        sql = "DELETE FROM " & Tabla & " " & Condicion
        comando.Connection = Conexion
        comando.CommandText = sql
        ' If valores avaible then pass to statement 
        If Valores.Length > 0 Then
            For i As Integer = 0 To Valores.Length - 1
                comando.Parameters.AddWithValue("@" & i, Valores(i))
            Next
        End If
        ' Stays -1 when the delete throws, so -1 means failure and 0 means no row matched.
        Dim res As Long = -1
        Try
            res = comando.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
        End Try
        Return CInt(res)
    End Function

    ''' <summary>
    ''' Esta funcion permite insertar registros en la base de datos. Se le debe indicar a que tabla, cuales campos se actualizan y con que valores.
    ''' Devuelve la cantidad de registros que se insertaron.
    ''' </summary>
    ''' <param name="Tabla"></param>
    ''' <param name="Campos"></param>
    ''' <param name="Valores"></param>
    ''' <returns></returns>
    Public Function agregar(Tabla As String, Campos As String, ParamArray Valores() As Object) As Integer
        Dim comando As New MySqlCommand()
        Dim sql As String
        Dim arCampos As Object

        sql = "INSERT INTO " & Tabla & " (" & Campos & ") VALUES ("

        arCampos = Campos.Split(","c)

        For i As Integer = 0 To UBound(arCampos)
            sql &= "?,"
        Next
        ' Example: Campos "a,b" gives "INSERT INTO t (a,b) VALUES (?,?,," and the replace turns
        ' the trailing ",," into ")", so one ? per field.
        sql &= ","
        sql = sql.Replace(",,", ")")

        comando.Connection = Conexion
        comando.CommandText = sql

        ' Valores should hold one value per field, in the same order as Campos, since the ?
        ' placeholders carry no names.
        For i As Integer = 0 To Valores.Length - 1
            comando.Parameters.AddWithValue("@" & i, Valores(i))
        Next

        Try
            agregar = comando.ExecuteNonQuery
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
            ' -1 marks failure, apart from 0 rows inserted.
            agregar = -1
        End Try

    End Function

    ''' <summary>
    ''' Esta funcion permite actualizar registros
    ''' </summary>
    ''' <param name="Tabla"></param>
    ''' <param name="Campos"></param>
    ''' <param name="Condicion"></param>
    ''' <param name="Valores"></param>
    ''' <returns></returns>
    Public Function actualizar(Tabla As String, Campos As String, Condicion As String, ParamArray Valores() As Object) As Integer
        Dim comando As New MySqlCommand()
        Dim sql As String
        Dim arCampos As Object

        sql = "UPDATE " & Tabla & " SET "

        arCampos = Campos.Split(","c)

        ' Example: Campos "a,b" gives "UPDATE t SET a=?,b=?,," and the replace leaves "a=?,b=? "
        ' before Condicion is appended.
        For i As Integer = 0 To UBound(arCampos)
            sql = sql & arCampos(i) & "=?,"
        Next
        sql &= ","
        sql = sql.Replace(",,", " ")
        sql &= Condicion
        comando.Connection = Conexion
        comando.CommandText = sql

        ' Values for the SET fields come first and values used by Condicion follow, in the order
        ' their placeholders appear.
        For i As Integer = 0 To Valores.Length - 1
            comando.Parameters.AddWithValue("@" & i, Valores(i))
        Next

        Try
            actualizar = comando.ExecuteNonQuery
        Catch ex As Exception
            MessageBox.Show(ex.ToString())
            ' -1 marks failure, apart from 0 rows updated.
            actualizar = -1
        End Try

    End Function

    ''' <summary>
    ''' Esta funcion sirve para cargar un grid con datos
    ''' </summary>
    ''' <param name="Tabla"></param>
    ''' <param name="Campos"></param>
    ''' <param name="Orden"></param>
    ''' <param name="grid"></param>
    Public Sub cargarGrid(Tabla As String, Campos As String, Orden As String, ByRef grid As DataGridView)
        Dim Lector As MySqlDataReader
        Dim fila As DataGridViewRow

        ' Orden goes in as the condition with no values, so it cannot use @ placeholders.
        Lector = buscar(Tabla, Campos, Orden)
        If hayDatos(Lector) Then
            ' Columns are rebuilt only when rows exist; with no rows the grid keeps its previous
            ' content.
            grid.Columns.Clear()

            For ff As Integer = 0 To Lector.FieldCount - 1
                grid.Columns.Add(Lector.GetName(ff), Lector.GetName(ff))
            Next

            While Lector.Read
                fila = grid.Rows(grid.Rows.Add())
                For ff As Integer = 0 To Lector.FieldCount - 1
                    fila.Cells(ff).Value = Lector.Item(ff)
                Next
            End While
            ' Closing the reader frees the connection for the next command.
            Lector.Close()
        ElseIf Lector IsNot Nothing Then
            Lector.Close()
        End If
    End Sub

    ''' <summary>
    ''' Esta funcion sirve para cargar datos en un control tipo combobox
    ''' </summary>
    ''' <param name="Tabla"></param>
    ''' <param name="Campos"></param>
    ''' <param name="Orden"></param>
    ''' <param name="Combo"></param>
    Public Sub cargarCombo(Tabla As String, Campos As String, Orden As String, ByRef Combo As ComboBox)
        Dim Lector As MySqlDataReader
        Dim items As New ArrayList
        Dim item As ComboBoxItem

        Lector = buscar(Tabla, Campos, Orden)
        If hayDatos(Lector) Then
            Combo.DataSource = Nothing
            Combo.Items.Clear()
            While Lector.Read
                'Se necesita especificar los parametros del comboboxitem aunque pase una fila de la tabla
                item = New ComboBoxItem(CInt(Lector.GetValue(0)), Lector.GetString(1))
                items.Add(item)
            End While

            ' The list is bound only after all rows are read; with no rows the combo keeps its
            ' previous items.
            Combo.DataSource = items
            Combo.DisplayMember = "name"
            Combo.ValueMember = "id"

            Lector.Close()

        ElseIf Lector IsNot Nothing Then
            Lector.Close()
        End If
    End Sub
End Module
