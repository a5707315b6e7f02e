<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_configGraficos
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

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grup1 = New System.Windows.Forms.GroupBox()
        Me.colrejilla = New System.Windows.Forms.Button()
        Me.colfondo = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckVerTextoFondo2 = New System.Windows.Forms.CheckBox()
        Me.coltrazofijo2 = New System.Windows.Forms.Button()
        Me.colortrazofondofijo2 = New System.Windows.Forms.RadioButton()
        Me.colortrazofondoorigen2 = New System.Windows.Forms.RadioButton()
        Me.LabVisibilidad2 = New System.Windows.Forms.Label()
        Me.TrackBarVisibilidad2 = New System.Windows.Forms.TrackBar()
        Me.CheckFondo2 = New System.Windows.Forms.CheckBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.CheckVerTextoFondo1 = New System.Windows.Forms.CheckBox()
        Me.coltrazofijo1 = New System.Windows.Forms.Button()
        Me.colortrazofondofijo1 = New System.Windows.Forms.RadioButton()
        Me.colortrazofondoorigen1 = New System.Windows.Forms.RadioButton()
        Me.LabVisibilidad1 = New System.Windows.Forms.Label()
        Me.TrackBarVisibilidad1 = New System.Windows.Forms.TrackBar()
        Me.CheckFondo1 = New System.Windows.Forms.CheckBox()
        Me.GrupGrid = New System.Windows.Forms.GroupBox()
        Me.numfijo = New System.Windows.Forms.TextBox()
        Me.intervalo = New System.Windows.Forms.RadioButton()
        Me.nfijo = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboGridintervalo = New System.Windows.Forms.ComboBox()
        Me.CheckGrid = New System.Windows.Forms.CheckBox()
        Me.Button_Cancelar = New System.Windows.Forms.Button()
        Me.Button_Aceptar = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.lab1 = New System.Windows.Forms.Label()
        Me.lab2 = New System.Windows.Forms.Label()
        Me.grup2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gradosgirofijo = New System.Windows.Forms.TextBox()
        Me.opcionOrientaGrua = New System.Windows.Forms.RadioButton()
        Me.opcionOrientaFija = New System.Windows.Forms.RadioButton()
        Me.grup1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.TrackBarVisibilidad2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.TrackBarVisibilidad1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrupGrid.SuspendLayout()
        Me.grup2.SuspendLayout()
        Me.SuspendLayout()
        '
        'grup1
        '
        Me.grup1.BackColor = System.Drawing.Color.White
        Me.grup1.Controls.Add(Me.lab2)
        Me.grup1.Controls.Add(Me.lab1)
        Me.grup1.Controls.Add(Me.colrejilla)
        Me.grup1.Controls.Add(Me.colfondo)
        Me.grup1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grup1.ForeColor = System.Drawing.Color.Black
        Me.grup1.Location = New System.Drawing.Point(13, 13)
        Me.grup1.Margin = New System.Windows.Forms.Padding(4)
        Me.grup1.Name = "grup1"
        Me.grup1.Padding = New System.Windows.Forms.Padding(4)
        Me.grup1.Size = New System.Drawing.Size(447, 49)
        Me.grup1.TabIndex = 0
        Me.grup1.TabStop = False
        Me.grup1.Text = "Colores: "
        '
        'colrejilla
        '
        Me.colrejilla.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colrejilla.ForeColor = System.Drawing.Color.Black
        Me.colrejilla.Location = New System.Drawing.Point(323, 26)
        Me.colrejilla.Margin = New System.Windows.Forms.Padding(4)
        Me.colrejilla.Name = "colrejilla"
        Me.colrejilla.Size = New System.Drawing.Size(47, 12)
        Me.colrejilla.TabIndex = 3
        Me.colrejilla.UseVisualStyleBackColor = True
        '
        'colfondo
        '
        Me.colfondo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.colfondo.ForeColor = System.Drawing.Color.Black
        Me.colfondo.Location = New System.Drawing.Point(110, 26)
        Me.colfondo.Margin = New System.Windows.Forms.Padding(4)
        Me.colfondo.Name = "colfondo"
        Me.colfondo.Size = New System.Drawing.Size(47, 12)
        Me.colfondo.TabIndex = 1
        Me.colfondo.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.CheckVerTextoFondo2)
        Me.GroupBox3.Controls.Add(Me.coltrazofijo2)
        Me.GroupBox3.Controls.Add(Me.colortrazofondofijo2)
        Me.GroupBox3.Controls.Add(Me.colortrazofondoorigen2)
        Me.GroupBox3.Controls.Add(Me.LabVisibilidad2)
        Me.GroupBox3.Controls.Add(Me.TrackBarVisibilidad2)
        Me.GroupBox3.Controls.Add(Me.CheckFondo2)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(242, 180)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(218, 132)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "                                     "
        '
        'CheckVerTextoFondo2
        '
        Me.CheckVerTextoFondo2.AutoSize = True
        Me.CheckVerTextoFondo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckVerTextoFondo2.ForeColor = System.Drawing.Color.Black
        Me.CheckVerTextoFondo2.Location = New System.Drawing.Point(24, 56)
        Me.CheckVerTextoFondo2.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckVerTextoFondo2.Name = "CheckVerTextoFondo2"
        Me.CheckVerTextoFondo2.Size = New System.Drawing.Size(68, 17)
        Me.CheckVerTextoFondo2.TabIndex = 3
        Me.CheckVerTextoFondo2.Text = "Ver texto"
        Me.CheckVerTextoFondo2.UseVisualStyleBackColor = True
        '
        'coltrazofijo2
        '
        Me.coltrazofijo2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.coltrazofijo2.ForeColor = System.Drawing.Color.Black
        Me.coltrazofijo2.Location = New System.Drawing.Point(112, 108)
        Me.coltrazofijo2.Margin = New System.Windows.Forms.Padding(4)
        Me.coltrazofijo2.Name = "coltrazofijo2"
        Me.coltrazofijo2.Size = New System.Drawing.Size(47, 12)
        Me.coltrazofijo2.TabIndex = 6
        Me.coltrazofijo2.UseVisualStyleBackColor = True
        '
        'colortrazofondofijo2
        '
        Me.colortrazofondofijo2.AutoSize = True
        Me.colortrazofondofijo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colortrazofondofijo2.ForeColor = System.Drawing.Color.Black
        Me.colortrazofondofijo2.Location = New System.Drawing.Point(24, 106)
        Me.colortrazofondofijo2.Margin = New System.Windows.Forms.Padding(4)
        Me.colortrazofondofijo2.Name = "colortrazofondofijo2"
        Me.colortrazofondofijo2.Size = New System.Drawing.Size(65, 17)
        Me.colortrazofondofijo2.TabIndex = 5
        Me.colortrazofondofijo2.Text = "Color fijo"
        Me.colortrazofondofijo2.UseVisualStyleBackColor = True
        '
        'colortrazofondoorigen2
        '
        Me.colortrazofondoorigen2.AutoSize = True
        Me.colortrazofondoorigen2.Checked = True
        Me.colortrazofondoorigen2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colortrazofondoorigen2.ForeColor = System.Drawing.Color.Black
        Me.colortrazofondoorigen2.Location = New System.Drawing.Point(24, 81)
        Me.colortrazofondoorigen2.Margin = New System.Windows.Forms.Padding(4)
        Me.colortrazofondoorigen2.Name = "colortrazofondoorigen2"
        Me.colortrazofondoorigen2.Size = New System.Drawing.Size(107, 17)
        Me.colortrazofondoorigen2.TabIndex = 4
        Me.colortrazofondoorigen2.TabStop = True
        Me.colortrazofondoorigen2.Text = "Colores originales"
        Me.colortrazofondoorigen2.UseVisualStyleBackColor = True
        '
        'LabVisibilidad2
        '
        Me.LabVisibilidad2.AutoSize = True
        Me.LabVisibilidad2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabVisibilidad2.ForeColor = System.Drawing.Color.Black
        Me.LabVisibilidad2.Location = New System.Drawing.Point(21, 30)
        Me.LabVisibilidad2.Name = "LabVisibilidad2"
        Me.LabVisibilidad2.Size = New System.Drawing.Size(62, 13)
        Me.LabVisibilidad2.TabIndex = 1
        Me.LabVisibilidad2.Text = "Visibilidad  :"
        '
        'TrackBarVisibilidad2
        '
        Me.TrackBarVisibilidad2.AutoSize = False
        Me.TrackBarVisibilidad2.BackColor = System.Drawing.Color.White
        Me.TrackBarVisibilidad2.Location = New System.Drawing.Point(89, 26)
        Me.TrackBarVisibilidad2.Maximum = 255
        Me.TrackBarVisibilidad2.Minimum = 1
        Me.TrackBarVisibilidad2.Name = "TrackBarVisibilidad2"
        Me.TrackBarVisibilidad2.Size = New System.Drawing.Size(112, 23)
        Me.TrackBarVisibilidad2.TabIndex = 2
        Me.TrackBarVisibilidad2.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBarVisibilidad2.Value = 255
        '
        'CheckFondo2
        '
        Me.CheckFondo2.AutoSize = True
        Me.CheckFondo2.Checked = True
        Me.CheckFondo2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckFondo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckFondo2.ForeColor = System.Drawing.Color.Black
        Me.CheckFondo2.Location = New System.Drawing.Point(16, 0)
        Me.CheckFondo2.Name = "CheckFondo2"
        Me.CheckFondo2.Size = New System.Drawing.Size(109, 17)
        Me.CheckFondo2.TabIndex = 0
        Me.CheckFondo2.Text = "Mostrar Fondo 2: "
        Me.CheckFondo2.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox12.Controls.Add(Me.CheckVerTextoFondo1)
        Me.GroupBox12.Controls.Add(Me.coltrazofijo1)
        Me.GroupBox12.Controls.Add(Me.colortrazofondofijo1)
        Me.GroupBox12.Controls.Add(Me.colortrazofondoorigen1)
        Me.GroupBox12.Controls.Add(Me.LabVisibilidad1)
        Me.GroupBox12.Controls.Add(Me.TrackBarVisibilidad1)
        Me.GroupBox12.Controls.Add(Me.CheckFondo1)
        Me.GroupBox12.ForeColor = System.Drawing.Color.White
        Me.GroupBox12.Location = New System.Drawing.Point(13, 180)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(218, 132)
        Me.GroupBox12.TabIndex = 2
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "                                     "
        '
        'CheckVerTextoFondo1
        '
        Me.CheckVerTextoFondo1.AutoSize = True
        Me.CheckVerTextoFondo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckVerTextoFondo1.ForeColor = System.Drawing.Color.Black
        Me.CheckVerTextoFondo1.Location = New System.Drawing.Point(24, 56)
        Me.CheckVerTextoFondo1.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckVerTextoFondo1.Name = "CheckVerTextoFondo1"
        Me.CheckVerTextoFondo1.Size = New System.Drawing.Size(68, 17)
        Me.CheckVerTextoFondo1.TabIndex = 3
        Me.CheckVerTextoFondo1.Text = "Ver texto"
        Me.CheckVerTextoFondo1.UseVisualStyleBackColor = True
        '
        'coltrazofijo1
        '
        Me.coltrazofijo1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.coltrazofijo1.ForeColor = System.Drawing.Color.Black
        Me.coltrazofijo1.Location = New System.Drawing.Point(112, 108)
        Me.coltrazofijo1.Margin = New System.Windows.Forms.Padding(4)
        Me.coltrazofijo1.Name = "coltrazofijo1"
        Me.coltrazofijo1.Size = New System.Drawing.Size(47, 12)
        Me.coltrazofijo1.TabIndex = 6
        Me.coltrazofijo1.UseVisualStyleBackColor = True
        '
        'colortrazofondofijo1
        '
        Me.colortrazofondofijo1.AutoSize = True
        Me.colortrazofondofijo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colortrazofondofijo1.ForeColor = System.Drawing.Color.Black
        Me.colortrazofondofijo1.Location = New System.Drawing.Point(24, 106)
        Me.colortrazofondofijo1.Margin = New System.Windows.Forms.Padding(4)
        Me.colortrazofondofijo1.Name = "colortrazofondofijo1"
        Me.colortrazofondofijo1.Size = New System.Drawing.Size(65, 17)
        Me.colortrazofondofijo1.TabIndex = 5
        Me.colortrazofondofijo1.Text = "Color fijo"
        Me.colortrazofondofijo1.UseVisualStyleBackColor = True
        '
        'colortrazofondoorigen1
        '
        Me.colortrazofondoorigen1.AutoSize = True
        Me.colortrazofondoorigen1.Checked = True
        Me.colortrazofondoorigen1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colortrazofondoorigen1.ForeColor = System.Drawing.Color.Black
        Me.colortrazofondoorigen1.Location = New System.Drawing.Point(24, 81)
        Me.colortrazofondoorigen1.Margin = New System.Windows.Forms.Padding(4)
        Me.colortrazofondoorigen1.Name = "colortrazofondoorigen1"
        Me.colortrazofondoorigen1.Size = New System.Drawing.Size(107, 17)
        Me.colortrazofondoorigen1.TabIndex = 4
        Me.colortrazofondoorigen1.TabStop = True
        Me.colortrazofondoorigen1.Text = "Colores originales"
        Me.colortrazofondoorigen1.UseVisualStyleBackColor = True
        '
        'LabVisibilidad1
        '
        Me.LabVisibilidad1.AutoSize = True
        Me.LabVisibilidad1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabVisibilidad1.ForeColor = System.Drawing.Color.Black
        Me.LabVisibilidad1.Location = New System.Drawing.Point(21, 30)
        Me.LabVisibilidad1.Name = "LabVisibilidad1"
        Me.LabVisibilidad1.Size = New System.Drawing.Size(62, 13)
        Me.LabVisibilidad1.TabIndex = 1
        Me.LabVisibilidad1.Text = "Visibilidad  :"
        '
        'TrackBarVisibilidad1
        '
        Me.TrackBarVisibilidad1.AutoSize = False
        Me.TrackBarVisibilidad1.BackColor = System.Drawing.Color.White
        Me.TrackBarVisibilidad1.Location = New System.Drawing.Point(89, 26)
        Me.TrackBarVisibilidad1.Maximum = 255
        Me.TrackBarVisibilidad1.Minimum = 1
        Me.TrackBarVisibilidad1.Name = "TrackBarVisibilidad1"
        Me.TrackBarVisibilidad1.Size = New System.Drawing.Size(112, 23)
        Me.TrackBarVisibilidad1.TabIndex = 2
        Me.TrackBarVisibilidad1.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBarVisibilidad1.Value = 255
        '
        'CheckFondo1
        '
        Me.CheckFondo1.AutoSize = True
        Me.CheckFondo1.Checked = True
        Me.CheckFondo1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckFondo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckFondo1.ForeColor = System.Drawing.Color.Black
        Me.CheckFondo1.Location = New System.Drawing.Point(16, 0)
        Me.CheckFondo1.Name = "CheckFondo1"
        Me.CheckFondo1.Size = New System.Drawing.Size(109, 17)
        Me.CheckFondo1.TabIndex = 0
        Me.CheckFondo1.Text = "Mostrar Fondo 1: "
        Me.CheckFondo1.UseVisualStyleBackColor = True
        '
        'GrupGrid
        '
        Me.GrupGrid.BackColor = System.Drawing.Color.Transparent
        Me.GrupGrid.Controls.Add(Me.numfijo)
        Me.GrupGrid.Controls.Add(Me.intervalo)
        Me.GrupGrid.Controls.Add(Me.nfijo)
        Me.GrupGrid.Controls.Add(Me.Label4)
        Me.GrupGrid.Controls.Add(Me.ComboGridintervalo)
        Me.GrupGrid.Controls.Add(Me.CheckGrid)
        Me.GrupGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrupGrid.Location = New System.Drawing.Point(13, 75)
        Me.GrupGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.GrupGrid.Name = "GrupGrid"
        Me.GrupGrid.Padding = New System.Windows.Forms.Padding(4)
        Me.GrupGrid.Size = New System.Drawing.Size(218, 95)
        Me.GrupGrid.TabIndex = 1
        Me.GrupGrid.TabStop = False
        Me.GrupGrid.Text = "                             "
        '
        'numfijo
        '
        Me.numfijo.Location = New System.Drawing.Point(164, 23)
        Me.numfijo.Margin = New System.Windows.Forms.Padding(4)
        Me.numfijo.Name = "numfijo"
        Me.numfijo.Size = New System.Drawing.Size(43, 20)
        Me.numfijo.TabIndex = 2
        Me.numfijo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'intervalo
        '
        Me.intervalo.AutoSize = True
        Me.intervalo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.intervalo.ForeColor = System.Drawing.Color.Black
        Me.intervalo.Location = New System.Drawing.Point(15, 59)
        Me.intervalo.Margin = New System.Windows.Forms.Padding(4)
        Me.intervalo.Name = "intervalo"
        Me.intervalo.Size = New System.Drawing.Size(120, 17)
        Me.intervalo.TabIndex = 3
        Me.intervalo.Text = "Intervalo cuadrícula"
        Me.intervalo.UseVisualStyleBackColor = True
        '
        'nfijo
        '
        Me.nfijo.AutoSize = True
        Me.nfijo.Checked = True
        Me.nfijo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nfijo.ForeColor = System.Drawing.Color.Black
        Me.nfijo.Location = New System.Drawing.Point(15, 25)
        Me.nfijo.Margin = New System.Windows.Forms.Padding(4)
        Me.nfijo.Name = "nfijo"
        Me.nfijo.Size = New System.Drawing.Size(141, 17)
        Me.nfijo.TabIndex = 1
        Me.nfijo.TabStop = True
        Me.nfijo.Text = "Nº  de líneas cuadrícula"
        Me.nfijo.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(464, 29)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "m."
        '
        'ComboGridintervalo
        '
        Me.ComboGridintervalo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboGridintervalo.FormattingEnabled = True
        Me.ComboGridintervalo.Location = New System.Drawing.Point(151, 55)
        Me.ComboGridintervalo.Margin = New System.Windows.Forms.Padding(4)
        Me.ComboGridintervalo.Name = "ComboGridintervalo"
        Me.ComboGridintervalo.Size = New System.Drawing.Size(55, 21)
        Me.ComboGridintervalo.TabIndex = 4
        '
        'CheckGrid
        '
        Me.CheckGrid.AutoSize = True
        Me.CheckGrid.BackColor = System.Drawing.Color.Transparent
        Me.CheckGrid.Checked = True
        Me.CheckGrid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckGrid.ForeColor = System.Drawing.Color.Black
        Me.CheckGrid.Location = New System.Drawing.Point(15, 0)
        Me.CheckGrid.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckGrid.Name = "CheckGrid"
        Me.CheckGrid.Size = New System.Drawing.Size(89, 17)
        Me.CheckGrid.TabIndex = 0
        Me.CheckGrid.Text = "Mostrar Grid: "
        Me.CheckGrid.UseVisualStyleBackColor = False
        '
        'Button_Cancelar
        '
        Me.Button_Cancelar.Location = New System.Drawing.Point(385, 319)
        Me.Button_Cancelar.Name = "Button_Cancelar"
        Me.Button_Cancelar.Size = New System.Drawing.Size(75, 23)
        Me.Button_Cancelar.TabIndex = 5
        Me.Button_Cancelar.Text = "Cancelar"
        Me.Button_Cancelar.UseVisualStyleBackColor = True
        '
        'Button_Aceptar
        '
        Me.Button_Aceptar.Location = New System.Drawing.Point(294, 319)
        Me.Button_Aceptar.Name = "Button_Aceptar"
        Me.Button_Aceptar.Size = New System.Drawing.Size(79, 22)
        Me.Button_Aceptar.TabIndex = 4
        Me.Button_Aceptar.Text = "Aceptar"
        Me.Button_Aceptar.UseVisualStyleBackColor = True
        '
        'lab1
        '
        Me.lab1.ForeColor = System.Drawing.Color.Black
        Me.lab1.Location = New System.Drawing.Point(28, 26)
        Me.lab1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lab1.Name = "lab1"
        Me.lab1.Size = New System.Drawing.Size(80, 19)
        Me.lab1.TabIndex = 4
        Me.lab1.Text = "Fondo :"
        Me.lab1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab2
        '
        Me.lab2.ForeColor = System.Drawing.Color.Black
        Me.lab2.Location = New System.Drawing.Point(219, 26)
        Me.lab2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lab2.Name = "lab2"
        Me.lab2.Size = New System.Drawing.Size(99, 12)
        Me.lab2.TabIndex = 5
        Me.lab2.Text = "Cuadrícula:"
        Me.lab2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'grup2
        '
        Me.grup2.Controls.Add(Me.Label1)
        Me.grup2.Controls.Add(Me.gradosgirofijo)
        Me.grup2.Controls.Add(Me.opcionOrientaGrua)
        Me.grup2.Controls.Add(Me.opcionOrientaFija)
        Me.grup2.Location = New System.Drawing.Point(242, 75)
        Me.grup2.Name = "grup2"
        Me.grup2.Size = New System.Drawing.Size(218, 95)
        Me.grup2.TabIndex = 7
        Me.grup2.TabStop = False
        Me.grup2.Text = "Orientación"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(148, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(11, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "º"
        '
        'gradosgirofijo
        '
        Me.gradosgirofijo.Location = New System.Drawing.Point(89, 22)
        Me.gradosgirofijo.Margin = New System.Windows.Forms.Padding(4)
        Me.gradosgirofijo.Name = "gradosgirofijo"
        Me.gradosgirofijo.Size = New System.Drawing.Size(52, 20)
        Me.gradosgirofijo.TabIndex = 6
        Me.gradosgirofijo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'opcionOrientaGrua
        '
        Me.opcionOrientaGrua.AutoSize = True
        Me.opcionOrientaGrua.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opcionOrientaGrua.ForeColor = System.Drawing.Color.Black
        Me.opcionOrientaGrua.Location = New System.Drawing.Point(13, 57)
        Me.opcionOrientaGrua.Margin = New System.Windows.Forms.Padding(4)
        Me.opcionOrientaGrua.Name = "opcionOrientaGrua"
        Me.opcionOrientaGrua.Size = New System.Drawing.Size(94, 17)
        Me.opcionOrientaGrua.TabIndex = 7
        Me.opcionOrientaGrua.Text = "Dirección grúa"
        Me.opcionOrientaGrua.UseVisualStyleBackColor = True
        '
        'opcionOrientaFija
        '
        Me.opcionOrientaFija.AutoSize = True
        Me.opcionOrientaFija.Checked = True
        Me.opcionOrientaFija.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opcionOrientaFija.ForeColor = System.Drawing.Color.Black
        Me.opcionOrientaFija.Location = New System.Drawing.Point(13, 23)
        Me.opcionOrientaFija.Margin = New System.Windows.Forms.Padding(4)
        Me.opcionOrientaFija.Name = "opcionOrientaFija"
        Me.opcionOrientaFija.Size = New System.Drawing.Size(41, 17)
        Me.opcionOrientaFija.TabIndex = 5
        Me.opcionOrientaFija.TabStop = True
        Me.opcionOrientaFija.Text = "Fija"
        Me.opcionOrientaFija.UseVisualStyleBackColor = True
        '
        'Form_configGraficos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(472, 351)
        Me.Controls.Add(Me.grup2)
        Me.Controls.Add(Me.Button_Cancelar)
        Me.Controls.Add(Me.Button_Aceptar)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox12)
        Me.Controls.Add(Me.GrupGrid)
        Me.Controls.Add(Me.grup1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_configGraficos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "    Gráficos"
        Me.grup1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.TrackBarVisibilidad2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.TrackBarVisibilidad1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrupGrid.ResumeLayout(False)
        Me.GrupGrid.PerformLayout()
        Me.grup2.ResumeLayout(False)
        Me.grup2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grup1 As System.Windows.Forms.GroupBox
    Friend WithEvents colrejilla As System.Windows.Forms.Button
    Friend WithEvents colfondo As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckVerTextoFondo2 As System.Windows.Forms.CheckBox
    Friend WithEvents coltrazofijo2 As System.Windows.Forms.Button
    Friend WithEvents colortrazofondofijo2 As System.Windows.Forms.RadioButton
    Friend WithEvents colortrazofondoorigen2 As System.Windows.Forms.RadioButton
    Friend WithEvents LabVisibilidad2 As System.Windows.Forms.Label
    Friend WithEvents TrackBarVisibilidad2 As System.Windows.Forms.TrackBar
    Friend WithEvents CheckFondo2 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckVerTextoFondo1 As System.Windows.Forms.CheckBox
    Friend WithEvents coltrazofijo1 As System.Windows.Forms.Button
    Friend WithEvents colortrazofondofijo1 As System.Windows.Forms.RadioButton
    Friend WithEvents colortrazofondoorigen1 As System.Windows.Forms.RadioButton
    Friend WithEvents LabVisibilidad1 As System.Windows.Forms.Label
    Friend WithEvents TrackBarVisibilidad1 As System.Windows.Forms.TrackBar
    Friend WithEvents CheckFondo1 As System.Windows.Forms.CheckBox
    Friend WithEvents GrupGrid As System.Windows.Forms.GroupBox
    Friend WithEvents numfijo As System.Windows.Forms.TextBox
    Friend WithEvents intervalo As System.Windows.Forms.RadioButton
    Friend WithEvents nfijo As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboGridintervalo As System.Windows.Forms.ComboBox
    Friend WithEvents CheckGrid As System.Windows.Forms.CheckBox
    Friend WithEvents Button_Cancelar As System.Windows.Forms.Button
    Friend WithEvents Button_Aceptar As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents lab2 As System.Windows.Forms.Label
    Friend WithEvents lab1 As System.Windows.Forms.Label
    Friend WithEvents grup2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gradosgirofijo As System.Windows.Forms.TextBox
    Friend WithEvents opcionOrientaGrua As System.Windows.Forms.RadioButton
    Friend WithEvents opcionOrientaFija As System.Windows.Forms.RadioButton
End Class
