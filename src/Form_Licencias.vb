''' <summary>
''' Shows the dongle number and a date plus version for each of three products (crane, boat, case),
''' all obtained from Obtener_FechasLicencia_clau. Loading sets the captions through leeretiqueta,
''' then fills the fields. enseña_info runs again after the extension dialog closes and after
''' comprovar_clau rereads the key, so the display picks up whatever those steps changed.
''' </summary>
Public Class Form_Licencias


    Private Sub Form_Licencias_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rut_cargarIdioma()
        enseña_info()
    End Sub
    Private Sub Button_Aceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Aceptar.Click
        Me.Hide()
        Me.Close()
    End Sub
    Private Sub rut_cargarIdioma()
        Me.Text = leeretiqueta("info_Licencias", "me")
        lab1.Text = leeretiqueta("info_Licencias", "lab1")
        grupFechas.Text = leeretiqueta("info_Licencias", "grupFechas")
        lab2.Text = leeretiqueta("info_Licencias", "lab2")
        lab3.Text = leeretiqueta("info_Licencias", "lab3")
        lab4.Text = leeretiqueta("info_Licencias", "lab4")
        Button_Aceptar.Text = leeretiqueta("info_Licencias", "Aceptar")

    End Sub

    Private Sub Button_Ampliar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Ampliar.Click

        Dim F_ampliación As New Form_ampliaciónLicencias
        ' ShowDialog blocks until the extension form closes, so the refresh below reads the data
        ' as left after that dialog.
        F_ampliación.ShowDialog()
        enseña_info()

    End Sub
    Private Sub enseña_info()

        Dim nDongle As String = ""
        Dim aux1 As String = ""
        Dim aux2 As String = ""
        Dim fecha_crane As String = ""
        Dim fecha_boat As String = ""
        Dim fecha_case As String = ""
        Dim Nver_crane As String = ""
        Dim Nver_boat As String = ""
        Dim Nver_case As String = ""
        ' aux1 and aux2 are requested but never displayed.
        Obtener_FechasLicencia_clau(nDongle, aux1, aux2, fecha_crane, fecha_boat, fecha_case,
                                    Nver_crane, Nver_boat, Nver_case)
        txtNdongle.Text = nDongle
        ' If both date and version come back empty, the box still shows "   ver.".
        txtFechaCrane.Text = (fecha_crane & "   ver." & Nver_crane)
        txtFechaBoat.Text = (fecha_boat & "   ver." & Nver_boat)
        txtFechaCase.Text = (fecha_case & "   ver." & Nver_case)

    End Sub

    Private Sub Button_Releer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Releer.Click
        Dim Nver_fecha As String = ""
        ' Nver_fecha is filled by the call but not used; only the refresh that follows matters
        ' here.
        comprovar_clau(Nver_fecha)
        enseña_info()
    End Sub
End Class
