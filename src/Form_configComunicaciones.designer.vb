<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_configComunicaciones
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
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.labModo2 = New System.Windows.Forms.Label()
        Me.comboGPS2Modo = New System.Windows.Forms.ComboBox()
        Me.ComboGPS2_PuertoSerie = New System.Windows.Forms.ComboBox()
        Me.ComboGPS2_Baudios = New System.Windows.Forms.ComboBox()
        Me.labBaudios2 = New System.Windows.Forms.Label()
        Me.labPuertoSerie2 = New System.Windows.Forms.Label()
        Me.RadioButtonGPS2_Connect_Serial = New System.Windows.Forms.RadioButton()
        Me.RadioButtonGPS2_Connect_TCPIP = New System.Windows.Forms.RadioButton()
        Me.txtGPS2_Puerto = New System.Windows.Forms.TextBox()
        Me.labIP2 = New System.Windows.Forms.Label()
        Me.txtGPS2_IP = New System.Windows.Forms.TextBox()
        Me.labPuerto2 = New System.Windows.Forms.Label()
        Me.GroupBox_GPS1 = New System.Windows.Forms.GroupBox()
        Me.labModo1 = New System.Windows.Forms.Label()
        Me.comboGPS1Modo = New System.Windows.Forms.ComboBox()
        Me.ComboGPS1_PuertoSerie = New System.Windows.Forms.ComboBox()
        Me.ComboGPS1_Baudios = New System.Windows.Forms.ComboBox()
        Me.labBaudios1 = New System.Windows.Forms.Label()
        Me.labPuertoSerie1 = New System.Windows.Forms.Label()
        Me.RadioButtonGPS1_Connect_Serial = New System.Windows.Forms.RadioButton()
        Me.RadioButtonGPS1_Connect_TCPIP = New System.Windows.Forms.RadioButton()
        Me.txtGPS1_Puerto = New System.Windows.Forms.TextBox()
        Me.labIP1 = New System.Windows.Forms.Label()
        Me.txtGPS1_IP = New System.Windows.Forms.TextBox()
        Me.labPuerto1 = New System.Windows.Forms.Label()
        Me.Button_Cancelar = New System.Windows.Forms.Button()
        Me.Button_Aceptar = New System.Windows.Forms.Button()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox_GPS1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.labModo2)
        Me.GroupBox17.Controls.Add(Me.comboGPS2Modo)
        Me.GroupBox17.Controls.Add(Me.ComboGPS2_PuertoSerie)
        Me.GroupBox17.Controls.Add(Me.ComboGPS2_Baudios)
        Me.GroupBox17.Controls.Add(Me.labBaudios2)
        Me.GroupBox17.Controls.Add(Me.labPuertoSerie2)
        Me.GroupBox17.Controls.Add(Me.RadioButtonGPS2_Connect_Serial)
        Me.GroupBox17.Controls.Add(Me.RadioButtonGPS2_Connect_TCPIP)
        Me.GroupBox17.Controls.Add(Me.txtGPS2_Puerto)
        Me.GroupBox17.Controls.Add(Me.labIP2)
        Me.GroupBox17.Controls.Add(Me.txtGPS2_IP)
        Me.GroupBox17.Controls.Add(Me.labPuerto2)
        Me.GroupBox17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox17.ForeColor = System.Drawing.Color.Black
        Me.GroupBox17.Location = New System.Drawing.Point(12, 206)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(293, 178)
        Me.GroupBox17.TabIndex = 1
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "GPS2: "
        '
        'labModo2
        '
        Me.labModo2.AutoSize = True
        Me.labModo2.Location = New System.Drawing.Point(36, 121)
        Me.labModo2.Name = "labModo2"
        Me.labModo2.Size = New System.Drawing.Size(34, 13)
        Me.labModo2.TabIndex = 10
        Me.labModo2.Text = "Modo"
        '
        'comboGPS2Modo
        '
        Me.comboGPS2Modo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboGPS2Modo.FormattingEnabled = True
        Me.comboGPS2Modo.Location = New System.Drawing.Point(39, 137)
        Me.comboGPS2Modo.Name = "comboGPS2Modo"
        Me.comboGPS2Modo.Size = New System.Drawing.Size(127, 21)
        Me.comboGPS2Modo.TabIndex = 11
        '
        'ComboGPS2_PuertoSerie
        '
        Me.ComboGPS2_PuertoSerie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboGPS2_PuertoSerie.Enabled = False
        Me.ComboGPS2_PuertoSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboGPS2_PuertoSerie.FormattingEnabled = True
        Me.ComboGPS2_PuertoSerie.Location = New System.Drawing.Point(39, 86)
        Me.ComboGPS2_PuertoSerie.Name = "ComboGPS2_PuertoSerie"
        Me.ComboGPS2_PuertoSerie.Size = New System.Drawing.Size(127, 21)
        Me.ComboGPS2_PuertoSerie.TabIndex = 8
        '
        'ComboGPS2_Baudios
        '
        Me.ComboGPS2_Baudios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboGPS2_Baudios.Enabled = False
        Me.ComboGPS2_Baudios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboGPS2_Baudios.FormattingEnabled = True
        Me.ComboGPS2_Baudios.Location = New System.Drawing.Point(177, 86)
        Me.ComboGPS2_Baudios.Name = "ComboGPS2_Baudios"
        Me.ComboGPS2_Baudios.Size = New System.Drawing.Size(90, 21)
        Me.ComboGPS2_Baudios.TabIndex = 9
        '
        'labBaudios2
        '
        Me.labBaudios2.AutoSize = True
        Me.labBaudios2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labBaudios2.ForeColor = System.Drawing.Color.Black
        Me.labBaudios2.Location = New System.Drawing.Point(174, 70)
        Me.labBaudios2.Name = "labBaudios2"
        Me.labBaudios2.Size = New System.Drawing.Size(48, 13)
        Me.labBaudios2.TabIndex = 6
        Me.labBaudios2.Text = "Baudios:"
        '
        'labPuertoSerie2
        '
        Me.labPuertoSerie2.AutoSize = True
        Me.labPuertoSerie2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPuertoSerie2.ForeColor = System.Drawing.Color.Black
        Me.labPuertoSerie2.Location = New System.Drawing.Point(36, 70)
        Me.labPuertoSerie2.Name = "labPuertoSerie2"
        Me.labPuertoSerie2.Size = New System.Drawing.Size(41, 13)
        Me.labPuertoSerie2.TabIndex = 5
        Me.labPuertoSerie2.Text = "Puerto:"
        '
        'RadioButtonGPS2_Connect_Serial
        '
        Me.RadioButtonGPS2_Connect_Serial.AutoSize = True
        Me.RadioButtonGPS2_Connect_Serial.Location = New System.Drawing.Point(16, 89)
        Me.RadioButtonGPS2_Connect_Serial.Name = "RadioButtonGPS2_Connect_Serial"
        Me.RadioButtonGPS2_Connect_Serial.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonGPS2_Connect_Serial.TabIndex = 7
        Me.RadioButtonGPS2_Connect_Serial.UseVisualStyleBackColor = True
        '
        'RadioButtonGPS2_Connect_TCPIP
        '
        Me.RadioButtonGPS2_Connect_TCPIP.AutoSize = True
        Me.RadioButtonGPS2_Connect_TCPIP.Checked = True
        Me.RadioButtonGPS2_Connect_TCPIP.Location = New System.Drawing.Point(16, 44)
        Me.RadioButtonGPS2_Connect_TCPIP.Name = "RadioButtonGPS2_Connect_TCPIP"
        Me.RadioButtonGPS2_Connect_TCPIP.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonGPS2_Connect_TCPIP.TabIndex = 2
        Me.RadioButtonGPS2_Connect_TCPIP.TabStop = True
        Me.RadioButtonGPS2_Connect_TCPIP.UseVisualStyleBackColor = True
        '
        'txtGPS2_Puerto
        '
        Me.txtGPS2_Puerto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGPS2_Puerto.Location = New System.Drawing.Point(177, 40)
        Me.txtGPS2_Puerto.Name = "txtGPS2_Puerto"
        Me.txtGPS2_Puerto.Size = New System.Drawing.Size(90, 20)
        Me.txtGPS2_Puerto.TabIndex = 4
        '
        'labIP2
        '
        Me.labIP2.AutoSize = True
        Me.labIP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIP2.ForeColor = System.Drawing.Color.Black
        Me.labIP2.Location = New System.Drawing.Point(36, 24)
        Me.labIP2.Name = "labIP2"
        Me.labIP2.Size = New System.Drawing.Size(20, 13)
        Me.labIP2.TabIndex = 0
        Me.labIP2.Text = "IP:"
        '
        'txtGPS2_IP
        '
        Me.txtGPS2_IP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGPS2_IP.Location = New System.Drawing.Point(39, 40)
        Me.txtGPS2_IP.Name = "txtGPS2_IP"
        Me.txtGPS2_IP.Size = New System.Drawing.Size(127, 20)
        Me.txtGPS2_IP.TabIndex = 3
        '
        'labPuerto2
        '
        Me.labPuerto2.AutoSize = True
        Me.labPuerto2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPuerto2.ForeColor = System.Drawing.Color.Black
        Me.labPuerto2.Location = New System.Drawing.Point(174, 24)
        Me.labPuerto2.Name = "labPuerto2"
        Me.labPuerto2.Size = New System.Drawing.Size(41, 13)
        Me.labPuerto2.TabIndex = 1
        Me.labPuerto2.Text = "Puerto:"
        '
        'GroupBox_GPS1
        '
        Me.GroupBox_GPS1.Controls.Add(Me.labModo1)
        Me.GroupBox_GPS1.Controls.Add(Me.comboGPS1Modo)
        Me.GroupBox_GPS1.Controls.Add(Me.ComboGPS1_PuertoSerie)
        Me.GroupBox_GPS1.Controls.Add(Me.ComboGPS1_Baudios)
        Me.GroupBox_GPS1.Controls.Add(Me.labBaudios1)
        Me.GroupBox_GPS1.Controls.Add(Me.labPuertoSerie1)
        Me.GroupBox_GPS1.Controls.Add(Me.RadioButtonGPS1_Connect_Serial)
        Me.GroupBox_GPS1.Controls.Add(Me.RadioButtonGPS1_Connect_TCPIP)
        Me.GroupBox_GPS1.Controls.Add(Me.txtGPS1_Puerto)
        Me.GroupBox_GPS1.Controls.Add(Me.labIP1)
        Me.GroupBox_GPS1.Controls.Add(Me.txtGPS1_IP)
        Me.GroupBox_GPS1.Controls.Add(Me.labPuerto1)
        Me.GroupBox_GPS1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_GPS1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox_GPS1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox_GPS1.Name = "GroupBox_GPS1"
        Me.GroupBox_GPS1.Size = New System.Drawing.Size(293, 178)
        Me.GroupBox_GPS1.TabIndex = 0
        Me.GroupBox_GPS1.TabStop = False
        Me.GroupBox_GPS1.Text = "GPS1: "
        '
        'labModo1
        '
        Me.labModo1.AutoSize = True
        Me.labModo1.Location = New System.Drawing.Point(36, 121)
        Me.labModo1.Name = "labModo1"
        Me.labModo1.Size = New System.Drawing.Size(34, 13)
        Me.labModo1.TabIndex = 10
        Me.labModo1.Text = "Modo"
        '
        'comboGPS1Modo
        '
        Me.comboGPS1Modo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboGPS1Modo.FormattingEnabled = True
        Me.comboGPS1Modo.Location = New System.Drawing.Point(39, 137)
        Me.comboGPS1Modo.Name = "comboGPS1Modo"
        Me.comboGPS1Modo.Size = New System.Drawing.Size(127, 21)
        Me.comboGPS1Modo.TabIndex = 11
        '
        'ComboGPS1_PuertoSerie
        '
        Me.ComboGPS1_PuertoSerie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboGPS1_PuertoSerie.Enabled = False
        Me.ComboGPS1_PuertoSerie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboGPS1_PuertoSerie.FormattingEnabled = True
        Me.ComboGPS1_PuertoSerie.Location = New System.Drawing.Point(39, 86)
        Me.ComboGPS1_PuertoSerie.Name = "ComboGPS1_PuertoSerie"
        Me.ComboGPS1_PuertoSerie.Size = New System.Drawing.Size(127, 21)
        Me.ComboGPS1_PuertoSerie.TabIndex = 8
        '
        'ComboGPS1_Baudios
        '
        Me.ComboGPS1_Baudios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboGPS1_Baudios.Enabled = False
        Me.ComboGPS1_Baudios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboGPS1_Baudios.FormattingEnabled = True
        Me.ComboGPS1_Baudios.Location = New System.Drawing.Point(177, 86)
        Me.ComboGPS1_Baudios.Name = "ComboGPS1_Baudios"
        Me.ComboGPS1_Baudios.Size = New System.Drawing.Size(90, 21)
        Me.ComboGPS1_Baudios.TabIndex = 9
        '
        'labBaudios1
        '
        Me.labBaudios1.AutoSize = True
        Me.labBaudios1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labBaudios1.ForeColor = System.Drawing.Color.Black
        Me.labBaudios1.Location = New System.Drawing.Point(174, 70)
        Me.labBaudios1.Name = "labBaudios1"
        Me.labBaudios1.Size = New System.Drawing.Size(48, 13)
        Me.labBaudios1.TabIndex = 6
        Me.labBaudios1.Text = "Baudios:"
        '
        'labPuertoSerie1
        '
        Me.labPuertoSerie1.AutoSize = True
        Me.labPuertoSerie1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPuertoSerie1.ForeColor = System.Drawing.Color.Black
        Me.labPuertoSerie1.Location = New System.Drawing.Point(36, 70)
        Me.labPuertoSerie1.Name = "labPuertoSerie1"
        Me.labPuertoSerie1.Size = New System.Drawing.Size(41, 13)
        Me.labPuertoSerie1.TabIndex = 5
        Me.labPuertoSerie1.Text = "Puerto:"
        '
        'RadioButtonGPS1_Connect_Serial
        '
        Me.RadioButtonGPS1_Connect_Serial.AutoSize = True
        Me.RadioButtonGPS1_Connect_Serial.Location = New System.Drawing.Point(16, 89)
        Me.RadioButtonGPS1_Connect_Serial.Name = "RadioButtonGPS1_Connect_Serial"
        Me.RadioButtonGPS1_Connect_Serial.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonGPS1_Connect_Serial.TabIndex = 7
        Me.RadioButtonGPS1_Connect_Serial.UseVisualStyleBackColor = True
        '
        'RadioButtonGPS1_Connect_TCPIP
        '
        Me.RadioButtonGPS1_Connect_TCPIP.AutoSize = True
        Me.RadioButtonGPS1_Connect_TCPIP.Checked = True
        Me.RadioButtonGPS1_Connect_TCPIP.Location = New System.Drawing.Point(16, 44)
        Me.RadioButtonGPS1_Connect_TCPIP.Name = "RadioButtonGPS1_Connect_TCPIP"
        Me.RadioButtonGPS1_Connect_TCPIP.Size = New System.Drawing.Size(14, 13)
        Me.RadioButtonGPS1_Connect_TCPIP.TabIndex = 2
        Me.RadioButtonGPS1_Connect_TCPIP.TabStop = True
        Me.RadioButtonGPS1_Connect_TCPIP.UseVisualStyleBackColor = True
        '
        'txtGPS1_Puerto
        '
        Me.txtGPS1_Puerto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGPS1_Puerto.Location = New System.Drawing.Point(177, 40)
        Me.txtGPS1_Puerto.Name = "txtGPS1_Puerto"
        Me.txtGPS1_Puerto.Size = New System.Drawing.Size(90, 20)
        Me.txtGPS1_Puerto.TabIndex = 4
        '
        'labIP1
        '
        Me.labIP1.AutoSize = True
        Me.labIP1.BackColor = System.Drawing.Color.White
        Me.labIP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labIP1.ForeColor = System.Drawing.Color.Black
        Me.labIP1.Location = New System.Drawing.Point(36, 24)
        Me.labIP1.Name = "labIP1"
        Me.labIP1.Size = New System.Drawing.Size(20, 13)
        Me.labIP1.TabIndex = 0
        Me.labIP1.Text = "IP:"
        '
        'txtGPS1_IP
        '
        Me.txtGPS1_IP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGPS1_IP.Location = New System.Drawing.Point(39, 40)
        Me.txtGPS1_IP.Name = "txtGPS1_IP"
        Me.txtGPS1_IP.Size = New System.Drawing.Size(127, 20)
        Me.txtGPS1_IP.TabIndex = 3
        '
        'labPuerto1
        '
        Me.labPuerto1.AutoSize = True
        Me.labPuerto1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPuerto1.ForeColor = System.Drawing.Color.Black
        Me.labPuerto1.Location = New System.Drawing.Point(174, 24)
        Me.labPuerto1.Name = "labPuerto1"
        Me.labPuerto1.Size = New System.Drawing.Size(41, 13)
        Me.labPuerto1.TabIndex = 1
        Me.labPuerto1.Text = "Puerto:"
        '
        'Button_Cancelar
        '
        Me.Button_Cancelar.Location = New System.Drawing.Point(230, 401)
        Me.Button_Cancelar.Name = "Button_Cancelar"
        Me.Button_Cancelar.Size = New System.Drawing.Size(75, 23)
        Me.Button_Cancelar.TabIndex = 3
        Me.Button_Cancelar.Text = "Cancelar"
        Me.Button_Cancelar.UseVisualStyleBackColor = True
        '
        'Button_Aceptar
        '
        Me.Button_Aceptar.Location = New System.Drawing.Point(145, 402)
        Me.Button_Aceptar.Name = "Button_Aceptar"
        Me.Button_Aceptar.Size = New System.Drawing.Size(79, 22)
        Me.Button_Aceptar.TabIndex = 2
        Me.Button_Aceptar.Text = "Aceptar"
        Me.Button_Aceptar.UseVisualStyleBackColor = True
        '
        'Form_configComunicaciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(318, 436)
        Me.Controls.Add(Me.Button_Cancelar)
        Me.Controls.Add(Me.Button_Aceptar)
        Me.Controls.Add(Me.GroupBox17)
        Me.Controls.Add(Me.GroupBox_GPS1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_configComunicaciones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "    Comunicaciones"
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox_GPS1.ResumeLayout(False)
        Me.GroupBox_GPS1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboGPS2_PuertoSerie As System.Windows.Forms.ComboBox
    Friend WithEvents ComboGPS2_Baudios As System.Windows.Forms.ComboBox
    Friend WithEvents labBaudios2 As System.Windows.Forms.Label
    Friend WithEvents labPuertoSerie2 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonGPS2_Connect_Serial As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonGPS2_Connect_TCPIP As System.Windows.Forms.RadioButton
    Friend WithEvents txtGPS2_Puerto As System.Windows.Forms.TextBox
    Friend WithEvents labIP2 As System.Windows.Forms.Label
    Friend WithEvents txtGPS2_IP As System.Windows.Forms.TextBox
    Friend WithEvents labPuerto2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_GPS1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboGPS1_PuertoSerie As System.Windows.Forms.ComboBox
    Friend WithEvents ComboGPS1_Baudios As System.Windows.Forms.ComboBox
    Friend WithEvents labBaudios1 As System.Windows.Forms.Label
    Friend WithEvents labPuertoSerie1 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonGPS1_Connect_Serial As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonGPS1_Connect_TCPIP As System.Windows.Forms.RadioButton
    Friend WithEvents txtGPS1_Puerto As System.Windows.Forms.TextBox
    Friend WithEvents labIP1 As System.Windows.Forms.Label
    Friend WithEvents txtGPS1_IP As System.Windows.Forms.TextBox
    Friend WithEvents labPuerto1 As System.Windows.Forms.Label
    Friend WithEvents Button_Cancelar As System.Windows.Forms.Button
    Friend WithEvents Button_Aceptar As System.Windows.Forms.Button
    Friend WithEvents labModo2 As System.Windows.Forms.Label
    Friend WithEvents comboGPS2Modo As System.Windows.Forms.ComboBox
    Friend WithEvents labModo1 As System.Windows.Forms.Label
    Friend WithEvents comboGPS1Modo As System.Windows.Forms.ComboBox
End Class
