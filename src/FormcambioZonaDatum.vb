''' <summary>
''' Dialog for editing a zone name and a datum name. The caller sets the public fields, shows the
''' form, then reads txtZona and txtDatum back: Guardar leaves them holding the trimmed box text,
''' Cancelar leaves both empty.
''' </summary>
Public Class FormcambioZonaDatum
    'Cambia Datum o Nombre de Zona

    Public rotulo As String
    Public txtZona As String
    Public txtDatum As String
    Public activaZona As Boolean
    Public activaDatum As Boolean

    ''' <summary>
    ''' Load copies the fields into the controls only once, so they must be set before the form is
    ''' shown.
    ''' </summary>
    Private Sub FormcambioZonaDatum_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Cambios de Nombre"
        label2.Text = "Nombre Zona : "
        Label3.Text = "Nombre Datum : "
        Button_Guardar.Text = "Guardar"
        Button_Cancelar.Text = "Cancelar"

        Label1.Text = rotulo
        textZona.Text = txtZona
        TextDatum.Text = txtDatum

        ' A false flag makes the box read-only and silver, but Guardar still returns its trimmed
        ' text.
        If activaZona Then
            textZona.ReadOnly = False
            textZona.BackColor = Color.White
        Else
            textZona.ReadOnly = True
            textZona.BackColor = Color.Silver
        End If

        If activaDatum Then
            TextDatum.ReadOnly = False
            TextDatum.BackColor = Color.White
        Else
            TextDatum.ReadOnly = True
            TextDatum.BackColor = Color.Silver
        End If

    End Sub

    Private Sub Button_Guardar_Click(sender As Object, e As EventArgs) Handles Button_Guardar.Click
        txtZona = Trim(textZona.Text)
        txtDatum = Trim(TextDatum.Text)
        Me.Hide()
        Me.Close()

    End Sub

    Private Sub Button_Cancelar_Click(sender As Object, e As EventArgs) Handles Button_Cancelar.Click
        ' CLIC EN CANCELAR
        txtZona = ""
        txtDatum = ""
        Me.Hide()
        Me.Close()
    End Sub

End Class
