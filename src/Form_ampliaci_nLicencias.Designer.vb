<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ampliaciónLicencias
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
        Me.grupo1 = New System.Windows.Forms.GroupBox()
        Me.Textid8 = New System.Windows.Forms.TextBox()
        Me.Textid7 = New System.Windows.Forms.TextBox()
        Me.Textid6 = New System.Windows.Forms.TextBox()
        Me.Textid5 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.grupo2 = New System.Windows.Forms.GroupBox()
        Me.eligeFichID = New System.Windows.Forms.Button()
        Me.Button_GenerarFichero = New System.Windows.Forms.Button()
        Me.nomfichID = New System.Windows.Forms.Label()
        Me.Button_GenerarID = New System.Windows.Forms.Button()
        Me.Textid4 = New System.Windows.Forms.TextBox()
        Me.Textid3 = New System.Windows.Forms.TextBox()
        Me.Textid2 = New System.Windows.Forms.TextBox()
        Me.Textid1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grupo3 = New System.Windows.Forms.GroupBox()
        Me.grupo4 = New System.Windows.Forms.GroupBox()
        Me.eligeFichCLV = New System.Windows.Forms.Button()
        Me.nomfichCLV = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextCLV5 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextCLV8 = New System.Windows.Forms.TextBox()
        Me.TextCLV7 = New System.Windows.Forms.TextBox()
        Me.TextCLV6 = New System.Windows.Forms.TextBox()
        Me.Button_Ampliar = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextCLV1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextCLV4 = New System.Windows.Forms.TextBox()
        Me.TextCLV3 = New System.Windows.Forms.TextBox()
        Me.TextCLV2 = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dialogopeticionID = New System.Windows.Forms.SaveFileDialog()
        Me.Button_Salir = New System.Windows.Forms.Button()
        Me.dialogoampliacionCLV = New System.Windows.Forms.OpenFileDialog()
        Me.grupo1.SuspendLayout()
        Me.grupo2.SuspendLayout()
        Me.grupo3.SuspendLayout()
        Me.grupo4.SuspendLayout()
        Me.SuspendLayout()
        '
        'grupo1
        '
        Me.grupo1.BackColor = System.Drawing.Color.Transparent
        Me.grupo1.Controls.Add(Me.Textid8)
        Me.grupo1.Controls.Add(Me.Textid7)
        Me.grupo1.Controls.Add(Me.Textid6)
        Me.grupo1.Controls.Add(Me.Textid5)
        Me.grupo1.Controls.Add(Me.Label8)
        Me.grupo1.Controls.Add(Me.Label9)
        Me.grupo1.Controls.Add(Me.Label10)
        Me.grupo1.Controls.Add(Me.Label11)
        Me.grupo1.Controls.Add(Me.grupo2)
        Me.grupo1.Controls.Add(Me.Button_GenerarID)
        Me.grupo1.Controls.Add(Me.Textid4)
        Me.grupo1.Controls.Add(Me.Textid3)
        Me.grupo1.Controls.Add(Me.Textid2)
        Me.grupo1.Controls.Add(Me.Textid1)
        Me.grupo1.Controls.Add(Me.Label7)
        Me.grupo1.Controls.Add(Me.Label6)
        Me.grupo1.Controls.Add(Me.Label5)
        Me.grupo1.Controls.Add(Me.Label4)
        Me.grupo1.ForeColor = System.Drawing.Color.Black
        Me.grupo1.Location = New System.Drawing.Point(12, 12)
        Me.grupo1.Name = "grupo1"
        Me.grupo1.Size = New System.Drawing.Size(648, 206)
        Me.grupo1.TabIndex = 0
        Me.grupo1.TabStop = False
        Me.grupo1.Text = "Petición Ampliación  "
        '
        'Textid8
        '
        Me.Textid8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Textid8.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Textid8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Textid8.Location = New System.Drawing.Point(412, 95)
        Me.Textid8.Name = "Textid8"
        Me.Textid8.ReadOnly = True
        Me.Textid8.Size = New System.Drawing.Size(125, 21)
        Me.Textid8.TabIndex = 15
        Me.Textid8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Textid7
        '
        Me.Textid7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Textid7.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Textid7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Textid7.Location = New System.Drawing.Point(281, 95)
        Me.Textid7.Name = "Textid7"
        Me.Textid7.ReadOnly = True
        Me.Textid7.Size = New System.Drawing.Size(125, 21)
        Me.Textid7.TabIndex = 13
        Me.Textid7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Textid6
        '
        Me.Textid6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Textid6.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Textid6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Textid6.Location = New System.Drawing.Point(154, 95)
        Me.Textid6.Name = "Textid6"
        Me.Textid6.ReadOnly = True
        Me.Textid6.Size = New System.Drawing.Size(121, 21)
        Me.Textid6.TabIndex = 11
        Me.Textid6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Textid5
        '
        Me.Textid5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Textid5.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Textid5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Textid5.Location = New System.Drawing.Point(23, 95)
        Me.Textid5.Name = "Textid5"
        Me.Textid5.ReadOnly = True
        Me.Textid5.Size = New System.Drawing.Size(125, 21)
        Me.Textid5.TabIndex = 9
        Me.Textid5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(463, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(22, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Id8"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(337, 77)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(22, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Id7"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(201, 77)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(22, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Id6"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(74, 77)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Id5"
        '
        'grupo2
        '
        Me.grupo2.BackColor = System.Drawing.Color.Transparent
        Me.grupo2.Controls.Add(Me.eligeFichID)
        Me.grupo2.Controls.Add(Me.Button_GenerarFichero)
        Me.grupo2.Controls.Add(Me.nomfichID)
        Me.grupo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grupo2.ForeColor = System.Drawing.Color.Black
        Me.grupo2.Location = New System.Drawing.Point(18, 134)
        Me.grupo2.Name = "grupo2"
        Me.grupo2.Size = New System.Drawing.Size(487, 57)
        Me.grupo2.TabIndex = 17
        Me.grupo2.TabStop = False
        Me.grupo2.Text = "Generar fichero petición ID : "
        '
        'eligeFichID
        '
        Me.eligeFichID.BackColor = System.Drawing.Color.Transparent
        Me.eligeFichID.BackgroundImage = My.Resources.Resources.carpeta_OK_OEM
        Me.eligeFichID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.eligeFichID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.eligeFichID.FlatAppearance.BorderSize = 0
        Me.eligeFichID.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.eligeFichID.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.eligeFichID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.eligeFichID.Location = New System.Drawing.Point(358, 24)
        Me.eligeFichID.Margin = New System.Windows.Forms.Padding(4)
        Me.eligeFichID.Name = "eligeFichID"
        Me.eligeFichID.Size = New System.Drawing.Size(20, 20)
        Me.eligeFichID.TabIndex = 1
        Me.eligeFichID.TabStop = False
        Me.eligeFichID.UseVisualStyleBackColor = False
        '
        'Button_GenerarFichero
        '
        Me.Button_GenerarFichero.Location = New System.Drawing.Point(394, 23)
        Me.Button_GenerarFichero.Name = "Button_GenerarFichero"
        Me.Button_GenerarFichero.Size = New System.Drawing.Size(79, 22)
        Me.Button_GenerarFichero.TabIndex = 2
        Me.Button_GenerarFichero.Text = "Generar"
        Me.Button_GenerarFichero.UseVisualStyleBackColor = True
        '
        'nomfichID
        '
        Me.nomfichID.AutoEllipsis = True
        Me.nomfichID.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.nomfichID.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.nomfichID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nomfichID.ForeColor = System.Drawing.Color.Blue
        Me.nomfichID.Location = New System.Drawing.Point(16, 23)
        Me.nomfichID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.nomfichID.Name = "nomfichID"
        Me.nomfichID.Size = New System.Drawing.Size(325, 22)
        Me.nomfichID.TabIndex = 0
        '
        'Button_GenerarID
        '
        Me.Button_GenerarID.Location = New System.Drawing.Point(553, 94)
        Me.Button_GenerarID.Name = "Button_GenerarID"
        Me.Button_GenerarID.Size = New System.Drawing.Size(79, 22)
        Me.Button_GenerarID.TabIndex = 16
        Me.Button_GenerarID.Text = "Generar ID"
        Me.Button_GenerarID.UseVisualStyleBackColor = True
        '
        'Textid4
        '
        Me.Textid4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Textid4.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Textid4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Textid4.Location = New System.Drawing.Point(412, 41)
        Me.Textid4.Name = "Textid4"
        Me.Textid4.ReadOnly = True
        Me.Textid4.Size = New System.Drawing.Size(125, 21)
        Me.Textid4.TabIndex = 7
        Me.Textid4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Textid3
        '
        Me.Textid3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Textid3.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Textid3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Textid3.Location = New System.Drawing.Point(281, 41)
        Me.Textid3.Name = "Textid3"
        Me.Textid3.ReadOnly = True
        Me.Textid3.Size = New System.Drawing.Size(125, 21)
        Me.Textid3.TabIndex = 5
        Me.Textid3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Textid2
        '
        Me.Textid2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Textid2.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Textid2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Textid2.Location = New System.Drawing.Point(154, 41)
        Me.Textid2.Name = "Textid2"
        Me.Textid2.ReadOnly = True
        Me.Textid2.Size = New System.Drawing.Size(121, 21)
        Me.Textid2.TabIndex = 3
        Me.Textid2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Textid1
        '
        Me.Textid1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Textid1.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Textid1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Textid1.Location = New System.Drawing.Point(23, 41)
        Me.Textid1.MaxLength = 7
        Me.Textid1.Name = "Textid1"
        Me.Textid1.ReadOnly = True
        Me.Textid1.Size = New System.Drawing.Size(125, 21)
        Me.Textid1.TabIndex = 1
        Me.Textid1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(463, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(22, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Id4"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(337, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Id3"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(201, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Id2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(74, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Id1"
        '
        'grupo3
        '
        Me.grupo3.BackColor = System.Drawing.Color.Transparent
        Me.grupo3.Controls.Add(Me.grupo4)
        Me.grupo3.Controls.Add(Me.Label14)
        Me.grupo3.Controls.Add(Me.TextCLV5)
        Me.grupo3.Controls.Add(Me.Label15)
        Me.grupo3.Controls.Add(Me.Label16)
        Me.grupo3.Controls.Add(Me.Label17)
        Me.grupo3.Controls.Add(Me.TextCLV8)
        Me.grupo3.Controls.Add(Me.TextCLV7)
        Me.grupo3.Controls.Add(Me.TextCLV6)
        Me.grupo3.Controls.Add(Me.Button_Ampliar)
        Me.grupo3.Controls.Add(Me.Label2)
        Me.grupo3.Controls.Add(Me.TextCLV1)
        Me.grupo3.Controls.Add(Me.Label3)
        Me.grupo3.Controls.Add(Me.Label12)
        Me.grupo3.Controls.Add(Me.Label13)
        Me.grupo3.Controls.Add(Me.TextCLV4)
        Me.grupo3.Controls.Add(Me.TextCLV3)
        Me.grupo3.Controls.Add(Me.TextCLV2)
        Me.grupo3.ForeColor = System.Drawing.Color.Black
        Me.grupo3.Location = New System.Drawing.Point(12, 224)
        Me.grupo3.Name = "grupo3"
        Me.grupo3.Size = New System.Drawing.Size(648, 206)
        Me.grupo3.TabIndex = 1
        Me.grupo3.TabStop = False
        Me.grupo3.Text = "Ampliación - Activación "
        '
        'grupo4
        '
        Me.grupo4.BackColor = System.Drawing.Color.Transparent
        Me.grupo4.Controls.Add(Me.eligeFichCLV)
        Me.grupo4.Controls.Add(Me.nomfichCLV)
        Me.grupo4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grupo4.ForeColor = System.Drawing.Color.Black
        Me.grupo4.Location = New System.Drawing.Point(23, 132)
        Me.grupo4.Name = "grupo4"
        Me.grupo4.Size = New System.Drawing.Size(388, 57)
        Me.grupo4.TabIndex = 19
        Me.grupo4.TabStop = False
        Me.grupo4.Text = "Importar fichero ampliación CLV : "
        '
        'eligeFichCLV
        '
        Me.eligeFichCLV.BackColor = System.Drawing.Color.Transparent
        Me.eligeFichCLV.BackgroundImage = My.Resources.Resources.carpeta_OK_OEM
        Me.eligeFichCLV.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.eligeFichCLV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.eligeFichCLV.FlatAppearance.BorderSize = 0
        Me.eligeFichCLV.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.eligeFichCLV.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.eligeFichCLV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.eligeFichCLV.Location = New System.Drawing.Point(358, 24)
        Me.eligeFichCLV.Margin = New System.Windows.Forms.Padding(4)
        Me.eligeFichCLV.Name = "eligeFichCLV"
        Me.eligeFichCLV.Size = New System.Drawing.Size(20, 20)
        Me.eligeFichCLV.TabIndex = 1
        Me.eligeFichCLV.TabStop = False
        Me.eligeFichCLV.UseVisualStyleBackColor = False
        '
        'nomfichCLV
        '
        Me.nomfichCLV.AutoEllipsis = True
        Me.nomfichCLV.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.nomfichCLV.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.nomfichCLV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nomfichCLV.ForeColor = System.Drawing.Color.Blue
        Me.nomfichCLV.Location = New System.Drawing.Point(16, 23)
        Me.nomfichCLV.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.nomfichCLV.Name = "nomfichCLV"
        Me.nomfichCLV.Size = New System.Drawing.Size(325, 22)
        Me.nomfichCLV.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(463, 71)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(28, 13)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Clv8"
        '
        'TextCLV5
        '
        Me.TextCLV5.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCLV5.Location = New System.Drawing.Point(23, 87)
        Me.TextCLV5.MaxLength = 8
        Me.TextCLV5.Name = "TextCLV5"
        Me.TextCLV5.Size = New System.Drawing.Size(125, 22)
        Me.TextCLV5.TabIndex = 9
        Me.TextCLV5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(337, 71)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(28, 13)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "Clv7"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(201, 71)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(28, 13)
        Me.Label16.TabIndex = 10
        Me.Label16.Text = "Clv6"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(74, 71)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(28, 13)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Clv5"
        '
        'TextCLV8
        '
        Me.TextCLV8.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCLV8.Location = New System.Drawing.Point(412, 87)
        Me.TextCLV8.MaxLength = 8
        Me.TextCLV8.Name = "TextCLV8"
        Me.TextCLV8.Size = New System.Drawing.Size(125, 22)
        Me.TextCLV8.TabIndex = 15
        Me.TextCLV8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextCLV7
        '
        Me.TextCLV7.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCLV7.Location = New System.Drawing.Point(281, 87)
        Me.TextCLV7.MaxLength = 8
        Me.TextCLV7.Name = "TextCLV7"
        Me.TextCLV7.Size = New System.Drawing.Size(125, 22)
        Me.TextCLV7.TabIndex = 13
        Me.TextCLV7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextCLV6
        '
        Me.TextCLV6.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCLV6.Location = New System.Drawing.Point(154, 87)
        Me.TextCLV6.MaxLength = 8
        Me.TextCLV6.Name = "TextCLV6"
        Me.TextCLV6.Size = New System.Drawing.Size(121, 22)
        Me.TextCLV6.TabIndex = 11
        Me.TextCLV6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button_Ampliar
        '
        Me.Button_Ampliar.Location = New System.Drawing.Point(553, 86)
        Me.Button_Ampliar.Name = "Button_Ampliar"
        Me.Button_Ampliar.Size = New System.Drawing.Size(79, 22)
        Me.Button_Ampliar.TabIndex = 16
        Me.Button_Ampliar.Text = "Ampliar"
        Me.Button_Ampliar.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(463, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Clv4"
        '
        'TextCLV1
        '
        Me.TextCLV1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCLV1.Location = New System.Drawing.Point(23, 42)
        Me.TextCLV1.MaxLength = 7
        Me.TextCLV1.Name = "TextCLV1"
        Me.TextCLV1.Size = New System.Drawing.Size(125, 22)
        Me.TextCLV1.TabIndex = 1
        Me.TextCLV1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(337, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Clv3"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(201, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(28, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Clv2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(74, 26)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Clv1"
        '
        'TextCLV4
        '
        Me.TextCLV4.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCLV4.Location = New System.Drawing.Point(412, 42)
        Me.TextCLV4.MaxLength = 7
        Me.TextCLV4.Name = "TextCLV4"
        Me.TextCLV4.Size = New System.Drawing.Size(125, 22)
        Me.TextCLV4.TabIndex = 7
        Me.TextCLV4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextCLV3
        '
        Me.TextCLV3.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCLV3.Location = New System.Drawing.Point(281, 42)
        Me.TextCLV3.MaxLength = 7
        Me.TextCLV3.Name = "TextCLV3"
        Me.TextCLV3.Size = New System.Drawing.Size(125, 22)
        Me.TextCLV3.TabIndex = 5
        Me.TextCLV3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextCLV2
        '
        Me.TextCLV2.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCLV2.Location = New System.Drawing.Point(154, 42)
        Me.TextCLV2.MaxLength = 7
        Me.TextCLV2.Name = "TextCLV2"
        Me.TextCLV2.Size = New System.Drawing.Size(121, 22)
        Me.TextCLV2.TabIndex = 3
        Me.TextCLV2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.Location = New System.Drawing.Point(652, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(18, 15)
        Me.Panel1.TabIndex = 3
        '
        'Button_Salir
        '
        Me.Button_Salir.Location = New System.Drawing.Point(565, 436)
        Me.Button_Salir.Name = "Button_Salir"
        Me.Button_Salir.Size = New System.Drawing.Size(79, 22)
        Me.Button_Salir.TabIndex = 2
        Me.Button_Salir.Text = "Salir"
        Me.Button_Salir.UseVisualStyleBackColor = True
        '
        'dialogoampliacionCLV
        '
        Me.dialogoampliacionCLV.CheckFileExists = False
        Me.dialogoampliacionCLV.CheckPathExists = False
        '
        'Form_ampliaciónLicencias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(671, 470)
        Me.Controls.Add(Me.Button_Salir)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grupo3)
        Me.Controls.Add(Me.grupo1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_ampliaciónLicencias"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Activación - Ampliación  Licencias"
        Me.TopMost = True
        Me.grupo1.ResumeLayout(False)
        Me.grupo1.PerformLayout()
        Me.grupo2.ResumeLayout(False)
        Me.grupo3.ResumeLayout(False)
        Me.grupo3.PerformLayout()
        Me.grupo4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grupo1 As System.Windows.Forms.GroupBox
    Friend WithEvents Textid4 As System.Windows.Forms.TextBox
    Friend WithEvents Textid3 As System.Windows.Forms.TextBox
    Friend WithEvents Textid2 As System.Windows.Forms.TextBox
    Friend WithEvents Textid1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grupo2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_GenerarFichero As System.Windows.Forms.Button
    Friend WithEvents nomfichID As System.Windows.Forms.Label
    Friend WithEvents Button_GenerarID As System.Windows.Forms.Button
    Friend WithEvents grupo3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Ampliar As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextCLV1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextCLV4 As System.Windows.Forms.TextBox
    Friend WithEvents TextCLV3 As System.Windows.Forms.TextBox
    Friend WithEvents TextCLV2 As System.Windows.Forms.TextBox
    Friend WithEvents Textid8 As System.Windows.Forms.TextBox
    Friend WithEvents Textid7 As System.Windows.Forms.TextBox
    Friend WithEvents Textid6 As System.Windows.Forms.TextBox
    Friend WithEvents Textid5 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextCLV5 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextCLV8 As System.Windows.Forms.TextBox
    Friend WithEvents TextCLV7 As System.Windows.Forms.TextBox
    Friend WithEvents TextCLV6 As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents eligeFichID As System.Windows.Forms.Button
    Friend WithEvents dialogopeticionID As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Button_Salir As System.Windows.Forms.Button
    Friend WithEvents grupo4 As System.Windows.Forms.GroupBox
    Friend WithEvents eligeFichCLV As System.Windows.Forms.Button
    Friend WithEvents nomfichCLV As System.Windows.Forms.Label
    Friend WithEvents dialogoampliacionCLV As System.Windows.Forms.OpenFileDialog
End Class
