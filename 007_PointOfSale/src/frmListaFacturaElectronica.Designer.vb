<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListaFacturaElectronica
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListaFacturaElectronica))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkTrasladar = New System.Windows.Forms.CheckBox()
        Me.txtClave = New System.Windows.Forms.TextBox()
        Me.btnConsultaFactura = New System.Windows.Forms.Button()
        Me.cmbEstado = New System.Windows.Forms.ComboBox()
        Me.cmdTrasladar = New System.Windows.Forms.Button()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.dgvLista = New System.Windows.Forms.DataGridView()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.cmdVerXml = New System.Windows.Forms.Button()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnBuscar = New System.Windows.Forms.Button()
        Me.datInicio = New System.Windows.Forms.DateTimePicker()
        Me.datFinal = New System.Windows.Forms.DateTimePicker()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvLista, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel1.Controls.Add(Me.chkTrasladar)
        Me.Panel1.Controls.Add(Me.txtClave)
        Me.Panel1.Controls.Add(Me.btnConsultaFactura)
        Me.Panel1.Controls.Add(Me.cmbEstado)
        Me.Panel1.Controls.Add(Me.cmdTrasladar)
        Me.Panel1.Controls.Add(Me.RadioButton3)
        Me.Panel1.Controls.Add(Me.RadioButton2)
        Me.Panel1.Controls.Add(Me.RadioButton1)
        Me.Panel1.Controls.Add(Me.dgvLista)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.lblCount)
        Me.Panel1.Controls.Add(Me.cmdVerXml)
        Me.Panel1.Controls.Add(Me.btnSalir)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.btnBuscar)
        Me.Panel1.Controls.Add(Me.datInicio)
        Me.Panel1.Controls.Add(Me.datFinal)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(960, 640)
        Me.Panel1.TabIndex = 1
        '
        'chkTrasladar
        '
        Me.chkTrasladar.AutoSize = True
        Me.chkTrasladar.Location = New System.Drawing.Point(412, 532)
        Me.chkTrasladar.Name = "chkTrasladar"
        Me.chkTrasladar.Size = New System.Drawing.Size(241, 20)
        Me.chkTrasladar.TabIndex = 144
        Me.chkTrasladar.Text = "Trasladar factura de todas maneras"
        Me.chkTrasladar.UseVisualStyleBackColor = True
        '
        'txtClave
        '
        Me.txtClave.Location = New System.Drawing.Point(11, 530)
        Me.txtClave.Name = "txtClave"
        Me.txtClave.ReadOnly = True
        Me.txtClave.Size = New System.Drawing.Size(395, 22)
        Me.txtClave.TabIndex = 143
        '
        'btnConsultaFactura
        '
        Me.btnConsultaFactura.BackColor = System.Drawing.SystemColors.Menu
        Me.btnConsultaFactura.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConsultaFactura.Image = CType(resources.GetObject("btnConsultaFactura.Image"), System.Drawing.Image)
        Me.btnConsultaFactura.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnConsultaFactura.Location = New System.Drawing.Point(527, 575)
        Me.btnConsultaFactura.Name = "btnConsultaFactura"
        Me.btnConsultaFactura.Size = New System.Drawing.Size(100, 53)
        Me.btnConsultaFactura.TabIndex = 142
        Me.btnConsultaFactura.Text = "Atv"
        Me.btnConsultaFactura.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnConsultaFactura.UseVisualStyleBackColor = False
        '
        'cmbEstado
        '
        Me.cmbEstado.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbEstado.FormattingEnabled = True
        Me.cmbEstado.Location = New System.Drawing.Point(272, 603)
        Me.cmbEstado.Name = "cmbEstado"
        Me.cmbEstado.Size = New System.Drawing.Size(134, 24)
        Me.cmbEstado.TabIndex = 141
        '
        'cmdTrasladar
        '
        Me.cmdTrasladar.BackColor = System.Drawing.SystemColors.Menu
        Me.cmdTrasladar.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold)
        Me.cmdTrasladar.Image = CType(resources.GetObject("cmdTrasladar.Image"), System.Drawing.Image)
        Me.cmdTrasladar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdTrasladar.Location = New System.Drawing.Point(633, 573)
        Me.cmdTrasladar.Name = "cmdTrasladar"
        Me.cmdTrasladar.Size = New System.Drawing.Size(100, 55)
        Me.cmdTrasladar.TabIndex = 140
        Me.cmdTrasladar.Text = "Trasladar"
        Me.cmdTrasladar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdTrasladar.UseVisualStyleBackColor = False
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(327, 562)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(79, 20)
        Me.RadioButton3.TabIndex = 139
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Tiquetes"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(161, 565)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(101, 20)
        Me.RadioButton2.TabIndex = 138
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Nota Credito"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(11, 567)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(78, 20)
        Me.RadioButton1.TabIndex = 137
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Facturas"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'dgvLista
        '
        Me.dgvLista.AllowUserToAddRows = False
        Me.dgvLista.AllowUserToDeleteRows = False
        Me.dgvLista.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLista.Location = New System.Drawing.Point(11, 56)
        Me.dgvLista.Name = "dgvLista"
        Me.dgvLista.ReadOnly = True
        Me.dgvLista.Size = New System.Drawing.Size(941, 468)
        Me.dgvLista.TabIndex = 136
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(16, 610)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(105, 18)
        Me.Label22.TabIndex = 135
        Me.Label22.Text = "Total lineas :  "
        '
        'lblCount
        '
        Me.lblCount.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.ForeColor = System.Drawing.Color.Blue
        Me.lblCount.Location = New System.Drawing.Point(136, 610)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(41, 16)
        Me.lblCount.TabIndex = 134
        Me.lblCount.Text = "0"
        '
        'cmdVerXml
        '
        Me.cmdVerXml.BackColor = System.Drawing.SystemColors.Menu
        Me.cmdVerXml.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold)
        Me.cmdVerXml.Image = CType(resources.GetObject("cmdVerXml.Image"), System.Drawing.Image)
        Me.cmdVerXml.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdVerXml.Location = New System.Drawing.Point(748, 573)
        Me.cmdVerXml.Name = "cmdVerXml"
        Me.cmdVerXml.Size = New System.Drawing.Size(100, 55)
        Me.cmdVerXml.TabIndex = 133
        Me.cmdVerXml.Text = "Ver XML"
        Me.cmdVerXml.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdVerXml.UseVisualStyleBackColor = False
        '
        'btnSalir
        '
        Me.btnSalir.BackColor = System.Drawing.SystemColors.Menu
        Me.btnSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(857, 572)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(100, 55)
        Me.btnSalir.TabIndex = 132
        Me.btnSalir.Text = "Salir"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(224, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 18)
        Me.Label8.TabIndex = 102
        Me.Label8.Text = "Hasta :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(66, 18)
        Me.Label7.TabIndex = 101
        Me.Label7.Text = "Desde :"
        '
        'btnBuscar
        '
        Me.btnBuscar.BackColor = System.Drawing.SystemColors.Menu
        Me.btnBuscar.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuscar.Image = CType(resources.GetObject("btnBuscar.Image"), System.Drawing.Image)
        Me.btnBuscar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBuscar.Location = New System.Drawing.Point(421, 575)
        Me.btnBuscar.Name = "btnBuscar"
        Me.btnBuscar.Size = New System.Drawing.Size(100, 53)
        Me.btnBuscar.TabIndex = 98
        Me.btnBuscar.Text = "Buscar"
        Me.btnBuscar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBuscar.UseVisualStyleBackColor = False
        '
        'datInicio
        '
        Me.datInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datInicio.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.datInicio.Location = New System.Drawing.Point(78, 14)
        Me.datInicio.Name = "datInicio"
        Me.datInicio.Size = New System.Drawing.Size(123, 24)
        Me.datInicio.TabIndex = 100
        '
        'datFinal
        '
        Me.datFinal.CalendarFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.datFinal.Location = New System.Drawing.Point(293, 14)
        Me.datFinal.Name = "datFinal"
        Me.datFinal.Size = New System.Drawing.Size(113, 24)
        Me.datFinal.TabIndex = 99
        '
        'frmListaFacturaElectronica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmListaFacturaElectronica"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lista Factura Electronica"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dgvLista, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmbEstado As System.Windows.Forms.ComboBox
    Private WithEvents cmdTrasladar As System.Windows.Forms.Button
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents dgvLista As System.Windows.Forms.DataGridView
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Private WithEvents cmdVerXml As System.Windows.Forms.Button
    Friend WithEvents btnSalir As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnBuscar As System.Windows.Forms.Button
    Friend WithEvents datInicio As System.Windows.Forms.DateTimePicker
    Friend WithEvents datFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnConsultaFactura As System.Windows.Forms.Button
    Friend WithEvents txtClave As TextBox
    Friend WithEvents chkTrasladar As CheckBox
End Class
