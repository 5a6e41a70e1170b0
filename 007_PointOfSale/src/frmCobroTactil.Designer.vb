<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCobroTactil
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

        Me.panCobro = New System.Windows.Forms.Panel()
        Me.lblOperacion = New System.Windows.Forms.Label()
        Me.lblMoneda = New System.Windows.Forms.Label()
        Me.lblTipoPago = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtPago = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblVuelto = New System.Windows.Forms.Label()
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
        Me.btnEnter = New System.Windows.Forms.Button()
        Me.cmdGuardar = New System.Windows.Forms.Button()
        Me.cmdImprimir = New System.Windows.Forms.Button()
        Me.cmdVolver = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.panCobro.SuspendLayout()
        Me.SuspendLayout()
        '
        'panCobro
        '
        Me.panCobro.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.panCobro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panCobro.Controls.Add(Me.lblOperacion)
        Me.panCobro.Controls.Add(Me.lblMoneda)
        Me.panCobro.Controls.Add(Me.lblTipoPago)
        Me.panCobro.Controls.Add(Me.Label16)
        Me.panCobro.Controls.Add(Me.lblTotal)
        Me.panCobro.Controls.Add(Me.Label15)
        Me.panCobro.Controls.Add(Me.txtPago)
        Me.panCobro.Controls.Add(Me.Label17)
        Me.panCobro.Controls.Add(Me.lblVuelto)
        Me.panCobro.Controls.Add(Me.btn7)
        Me.panCobro.Controls.Add(Me.btn8)
        Me.panCobro.Controls.Add(Me.btn9)
        Me.panCobro.Controls.Add(Me.btn4)
        Me.panCobro.Controls.Add(Me.btn5)
        Me.panCobro.Controls.Add(Me.btn6)
        Me.panCobro.Controls.Add(Me.btn1)
        Me.panCobro.Controls.Add(Me.btn2)
        Me.panCobro.Controls.Add(Me.btn3)
        Me.panCobro.Controls.Add(Me.btn0)
        Me.panCobro.Controls.Add(Me.btnPunto)
        Me.panCobro.Controls.Add(Me.btnBorrar)
        Me.panCobro.Controls.Add(Me.btnEnter)
        Me.panCobro.Controls.Add(Me.cmdGuardar)
        Me.panCobro.Controls.Add(Me.cmdImprimir)
        Me.panCobro.Controls.Add(Me.cmdVolver)
        Me.panCobro.Controls.Add(Me.cmdCancelar)
        Me.panCobro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panCobro.Location = New System.Drawing.Point(0, 0)
        Me.panCobro.Name = "panCobro"
        Me.panCobro.Size = New System.Drawing.Size(996, 521)
        Me.panCobro.TabIndex = 0
        '
        'lblOperacion
        '
        Me.lblOperacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOperacion.Location = New System.Drawing.Point(20, 15)
        Me.lblOperacion.Size = New System.Drawing.Size(420, 23)
        Me.lblOperacion.Text = ""
        Me.lblOperacion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOperacion.Name = "lblOperacion"
        Me.lblOperacion.TabIndex = 1
        '
        'lblMoneda
        '
        Me.lblMoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMoneda.Location = New System.Drawing.Point(450, 15)
        Me.lblMoneda.Size = New System.Drawing.Size(240, 23)
        Me.lblMoneda.Text = ""
        Me.lblMoneda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMoneda.Name = "lblMoneda"
        Me.lblMoneda.TabIndex = 2
        '
        'lblTipoPago
        '
        Me.lblTipoPago.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoPago.Location = New System.Drawing.Point(700, 15)
        Me.lblTipoPago.Size = New System.Drawing.Size(240, 23)
        Me.lblTipoPago.Text = ""
        Me.lblTipoPago.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTipoPago.Name = "lblTipoPago"
        Me.lblTipoPago.TabIndex = 3
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Verdana", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(16, 60)
        Me.Label16.Size = New System.Drawing.Size(219, 70)
        Me.Label16.Text = "Total :"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 4
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.Color.White
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotal.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(268, 60)
        Me.lblTotal.Size = New System.Drawing.Size(500, 70)
        Me.lblTotal.ForeColor = System.Drawing.Color.Red
        Me.lblTotal.Text = "0.00"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Verdana", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(16, 150)
        Me.Label15.Size = New System.Drawing.Size(219, 70)
        Me.Label15.Text = "Pago :"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 6
        '
        'txtPago
        '
        Me.txtPago.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPago.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPago.Location = New System.Drawing.Point(268, 150)
        Me.txtPago.Size = New System.Drawing.Size(500, 70)
        Me.txtPago.ForeColor = System.Drawing.Color.Blue
        Me.txtPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtPago.Name = "txtPago"
        Me.txtPago.TabIndex = 7
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Verdana", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(16, 240)
        Me.Label17.Size = New System.Drawing.Size(240, 70)
        Me.Label17.Text = "Cambio :"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 8
        '
        'lblVuelto
        '
        Me.lblVuelto.BackColor = System.Drawing.Color.White
        Me.lblVuelto.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVuelto.Font = New System.Drawing.Font("Arial", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVuelto.Location = New System.Drawing.Point(268, 240)
        Me.lblVuelto.Size = New System.Drawing.Size(500, 70)
        Me.lblVuelto.ForeColor = System.Drawing.Color.Green
        Me.lblVuelto.Text = "0.00"
        Me.lblVuelto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblVuelto.Name = "lblVuelto"
        Me.lblVuelto.TabIndex = 9
        '
        'btn7
        '
        Me.btn7.BackColor = System.Drawing.SystemColors.Menu
        Me.btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn7.Location = New System.Drawing.Point(790, 60)
        Me.btn7.Size = New System.Drawing.Size(58, 58)
        Me.btn7.Text = "7"
        Me.btn7.UseVisualStyleBackColor = False
        Me.btn7.Name = "btn7"
        Me.btn7.TabIndex = 10
        '
        'btn8
        '
        Me.btn8.BackColor = System.Drawing.SystemColors.Menu
        Me.btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn8.Location = New System.Drawing.Point(852, 60)
        Me.btn8.Size = New System.Drawing.Size(58, 58)
        Me.btn8.Text = "8"
        Me.btn8.UseVisualStyleBackColor = False
        Me.btn8.Name = "btn8"
        Me.btn8.TabIndex = 11
        '
        'btn9
        '
        Me.btn9.BackColor = System.Drawing.SystemColors.Menu
        Me.btn9.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn9.Location = New System.Drawing.Point(914, 60)
        Me.btn9.Size = New System.Drawing.Size(58, 58)
        Me.btn9.Text = "9"
        Me.btn9.UseVisualStyleBackColor = False
        Me.btn9.Name = "btn9"
        Me.btn9.TabIndex = 12
        '
        'btn4
        '
        Me.btn4.BackColor = System.Drawing.SystemColors.Menu
        Me.btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4.Location = New System.Drawing.Point(790, 122)
        Me.btn4.Size = New System.Drawing.Size(58, 58)
        Me.btn4.Text = "4"
        Me.btn4.UseVisualStyleBackColor = False
        Me.btn4.Name = "btn4"
        Me.btn4.TabIndex = 13
        '
        'btn5
        '
        Me.btn5.BackColor = System.Drawing.SystemColors.Menu
        Me.btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn5.Location = New System.Drawing.Point(852, 122)
        Me.btn5.Size = New System.Drawing.Size(58, 58)
        Me.btn5.Text = "5"
        Me.btn5.UseVisualStyleBackColor = False
        Me.btn5.Name = "btn5"
        Me.btn5.TabIndex = 14
        '
        'btn6
        '
        Me.btn6.BackColor = System.Drawing.SystemColors.Menu
        Me.btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn6.Location = New System.Drawing.Point(914, 122)
        Me.btn6.Size = New System.Drawing.Size(58, 58)
        Me.btn6.Text = "6"
        Me.btn6.UseVisualStyleBackColor = False
        Me.btn6.Name = "btn6"
        Me.btn6.TabIndex = 15
        '
        'btn1
        '
        Me.btn1.BackColor = System.Drawing.SystemColors.Menu
        Me.btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1.Location = New System.Drawing.Point(790, 184)
        Me.btn1.Size = New System.Drawing.Size(58, 58)
        Me.btn1.Text = "1"
        Me.btn1.UseVisualStyleBackColor = False
        Me.btn1.Name = "btn1"
        Me.btn1.TabIndex = 16
        '
        'btn2
        '
        Me.btn2.BackColor = System.Drawing.SystemColors.Menu
        Me.btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn2.Location = New System.Drawing.Point(852, 184)
        Me.btn2.Size = New System.Drawing.Size(58, 58)
        Me.btn2.Text = "2"
        Me.btn2.UseVisualStyleBackColor = False
        Me.btn2.Name = "btn2"
        Me.btn2.TabIndex = 17
        '
        'btn3
        '
        Me.btn3.BackColor = System.Drawing.SystemColors.Menu
        Me.btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3.Location = New System.Drawing.Point(914, 184)
        Me.btn3.Size = New System.Drawing.Size(58, 58)
        Me.btn3.Text = "3"
        Me.btn3.UseVisualStyleBackColor = False
        Me.btn3.Name = "btn3"
        Me.btn3.TabIndex = 18
        '
        'btn0
        '
        Me.btn0.BackColor = System.Drawing.SystemColors.Menu
        Me.btn0.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn0.Location = New System.Drawing.Point(790, 246)
        Me.btn0.Size = New System.Drawing.Size(58, 58)
        Me.btn0.Text = "0"
        Me.btn0.UseVisualStyleBackColor = False
        Me.btn0.Name = "btn0"
        Me.btn0.TabIndex = 19
        '
        'btnPunto
        '
        Me.btnPunto.BackColor = System.Drawing.SystemColors.Menu
        Me.btnPunto.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPunto.Location = New System.Drawing.Point(852, 246)
        Me.btnPunto.Size = New System.Drawing.Size(58, 58)
        Me.btnPunto.Text = "."
        Me.btnPunto.UseVisualStyleBackColor = False
        Me.btnPunto.Name = "btnPunto"
        Me.btnPunto.TabIndex = 20
        '
        'btnBorrar
        '
        Me.btnBorrar.BackColor = System.Drawing.SystemColors.Menu
        Me.btnBorrar.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBorrar.Location = New System.Drawing.Point(914, 246)
        Me.btnBorrar.Size = New System.Drawing.Size(58, 58)
        Me.btnBorrar.Text = "C"
        Me.btnBorrar.UseVisualStyleBackColor = False
        Me.btnBorrar.Name = "btnBorrar"
        Me.btnBorrar.TabIndex = 21
        '
        'btnEnter
        '
        Me.btnEnter.BackColor = System.Drawing.SystemColors.Menu
        Me.btnEnter.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnter.Location = New System.Drawing.Point(790, 308)
        Me.btnEnter.Size = New System.Drawing.Size(182, 58)
        Me.btnEnter.Text = "ENTER"
        Me.btnEnter.UseVisualStyleBackColor = False
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.TabIndex = 22
        '
        'cmdGuardar
        '
        Me.cmdGuardar.BackColor = System.Drawing.SystemColors.Menu
        Me.cmdGuardar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGuardar.Location = New System.Drawing.Point(23, 400)
        Me.cmdGuardar.Size = New System.Drawing.Size(150, 100)
        Me.cmdGuardar.Text = "Guardar F 9"
        Me.cmdGuardar.UseVisualStyleBackColor = False
        Me.cmdGuardar.Name = "cmdGuardar"
        Me.cmdGuardar.TabIndex = 23
        '
        'cmdImprimir
        '
        Me.cmdImprimir.BackColor = System.Drawing.SystemColors.Menu
        Me.cmdImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImprimir.Location = New System.Drawing.Point(268, 400)
        Me.cmdImprimir.Size = New System.Drawing.Size(150, 100)
        Me.cmdImprimir.Text = "Imprimir F 10"
        Me.cmdImprimir.UseVisualStyleBackColor = False
        Me.cmdImprimir.Name = "cmdImprimir"
        Me.cmdImprimir.TabIndex = 24
        '
        'cmdVolver
        '
        Me.cmdVolver.BackColor = System.Drawing.SystemColors.Menu
        Me.cmdVolver.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVolver.Location = New System.Drawing.Point(521, 400)
        Me.cmdVolver.Size = New System.Drawing.Size(150, 100)
        Me.cmdVolver.Text = "Volver F 11"
        Me.cmdVolver.UseVisualStyleBackColor = False
        Me.cmdVolver.Name = "cmdVolver"
        Me.cmdVolver.TabIndex = 25
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Menu
        Me.cmdCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.Location = New System.Drawing.Point(771, 400)
        Me.cmdCancelar.Size = New System.Drawing.Size(150, 100)
        Me.cmdCancelar.Text = "Cancelar F 12"
        Me.cmdCancelar.UseVisualStyleBackColor = False
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.TabIndex = 26
        '
        'frmCobroTactil
        '
        Me.KeyPreview = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(996, 521)
        Me.Controls.Add(Me.panCobro)
        Me.Name = "frmCobroTactil"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cobro"
        Me.panCobro.ResumeLayout(False)
        Me.panCobro.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents panCobro As Panel
    Friend WithEvents lblOperacion As Label
    Friend WithEvents lblMoneda As Label
    Friend WithEvents lblTipoPago As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents lblTotal As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents txtPago As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents lblVuelto As Label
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
    Friend WithEvents btnEnter As Button
    Friend WithEvents cmdGuardar As Button
    Friend WithEvents cmdImprimir As Button
    Friend WithEvents cmdVolver As Button
    Friend WithEvents cmdCancelar As Button
End Class
