<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCobro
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCobro))
        Me.panCobro = New System.Windows.Forms.Panel()
        Me.lblOperacion = New System.Windows.Forms.Label()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdVolver = New System.Windows.Forms.Button()
        Me.cmdGuardar = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmdImprimir = New System.Windows.Forms.Button()
        Me.txtPago = New System.Windows.Forms.TextBox()
        Me.panCobro.SuspendLayout()
        Me.SuspendLayout()
        '
        'panCobro
        '
        Me.panCobro.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.panCobro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panCobro.Controls.Add(Me.lblOperacion)
        Me.panCobro.Controls.Add(Me.lblTotal)
        Me.panCobro.Controls.Add(Me.cmdCancelar)
        Me.panCobro.Controls.Add(Me.cmdVolver)
        Me.panCobro.Controls.Add(Me.cmdGuardar)
        Me.panCobro.Controls.Add(Me.Label15)
        Me.panCobro.Controls.Add(Me.Label16)
        Me.panCobro.Controls.Add(Me.cmdImprimir)
        Me.panCobro.Controls.Add(Me.txtPago)
        Me.panCobro.Location = New System.Drawing.Point(12, 12)
        Me.panCobro.Margin = New System.Windows.Forms.Padding(4)
        Me.panCobro.Name = "panCobro"
        Me.panCobro.Size = New System.Drawing.Size(956, 636)
        Me.panCobro.TabIndex = 75
        '
        'lblOperacion
        '
        Me.lblOperacion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOperacion.Location = New System.Drawing.Point(688, 30)
        Me.lblOperacion.Name = "lblOperacion"
        Me.lblOperacion.Size = New System.Drawing.Size(239, 23)
        Me.lblOperacion.TabIndex = 12
        Me.lblOperacion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTotal
        '
        Me.lblTotal.BackColor = System.Drawing.Color.White
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotal.Font = New System.Drawing.Font("Arial", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.ForeColor = System.Drawing.Color.Red
        Me.lblTotal.Location = New System.Drawing.Point(268, 128)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(659, 81)
        Me.lblTotal.TabIndex = 8
        Me.lblTotal.Text = "0.00"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackColor = System.Drawing.SystemColors.Menu
        Me.cmdCancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancelar.Image = CType(resources.GetObject("cmdCancelar.Image"), System.Drawing.Image)
        Me.cmdCancelar.Location = New System.Drawing.Point(771, 498)
        Me.cmdCancelar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(150, 100)
        Me.cmdCancelar.TabIndex = 7
        Me.cmdCancelar.Text = "Cancelar F 12"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCancelar.UseVisualStyleBackColor = False
        '
        'cmdVolver
        '
        Me.cmdVolver.BackColor = System.Drawing.SystemColors.Menu
        Me.cmdVolver.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVolver.Image = CType(resources.GetObject("cmdVolver.Image"), System.Drawing.Image)
        Me.cmdVolver.Location = New System.Drawing.Point(521, 498)
        Me.cmdVolver.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdVolver.Name = "cmdVolver"
        Me.cmdVolver.Size = New System.Drawing.Size(150, 100)
        Me.cmdVolver.TabIndex = 6
        Me.cmdVolver.Text = "Volver F 11"
        Me.cmdVolver.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdVolver.UseVisualStyleBackColor = False
        '
        'cmdGuardar
        '
        Me.cmdGuardar.BackColor = System.Drawing.SystemColors.Menu
        Me.cmdGuardar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGuardar.Image = CType(resources.GetObject("cmdGuardar.Image"), System.Drawing.Image)
        Me.cmdGuardar.Location = New System.Drawing.Point(23, 498)
        Me.cmdGuardar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdGuardar.Name = "cmdGuardar"
        Me.cmdGuardar.Size = New System.Drawing.Size(150, 100)
        Me.cmdGuardar.TabIndex = 5
        Me.cmdGuardar.Text = "Guardar F 9"
        Me.cmdGuardar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdGuardar.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Verdana", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(19, 283)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(225, 81)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Pago :"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Verdana", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(16, 128)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(219, 81)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Total :"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdImprimir
        '
        Me.cmdImprimir.BackColor = System.Drawing.SystemColors.Menu
        Me.cmdImprimir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImprimir.Image = CType(resources.GetObject("cmdImprimir.Image"), System.Drawing.Image)
        Me.cmdImprimir.Location = New System.Drawing.Point(268, 498)
        Me.cmdImprimir.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdImprimir.Name = "cmdImprimir"
        Me.cmdImprimir.Size = New System.Drawing.Size(150, 100)
        Me.cmdImprimir.TabIndex = 2
        Me.cmdImprimir.Text = "Imprimir F 10"
        Me.cmdImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdImprimir.UseVisualStyleBackColor = False
        '
        'txtPago
        '
        Me.txtPago.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPago.Font = New System.Drawing.Font("Arial", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPago.ForeColor = System.Drawing.Color.Blue
        Me.txtPago.Location = New System.Drawing.Point(268, 283)
        Me.txtPago.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPago.Name = "txtPago"
        Me.txtPago.Size = New System.Drawing.Size(659, 81)
        Me.txtPago.TabIndex = 1
        Me.txtPago.Text = "0.00"
        Me.txtPago.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmCobro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.panCobro)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmCobro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cobro"
        Me.panCobro.ResumeLayout(False)
        Me.panCobro.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents panCobro As Panel
    Friend WithEvents lblOperacion As Label
    Friend WithEvents lblTotal As Label
    Friend WithEvents cmdCancelar As Button
    Friend WithEvents cmdVolver As Button
    Friend WithEvents cmdGuardar As Button
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents cmdImprimir As Button
    Friend WithEvents txtPago As System.Windows.Forms.TextBox
End Class
