<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cheFacturaCR = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSegundos = New System.Windows.Forms.Label()
        Me.lblMsgError = New System.Windows.Forms.Label()
        Me.btnConfiguracion = New System.Windows.Forms.Button()
        Me.btnCompras = New System.Windows.Forms.Button()
        Me.btnDescargarEmail = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.cheFacturaCR)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lblSegundos)
        Me.Panel1.Controls.Add(Me.lblMsgError)
        Me.Panel1.Controls.Add(Me.btnConfiguracion)
        Me.Panel1.Controls.Add(Me.btnCompras)
        Me.Panel1.Controls.Add(Me.btnDescargarEmail)
        Me.Panel1.Controls.Add(Me.btnSalir)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(560, 262)
        Me.Panel1.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(8, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(282, 24)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "FACTURA ELECTRONICA CR"
        '
        'cheFacturaCR
        '
        Me.cheFacturaCR.AutoSize = True
        Me.cheFacturaCR.Enabled = False
        Me.cheFacturaCR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cheFacturaCR.Location = New System.Drawing.Point(13, 40)
        Me.cheFacturaCR.Name = "cheFacturaCR"
        Me.cheFacturaCR.Size = New System.Drawing.Size(200, 17)
        Me.cheFacturaCR.TabIndex = 1
        Me.cheFacturaCR.Text = "ENVIO XML A HACIENDA"
        Me.cheFacturaCR.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(330, 41)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "PROXIMA REVISION (SEG):"
        '
        'lblSegundos
        '
        Me.lblSegundos.AutoSize = True
        Me.lblSegundos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSegundos.Location = New System.Drawing.Point(490, 41)
        Me.lblSegundos.Name = "lblSegundos"
        Me.lblSegundos.Size = New System.Drawing.Size(14, 13)
        Me.lblSegundos.TabIndex = 3
        Me.lblSegundos.Text = "0"
        '
        'lblMsgError
        '
        Me.lblMsgError.BackColor = System.Drawing.Color.AliceBlue
        Me.lblMsgError.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsgError.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgError.ForeColor = System.Drawing.Color.DarkRed
        Me.lblMsgError.Location = New System.Drawing.Point(13, 68)
        Me.lblMsgError.Name = "lblMsgError"
        Me.lblMsgError.Size = New System.Drawing.Size(534, 120)
        Me.lblMsgError.TabIndex = 4
        '
        'btnConfiguracion
        '
        Me.btnConfiguracion.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConfiguracion.Location = New System.Drawing.Point(13, 202)
        Me.btnConfiguracion.Margin = New System.Windows.Forms.Padding(2)
        Me.btnConfiguracion.Name = "btnConfiguracion"
        Me.btnConfiguracion.Size = New System.Drawing.Size(140, 43)
        Me.btnConfiguracion.TabIndex = 5
        Me.btnConfiguracion.Text = "CONFIGURACION"
        Me.btnConfiguracion.UseVisualStyleBackColor = True
        '
        'btnCompras
        '
        Me.btnCompras.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCompras.Location = New System.Drawing.Point(160, 202)
        Me.btnCompras.Margin = New System.Windows.Forms.Padding(2)
        Me.btnCompras.Name = "btnCompras"
        Me.btnCompras.Size = New System.Drawing.Size(120, 43)
        Me.btnCompras.TabIndex = 6
        Me.btnCompras.Text = "COMPRAS"
        Me.btnCompras.UseVisualStyleBackColor = True
        '
        'btnDescargarEmail
        '
        Me.btnDescargarEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDescargarEmail.Location = New System.Drawing.Point(287, 202)
        Me.btnDescargarEmail.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDescargarEmail.Name = "btnDescargarEmail"
        Me.btnDescargarEmail.Size = New System.Drawing.Size(150, 43)
        Me.btnDescargarEmail.TabIndex = 7
        Me.btnDescargarEmail.Text = "DESCARGAR EMAIL"
        Me.btnDescargarEmail.UseVisualStyleBackColor = True
        '
        'btnSalir
        '
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.Location = New System.Drawing.Point(447, 202)
        Me.btnSalir.Margin = New System.Windows.Forms.Padding(2)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(100, 43)
        Me.btnSalir.TabIndex = 8
        Me.btnSalir.Text = "SALIR"
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(584, 286)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Factura Electronica CR"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label15 As Label
    Friend WithEvents cheFacturaCR As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents lblSegundos As Label
    Friend WithEvents lblMsgError As Label
    Friend WithEvents btnConfiguracion As Button
    Friend WithEvents btnCompras As Button
    Friend WithEvents btnDescargarEmail As Button
    Friend WithEvents btnSalir As Button
    Friend WithEvents Timer1 As Timer
End Class
