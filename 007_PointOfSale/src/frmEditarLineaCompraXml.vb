' Edits one purchase line: quantity, unit cost, discount and three margin percentages yield three
' sale prices, a line amount and a discount total, all shown with three decimals. Pressing Enter
' in the quantity box moves to the cost box, and Enter in the cost box recalculates through
' EditarLinea. The accept button re-checks the inputs, recalculates and closes only when
' EditarLinea could parse every box. blnLineaValida carries that outcome from EditarLinea to the
' accept handler. The Close item of the window menu is removed when the form loads.
Imports System.Net.Mail
Imports System.Drawing.Printing

Imports System.IO.Ports

Imports System.Data.OleDb

Public Class frmEditarLineaCompraXml

    ''' <summary>
    ''' Starts False and is set only by EditarLinea: False when a box fails to convert, True once
    ''' all six convert. btnAceptar_Click reads it right after its own call to EditarLinea.
    ''' </summary>
    Private blnLineaValida As Boolean = False

    ''' <summary>
    ''' The window handle and menu handle are declared as 32-bit Integer values. A bRevert of 0
    ''' returns the window's own menu so that it can be changed.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" _
                (ByVal hwnd As Integer, _
                ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" _
                (ByVal hMenu As Integer, _
                ByVal nPosition As Integer, _
                ByVal wFlags As Integer) As Integer
    ''' <summary>
    ''' Removes the Close item (SC_CLOSE, &amp;HF060) of the window menu. The &amp;H0 flag makes
    ''' that value a command id, not a position in the menu.
    ''' </summary>
    Private Sub frmEditarLineaCompraXml_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer
        Dim iReturn As Integer
        hMenu = GetSystemMenu(Me.Handle, 0)
        iReturn = RemoveMenu(hMenu, &HF060, &H0)
    End Sub
    Private Sub txtCantidad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidad.KeyPress
        ' ChrW(13) is Enter. Setting Handled keeps the key from reaching the text box.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            Dim d As Double
            ' Text that cannot convert to Double is reported here, before the conversion.
            If Not IsNumeric(txtCantidad.Text.Trim) Then
                MsgBox("La cantidad no es numerico .....")
                Exit Sub
            End If
            ' The implicit String-to-Double conversion uses the current culture, the same culture
            ' IsNumeric just accepted.
            d = txtCantidad.Text.Trim
            ' With a comma as group separator and a point as decimal, 1234.5 becomes "1,234.500".
            ' The grouped text still passes IsNumeric below.
            txtCantidad.Text = Format(d, "#,###,##0.000")
            Dim Result As Boolean
            Dim Result2 As Boolean
            Result = IsNumeric(txtCantidad.Text)
            ' Focus moves on only when the discount box also holds a number. Otherwise focus stays
            ' in the quantity box.
            Result2 = IsNumeric(txtDescuento.Text)
            If Result = True And Result2 = True Then
                txtPrecioCosto.Focus()
            Else
                MsgBox("La cantidad no es numerico .....")
            End If

        End If
    End Sub
    Private Sub txtPrecioCosto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrecioCosto.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            Dim d As Double
            If Not IsNumeric(txtPrecioCosto.Text.Trim) Then
                MsgBox("El precio de costo no es numerico .....")
                Exit Sub
            End If
            d = txtPrecioCosto.Text.Trim
            txtPrecioCosto.Text = Format(d, "#,###,##0.000")
            Dim Result As Boolean
            Dim Result2 As Boolean
            Result = IsNumeric(txtCantidad.Text)
            Result2 = IsNumeric(txtDescuento.Text)
            If Result = True And Result2 = True Then
                ' EditarLinea already focuses btnAceptar when it succeeds. When a box fails to
                ' convert, it returns early and the next line still moves focus there.
                EditarLinea()
                btnAceptar.Focus()
            Else
                MsgBox("La cantidad no es numerico .....")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Computes the same values as EditarLinea, but with no Try around the conversions, so a
    ''' non-numeric box raises the exception to the caller. It also divides by the quantity without
    ''' a zero check.
    ''' </summary>
    Private Sub EditarLinea_old()

        Dim dblPrecioVenta1 As Double = 0
        Dim dblPrecioVenta2 As Double = 0
        Dim dblPrecioVenta3 As Double = 0
        Dim dblUtilidad1 As Double = 0
        Dim dblUtilidad2 As Double = 0
        Dim dblUtilidad3 As Double = 0
        Dim dblPrecioCosto As Double = 0
        Dim dblCantidad As Double = 0
        Dim dblImporte As Double = 0
        Dim dblDescuento As Double = 0
        Dim dblTotalDescuentoLinea As Double = 0

        Dim dblCostoDescontado As Double = 0
        Dim dblPrecioCostoDividido As Double = 0

        dblCantidad = txtCantidad.Text
        dblDescuento = txtDescuento.Text
        dblPrecioCosto = txtPrecioCosto.Text
        dblUtilidad1 = txtUtilidad1.Text
        dblUtilidad2 = txtUtilidad2.Text
        dblUtilidad3 = txtUtilidad3.Text
        dblCostoDescontado = dblPrecioCosto
        dblPrecioCostoDividido = CDbl(txtDescuento.Text)
        dblPrecioCostoDividido = dblPrecioCostoDividido / dblCantidad
        dblCostoDescontado = dblCostoDescontado - dblPrecioCostoDividido
        dblPrecioVenta1 = Val(dblCostoDescontado) + ((Val(dblCostoDescontado) * dblUtilidad1) / 100)
        dblPrecioVenta2 = Val(dblCostoDescontado) + ((Val(dblCostoDescontado) * dblUtilidad2) / 100)
        dblPrecioVenta3 = Val(dblCostoDescontado) + ((Val(dblCostoDescontado) * dblUtilidad3) / 100)

        dblImporte = Val(dblCantidad * dblPrecioCosto)
        dblTotalDescuentoLinea = Val(dblDescuento)

        txtPrecioCosto.Text = Format(dblPrecioCosto, "#,###,##0.000")
        txtPrecio1.Text = Format(dblPrecioVenta1, "#,###,##0.000")
        txtPrecio2.Text = Format(dblPrecioVenta2, "#,###,##0.000")
        txtPrecio3.Text = Format(dblPrecioVenta3, "#,###,##0.000")
        txtTotalDescuentoLinea.Text = Format(dblTotalDescuentoLinea, "#,###,##0.000")
        txtImporte.Text = Format(dblImporte, "#,###,##0.000")
        txtDescuento.Text = Format(dblDescuento, "#,###,##0.000")
        txtCantidad.Text = Format(dblCantidad, "#,###,##0.000")
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' Recalculates every derived value from the quantity, cost, discount and margin controls.
    ''' Example: quantity 10, discount 5, cost 20 and margin 30 give a per-unit discounted cost of
    ''' 19.5, a price of 25.35, an amount of 200 and a discount total of 5.
    ''' </summary>
    Private Sub EditarLinea()

        Dim dblPrecioVenta1 As Double = 0
        Dim dblPrecioVenta2 As Double = 0
        Dim dblPrecioVenta3 As Double = 0
        Dim dblUtilidad1 As Double = 0
        Dim dblUtilidad2 As Double = 0
        Dim dblUtilidad3 As Double = 0
        Dim dblPrecioCosto As Double = 0
        Dim dblCantidad As Double = 0
        Dim dblImporte As Double = 0
        Dim dblDescuento As Double = 0
        Dim dblTotalDescuentoLinea As Double = 0

        Dim dblCostoDescontado As Double = 0
        Dim dblPrecioCostoDividido As Double = 0

        Try
            ' Any box that is empty or not a number throws on conversion and lands in the Catch.
            ' This covers the discount and margin boxes, which the callers never test with
            ' IsNumeric.
            dblCantidad = txtCantidad.Text
            dblDescuento = txtDescuento.Text
            dblPrecioCosto = txtPrecioCosto.Text
            dblUtilidad1 = txtUtilidad1.Text
            dblUtilidad2 = txtUtilidad2.Text
            dblUtilidad3 = txtUtilidad3.Text
        Catch ex As Exception
            blnLineaValida = False
            MsgBox("Por favor, ingrese valores válidos.", MsgBoxStyle.Critical, "Error de entrada")
            Exit Sub
        End Try
        blnLineaValida = True

        ' Cálculo del costo descontado
        If dblCantidad <> 0 Then
            ' For example, quantity 4 and discount 10 give 2.5 off each unit's cost.
            dblPrecioCostoDividido = dblDescuento / dblCantidad
        End If
        ' With a quantity of zero, the per-unit discount stays at zero so the prices remain
        ' finite.
        dblCostoDescontado = dblPrecioCosto - dblPrecioCostoDividido

        ' Cálculo de los precios de venta
        dblPrecioVenta1 = dblCostoDescontado * (1 + dblUtilidad1 / 100)
        ' A margin of 0 makes the price equal to the discounted cost; a negative margin yields a
        ' price below it.
        dblPrecioVenta2 = dblCostoDescontado * (1 + dblUtilidad2 / 100)
        dblPrecioVenta3 = dblCostoDescontado * (1 + dblUtilidad3 / 100)

        ' Cálculo de importe y total descuento
        dblImporte = dblCantidad * dblPrecioCosto
        ' The discount is the line's total amount, the same value spread per unit above.
        dblTotalDescuentoLinea = dblDescuento

        ' Actualización de los controles de texto
        txtPrecioCosto.Text = Format(dblPrecioCosto, "#,###,##0.000")
        ' Every input box is rewritten in the same three-decimal format, so a later call reads
        ' back the same numbers.
        txtPrecio1.Text = Format(dblPrecioVenta1, "#,###,##0.000")
        txtPrecio2.Text = Format(dblPrecioVenta2, "#,###,##0.000")
        txtPrecio3.Text = Format(dblPrecioVenta3, "#,###,##0.000")
        txtTotalDescuentoLinea.Text = Format(dblTotalDescuentoLinea, "#,###,##0.000")
        txtImporte.Text = Format(dblImporte, "#,###,##0.000")
        txtDescuento.Text = Format(dblDescuento, "#,###,##0.000")
        txtCantidad.Text = Format(dblCantidad, "#,###,##0.000")

        ' Enfocar el botón de aceptar
        btnAceptar.Focus()
    End Sub

    ''' <summary>
    ''' Only quantity and cost are tested here. Bad discount or margin text is caught inside
    ''' EditarLinea instead.
    ''' </summary>
    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click
        Dim Result, Result2 As Boolean
        Result = IsNumeric(txtCantidad.Text)
        Result2 = IsNumeric(txtPrecioCosto.Text)

        ' EditarLinea reports bad input itself; the form stays open when it could not
        ' recalculate.
        If Result = True And Result2 = True Then
            EditarLinea()
            ' A failed conversion has already shown its message. Leaving here keeps the form open
            ' for correction.
            If Not blnLineaValida Then Exit Sub
        Else
            MsgBox("La cantidad no es numerico .....")
            Exit Sub
        End If
        ' The form closes only after a recalculation that read all six boxes.
        Me.Close()
    End Sub
    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        ' Closes without recalculating, so the boxes keep whatever was last typed or computed.
        Me.Close()
    End Sub
    Private Sub txtCantidad_TextChanged(sender As Object, e As EventArgs) Handles txtCantidad.TextChanged
        Dim textoActual As String = txtCantidad.Text

        ' Verificar si hay punto decimal
        If textoActual.Contains(".") Then
            ' Only a point counts as the decimal mark. "1.2345.6" splits into three parts, and the
            ' trim below keeps "1.234", dropping everything after the second point.
            Dim partes As String() = textoActual.Split("."c)

            ' Verificar si hay más de tres decimales
            If partes.Length > 1 Then
                Dim decimales As String = partes(1)
                If decimales.Length > 3 Then
                    ' Truncar a 3 decimales
                    txtCantidad.Text = partes(0) & "." & decimales.Substring(0, 3)
                    ' Colocar el cursor al final del texto
                    txtCantidad.SelectionStart = txtCantidad.Text.Length
                End If
            End If
        End If
    End Sub

End Class
