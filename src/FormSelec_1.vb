''' <summary>
''' Text prompt: the caller fills the four public settings before the form loads, Load copies them
''' onto the controls, and either button stores a reply in txtrespuestaForm and closes the form,
''' where the caller can read it.
''' </summary>
Public Class FormSelec_1
    Public cabeceraForm As String
    Public rotuloForm As String
    Public txtomisionForm As String
    Public txtpasswordForm As Boolean
    Public txtrespuestaForm As String

    Private Sub FormSelec_1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = cabeceraForm
        rotulo.Text = rotuloForm
        ' A Nothing default compares equal to "" in VB, so it also leaves the box empty.
        If txtomisionForm <> "" Then
            textentrada.Text = txtomisionForm
        Else
            textentrada.Text = ""
        End If
        If txtpasswordForm = True Then
            textentrada.UseSystemPasswordChar = True
        Else
            textentrada.UseSystemPasswordChar = False
        End If
        textentrada.Focus()

    End Sub
    Private Sub Button_Aceptar_Click(sender As Object, e As EventArgs) Handles Button_Aceptar.Click
        ' A blank or all-space entry trims to "", the same reply Cancel gives.
        txtrespuestaForm = Trim(textentrada.Text)

        Me.Hide()
        Me.Close()
    End Sub
    Private Sub Button_Cancelar_Click(sender As Object, e As EventArgs) Handles Button_Cancelar.Click
        txtrespuestaForm = ""
        Me.Hide()
        Me.Close()
    End Sub
End Class
