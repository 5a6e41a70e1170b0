' Sets up the touch sales form when it opens. It removes the window's close and maximize controls,
' then fills the document, currency, payment and reference combo boxes from database tables. It
' also shows the current client, builds the category buttons and lays out the item grid. Each
' combo loader wraps a single cargarCombo call between Conectar and Desconectar, so a connection
' is opened and closed for each table. The grid layout indexes columns 0 to 7 directly, so the
' grid needs at least eight columns before this load runs.
Imports PointOfSale.ConexionDB
Imports PointOfSale.ConsultasSQL

Partial Public Class frmGestionTactil
    Inherits System.Windows.Forms.Form

#Region "CARGAR INICIALMENTE_______________"
    Private Sub frmGestionTactil_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'BOTON CERRAR

        Dim Cerrar As Integer = GetSystemMenu(Me.Handle, 0)
        ' The flag 0 is MF_BYCOMMAND, so &HF060 is the SC_CLOSE command id rather than a
        ' position. The Close entry goes whatever the menu's current item order.
        Dim result As Integer = RemoveMenu(Cerrar, &HF060, 0)

        'BOTON MAXIMIZAR
        Me.MaximizeBox = False
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog

        PasaCodigo = "1"
        CargarPagos()
        CargarMoneda()
        Cargareferencia()
        CargarDocumentos()
        CargarCliente()
        LlenaBotonCategorias()
        FormatoGrilla()
        lblActividadEmisor.Text = Empresa.CodigoActividad
        txtCodigo.Focus()
    End Sub

    Private Sub CargarDocumentos()
        Conectar()
        cargarCombo(
                    "TipoDocumentos",
                    "Id,Nombre",
                    "order by Id LIMIT 4",
                    cmbDocumento
                    )
        ' Index 3 is the fourth row, which is the last one LIMIT 4 allows. If the table returns
        ' fewer than four rows, this assignment throws ArgumentOutOfRangeException.
        cmbDocumento.SelectedIndex = 3
        Desconectar()
    End Sub
    Private Sub CargarMoneda()
        Conectar()
        cargarCombo(
                    "CodigoMoneda",
                    "Id,Nombre",
                    "order by Id LIMIT 2",
                    cmbMoneda
                    )
        ' The rows are ordered by Id, so index 0 picks the lowest Id. An empty table would make
        ' this assignment throw.
        cmbMoneda.SelectedIndex = 0
        Desconectar()
    End Sub
    Private Sub CargarPagos()
        Conectar()
        ' LIMIT 7 caps the list at the seven lowest payment Ids, and any further rows never
        ' appear.
        cargarCombo(
                    "MediosPago",
                    "Id,Nombre",
                    "order by Id LIMIT 7",
                    cmbPago
                    )
        cmbPago.SelectedIndex = 0
        Desconectar()
    End Sub
    Private Sub Cargareferencia()
        Conectar()
        ' Unlike the other loaders, this one has no LIMIT, so every reference code row is listed.
        cargarCombo(
                    "CodigosReferencia",
                    "Id,Nombre",
                    "order by Id",
                    cmbReferencia
                    )
        cmbReferencia.SelectedIndex = 0
        Desconectar()
    End Sub
    Public Sub CargarCliente()
        ' CargarDatosCliente has to run first, because the three lines after it read fields of
        ' Cliente.
        CargarDatosCliente()
        txtNombreCliente.Text = Cliente.NombreComercial
        lblCodigoCliente.Text = Cliente.Id
        lblActividadReceptor.Text = Cliente.CodigoActividad
    End Sub
#End Region

#Region "FORMATO DE LA GRILLA___________________"
    Private Sub FormatoGrilla()
        With Me.dgvDatos
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            ' With multi-select off and full-row selection, exactly one whole item line is
            ' selected at a time.
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .Columns(0).HeaderText = "Codigo"
            .Columns(1).HeaderText = "Detalle"
            .Columns(2).HeaderText = "Cant."
            .Columns(3).HeaderText = "Precio.U"
            .Columns(4).HeaderText = "Desc.%"
            .Columns(5).HeaderText = "Tarifa"
            .Columns(6).HeaderText = "M.Desc."
            .Columns(7).HeaderText = "Importe"
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            .Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
            ' The "0.00" format applies only to numeric cell values, so 12.5 shows as 12.50.
            ' String values are displayed unchanged.
            .Columns(2).DefaultCellStyle.Format = "0.00"
            .Columns(3).DefaultCellStyle.Format = "0.00"
            .Columns(4).DefaultCellStyle.Format = "0.00"
            .Columns(5).DefaultCellStyle.Format = "0.00"
            .Columns(6).DefaultCellStyle.Format = "0.00"
            .Columns(7).DefaultCellStyle.Format = "0.00"
            ' The fixed widths add up to 695 pixels (100+200+60+65+60+60+60+90).
            .Columns(0).Width = 100
            .Columns(1).Width = 200
            .Columns(2).Width = 60
            .Columns(3).Width = 65
            .Columns(4).Width = 60
            .Columns(5).Width = 60
            .Columns(6).Width = 60
            .Columns(7).Width = 90
        End With
    End Sub

#End Region


End Class
