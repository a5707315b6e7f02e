<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_seleccionCampos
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grupSeleccion = New System.Windows.Forms.GroupBox()
        Me.combotipo = New System.Windows.Forms.ComboBox()
        Me.Button_bajar = New System.Windows.Forms.Button()
        Me.Button_subir = New System.Windows.Forms.Button()
        Me.lab2 = New System.Windows.Forms.Label()
        Me.lab3 = New System.Windows.Forms.Label()
        Me.Button_quitar = New System.Windows.Forms.Button()
        Me.Button_quitarTodos = New System.Windows.Forms.Button()
        Me.Button_añadirTodos = New System.Windows.Forms.Button()
        Me.Button_añadir = New System.Windows.Forms.Button()
        Me.gridSeleccionado = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gridopciones = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_Salir = New System.Windows.Forms.Button()
        Me.dialogoFormato = New System.Windows.Forms.SaveFileDialog()
        Me.comboForms = New System.Windows.Forms.ComboBox()
        Me.Button_Eliminar = New System.Windows.Forms.Button()
        Me.Button_Guardar = New System.Windows.Forms.Button()
        Me.lab1 = New System.Windows.Forms.Label()
        Me.grupSeleccion.SuspendLayout()
        CType(Me.gridSeleccionado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridopciones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grupSeleccion
        '
        Me.grupSeleccion.Controls.Add(Me.combotipo)
        Me.grupSeleccion.Controls.Add(Me.Button_bajar)
        Me.grupSeleccion.Controls.Add(Me.Button_subir)
        Me.grupSeleccion.Controls.Add(Me.lab2)
        Me.grupSeleccion.Controls.Add(Me.lab3)
        Me.grupSeleccion.Controls.Add(Me.Button_quitar)
        Me.grupSeleccion.Controls.Add(Me.Button_quitarTodos)
        Me.grupSeleccion.Controls.Add(Me.Button_añadirTodos)
        Me.grupSeleccion.Controls.Add(Me.Button_añadir)
        Me.grupSeleccion.Controls.Add(Me.gridSeleccionado)
        Me.grupSeleccion.Controls.Add(Me.gridopciones)
        Me.grupSeleccion.Location = New System.Drawing.Point(10, 49)
        Me.grupSeleccion.Name = "grupSeleccion"
        Me.grupSeleccion.Size = New System.Drawing.Size(538, 341)
        Me.grupSeleccion.TabIndex = 0
        Me.grupSeleccion.TabStop = False
        Me.grupSeleccion.Text = "Selección Formato"
        '
        'combotipo
        '
        Me.combotipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combotipo.FormattingEnabled = True
        Me.combotipo.Location = New System.Drawing.Point(312, 309)
        Me.combotipo.Name = "combotipo"
        Me.combotipo.Size = New System.Drawing.Size(181, 21)
        Me.combotipo.TabIndex = 19
        '
        'Button_bajar
        '
        Me.Button_bajar.BackgroundImage = Global.Neptune_Crane.My.Resources.Resources.Arrow_sans_down_32
        Me.Button_bajar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_bajar.Location = New System.Drawing.Point(501, 171)
        Me.Button_bajar.Name = "Button_bajar"
        Me.Button_bajar.Size = New System.Drawing.Size(20, 32)
        Me.Button_bajar.TabIndex = 18
        Me.Button_bajar.UseVisualStyleBackColor = True
        '
        'Button_subir
        '
        Me.Button_subir.BackgroundImage = Global.Neptune_Crane.My.Resources.Resources.Arrow_sans_up_32
        Me.Button_subir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_subir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_subir.Location = New System.Drawing.Point(501, 117)
        Me.Button_subir.Name = "Button_subir"
        Me.Button_subir.Size = New System.Drawing.Size(20, 32)
        Me.Button_subir.TabIndex = 17
        Me.Button_subir.UseVisualStyleBackColor = True
        '
        'lab2
        '
        Me.lab2.AutoSize = True
        Me.lab2.Location = New System.Drawing.Point(16, 25)
        Me.lab2.Name = "lab2"
        Me.lab2.Size = New System.Drawing.Size(55, 13)
        Me.lab2.TabIndex = 15
        Me.lab2.Text = "Opciones:"
        '
        'lab3
        '
        Me.lab3.AutoSize = True
        Me.lab3.Location = New System.Drawing.Point(308, 25)
        Me.lab3.Name = "lab3"
        Me.lab3.Size = New System.Drawing.Size(75, 13)
        Me.lab3.TabIndex = 14
        Me.lab3.Text = "Seleccionado:"
        '
        'Button_quitar
        '
        Me.Button_quitar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button_quitar.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_quitar.Location = New System.Drawing.Point(218, 130)
        Me.Button_quitar.Name = "Button_quitar"
        Me.Button_quitar.Size = New System.Drawing.Size(79, 22)
        Me.Button_quitar.TabIndex = 13
        Me.Button_quitar.Text = "<"
        Me.Button_quitar.UseVisualStyleBackColor = True
        '
        'Button_quitarTodos
        '
        Me.Button_quitarTodos.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button_quitarTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_quitarTodos.Location = New System.Drawing.Point(218, 208)
        Me.Button_quitarTodos.Name = "Button_quitarTodos"
        Me.Button_quitarTodos.Size = New System.Drawing.Size(79, 22)
        Me.Button_quitarTodos.TabIndex = 12
        Me.Button_quitarTodos.Text = "<<<"
        Me.Button_quitarTodos.UseVisualStyleBackColor = True
        '
        'Button_añadirTodos
        '
        Me.Button_añadirTodos.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button_añadirTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_añadirTodos.Location = New System.Drawing.Point(218, 180)
        Me.Button_añadirTodos.Name = "Button_añadirTodos"
        Me.Button_añadirTodos.Size = New System.Drawing.Size(79, 22)
        Me.Button_añadirTodos.TabIndex = 11
        Me.Button_añadirTodos.Text = ">>>"
        Me.Button_añadirTodos.UseVisualStyleBackColor = True
        '
        'Button_añadir
        '
        Me.Button_añadir.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Button_añadir.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_añadir.Location = New System.Drawing.Point(218, 102)
        Me.Button_añadir.Name = "Button_añadir"
        Me.Button_añadir.Size = New System.Drawing.Size(79, 22)
        Me.Button_añadir.TabIndex = 10
        Me.Button_añadir.Text = ">"
        Me.Button_añadir.UseVisualStyleBackColor = True
        '
        'gridSeleccionado
        '
        Me.gridSeleccionado.AllowUserToAddRows = False
        Me.gridSeleccionado.AllowUserToDeleteRows = False
        Me.gridSeleccionado.AllowUserToResizeColumns = False
        Me.gridSeleccionado.AllowUserToResizeRows = False
        Me.gridSeleccionado.BackgroundColor = System.Drawing.Color.White
        Me.gridSeleccionado.CausesValidation = False
        Me.gridSeleccionado.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gray
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridSeleccionado.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gridSeleccionado.ColumnHeadersHeight = 26
        Me.gridSeleccionado.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gridSeleccionado.ColumnHeadersVisible = False
        Me.gridSeleccionado.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridSeleccionado.DefaultCellStyle = DataGridViewCellStyle5
        Me.gridSeleccionado.GridColor = System.Drawing.Color.White
        Me.gridSeleccionado.Location = New System.Drawing.Point(311, 42)
        Me.gridSeleccionado.Margin = New System.Windows.Forms.Padding(4)
        Me.gridSeleccionado.MultiSelect = False
        Me.gridSeleccionado.Name = "gridSeleccionado"
        Me.gridSeleccionado.ReadOnly = True
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridSeleccionado.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.gridSeleccionado.RowHeadersVisible = False
        Me.gridSeleccionado.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.gridSeleccionado.RowTemplate.Height = 18
        Me.gridSeleccionado.RowTemplate.ReadOnly = True
        Me.gridSeleccionado.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridSeleccionado.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridSeleccionado.ShowCellToolTips = False
        Me.gridSeleccionado.Size = New System.Drawing.Size(183, 257)
        Me.gridSeleccionado.TabIndex = 4
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn2.Frozen = True
        Me.DataGridViewTextBoxColumn2.HeaderText = "opcion"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.Width = 150
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn3.Frozen = True
        Me.DataGridViewTextBoxColumn3.HeaderText = "nº "
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn3.Width = 20
        '
        'gridopciones
        '
        Me.gridopciones.AllowUserToAddRows = False
        Me.gridopciones.AllowUserToDeleteRows = False
        Me.gridopciones.AllowUserToResizeColumns = False
        Me.gridopciones.AllowUserToResizeRows = False
        Me.gridopciones.BackgroundColor = System.Drawing.Color.White
        Me.gridopciones.CausesValidation = False
        Me.gridopciones.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.Gray
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridopciones.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.gridopciones.ColumnHeadersHeight = 26
        Me.gridopciones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gridopciones.ColumnHeadersVisible = False
        Me.gridopciones.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Column1})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridopciones.DefaultCellStyle = DataGridViewCellStyle9
        Me.gridopciones.GridColor = System.Drawing.Color.White
        Me.gridopciones.Location = New System.Drawing.Point(19, 42)
        Me.gridopciones.Margin = New System.Windows.Forms.Padding(4)
        Me.gridopciones.MultiSelect = False
        Me.gridopciones.Name = "gridopciones"
        Me.gridopciones.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridopciones.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.gridopciones.RowHeadersVisible = False
        Me.gridopciones.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.gridopciones.RowTemplate.Height = 18
        Me.gridopciones.RowTemplate.ReadOnly = True
        Me.gridopciones.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gridopciones.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridopciones.ShowCellToolTips = False
        Me.gridopciones.Size = New System.Drawing.Size(183, 288)
        Me.gridopciones.TabIndex = 3
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn1.Frozen = True
        Me.DataGridViewTextBoxColumn1.HeaderText = "opcion"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.Width = 150
        '
        'Column1
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column1.Frozen = True
        Me.Column1.HeaderText = "nº "
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.Width = 20
        '
        'Button_Salir
        '
        Me.Button_Salir.Location = New System.Drawing.Point(469, 396)
        Me.Button_Salir.Name = "Button_Salir"
        Me.Button_Salir.Size = New System.Drawing.Size(79, 22)
        Me.Button_Salir.TabIndex = 10
        Me.Button_Salir.Text = "Salir"
        Me.Button_Salir.UseVisualStyleBackColor = True
        '
        'comboForms
        '
        Me.comboForms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comboForms.FormattingEnabled = True
        Me.comboForms.Location = New System.Drawing.Point(138, 14)
        Me.comboForms.Name = "comboForms"
        Me.comboForms.Size = New System.Drawing.Size(207, 23)
        Me.comboForms.TabIndex = 21
        '
        'Button_Eliminar
        '
        Me.Button_Eliminar.BackgroundImage = Global.Neptune_Crane.My.Resources.Resources.Deletered_256
        Me.Button_Eliminar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Eliminar.Location = New System.Drawing.Point(382, 12)
        Me.Button_Eliminar.Name = "Button_Eliminar"
        Me.Button_Eliminar.Size = New System.Drawing.Size(26, 26)
        Me.Button_Eliminar.TabIndex = 23
        Me.Button_Eliminar.UseVisualStyleBackColor = True
        '
        'Button_Guardar
        '
        Me.Button_Guardar.BackgroundImage = Global.Neptune_Crane.My.Resources.Resources.Save_As_32
        Me.Button_Guardar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Guardar.Location = New System.Drawing.Point(351, 12)
        Me.Button_Guardar.Name = "Button_Guardar"
        Me.Button_Guardar.Size = New System.Drawing.Size(26, 26)
        Me.Button_Guardar.TabIndex = 22
        Me.Button_Guardar.UseVisualStyleBackColor = True
        '
        'lab1
        '
        Me.lab1.AutoSize = True
        Me.lab1.Location = New System.Drawing.Point(65, 19)
        Me.lab1.Name = "lab1"
        Me.lab1.Size = New System.Drawing.Size(48, 13)
        Me.lab1.TabIndex = 24
        Me.lab1.Text = "Formato:"
        '
        'Form_seleccionCampos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(558, 427)
        Me.Controls.Add(Me.lab1)
        Me.Controls.Add(Me.Button_Eliminar)
        Me.Controls.Add(Me.Button_Guardar)
        Me.Controls.Add(Me.comboForms)
        Me.Controls.Add(Me.Button_Salir)
        Me.Controls.Add(Me.grupSeleccion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_seleccionCampos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selección"
        Me.grupSeleccion.ResumeLayout(False)
        Me.grupSeleccion.PerformLayout()
        CType(Me.gridSeleccionado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridopciones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grupSeleccion As System.Windows.Forms.GroupBox
    Friend WithEvents gridSeleccionado As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents gridopciones As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lab2 As System.Windows.Forms.Label
    Friend WithEvents lab3 As System.Windows.Forms.Label
    Friend WithEvents Button_quitar As System.Windows.Forms.Button
    Friend WithEvents Button_quitarTodos As System.Windows.Forms.Button
    Friend WithEvents Button_añadirTodos As System.Windows.Forms.Button
    Friend WithEvents Button_añadir As System.Windows.Forms.Button
    Friend WithEvents Button_Salir As System.Windows.Forms.Button
    Friend WithEvents dialogoFormato As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Button_bajar As System.Windows.Forms.Button
    Friend WithEvents Button_subir As System.Windows.Forms.Button
    Friend WithEvents comboForms As System.Windows.Forms.ComboBox
    Friend WithEvents Button_Guardar As System.Windows.Forms.Button
    Friend WithEvents Button_Eliminar As System.Windows.Forms.Button
    Friend WithEvents lab1 As System.Windows.Forms.Label
    Friend WithEvents combotipo As System.Windows.Forms.ComboBox
End Class
