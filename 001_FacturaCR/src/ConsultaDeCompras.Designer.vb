<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConsultaDeCompras
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.txtXMLSinFirma = New System.Windows.Forms.RichTextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.txtXMLFirmado = New System.Windows.Forms.TextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.txtTokenHacienda = New System.Windows.Forms.TextBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.txtJSONEnvio = New System.Windows.Forms.TextBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.txtJSONRespuesta = New System.Windows.Forms.TextBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.txtRespuestaHacienda = New System.Windows.Forms.TextBox
        Me.rbCertInstalado = New System.Windows.Forms.RadioButton
        Me.chkActivar = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnEliminar = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtFechaEmision = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtActividad = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtNumeroConsecutivo = New System.Windows.Forms.TextBox
        Me.txtMsgEmisor = New System.Windows.Forms.TextBox
        Me.btnVer = New System.Windows.Forms.Button
        Me.txtTipoIdentReceptor = New System.Windows.Forms.TextBox
        Me.txtTipoIdentEmisor = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtCedulaReceptor = New System.Windows.Forms.TextBox
        Me.txtNombreRector = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtCedulaEmisor = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTotalDocumento = New System.Windows.Forms.TextBox
        Me.txtTotalImpuesto = New System.Windows.Forms.TextBox
        Me.txtNombreEmisor = New System.Windows.Forms.TextBox
        Me.txtClave = New System.Windows.Forms.TextBox
        Me.btnRechazar = New System.Windows.Forms.Button
        Me.btnParcial = New System.Windows.Forms.Button
        Me.btnAceptar = New System.Windows.Forms.Button
        Me.comCodicion = New System.Windows.Forms.ComboBox
        Me.txtDetalleMensaje = New System.Windows.Forms.TextBox
        Me.lblMsgError = New System.Windows.Forms.Label
        Me.btnBuscar = New System.Windows.Forms.Button
        Me.btnSalir = New System.Windows.Forms.Button
        Me.LvAcuse = New System.Windows.Forms.ListView
        Me.ColumnHeader0 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(26, 27)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(700, 500)
        Me.TabControl1.TabIndex = 4
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtXMLSinFirma)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(692, 474)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "XML Sin Firmar"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtXMLSinFirma
        '
        Me.txtXMLSinFirma.Location = New System.Drawing.Point(3, 3)
        Me.txtXMLSinFirma.Name = "txtXMLSinFirma"
        Me.txtXMLSinFirma.Size = New System.Drawing.Size(690, 470)
        Me.txtXMLSinFirma.TabIndex = 29
        Me.txtXMLSinFirma.Text = ""
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtXMLFirmado)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(692, 474)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "XML Firmado"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtXMLFirmado
        '
        Me.txtXMLFirmado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtXMLFirmado.Location = New System.Drawing.Point(3, 3)
        Me.txtXMLFirmado.Multiline = True
        Me.txtXMLFirmado.Name = "txtXMLFirmado"
        Me.txtXMLFirmado.ReadOnly = True
        Me.txtXMLFirmado.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtXMLFirmado.Size = New System.Drawing.Size(690, 470)
        Me.txtXMLFirmado.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.txtTokenHacienda)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(692, 474)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Token Hacienda"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'txtTokenHacienda
        '
        Me.txtTokenHacienda.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtTokenHacienda.Location = New System.Drawing.Point(3, 3)
        Me.txtTokenHacienda.Multiline = True
        Me.txtTokenHacienda.Name = "txtTokenHacienda"
        Me.txtTokenHacienda.ReadOnly = True
        Me.txtTokenHacienda.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtTokenHacienda.Size = New System.Drawing.Size(690, 470)
        Me.txtTokenHacienda.TabIndex = 1
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.txtJSONEnvio)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(692, 474)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "JSON Envio"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'txtJSONEnvio
        '
        Me.txtJSONEnvio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtJSONEnvio.Location = New System.Drawing.Point(3, 3)
        Me.txtJSONEnvio.Multiline = True
        Me.txtJSONEnvio.Name = "txtJSONEnvio"
        Me.txtJSONEnvio.ReadOnly = True
        Me.txtJSONEnvio.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtJSONEnvio.Size = New System.Drawing.Size(690, 470)
        Me.txtJSONEnvio.TabIndex = 1
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.txtJSONRespuesta)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(692, 474)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "JSON Respuesta"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'txtJSONRespuesta
        '
        Me.txtJSONRespuesta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtJSONRespuesta.Location = New System.Drawing.Point(3, 3)
        Me.txtJSONRespuesta.Multiline = True
        Me.txtJSONRespuesta.Name = "txtJSONRespuesta"
        Me.txtJSONRespuesta.ReadOnly = True
        Me.txtJSONRespuesta.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtJSONRespuesta.Size = New System.Drawing.Size(690, 470)
        Me.txtJSONRespuesta.TabIndex = 1
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.txtRespuestaHacienda)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(692, 474)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "XML Respuesta Hacienda"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'txtRespuestaHacienda
        '
        Me.txtRespuestaHacienda.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtRespuestaHacienda.Location = New System.Drawing.Point(3, 3)
        Me.txtRespuestaHacienda.Multiline = True
        Me.txtRespuestaHacienda.Name = "txtRespuestaHacienda"
        Me.txtRespuestaHacienda.ReadOnly = True
        Me.txtRespuestaHacienda.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtRespuestaHacienda.Size = New System.Drawing.Size(690, 470)
        Me.txtRespuestaHacienda.TabIndex = 1
        '
        'rbCertInstalado
        '
        Me.rbCertInstalado.AutoSize = True
        Me.rbCertInstalado.Location = New System.Drawing.Point(508, 573)
        Me.rbCertInstalado.Name = "rbCertInstalado"
        Me.rbCertInstalado.Size = New System.Drawing.Size(119, 17)
        Me.rbCertInstalado.TabIndex = 121
        Me.rbCertInstalado.Text = "Instalado repositorio"
        Me.rbCertInstalado.UseVisualStyleBackColor = True
        '
        'chkActivar
        '
        Me.chkActivar.AutoSize = True
        Me.chkActivar.Checked = True
        Me.chkActivar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActivar.Location = New System.Drawing.Point(508, 550)
        Me.chkActivar.Name = "chkActivar"
        Me.chkActivar.Size = New System.Drawing.Size(182, 17)
        Me.chkActivar.TabIndex = 120
        Me.chkActivar.Text = """Activar/Desactivar notificación"""
        Me.chkActivar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightCyan
        Me.GroupBox1.Controls.Add(Me.btnEliminar)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtFechaEmision)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtActividad)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtNumeroConsecutivo)
        Me.GroupBox1.Controls.Add(Me.txtMsgEmisor)
        Me.GroupBox1.Controls.Add(Me.btnVer)
        Me.GroupBox1.Controls.Add(Me.txtTipoIdentReceptor)
        Me.GroupBox1.Controls.Add(Me.txtTipoIdentEmisor)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtCedulaReceptor)
        Me.GroupBox1.Controls.Add(Me.txtNombreRector)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtCedulaEmisor)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtTotalDocumento)
        Me.GroupBox1.Controls.Add(Me.txtTotalImpuesto)
        Me.GroupBox1.Controls.Add(Me.txtNombreEmisor)
        Me.GroupBox1.Controls.Add(Me.txtClave)
        Me.GroupBox1.Controls.Add(Me.btnRechazar)
        Me.GroupBox1.Controls.Add(Me.btnParcial)
        Me.GroupBox1.Controls.Add(Me.btnAceptar)
        Me.GroupBox1.Controls.Add(Me.comCodicion)
        Me.GroupBox1.Controls.Add(Me.txtDetalleMensaje)
        Me.GroupBox1.Controls.Add(Me.lblMsgError)
        Me.GroupBox1.Controls.Add(Me.btnBuscar)
        Me.GroupBox1.Controls.Add(Me.btnSalir)
        Me.GroupBox1.Controls.Add(Me.LvAcuse)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(895, 637)
        Me.GroupBox1.TabIndex = 122
        Me.GroupBox1.TabStop = False
        '
        'btnEliminar
        '
        Me.btnEliminar.Location = New System.Drawing.Point(734, 345)
        Me.btnEliminar.Name = "btnEliminar"
        Me.btnEliminar.Size = New System.Drawing.Size(149, 29)
        Me.btnEliminar.TabIndex = 177
        Me.btnEliminar.Text = "Eliminar Archivo"
        Me.btnEliminar.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(662, 479)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 13)
        Me.Label12.TabIndex = 176
        Me.Label12.Text = "Fecha"
        '
        'txtFechaEmision
        '
        Me.txtFechaEmision.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFechaEmision.Location = New System.Drawing.Point(665, 495)
        Me.txtFechaEmision.Name = "txtFechaEmision"
        Me.txtFechaEmision.ReadOnly = True
        Me.txtFechaEmision.Size = New System.Drawing.Size(206, 20)
        Me.txtFechaEmision.TabIndex = 175
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(573, 400)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 174
        Me.Label11.Text = "Actividad"
        '
        'txtActividad
        '
        Me.txtActividad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActividad.Location = New System.Drawing.Point(573, 414)
        Me.txtActividad.Name = "txtActividad"
        Me.txtActividad.ReadOnly = True
        Me.txtActividad.Size = New System.Drawing.Size(62, 20)
        Me.txtActividad.TabIndex = 173
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(568, 516)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 13)
        Me.Label10.TabIndex = 172
        Me.Label10.Text = "Consecutivo"
        '
        'txtNumeroConsecutivo
        '
        Me.txtNumeroConsecutivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumeroConsecutivo.Location = New System.Drawing.Point(571, 532)
        Me.txtNumeroConsecutivo.MaxLength = 20
        Me.txtNumeroConsecutivo.Name = "txtNumeroConsecutivo"
        Me.txtNumeroConsecutivo.ReadOnly = True
        Me.txtNumeroConsecutivo.Size = New System.Drawing.Size(300, 20)
        Me.txtNumeroConsecutivo.TabIndex = 171
        '
        'txtMsgEmisor
        '
        Me.txtMsgEmisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMsgEmisor.Location = New System.Drawing.Point(536, 413)
        Me.txtMsgEmisor.Name = "txtMsgEmisor"
        Me.txtMsgEmisor.ReadOnly = True
        Me.txtMsgEmisor.Size = New System.Drawing.Size(31, 20)
        Me.txtMsgEmisor.TabIndex = 170
        '
        'btnVer
        '
        Me.btnVer.BackColor = System.Drawing.Color.IndianRed
        Me.btnVer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnVer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnVer.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnVer.Location = New System.Drawing.Point(470, 573)
        Me.btnVer.Name = "btnVer"
        Me.btnVer.Size = New System.Drawing.Size(125, 45)
        Me.btnVer.TabIndex = 169
        Me.btnVer.Text = "Ver Pdf"
        Me.btnVer.UseVisualStyleBackColor = False
        '
        'txtTipoIdentReceptor
        '
        Me.txtTipoIdentReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoIdentReceptor.Location = New System.Drawing.Point(500, 531)
        Me.txtTipoIdentReceptor.Name = "txtTipoIdentReceptor"
        Me.txtTipoIdentReceptor.ReadOnly = True
        Me.txtTipoIdentReceptor.Size = New System.Drawing.Size(24, 20)
        Me.txtTipoIdentReceptor.TabIndex = 168
        '
        'txtTipoIdentEmisor
        '
        Me.txtTipoIdentEmisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTipoIdentEmisor.Location = New System.Drawing.Point(499, 413)
        Me.txtTipoIdentEmisor.Name = "txtTipoIdentEmisor"
        Me.txtTipoIdentEmisor.ReadOnly = True
        Me.txtTipoIdentEmisor.Size = New System.Drawing.Size(31, 20)
        Me.txtTipoIdentEmisor.TabIndex = 167
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(335, 515)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(102, 13)
        Me.Label9.TabIndex = 166
        Me.Label9.Text = "Cedula Receptor"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(337, 475)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(106, 13)
        Me.Label8.TabIndex = 165
        Me.Label8.Text = "Nombre Receptor"
        '
        'txtCedulaReceptor
        '
        Me.txtCedulaReceptor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCedulaReceptor.Location = New System.Drawing.Point(335, 531)
        Me.txtCedulaReceptor.Name = "txtCedulaReceptor"
        Me.txtCedulaReceptor.ReadOnly = True
        Me.txtCedulaReceptor.Size = New System.Drawing.Size(159, 20)
        Me.txtCedulaReceptor.TabIndex = 164
        Me.txtCedulaReceptor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNombreRector
        '
        Me.txtNombreRector.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreRector.Location = New System.Drawing.Point(335, 491)
        Me.txtNombreRector.MaxLength = 100
        Me.txtNombreRector.Name = "txtNombreRector"
        Me.txtNombreRector.ReadOnly = True
        Me.txtNombreRector.Size = New System.Drawing.Size(300, 20)
        Me.txtNombreRector.TabIndex = 163
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(335, 400)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(87, 13)
        Me.Label7.TabIndex = 162
        Me.Label7.Text = "Cedula Emisor"
        '
        'txtCedulaEmisor
        '
        Me.txtCedulaEmisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCedulaEmisor.Location = New System.Drawing.Point(335, 413)
        Me.txtCedulaEmisor.Name = "txtCedulaEmisor"
        Me.txtCedulaEmisor.ReadOnly = True
        Me.txtCedulaEmisor.Size = New System.Drawing.Size(159, 20)
        Me.txtCedulaEmisor.TabIndex = 161
        Me.txtCedulaEmisor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(14, 414)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 160
        Me.Label6.Text = "Mensage"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(14, 361)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(136, 13)
        Me.Label5.TabIndex = 159
        Me.Label5.Text = "Condicion de Impuesto"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(487, 436)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 158
        Me.Label4.Text = "Total"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(335, 436)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 157
        Me.Label3.Text = "Iva"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(335, 361)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 13)
        Me.Label2.TabIndex = 156
        Me.Label2.Text = "Nombre Emisor"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 494)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 155
        Me.Label1.Text = "Clave"
        '
        'txtTotalDocumento
        '
        Me.txtTotalDocumento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalDocumento.Location = New System.Drawing.Point(490, 452)
        Me.txtTotalDocumento.Name = "txtTotalDocumento"
        Me.txtTotalDocumento.ReadOnly = True
        Me.txtTotalDocumento.Size = New System.Drawing.Size(145, 20)
        Me.txtTotalDocumento.TabIndex = 154
        Me.txtTotalDocumento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalImpuesto
        '
        Me.txtTotalImpuesto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalImpuesto.Location = New System.Drawing.Point(335, 452)
        Me.txtTotalImpuesto.Name = "txtTotalImpuesto"
        Me.txtTotalImpuesto.ReadOnly = True
        Me.txtTotalImpuesto.Size = New System.Drawing.Size(145, 20)
        Me.txtTotalImpuesto.TabIndex = 153
        Me.txtTotalImpuesto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNombreEmisor
        '
        Me.txtNombreEmisor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNombreEmisor.Location = New System.Drawing.Point(335, 377)
        Me.txtNombreEmisor.MaxLength = 100
        Me.txtNombreEmisor.Name = "txtNombreEmisor"
        Me.txtNombreEmisor.ReadOnly = True
        Me.txtNombreEmisor.Size = New System.Drawing.Size(300, 20)
        Me.txtNombreEmisor.TabIndex = 152
        '
        'txtClave
        '
        Me.txtClave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClave.Location = New System.Drawing.Point(14, 510)
        Me.txtClave.MaxLength = 50
        Me.txtClave.Multiline = True
        Me.txtClave.Name = "txtClave"
        Me.txtClave.ReadOnly = True
        Me.txtClave.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtClave.Size = New System.Drawing.Size(300, 42)
        Me.txtClave.TabIndex = 151
        '
        'btnRechazar
        '
        Me.btnRechazar.BackColor = System.Drawing.Color.Wheat
        Me.btnRechazar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRechazar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRechazar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRechazar.Location = New System.Drawing.Point(321, 574)
        Me.btnRechazar.Name = "btnRechazar"
        Me.btnRechazar.Size = New System.Drawing.Size(125, 45)
        Me.btnRechazar.TabIndex = 150
        Me.btnRechazar.Text = "Rechazar"
        Me.btnRechazar.UseVisualStyleBackColor = False
        '
        'btnParcial
        '
        Me.btnParcial.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btnParcial.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnParcial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnParcial.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnParcial.Location = New System.Drawing.Point(165, 574)
        Me.btnParcial.Name = "btnParcial"
        Me.btnParcial.Size = New System.Drawing.Size(125, 45)
        Me.btnParcial.TabIndex = 149
        Me.btnParcial.Text = "Parcial"
        Me.btnParcial.UseVisualStyleBackColor = False
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.Color.PaleGreen
        Me.btnAceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAceptar.Location = New System.Drawing.Point(14, 573)
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.Size = New System.Drawing.Size(125, 45)
        Me.btnAceptar.TabIndex = 148
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = False
        '
        'comCodicion
        '
        Me.comCodicion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comCodicion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comCodicion.FormattingEnabled = True
        Me.comCodicion.Location = New System.Drawing.Point(14, 377)
        Me.comCodicion.Name = "comCodicion"
        Me.comCodicion.Size = New System.Drawing.Size(299, 24)
        Me.comCodicion.TabIndex = 147
        '
        'txtDetalleMensaje
        '
        Me.txtDetalleMensaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDetalleMensaje.Location = New System.Drawing.Point(14, 430)
        Me.txtDetalleMensaje.Multiline = True
        Me.txtDetalleMensaje.Name = "txtDetalleMensaje"
        Me.txtDetalleMensaje.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDetalleMensaje.Size = New System.Drawing.Size(299, 61)
        Me.txtDetalleMensaje.TabIndex = 146
        '
        'lblMsgError
        '
        Me.lblMsgError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsgError.Location = New System.Drawing.Point(665, 381)
        Me.lblMsgError.Name = "lblMsgError"
        Me.lblMsgError.Size = New System.Drawing.Size(206, 91)
        Me.lblMsgError.TabIndex = 145
        '
        'btnBuscar
        '
        Me.btnBuscar.BackColor = System.Drawing.Color.Silver
        Me.btnBuscar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBuscar.Location = New System.Drawing.Point(617, 573)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(125, 45)
        Me.btnBuscar.TabIndex = 144
        Me.btnBuscar.Text = " Documentos"
        Me.btnBuscar.UseVisualStyleBackColor = False
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.Color.SteelBlue
        Me.btnSalir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalir.Location = New System.Drawing.Point(758, 573)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(125, 45)
        Me.btnSalir.TabIndex = 143
        Me.btnSalir.Text = "Salir  CR"
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'LvAcuse
        '
        Me.LvAcuse.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader0, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11})
        Me.LvAcuse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LvAcuse.FullRowSelect = True
        Me.LvAcuse.Location = New System.Drawing.Point(14, 20)
        Me.LvAcuse.Name = "LvAcuse"
        Me.LvAcuse.Size = New System.Drawing.Size(869, 319)
        Me.LvAcuse.TabIndex = 142
        Me.LvAcuse.UseCompatibleStateImageBehavior = False
        Me.LvAcuse.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader0
        '
        Me.ColumnHeader0.Text = "Tipo Factura"
        Me.ColumnHeader0.Width = 170
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Clave"
        Me.ColumnHeader1.Width = 470
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Emisor"
        Me.ColumnHeader2.Width = 350
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Ced. Emisor"
        Me.ColumnHeader3.Width = 125
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Receptor"
        Me.ColumnHeader4.Width = 250
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Ced. Receptor"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader5.Width = 125
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Fecha Emicion"
        Me.ColumnHeader6.Width = 200
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Total Impuesto"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 150
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Total Factura"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 150
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "TipoEmisor"
        Me.ColumnHeader9.Width = 100
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "TipoReceptor"
        Me.ColumnHeader10.Width = 100
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Archivo"
        Me.ColumnHeader11.Width = 300
        '
        'ConsultaDeCompras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(919, 661)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.rbCertInstalado)
        Me.Controls.Add(Me.chkActivar)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "ConsultaDeCompras"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Consulta De Compras"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents txtXMLSinFirma As System.Windows.Forms.RichTextBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents txtXMLFirmado As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents txtTokenHacienda As System.Windows.Forms.TextBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents txtJSONEnvio As System.Windows.Forms.TextBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents txtJSONRespuesta As System.Windows.Forms.TextBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents txtRespuestaHacienda As System.Windows.Forms.TextBox
    Friend WithEvents rbCertInstalado As System.Windows.Forms.RadioButton
    Friend WithEvents chkActivar As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtActividad As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtNumeroConsecutivo As System.Windows.Forms.TextBox
    Friend WithEvents txtMsgEmisor As System.Windows.Forms.TextBox
    Friend WithEvents btnVer As System.Windows.Forms.Button
    Friend WithEvents txtTipoIdentReceptor As System.Windows.Forms.TextBox
    Friend WithEvents txtTipoIdentEmisor As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCedulaReceptor As System.Windows.Forms.TextBox
    Friend WithEvents txtNombreRector As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCedulaEmisor As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTotalDocumento As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalImpuesto As System.Windows.Forms.TextBox
    Friend WithEvents txtNombreEmisor As System.Windows.Forms.TextBox
    Friend WithEvents txtClave As System.Windows.Forms.TextBox
    Friend WithEvents btnRechazar As System.Windows.Forms.Button
    Friend WithEvents btnParcial As System.Windows.Forms.Button
    Friend WithEvents btnAceptar As System.Windows.Forms.Button
    Friend WithEvents comCodicion As System.Windows.Forms.ComboBox
    Friend WithEvents txtDetalleMensaje As System.Windows.Forms.TextBox
    Friend WithEvents lblMsgError As System.Windows.Forms.Label
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents LvAcuse As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtFechaEmision As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnEliminar As System.Windows.Forms.Button
End Class
