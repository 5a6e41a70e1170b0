<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReporteComprasXiva
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReporteComprasXiva))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnExportar = New System.Windows.Forms.Button()
        Me.dgvDatos = New System.Windows.Forms.DataGridView()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblSubTotaL = New System.Windows.Forms.Label()
        Me.lblIva = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblIva08 = New System.Windows.Forms.Label()
        Me.lblIva07 = New System.Windows.Forms.Label()
        Me.lblIva06 = New System.Windows.Forms.Label()
        Me.lblIva05 = New System.Windows.Forms.Label()
        Me.lblIva04 = New System.Windows.Forms.Label()
        Me.lblIva03 = New System.Windows.Forms.Label()
        Me.lblIva02 = New System.Windows.Forms.Label()
        Me.lblIva01 = New System.Windows.Forms.Label()
        Me.cmbImpresora = New System.Windows.Forms.ComboBox()
        Me.cmdVista = New System.Windows.Forms.Button()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdImprimir = New System.Windows.Forms.Button()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.cmdBuscarFacturas = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdBuscarCierres = New System.Windows.Forms.Button()
        Me.datFinal = New System.Windows.Forms.DateTimePicker()
        Me.datInicio = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PrintReporte = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.prnDialog = New System.Windows.Forms.PrintDialog()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblDescuentos = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Wheat
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(984, 87)
        Me.Panel1.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(251, 26)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Reporte compras x iva"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.lblDescuentos)
        Me.Panel2.Controls.Add(Me.btnExportar)
        Me.Panel2.Controls.Add(Me.dgvDatos)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.lblSubTotaL)
        Me.Panel2.Controls.Add(Me.lblIva)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.lblIva08)
        Me.Panel2.Controls.Add(Me.lblIva07)
        Me.Panel2.Controls.Add(Me.lblIva06)
        Me.Panel2.Controls.Add(Me.lblIva05)
        Me.Panel2.Controls.Add(Me.lblIva04)
        Me.Panel2.Controls.Add(Me.lblIva03)
        Me.Panel2.Controls.Add(Me.lblIva02)
        Me.Panel2.Controls.Add(Me.lblIva01)
        Me.Panel2.Controls.Add(Me.cmbImpresora)
        Me.Panel2.Controls.Add(Me.cmdVista)
        Me.Panel2.Controls.Add(Me.lblTotal)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.cmdImprimir)
        Me.Panel2.Controls.Add(Me.cmdSalir)
        Me.Panel2.Controls.Add(Me.cmdBuscarFacturas)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.cmdBuscarCierres)
        Me.Panel2.Controls.Add(Me.datFinal)
        Me.Panel2.Controls.Add(Me.datInicio)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 87)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(984, 576)
        Me.Panel2.TabIndex = 9
        '
        'btnExportar
        '
        Me.btnExportar.Font = New System.Drawing.Font("Arial Black", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportar.Image = CType(resources.GetObject("btnExportar.Image"), System.Drawing.Image)
        Me.btnExportar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnExportar.Location = New System.Drawing.Point(562, 503)
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Size = New System.Drawing.Size(98, 65)
        Me.btnExportar.TabIndex = 242
        Me.btnExportar.Text = "Exportar"
        Me.btnExportar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnExportar.UseVisualStyleBackColor = True
        '
        'dgvDatos
        '
        Me.dgvDatos.AllowUserToAddRows = False
        Me.dgvDatos.AllowUserToDeleteRows = False
        Me.dgvDatos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDatos.Location = New System.Drawing.Point(12, 55)
        Me.dgvDatos.Name = "dgvDatos"
        Me.dgvDatos.ReadOnly = True
        Me.dgvDatos.Size = New System.Drawing.Size(964, 298)
        Me.dgvDatos.TabIndex = 241
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(675, 367)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(102, 21)
        Me.Label15.TabIndex = 146
        Me.Label15.Text = "Sub-Total"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(673, 418)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(91, 21)
        Me.Label14.TabIndex = 145
        Me.Label14.Text = "Iva :"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSubTotaL
        '
        Me.lblSubTotaL.BackColor = System.Drawing.Color.White
        Me.lblSubTotaL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSubTotaL.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubTotaL.Location = New System.Drawing.Point(783, 367)
        Me.lblSubTotaL.Name = "lblSubTotaL"
        Me.lblSubTotaL.Size = New System.Drawing.Size(193, 21)
        Me.lblSubTotaL.TabIndex = 144
        Me.lblSubTotaL.Text = "0.00"
        Me.lblSubTotaL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIva
        '
        Me.lblIva.BackColor = System.Drawing.Color.White
        Me.lblIva.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIva.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIva.Location = New System.Drawing.Point(781, 418)
        Me.lblIva.Name = "lblIva"
        Me.lblIva.Size = New System.Drawing.Size(193, 21)
        Me.lblIva.TabIndex = 143
        Me.lblIva.Text = "0.00"
        Me.lblIva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(12, 549)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(113, 13)
        Me.Label11.TabIndex = 142
        Me.Label11.Text = "Tarifa general 13%"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(12, 523)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 13)
        Me.Label10.TabIndex = 141
        Me.Label10.Text = "Transitorio 8%"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(12, 498)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(87, 13)
        Me.Label9.TabIndex = 140
        Me.Label9.Text = "Transitorio 4%"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(12, 472)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 13)
        Me.Label8.TabIndex = 139
        Me.Label8.Text = "Transitorio 0%"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 447)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(113, 13)
        Me.Label7.TabIndex = 138
        Me.Label7.Text = "Tarifa reducida 4%"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 422)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 13)
        Me.Label6.TabIndex = 137
        Me.Label6.Text = "Tarifa reducida 2%"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 395)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 13)
        Me.Label5.TabIndex = 136
        Me.Label5.Text = "Tarifa reducida 1%"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 367)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 13)
        Me.Label3.TabIndex = 135
        Me.Label3.Text = "Tarifa 0% (Exento)"
        '
        'lblIva08
        '
        Me.lblIva08.BackColor = System.Drawing.Color.White
        Me.lblIva08.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIva08.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIva08.Location = New System.Drawing.Point(164, 549)
        Me.lblIva08.Name = "lblIva08"
        Me.lblIva08.Size = New System.Drawing.Size(150, 21)
        Me.lblIva08.TabIndex = 134
        Me.lblIva08.Text = "0.00"
        Me.lblIva08.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIva07
        '
        Me.lblIva07.BackColor = System.Drawing.Color.White
        Me.lblIva07.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIva07.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIva07.Location = New System.Drawing.Point(164, 523)
        Me.lblIva07.Name = "lblIva07"
        Me.lblIva07.Size = New System.Drawing.Size(150, 21)
        Me.lblIva07.TabIndex = 133
        Me.lblIva07.Text = "0.00"
        Me.lblIva07.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIva06
        '
        Me.lblIva06.BackColor = System.Drawing.Color.White
        Me.lblIva06.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIva06.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIva06.Location = New System.Drawing.Point(164, 498)
        Me.lblIva06.Name = "lblIva06"
        Me.lblIva06.Size = New System.Drawing.Size(150, 21)
        Me.lblIva06.TabIndex = 132
        Me.lblIva06.Text = "0.00"
        Me.lblIva06.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIva05
        '
        Me.lblIva05.BackColor = System.Drawing.Color.White
        Me.lblIva05.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIva05.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIva05.Location = New System.Drawing.Point(164, 472)
        Me.lblIva05.Name = "lblIva05"
        Me.lblIva05.Size = New System.Drawing.Size(150, 21)
        Me.lblIva05.TabIndex = 131
        Me.lblIva05.Text = "0.00"
        Me.lblIva05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIva04
        '
        Me.lblIva04.BackColor = System.Drawing.Color.White
        Me.lblIva04.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIva04.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIva04.Location = New System.Drawing.Point(164, 447)
        Me.lblIva04.Name = "lblIva04"
        Me.lblIva04.Size = New System.Drawing.Size(150, 21)
        Me.lblIva04.TabIndex = 130
        Me.lblIva04.Text = "0.00"
        Me.lblIva04.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIva03
        '
        Me.lblIva03.BackColor = System.Drawing.Color.White
        Me.lblIva03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIva03.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIva03.Location = New System.Drawing.Point(164, 422)
        Me.lblIva03.Name = "lblIva03"
        Me.lblIva03.Size = New System.Drawing.Size(150, 21)
        Me.lblIva03.TabIndex = 129
        Me.lblIva03.Text = "0.00"
        Me.lblIva03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIva02
        '
        Me.lblIva02.BackColor = System.Drawing.Color.White
        Me.lblIva02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIva02.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIva02.Location = New System.Drawing.Point(164, 395)
        Me.lblIva02.Name = "lblIva02"
        Me.lblIva02.Size = New System.Drawing.Size(150, 22)
        Me.lblIva02.TabIndex = 128
        Me.lblIva02.Text = "0.00"
        Me.lblIva02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIva01
        '
        Me.lblIva01.BackColor = System.Drawing.Color.White
        Me.lblIva01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIva01.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIva01.Location = New System.Drawing.Point(164, 367)
        Me.lblIva01.Name = "lblIva01"
        Me.lblIva01.Size = New System.Drawing.Size(150, 21)
        Me.lblIva01.TabIndex = 127
        Me.lblIva01.Text = "0.00"
        Me.lblIva01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbImpresora
        '
        Me.cmbImpresora.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbImpresora.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbImpresora.FormattingEnabled = True
        Me.cmbImpresora.Location = New System.Drawing.Point(677, 468)
        Me.cmbImpresora.Name = "cmbImpresora"
        Me.cmbImpresora.Size = New System.Drawing.Size(297, 21)
        Me.cmbImpresora.TabIndex = 126
        '
        'cmdVista
        '
        Me.cmdVista.Font = New System.Drawing.Font("Arial Black", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVista.Image = CType(resources.GetObject("cmdVista.Image"), System.Drawing.Image)
        Me.cmdVista.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdVista.Location = New System.Drawing.Point(666, 500)
        Me.cmdVista.Name = "cmdVista"
        Me.cmdVista.Size = New System.Drawing.Size(98, 65)
        Me.cmdVista.TabIndex = 125
        Me.cmdVista.Text = "Vista"
        Me.cmdVista.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdVista.UseVisualStyleBackColor = True
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.Color.White
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(781, 443)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(193, 21)
        Me.lblTotal.TabIndex = 110
        Me.lblTotal.Text = "0.00"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(673, 443)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 21)
        Me.Label4.TabIndex = 109
        Me.Label4.Text = "Total :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdImprimir
        '
        Me.cmdImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImprimir.Image = CType(resources.GetObject("cmdImprimir.Image"), System.Drawing.Image)
        Me.cmdImprimir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdImprimir.Location = New System.Drawing.Point(770, 497)
        Me.cmdImprimir.Name = "cmdImprimir"
        Me.cmdImprimir.Size = New System.Drawing.Size(98, 65)
        Me.cmdImprimir.TabIndex = 106
        Me.cmdImprimir.Text = "IMPRIMIR"
        Me.cmdImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdImprimir.UseVisualStyleBackColor = True
        '
        'cmdSalir
        '
        Me.cmdSalir.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalir.Image = CType(resources.GetObject("cmdSalir.Image"), System.Drawing.Image)
        Me.cmdSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdSalir.Location = New System.Drawing.Point(874, 497)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(98, 65)
        Me.cmdSalir.TabIndex = 107
        Me.cmdSalir.Text = "SALIR"
        Me.cmdSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'cmdBuscarFacturas
        '
        Me.cmdBuscarFacturas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscarFacturas.Image = CType(resources.GetObject("cmdBuscarFacturas.Image"), System.Drawing.Image)
        Me.cmdBuscarFacturas.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdBuscarFacturas.Location = New System.Drawing.Point(801, 18)
        Me.cmdBuscarFacturas.Name = "cmdBuscarFacturas"
        Me.cmdBuscarFacturas.Size = New System.Drawing.Size(171, 30)
        Me.cmdBuscarFacturas.TabIndex = 104
        Me.cmdBuscarFacturas.Text = "FILTRAR"
        Me.cmdBuscarFacturas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBuscarFacturas.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 16)
        Me.Label1.TabIndex = 103
        Me.Label1.Text = "Desde :"
        '
        'cmdBuscarCierres
        '
        Me.cmdBuscarCierres.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBuscarCierres.Image = CType(resources.GetObject("cmdBuscarCierres.Image"), System.Drawing.Image)
        Me.cmdBuscarCierres.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdBuscarCierres.Location = New System.Drawing.Point(660, -270)
        Me.cmdBuscarCierres.Name = "cmdBuscarCierres"
        Me.cmdBuscarCierres.Size = New System.Drawing.Size(104, 30)
        Me.cmdBuscarCierres.TabIndex = 96
        Me.cmdBuscarCierres.Text = "FILTRAR"
        Me.cmdBuscarCierres.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdBuscarCierres.UseVisualStyleBackColor = True
        '
        'datFinal
        '
        Me.datFinal.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.datFinal.Location = New System.Drawing.Point(343, 26)
        Me.datFinal.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.datFinal.Name = "datFinal"
        Me.datFinal.Size = New System.Drawing.Size(167, 22)
        Me.datFinal.TabIndex = 95
        '
        'datInicio
        '
        Me.datInicio.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.datInicio.Location = New System.Drawing.Point(97, 27)
        Me.datInicio.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.datInicio.Name = "datInicio"
        Me.datInicio.Size = New System.Drawing.Size(161, 22)
        Me.datInicio.TabIndex = 94
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(285, 27)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 16)
        Me.Label12.TabIndex = 93
        Me.Label12.Text = "Hasta :"
        '
        'PrintReporte
        '
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'prnDialog
        '
        Me.prnDialog.UseEXDialog = True
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(675, 392)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(102, 21)
        Me.Label13.TabIndex = 244
        Me.Label13.Text = "Desc%"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescuentos
        '
        Me.lblDescuentos.BackColor = System.Drawing.Color.White
        Me.lblDescuentos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDescuentos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescuentos.Location = New System.Drawing.Point(783, 392)
        Me.lblDescuentos.Name = "lblDescuentos"
        Me.lblDescuentos.Size = New System.Drawing.Size(193, 21)
        Me.lblDescuentos.TabIndex = 243
        Me.lblDescuentos.Text = "0.00"
        Me.lblDescuentos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmReporteComprasXiva
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmReporteComprasXiva"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reporte Compras x iva"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dgvDatos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblSubTotaL As System.Windows.Forms.Label
    Friend WithEvents lblIva As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblIva08 As System.Windows.Forms.Label
    Friend WithEvents lblIva07 As System.Windows.Forms.Label
    Friend WithEvents lblIva06 As System.Windows.Forms.Label
    Friend WithEvents lblIva05 As System.Windows.Forms.Label
    Friend WithEvents lblIva04 As System.Windows.Forms.Label
    Friend WithEvents lblIva03 As System.Windows.Forms.Label
    Friend WithEvents lblIva02 As System.Windows.Forms.Label
    Friend WithEvents lblIva01 As System.Windows.Forms.Label
    Friend WithEvents cmbImpresora As System.Windows.Forms.ComboBox
    Friend WithEvents cmdVista As System.Windows.Forms.Button
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdImprimir As System.Windows.Forms.Button
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents cmdBuscarFacturas As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdBuscarCierres As System.Windows.Forms.Button
    Friend WithEvents datFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents datInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dgvDatos As System.Windows.Forms.DataGridView
    Friend WithEvents PrintReporte As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents btnExportar As System.Windows.Forms.Button
    Friend WithEvents prnDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblDescuentos As System.Windows.Forms.Label

End Class
