' Defines a touch-screen point-of-sale form: it declares the controls for sale lines, customer,
' document type, payment, currency, date, ticket printing and images, and keeps the running sale
' totals and the current line's price, code, description and quantity as plain fields. The
' constructor must call InitializeComponent before any control is used, because that call creates
' the WithEvents controls. Dispose releases the designer's component container and then the base
' form. Two USER32 functions are declared for working with the window's system menu.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmGestionTactil
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets Handles clauses attach to them, and those handlers
    ''' connect again whenever a field is assigned a new control.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblDispley As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblClaveReferencia As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnNuevoCliente As System.Windows.Forms.Button
    Friend WithEvents btnDolar As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents btnCobro As System.Windows.Forms.Button
    Friend WithEvents btnVerProducto As System.Windows.Forms.Button
    Friend WithEvents btnBorrarLinea As System.Windows.Forms.Button
    Friend WithEvents btnAbrirCajon As System.Windows.Forms.Button
    Friend WithEvents btnFacturas As System.Windows.Forms.Button
    Friend WithEvents btnClientes As System.Windows.Forms.Button
    Friend WithEvents btnProductos As System.Windows.Forms.Button
    Friend WithEvents lblCodigoReferencia As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The sale grid holds eight text columns, Column1 to Column8, in the order they are declared.
    ''' </summary>
    Friend WithEvents dgvDatos As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtpFecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbReferencia As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPago As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbMoneda As System.Windows.Forms.ComboBox
    Friend WithEvents lblCodigoCliente As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNombreCliente As System.Windows.Forms.TextBox
    Friend WithEvents cmbDocumento As System.Windows.Forms.ComboBox
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' Calling Print on this document raises its PrintPage event, and the ticket is drawn there.
    ''' </summary>
    Friend WithEvents prinTicket As System.Drawing.Printing.PrintDocument
    Friend WithEvents picQRCode As System.Windows.Forms.PictureBox
    Friend WithEvents picImagem As System.Windows.Forms.PictureBox
    Friend WithEvents lblActividadReceptor As System.Windows.Forms.Label
    Friend WithEvents btnActividadReceptor As System.Windows.Forms.Button
    Friend WithEvents lblActividadEmisor As System.Windows.Forms.Label
    Friend WithEvents btnActividadEmisor As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

    ''' <summary>
    ''' These totals are Double values, not text boxes, despite their prefix; sums of prices can
    ''' carry small binary rounding errors unless they are rounded before display.
    ''' </summary>
    Dim txtSubTotal As Double
    Dim txtDescuento As Double
    Dim txtExento As Double
    Dim txtGravado As Double
    Dim txtImpuesto As Double
    Dim txtImpServicio As Double
    Dim txtTotal As Double
    Dim i As Integer
    ''' <summary>
    ''' row and Cantidad are Public, so code outside the form can set them directly.
    ''' </summary>
    Public row As Integer
    Dim Precio As Double
    Dim Codigo As String
    Dim Descripcion As String
    ''' <summary>
    ''' Cantidad is a Double, so it can hold fractional quantities such as 1.5.
    ''' </summary>
    Public Cantidad As Double

    ''' <summary>
    ''' With bRevert set to zero, GetSystemMenu returns a handle to the window menu's copy so it can
    ''' be changed; a nonzero value restores the default menu instead.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer

    ''' <summary>
    ''' RemoveMenu reads nPosition as a command ID or as a zero-based position, depending on the
    ''' flag bits passed in wFlags.
    ''' </summary>
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Dispose runs even if disposing the components
        ' throws.
        Try
            ' Managed components are released only when disposing is True; during finalization
            ' they must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
