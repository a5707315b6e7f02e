<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAyuda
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.labProducto = New System.Windows.Forms.Label()
        Me.labVersion = New System.Windows.Forms.Label()
        Me.Button_Aceptar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'labProducto
        '
        Me.labProducto.AutoSize = True
        Me.labProducto.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labProducto.Location = New System.Drawing.Point(30, 25)
        Me.labProducto.Name = "labProducto"
        Me.labProducto.TabIndex = 0
        '
        'labVersion
        '
        Me.labVersion.AutoSize = True
        Me.labVersion.Location = New System.Drawing.Point(32, 55)
        Me.labVersion.Name = "labVersion"
        Me.labVersion.TabIndex = 1
        '
        'Button_Aceptar
        '
        Me.Button_Aceptar.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_Aceptar.Location = New System.Drawing.Point(200, 90)
        Me.Button_Aceptar.Name = "Button_Aceptar"
        Me.Button_Aceptar.Size = New System.Drawing.Size(79, 23)
        Me.Button_Aceptar.TabIndex = 2
        Me.Button_Aceptar.Text = "Aceptar"
        Me.Button_Aceptar.UseVisualStyleBackColor = True
        '
        'FormAyuda
        '
        Me.AcceptButton = Me.Button_Aceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(310, 130)
        Me.Controls.Add(Me.Button_Aceptar)
        Me.Controls.Add(Me.labVersion)
        Me.Controls.Add(Me.labProducto)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormAyuda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labProducto As System.Windows.Forms.Label
    Friend WithEvents labVersion As System.Windows.Forms.Label
    Friend WithEvents Button_Aceptar As System.Windows.Forms.Button
End Class
