<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputBox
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
        Me.lblDetalle = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCantidad = New System.Windows.Forms.TextBox()
        Me.btn7 = New System.Windows.Forms.Button()
        Me.btn8 = New System.Windows.Forms.Button()
        Me.btn9 = New System.Windows.Forms.Button()
        Me.btn4 = New System.Windows.Forms.Button()
        Me.btn5 = New System.Windows.Forms.Button()
        Me.btn6 = New System.Windows.Forms.Button()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.btn2 = New System.Windows.Forms.Button()
        Me.btn3 = New System.Windows.Forms.Button()
        Me.btn0 = New System.Windows.Forms.Button()
        Me.btnPunto = New System.Windows.Forms.Button()
        Me.btnBorrar = New System.Windows.Forms.Button()
        Me.btnAceptar = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblDetalle)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtCantidad)
        Me.Panel1.Controls.Add(Me.btn7)
        Me.Panel1.Controls.Add(Me.btn8)
        Me.Panel1.Controls.Add(Me.btn9)
        Me.Panel1.Controls.Add(Me.btn4)
        Me.Panel1.Controls.Add(Me.btn5)
        Me.Panel1.Controls.Add(Me.btn6)
        Me.Panel1.Controls.Add(Me.btn1)
        Me.Panel1.Controls.Add(Me.btn2)
        Me.Panel1.Controls.Add(Me.btn3)
        Me.Panel1.Controls.Add(Me.btn0)
        Me.Panel1.Controls.Add(Me.btnPunto)
        Me.Panel1.Controls.Add(Me.btnBorrar)
        Me.Panel1.Controls.Add(Me.btnAceptar)
        Me.Panel1.Controls.Add(Me.btnSalir)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(440, 380)
        Me.Panel1.TabIndex = 0
        '
        'lblDetalle
        '
        Me.lblDetalle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDetalle.Location = New System.Drawing.Point(20, 15)
        Me.lblDetalle.Size = New System.Drawing.Size(400, 40)
        Me.lblDetalle.Text = ""
        Me.lblDetalle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDetalle.Name = "lblDetalle"
        Me.lblDetalle.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 70)
        Me.Label1.Size = New System.Drawing.Size(130, 30)
        Me.Label1.Text = "Cantidad :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 2
        '
        'txtCantidad
        '
        Me.txtCantidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCantidad.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCantidad.Location = New System.Drawing.Point(160, 65)
        Me.txtCantidad.Size = New System.Drawing.Size(260, 40)
        Me.txtCantidad.ForeColor = System.Drawing.Color.Blue
        Me.txtCantidad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCantidad.Name = "txtCantidad"
        Me.txtCantidad.TabIndex = 3
        '
        'btn7
        '
        Me.btn7.BackColor = System.Drawing.SystemColors.Menu
        Me.btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.Location = New System.Drawing.Point(160, 120)
        Me.btn7.Size = New System.Drawing.Size(84, 58)
        Me.btn7.Text = "7"
        Me.btn7.UseVisualStyleBackColor = False
        Me.btn7.Name = "btn7"
        Me.btn7.TabIndex = 4
        '
        'btn8
        '
        Me.btn8.BackColor = System.Drawing.SystemColors.Menu
        Me.btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.Location = New System.Drawing.Point(248, 120)
        Me.btn8.Size = New System.Drawing.Size(84, 58)
        Me.btn8.Text = "8"
        Me.btn8.UseVisualStyleBackColor = False
        Me.btn8.Name = "btn8"
        Me.btn8.TabIndex = 5
        '
        'btn9
        '
        Me.btn9.BackColor = System.Drawing.SystemColors.Menu
        Me.btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.Location = New System.Drawing.Point(336, 120)
        Me.btn9.Size = New System.Drawing.Size(84, 58)
        Me.btn9.Text = "9"
        Me.btn9.UseVisualStyleBackColor = False
        Me.btn9.Name = "btn9"
        Me.btn9.TabIndex = 6
        '
        'btn4
        '
        Me.btn4.BackColor = System.Drawing.SystemColors.Menu
        Me.btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.Location = New System.Drawing.Point(160, 182)
        Me.btn4.Size = New System.Drawing.Size(84, 58)
        Me.btn4.Text = "4"
        Me.btn4.UseVisualStyleBackColor = False
        Me.btn4.Name = "btn4"
        Me.btn4.TabIndex = 7
        '
        'btn5
        '
        Me.btn5.BackColor = System.Drawing.SystemColors.Menu
        Me.btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.Location = New System.Drawing.Point(248, 182)
        Me.btn5.Size = New System.Drawing.Size(84, 58)
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = False
        Me.btn5.Name = "btn5"
        Me.btn5.TabIndex = 8
        '
        'btn6
        '
        Me.btn6.BackColor = System.Drawing.SystemColors.Menu
        Me.btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.Location = New System.Drawing.Point(336, 182)
        Me.btn6.Size = New System.Drawing.Size(84, 58)
        Me.btn6.Text = "6"
        Me.btn6.UseVisualStyleBackColor = False
        Me.btn6.Name = "btn6"
        Me.btn6.TabIndex = 9
        '
        'btn1
        '
        Me.btn1.BackColor = System.Drawing.SystemColors.Menu
        Me.btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Location = New System.Drawing.Point(160, 244)
        Me.btn1.Size = New System.Drawing.Size(84, 58)
        Me.btn1.Text = "1"
        Me.btn1.UseVisualStyleBackColor = False
        Me.btn1.Name = "btn1"
        Me.btn1.TabIndex = 10
        '
        'btn2
        '
        Me.btn2.BackColor = System.Drawing.SystemColors.Menu
        Me.btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Location = New System.Drawing.Point(248, 244)
        Me.btn2.Size = New System.Drawing.Size(84, 58)
        Me.btn2.Text = "2"
        Me.btn2.UseVisualStyleBackColor = False
        Me.btn2.Name = "btn2"
        Me.btn2.TabIndex = 11
        '
        'btn3
        '
        Me.btn3.BackColor = System.Drawing.SystemColors.Menu
        Me.btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Location = New System.Drawing.Point(336, 244)
        Me.btn3.Size = New System.Drawing.Size(84, 58)
        Me.btn3.Text = "3"
        Me.btn3.UseVisualStyleBackColor = False
        Me.btn3.Name = "btn3"
        Me.btn3.TabIndex = 12
        '
        'btn0
        '
        Me.btn0.BackColor = System.Drawing.SystemColors.Menu
        Me.btn0.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.Location = New System.Drawing.Point(160, 306)
        Me.btn0.Size = New System.Drawing.Size(84, 58)
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = False
        Me.btn0.Name = "btn0"
        Me.btn0.TabIndex = 13
        '
        'btnPunto
        '
        Me.btnPunto.BackColor = System.Drawing.SystemColors.Menu
        Me.btnPunto.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPunto.Location = New System.Drawing.Point(248, 306)
        Me.btnPunto.Size = New System.Drawing.Size(84, 58)
        Me.btnPunto.Text = "."
        Me.btnPunto.UseVisualStyleBackColor = False
        Me.btnPunto.Name = "btnPunto"
        Me.btnPunto.TabIndex = 14
        '
        'btnBorrar
        '
        Me.btnBorrar.BackColor = System.Drawing.SystemColors.Menu
        Me.btnBorrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBorrar.Location = New System.Drawing.Point(336, 306)
        Me.btnBorrar.Size = New System.Drawing.Size(84, 58)
        Me.btnBorrar.Text = "C"
        Me.btnBorrar.UseVisualStyleBackColor = False
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.TabIndex = 15
        '
        'btnAceptar
        '
        Me.btnAceptar.BackColor = System.Drawing.SystemColors.Menu
        Me.btnAceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAceptar.Location = New System.Drawing.Point(20, 120)
        Me.btnAceptar.Size = New System.Drawing.Size(130, 58)
        Me.btnAceptar.Text = "Aceptar"
        Me.btnAceptar.UseVisualStyleBackColor = False
        Me.btnAceptar.Name = "btnAceptar"
        Me.btnAceptar.TabIndex = 16
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.SystemColors.Menu
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.Location = New System.Drawing.Point(20, 182)
        Me.btnSalir.Size = New System.Drawing.Size(130, 58)
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.UseVisualStyleBackColor = False
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.TabIndex = 17
        '
        'frmInputBox
        '
        Me.AcceptButton = Me.btnAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 380)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmInputBox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cantidad"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblDetalle As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtCantidad As TextBox
    Friend WithEvents btn7 As Button
    Friend WithEvents btn8 As Button
    Friend WithEvents btn9 As Button
    Friend WithEvents btn4 As Button
    Friend WithEvents btn5 As Button
    Friend WithEvents btn6 As Button
    Friend WithEvents btn1 As Button
    Friend WithEvents btn2 As Button
    Friend WithEvents btn3 As Button
    Friend WithEvents btn0 As Button
    Friend WithEvents btnPunto As Button
    Friend WithEvents btnBorrar As Button
    Friend WithEvents btnAceptar As Button
    Friend WithEvents btnSalir As Button
End Class
