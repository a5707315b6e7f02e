<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_configGeodesia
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
        Me.lab1 = New System.Windows.Forms.Label()
        Me.ComboPais = New System.Windows.Forms.ComboBox()
        Me.Button_NuevoPais = New System.Windows.Forms.Button()
        Me.lab2 = New System.Windows.Forms.Label()
        Me.ComboProyec = New System.Windows.Forms.ComboBox()
        Me.EditProyec = New System.Windows.Forms.Button()
        Me.lab3 = New System.Windows.Forms.Label()
        Me.ComboDatum = New System.Windows.Forms.ComboBox()
        Me.lab4 = New System.Windows.Forms.Label()
        Me.ComboGeoide = New System.Windows.Forms.ComboBox()
        Me.checkConstante = New System.Windows.Forms.CheckBox()
        Me.txtConstante = New System.Windows.Forms.TextBox()
        Me.Button_Aceptar = New System.Windows.Forms.Button()
        Me.Button_Cancelar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lab1
        '
        Me.lab1.AutoSize = True
        Me.lab1.Location = New System.Drawing.Point(20, 20)
        Me.lab1.Name = "lab1"
        Me.lab1.TabIndex = 0
        '
        'ComboPais
        '
        Me.ComboPais.Location = New System.Drawing.Point(120, 17)
        Me.ComboPais.Name = "ComboPais"
        Me.ComboPais.Size = New System.Drawing.Size(250, 21)
        Me.ComboPais.TabIndex = 1
        Me.ComboPais.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Button_NuevoPais
        '
        Me.Button_NuevoPais.Location = New System.Drawing.Point(380, 16)
        Me.Button_NuevoPais.Name = "Button_NuevoPais"
        Me.Button_NuevoPais.Size = New System.Drawing.Size(90, 23)
        Me.Button_NuevoPais.TabIndex = 2
        Me.Button_NuevoPais.UseVisualStyleBackColor = True
        '
        'lab2
        '
        Me.lab2.AutoSize = True
        Me.lab2.Location = New System.Drawing.Point(20, 52)
        Me.lab2.Name = "lab2"
        Me.lab2.TabIndex = 3
        '
        'ComboProyec
        '
        Me.ComboProyec.Location = New System.Drawing.Point(120, 49)
        Me.ComboProyec.Name = "ComboProyec"
        Me.ComboProyec.Size = New System.Drawing.Size(250, 21)
        Me.ComboProyec.TabIndex = 4
        Me.ComboProyec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'EditProyec
        '
        Me.EditProyec.Location = New System.Drawing.Point(380, 46)
        Me.EditProyec.Name = "EditProyec"
        Me.EditProyec.Size = New System.Drawing.Size(28, 28)
        Me.EditProyec.TabIndex = 5
        Me.EditProyec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.EditProyec.UseVisualStyleBackColor = True
        '
        'lab3
        '
        Me.lab3.AutoSize = True
        Me.lab3.Location = New System.Drawing.Point(20, 84)
        Me.lab3.Name = "lab3"
        Me.lab3.TabIndex = 6
        '
        'ComboDatum
        '
        Me.ComboDatum.Location = New System.Drawing.Point(120, 81)
        Me.ComboDatum.Name = "ComboDatum"
        Me.ComboDatum.Size = New System.Drawing.Size(250, 21)
        Me.ComboDatum.TabIndex = 7
        Me.ComboDatum.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lab4
        '
        Me.lab4.AutoSize = True
        Me.lab4.Location = New System.Drawing.Point(20, 116)
        Me.lab4.Name = "lab4"
        Me.lab4.TabIndex = 8
        '
        'ComboGeoide
        '
        Me.ComboGeoide.Location = New System.Drawing.Point(120, 113)
        Me.ComboGeoide.Name = "ComboGeoide"
        Me.ComboGeoide.Size = New System.Drawing.Size(120, 21)
        Me.ComboGeoide.TabIndex = 9
        Me.ComboGeoide.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'checkConstante
        '
        Me.checkConstante.AutoSize = True
        Me.checkConstante.Location = New System.Drawing.Point(20, 148)
        Me.checkConstante.Name = "checkConstante"
        Me.checkConstante.TabIndex = 10
        '
        'txtConstante
        '
        Me.txtConstante.Location = New System.Drawing.Point(190, 146)
        Me.txtConstante.Name = "txtConstante"
        Me.txtConstante.Size = New System.Drawing.Size(80, 20)
        Me.txtConstante.TabIndex = 11
        '
        'Button_Aceptar
        '
        Me.Button_Aceptar.Location = New System.Drawing.Point(290, 190)
        Me.Button_Aceptar.Name = "Button_Aceptar"
        Me.Button_Aceptar.Size = New System.Drawing.Size(85, 25)
        Me.Button_Aceptar.TabIndex = 12
        Me.Button_Aceptar.UseVisualStyleBackColor = True
        '
        'Button_Cancelar
        '
        Me.Button_Cancelar.Location = New System.Drawing.Point(385, 190)
        Me.Button_Cancelar.Name = "Button_Cancelar"
        Me.Button_Cancelar.Size = New System.Drawing.Size(85, 25)
        Me.Button_Cancelar.TabIndex = 13
        Me.Button_Cancelar.UseVisualStyleBackColor = True
        '
        'Form_configGeodesia
        '
        Me.AcceptButton = Me.Button_Aceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Cancelar
        Me.ClientSize = New System.Drawing.Size(490, 230)
        Me.Controls.Add(Me.Button_Cancelar)
        Me.Controls.Add(Me.Button_Aceptar)
        Me.Controls.Add(Me.txtConstante)
        Me.Controls.Add(Me.checkConstante)
        Me.Controls.Add(Me.ComboGeoide)
        Me.Controls.Add(Me.lab4)
        Me.Controls.Add(Me.ComboDatum)
        Me.Controls.Add(Me.lab3)
        Me.Controls.Add(Me.EditProyec)
        Me.Controls.Add(Me.ComboProyec)
        Me.Controls.Add(Me.lab2)
        Me.Controls.Add(Me.Button_NuevoPais)
        Me.Controls.Add(Me.ComboPais)
        Me.Controls.Add(Me.lab1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_configGeodesia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lab1 As System.Windows.Forms.Label
    Friend WithEvents ComboPais As System.Windows.Forms.ComboBox
    Friend WithEvents Button_NuevoPais As System.Windows.Forms.Button
    Friend WithEvents lab2 As System.Windows.Forms.Label
    Friend WithEvents ComboProyec As System.Windows.Forms.ComboBox
    Friend WithEvents EditProyec As System.Windows.Forms.Button
    Friend WithEvents lab3 As System.Windows.Forms.Label
    Friend WithEvents ComboDatum As System.Windows.Forms.ComboBox
    Friend WithEvents lab4 As System.Windows.Forms.Label
    Friend WithEvents ComboGeoide As System.Windows.Forms.ComboBox
    Friend WithEvents checkConstante As System.Windows.Forms.CheckBox
    Friend WithEvents txtConstante As System.Windows.Forms.TextBox
    Friend WithEvents Button_Aceptar As System.Windows.Forms.Button
    Friend WithEvents Button_Cancelar As System.Windows.Forms.Button
End Class
