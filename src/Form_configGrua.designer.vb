Partial Class Form_configGrua
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lab28 = New System.Windows.Forms.Label()
        Me.PictureGrua = New System.Windows.Forms.PictureBox()
        Me.grupUbicacionGrua = New System.Windows.Forms.GroupBox()
        Me.lab23 = New System.Windows.Forms.Label()
        Me.lab22 = New System.Windows.Forms.Label()
        Me.Button_CalculaCentro = New System.Windows.Forms.Button()
        Me.lab26 = New System.Windows.Forms.Label()
        Me.lab25 = New System.Windows.Forms.Label()
        Me.lab24 = New System.Windows.Forms.Label()
        Me.txtYpunto3 = New System.Windows.Forms.TextBox()
        Me.txtXpunto3 = New System.Windows.Forms.TextBox()
        Me.txtYpunto2 = New System.Windows.Forms.TextBox()
        Me.txtXpunto2 = New System.Windows.Forms.TextBox()
        Me.txtYpunto1 = New System.Windows.Forms.TextBox()
        Me.txtXpunto1 = New System.Windows.Forms.TextBox()
        Me.Button_Asistente = New System.Windows.Forms.Button()
        Me.txtYcentroGrua = New System.Windows.Forms.TextBox()
        Me.lab21 = New System.Windows.Forms.Label()
        Me.txtXcentroGrua = New System.Windows.Forms.TextBox()
        Me.lab20 = New System.Windows.Forms.Label()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.grupGPS1 = New System.Windows.Forms.GroupBox()
        Me.colGPS1 = New System.Windows.Forms.Button()
        Me.lab16 = New System.Windows.Forms.Label()
        Me.txtDistLateralGPS1 = New System.Windows.Forms.TextBox()
        Me.lab15 = New System.Windows.Forms.Label()
        Me.txtDistFrontalGPS1 = New System.Windows.Forms.TextBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lab14 = New System.Windows.Forms.Label()
        Me.grupGPS2 = New System.Windows.Forms.GroupBox()
        Me.colGPS2 = New System.Windows.Forms.Button()
        Me.lab19 = New System.Windows.Forms.Label()
        Me.txtDistLateralGPS2 = New System.Windows.Forms.TextBox()
        Me.lab18 = New System.Windows.Forms.Label()
        Me.txtDistFrontalGPS2 = New System.Windows.Forms.TextBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lab17 = New System.Windows.Forms.Label()
        Me.grupTracking = New System.Windows.Forms.GroupBox()
        Me.colTracking = New System.Windows.Forms.Button()
        Me.lab13 = New System.Windows.Forms.Label()
        Me.txtDistLateralTracking = New System.Windows.Forms.TextBox()
        Me.lab12 = New System.Windows.Forms.Label()
        Me.txtDistFrontalTracking = New System.Windows.Forms.TextBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lab11 = New System.Windows.Forms.Label()
        Me.grupDimensionesGrua = New System.Windows.Forms.GroupBox()
        Me.txtDistaSegur = New System.Windows.Forms.TextBox()
        Me.lab9 = New System.Windows.Forms.Label()
        Me.txtAnchoGrua = New System.Windows.Forms.TextBox()
        Me.lab10 = New System.Windows.Forms.Label()
        Me.txtLargoGrua = New System.Windows.Forms.TextBox()
        Me.lab8 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.grupVisualizaGrua = New System.Windows.Forms.GroupBox()
        Me.lab3 = New System.Windows.Forms.Label()
        Me.colSeguridad = New System.Windows.Forms.Button()
        Me.lab5 = New System.Windows.Forms.Label()
        Me.numericGrosorLineaSeguridad = New System.Windows.Forms.NumericUpDown()
        Me.lab7 = New System.Windows.Forms.Label()
        Me.lab2 = New System.Windows.Forms.Label()
        Me.colGrua = New System.Windows.Forms.Button()
        Me.lab4 = New System.Windows.Forms.Label()
        Me.numericGrosorLineaGrua = New System.Windows.Forms.NumericUpDown()
        Me.lab6 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.grupModoTrabajo = New System.Windows.Forms.GroupBox()
        Me.comboModalidad = New System.Windows.Forms.ComboBox()
        Me.lab1 = New System.Windows.Forms.Label()
        Me.Button_Cancelar = New System.Windows.Forms.Button()
        Me.Button_Aceptar = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.LabCoordenadas = New System.Windows.Forms.Label()
        Me.lab27 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        CType(Me.PictureGrua, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grupUbicacionGrua.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.grupGPS1.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.grupGPS2.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.grupTracking.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.grupDimensionesGrua.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.grupVisualizaGrua.SuspendLayout()
        CType(Me.numericGrosorLineaSeguridad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numericGrosorLineaGrua, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.grupModoTrabajo.SuspendLayout()
        Me.SuspendLayout()
        '
        'lab28
        '
        Me.lab28.AutoSize = True
        Me.lab28.Location = New System.Drawing.Point(440, 19)
        Me.lab28.Name = "lab28"
        Me.lab28.Size = New System.Drawing.Size(69, 13)
        Me.lab28.TabIndex = 26
        Me.lab28.Text = "Dibujo Grua :"
        '
        'PictureGrua
        '
        Me.PictureGrua.BackColor = System.Drawing.Color.Black
        Me.PictureGrua.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureGrua.Cursor = System.Windows.Forms.Cursors.Cross
        Me.PictureGrua.Location = New System.Drawing.Point(443, 35)
        Me.PictureGrua.Name = "PictureGrua"
        Me.PictureGrua.Size = New System.Drawing.Size(262, 386)
        Me.PictureGrua.TabIndex = 25
        Me.PictureGrua.TabStop = False
        '
        'grupUbicacionGrua
        '
        Me.grupUbicacionGrua.Controls.Add(Me.lab23)
        Me.grupUbicacionGrua.Controls.Add(Me.lab22)
        Me.grupUbicacionGrua.Controls.Add(Me.Button_CalculaCentro)
        Me.grupUbicacionGrua.Controls.Add(Me.lab26)
        Me.grupUbicacionGrua.Controls.Add(Me.lab25)
        Me.grupUbicacionGrua.Controls.Add(Me.lab24)
        Me.grupUbicacionGrua.Controls.Add(Me.txtYpunto3)
        Me.grupUbicacionGrua.Controls.Add(Me.txtXpunto3)
        Me.grupUbicacionGrua.Controls.Add(Me.txtYpunto2)
        Me.grupUbicacionGrua.Controls.Add(Me.txtXpunto2)
        Me.grupUbicacionGrua.Controls.Add(Me.txtYpunto1)
        Me.grupUbicacionGrua.Controls.Add(Me.txtXpunto1)
        Me.grupUbicacionGrua.Controls.Add(Me.Button_Asistente)
        Me.grupUbicacionGrua.Controls.Add(Me.txtYcentroGrua)
        Me.grupUbicacionGrua.Controls.Add(Me.lab21)
        Me.grupUbicacionGrua.Controls.Add(Me.txtXcentroGrua)
        Me.grupUbicacionGrua.Controls.Add(Me.lab20)
        Me.grupUbicacionGrua.Controls.Add(Me.GroupBox17)
        Me.grupUbicacionGrua.ForeColor = System.Drawing.Color.Black
        Me.grupUbicacionGrua.Location = New System.Drawing.Point(723, 28)
        Me.grupUbicacionGrua.Name = "grupUbicacionGrua"
        Me.grupUbicacionGrua.Size = New System.Drawing.Size(410, 174)
        Me.grupUbicacionGrua.TabIndex = 6
        Me.grupUbicacionGrua.TabStop = False
        Me.grupUbicacionGrua.Text = "Ubicación Centro Grua :"
        '
        'lab23
        '
        Me.lab23.AutoSize = True
        Me.lab23.ForeColor = System.Drawing.Color.Black
        Me.lab23.Location = New System.Drawing.Point(250, 77)
        Me.lab23.Name = "lab23"
        Me.lab23.Size = New System.Drawing.Size(33, 13)
        Me.lab23.TabIndex = 6
        Me.lab23.Text = "Norte"
        '
        'lab22
        '
        Me.lab22.AutoSize = True
        Me.lab22.ForeColor = System.Drawing.Color.Black
        Me.lab22.Location = New System.Drawing.Point(123, 78)
        Me.lab22.Name = "lab22"
        Me.lab22.Size = New System.Drawing.Size(28, 13)
        Me.lab22.TabIndex = 5
        Me.lab22.Text = "Este"
        '
        'Button_CalculaCentro
        '
        Me.Button_CalculaCentro.ForeColor = System.Drawing.Color.Black
        Me.Button_CalculaCentro.Location = New System.Drawing.Point(340, 144)
        Me.Button_CalculaCentro.Name = "Button_CalculaCentro"
        Me.Button_CalculaCentro.Size = New System.Drawing.Size(61, 20)
        Me.Button_CalculaCentro.TabIndex = 16
        Me.Button_CalculaCentro.Text = "Calcular"
        Me.Button_CalculaCentro.UseVisualStyleBackColor = True
        '
        'lab26
        '
        Me.lab26.AutoSize = True
        Me.lab26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab26.ForeColor = System.Drawing.Color.Black
        Me.lab26.Location = New System.Drawing.Point(21, 145)
        Me.lab26.Name = "lab26"
        Me.lab26.Size = New System.Drawing.Size(50, 13)
        Me.lab26.TabIndex = 13
        Me.lab26.Text = "Punto 3 :"
        '
        'lab25
        '
        Me.lab25.AutoSize = True
        Me.lab25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab25.ForeColor = System.Drawing.Color.Black
        Me.lab25.Location = New System.Drawing.Point(21, 120)
        Me.lab25.Name = "lab25"
        Me.lab25.Size = New System.Drawing.Size(50, 13)
        Me.lab25.TabIndex = 10
        Me.lab25.Text = "Punto 2 :"
        '
        'lab24
        '
        Me.lab24.AutoSize = True
        Me.lab24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab24.ForeColor = System.Drawing.Color.Black
        Me.lab24.Location = New System.Drawing.Point(21, 95)
        Me.lab24.Name = "lab24"
        Me.lab24.Size = New System.Drawing.Size(50, 13)
        Me.lab24.TabIndex = 7
        Me.lab24.Text = "Punto 1 :"
        '
        'txtYpunto3
        '
        Me.txtYpunto3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYpunto3.ForeColor = System.Drawing.Color.Black
        Me.txtYpunto3.Location = New System.Drawing.Point(208, 145)
        Me.txtYpunto3.MaxLength = 15
        Me.txtYpunto3.Name = "txtYpunto3"
        Me.txtYpunto3.Size = New System.Drawing.Size(112, 20)
        Me.txtYpunto3.TabIndex = 15
        Me.txtYpunto3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtXpunto3
        '
        Me.txtXpunto3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXpunto3.ForeColor = System.Drawing.Color.Black
        Me.txtXpunto3.Location = New System.Drawing.Point(78, 145)
        Me.txtXpunto3.MaxLength = 15
        Me.txtXpunto3.Name = "txtXpunto3"
        Me.txtXpunto3.Size = New System.Drawing.Size(112, 20)
        Me.txtXpunto3.TabIndex = 14
        Me.txtXpunto3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYpunto2
        '
        Me.txtYpunto2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYpunto2.ForeColor = System.Drawing.Color.Black
        Me.txtYpunto2.Location = New System.Drawing.Point(208, 120)
        Me.txtYpunto2.MaxLength = 15
        Me.txtYpunto2.Name = "txtYpunto2"
        Me.txtYpunto2.Size = New System.Drawing.Size(112, 20)
        Me.txtYpunto2.TabIndex = 12
        Me.txtYpunto2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtXpunto2
        '
        Me.txtXpunto2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXpunto2.ForeColor = System.Drawing.Color.Black
        Me.txtXpunto2.Location = New System.Drawing.Point(78, 120)
        Me.txtXpunto2.MaxLength = 15
        Me.txtXpunto2.Name = "txtXpunto2"
        Me.txtXpunto2.Size = New System.Drawing.Size(112, 20)
        Me.txtXpunto2.TabIndex = 11
        Me.txtXpunto2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYpunto1
        '
        Me.txtYpunto1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtYpunto1.ForeColor = System.Drawing.Color.Black
        Me.txtYpunto1.Location = New System.Drawing.Point(208, 95)
        Me.txtYpunto1.MaxLength = 15
        Me.txtYpunto1.Name = "txtYpunto1"
        Me.txtYpunto1.Size = New System.Drawing.Size(112, 20)
        Me.txtYpunto1.TabIndex = 9
        Me.txtYpunto1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtXpunto1
        '
        Me.txtXpunto1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXpunto1.ForeColor = System.Drawing.Color.Black
        Me.txtXpunto1.Location = New System.Drawing.Point(78, 95)
        Me.txtXpunto1.MaxLength = 15
        Me.txtXpunto1.Name = "txtXpunto1"
        Me.txtXpunto1.Size = New System.Drawing.Size(112, 20)
        Me.txtXpunto1.TabIndex = 8
        Me.txtXpunto1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button_Asistente
        '
        Me.Button_Asistente.ForeColor = System.Drawing.Color.Black
        Me.Button_Asistente.Location = New System.Drawing.Point(253, 16)
        Me.Button_Asistente.Name = "Button_Asistente"
        Me.Button_Asistente.Size = New System.Drawing.Size(108, 20)
        Me.Button_Asistente.TabIndex = 4
        Me.Button_Asistente.Text = "Asistente"
        Me.Button_Asistente.UseVisualStyleBackColor = True
        '
        'txtYcentroGrua
        '
        Me.txtYcentroGrua.Location = New System.Drawing.Point(78, 42)
        Me.txtYcentroGrua.MaxLength = 15
        Me.txtYcentroGrua.Name = "txtYcentroGrua"
        Me.txtYcentroGrua.Size = New System.Drawing.Size(112, 20)
        Me.txtYcentroGrua.TabIndex = 3
        Me.txtYcentroGrua.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab21
        '
        Me.lab21.AutoSize = True
        Me.lab21.ForeColor = System.Drawing.Color.Black
        Me.lab21.Location = New System.Drawing.Point(21, 45)
        Me.lab21.Name = "lab21"
        Me.lab21.Size = New System.Drawing.Size(56, 13)
        Me.lab21.TabIndex = 2
        Me.lab21.Text = "Norte (m) :"
        '
        'txtXcentroGrua
        '
        Me.txtXcentroGrua.Location = New System.Drawing.Point(78, 17)
        Me.txtXcentroGrua.MaxLength = 15
        Me.txtXcentroGrua.Name = "txtXcentroGrua"
        Me.txtXcentroGrua.Size = New System.Drawing.Size(112, 20)
        Me.txtXcentroGrua.TabIndex = 1
        Me.txtXcentroGrua.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab20
        '
        Me.lab20.AutoSize = True
        Me.lab20.ForeColor = System.Drawing.Color.Black
        Me.lab20.Location = New System.Drawing.Point(21, 20)
        Me.lab20.Name = "lab20"
        Me.lab20.Size = New System.Drawing.Size(51, 13)
        Me.lab20.TabIndex = 0
        Me.lab20.Text = "Este (m) :"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label38)
        Me.GroupBox17.Location = New System.Drawing.Point(-2, -156)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(410, 152)
        Me.GroupBox17.TabIndex = 4
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Visualización Grua :"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(21, 26)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(90, 13)
        Me.Label38.TabIndex = 1
        Me.Label38.Text = "Modo de trabajo :"
        '
        'grupGPS1
        '
        Me.grupGPS1.Controls.Add(Me.colGPS1)
        Me.grupGPS1.Controls.Add(Me.lab16)
        Me.grupGPS1.Controls.Add(Me.txtDistLateralGPS1)
        Me.grupGPS1.Controls.Add(Me.lab15)
        Me.grupGPS1.Controls.Add(Me.txtDistFrontalGPS1)
        Me.grupGPS1.Controls.Add(Me.GroupBox13)
        Me.grupGPS1.Controls.Add(Me.lab14)
        Me.grupGPS1.ForeColor = System.Drawing.Color.Black
        Me.grupGPS1.Location = New System.Drawing.Point(12, 334)
        Me.grupGPS1.Name = "grupGPS1"
        Me.grupGPS1.Size = New System.Drawing.Size(410, 71)
        Me.grupGPS1.TabIndex = 4
        Me.grupGPS1.TabStop = False
        Me.grupGPS1.Text = "Ubicación GPS1 :"
        '
        'colGPS1
        '
        Me.colGPS1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colGPS1.ForeColor = System.Drawing.Color.Black
        Me.colGPS1.Location = New System.Drawing.Point(304, 21)
        Me.colGPS1.Margin = New System.Windows.Forms.Padding(4)
        Me.colGPS1.Name = "colGPS1"
        Me.colGPS1.Size = New System.Drawing.Size(47, 12)
        Me.colGPS1.TabIndex = 5
        Me.colGPS1.UseVisualStyleBackColor = True
        '
        'lab16
        '
        Me.lab16.AutoSize = True
        Me.lab16.ForeColor = System.Drawing.Color.Black
        Me.lab16.Location = New System.Drawing.Point(257, 19)
        Me.lab16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lab16.Name = "lab16"
        Me.lab16.Size = New System.Drawing.Size(37, 13)
        Me.lab16.TabIndex = 4
        Me.lab16.Text = "Color :"
        '
        'txtDistLateralGPS1
        '
        Me.txtDistLateralGPS1.Location = New System.Drawing.Point(167, 40)
        Me.txtDistLateralGPS1.MaxLength = 10
        Me.txtDistLateralGPS1.Name = "txtDistLateralGPS1"
        Me.txtDistLateralGPS1.Size = New System.Drawing.Size(56, 20)
        Me.txtDistLateralGPS1.TabIndex = 3
        Me.txtDistLateralGPS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab15
        '
        Me.lab15.AutoSize = True
        Me.lab15.ForeColor = System.Drawing.Color.Black
        Me.lab15.Location = New System.Drawing.Point(21, 43)
        Me.lab15.Name = "lab15"
        Me.lab15.Size = New System.Drawing.Size(136, 13)
        Me.lab15.TabIndex = 2
        Me.lab15.Text = "Desplazamiento lateral (m) :"
        '
        'txtDistFrontalGPS1
        '
        Me.txtDistFrontalGPS1.Location = New System.Drawing.Point(167, 17)
        Me.txtDistFrontalGPS1.MaxLength = 10
        Me.txtDistFrontalGPS1.Name = "txtDistFrontalGPS1"
        Me.txtDistFrontalGPS1.Size = New System.Drawing.Size(56, 20)
        Me.txtDistFrontalGPS1.TabIndex = 1
        Me.txtDistFrontalGPS1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label21)
        Me.GroupBox13.Location = New System.Drawing.Point(-2, -156)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(410, 152)
        Me.GroupBox13.TabIndex = 4
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Visualización Grua :"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(21, 26)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(90, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Modo de trabajo :"
        '
        'lab14
        '
        Me.lab14.AutoSize = True
        Me.lab14.ForeColor = System.Drawing.Color.Black
        Me.lab14.Location = New System.Drawing.Point(21, 20)
        Me.lab14.Name = "lab14"
        Me.lab14.Size = New System.Drawing.Size(137, 13)
        Me.lab14.TabIndex = 0
        Me.lab14.Text = "Distancia origen pluma (m) :"
        '
        'grupGPS2
        '
        Me.grupGPS2.Controls.Add(Me.colGPS2)
        Me.grupGPS2.Controls.Add(Me.lab19)
        Me.grupGPS2.Controls.Add(Me.txtDistLateralGPS2)
        Me.grupGPS2.Controls.Add(Me.lab18)
        Me.grupGPS2.Controls.Add(Me.txtDistFrontalGPS2)
        Me.grupGPS2.Controls.Add(Me.GroupBox15)
        Me.grupGPS2.Controls.Add(Me.lab17)
        Me.grupGPS2.ForeColor = System.Drawing.Color.Black
        Me.grupGPS2.Location = New System.Drawing.Point(12, 409)
        Me.grupGPS2.Name = "grupGPS2"
        Me.grupGPS2.Size = New System.Drawing.Size(410, 71)
        Me.grupGPS2.TabIndex = 5
        Me.grupGPS2.TabStop = False
        Me.grupGPS2.Text = "Ubicación GPS2 :"
        '
        'colGPS2
        '
        Me.colGPS2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colGPS2.ForeColor = System.Drawing.Color.Black
        Me.colGPS2.Location = New System.Drawing.Point(304, 21)
        Me.colGPS2.Margin = New System.Windows.Forms.Padding(4)
        Me.colGPS2.Name = "colGPS2"
        Me.colGPS2.Size = New System.Drawing.Size(47, 12)
        Me.colGPS2.TabIndex = 5
        Me.colGPS2.UseVisualStyleBackColor = True
        '
        'lab19
        '
        Me.lab19.AutoSize = True
        Me.lab19.ForeColor = System.Drawing.Color.Black
        Me.lab19.Location = New System.Drawing.Point(257, 19)
        Me.lab19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lab19.Name = "lab19"
        Me.lab19.Size = New System.Drawing.Size(37, 13)
        Me.lab19.TabIndex = 4
        Me.lab19.Text = "Color :"
        '
        'txtDistLateralGPS2
        '
        Me.txtDistLateralGPS2.Location = New System.Drawing.Point(167, 40)
        Me.txtDistLateralGPS2.MaxLength = 10
        Me.txtDistLateralGPS2.Name = "txtDistLateralGPS2"
        Me.txtDistLateralGPS2.Size = New System.Drawing.Size(56, 20)
        Me.txtDistLateralGPS2.TabIndex = 3
        Me.txtDistLateralGPS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab18
        '
        Me.lab18.AutoSize = True
        Me.lab18.ForeColor = System.Drawing.Color.Black
        Me.lab18.Location = New System.Drawing.Point(21, 43)
        Me.lab18.Name = "lab18"
        Me.lab18.Size = New System.Drawing.Size(136, 13)
        Me.lab18.TabIndex = 2
        Me.lab18.Text = "Desplazamiento lateral (m) :"
        '
        'txtDistFrontalGPS2
        '
        Me.txtDistFrontalGPS2.Location = New System.Drawing.Point(167, 17)
        Me.txtDistFrontalGPS2.MaxLength = 10
        Me.txtDistFrontalGPS2.Name = "txtDistFrontalGPS2"
        Me.txtDistFrontalGPS2.Size = New System.Drawing.Size(56, 20)
        Me.txtDistFrontalGPS2.TabIndex = 1
        Me.txtDistFrontalGPS2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label24)
        Me.GroupBox15.Location = New System.Drawing.Point(-2, -156)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(410, 152)
        Me.GroupBox15.TabIndex = 4
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Visualización Grua :"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(21, 26)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(90, 13)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "Modo de trabajo :"
        '
        'lab17
        '
        Me.lab17.AutoSize = True
        Me.lab17.ForeColor = System.Drawing.Color.Black
        Me.lab17.Location = New System.Drawing.Point(21, 20)
        Me.lab17.Name = "lab17"
        Me.lab17.Size = New System.Drawing.Size(137, 13)
        Me.lab17.TabIndex = 0
        Me.lab17.Text = "Distancia origen pluma (m) :"
        '
        'grupTracking
        '
        Me.grupTracking.Controls.Add(Me.colTracking)
        Me.grupTracking.Controls.Add(Me.lab13)
        Me.grupTracking.Controls.Add(Me.txtDistLateralTracking)
        Me.grupTracking.Controls.Add(Me.lab12)
        Me.grupTracking.Controls.Add(Me.txtDistFrontalTracking)
        Me.grupTracking.Controls.Add(Me.GroupBox11)
        Me.grupTracking.Controls.Add(Me.lab11)
        Me.grupTracking.ForeColor = System.Drawing.Color.Black
        Me.grupTracking.Location = New System.Drawing.Point(12, 257)
        Me.grupTracking.Name = "grupTracking"
        Me.grupTracking.Size = New System.Drawing.Size(410, 71)
        Me.grupTracking.TabIndex = 3
        Me.grupTracking.TabStop = False
        Me.grupTracking.Text = "Ubicación Punto Tracking :"
        '
        'colTracking
        '
        Me.colTracking.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colTracking.ForeColor = System.Drawing.Color.Black
        Me.colTracking.Location = New System.Drawing.Point(304, 21)
        Me.colTracking.Margin = New System.Windows.Forms.Padding(4)
        Me.colTracking.Name = "colTracking"
        Me.colTracking.Size = New System.Drawing.Size(47, 12)
        Me.colTracking.TabIndex = 5
        Me.colTracking.UseVisualStyleBackColor = True
        '
        'lab13
        '
        Me.lab13.AutoSize = True
        Me.lab13.ForeColor = System.Drawing.Color.Black
        Me.lab13.Location = New System.Drawing.Point(257, 19)
        Me.lab13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lab13.Name = "lab13"
        Me.lab13.Size = New System.Drawing.Size(37, 13)
        Me.lab13.TabIndex = 4
        Me.lab13.Text = "Color :"
        '
        'txtDistLateralTracking
        '
        Me.txtDistLateralTracking.Location = New System.Drawing.Point(167, 40)
        Me.txtDistLateralTracking.MaxLength = 10
        Me.txtDistLateralTracking.Name = "txtDistLateralTracking"
        Me.txtDistLateralTracking.Size = New System.Drawing.Size(56, 20)
        Me.txtDistLateralTracking.TabIndex = 3
        Me.txtDistLateralTracking.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab12
        '
        Me.lab12.AutoSize = True
        Me.lab12.ForeColor = System.Drawing.Color.Black
        Me.lab12.Location = New System.Drawing.Point(21, 43)
        Me.lab12.Name = "lab12"
        Me.lab12.Size = New System.Drawing.Size(136, 13)
        Me.lab12.TabIndex = 2
        Me.lab12.Text = "Desplazamiento lateral (m) :"
        '
        'txtDistFrontalTracking
        '
        Me.txtDistFrontalTracking.Location = New System.Drawing.Point(167, 17)
        Me.txtDistFrontalTracking.MaxLength = 10
        Me.txtDistFrontalTracking.Name = "txtDistFrontalTracking"
        Me.txtDistFrontalTracking.Size = New System.Drawing.Size(56, 20)
        Me.txtDistFrontalTracking.TabIndex = 1
        Me.txtDistFrontalTracking.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label17)
        Me.GroupBox11.Location = New System.Drawing.Point(-2, -156)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(410, 152)
        Me.GroupBox11.TabIndex = 0
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Visualización Grua :"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(21, 26)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Modo de trabajo :"
        '
        'lab11
        '
        Me.lab11.AutoSize = True
        Me.lab11.ForeColor = System.Drawing.Color.Black
        Me.lab11.Location = New System.Drawing.Point(21, 20)
        Me.lab11.Name = "lab11"
        Me.lab11.Size = New System.Drawing.Size(137, 13)
        Me.lab11.TabIndex = 0
        Me.lab11.Text = "Distancia origen pluma (m) :"
        '
        'grupDimensionesGrua
        '
        Me.grupDimensionesGrua.Controls.Add(Me.txtDistaSegur)
        Me.grupDimensionesGrua.Controls.Add(Me.lab9)
        Me.grupDimensionesGrua.Controls.Add(Me.txtAnchoGrua)
        Me.grupDimensionesGrua.Controls.Add(Me.lab10)
        Me.grupDimensionesGrua.Controls.Add(Me.txtLargoGrua)
        Me.grupDimensionesGrua.Controls.Add(Me.lab8)
        Me.grupDimensionesGrua.Controls.Add(Me.GroupBox9)
        Me.grupDimensionesGrua.Enabled = False
        Me.grupDimensionesGrua.ForeColor = System.Drawing.Color.Black
        Me.grupDimensionesGrua.Location = New System.Drawing.Point(12, 173)
        Me.grupDimensionesGrua.Name = "grupDimensionesGrua"
        Me.grupDimensionesGrua.Size = New System.Drawing.Size(410, 79)
        Me.grupDimensionesGrua.TabIndex = 2
        Me.grupDimensionesGrua.TabStop = False
        Me.grupDimensionesGrua.Text = "Dimensiones Grua :"
        '
        'txtDistaSegur
        '
        Me.txtDistaSegur.Location = New System.Drawing.Point(140, 50)
        Me.txtDistaSegur.MaxLength = 10
        Me.txtDistaSegur.Name = "txtDistaSegur"
        Me.txtDistaSegur.Size = New System.Drawing.Size(56, 20)
        Me.txtDistaSegur.TabIndex = 5
        Me.txtDistaSegur.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab9
        '
        Me.lab9.AutoSize = True
        Me.lab9.ForeColor = System.Drawing.Color.Black
        Me.lab9.Location = New System.Drawing.Point(20, 50)
        Me.lab9.Name = "lab9"
        Me.lab9.Size = New System.Drawing.Size(115, 13)
        Me.lab9.TabIndex = 4
        Me.lab9.Text = "Margen seguridad (m) :"
        '
        'txtAnchoGrua
        '
        Me.txtAnchoGrua.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtAnchoGrua.Location = New System.Drawing.Point(230, 23)
        Me.txtAnchoGrua.MaxLength = 10
        Me.txtAnchoGrua.Name = "txtAnchoGrua"
        Me.txtAnchoGrua.Size = New System.Drawing.Size(56, 20)
        Me.txtAnchoGrua.TabIndex = 3
        Me.txtAnchoGrua.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab10
        '
        Me.lab10.AutoSize = True
        Me.lab10.ForeColor = System.Drawing.Color.Black
        Me.lab10.Location = New System.Drawing.Point(170, 23)
        Me.lab10.Name = "lab10"
        Me.lab10.Size = New System.Drawing.Size(54, 13)
        Me.lab10.TabIndex = 2
        Me.lab10.Text = "Base (m) :"
        '
        'txtLargoGrua
        '
        Me.txtLargoGrua.Location = New System.Drawing.Point(89, 23)
        Me.txtLargoGrua.MaxLength = 10
        Me.txtLargoGrua.Name = "txtLargoGrua"
        Me.txtLargoGrua.Size = New System.Drawing.Size(56, 20)
        Me.txtLargoGrua.TabIndex = 1
        Me.txtLargoGrua.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lab8
        '
        Me.lab8.AutoSize = True
        Me.lab8.ForeColor = System.Drawing.Color.Black
        Me.lab8.Location = New System.Drawing.Point(19, 23)
        Me.lab8.Name = "lab8"
        Me.lab8.Size = New System.Drawing.Size(71, 13)
        Me.lab8.TabIndex = 0
        Me.lab8.Text = "Longitud (m) :"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label13)
        Me.GroupBox9.Location = New System.Drawing.Point(-2, -156)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(410, 152)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Visualización Grua :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(21, 26)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(90, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Modo de trabajo :"
        '
        'grupVisualizaGrua
        '
        Me.grupVisualizaGrua.Controls.Add(Me.lab3)
        Me.grupVisualizaGrua.Controls.Add(Me.colSeguridad)
        Me.grupVisualizaGrua.Controls.Add(Me.lab5)
        Me.grupVisualizaGrua.Controls.Add(Me.numericGrosorLineaSeguridad)
        Me.grupVisualizaGrua.Controls.Add(Me.lab7)
        Me.grupVisualizaGrua.Controls.Add(Me.lab2)
        Me.grupVisualizaGrua.Controls.Add(Me.colGrua)
        Me.grupVisualizaGrua.Controls.Add(Me.lab4)
        Me.grupVisualizaGrua.Controls.Add(Me.numericGrosorLineaGrua)
        Me.grupVisualizaGrua.Controls.Add(Me.lab6)
        Me.grupVisualizaGrua.Controls.Add(Me.GroupBox7)
        Me.grupVisualizaGrua.ForeColor = System.Drawing.Color.Black
        Me.grupVisualizaGrua.Location = New System.Drawing.Point(12, 78)
        Me.grupVisualizaGrua.Name = "grupVisualizaGrua"
        Me.grupVisualizaGrua.Size = New System.Drawing.Size(410, 86)
        Me.grupVisualizaGrua.TabIndex = 1
        Me.grupVisualizaGrua.TabStop = False
        Me.grupVisualizaGrua.Text = "Visualización Grua :"
        '
        'lab3
        '
        Me.lab3.AutoSize = True
        Me.lab3.ForeColor = System.Drawing.Color.Black
        Me.lab3.Location = New System.Drawing.Point(19, 50)
        Me.lab3.Name = "lab3"
        Me.lab3.Size = New System.Drawing.Size(61, 13)
        Me.lab3.TabIndex = 5
        Me.lab3.Text = "Seguridad :"
        '
        'colSeguridad
        '
        Me.colSeguridad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colSeguridad.ForeColor = System.Drawing.Color.Black
        Me.colSeguridad.Location = New System.Drawing.Point(177, 50)
        Me.colSeguridad.Margin = New System.Windows.Forms.Padding(4)
        Me.colSeguridad.Name = "colSeguridad"
        Me.colSeguridad.Size = New System.Drawing.Size(47, 12)
        Me.colSeguridad.TabIndex = 7
        Me.colSeguridad.UseVisualStyleBackColor = True
        '
        'lab5
        '
        Me.lab5.AutoSize = True
        Me.lab5.ForeColor = System.Drawing.Color.Black
        Me.lab5.Location = New System.Drawing.Point(130, 48)
        Me.lab5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lab5.Name = "lab5"
        Me.lab5.Size = New System.Drawing.Size(37, 13)
        Me.lab5.TabIndex = 6
        Me.lab5.Text = "Color :"
        '
        'numericGrosorLineaSeguridad
        '
        Me.numericGrosorLineaSeguridad.BackColor = System.Drawing.Color.White
        Me.numericGrosorLineaSeguridad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numericGrosorLineaSeguridad.ForeColor = System.Drawing.Color.Black
        Me.numericGrosorLineaSeguridad.Location = New System.Drawing.Point(342, 47)
        Me.numericGrosorLineaSeguridad.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numericGrosorLineaSeguridad.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericGrosorLineaSeguridad.Name = "numericGrosorLineaSeguridad"
        Me.numericGrosorLineaSeguridad.ReadOnly = True
        Me.numericGrosorLineaSeguridad.Size = New System.Drawing.Size(47, 20)
        Me.numericGrosorLineaSeguridad.TabIndex = 9
        Me.numericGrosorLineaSeguridad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numericGrosorLineaSeguridad.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lab7
        '
        Me.lab7.AutoSize = True
        Me.lab7.ForeColor = System.Drawing.Color.Black
        Me.lab7.Location = New System.Drawing.Point(252, 49)
        Me.lab7.Name = "lab7"
        Me.lab7.Size = New System.Drawing.Size(84, 13)
        Me.lab7.TabIndex = 8
        Me.lab7.Text = "Anchura Línea :"
        '
        'lab2
        '
        Me.lab2.AutoSize = True
        Me.lab2.ForeColor = System.Drawing.Color.Black
        Me.lab2.Location = New System.Drawing.Point(19, 28)
        Me.lab2.Name = "lab2"
        Me.lab2.Size = New System.Drawing.Size(36, 13)
        Me.lab2.TabIndex = 0
        Me.lab2.Text = "Grua :"
        '
        'colGrua
        '
        Me.colGrua.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colGrua.ForeColor = System.Drawing.Color.Black
        Me.colGrua.Location = New System.Drawing.Point(177, 28)
        Me.colGrua.Margin = New System.Windows.Forms.Padding(4)
        Me.colGrua.Name = "colGrua"
        Me.colGrua.Size = New System.Drawing.Size(47, 12)
        Me.colGrua.TabIndex = 2
        Me.colGrua.UseVisualStyleBackColor = True
        '
        'lab4
        '
        Me.lab4.AutoSize = True
        Me.lab4.ForeColor = System.Drawing.Color.Black
        Me.lab4.Location = New System.Drawing.Point(130, 26)
        Me.lab4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lab4.Name = "lab4"
        Me.lab4.Size = New System.Drawing.Size(37, 13)
        Me.lab4.TabIndex = 1
        Me.lab4.Text = "Color :"
        '
        'numericGrosorLineaGrua
        '
        Me.numericGrosorLineaGrua.BackColor = System.Drawing.Color.White
        Me.numericGrosorLineaGrua.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numericGrosorLineaGrua.ForeColor = System.Drawing.Color.Black
        Me.numericGrosorLineaGrua.Location = New System.Drawing.Point(342, 22)
        Me.numericGrosorLineaGrua.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.numericGrosorLineaGrua.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numericGrosorLineaGrua.Name = "numericGrosorLineaGrua"
        Me.numericGrosorLineaGrua.ReadOnly = True
        Me.numericGrosorLineaGrua.Size = New System.Drawing.Size(47, 20)
        Me.numericGrosorLineaGrua.TabIndex = 4
        Me.numericGrosorLineaGrua.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numericGrosorLineaGrua.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lab6
        '
        Me.lab6.AutoSize = True
        Me.lab6.ForeColor = System.Drawing.Color.Black
        Me.lab6.Location = New System.Drawing.Point(252, 24)
        Me.lab6.Name = "lab6"
        Me.lab6.Size = New System.Drawing.Size(84, 13)
        Me.lab6.TabIndex = 3
        Me.lab6.Text = "Anchura Línea :"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label12)
        Me.GroupBox7.Location = New System.Drawing.Point(-2, -156)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(410, 152)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Visualización Grua :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(21, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(90, 13)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Modo de trabajo :"
        '
        'grupModoTrabajo
        '
        Me.grupModoTrabajo.Controls.Add(Me.comboModalidad)
        Me.grupModoTrabajo.Controls.Add(Me.lab1)
        Me.grupModoTrabajo.ForeColor = System.Drawing.Color.Black
        Me.grupModoTrabajo.Location = New System.Drawing.Point(12, 12)
        Me.grupModoTrabajo.Name = "grupModoTrabajo"
        Me.grupModoTrabajo.Size = New System.Drawing.Size(410, 63)
        Me.grupModoTrabajo.TabIndex = 0
        Me.grupModoTrabajo.TabStop = False
        Me.grupModoTrabajo.Text = "Modo de Trabajo :"
        '
        'comboModalidad
        '
        Me.comboModalidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboModalidad.FormattingEnabled = True
        Me.comboModalidad.Items.AddRange(New Object() {"1 GPS", "1 GPS + Centro Grua", "2 GPS"})
        Me.comboModalidad.Location = New System.Drawing.Point(117, 26)
        Me.comboModalidad.Name = "comboModalidad"
        Me.comboModalidad.Size = New System.Drawing.Size(203, 21)
        Me.comboModalidad.TabIndex = 1
        '
        'lab1
        '
        Me.lab1.AutoSize = True
        Me.lab1.ForeColor = System.Drawing.Color.Black
        Me.lab1.Location = New System.Drawing.Point(21, 26)
        Me.lab1.Name = "lab1"
        Me.lab1.Size = New System.Drawing.Size(90, 13)
        Me.lab1.TabIndex = 0
        Me.lab1.Text = "Modo de trabajo :"
        '
        'Button_Cancelar
        '
        Me.Button_Cancelar.Location = New System.Drawing.Point(630, 442)
        Me.Button_Cancelar.Name = "Button_Cancelar"
        Me.Button_Cancelar.Size = New System.Drawing.Size(75, 23)
        Me.Button_Cancelar.TabIndex = 8
        Me.Button_Cancelar.Text = "Cancelar"
        Me.Button_Cancelar.UseVisualStyleBackColor = True
        '
        'Button_Aceptar
        '
        Me.Button_Aceptar.Location = New System.Drawing.Point(545, 443)
        Me.Button_Aceptar.Name = "Button_Aceptar"
        Me.Button_Aceptar.Size = New System.Drawing.Size(79, 22)
        Me.Button_Aceptar.TabIndex = 7
        Me.Button_Aceptar.Text = "Aceptar"
        Me.Button_Aceptar.UseVisualStyleBackColor = True
        '
        'LabCoordenadas
        '
        Me.LabCoordenadas.AutoSize = True
        Me.LabCoordenadas.BackColor = System.Drawing.Color.Black
        Me.LabCoordenadas.ForeColor = System.Drawing.Color.White
        Me.LabCoordenadas.Location = New System.Drawing.Point(455, 38)
        Me.LabCoordenadas.Name = "LabCoordenadas"
        Me.LabCoordenadas.Size = New System.Drawing.Size(22, 13)
        Me.LabCoordenadas.TabIndex = 67
        Me.LabCoordenadas.Text = "0,0"
        '
        'lab27
        '
        Me.lab27.AutoSize = True
        Me.lab27.BackColor = System.Drawing.Color.Black
        Me.lab27.ForeColor = System.Drawing.Color.White
        Me.lab27.Location = New System.Drawing.Point(473, 385)
        Me.lab27.Name = "lab27"
        Me.lab27.Size = New System.Drawing.Size(64, 13)
        Me.lab27.TabIndex = 73
        Me.lab27.Text = "centro Base"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Black
        Me.Label69.ForeColor = System.Drawing.Color.White
        Me.Label69.Location = New System.Drawing.Point(473, 362)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(38, 13)
        Me.Label69.TabIndex = 72
        Me.Label69.Text = "GPS 1"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.Black
        Me.Label68.ForeColor = System.Drawing.Color.White
        Me.Label68.Location = New System.Drawing.Point(473, 334)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(61, 13)
        Me.Label68.TabIndex = 71
        Me.Label68.Text = "p. Tracking"
        '
        'Form_configGrua
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1151, 494)
        Me.Controls.Add(Me.lab27)
        Me.Controls.Add(Me.Label69)
        Me.Controls.Add(Me.Label68)
        Me.Controls.Add(Me.LabCoordenadas)
        Me.Controls.Add(Me.Button_Cancelar)
        Me.Controls.Add(Me.Button_Aceptar)
        Me.Controls.Add(Me.lab28)
        Me.Controls.Add(Me.PictureGrua)
        Me.Controls.Add(Me.grupUbicacionGrua)
        Me.Controls.Add(Me.grupGPS1)
        Me.Controls.Add(Me.grupGPS2)
        Me.Controls.Add(Me.grupTracking)
        Me.Controls.Add(Me.grupDimensionesGrua)
        Me.Controls.Add(Me.grupVisualizaGrua)
        Me.Controls.Add(Me.grupModoTrabajo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_configGrua"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "    Grua"
        CType(Me.PictureGrua, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grupUbicacionGrua.ResumeLayout(False)
        Me.grupUbicacionGrua.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.grupGPS1.ResumeLayout(False)
        Me.grupGPS1.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.grupGPS2.ResumeLayout(False)
        Me.grupGPS2.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.grupTracking.ResumeLayout(False)
        Me.grupTracking.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.grupDimensionesGrua.ResumeLayout(False)
        Me.grupDimensionesGrua.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.grupVisualizaGrua.ResumeLayout(False)
        Me.grupVisualizaGrua.PerformLayout()
        CType(Me.numericGrosorLineaSeguridad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numericGrosorLineaGrua, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.grupModoTrabajo.ResumeLayout(False)
        Me.grupModoTrabajo.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
