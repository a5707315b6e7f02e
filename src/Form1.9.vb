' Handles arrow-key releases by turning a 100-pixel step into a coordinate offset and redrawing.
' Each arrow key converts pixel (0,0) and a shifted pixel through conversion_pixel_coordenada,
' using half the size of ventaplan and angulogiroRad. It stores their difference in xxxx2 and
' yyyy2, sets zoom to 4 and calls dibuja_fondo; other keys only run the first conversion.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        'a=rojo
        Dim x4_rojo As Double 'XXX4
        Dim y4_rojo As Double 'YYY4
        ' The rounded centre of ventaplan, passed to every conversion so that both points share
        ' one reference.
        Dim xmedio As Integer = CInt(Math.Round(ventaplan.Width / 2))
        Dim ymedio As Integer = CInt(Math.Round(ventaplan.Height / 2))
        Dim Y As Integer
        Dim x As Integer
        Y = 0
        x = 0


        ' The reference point, pixel (0,0), is converted first, so every key measures its step
        ' from the same origin under the current rotation.
        conversion_pixel_coordenada(Y, x, xmedio, ymedio, angulogiroRad, x4_rojo, y4_rojo)

        Select Case e.KeyCode
            Case Keys.Up
                Y = 0           'x ros
                x = -100        'y ros
                conversion_pixel_coordenada(Y, x, xmedio, ymedio, angulogiroRad, coordenadax, coordenaday)
                ' The offset is the reference minus the shifted point, so its sign is opposite to
                ' the pixel step.
                xxxx2 = x4_rojo - coordenadax
                yyyy2 = y4_rojo - coordenaday

                zoom = 4
                Call dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua, True, "tot")

            Case Keys.Down
                Y = 0
                x = 100
                conversion_pixel_coordenada(Y, x, xmedio, ymedio, angulogiroRad, coordenadax, coordenaday)
                xxxx2 = x4_rojo - coordenadax
                yyyy2 = y4_rojo - coordenaday

                zoom = 4
                Call dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua, True, "tot")

            Case Keys.Left
                Y = -100
                x = 0
                conversion_pixel_coordenada(Y, x, xmedio, ymedio, angulogiroRad, coordenadax, coordenaday)
                xxxx2 = x4_rojo - coordenadax
                yyyy2 = y4_rojo - coordenaday
                zoom = 4
                Call dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua, True, "tot")

            Case Keys.Right
                Y = 100
                x = 0
                conversion_pixel_coordenada(Y, x, xmedio, ymedio, angulogiroRad, coordenadax, coordenaday)
                xxxx2 = x4_rojo - coordenadax
                yyyy2 = y4_rojo - coordenaday
                zoom = 4
                Call dibuja_fondo(oMoviles, oEquipo, oEquipo2, oGrua, True, "tot")
        End Select

    End Sub

    Public Delegate Sub StringArgReturningVoidDelegate(datos As String)
End Class
