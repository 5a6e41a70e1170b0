<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DescargarEmail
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblMsgError = New System.Windows.Forms.Label()
        Me.cmdSalir = New System.Windows.Forms.Button()
        Me.gvMail = New System.Windows.Forms.DataGridView()
        Me.cmdMessage = New System.Windows.Forms.Button()
        Me.LblErrorMS = New System.Windows.Forms.Label()
        Me.ChecSsl = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtContracena = New System.Windows.Forms.TextBox()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.txtPuerto = New System.Windows.Forms.TextBox()
        Me.txtServidor = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        CType(Me.gvMail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.lblMsgError)
        Me.Panel1.Controls.Add(Me.cmdSalir)
        Me.Panel1.Controls.Add(Me.gvMail)
        Me.Panel1.Controls.Add(Me.cmdMessage)
        Me.Panel1.Controls.Add(Me.LblErrorMS)
        Me.Panel1.Controls.Add(Me.ChecSsl)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtContracena)
        Me.Panel1.Controls.Add(Me.txtUsuario)
        Me.Panel1.Controls.Add(Me.txtPuerto)
        Me.Panel1.Controls.Add(Me.txtServidor)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(772, 538)
        Me.Panel1.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(404, 49)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 13)
        Me.Label5.TabIndex = 93
        '
        'lblMsgError
        '
        Me.lblMsgError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsgError.Location = New System.Drawing.Point(4, 488)
        Me.lblMsgError.Name = "lblMsgError"
        Me.lblMsgError.Size = New System.Drawing.Size(425, 40)
        Me.lblMsgError.TabIndex = 92
        '
        'cmdSalir
        '
        Me.cmdSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalir.Location = New System.Drawing.Point(607, 476)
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
        Me.gvMail.Size = New System.Drawing.Size(763, 331)
        Me.gvMail.TabIndex = 25
        '
        'cmdMessage
        '
        Me.cmdMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMessage.Location = New System.Drawing.Point(607, 26)
        Me.cmdMessage.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmdMessage.Name = "cmdMessage"
        Me.cmdMessage.Size = New System.Drawing.Size(160, 52)
        Me.cmdMessage.TabIndex = 23
        Me.cmdMessage.Text = "DESCARGAR EMAILS"
        Me.cmdMessage.UseVisualStyleBackColor = True
        '
        'LblErrorMS
        '
        Me.LblErrorMS.BackColor = System.Drawing.Color.White
        Me.LblErrorMS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblErrorMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblErrorMS.ForeColor = System.Drawing.Color.Red
        Me.LblErrorMS.Location = New System.Drawing.Point(389, 90)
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 46)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "PUERTO :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 13)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "SERVIDOR :"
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
        Me.txtContracena.TabIndex = 1
        '
        'txtUsuario
        '
        Me.txtUsuario.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUsuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsuario.Location = New System.Drawing.Point(138, 72)
        Me.txtUsuario.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(243, 20)
        Me.txtUsuario.TabIndex = 0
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
        'DescargarEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(797, 565)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "DescargarEmail"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Descargar Email"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.gvMail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents lblMsgError As Label
    Friend WithEvents cmdSalir As Button
    Friend WithEvents gvMail As DataGridView
    Friend WithEvents cmdMessage As Button
    Friend WithEvents LblErrorMS As Label
    Friend WithEvents ChecSsl As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtContracena As TextBox
    Friend WithEvents txtUsuario As TextBox
    Friend WithEvents txtPuerto As TextBox
    Friend WithEvents txtServidor As TextBox
End Class
