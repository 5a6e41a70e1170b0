<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExonet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExonet))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkPoseeCabys = New System.Windows.Forms.CheckBox()
        Me.txtNombreInstitucion = New System.Windows.Forms.TextBox()
        Me.txtCodigoInstitucion = New System.Windows.Forms.TextBox()
        Me.txtTipoDocDescripcion = New System.Windows.Forms.TextBox()
        Me.chkExoneracion = New System.Windows.Forms.CheckBox()
        Me.txtTipoDocCodigo = New System.Windows.Forms.TextBox()
        Me.lblDocumento = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.rtbCabys = New System.Windows.Forms.TextBox()
        Me.txtAno = New System.Windows.Forms.TextBox()
        Me.txtFechaVencimiento = New System.Windows.Forms.TextBox()
        Me.txtFechaEmision = New System.Windows.Forms.TextBox()
        Me.txtAutorizacion = New System.Windows.Forms.TextBox()
        Me.txtPorcentajeExon = New System.Windows.Forms.TextBox()
        Me.txtCodigoCFIA = New System.Windows.Forms.TextBox()
        Me.txtIdentificacion = New System.Windows.Forms.TextBox()
        Me.txtNumeroDocumento = New System.Windows.Forms.TextBox()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Wheat
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(685, 70)
        Me.Panel1.TabIndex = 27
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 26)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Exonet"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.chkPoseeCabys)
        Me.Panel2.Controls.Add(Me.txtNombreInstitucion)
        Me.Panel2.Controls.Add(Me.txtCodigoInstitucion)
        Me.Panel2.Controls.Add(Me.txtTipoDocDescripcion)
        Me.Panel2.Controls.Add(Me.chkExoneracion)
        Me.Panel2.Controls.Add(Me.txtTipoDocCodigo)
        Me.Panel2.Controls.Add(Me.lblDocumento)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.rtbCabys)
        Me.Panel2.Controls.Add(Me.txtAno)
        Me.Panel2.Controls.Add(Me.txtFechaVencimiento)
        Me.Panel2.Controls.Add(Me.txtFechaEmision)
        Me.Panel2.Controls.Add(Me.txtAutorizacion)
        Me.Panel2.Controls.Add(Me.txtPorcentajeExon)
        Me.Panel2.Controls.Add(Me.txtCodigoCFIA)
        Me.Panel2.Controls.Add(Me.txtIdentificacion)
        Me.Panel2.Controls.Add(Me.txtNumeroDocumento)
        Me.Panel2.Controls.Add(Me.btnBuscar)
        Me.Panel2.Controls.Add(Me.btnSalir)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 70)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(685, 495)
        Me.Panel2.TabIndex = 28
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(19, 399)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(124, 16)
        Me.Label14.TabIndex = 289
        Me.Label14.Text = "Nombre Institucion :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(19, 369)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(119, 16)
        Me.Label13.TabIndex = 288
        Me.Label13.Text = "Codigo Institucion :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(19, 339)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(145, 16)
        Me.Label12.TabIndex = 287
        Me.Label12.Text = "Tipo Doc Descripcion :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(19, 306)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(117, 16)
        Me.Label11.TabIndex = 286
        Me.Label11.Text = "Tipo Doc Codigo :"
        '
        'chkPoseeCabys
        '
        Me.chkPoseeCabys.AutoSize = True
        Me.chkPoseeCabys.Location = New System.Drawing.Point(167, 430)
        Me.chkPoseeCabys.Name = "chkPoseeCabys"
        Me.chkPoseeCabys.Size = New System.Drawing.Size(109, 20)
        Me.chkPoseeCabys.TabIndex = 285
        Me.chkPoseeCabys.Text = "Posee Cabys"
        Me.chkPoseeCabys.UseVisualStyleBackColor = True
        '
        'txtNombreInstitucion
        '
        Me.txtNombreInstitucion.Location = New System.Drawing.Point(167, 393)
        Me.txtNombreInstitucion.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNombreInstitucion.Name = "txtNombreInstitucion"
        Me.txtNombreInstitucion.Size = New System.Drawing.Size(494, 22)
        Me.txtNombreInstitucion.TabIndex = 284
        '
        'txtCodigoInstitucion
        '
        Me.txtCodigoInstitucion.Location = New System.Drawing.Point(167, 363)
        Me.txtCodigoInstitucion.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoInstitucion.Name = "txtCodigoInstitucion"
        Me.txtCodigoInstitucion.Size = New System.Drawing.Size(160, 22)
        Me.txtCodigoInstitucion.TabIndex = 283
        '
        'txtTipoDocDescripcion
        '
        Me.txtTipoDocDescripcion.Location = New System.Drawing.Point(167, 333)
        Me.txtTipoDocDescripcion.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTipoDocDescripcion.Name = "txtTipoDocDescripcion"
        Me.txtTipoDocDescripcion.Size = New System.Drawing.Size(494, 22)
        Me.txtTipoDocDescripcion.TabIndex = 282
        '
        'chkExoneracion
        '
        Me.chkExoneracion.AutoSize = True
        Me.chkExoneracion.Location = New System.Drawing.Point(167, 456)
        Me.chkExoneracion.Name = "chkExoneracion"
        Me.chkExoneracion.Size = New System.Drawing.Size(102, 20)
        Me.chkExoneracion.TabIndex = 281
        Me.chkExoneracion.Text = "Exoneracion"
        Me.chkExoneracion.UseVisualStyleBackColor = True
        '
        'txtTipoDocCodigo
        '
        Me.txtTipoDocCodigo.Location = New System.Drawing.Point(167, 303)
        Me.txtTipoDocCodigo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTipoDocCodigo.Name = "txtTipoDocCodigo"
        Me.txtTipoDocCodigo.Size = New System.Drawing.Size(160, 22)
        Me.txtTipoDocCodigo.TabIndex = 280
        '
        'lblDocumento
        '
        Me.lblDocumento.AutoSize = True
        Me.lblDocumento.Location = New System.Drawing.Point(19, 16)
        Me.lblDocumento.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDocumento.Name = "lblDocumento"
        Me.lblDocumento.Size = New System.Drawing.Size(131, 16)
        Me.lblDocumento.TabIndex = 279
        Me.lblDocumento.Text = "NumeroDocumento :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(344, 49)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 16)
        Me.Label9.TabIndex = 278
        Me.Label9.Text = "Cabys :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(19, 279)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 16)
        Me.Label8.TabIndex = 277
        Me.Label8.Text = "Año :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 247)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(129, 16)
        Me.Label7.TabIndex = 276
        Me.Label7.Text = "Fecha Vencimiento :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(19, 212)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(118, 16)
        Me.Label6.TabIndex = 275
        Me.Label6.Text = "Fecha Emisionon :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 177)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 16)
        Me.Label5.TabIndex = 274
        Me.Label5.Text = "Autorizacion :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 148)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(109, 16)
        Me.Label4.TabIndex = 273
        Me.Label4.Text = "PorcentajeExon :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 116)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 16)
        Me.Label1.TabIndex = 272
        Me.Label1.Text = "CodigoCFIA :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 84)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 16)
        Me.Label2.TabIndex = 271
        Me.Label2.Text = "Identificacion :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(19, 47)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(131, 16)
        Me.Label10.TabIndex = 270
        Me.Label10.Text = "NumeroDocumento :"
        '
        'rtbCabys
        '
        Me.rtbCabys.Location = New System.Drawing.Point(405, 44)
        Me.rtbCabys.Margin = New System.Windows.Forms.Padding(4)
        Me.rtbCabys.Multiline = True
        Me.rtbCabys.Name = "rtbCabys"
        Me.rtbCabys.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.rtbCabys.Size = New System.Drawing.Size(256, 281)
        Me.rtbCabys.TabIndex = 269
        '
        'txtAno
        '
        Me.txtAno.Location = New System.Drawing.Point(167, 273)
        Me.txtAno.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAno.Name = "txtAno"
        Me.txtAno.Size = New System.Drawing.Size(160, 22)
        Me.txtAno.TabIndex = 268
        '
        'txtFechaVencimiento
        '
        Me.txtFechaVencimiento.Location = New System.Drawing.Point(167, 241)
        Me.txtFechaVencimiento.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFechaVencimiento.Name = "txtFechaVencimiento"
        Me.txtFechaVencimiento.Size = New System.Drawing.Size(160, 22)
        Me.txtFechaVencimiento.TabIndex = 267
        '
        'txtFechaEmision
        '
        Me.txtFechaEmision.Location = New System.Drawing.Point(167, 206)
        Me.txtFechaEmision.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFechaEmision.Name = "txtFechaEmision"
        Me.txtFechaEmision.Size = New System.Drawing.Size(160, 22)
        Me.txtFechaEmision.TabIndex = 266
        '
        'txtAutorizacion
        '
        Me.txtAutorizacion.Location = New System.Drawing.Point(167, 174)
        Me.txtAutorizacion.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAutorizacion.Name = "txtAutorizacion"
        Me.txtAutorizacion.Size = New System.Drawing.Size(160, 22)
        Me.txtAutorizacion.TabIndex = 265
        '
        'txtPorcentajeExon
        '
        Me.txtPorcentajeExon.Location = New System.Drawing.Point(167, 142)
        Me.txtPorcentajeExon.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPorcentajeExon.Name = "txtPorcentajeExon"
        Me.txtPorcentajeExon.Size = New System.Drawing.Size(160, 22)
        Me.txtPorcentajeExon.TabIndex = 264
        '
        'txtCodigoCFIA
        '
        Me.txtCodigoCFIA.Location = New System.Drawing.Point(167, 110)
        Me.txtCodigoCFIA.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCodigoCFIA.Name = "txtCodigoCFIA"
        Me.txtCodigoCFIA.Size = New System.Drawing.Size(160, 22)
        Me.txtCodigoCFIA.TabIndex = 263
        '
        'txtIdentificacion
        '
        Me.txtIdentificacion.Location = New System.Drawing.Point(167, 78)
        Me.txtIdentificacion.Margin = New System.Windows.Forms.Padding(4)
        Me.txtIdentificacion.Name = "txtIdentificacion"
        Me.txtIdentificacion.Size = New System.Drawing.Size(160, 22)
        Me.txtIdentificacion.TabIndex = 262
        '
        'txtNumeroDocumento
        '
        Me.txtNumeroDocumento.Location = New System.Drawing.Point(167, 46)
        Me.txtNumeroDocumento.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNumeroDocumento.Name = "txtNumeroDocumento"
        Me.txtNumeroDocumento.Size = New System.Drawing.Size(160, 22)
        Me.txtNumeroDocumento.TabIndex = 261
        '
        'btnBuscar
        '
        Me.btnBuscar.BackColor = System.Drawing.SystemColors.Menu
        Me.btnBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBuscar.Location = New System.Drawing.Point(455, 430)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(100, 45)
        Me.btnBuscar.TabIndex = 260
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBuscar.UseVisualStyleBackColor = False
        '
        'btnSalir
        '
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.Location = New System.Drawing.Point(561, 430)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(100, 45)
        Me.btnSalir.TabIndex = 259
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'frmExonet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(685, 565)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmExonet"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exonet"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents btnSalir As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents rtbCabys As TextBox
    Friend WithEvents txtAno As TextBox
    Friend WithEvents txtFechaVencimiento As TextBox
    Friend WithEvents txtFechaEmision As TextBox
    Friend WithEvents txtAutorizacion As TextBox
    Friend WithEvents txtPorcentajeExon As TextBox
    Friend WithEvents txtCodigoCFIA As TextBox
    Friend WithEvents txtIdentificacion As TextBox
    Friend WithEvents txtNumeroDocumento As TextBox
    Friend WithEvents btnBuscar As Button
    Friend WithEvents lblDocumento As Label
    Friend WithEvents chkPoseeCabys As CheckBox
    Friend WithEvents txtNombreInstitucion As TextBox
    Friend WithEvents txtCodigoInstitucion As TextBox
    Friend WithEvents txtTipoDocDescripcion As TextBox
    Friend WithEvents chkExoneracion As CheckBox
    Friend WithEvents txtTipoDocCodigo As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
End Class
