<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_configReplanteo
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
        Me.grup1 = New System.Windows.Forms.GroupBox()
        Me.colReplanteoLineaTracking = New System.Windows.Forms.Button()
        Me.opcionReplanteopunto = New System.Windows.Forms.RadioButton()
        Me.CheckverLineaReplanteo = New System.Windows.Forms.CheckBox()
        Me.opcionReplanteoaspa = New System.Windows.Forms.RadioButton()
        Me.opcionReplanteocruz = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.colReplanteoNP = New System.Windows.Forms.Button()
        Me.colReplanteoCota = New System.Windows.Forms.Button()
        Me.CheckverNPReplanteo = New System.Windows.Forms.CheckBox()
        Me.CheckvercotaReplanteo = New System.Windows.Forms.CheckBox()
        Me.labVertextoGPS = New System.Windows.Forms.Label()
        Me.Button_Cancelar = New System.Windows.Forms.Button()
        Me.Button_Aceptar = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.grup2 = New System.Windows.Forms.GroupBox()
        Me.checkReplanFondo = New System.Windows.Forms.CheckBox()
        Me.checkReplanGPS = New System.Windows.Forms.CheckBox()
        Me.grup4 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtReplanTolerancia = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.checkVerCirculoTolerancia = New System.Windows.Forms.CheckBox()
        Me.grup3 = New System.Windows.Forms.GroupBox()
        Me.checkVerDistanciaAcimut = New System.Windows.Forms.CheckBox()
        Me.checkVerDiferenciales = New System.Windows.Forms.CheckBox()
        Me.grup1.SuspendLayout()
        Me.grup2.SuspendLayout()
        Me.grup4.SuspendLayout()
        Me.grup3.SuspendLayout()
        Me.SuspendLayout()
        '
        'grup1
        '
        Me.grup1.Controls.Add(Me.colReplanteoLineaTracking)
        Me.grup1.Controls.Add(Me.opcionReplanteopunto)
        Me.grup1.Controls.Add(Me.CheckverLineaReplanteo)
        Me.grup1.Controls.Add(Me.opcionReplanteoaspa)
        Me.grup1.Controls.Add(Me.opcionReplanteocruz)
        Me.grup1.Controls.Add(Me.Label9)
        Me.grup1.Controls.Add(Me.colReplanteoNP)
        Me.grup1.Controls.Add(Me.colReplanteoCota)
        Me.grup1.Controls.Add(Me.CheckverNPReplanteo)
        Me.grup1.Controls.Add(Me.CheckvercotaReplanteo)
        Me.grup1.Controls.Add(Me.labVertextoGPS)
        Me.grup1.Location = New System.Drawing.Point(12, 12)
        Me.grup1.Name = "grup1"
        Me.grup1.Size = New System.Drawing.Size(410, 99)
        Me.grup1.TabIndex = 1
        Me.grup1.TabStop = False
        Me.grup1.Text = "Visualización Punto :"
        '
        'colReplanteoLineaTracking
        '
        Me.colReplanteoLineaTracking.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colReplanteoLineaTracking.Location = New System.Drawing.Point(335, 72)
        Me.colReplanteoLineaTracking.Margin = New System.Windows.Forms.Padding(4)
        Me.colReplanteoLineaTracking.Name = "colReplanteoLineaTracking"
        Me.colReplanteoLineaTracking.Size = New System.Drawing.Size(47, 12)
        Me.colReplanteoLineaTracking.TabIndex = 10
        Me.colReplanteoLineaTracking.UseVisualStyleBackColor = True
        '
        'opcionReplanteopunto
        '
        Me.opcionReplanteopunto.AutoSize = True
        Me.opcionReplanteopunto.Checked = True
        Me.opcionReplanteopunto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opcionReplanteopunto.Location = New System.Drawing.Point(54, 24)
        Me.opcionReplanteopunto.Name = "opcionReplanteopunto"
        Me.opcionReplanteopunto.Size = New System.Drawing.Size(74, 17)
        Me.opcionReplanteopunto.TabIndex = 1
        Me.opcionReplanteopunto.TabStop = True
        Me.opcionReplanteopunto.Text = " Punto ( · )"
        Me.opcionReplanteopunto.UseVisualStyleBackColor = True
        '
        'CheckverLineaReplanteo
        '
        Me.CheckverLineaReplanteo.AutoSize = True
        Me.CheckverLineaReplanteo.ForeColor = System.Drawing.Color.Black
        Me.CheckverLineaReplanteo.Location = New System.Drawing.Point(238, 71)
        Me.CheckverLineaReplanteo.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckverLineaReplanteo.Name = "CheckverLineaReplanteo"
        Me.CheckverLineaReplanteo.Size = New System.Drawing.Size(91, 17)
        Me.CheckverLineaReplanteo.TabIndex = 9
        Me.CheckverLineaReplanteo.Text = "línea tracking"
        Me.CheckverLineaReplanteo.UseVisualStyleBackColor = True
        '
        'opcionReplanteoaspa
        '
        Me.opcionReplanteoaspa.AutoSize = True
        Me.opcionReplanteoaspa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opcionReplanteoaspa.Location = New System.Drawing.Point(54, 70)
        Me.opcionReplanteoaspa.Name = "opcionReplanteoaspa"
        Me.opcionReplanteoaspa.Size = New System.Drawing.Size(69, 17)
        Me.opcionReplanteoaspa.TabIndex = 3
        Me.opcionReplanteoaspa.Text = "Aspa ( x )"
        Me.opcionReplanteoaspa.UseVisualStyleBackColor = True
        '
        'opcionReplanteocruz
        '
        Me.opcionReplanteocruz.AutoSize = True
        Me.opcionReplanteocruz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opcionReplanteocruz.Location = New System.Drawing.Point(54, 47)
        Me.opcionReplanteocruz.Name = "opcionReplanteocruz"
        Me.opcionReplanteocruz.Size = New System.Drawing.Size(67, 17)
        Me.opcionReplanteocruz.TabIndex = 2
        Me.opcionReplanteocruz.Text = "Cruz ( + )"
        Me.opcionReplanteocruz.UseVisualStyleBackColor = True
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
        'colReplanteoNP
        '
        Me.colReplanteoNP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colReplanteoNP.Location = New System.Drawing.Point(335, 49)
        Me.colReplanteoNP.Margin = New System.Windows.Forms.Padding(4)
        Me.colReplanteoNP.Name = "colReplanteoNP"
        Me.colReplanteoNP.Size = New System.Drawing.Size(47, 12)
        Me.colReplanteoNP.TabIndex = 8
        Me.colReplanteoNP.UseVisualStyleBackColor = True
        '
        'colReplanteoCota
        '
        Me.colReplanteoCota.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colReplanteoCota.Location = New System.Drawing.Point(335, 24)
        Me.colReplanteoCota.Margin = New System.Windows.Forms.Padding(4)
        Me.colReplanteoCota.Name = "colReplanteoCota"
        Me.colReplanteoCota.Size = New System.Drawing.Size(47, 12)
        Me.colReplanteoCota.TabIndex = 6
        Me.colReplanteoCota.UseVisualStyleBackColor = True
        '
        'CheckverNPReplanteo
        '
        Me.CheckverNPReplanteo.AutoSize = True
        Me.CheckverNPReplanteo.ForeColor = System.Drawing.Color.Black
        Me.CheckverNPReplanteo.Location = New System.Drawing.Point(238, 48)
        Me.CheckverNPReplanteo.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckverNPReplanteo.Name = "CheckverNPReplanteo"
        Me.CheckverNPReplanteo.Size = New System.Drawing.Size(67, 17)
        Me.CheckverNPReplanteo.TabIndex = 7
        Me.CheckverNPReplanteo.Text = "texto NP"
        Me.CheckverNPReplanteo.UseVisualStyleBackColor = True
        '
        'CheckvercotaReplanteo
        '
        Me.CheckvercotaReplanteo.AutoSize = True
        Me.CheckvercotaReplanteo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckvercotaReplanteo.ForeColor = System.Drawing.Color.Black
        Me.CheckvercotaReplanteo.Location = New System.Drawing.Point(238, 25)
        Me.CheckvercotaReplanteo.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckvercotaReplanteo.Name = "CheckvercotaReplanteo"
        Me.CheckvercotaReplanteo.Size = New System.Drawing.Size(74, 17)
        Me.CheckvercotaReplanteo.TabIndex = 5
        Me.CheckvercotaReplanteo.Text = "texto Cota"
        Me.CheckvercotaReplanteo.UseVisualStyleBackColor = True
        '
        'labVertextoGPS
        '
        Me.labVertextoGPS.AutoSize = True
        Me.labVertextoGPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labVertextoGPS.Location = New System.Drawing.Point(198, 24)
        Me.labVertextoGPS.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.labVertextoGPS.Name = "labVertextoGPS"
        Me.labVertextoGPS.Size = New System.Drawing.Size(29, 13)
        Me.labVertextoGPS.TabIndex = 4
        Me.labVertextoGPS.Text = "Ver :"
        '
        'Button_Cancelar
        '
        Me.Button_Cancelar.Location = New System.Drawing.Point(347, 292)
        Me.Button_Cancelar.Name = "Button_Cancelar"
        Me.Button_Cancelar.Size = New System.Drawing.Size(75, 23)
        Me.Button_Cancelar.TabIndex = 8
        Me.Button_Cancelar.Text = "Cancelar"
        Me.Button_Cancelar.UseVisualStyleBackColor = True
        '
        'Button_Aceptar
        '
        Me.Button_Aceptar.Location = New System.Drawing.Point(262, 293)
        Me.Button_Aceptar.Name = "Button_Aceptar"
        Me.Button_Aceptar.Size = New System.Drawing.Size(79, 22)
        Me.Button_Aceptar.TabIndex = 7
        Me.Button_Aceptar.Text = "Aceptar"
        Me.Button_Aceptar.UseVisualStyleBackColor = True
        '
        'grup2
        '
        Me.grup2.Controls.Add(Me.checkReplanFondo)
        Me.grup2.Controls.Add(Me.checkReplanGPS)
        Me.grup2.Location = New System.Drawing.Point(12, 117)
        Me.grup2.Name = "grup2"
        Me.grup2.Size = New System.Drawing.Size(410, 52)
        Me.grup2.TabIndex = 9
        Me.grup2.TabStop = False
        Me.grup2.Text = "Replantear : "
        '
        'checkReplanFondo
        '
        Me.checkReplanFondo.AutoSize = True
        Me.checkReplanFondo.Location = New System.Drawing.Point(238, 26)
        Me.checkReplanFondo.Name = "checkReplanFondo"
        Me.checkReplanFondo.Size = New System.Drawing.Size(126, 17)
        Me.checkReplanFondo.TabIndex = 1
        Me.checkReplanFondo.Text = "entidades fondo DXF"
        Me.checkReplanFondo.UseVisualStyleBackColor = True
        '
        'checkReplanGPS
        '
        Me.checkReplanGPS.AutoSize = True
        Me.checkReplanGPS.Location = New System.Drawing.Point(54, 26)
        Me.checkReplanGPS.Name = "checkReplanGPS"
        Me.checkReplanGPS.Size = New System.Drawing.Size(83, 17)
        Me.checkReplanGPS.TabIndex = 0
        Me.checkReplanGPS.Text = "puntos GPS"
        Me.checkReplanGPS.UseVisualStyleBackColor = True
        '
        'grup4
        '
        Me.grup4.Controls.Add(Me.checkVerCirculoTolerancia)
        Me.grup4.Controls.Add(Me.Label2)
        Me.grup4.Controls.Add(Me.txtReplanTolerancia)
        Me.grup4.Controls.Add(Me.Label1)
        Me.grup4.Location = New System.Drawing.Point(12, 234)
        Me.grup4.Name = "grup4"
        Me.grup4.Size = New System.Drawing.Size(410, 52)
        Me.grup4.TabIndex = 10
        Me.grup4.TabStop = False
        Me.grup4.Text = "Tolerancias :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(182, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "m"
        '
        'txtReplanTolerancia
        '
        Me.txtReplanTolerancia.Location = New System.Drawing.Point(135, 24)
        Me.txtReplanTolerancia.MaxLength = 6
        Me.txtReplanTolerancia.Name = "txtReplanTolerancia"
        Me.txtReplanTolerancia.Size = New System.Drawing.Size(41, 20)
        Me.txtReplanTolerancia.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tolerancia Replanteo :"
        '
        'checkVerCirculoTolerancia
        '
        Me.checkVerCirculoTolerancia.AutoSize = True
        Me.checkVerCirculoTolerancia.Location = New System.Drawing.Point(238, 23)
        Me.checkVerCirculoTolerancia.Name = "checkVerCirculoTolerancia"
        Me.checkVerCirculoTolerancia.Size = New System.Drawing.Size(126, 17)
        Me.checkVerCirculoTolerancia.TabIndex = 3
        Me.checkVerCirculoTolerancia.Text = "ver círculo tolerancia"
        Me.checkVerCirculoTolerancia.UseVisualStyleBackColor = True
        '
        'grup3
        '
        Me.grup3.Controls.Add(Me.checkVerDistanciaAcimut)
        Me.grup3.Controls.Add(Me.checkVerDiferenciales)
        Me.grup3.Location = New System.Drawing.Point(11, 176)
        Me.grup3.Name = "grup3"
        Me.grup3.Size = New System.Drawing.Size(410, 52)
        Me.grup3.TabIndex = 11
        Me.grup3.TabStop = False
        Me.grup3.Text = "Ver datos : "
        '
        'checkVerDistanciaAcimut
        '
        Me.checkVerDistanciaAcimut.AutoSize = True
        Me.checkVerDistanciaAcimut.Location = New System.Drawing.Point(238, 26)
        Me.checkVerDistanciaAcimut.Name = "checkVerDistanciaAcimut"
        Me.checkVerDistanciaAcimut.Size = New System.Drawing.Size(128, 17)
        Me.checkVerDistanciaAcimut.TabIndex = 1
        Me.checkVerDistanciaAcimut.Text = "ver distancia y acimut"
        Me.checkVerDistanciaAcimut.UseVisualStyleBackColor = True
        '
        'checkVerDiferenciales
        '
        Me.checkVerDiferenciales.AutoSize = True
        Me.checkVerDiferenciales.Location = New System.Drawing.Point(54, 26)
        Me.checkVerDiferenciales.Name = "checkVerDiferenciales"
        Me.checkVerDiferenciales.Size = New System.Drawing.Size(103, 17)
        Me.checkVerDiferenciales.TabIndex = 0
        Me.checkVerDiferenciales.Text = "ver diferenciales"
        Me.checkVerDiferenciales.UseVisualStyleBackColor = True
        '
        'Form_configReplanteo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(433, 326)
        Me.Controls.Add(Me.grup3)
        Me.Controls.Add(Me.grup4)
        Me.Controls.Add(Me.grup2)
        Me.Controls.Add(Me.Button_Cancelar)
        Me.Controls.Add(Me.Button_Aceptar)
        Me.Controls.Add(Me.grup1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_configReplanteo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "   Replanteo"
        Me.grup1.ResumeLayout(False)
        Me.grup1.PerformLayout()
        Me.grup2.ResumeLayout(False)
        Me.grup2.PerformLayout()
        Me.grup4.ResumeLayout(False)
        Me.grup4.PerformLayout()
        Me.grup3.ResumeLayout(False)
        Me.grup3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grup1 As System.Windows.Forms.GroupBox
    Friend WithEvents opcionReplanteopunto As System.Windows.Forms.RadioButton
    Friend WithEvents opcionReplanteoaspa As System.Windows.Forms.RadioButton
    Friend WithEvents opcionReplanteocruz As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents colReplanteoNP As System.Windows.Forms.Button
    Friend WithEvents colReplanteoCota As System.Windows.Forms.Button
    Friend WithEvents CheckverNPReplanteo As System.Windows.Forms.CheckBox
    Friend WithEvents CheckvercotaReplanteo As System.Windows.Forms.CheckBox
    Friend WithEvents labVertextoGPS As System.Windows.Forms.Label
    Friend WithEvents Button_Cancelar As System.Windows.Forms.Button
    Friend WithEvents Button_Aceptar As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents grup2 As System.Windows.Forms.GroupBox
    Friend WithEvents checkReplanFondo As System.Windows.Forms.CheckBox
    Friend WithEvents checkReplanGPS As System.Windows.Forms.CheckBox
    Friend WithEvents colReplanteoLineaTracking As System.Windows.Forms.Button
    Friend WithEvents CheckverLineaReplanteo As System.Windows.Forms.CheckBox
    Friend WithEvents grup4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtReplanTolerancia As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents checkVerCirculoTolerancia As System.Windows.Forms.CheckBox
    Friend WithEvents grup3 As System.Windows.Forms.GroupBox
    Friend WithEvents checkVerDistanciaAcimut As System.Windows.Forms.CheckBox
    Friend WithEvents checkVerDiferenciales As System.Windows.Forms.CheckBox
End Class
