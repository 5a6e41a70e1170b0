<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DatosAPI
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.chkEnvioXml = New System.Windows.Forms.CheckBox()
        Me.btnModificar = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.lblCorreoRecepcion = New System.Windows.Forms.Label()
        Me.txtCorreoRecepcion = New System.Windows.Forms.TextBox()
        Me.lblClaveCorreo = New System.Windows.Forms.Label()
        Me.txtClaveCorreo = New System.Windows.Forms.TextBox()
        Me.lblFolderSalida = New System.Windows.Forms.Label()
        Me.txtFolderSalida = New System.Windows.Forms.TextBox()
        Me.lblCertificadoInstalado = New System.Windows.Forms.Label()
        Me.txtCertificadoInstalado = New System.Windows.Forms.TextBox()
        Me.lblCertificadoP12 = New System.Windows.Forms.Label()
        Me.txtCertificadoP12 = New System.Windows.Forms.TextBox()
        Me.lblPin = New System.Windows.Forms.Label()
        Me.txtPin = New System.Windows.Forms.TextBox()
        Me.lblUsuario = New System.Windows.Forms.Label()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.lblClaveUsuario = New System.Windows.Forms.Label()
        Me.txtClaveUsuario = New System.Windows.Forms.TextBox()
        Me.lblUrlApiRecepcion = New System.Windows.Forms.Label()
        Me.txtUrlApiRecepcion = New System.Windows.Forms.TextBox()
        Me.lblUrlAccesToken = New System.Windows.Forms.Label()
        Me.txtUrlAccesToken = New System.Windows.Forms.TextBox()
        Me.lblApiClienteId = New System.Windows.Forms.Label()
        Me.txtApiClienteId = New System.Windows.Forms.TextBox()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.txtVersion = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.txtCodigo)
        Me.Panel1.Controls.Add(Me.chkEnvioXml)
        Me.Panel1.Controls.Add(Me.btnModificar)
        Me.Panel1.Controls.Add(Me.btnSalir)
        Me.Panel1.Controls.Add(Me.lblCorreoRecepcion)
        Me.Panel1.Controls.Add(Me.txtCorreoRecepcion)
        Me.Panel1.Controls.Add(Me.lblClaveCorreo)
        Me.Panel1.Controls.Add(Me.txtClaveCorreo)
        Me.Panel1.Controls.Add(Me.lblFolderSalida)
        Me.Panel1.Controls.Add(Me.txtFolderSalida)
        Me.Panel1.Controls.Add(Me.lblCertificadoInstalado)
        Me.Panel1.Controls.Add(Me.txtCertificadoInstalado)
        Me.Panel1.Controls.Add(Me.lblCertificadoP12)
        Me.Panel1.Controls.Add(Me.txtCertificadoP12)
        Me.Panel1.Controls.Add(Me.lblPin)
        Me.Panel1.Controls.Add(Me.txtPin)
        Me.Panel1.Controls.Add(Me.lblUsuario)
        Me.Panel1.Controls.Add(Me.txtUsuario)
        Me.Panel1.Controls.Add(Me.lblClaveUsuario)
        Me.Panel1.Controls.Add(Me.txtClaveUsuario)
        Me.Panel1.Controls.Add(Me.lblUrlApiRecepcion)
        Me.Panel1.Controls.Add(Me.txtUrlApiRecepcion)
        Me.Panel1.Controls.Add(Me.lblUrlAccesToken)
        Me.Panel1.Controls.Add(Me.txtUrlAccesToken)
        Me.Panel1.Controls.Add(Me.lblApiClienteId)
        Me.Panel1.Controls.Add(Me.txtApiClienteId)
        Me.Panel1.Controls.Add(Me.lblVersion)
        Me.Panel1.Controls.Add(Me.txtVersion)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(457, 476)
        Me.Panel1.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(8, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(200, 24)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "DATOS HACIENDA"
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(433, 1)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.ReadOnly = True
        Me.txtCodigo.Size = New System.Drawing.Size(22, 20)
        Me.txtCodigo.TabIndex = 1
        Me.txtCodigo.Text = "1"
        Me.txtCodigo.Visible = False
        '
        'lblCorreoRecepcion
        '
        Me.lblCorreoRecepcion.AutoSize = True
        Me.lblCorreoRecepcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCorreoRecepcion.Location = New System.Drawing.Point(15, 39)
        Me.lblCorreoRecepcion.Name = "lblCorreoRecepcion"
        Me.lblCorreoRecepcion.Size = New System.Drawing.Size(140, 13)
        Me.lblCorreoRecepcion.TabIndex = 2
        Me.lblCorreoRecepcion.Text = "CORREO RECEPCION:"
        '
        'txtCorreoRecepcion
        '
        Me.txtCorreoRecepcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCorreoRecepcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCorreoRecepcion.Location = New System.Drawing.Point(164, 36)
        Me.txtCorreoRecepcion.Name = "txtCorreoRecepcion"
        Me.txtCorreoRecepcion.Size = New System.Drawing.Size(275, 20)
        Me.txtCorreoRecepcion.TabIndex = 3
        '
        'lblClaveCorreo
        '
        Me.lblClaveCorreo.AutoSize = True
        Me.lblClaveCorreo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClaveCorreo.Location = New System.Drawing.Point(15, 67)
        Me.lblClaveCorreo.Name = "lblClaveCorreo"
        Me.lblClaveCorreo.Size = New System.Drawing.Size(140, 13)
        Me.lblClaveCorreo.TabIndex = 4
        Me.lblClaveCorreo.Text = "CLAVE CORREO:"
        '
        'txtClaveCorreo
        '
        Me.txtClaveCorreo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtClaveCorreo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClaveCorreo.Location = New System.Drawing.Point(164, 64)
        Me.txtClaveCorreo.Name = "txtClaveCorreo"
        Me.txtClaveCorreo.Size = New System.Drawing.Size(275, 20)
        Me.txtClaveCorreo.TabIndex = 5
        Me.txtClaveCorreo.UseSystemPasswordChar = True
        '
        'lblFolderSalida
        '
        Me.lblFolderSalida.AutoSize = True
        Me.lblFolderSalida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFolderSalida.Location = New System.Drawing.Point(15, 95)
        Me.lblFolderSalida.Name = "lblFolderSalida"
        Me.lblFolderSalida.Size = New System.Drawing.Size(140, 13)
        Me.lblFolderSalida.TabIndex = 6
        Me.lblFolderSalida.Text = "FOLDER SALIDA:"
        '
        'txtFolderSalida
        '
        Me.txtFolderSalida.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFolderSalida.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFolderSalida.Location = New System.Drawing.Point(164, 92)
        Me.txtFolderSalida.Name = "txtFolderSalida"
        Me.txtFolderSalida.Size = New System.Drawing.Size(275, 20)
        Me.txtFolderSalida.TabIndex = 7
        '
        'lblCertificadoInstalado
        '
        Me.lblCertificadoInstalado.AutoSize = True
        Me.lblCertificadoInstalado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCertificadoInstalado.Location = New System.Drawing.Point(15, 123)
        Me.lblCertificadoInstalado.Name = "lblCertificadoInstalado"
        Me.lblCertificadoInstalado.Size = New System.Drawing.Size(140, 13)
        Me.lblCertificadoInstalado.TabIndex = 8
        Me.lblCertificadoInstalado.Text = "CERTIFICADO INSTALADO:"
        '
        'txtCertificadoInstalado
        '
        Me.txtCertificadoInstalado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCertificadoInstalado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertificadoInstalado.Location = New System.Drawing.Point(164, 120)
        Me.txtCertificadoInstalado.Name = "txtCertificadoInstalado"
        Me.txtCertificadoInstalado.Size = New System.Drawing.Size(275, 20)
        Me.txtCertificadoInstalado.TabIndex = 9
        '
        'lblCertificadoP12
        '
        Me.lblCertificadoP12.AutoSize = True
        Me.lblCertificadoP12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCertificadoP12.Location = New System.Drawing.Point(15, 151)
        Me.lblCertificadoP12.Name = "lblCertificadoP12"
        Me.lblCertificadoP12.Size = New System.Drawing.Size(140, 13)
        Me.lblCertificadoP12.TabIndex = 10
        Me.lblCertificadoP12.Text = "CERTIFICADO P12:"
        '
        'txtCertificadoP12
        '
        Me.txtCertificadoP12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCertificadoP12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCertificadoP12.Location = New System.Drawing.Point(164, 148)
        Me.txtCertificadoP12.Name = "txtCertificadoP12"
        Me.txtCertificadoP12.Size = New System.Drawing.Size(275, 20)
        Me.txtCertificadoP12.TabIndex = 11
        '
        'lblPin
        '
        Me.lblPin.AutoSize = True
        Me.lblPin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPin.Location = New System.Drawing.Point(15, 179)
        Me.lblPin.Name = "lblPin"
        Me.lblPin.Size = New System.Drawing.Size(140, 13)
        Me.lblPin.TabIndex = 12
        Me.lblPin.Text = "PIN:"
        '
        'txtPin
        '
        Me.txtPin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPin.Location = New System.Drawing.Point(164, 176)
        Me.txtPin.Name = "txtPin"
        Me.txtPin.Size = New System.Drawing.Size(275, 20)
        Me.txtPin.TabIndex = 13
        Me.txtPin.UseSystemPasswordChar = True
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = True
        Me.lblUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUsuario.Location = New System.Drawing.Point(15, 207)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(140, 13)
        Me.lblUsuario.TabIndex = 14
        Me.lblUsuario.Text = "USUARIO API:"
        '
        'txtUsuario
        '
        Me.txtUsuario.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsuario.Location = New System.Drawing.Point(164, 204)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(275, 20)
        Me.txtUsuario.TabIndex = 15
        '
        'lblClaveUsuario
        '
        Me.lblClaveUsuario.AutoSize = True
        Me.lblClaveUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClaveUsuario.Location = New System.Drawing.Point(15, 235)
        Me.lblClaveUsuario.Name = "lblClaveUsuario"
        Me.lblClaveUsuario.Size = New System.Drawing.Size(140, 13)
        Me.lblClaveUsuario.TabIndex = 16
        Me.lblClaveUsuario.Text = "CLAVE USUARIO API:"
        '
        'txtClaveUsuario
        '
        Me.txtClaveUsuario.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtClaveUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClaveUsuario.Location = New System.Drawing.Point(164, 232)
        Me.txtClaveUsuario.Name = "txtClaveUsuario"
        Me.txtClaveUsuario.Size = New System.Drawing.Size(275, 20)
        Me.txtClaveUsuario.TabIndex = 17
        Me.txtClaveUsuario.UseSystemPasswordChar = True
        '
        'lblUrlApiRecepcion
        '
        Me.lblUrlApiRecepcion.AutoSize = True
        Me.lblUrlApiRecepcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUrlApiRecepcion.Location = New System.Drawing.Point(15, 263)
        Me.lblUrlApiRecepcion.Name = "lblUrlApiRecepcion"
        Me.lblUrlApiRecepcion.Size = New System.Drawing.Size(140, 13)
        Me.lblUrlApiRecepcion.TabIndex = 18
        Me.lblUrlApiRecepcion.Text = "URL API RECEPCION:"
        '
        'txtUrlApiRecepcion
        '
        Me.txtUrlApiRecepcion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUrlApiRecepcion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUrlApiRecepcion.Location = New System.Drawing.Point(164, 260)
        Me.txtUrlApiRecepcion.Name = "txtUrlApiRecepcion"
        Me.txtUrlApiRecepcion.Size = New System.Drawing.Size(275, 20)
        Me.txtUrlApiRecepcion.TabIndex = 19
        '
        'lblUrlAccesToken
        '
        Me.lblUrlAccesToken.AutoSize = True
        Me.lblUrlAccesToken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUrlAccesToken.Location = New System.Drawing.Point(15, 291)
        Me.lblUrlAccesToken.Name = "lblUrlAccesToken"
        Me.lblUrlAccesToken.Size = New System.Drawing.Size(140, 13)
        Me.lblUrlAccesToken.TabIndex = 20
        Me.lblUrlAccesToken.Text = "URL TOKEN:"
        '
        'txtUrlAccesToken
        '
        Me.txtUrlAccesToken.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUrlAccesToken.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUrlAccesToken.Location = New System.Drawing.Point(164, 288)
        Me.txtUrlAccesToken.Name = "txtUrlAccesToken"
        Me.txtUrlAccesToken.Size = New System.Drawing.Size(275, 20)
        Me.txtUrlAccesToken.TabIndex = 21
        '
        'lblApiClienteId
        '
        Me.lblApiClienteId.AutoSize = True
        Me.lblApiClienteId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApiClienteId.Location = New System.Drawing.Point(15, 319)
        Me.lblApiClienteId.Name = "lblApiClienteId"
        Me.lblApiClienteId.Size = New System.Drawing.Size(140, 13)
        Me.lblApiClienteId.TabIndex = 22
        Me.lblApiClienteId.Text = "API CLIENTE ID:"
        '
        'txtApiClienteId
        '
        Me.txtApiClienteId.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtApiClienteId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtApiClienteId.Location = New System.Drawing.Point(164, 316)
        Me.txtApiClienteId.Name = "txtApiClienteId"
        Me.txtApiClienteId.Size = New System.Drawing.Size(275, 20)
        Me.txtApiClienteId.TabIndex = 23
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(15, 347)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(140, 13)
        Me.lblVersion.TabIndex = 24
        Me.lblVersion.Text = "VERSION:"
        '
        'txtVersion
        '
        Me.txtVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVersion.Location = New System.Drawing.Point(164, 344)
        Me.txtVersion.Name = "txtVersion"
        Me.txtVersion.Size = New System.Drawing.Size(275, 20)
        Me.txtVersion.TabIndex = 25
        '
        'chkEnvioXml
        '
        Me.chkEnvioXml.AutoSize = True
        Me.chkEnvioXml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnvioXml.Location = New System.Drawing.Point(164, 372)
        Me.chkEnvioXml.Name = "chkEnvioXml"
        Me.chkEnvioXml.Size = New System.Drawing.Size(160, 17)
        Me.chkEnvioXml.TabIndex = 26
        Me.chkEnvioXml.Text = "ENVIO XML A HACIENDA"
        Me.chkEnvioXml.UseVisualStyleBackColor = True
        '
        'btnModificar
        '
        Me.btnModificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnModificar.Location = New System.Drawing.Point(13, 412)
        Me.btnModificar.Margin = New System.Windows.Forms.Padding(2)
        Me.btnModificar.Name = "btnModificar"
        Me.btnModificar.Size = New System.Drawing.Size(116, 43)
        Me.btnModificar.TabIndex = 27
        Me.btnModificar.Text = "MODIFICAR"
        Me.btnModificar.UseVisualStyleBackColor = True
        '
        'btnSalir
        '
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.Location = New System.Drawing.Point(339, 412)
        Me.btnSalir.Margin = New System.Windows.Forms.Padding(2)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(100, 43)
        Me.btnSalir.TabIndex = 28
        Me.btnSalir.Text = "SALIR"
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'DatosAPI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(479, 500)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "DatosAPI"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datos Hacienda"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label15 As Label
    Friend WithEvents txtCodigo As TextBox
    Friend WithEvents chkEnvioXml As CheckBox
    Friend WithEvents btnModificar As Button
    Friend WithEvents btnSalir As Button
    Friend WithEvents lblCorreoRecepcion As Label
    Friend WithEvents txtCorreoRecepcion As TextBox
    Friend WithEvents lblClaveCorreo As Label
    Friend WithEvents txtClaveCorreo As TextBox
    Friend WithEvents lblFolderSalida As Label
    Friend WithEvents txtFolderSalida As TextBox
    Friend WithEvents lblCertificadoInstalado As Label
    Friend WithEvents txtCertificadoInstalado As TextBox
    Friend WithEvents lblCertificadoP12 As Label
    Friend WithEvents txtCertificadoP12 As TextBox
    Friend WithEvents lblPin As Label
    Friend WithEvents txtPin As TextBox
    Friend WithEvents lblUsuario As Label
    Friend WithEvents txtUsuario As TextBox
    Friend WithEvents lblClaveUsuario As Label
    Friend WithEvents txtClaveUsuario As TextBox
    Friend WithEvents lblUrlApiRecepcion As Label
    Friend WithEvents txtUrlApiRecepcion As TextBox
    Friend WithEvents lblUrlAccesToken As Label
    Friend WithEvents txtUrlAccesToken As TextBox
    Friend WithEvents lblApiClienteId As Label
    Friend WithEvents txtApiClienteId As TextBox
    Friend WithEvents lblVersion As Label
    Friend WithEvents txtVersion As TextBox
End Class
