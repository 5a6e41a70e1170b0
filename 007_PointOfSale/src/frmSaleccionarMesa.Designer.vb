<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaleccionarMesa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSaleccionarMesa))
        Me.FlowLayoutPanelZonas = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnSalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'FlowLayoutPanelZonas
        '
        Me.FlowLayoutPanelZonas.AutoScroll = True
        Me.FlowLayoutPanelZonas.BackColor = System.Drawing.SystemColors.Control
        Me.FlowLayoutPanelZonas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanelZonas.Dock = System.Windows.Forms.DockStyle.Left
        Me.FlowLayoutPanelZonas.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanelZonas.Name = "FlowLayoutPanelZonas"
        Me.FlowLayoutPanelZonas.Size = New System.Drawing.Size(845, 661)
        Me.FlowLayoutPanelZonas.TabIndex = 14
        '
        'btnSalir
        '
        Me.btnSalir.Image = CType(resources.GetObject("btnSalir.Image"), System.Drawing.Image)
        Me.btnSalir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSalir.Location = New System.Drawing.Point(870, 595)
        Me.btnSalir.Name = "btnSalir"
        Me.btnSalir.Size = New System.Drawing.Size(90, 55)
        Me.btnSalir.TabIndex = 233
        Me.btnSalir.Text = "Salir F12"
        Me.btnSalir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSalir.UseVisualStyleBackColor = True
        '
        'frmSaleccionarMesa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.btnSalir)
        Me.Controls.Add(Me.FlowLayoutPanelZonas)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSaleccionarMesa"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Saleccionar Mesa"
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents FlowLayoutPanelZonas As FlowLayoutPanel
    Friend WithEvents btnSalir As Button
End Class
