<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_configBloque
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
        Me.CheckActivarBloqueGPS = New System.Windows.Forms.CheckBox()
        Me.grup1 = New System.Windows.Forms.GroupBox()
        Me.opcionGPSpunto = New System.Windows.Forms.RadioButton()
        Me.opcionGPSaspa = New System.Windows.Forms.RadioButton()
        Me.opcionGPScruz = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.colGPSData = New System.Windows.Forms.Button()
        Me.CheckverDataGPS = New System.Windows.Forms.CheckBox()
        Me.colGPSNP = New System.Windows.Forms.Button()
        Me.colGPSCota = New System.Windows.Forms.Button()
        Me.CheckverNPGPS = New System.Windows.Forms.CheckBox()
        Me.CheckvercotaGPS = New System.Windows.Forms.CheckBox()
        Me.labVertextoGPS = New System.Windows.Forms.Label()
        Me.grup4 = New System.Windows.Forms.GroupBox()
        Me.NumericGrosorlineaBloque = New System.Windows.Forms.NumericUpDown()
        Me.lab6 = New System.Windows.Forms.Label()
        Me.colGPSbloque = New System.Windows.Forms.Button()
        Me.lab5 = New System.Windows.Forms.Label()
        Me.comboArea = New System.Windows.Forms.ComboBox()
        Me.lab4 = New System.Windows.Forms.Label()
        Me.grup3 = New System.Windows.Forms.GroupBox()
        Me.txtOrientagrados = New System.Windows.Forms.TextBox()
        Me.lab3 = New System.Windows.Forms.Label()
        Me.comboOrientacion = New System.Windows.Forms.ComboBox()
        Me.lab2 = New System.Windows.Forms.Label()
        Me.grup2 = New System.Windows.Forms.GroupBox()
        Me.txtRadio = New System.Windows.Forms.TextBox()
        Me.lab8 = New System.Windows.Forms.Label()
        Me.opcionCilindro = New System.Windows.Forms.RadioButton()
        Me.opcionBloque = New System.Windows.Forms.RadioButton()
        Me.lab7 = New System.Windows.Forms.Label()
        Me.txtAncho = New System.Windows.Forms.TextBox()
        Me.txtLargo = New System.Windows.Forms.TextBox()
        Me.lab1 = New System.Windows.Forms.Label()
        Me.Button_Cancelar = New System.Windows.Forms.Button()
        Me.Button_Aceptar = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.grup1.SuspendLayout()
        Me.grup4.SuspendLayout()
        CType(Me.NumericGrosorlineaBloque, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grup3.SuspendLayout()
        Me.grup2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckActivarBloqueGPS
        '
        Me.CheckActivarBloqueGPS.AutoSize = True
        Me.CheckActivarBloqueGPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckActivarBloqueGPS.ForeColor = System.Drawing.Color.Black
        Me.CheckActivarBloqueGPS.Location = New System.Drawing.Point(13, 141)
        Me.CheckActivarBloqueGPS.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckActivarBloqueGPS.Name = "CheckActivarBloqueGPS"
        Me.CheckActivarBloqueGPS.Size = New System.Drawing.Size(95, 17)
        Me.CheckActivarBloqueGPS.TabIndex = 1
        Me.CheckActivarBloqueGPS.Text = "Activar Bloque"
        Me.CheckActivarBloqueGPS.UseVisualStyleBackColor = True
        '
        'grup1
        '
        Me.grup1.Controls.Add(Me.opcionGPSpunto)
        Me.grup1.Controls.Add(Me.opcionGPSaspa)
        Me.grup1.Controls.Add(Me.opcionGPScruz)
        Me.grup1.Controls.Add(Me.Label9)
        Me.grup1.Controls.Add(Me.colGPSData)
        Me.grup1.Controls.Add(Me.CheckverDataGPS)
        Me.grup1.Controls.Add(Me.colGPSNP)
        Me.grup1.Controls.Add(Me.colGPSCota)
        Me.grup1.Controls.Add(Me.CheckverNPGPS)
        Me.grup1.Controls.Add(Me.CheckvercotaGPS)
        Me.grup1.Controls.Add(Me.labVertextoGPS)
        Me.grup1.Location = New System.Drawing.Point(12, 12)
        Me.grup1.Name = "grup1"
        Me.grup1.Size = New System.Drawing.Size(410, 104)
        Me.grup1.TabIndex = 0
        Me.grup1.TabStop = False
        Me.grup1.Text = "Visualización Punto :"
        '
        'opcionGPSpunto
        '
        Me.opcionGPSpunto.AutoSize = True
        Me.opcionGPSpunto.Checked = True
        Me.opcionGPSpunto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opcionGPSpunto.Location = New System.Drawing.Point(54, 24)
        Me.opcionGPSpunto.Name = "opcionGPSpunto"
        Me.opcionGPSpunto.Size = New System.Drawing.Size(74, 17)
        Me.opcionGPSpunto.TabIndex = 1
        Me.opcionGPSpunto.TabStop = True
        Me.opcionGPSpunto.Text = " Punto ( · )"
        Me.opcionGPSpunto.UseVisualStyleBackColor = True
        '
        'opcionGPSaspa
        '
        Me.opcionGPSaspa.AutoSize = True
        Me.opcionGPSaspa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opcionGPSaspa.Location = New System.Drawing.Point(54, 70)
        Me.opcionGPSaspa.Name = "opcionGPSaspa"
        Me.opcionGPSaspa.Size = New System.Drawing.Size(69, 17)
        Me.opcionGPSaspa.TabIndex = 3
        Me.opcionGPSaspa.Text = "Aspa ( x )"
        Me.opcionGPSaspa.UseVisualStyleBackColor = True
        '
        'opcionGPScruz
        '
        Me.opcionGPScruz.AutoSize = True
        Me.opcionGPScruz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opcionGPScruz.Location = New System.Drawing.Point(54, 47)
        Me.opcionGPScruz.Name = "opcionGPScruz"
        Me.opcionGPScruz.Size = New System.Drawing.Size(67, 17)
        Me.opcionGPScruz.TabIndex = 2
        Me.opcionGPScruz.Text = "Cruz ( + )"
        Me.opcionGPScruz.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(14, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(34, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Tipo :"
        '
        'colGPSData
        '
        Me.colGPSData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colGPSData.Location = New System.Drawing.Point(326, 71)
        Me.colGPSData.Margin = New System.Windows.Forms.Padding(4)
        Me.colGPSData.Name = "colGPSData"
        Me.colGPSData.Size = New System.Drawing.Size(47, 12)
        Me.colGPSData.TabIndex = 10
        Me.colGPSData.UseVisualStyleBackColor = True
        '
        'CheckverDataGPS
        '
        Me.CheckverDataGPS.AutoSize = True
        Me.CheckverDataGPS.ForeColor = System.Drawing.Color.Black
        Me.CheckverDataGPS.Location = New System.Drawing.Point(254, 69)
        Me.CheckverDataGPS.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckverDataGPS.Name = "CheckverDataGPS"
        Me.CheckverDataGPS.Size = New System.Drawing.Size(68, 17)
        Me.CheckverDataGPS.TabIndex = 9
        Me.CheckverDataGPS.Text = "Dia/hora"
        Me.CheckverDataGPS.UseVisualStyleBackColor = True
        '
        'colGPSNP
        '
        Me.colGPSNP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colGPSNP.Location = New System.Drawing.Point(326, 47)
        Me.colGPSNP.Margin = New System.Windows.Forms.Padding(4)
        Me.colGPSNP.Name = "colGPSNP"
        Me.colGPSNP.Size = New System.Drawing.Size(47, 12)
        Me.colGPSNP.TabIndex = 8
        Me.colGPSNP.UseVisualStyleBackColor = True
        '
        'colGPSCota
        '
        Me.colGPSCota.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colGPSCota.Location = New System.Drawing.Point(326, 24)
        Me.colGPSCota.Margin = New System.Windows.Forms.Padding(4)
        Me.colGPSCota.Name = "colGPSCota"
        Me.colGPSCota.Size = New System.Drawing.Size(47, 12)
        Me.colGPSCota.TabIndex = 6
        Me.colGPSCota.UseVisualStyleBackColor = True
        '
        'CheckverNPGPS
        '
        Me.CheckverNPGPS.AutoSize = True
        Me.CheckverNPGPS.ForeColor = System.Drawing.Color.Black
        Me.CheckverNPGPS.Location = New System.Drawing.Point(254, 46)
        Me.CheckverNPGPS.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckverNPGPS.Name = "CheckverNPGPS"
        Me.CheckverNPGPS.Size = New System.Drawing.Size(41, 17)
        Me.CheckverNPGPS.TabIndex = 7
        Me.CheckverNPGPS.Text = "NP"
        Me.CheckverNPGPS.UseVisualStyleBackColor = True
        '
        'CheckvercotaGPS
        '
        Me.CheckvercotaGPS.AutoSize = True
        Me.CheckvercotaGPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckvercotaGPS.ForeColor = System.Drawing.Color.Black
        Me.CheckvercotaGPS.Location = New System.Drawing.Point(254, 23)
        Me.CheckvercotaGPS.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckvercotaGPS.Name = "CheckvercotaGPS"
        Me.CheckvercotaGPS.Size = New System.Drawing.Size(48, 17)
        Me.CheckvercotaGPS.TabIndex = 5
        Me.CheckvercotaGPS.Text = "Cota"
        Me.CheckvercotaGPS.UseVisualStyleBackColor = True
        '
        'labVertextoGPS
        '
        Me.labVertextoGPS.AutoSize = True
        Me.labVertextoGPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labVertextoGPS.Location = New System.Drawing.Point(188, 23)
        Me.labVertextoGPS.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labVertextoGPS.Name = "labVertextoGPS"
        Me.labVertextoGPS.Size = New System.Drawing.Size(55, 13)
        Me.labVertextoGPS.TabIndex = 4
        Me.labVertextoGPS.Text = "Ver texto :"
        '
        'grup4
        '
        Me.grup4.Controls.Add(Me.NumericGrosorlineaBloque)
        Me.grup4.Controls.Add(Me.lab6)
        Me.grup4.Controls.Add(Me.colGPSbloque)
        Me.grup4.Controls.Add(Me.lab5)
        Me.grup4.Controls.Add(Me.comboArea)
        Me.grup4.Controls.Add(Me.lab4)
        Me.grup4.Location = New System.Drawing.Point(11, 317)
        Me.grup4.Name = "grup4"
        Me.grup4.Size = New System.Drawing.Size(410, 84)
        Me.grup4.TabIndex = 4
        Me.grup4.TabStop = False
        Me.grup4.Text = "Estilo :"
        '
        'NumericGrosorlineaBloque
        '
        Me.NumericGrosorlineaBloque.BackColor = System.Drawing.Color.White
        Me.NumericGrosorlineaBloque.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericGrosorlineaBloque.ForeColor = System.Drawing.Color.Black
        Me.NumericGrosorlineaBloque.Location = New System.Drawing.Point(336, 26)
        Me.NumericGrosorlineaBloque.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericGrosorlineaBloque.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericGrosorlineaBloque.Name = "NumericGrosorlineaBloque"
        Me.NumericGrosorlineaBloque.ReadOnly = True
        Me.NumericGrosorlineaBloque.Size = New System.Drawing.Size(47, 20)
        Me.NumericGrosorlineaBloque.TabIndex = 5
        Me.NumericGrosorlineaBloque.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericGrosorlineaBloque.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lab6
        '
        Me.lab6.AutoSize = True
        Me.lab6.Location = New System.Drawing.Point(246, 28)
        Me.lab6.Name = "lab6"
        Me.lab6.Size = New System.Drawing.Size(84, 13)
        Me.lab6.TabIndex = 4
        Me.lab6.Text = "Anchura Línea :"
        '
        'colGPSbloque
        '
        Me.colGPSbloque.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colGPSbloque.Location = New System.Drawing.Point(68, 53)
        Me.colGPSbloque.Margin = New System.Windows.Forms.Padding(4)
        Me.colGPSbloque.Name = "colGPSbloque"
        Me.colGPSbloque.Size = New System.Drawing.Size(47, 12)
        Me.colGPSbloque.TabIndex = 3
        Me.colGPSbloque.UseVisualStyleBackColor = True
        '
        'lab5
        '
        Me.lab5.AutoSize = True
        Me.lab5.Location = New System.Drawing.Point(21, 51)
        Me.lab5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lab5.Name = "lab5"
        Me.lab5.Size = New System.Drawing.Size(37, 13)
        Me.lab5.TabIndex = 2
        Me.lab5.Text = "Color :"
        '
        'comboArea
        '
        Me.comboArea.FormattingEnabled = True
        Me.comboArea.Items.AddRange(New Object() {"Contorno", "Relleno"})
        Me.comboArea.Location = New System.Drawing.Point(68, 25)
        Me.comboArea.Name = "comboArea"
        Me.comboArea.Size = New System.Drawing.Size(131, 21)
        Me.comboArea.TabIndex = 1
        '
        'lab4
        '
        Me.lab4.AutoSize = True
        Me.lab4.Location = New System.Drawing.Point(21, 28)
        Me.lab4.Name = "lab4"
        Me.lab4.Size = New System.Drawing.Size(35, 13)
        Me.lab4.TabIndex = 0
        Me.lab4.Text = "Area :"
        '
        'grup3
        '
        Me.grup3.Controls.Add(Me.txtOrientagrados)
        Me.grup3.Controls.Add(Me.lab3)
        Me.grup3.Controls.Add(Me.comboOrientacion)
        Me.grup3.Controls.Add(Me.lab2)
        Me.grup3.Location = New System.Drawing.Point(10, 250)
        Me.grup3.Name = "grup3"
        Me.grup3.Size = New System.Drawing.Size(410, 61)
        Me.grup3.TabIndex = 3
        Me.grup3.TabStop = False
        Me.grup3.Text = "Orientación :"
        '
        'txtOrientagrados
        '
        Me.txtOrientagrados.Location = New System.Drawing.Point(326, 26)
        Me.txtOrientagrados.Name = "txtOrientagrados"
        Me.txtOrientagrados.Size = New System.Drawing.Size(56, 20)
        Me.txtOrientagrados.TabIndex = 3
        Me.txtOrientagrados.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab3
        '
        Me.lab3.AutoSize = True
        Me.lab3.Location = New System.Drawing.Point(253, 29)
        Me.lab3.Name = "lab3"
        Me.lab3.Size = New System.Drawing.Size(56, 13)
        Me.lab3.TabIndex = 2
        Me.lab3.Text = "Ángulo (º):"
        '
        'comboOrientacion
        '
        Me.comboOrientacion.FormattingEnabled = True
        Me.comboOrientacion.Items.AddRange(New Object() {"Horizontal", "Girado", "GPS"})
        Me.comboOrientacion.Location = New System.Drawing.Point(94, 26)
        Me.comboOrientacion.Name = "comboOrientacion"
        Me.comboOrientacion.Size = New System.Drawing.Size(131, 21)
        Me.comboOrientacion.TabIndex = 1
        '
        'lab2
        '
        Me.lab2.AutoSize = True
        Me.lab2.Location = New System.Drawing.Point(21, 26)
        Me.lab2.Name = "lab2"
        Me.lab2.Size = New System.Drawing.Size(67, 13)
        Me.lab2.TabIndex = 0
        Me.lab2.Text = "Orientación :"
        '
        'grup2
        '
        Me.grup2.Controls.Add(Me.txtRadio)
        Me.grup2.Controls.Add(Me.lab8)
        Me.grup2.Controls.Add(Me.opcionCilindro)
        Me.grup2.Controls.Add(Me.opcionBloque)
        Me.grup2.Controls.Add(Me.lab7)
        Me.grup2.Controls.Add(Me.txtAncho)
        Me.grup2.Controls.Add(Me.txtLargo)
        Me.grup2.Controls.Add(Me.lab1)
        Me.grup2.Location = New System.Drawing.Point(10, 165)
        Me.grup2.Name = "grup2"
        Me.grup2.Size = New System.Drawing.Size(410, 79)
        Me.grup2.TabIndex = 2
        Me.grup2.TabStop = False
        Me.grup2.Text = "Dimensiones :"
        '
        'txtRadio
        '
        Me.txtRadio.Location = New System.Drawing.Point(241, 48)
        Me.txtRadio.Name = "txtRadio"
        Me.txtRadio.Size = New System.Drawing.Size(56, 20)
        Me.txtRadio.TabIndex = 7
        Me.txtRadio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab8
        '
        Me.lab8.AutoSize = True
        Me.lab8.Location = New System.Drawing.Point(177, 51)
        Me.lab8.Name = "lab8"
        Me.lab8.Size = New System.Drawing.Size(58, 13)
        Me.lab8.TabIndex = 6
        Me.lab8.Text = "Radio (m) :"
        '
        'opcionCilindro
        '
        Me.opcionCilindro.AutoSize = True
        Me.opcionCilindro.Location = New System.Drawing.Point(29, 49)
        Me.opcionCilindro.Name = "opcionCilindro"
        Me.opcionCilindro.Size = New System.Drawing.Size(59, 17)
        Me.opcionCilindro.TabIndex = 5
        Me.opcionCilindro.Text = "Cilindro"
        Me.opcionCilindro.UseVisualStyleBackColor = True
        '
        'opcionBloque
        '
        Me.opcionBloque.AutoSize = True
        Me.opcionBloque.Checked = True
        Me.opcionBloque.Location = New System.Drawing.Point(30, 24)
        Me.opcionBloque.Name = "opcionBloque"
        Me.opcionBloque.Size = New System.Drawing.Size(58, 17)
        Me.opcionBloque.TabIndex = 4
        Me.opcionBloque.TabStop = True
        Me.opcionBloque.Text = "Bloque"
        Me.opcionBloque.UseVisualStyleBackColor = True
        '
        'lab7
        '
        Me.lab7.AutoSize = True
        Me.lab7.Location = New System.Drawing.Point(302, 26)
        Me.lab7.Name = "lab7"
        Me.lab7.Size = New System.Drawing.Size(12, 13)
        Me.lab7.TabIndex = 2
        Me.lab7.Text = "x"
        '
        'txtAncho
        '
        Me.txtAncho.Location = New System.Drawing.Point(318, 23)
        Me.txtAncho.Name = "txtAncho"
        Me.txtAncho.Size = New System.Drawing.Size(56, 20)
        Me.txtAncho.TabIndex = 3
        Me.txtAncho.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLargo
        '
        Me.txtLargo.Location = New System.Drawing.Point(241, 23)
        Me.txtLargo.Name = "txtLargo"
        Me.txtLargo.Size = New System.Drawing.Size(56, 20)
        Me.txtLargo.TabIndex = 1
        Me.txtLargo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab1
        '
        Me.lab1.AutoSize = True
        Me.lab1.Location = New System.Drawing.Point(119, 26)
        Me.lab1.Name = "lab1"
        Me.lab1.Size = New System.Drawing.Size(116, 13)
        Me.lab1.TabIndex = 0
        Me.lab1.Text = "Largo (m) x Ancho (m) :"
        '
        'Button_Cancelar
        '
        Me.Button_Cancelar.Location = New System.Drawing.Point(346, 407)
        Me.Button_Cancelar.Name = "Button_Cancelar"
        Me.Button_Cancelar.Size = New System.Drawing.Size(75, 23)
        Me.Button_Cancelar.TabIndex = 6
        Me.Button_Cancelar.Text = "Cancelar"
        Me.Button_Cancelar.UseVisualStyleBackColor = True
        '
        'Button_Aceptar
        '
        Me.Button_Aceptar.Location = New System.Drawing.Point(261, 408)
        Me.Button_Aceptar.Name = "Button_Aceptar"
        Me.Button_Aceptar.Size = New System.Drawing.Size(79, 22)
        Me.Button_Aceptar.TabIndex = 5
        Me.Button_Aceptar.Text = "Aceptar"
        Me.Button_Aceptar.UseVisualStyleBackColor = True
        '
        'Form_configBloque
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(433, 443)
        Me.Controls.Add(Me.Button_Cancelar)
        Me.Controls.Add(Me.Button_Aceptar)
        Me.Controls.Add(Me.CheckActivarBloqueGPS)
        Me.Controls.Add(Me.grup1)
        Me.Controls.Add(Me.grup4)
        Me.Controls.Add(Me.grup3)
        Me.Controls.Add(Me.grup2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_configBloque"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "    Bloque"
        Me.grup1.ResumeLayout(False)
        Me.grup1.PerformLayout()
        Me.grup4.ResumeLayout(False)
        Me.grup4.PerformLayout()
        CType(Me.NumericGrosorlineaBloque, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grup3.ResumeLayout(False)
        Me.grup3.PerformLayout()
        Me.grup2.ResumeLayout(False)
        Me.grup2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckActivarBloqueGPS As System.Windows.Forms.CheckBox
    Friend WithEvents grup1 As System.Windows.Forms.GroupBox
    Friend WithEvents opcionGPSpunto As System.Windows.Forms.RadioButton
    Friend WithEvents opcionGPSaspa As System.Windows.Forms.RadioButton
    Friend WithEvents opcionGPScruz As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents colGPSData As System.Windows.Forms.Button
    Friend WithEvents CheckverDataGPS As System.Windows.Forms.CheckBox
    Friend WithEvents colGPSNP As System.Windows.Forms.Button
    Friend WithEvents colGPSCota As System.Windows.Forms.Button
    Friend WithEvents CheckverNPGPS As System.Windows.Forms.CheckBox
    Friend WithEvents CheckvercotaGPS As System.Windows.Forms.CheckBox
    Friend WithEvents labVertextoGPS As System.Windows.Forms.Label
    Friend WithEvents grup4 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericGrosorlineaBloque As System.Windows.Forms.NumericUpDown
    Friend WithEvents lab6 As System.Windows.Forms.Label
    Friend WithEvents colGPSbloque As System.Windows.Forms.Button
    Friend WithEvents lab5 As System.Windows.Forms.Label
    Friend WithEvents comboArea As System.Windows.Forms.ComboBox
    Friend WithEvents lab4 As System.Windows.Forms.Label
    Friend WithEvents grup3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtOrientagrados As System.Windows.Forms.TextBox
    Friend WithEvents lab3 As System.Windows.Forms.Label
    Friend WithEvents comboOrientacion As System.Windows.Forms.ComboBox
    Friend WithEvents lab2 As System.Windows.Forms.Label
    Friend WithEvents grup2 As System.Windows.Forms.GroupBox
    Friend WithEvents lab7 As System.Windows.Forms.Label
    Friend WithEvents txtAncho As System.Windows.Forms.TextBox
    Friend WithEvents txtLargo As System.Windows.Forms.TextBox
    Friend WithEvents lab1 As System.Windows.Forms.Label
    Friend WithEvents Button_Cancelar As System.Windows.Forms.Button
    Friend WithEvents Button_Aceptar As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents txtRadio As System.Windows.Forms.TextBox
    Friend WithEvents lab8 As System.Windows.Forms.Label
    Friend WithEvents opcionCilindro As System.Windows.Forms.RadioButton
    Friend WithEvents opcionBloque As System.Windows.Forms.RadioButton
End Class
