' Draws a scaled top-down sketch of the crane with its GPS antennas and tracking point, and
' computes a crane centre from three surveyed points. rut_dibuja_grua reads the crane size and
' offsets from the text boxes and picks one pixels-per-unit scale so the longest and widest
' extents fit inside a 40 pixel margin. It renders into a fresh bitmap shown in PictureGrua, and
' the combo box index decides whether a red cross or a second GPS is drawn. The assistant button
' enlarges the form and enables the three point boxes, which feed the centre calculation that
' fills the centre X and Y boxes. KeyPress handlers limit those boxes to numeric characters and
' chain focus through them on Enter.
Partial Public Class Form_configGrua
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Redraws everything from scratch on each call, and draws nothing while dibujogruaEnabled is
    ''' False. Pixel y grows downward from the tip at the top, and lateral offsets are added to x,
    ''' so positive lateral values land right of the centre line. Every figure uses the single
    ''' escalaGrua computed below.
    ''' </summary>
    Private Sub rut_dibuja_grua()
        Dim largoponton As Double

        Dim sep As Double = 0

        Dim x, y, w, z As Single
        Dim alto, ancho2, borde As Integer
        Dim pasolateral As Double = 0

        Dim largo2, ancho1, largoponton2, valoralto, valorancho As Double

        Dim maxlargo As Double = 0.0R
        Dim maxancho As Double = 0.0R
        Dim minlargo As Double = 0.0R
        Dim maxlateral As Double = 0.0R
        Dim maxponton As Double = 0

        Dim colum As Integer
        Dim grosorlinea As Integer
        Dim colorlinea As System.Drawing.Color
        Dim transparencia As Integer
        Dim radio As Integer

        'MODULO GRUA

        'remarcamos el cero de ordenadas de las gruas
        Dim modalidad As Integer = comboModalidad.SelectedIndex + 1
        If dibujogruaEnabled = False Then Exit Sub
        ' The old Graphics objects are released before a new bitmap replaces the one they were
        ' bound to.
        If g_grua IsNot Nothing Then g_grua.Dispose()
        If gmom_grua IsNot Nothing Then gmom_grua.Dispose()
        ' The previous image is kept aside and disposed only after PictureGrua points at the new
        ' bitmap, so the control never shows a disposed image.
        Dim bmpAnterior As System.Drawing.Image = bmp_grua
        bmp_grua = New System.Drawing.Bitmap(PictureGrua.Width, PictureGrua.Height)
        g_grua = Graphics.FromImage(bmp_grua)
        PictureGrua.Image = bmp_grua
        If bmpAnterior IsNot Nothing Then bmpAnterior.Dispose()
        gmom_grua = PictureGrua.CreateGraphics

        ' White vertical centre line at half the width, 10 px from the top and bottom edges; every
        ' lateral offset is measured from this column.
        x = Fix(PictureGrua.Width / 2)
        y = 10
        w = x
        z = PictureGrua.Height - 10
        colum = 3
        grosorlinea = 1
        colorlinea = Color.White
        transparencia = 255
        pinta_recta3(g_grua, x, y, w, z, colum, grosorlinea, colorlinea, transparencia)
        rutpunto(txtLargoGrua.Text)
        rutpunto(txtAnchoGrua.Text)
        ' Val stops at the first character it cannot parse and takes only the period as decimal
        ' separator; text that does not start with a number gives 0.
        largo2 = Val(txtLargoGrua.Text)
        ancho1 = Val(txtAnchoGrua.Text)

        ' 40 px margin on every side; alto and ancho2 are the drawable height and width left
        ' inside it.
        borde = 40
        alto = PictureGrua.Height - borde * 2
        ancho2 = PictureGrua.Width - borde * 2

        'calculamos la separacion lateral del tracking al posta mas lejana

        'separacion lateral maxima

        pasolateral = Math.Abs(Val(txtDistLateralTracking.Text) * 2)
        sep = Math.Abs(Val(txtDistLateralGPS1.Text) * 2)
        maxponton = Math.Abs(Val(txtDistLateralGPS2.Text) * 2)
        maxancho = ancho1

        ' Only a strict maximum is assigned. If the largest values tie, none of these lines fires
        ' and maxlateral stays 0, which makes ancho2 / maxlateral positive infinity so the height
        ' ratio sets the scale.
        If pasolateral > sep And pasolateral > maxponton And pasolateral > maxancho Then maxlateral = pasolateral
        If sep > pasolateral And sep > maxponton And sep > maxancho Then maxlateral = sep
        ' GPS2's lateral offset counts only in mode 3, and the crane width in every mode.
        If modalidad = 3 And maxponton > pasolateral And maxponton > sep And maxponton > maxancho Then maxlateral = maxponton
        If maxancho > sep And maxancho > maxponton And maxancho > pasolateral Then maxlateral = maxancho

        'buscamos en la separacion longitudinal, que sera la que cuente para la escala (Y), la escala, ademas de la separacion correspondiente a la distacncia min/max de alcance de gancho, es que actualmente esta la punta igual a 0
        'es decir el alto y el ancho menor que sean los que marquen la escala

        'buscamos la longitud total maxima del tren contando del tracking al gps mas largo 

        If Val(txtDistFrontalTracking.Text) < 0 Then
            valoralto = Math.Abs(Val(txtDistFrontalTracking.Text)) + largo2
        Else
            valoralto = Val(txtDistFrontalTracking.Text)
        End If

        If Val(txtDistFrontalGPS1.Text) < 0 Then
            valorancho = Math.Abs(Val(txtDistFrontalGPS1.Text)) + largo2
        Else
            valorancho = Val(txtDistFrontalGPS1.Text)
        End If

        If Val(txtDistFrontalGPS2.Text) < 0 Then
            largoponton2 = Math.Abs(Val(txtDistFrontalGPS2.Text)) + largo2
        Else
            largoponton2 = Val(txtDistFrontalGPS2.Text)
        End If

        ' maxlargo starts at the crane length so the scale never leaves the crane cut off, and, as
        ' with the lateral search, only a strict maximum replaces it.
        minlargo = largo2

        maxlargo = minlargo

        If valoralto > valorancho And valoralto > largoponton2 And valoralto > minlargo Then maxlargo = valoralto
        If valorancho > valoralto And valorancho > largoponton2 And valorancho > minlargo Then maxlargo = valorancho
        If modalidad = 3 And largoponton2 > valoralto And largoponton2 > valorancho And largoponton2 > minlargo Then maxlargo = largoponton2
        If minlargo > valorancho And minlargo > largoponton2 And minlargo > valoralto Then maxlargo = minlargo

        'escala y origen
        If alto / maxlargo < ancho2 / maxlateral Then
            escalaGrua = alto / maxlargo
        Else
            escalaGrua = ancho2 / maxlateral
        End If
        ' When height limits the scale, the top margin grows by the length beyond the crane,
        ' multiplied by escala, before it becomes the origin row.
        If alto / maxlargo < ancho2 / maxlateral Then borde = borde + (maxlargo - largo2) * escala

        ' These two values are the pixel origin at the crane tip, shared by all later points; x
        ' still holds the centre-line column set above.
        increYdefini = borde
        increXdefini = x


        'calculo de puntos

        x = increXdefini - ((ancho1 / 2) * escalaGrua)
        y = increYdefini + (largo2 * escalaGrua)
        w = increXdefini + ((ancho1 / 2) * escalaGrua)
        z = increYdefini + (largo2 * escalaGrua)
        colum = 1
        grosorlinea = 2
        colorlinea = colGrua.BackColor
        transparencia = 255

        pinta_recta3(g_grua, x, y, w, z, colum, grosorlinea, colorlinea, transparencia)

        x = increXdefini - ((ancho1 / 2) * escalaGrua)
        y = increYdefini + (largo2 * escalaGrua)
        w = increXdefini
        z = increYdefini
        colum = 1
        grosorlinea = 1
        colorlinea = colGrua.BackColor
        transparencia = 255

        pinta_recta3(g_grua, x, y, w, z, colum, grosorlinea, colorlinea, transparencia)

        x = increXdefini + ((ancho1 / 2) * escalaGrua)
        y = increYdefini + (largo2 * escalaGrua)
        w = increXdefini
        z = increYdefini
        colum = 1
        grosorlinea = 1
        colorlinea = colGrua.BackColor
        transparencia = 255

        pinta_recta3(g_grua, x, y, w, z, colum, grosorlinea, colorlinea, transparencia)

        ' For SelectedIndex 1 (modalidad 2) a red 10 px diagonal cross is centred on the midpoint
        ' of the base.
        If comboModalidad.SelectedIndex = 1 Then
            'marcamos la posicion de la pluma en cruz

            x = increXdefini - 5
            y = increYdefini + (largo2 * escalaGrua) - 5
            w = increXdefini + 5
            z = increYdefini + (largo2 * escalaGrua) + 5
            colum = 1
            grosorlinea = 2
            colorlinea = Color.Red
            transparencia = 255

            pinta_recta3(g_grua, x, y, w, z, colum, grosorlinea, colorlinea, transparencia)

            x = increXdefini - 5
            y = increYdefini + (largo2 * escalaGrua) + 5
            w = increXdefini + 5
            z = increYdefini + (largo2 * escalaGrua) - 5
            colum = 1
            grosorlinea = 2
            colorlinea = Color.Red
            transparencia = 255

            pinta_recta3(g_grua, x, y, w, z, colum, grosorlinea, colorlinea, transparencia)

        End If

        'calculo de puntos
        rutpunto(txtDistLateralGPS1.Text)
        rutpunto(txtDistFrontalGPS1.Text)
        valorancho = Val(txtDistLateralGPS1.Text)
        valoralto = Val(txtDistFrontalGPS1.Text)

        ' The GPS 1 marker is a 10 px plus sign: a horizontal stroke here and a vertical stroke
        ' below, both centred on the scaled offset.
        x = increXdefini + (valorancho * escalaGrua) - 5
        y = increYdefini + (valoralto * escalaGrua)
        w = increXdefini + (valorancho * escalaGrua) + 5
        z = increYdefini + (valoralto * escalaGrua)
        colum = 1
        grosorlinea = 2
        colorlinea = Me.colGPS1.BackColor
        transparencia = 255

        pinta_recta3(g_grua, x, y, w, z, colum, grosorlinea, colorlinea, transparencia)

        x = increXdefini + (valorancho * escalaGrua)
        y = increYdefini + (valoralto * escalaGrua) - 5
        w = increXdefini + (valorancho * escalaGrua)
        z = increYdefini + (valoralto * escalaGrua) + 5
        colum = 1
        grosorlinea = 2
        colorlinea = Me.colGPS1.BackColor
        transparencia = 255

        pinta_recta3(g_grua, x, y, w, z, colum, grosorlinea, colorlinea, transparencia)

        'gps2

        If comboModalidad.SelectedIndex = 2 Then

            rutpunto(txtDistLateralGPS2.Text)
            rutpunto(txtDistFrontalGPS2.Text)
            largoponton = Val(txtDistLateralGPS2.Text)
            largoponton2 = Val(txtDistFrontalGPS2.Text)
            x = increXdefini + (largoponton * escalaGrua) - 5
            y = increYdefini + (largoponton2 * escalaGrua)
            w = increXdefini + (largoponton * escalaGrua) + 5
            z = increYdefini + (largoponton2 * escalaGrua)
            colum = 1
            grosorlinea = 2
            colorlinea = Me.colGPS2.BackColor
            transparencia = 255

            pinta_recta3(g_grua, x, y, w, z, colum, grosorlinea, colorlinea, transparencia)

            x = increXdefini + (largoponton * escalaGrua)
            y = increYdefini + (largoponton2 * escalaGrua) - 5
            w = increXdefini + (largoponton * escalaGrua)
            z = increYdefini + (largoponton2 * escalaGrua) + 5
            colum = 1
            grosorlinea = 2
            colorlinea = Me.colGPS2.BackColor
            transparencia = 255

            pinta_recta3(g_grua, x, y, w, z, colum, grosorlinea, colorlinea, transparencia)

        End If

        'pintamos el tracking
        rutpunto(txtDistLateralTracking.Text)
        rutpunto(txtDistFrontalTracking.Text)
        ' ancho1 and largo2 are reused here for the tracking offsets, since the crane size is not
        ' needed once the outline is drawn.
        ancho1 = Val(txtDistLateralTracking.Text)
        largo2 = Val(txtDistFrontalTracking.Text)
        x = increXdefini + ancho1 * escalaGrua
        y = increYdefini + largo2 * escalaGrua
        radio = 3
        grosorlinea = 1
        colorlinea = Me.colTracking.BackColor
        transparencia = 255
        pinta_circulo3(g_grua, x, y, radio, 0, grosorlinea, colorlinea, transparencia)

        'pintamos el tracking
        lab27.Text = ""
        radio = 3
        grosorlinea = 1
        colorlinea = Me.colTracking.BackColor
        transparencia = 255
        pinta_circulo3(g_grua, 20, 310, radio, 0, grosorlinea, colorlinea, transparencia)

        colum = 1
        grosorlinea = 2
        colorlinea = Me.colGPS1.BackColor
        transparencia = 255
        pinta_recta3(g_grua, 15, 335, 25, 335, colum, grosorlinea, colorlinea, transparencia)
        pinta_recta3(g_grua, 20, 330, 20, 340, colum, grosorlinea, colorlinea, transparencia)
        Label69.Text = "GPS 1"

        If comboModalidad.SelectedIndex = 1 Then

            colum = 1
            grosorlinea = 2
            colorlinea = Color.Red
            transparencia = 255
            ' Same red diagonal cross as on the crane base, captioned with frase9.
            pinta_recta3(g_grua, 15, 355, 25, 365, colum, grosorlinea, colorlinea, transparencia)
            pinta_recta3(g_grua, 15, 365, 25, 355, colum, grosorlinea, colorlinea, transparencia)
            lab27.Text = frase9

        End If

        If comboModalidad.SelectedIndex = 2 Then

            colum = 1
            grosorlinea = 2
            colorlinea = Me.colGPS2.BackColor
            transparencia = 255
            pinta_recta3(g_grua, 15, 360, 25, 360, colum, grosorlinea, colorlinea, transparencia)
            pinta_recta3(g_grua, 20, 355, 20, 365, colum, grosorlinea, colorlinea, transparencia)

            lab27.Text = "GPS 2"

        End If

    End Sub


    ''' <summary>
    ''' Finds the centre of the circle through the three points. Equating squared distances from the
    ''' centre to points 3 and 2, and to points 1 and 2, gives two linear equations; modulo and
    ''' contador, and multiplicador2 and multiplicador3, are the constant and y coefficient of each.
    ''' </summary>
    Private Sub Button_CalculaCentro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_CalculaCentro.Click
        Dim modulo As Double
        Dim contador, multiplicador2, multiplicador3, multiplicador4, multiplicador5 As Double
        Dim potencial, resultadoy As Double
        Dim potencialx, potencialy, suma2, resultado, divisor3, resultadox As Double

        rutpunto(txtXpunto1.Text)
        rutpunto(txtYpunto1.Text)
        rutpunto(txtXpunto2.Text)
        rutpunto(txtYpunto2.Text)
        rutpunto(txtXpunto3.Text)
        rutpunto(txtYpunto3.Text)

        ' Point 1 is (potencialx, potencialy), point 2 is (suma2, resultado) and point 3 is
        ' (divisor3, resultadox).
        potencialx = Val(txtXpunto1.Text)
        potencialy = Val(txtYpunto1.Text)
        suma2 = Val(txtXpunto2.Text)
        resultado = Val(txtYpunto2.Text)
        divisor3 = Val(txtXpunto3.Text)
        resultadox = Val(txtYpunto3.Text)


        modulo = Math.Pow(divisor3, 2) - Math.Pow(suma2, 2) + Math.Pow(resultadox, 2) - Math.Pow(resultado, 2)
        contador = 2 * resultadox - 2 * resultado
        multiplicador2 = Math.Pow(potencialx, 2) - Math.Pow(suma2, 2) + Math.Pow(potencialy, 2) - Math.Pow(resultado, 2)
        multiplicador3 = 2 * potencialy - 2 * resultado
        multiplicador4 = multiplicador3 * 2 * suma2 - multiplicador3 * 2 * divisor3
        multiplicador5 = contador * 2 * suma2 - contador * 2 * potencialx
        ' y is eliminated between the two equations to get x. Example: (1,0), (0,1), (-1,0) give
        ' modulo 0, contador -2, multiplicador2 0, multiplicador3 -2, multiplicador4 -4 and
        ' multiplicador5 4, so x = 0 / 8 = 0.
        potencial = (modulo * multiplicador3 - contador * multiplicador2) / (multiplicador5 - multiplicador4)
        ' x is put back into the first equation to get y; for the example above y = 0 / -2 = 0,
        ' the centre (0,0). The divisor here is zero when points 2 and 3 share a Y value, and the
        ' one above is zero for collinear points; Double division then gives infinity or NaN
        ' instead of an exception.
        resultadoy = (modulo + 2 * potencial * (suma2 - divisor3)) / (2 * resultadox - 2 * resultado)

        ' The "0.000" format rounds both coordinates to three decimals.
        txtXcentroGrua.Text = Format(potencial, "0.000")
        txtYcentroGrua.Text = Format(resultadoy, "0.000")

    End Sub

    ''' <summary>
    ''' asistente holds the current state. Expanding makes the form and the location group taller so
    ''' the three point boxes show, and enables them with the calculate button; collapsing reverses
    ''' this. Only the expanding branch moves the form to Top 200.
    ''' </summary>
    Private Sub Button_Asistente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Asistente.Click
        If asistente = False Then
            Me.Top = 200
            Me.Height = 618
            Me.Width = 728
            grupUbicacionGrua.Height = 174
            grupUbicacionGrua.Width = 410
            Button_Asistente.Text = frase10
            asistente = True
            txtXpunto1.Enabled = True
            txtYpunto1.Enabled = True
            txtXpunto2.Enabled = True
            txtYpunto2.Enabled = True
            txtXpunto3.Enabled = True
            txtYpunto3.Enabled = True
            Button_CalculaCentro.Enabled = True

        Else

            Me.Height = 518
            Me.Width = 728
            grupUbicacionGrua.Height = 72
            grupUbicacionGrua.Width = 410
            Button_Asistente.Text = frase11
            asistente = False
            txtXpunto1.Enabled = False
            txtYpunto1.Enabled = False
            txtXpunto2.Enabled = False
            txtYpunto2.Enabled = False
            txtXpunto3.Enabled = False
            txtYpunto3.Enabled = False
            Button_CalculaCentro.Enabled = False
        End If
    End Sub


    '.EVENTOS  GRUA_______________________________________

    Private Sub txtXcentroGrua_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtXcentroGrua.KeyPress
        ' Enter moves focus to the Y box; Enter is a control character, so the filter below lets
        ' it through.
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtYcentroGrua.Focus()
        End If
        ' InStr returns the 1-based position or 0, so a second period is rejected; commas are not
        ' counted by this check.
        If e.KeyChar = "." And InStr(1, txtXcentroGrua.Text, ".", CompareMethod.Text) <> 0 Then e.Handled = True
        ' Char.IsNumber accepts any Unicode numeric character, not only 0 to 9.
        If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "," Or Char.IsControl(e.KeyChar)) Then e.Handled = True
    End Sub

    Private Sub txtYcentroGrua_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtYcentroGrua.KeyPress
        ' Only the character filter applies here, with no Enter handling or single-period check.
        If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "," Or Char.IsControl(e.KeyChar)) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Enter chains focus X1, Y1, X2, Y2, X3, Y3 and then the calculate button; each point box
    ''' keeps the same period and character rules as the centre X box.
    ''' </summary>
    Private Sub txtXpunto1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtXpunto1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtYpunto1.Focus()
        End If
        If e.KeyChar = "." And InStr(1, txtXpunto1.Text, ".", CompareMethod.Text) <> 0 Then e.Handled = True
        If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "," Or Char.IsControl(e.KeyChar)) Then e.Handled = True
    End Sub


    Private Sub txtYpunto1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtYpunto1.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then
            txtXpunto2.Focus()
        End If
        If e.KeyChar = "." And InStr(1, txtYpunto1.Text, ".", CompareMethod.Text) <> 0 Then e.Handled = True
        If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "," Or Char.IsControl(e.KeyChar)) Then e.Handled = True

    End Sub

    Private Sub txtXpunto2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtXpunto2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtYpunto2.Focus()
        End If
        If e.KeyChar = "." And InStr(1, txtXpunto2.Text, ".", CompareMethod.Text) <> 0 Then e.Handled = True
        If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "," Or Char.IsControl(e.KeyChar)) Then e.Handled = True
    End Sub

    Private Sub txtYpunto2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtYpunto2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtXpunto3.Focus()
        End If
        If e.KeyChar = "." And InStr(1, txtYpunto2.Text, ".", CompareMethod.Text) <> 0 Then e.Handled = True
        If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "," Or Char.IsControl(e.KeyChar)) Then e.Handled = True
    End Sub

    Private Sub txtXpunto3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtXpunto3.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtYpunto3.Focus()
        End If
        If e.KeyChar = "." And InStr(1, txtXpunto3.Text, ".", CompareMethod.Text) <> 0 Then e.Handled = True
        If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "," Or Char.IsControl(e.KeyChar)) Then e.Handled = True
    End Sub

    Private Sub txtYpunto3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtYpunto3.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Button_CalculaCentro.Focus()
        End If
        If e.KeyChar = "." And InStr(1, txtYpunto3.Text, ".", CompareMethod.Text) <> 0 Then e.Handled = True
        If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "," Or Char.IsControl(e.KeyChar)) Then e.Handled = True
    End Sub


End Class
