<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDescargaCorreos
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDescargaCorreos))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblNombreCaja = New System.Windows.Forms.Label()
        Me.lblIdCaja = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblMsgError = New System.Windows.Forms.Label()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.gvMail = New System.Windows.Forms.DataGridView()
        Me.cmdMessage = New System.Windows.Forms.Button()
        Me.LblErrorMS = New System.Windows.Forms.Label()
        Me.ChecSsl = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtContracena = New System.Windows.Forms.TextBox()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.txtPuerto = New System.Windows.Forms.TextBox()
        Me.txtServidor = New System.Windows.Forms.TextBox()
        Me.pictloading = New System.Windows.Forms.PictureBox()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.gvMail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictloading, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Label2.Size = New System.Drawing.Size(204, 26)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Descarga Correos"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Controls.Add(Me.pictloading)
        Me.Panel2.Controls.Add(Me.lblNombreCaja)
        Me.Panel2.Controls.Add(Me.lblIdCaja)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.lblMsgError)
        Me.Panel2.Controls.Add(Me.cmdSalir)
        Me.Panel2.Controls.Add(Me.gvMail)
        Me.Panel2.Controls.Add(Me.cmdMessage)
        Me.Panel2.Controls.Add(Me.LblErrorMS)
        Me.Panel2.Controls.Add(Me.ChecSsl)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.txtContracena)
        Me.Panel2.Controls.Add(Me.txtUsuario)
        Me.Panel2.Controls.Add(Me.txtPuerto)
        Me.Panel2.Controls.Add(Me.txtServidor)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 87)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(984, 576)
        Me.Panel2.TabIndex = 9
        '
        'lblNombreCaja
        '
        Me.lblNombreCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNombreCaja.Location = New System.Drawing.Point(432, 46)
        Me.lblNombreCaja.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNombreCaja.Name = "lblNombreCaja"
        Me.lblNombreCaja.Size = New System.Drawing.Size(90, 13)
        Me.lblNombreCaja.TabIndex = 97
        '
        'lblIdCaja
        '
        Me.lblIdCaja.BackColor = System.Drawing.SystemColors.Control
        Me.lblIdCaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdCaja.Location = New System.Drawing.Point(404, 46)
        Me.lblIdCaja.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIdCaja.Name = "lblIdCaja"
        Me.lblIdCaja.Size = New System.Drawing.Size(20, 13)
        Me.lblIdCaja.TabIndex = 96
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(449, 496)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 19)
        Me.Label5.TabIndex = 95
        '
        'lblMsgError
        '
        Me.lblMsgError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsgError.Location = New System.Drawing.Point(12, 495)
        Me.lblMsgError.Name = "lblMsgError"
        Me.lblMsgError.Size = New System.Drawing.Size(425, 70)
        Me.lblMsgError.TabIndex = 93
        '
        'cmdSalir
        '
        Me.cmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalir.Location = New System.Drawing.Point(811, 513)
        Me.cmdSalir.Name = "cmdSalir"
        Me.cmdSalir.Size = New System.Drawing.Size(160, 52)
        Me.cmdSalir.TabIndex = 26
        Me.cmdSalir.Text = "SALIR"
        Me.cmdSalir.UseVisualStyleBackColor = True
        '
        'gvMail
        '
        Me.gvMail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvMail.Location = New System.Drawing.Point(4, 139)
        Me.gvMail.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gvMail.Name = "gvMail"
        Me.gvMail.Size = New System.Drawing.Size(967, 331)
        Me.gvMail.TabIndex = 25
        '
        'cmdMessage
        '
        Me.cmdMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMessage.Location = New System.Drawing.Point(811, 24)
        Me.cmdMessage.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdMessage.Name = "cmdMessage"
        Me.cmdMessage.Size = New System.Drawing.Size(160, 52)
        Me.cmdMessage.TabIndex = 23
        Me.cmdMessage.Text = "DESCARGAR"
        Me.cmdMessage.UseVisualStyleBackColor = True
        '
        'LblErrorMS
        '
        Me.LblErrorMS.BackColor = System.Drawing.Color.White
        Me.LblErrorMS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblErrorMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblErrorMS.ForeColor = System.Drawing.Color.Red
        Me.LblErrorMS.Location = New System.Drawing.Point(593, 102)
        Me.LblErrorMS.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblErrorMS.Name = "LblErrorMS"
        Me.LblErrorMS.Size = New System.Drawing.Size(378, 32)
        Me.LblErrorMS.TabIndex = 22
        '
        'ChecSsl
        '
        Me.ChecSsl.AutoSize = True
        Me.ChecSsl.Checked = True
        Me.ChecSsl.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChecSsl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChecSsl.Location = New System.Drawing.Point(407, 12)
        Me.ChecSsl.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ChecSsl.Name = "ChecSsl"
        Me.ChecSsl.Size = New System.Drawing.Size(75, 17)
        Me.ChecSsl.TabIndex = 21
        Me.ChecSsl.Text = "Use SSL"
        Me.ChecSsl.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(14, 106)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "CONTRACEÑA :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(14, 76)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "USUARIO :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 46)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "PUERTO :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(14, 13)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "SERVIDOR :"
        '
        'txtContracena
        '
        Me.txtContracena.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtContracena.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtContracena.Location = New System.Drawing.Point(138, 102)
        Me.txtContracena.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtContracena.Name = "txtContracena"
        Me.txtContracena.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtContracena.Size = New System.Drawing.Size(243, 20)
        Me.txtContracena.TabIndex = 16
        '
        'txtUsuario
        '
        Me.txtUsuario.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsuario.Location = New System.Drawing.Point(138, 72)
        Me.txtUsuario.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(243, 20)
        Me.txtUsuario.TabIndex = 15
        '
        'txtPuerto
        '
        Me.txtPuerto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPuerto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPuerto.Location = New System.Drawing.Point(138, 42)
        Me.txtPuerto.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtPuerto.Name = "txtPuerto"
        Me.txtPuerto.Size = New System.Drawing.Size(243, 20)
        Me.txtPuerto.TabIndex = 14
        Me.txtPuerto.Text = "995"
        '
        'txtServidor
        '
        Me.txtServidor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtServidor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtServidor.Location = New System.Drawing.Point(138, 12)
        Me.txtServidor.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtServidor.Name = "txtServidor"
        Me.txtServidor.Size = New System.Drawing.Size(243, 20)
        Me.txtServidor.TabIndex = 13
        Me.txtServidor.Text = "pop.gmail.com"
        '
        'pictloading
        '
        Me.pictloading.Image = CType(resources.GetObject("pictloading.Image"), System.Drawing.Image)
        Me.pictloading.Location = New System.Drawing.Point(390, 217)
        Me.pictloading.Name = "pictloading"
        Me.pictloading.Size = New System.Drawing.Size(205, 142)
        Me.pictloading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pictloading.TabIndex = 155
        Me.pictloading.TabStop = False
        Me.pictloading.Visible = False
        '
        'frmDescargaCorreos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDescargaCorreos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Descarga Correos"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.gvMail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictloading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblMsgError As System.Windows.Forms.Label
    Friend WithEvents cmdSalir As System.Windows.Forms.Button
    Friend WithEvents gvMail As System.Windows.Forms.DataGridView
    Friend WithEvents cmdMessage As System.Windows.Forms.Button
    Friend WithEvents LblErrorMS As System.Windows.Forms.Label
    Friend WithEvents ChecSsl As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtContracena As System.Windows.Forms.TextBox
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents txtPuerto As System.Windows.Forms.TextBox
    Friend WithEvents txtServidor As System.Windows.Forms.TextBox
    Friend WithEvents lblNombreCaja As System.Windows.Forms.Label
    Friend WithEvents lblIdCaja As System.Windows.Forms.Label
    Friend WithEvents pictloading As System.Windows.Forms.PictureBox
End Class
