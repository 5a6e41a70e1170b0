Imports LibPrintTicket
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Threading
Imports System.Windows.Forms


Partial Public Class frmRestaurante
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the kitchen ticket for the paper size in ImpPapel. Only the exact strings "80MM" and
    ''' "58MM" match, so any other value prints a blank page. Each branch draws everything on a
    ''' single page.
    ''' </summary>
    Private Sub prinComanda_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles prinComanda.PrintPage
        Dim fecha As DateTime = DateTime.Now
        Dim idComanda As String = Comanda.Id
        Dim fechaFormateada As String = fecha.ToString("dd/MM/yyyy")
        Dim horaFormateada As String = fecha.ToString("HH:mm:ss")
        Dim meseroId As String = lblCodigoMesero.Text
        Dim mesaId As String = lblCodigoMesa.Text
        Dim NotaComanda As String = Comanda.Nota

        If ImpPapel = "80MM" Then


            ' Configurar tamaño de fuente
            Dim fuente As Font = New Font("Arial", 10)
            Dim margenIzquierdo As Single = 10 ' Margen desde el borde izquierdo
            Dim margenSuperior As Single = 10
            ' Each line moves down by the font height plus 4 units, so every drawn line, even an
            ' empty one, takes the same height.
            Dim lineHeight As Single = fuente.GetHeight(e.Graphics) + 4 ' Altura de línea ajustada

            ' Imprimir encabezado
            e.Graphics.DrawString("==========================================", fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            e.Graphics.DrawString(Ticket.Encabezado1, fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            e.Graphics.DrawString(Ticket.Encabezado5, fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            e.Graphics.DrawString(Ticket.Encabezado4, fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            e.Graphics.DrawString("------------------------------------------", fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            e.Graphics.DrawString("TICKET DE COCINA", fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight


            ' Imprimir información de la comanda
            e.Graphics.DrawString("COMANDA: " & idComanda, fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            e.Graphics.DrawString("Fecha: " & fechaFormateada & "   " & "Hora: " & horaFormateada, fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            e.Graphics.DrawString("Mesero: " & meseroId, fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            e.Graphics.DrawString("Mesa: " & mesaId, fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            e.Graphics.DrawString("------------------------------------------", fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            ' Imprimir los productos de la comanda
            For Each producto As String In productos
                e.Graphics.DrawString(producto, fuente, Brushes.Black, margenIzquierdo, margenSuperior)
                margenSuperior += lineHeight
            Next


            ' Imprimir pie de página
            e.Graphics.DrawString("------------------------------------------", fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            ' This line is reserved even when the order has no note.
            e.Graphics.DrawString(NotaComanda, fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            e.Graphics.DrawString("¡Por favor, que se sirva rápido!", fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight
            fuente.Dispose()

            ' Especificar que no hay más páginas
            e.HasMorePages = False

        End If

        If ImpPapel = "58MM" Then
            ' Configurar tamaño de fuente
            Dim fuente As Font = New Font("Arial", 8)
            Dim fuente7 As Font = New Font("Arial", 7)
            Dim margenIzquierdo As Single = 10 ' Margen desde el borde izquierdo
            Dim margenSuperior As Single = 10
            Dim lineHeight As Single = fuente.GetHeight(e.Graphics) + 4 ' Altura de línea ajustada

            ' Imprimir encabezado
            e.Graphics.DrawString("==========================================", fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            e.Graphics.DrawString(Ticket.Encabezado1, fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            e.Graphics.DrawString(Ticket.Encabezado5, fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            e.Graphics.DrawString(Ticket.Encabezado4, fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            e.Graphics.DrawString("------------------------------------------", fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            e.Graphics.DrawString("TICKET DE COCINA", fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight


            ' Imprimir información de la comanda
            e.Graphics.DrawString("COMANDA: " & idComanda, fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            ' On 58 mm paper, date and time go on separate lines. The 80 mm layout puts them on
            ' one.
            e.Graphics.DrawString("Fecha: " & fechaFormateada, fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            e.Graphics.DrawString("Hora: " & horaFormateada, fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            e.Graphics.DrawString("Mesero: " & meseroId, fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            e.Graphics.DrawString("Mesa: " & mesaId, fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            e.Graphics.DrawString("------------------------------------------", fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            ' Imprimir los productos de la comanda

            For Each producto As String In productos
                e.Graphics.DrawString(producto, fuente, Brushes.Black, margenIzquierdo, margenSuperior)
                margenSuperior += lineHeight
            Next

            ' Imprimir pie de página
            e.Graphics.DrawString("------------------------------------------", fuente, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            ' The note and the closing line use the 7-point font. Everything else on the 58 mm
            ' ticket uses 8 points.
            e.Graphics.DrawString(NotaComanda, fuente7, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight

            e.Graphics.DrawString("¡Por favor, que se sirva rápido!", fuente7, Brushes.Black, margenIzquierdo, margenSuperior)
            margenSuperior += lineHeight
            fuente.Dispose()
            fuente7.Dispose()

            ' Especificar que no hay más páginas
            e.HasMorePages = False

        End If

    End Sub

    ''' <summary>
    ''' Order of steps: lock the tables, restart the blink in GreenYellow, set the order type to
    ''' "3", then clear the invoice.
    ''' </summary>
    Private Sub btnLimpiar_Click(sender As Object, e As EventArgs) Handles btnLimpiar.Click

        ' The button color shows the table lock state: pale yellow after this reset, GreenYellow
        ' after btnHabilitarMesas_Click.
        btnHabilitarMesas.BackColor = Color.FromArgb(255, 255, 128)
        DesahabilitarMesas()
        DetenerParpadeo()
        IniciarParpadeo(Color.GreenYellow)

        lblParpadeo.Text = "3" 'Asignar el Tipo de comanda, como pueden ver en este momento no existe

        LimpiarFactura()  'Limpiar todas las variables, controles, etc.

    End Sub

    ''' <summary>
    ''' Totals are recomputed each time focus leaves txtImpServ, so an edited value is reflected at
    ''' once.
    ''' </summary>
    Private Sub txtImpServ_Leave(sender As Object, e As EventArgs) Handles txtImpServ.Leave


        SumarTotales()

    End Sub
    ''' <summary>
    ''' Only one blink thread runs at a time, because any running blink is stopped before a new
    ''' thread starts.
    ''' </summary>
    Sub IniciarParpadeo(color As Color)

        Try
            DetenerParpadeo() ' Detener cualquier parpadeo activo
            ' This must come after DetenerParpadeo, which clears the flag; set earlier, the flag
            ' would be reset to False and the new thread would leave its loop at once.
            cambiandoColor = True

            hiloParpadeo = New Thread(Sub() Parpadear(color))
            ' A background thread does not keep the process alive after the forms close.
            hiloParpadeo.IsBackground = True ' Configura el hilo como un hilo de fondo.
            hiloParpadeo.Start() ' Inicia el hilo de parpadeo.

        Catch ex As Exception
            ' Manejo de errores
            Debug.WriteLine("Error al iniciar el parpadeo: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread until cambiandoColor is False. The label shows and hides on
    ''' alternate 500 ms steps, so one full on/off cycle takes 1 second.
    ''' </summary>
    Sub Parpadear(color As Color)
        Try
            Dim mostrarTexto As Boolean = True ' Variable para controlar el estado del texto

            While cambiandoColor
                Dim updateUI As Action = Sub()
                                             If mostrarTexto Then
                                                 lblParpadeo.BackColor = color
                                                 lblParpadeo.Visible = True
                                             Else
                                                 lblParpadeo.Visible = False
                                             End If
                                         End Sub

                ' On the worker thread this is True and the change is marshalled. The direct call
                ' only happens if Parpadear runs on the UI thread.
                If lblParpadeo.InvokeRequired Then
                    ' BeginInvoke queues the change without waiting for the UI thread. That is
                    ' what lets DetenerParpadeo call Join from the UI thread: with a blocking
                    ' Invoke, this thread would wait on the UI thread while the UI thread waits in
                    ' Join.
                    lblParpadeo.BeginInvoke(updateUI)
                Else
                    updateUI()
                End If

                mostrarTexto = Not mostrarTexto ' Invierte el estado del mensaje cada ciclo
                Thread.Sleep(500) ' Ajusta el parpadeo a cada 500 ms
            End While
        Catch ex As Exception
            ' Manejo de errores
            Debug.WriteLine("Error en el hilo de parpadeo: " & ex.Message)
        End Try
    End Sub

    Sub DetenerParpadeo()
        Try
            ' Only acts when a blink thread is running. With no thread, the label keeps whatever
            ' visibility and color it has.
            If hiloParpadeo IsNot Nothing AndAlso hiloParpadeo.IsAlive Then
                ' Cleared first so the worker leaves its loop at its next check, before Join waits
                ' on it.
                cambiandoColor = False ' Detiene el parpadeo

                ' Restaurar visibilidad y color del label
                If lblParpadeo.InvokeRequired Then
                    lblParpadeo.BeginInvoke(Sub()
                                                lblParpadeo.Visible = True
                                                lblParpadeo.BackColor = Color.Transparent
                                            End Sub)
                Else
                    lblParpadeo.Visible = True
                    lblParpadeo.BackColor = Color.Transparent
                End If

                ' Join blocks the caller until the loop sees the cleared flag, which can take up
                ' to one 500 ms sleep.
                hiloParpadeo.Join() ' Espera a que el hilo termine de manera segura.
                ' Reset so the next DetenerParpadeo finds no thread and does nothing.
                hiloParpadeo = Nothing
            End If
        Catch ex As Exception
            ' Manejo de errores
            Debug.WriteLine("Error al detener el parpadeo: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only Button children are disabled; other controls in the panel are left as they are. An
    ''' empty panel shows a message instead.
    ''' </summary>
    Sub DesahabilitarMesas()
        ' Verifica si hay controles en el FlowLayoutPanel
        If FlowLayoutPanel1.Controls.Count > 0 Then
            ' Itera a través de todos los controles en el FlowLayoutPanel
            For Each ctrl As Control In FlowLayoutPanel1.Controls
                If TypeOf ctrl Is Button Then
                    DirectCast(ctrl, Button).Enabled = False
                End If
            Next
        Else
            MessageBox.Show("No hay botones en el FlowLayoutPanel.")
        End If
    End Sub

    ''' <summary>
    ''' Mirrors DesahabilitarMesas: only Button children are enabled, and an empty panel shows a
    ''' message.
    ''' </summary>
    Sub HabilitarMesas()
        ' Verifica si hay controles en el FlowLayoutPanel
        If FlowLayoutPanel1.Controls.Count > 0 Then
            ' Itera a través de todos los controles en el FlowLayoutPanel
            For Each ctrl As Control In FlowLayoutPanel1.Controls
                If TypeOf ctrl Is Button Then
                    DirectCast(ctrl, Button).Enabled = True
                End If
            Next
        Else
            MessageBox.Show("No hay botones en el FlowLayoutPanel.")
        End If
    End Sub

    ''' <summary>
    ''' Prints only when the grid has rows. The printer name must be assigned before Print, because
    ''' printing starts with the settings current at that call.
    ''' </summary>
    Private Sub btnDeshabilitarMesas_Click(sender As Object, e As EventArgs) Handles btnDeshabilitarMesas.Click


        If dgvDatos.RowCount = 0 Then
            MessageBox.Show("No hay datos para Imprimir...!!!", "Atención", MessageBoxButtons.OK)
        Else

            ticketPrinter.PrinterSettings.PrinterName = Terminal.ImpPtoVenta
            ticketPrinter.Print()

        End If
    End Sub

    Private Sub btnHabilitarMesas_Click(sender As Object, e As EventArgs) Handles btnHabilitarMesas.Click

        btnHabilitarMesas.BackColor = Color.GreenYellow
        HabilitarMesas()

    End Sub

    ''' <summary>
    ''' Prints the order summary as one page. Fixed Y offsets in steps of 20 place the header lines
    ''' at 0 to 100 and the column titles at 140. Rows start at 180.
    ''' </summary>
    Private Sub ticketPrinter_PrintPage(sender As Object, e As PrintPageEventArgs) Handles ticketPrinter.PrintPage

        Dim nombreEmpresa As String = Empresa.NombreComercial
        Dim fechaHora As String = DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss")


        ' Configurar fuentes
        Dim fuenteNormal As New Font("Arial", 8)
        Dim fuenteTotal As New Font("Arial", 12, FontStyle.Bold)
        Dim fuenteEmpresa As New Font("Arial", 10, FontStyle.Bold)

        ' Área de impresión
        ' Definir el área de impresión para limitarla a 80 mm de ancho
        Dim printableArea As New RectangleF(0, 0, 226.8, e.MarginBounds.Height) ' 226.8 puntos = 80 mm

        ' Imprimir encabezado en la parte superior izquierda
        e.Graphics.DrawString(nombreEmpresa, fuenteEmpresa, Brushes.Black, printableArea.Left, printableArea.Top)

        ' Imprimir datos de la factura
        e.Graphics.DrawString("FECHA : " & fechaHora, fuenteNormal, Brushes.Black, printableArea.Left, printableArea.Top + 20)
        e.Graphics.DrawString("ZONA : " & lblCodigoZona.Text, fuenteNormal, Brushes.Black, printableArea.Left, printableArea.Top + 40)
        e.Graphics.DrawString("MESA : " & lblCodigoMesa.Text, fuenteNormal, Brushes.Black, printableArea.Left, printableArea.Top + 60)
        e.Graphics.DrawString("MESERO : " & lblCodigoMesero.Text, fuenteNormal, Brushes.Black, printableArea.Left, printableArea.Top + 80)
        e.Graphics.DrawString("ORDEN : " & lblIdComanda.Text, fuenteNormal, Brushes.Black, printableArea.Left, printableArea.Top + 100)

        ' Imprimir lista de productos
        e.Graphics.DrawString("==========================================", Font, Brushes.Black, printableArea.Left, printableArea.Top + 120)
        ' Datos de los productos
        Dim posY As Single = printableArea.Top + 140 ' Posición inicial en Y para los productos

        ' Encabezado de la tabla
        Dim formatoItems As New StringFormat()
        formatoItems.Alignment = StringAlignment.Near

        e.Graphics.DrawString("CANT.", fuenteNormal, Brushes.Black, printableArea.Left, posY, formatoItems)
        e.Graphics.DrawString("DETALLE", fuenteNormal, Brushes.Black, printableArea.Left + 60, posY, formatoItems)
        e.Graphics.DrawString("IMPORTE", fuenteNormal, Brushes.Black, printableArea.Left + 200, posY, formatoItems)
        posY += 20

        e.Graphics.DrawString("==========================================", fuenteNormal, Brushes.Black, printableArea.Left, posY, formatoItems)
        posY += 20

        ' Itera a través de las filas del DataGridView para obtener los productos
        For Each row As DataGridViewRow In dgvDatos.Rows
            ' Obtén las propiedades de cada columna necesaria
            Dim producto As String = row.Cells(1).Value.ToString()
            Dim cantidad As Double = Convert.ToDouble(row.Cells(2).Value)
            Dim importe As Double = Convert.ToDouble(row.Cells(7).Value)

            ' Formatea los valores para mostrarlos con dos decimales
            Dim cantidadFormateada As String = cantidad.ToString("F2")
            Dim importeFormateado As String = importe.ToString("F2")

            ' Dibuja la cantidad con formato alineado a la derecha
            formatoItems.Alignment = StringAlignment.Far
            ' Right-aligned so quantities end at x = 30. A quantity of 2 prints "2.00" flush
            ' against that edge.
            e.Graphics.DrawString(cantidadFormateada, fuenteNormal, Brushes.Black, printableArea.Left + 30, posY, formatoItems)

            ' Dibuja el producto (ajustar el ancho según sea necesario)
            formatoItems.Alignment = StringAlignment.Near
            ' Only the first 18 characters of the name are printed so it stays clear of the amount
            ' column. Shorter names print whole.
            e.Graphics.DrawString(Mid(producto, 1, 18), fuenteNormal, Brushes.Black, printableArea.Left + 40, posY, formatoItems)

            ' Dibuja el importe con formato alineado a la derecha
            formatoItems.Alignment = StringAlignment.Far
            ' Right-aligned at x = 250. An amount of 1500 prints "¢1500.00" ending at that edge.
            e.Graphics.DrawString("¢" & importeFormateado, fuenteNormal, Brushes.Black, printableArea.Left + 250, posY, formatoItems)

            posY += 20
        Next


        ' Imprimir total
        formatoItems.Alignment = StringAlignment.Near
        e.Graphics.DrawString("==========================================", fuenteNormal, Brushes.Black, printableArea.Left, posY, formatoItems)
        posY += 20
        formatoItems.Alignment = StringAlignment.Far
        ' The total is the text shown in lblDispley, not a sum of the printed rows.
        e.Graphics.DrawString("TOTAL : ¢ " & lblDispley.Text, fuenteTotal, Brushes.Black, printableArea.Left + 250, posY, formatoItems)
        fuenteNormal.Dispose()
        fuenteTotal.Dispose()
        fuenteEmpresa.Dispose()

        ' Especificar que no hay más páginas
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Only reference codes 1 and 2 return True. Codes 3 to 13 show a warning, and any other
    ''' integer or a non-numeric value shows an error. Every False path has already told the user
    ''' why.
    ''' </summary>
    Private Function ValidarReferenciaSeleccionada() As Boolean
        Dim referencia As Integer

        ' Verificar si el valor seleccionado es un número entero
        If Not Integer.TryParse(cmbReferencia.SelectedValue.ToString(), referencia) Then
            MessageBox.Show("Opción seleccionada no es válida.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If


        ' Verificar el código de referencia seleccionado
        Select Case referencia
            Case 1
                ' Referencia a factura electrónica 4.4 (Sí están habilitada)
                Return True
            Case 2
                ' Referencia a nota de crédito electrónica 4.4 (Sí están habilitada)
                Return True
            Case 3
                ' Sin descripción (No aplica para este sistema)
                MessageBox.Show("La opción 'Sin descripción' no es válida.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Case 4
                ' Referencia a otro documento (No implementado aún)
                MessageBox.Show("La opción 'Referencia a otro documento' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Case 5
                ' Sustituye comprobante provisional por contingencia (No implementado aún)
                MessageBox.Show("La opción 'Sustituye comprobante provisional por contingencia' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Case 6
                ' Devolución de mercancía (No implementado aún)
                MessageBox.Show("La opción 'Devolución de mercancía' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Case 7
                ' Sustituye comprobante electrónico (Pendiente de implementación)
                MessageBox.Show("La opción 'Sustituye comprobante electrónico' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Case 8
                ' Factura Endosada (Pendiente de implementación)
                MessageBox.Show("La opción 'Factura Endosada' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Case 9
                ' Nota de crédito financiera (Pendiente de implementación)
                MessageBox.Show("La opción 'Nota de crédito financiera' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Case 10
                ' Nota de débito financiera (Pendiente de implementación)
                MessageBox.Show("La opción 'Nota de débito financiera' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Case 11
                ' Proveedor No Domiciliado (Pendiente de implementación)
                MessageBox.Show("La opción 'Proveedor No Domiciliado' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Case 12
                ' Crédito por exoneración posterior a la facturación (Pendiente de implementación)
                MessageBox.Show("La opción 'Crédito por exoneración posterior a la facturación' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Case 13
                ' Otros (Puede requerir fluidos adicionales, pendiente de implementación)
                MessageBox.Show("La opción 'Otros(99)' no está habilitada en el sistema.", "Advertencia", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Case Else
                ' Si no es una opción reconocida, mostrar un mensaje de error
                MessageBox.Show("Código de referencia no reconocido.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Copies whatever PasaCodigo holds when called. Nothing is checked here.
    ''' </summary>
    Sub CargarOtraActividadEmisor()
        ' Cargar los datos en el formulario
        txtActividadEmisor.Text = PasaCodigo

    End Sub

    Sub CargarOtraActividaReceptor()
        ' Cargar los datos en el formulario
        txtActividadReceptor.Text = PasaCodigo

    End Sub

    ''' <summary>
    ''' Only user types 1 and 2 can open the login screen, as an MDI child of Form1. Everyone else
    ''' gets a refusal message.
    ''' </summary>
    Private Sub btnActividadEmisor_Click(sender As Object, e As EventArgs) Handles btnActividadEmisor.Click

        If Usuario.Tipo = 1 Or Usuario.Tipo = 2 Then


            NombreForm = "Restaurante"
            With frmLoginAdministracion
                .MdiParent = Form1
                .Show()
                .BringToFront()
            End With
        Else
            MessageBox.Show("No tiene acceso...!!!", "Atención", MessageBoxButtons.OK)
        End If

    End Sub

    ''' <summary>
    ''' PasaCodigo is set before the query, so it holds the client id even when no activities are
    ''' found.
    ''' </summary>
    Private Sub btnActividadReceptor_Click(sender As Object, e As EventArgs) Handles btnActividadReceptor.Click

        ' Pasar el Id del Cliente
        PasaCodigo = Cliente.Id

        Try
            ' Conectar a la base de datos
            ConexionDB.Conectar()

            ' Realizar la búsqueda
            Dim resultado As Integer = 0
            ' The client id is passed as a parameter for the ? placeholder. COUNT(*) returns a
            ' single row, and resultado stays 0 if none is read.
            Dim Datos As MySqlDataReader = ConexionDB.buscar("actividadesreceptor", "COUNT(*) AS TieneDatos", "WHERE IdCliente = ?", Cliente.Id)

            ' Leer los resultados
            If ConexionDB.hayDatos(Datos) Then

                If Datos.Read() Then
                    ' MySQL returns COUNT(*) as a 64-bit number, which is narrowed to Integer
                    ' here.
                    resultado = Datos("TieneDatos")

                End If

            End If

            ' Desconectar de la base de datos
            ConexionDB.Desconectar()

            ' Verificar si el Cliente tiene datos en la tabla actividadesreceptor
            If resultado > 0 Then
                ' Si el Cliente tiene datos, abrir el formulario
                With frmListaActividadReceptor
                    .MdiParent = Form1
                    .Show()
                    .BringToFront()
                End With


            Else
                ' Si el Cliente no tiene datos, mostrar mensaje de advertencia
                MessageBox.Show("Cliente no tiene actividades económicas...!!!", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' Desconectar en caso de error
            ConexionDB.Desconectar()

            ' Mostrar mensaje de error
            MessageBox.Show("Error al consultar actividades: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

End Class
