' Reacts to edits on the crane configuration form. The mode combo decides which groups of controls
' can be used. Each numeric text box filters keystrokes, and on losing focus clamps its value,
' reformats it and redraws. The length and width boxes set the limits for the tracking and GPS
' offset boxes, but each offset is checked only against the length and width text present when
' that offset box itself loses focus. Every handler ends in rut_dibuja_grua, so PictureGrua
' follows each accepted change, and mouse moves over it report the pointer in crane units through
' escalaGrua and the increXdefini/increYdefini offsets.
Partial Public Class Form_configGrua
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------------------------------------------------------------
    Private Sub comboModalidad_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comboModalidad.SelectedIndexChanged
        'ModalidadGPS=0 -> Grúa simulada
        'modalidadGPS=1 -> Grúa real 1 GPS en el centro del brazo
        'modalidadGPS=2 -> Grúa real 2 GPS

        If comboModalidad.SelectedIndex = 0 Then
            ' Simulated mode: the display and dimension groups are locked, and the tracking and
            ' GPS1 groups stay enabled but their offset labels and boxes are disabled, so only
            ' their other contents stay editable.
            grupVisualizaGrua.Enabled = False
            grupDimensionesGrua.Enabled = False

            grupTracking.Enabled = True
            lab11.Enabled = False
            txtDistFrontalTracking.Enabled = False
            lab12.Enabled = False
            txtDistLateralTracking.Enabled = False

            grupGPS1.Enabled = True
            lab14.Enabled = False
            txtDistFrontalGPS1.Enabled = False
            lab15.Enabled = False
            txtDistLateralGPS1.Enabled = False

            ' GPS2 is shown but greyed out at the shared slot (12, 409), so the layout matches the
            ' two-GPS mode without allowing edits.
            grupGPS2.Visible = True
            grupGPS2.Enabled = False
            grupGPS2.Left = 12
            grupGPS2.Top = 409

            ' grupUbicacionGrua and grupGPS2 are placed at the same (12, 409) position, so each
            ' mode makes at most one of them visible.
            grupUbicacionGrua.Visible = False
            grupUbicacionGrua.Enabled = False

            ' The light grey background marks the drawing as inactive; both real modes set it back
            ' to black.
            PictureGrua.BackColor = Color.LightGray
            LabCoordenadas.BackColor = Color.LightGray
            Label68.BackColor = Color.LightGray
            Label69.BackColor = Color.LightGray

        End If

        If comboModalidad.SelectedIndex = 1 Then
            ' Single-GPS mode enables every offset box, hides GPS2 and moves grupUbicacionGrua
            ' into the shared slot.
            grupVisualizaGrua.Enabled = True
            grupDimensionesGrua.Enabled = True

            grupTracking.Enabled = True
            lab11.Enabled = True
            txtDistFrontalTracking.Enabled = True
            lab12.Enabled = True
            txtDistLateralTracking.Enabled = True

            grupGPS1.Enabled = True
            lab14.Enabled = True
            txtDistFrontalGPS1.Enabled = True
            lab15.Enabled = True
            txtDistLateralGPS1.Enabled = True

            grupGPS2.Visible = False
            grupGPS2.Enabled = False

            grupUbicacionGrua.Visible = True
            grupUbicacionGrua.Enabled = True
            grupUbicacionGrua.Left = 12
            grupUbicacionGrua.Top = 409

            PictureGrua.BackColor = Color.Black
            LabCoordenadas.BackColor = Color.Black
            Label68.BackColor = Color.Black
            Label69.BackColor = Color.Black
        End If

        If comboModalidad.SelectedIndex = 2 Then
            ' Two-GPS mode matches mode 1 except that GPS2 takes the shared slot and
            ' grupUbicacionGrua is hidden.
            grupVisualizaGrua.Enabled = True
            grupDimensionesGrua.Enabled = True

            grupTracking.Enabled = True
            lab11.Enabled = True
            txtDistFrontalTracking.Enabled = True
            lab12.Enabled = True
            txtDistLateralTracking.Enabled = True

            grupGPS1.Enabled = True
            lab14.Enabled = True
            txtDistFrontalGPS1.Enabled = True
            lab15.Enabled = True
            txtDistLateralGPS1.Enabled = True

            grupGPS2.Visible = True
            grupGPS2.Enabled = True
            grupGPS2.Left = 12
            grupGPS2.Top = 409

            grupUbicacionGrua.Visible = False
            grupUbicacionGrua.Enabled = False

            PictureGrua.BackColor = Color.Black
            LabCoordenadas.BackColor = Color.Black
            Label68.BackColor = Color.Black
            Label69.BackColor = Color.Black

        End If

        ' Runs for any index, including -1 when nothing is selected and none of the blocks above
        ' apply. It returns the form and location group to fixed sizes, resets the assistant
        ' button and flag, and redraws.
        Me.Height = 518
        Me.Width = 728
        grupUbicacionGrua.Height = 72
        grupUbicacionGrua.Width = 410
        Button_Asistente.Text = frase2
        asistente = False
        rut_dibuja_grua()
    End Sub

    Private Sub PictureGrua_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureGrua.MouseMove
        Dim mouseX As Double
        Dim mouseY As Double

        mouseX = e.X
        mouseY = e.Y

        ' Converts pixels to crane units by removing the drawing offset and dividing by the scale.
        ' With e.X = 150, increXdefini = 50 and escalaGrua = 10, this gives 10.000.
        mouseX = (mouseX - increXdefini) / escalaGrua
        mouseY = (mouseY - increYdefini) / escalaGrua

        LabCoordenadas.Text = Format(mouseX, "0.000") + " , " + Format(mouseY, "0.000")

    End Sub
    Private Sub txtLargoGrua_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLargoGrua.KeyPress
        ' Enter moves focus to the next field. The chain runs length, width, safety distance,
        ' tracking, GPS1, GPS2.
        If e.KeyChar = Chr(13) Then txtAnchoGrua.Focus()
        ' Rejects a second '.' when the text already holds one. A comma is not counted here.
        If e.KeyChar = "." And InStr(1, txtLargoGrua.Text, ".", vbTextCompare) <> 0 Then
            e.Handled = True
        End If
        ' Digits, '.', ',' and control keys such as Backspace and Enter pass. No '-' is allowed,
        ' so length, width and safety distance can't be typed negative.
        If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "," Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtLargoGrua_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLargoGrua.LostFocus

        ' Val reads only '.' as a decimal point and stops at the first other character, so
        ' rutpunto first turns a comma, typed or written by Format, into '.'. "12,5" then reads as
        ' 12.5. Empty text reads as 0, which the next line raises to the minimum of 1.
        rutpunto(txtLargoGrua.Text)
        ' Length is held to 1..200. For example, "250" becomes "200" and then "200.000" after the
        ' Format call below.
        If Val(txtLargoGrua.Text) < 1 Then txtLargoGrua.Text = "1"
        If Val(txtLargoGrua.Text) > 200 Then txtLargoGrua.Text = "200"

        ' Format uses the current culture's decimal separator, which rutpunto reads back.
        txtLargoGrua.Text = Format(Val(txtLargoGrua.Text), "0.000")
        rut_dibuja_grua()

    End Sub

    Private Sub txtAnchoGrua_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAnchoGrua.KeyPress
        If e.KeyChar = Chr(13) Then txtDistaSegur.Focus()
        If e.KeyChar = "." And InStr(1, txtAnchoGrua.Text, ".", vbTextCompare) <> 0 Then
            e.Handled = True
        End If
        If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "," Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtAnchoGrua_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAnchoGrua.LostFocus
        rutpunto(txtAnchoGrua.Text)
        ' Width is held to 1..50. Its value is the lateral limit for the tracking and GPS offsets
        ' below.
        If Val(txtAnchoGrua.Text) < 1 Then txtAnchoGrua.Text = "1"
        If Val(txtAnchoGrua.Text) > 50 Then txtAnchoGrua.Text = "50"

        txtAnchoGrua.Text = Format(Val(txtAnchoGrua.Text), "0.000")
        ' Redraws with the clamped width. Lateral offsets entered earlier are not rechecked
        ' against it here.
        rut_dibuja_grua()
    End Sub
    Private Sub txtDistaSegur_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDistaSegur.KeyPress
        If e.KeyChar = Chr(13) Then txtDistFrontalTracking.Focus()
        If e.KeyChar = "." And InStr(1, txtDistaSegur.Text, ".", vbTextCompare) <> 0 Then
            e.Handled = True
        End If
        If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "," Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If

    End Sub
    Private Sub txtDistaSegur_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDistaSegur.LostFocus
        rutpunto(txtDistaSegur.Text)
        ' Safety distance is held to 0..200. Empty text reads as 0, so it stays at 0.
        If Val(txtDistaSegur.Text) < 0 Then txtDistaSegur.Text = "0"
        If Val(txtDistaSegur.Text) > 200 Then txtDistaSegur.Text = "200"
        txtDistaSegur.Text = Format(Val(txtDistaSegur.Text), "0.000")
        rut_dibuja_grua()
    End Sub

    Private Sub txtDistFrontalTracking_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDistFrontalTracking.KeyPress
        If e.KeyChar = Chr(13) Then txtDistLateralTracking.Focus()
        If e.KeyChar = "." And InStr(1, txtDistFrontalTracking.Text, ".", vbTextCompare) <> 0 Then
            e.Handled = True
        End If
        ' The offset fields also accept '-', because offsets can be negative.
        If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "," Or e.KeyChar = "-" Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtDistFrontalTracking_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDistFrontalTracking.LostFocus
        rutpunto(txtDistFrontalTracking.Text)
        ' A frontal offset above the length is replaced by the length text. With length 20.000, an
        ' entry of 25 becomes "20.000".
        If Val(txtDistFrontalTracking.Text) > Val(txtLargoGrua.Text) Then
            MsgBox(frase3, vbOKOnly + vbInformation, frase0)
            txtDistFrontalTracking.Text = txtLargoGrua.Text
        End If

        ' A negative frontal offset may reach back only a fifth of the length. With length 20, -6
        ' becomes -4 and -3 stays. This case raises no message, unlike the upper limit.
        If Val(txtDistFrontalTracking.Text) < 0 And -Val(txtDistFrontalTracking.Text) > (Val(txtLargoGrua.Text) / 5) Then
            ' A Double is assigned to Text here, so it is converted to a string before the Format
            ' call below normalises it.
            txtDistFrontalTracking.Text = -(Val(txtLargoGrua.Text) / 5)
        End If

        txtDistFrontalTracking.Text = Format(Val(txtDistFrontalTracking.Text), "0.000")
        rut_dibuja_grua()
    End Sub

    Private Sub txtDistLateralTracking_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDistLateralTracking.KeyPress
        If e.KeyChar = Chr(13) Then txtDistFrontalGPS1.Focus()
        If e.KeyChar = "." And InStr(1, txtDistLateralTracking.Text, ".", vbTextCompare) <> 0 Then
            e.Handled = True
        End If
        If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "," Or e.KeyChar = "-" Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtDistLateralTracking_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDistLateralTracking.LostFocus
        rutpunto(txtDistLateralTracking.Text)
        ' Lateral offsets must lie within ±width. A positive value above the width is replaced by
        ' the width text.
        If Val(txtDistLateralTracking.Text) > 0 And Val(txtDistLateralTracking.Text) > Val(txtAnchoGrua.Text) Then
            MsgBox(frase4, vbOKOnly + vbInformation, frase0)
            txtDistLateralTracking.Text = txtAnchoGrua.Text
        End If

        If Val(txtDistLateralTracking.Text) < 0 And -Val(txtDistLateralTracking.Text) > Val(txtAnchoGrua.Text) Then
            MsgBox(frase4, vbOKOnly + vbInformation, frase0)
            ' Str renders the negated width with '.' as the decimal point. With width 3, -5
            ' becomes "-3", and Format then writes "-3.000".
            txtDistLateralTracking.Text = Str(-Val(txtAnchoGrua.Text))
        End If

        txtDistLateralTracking.Text = Format(Val(txtDistLateralTracking.Text), "0.000")
        rut_dibuja_grua()
    End Sub

    Private Sub txtDistFrontalGPS1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDistFrontalGPS1.KeyPress
        ' Enter moves on to the GPS1 lateral box.
        If e.KeyChar = Chr(13) Then txtDistLateralGPS1.Focus()
        If e.KeyChar = "." And InStr(1, txtDistFrontalGPS1.Text, ".", vbTextCompare) <> 0 Then
            e.Handled = True
        End If
        If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "," Or e.KeyChar = "-" Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtDistFrontalGPS1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDistFrontalGPS1.LostFocus
        rutpunto(txtDistFrontalGPS1.Text)
        ' Same upper limit as the tracking frontal offset, with its own message frase5.
        If Val(txtDistFrontalGPS1.Text) > Val(txtLargoGrua.Text) Then
            MsgBox(frase5, vbOKOnly + vbInformation, frase0)
            txtDistFrontalGPS1.Text = txtLargoGrua.Text
        End If

        ' The same one-fifth limit behind the front applies. With length 10, -3 becomes -2.
        If Val(txtDistFrontalGPS1.Text) < 0 And -Val(txtDistFrontalGPS1.Text) > (Val(txtLargoGrua.Text) / 5) Then
            txtDistFrontalGPS1.Text = -(Val(txtLargoGrua.Text) / 5)
        End If

        txtDistFrontalGPS1.Text = Format(Val(txtDistFrontalGPS1.Text), "0.000")
        rut_dibuja_grua()
    End Sub

    Private Sub txtDistLateralGPS1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDistLateralGPS1.KeyPress
        ' Enter skips straight to the GPS2 frontal box, even when the GPS2 group is hidden or
        ' disabled.
        If e.KeyChar = Chr(13) Then txtDistFrontalGPS2.Focus()
        If e.KeyChar = "." And InStr(1, txtDistLateralGPS1.Text, ".", vbTextCompare) <> 0 Then
            e.Handled = True
        End If
        If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "," Or e.KeyChar = "-" Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtDistLateralGPS1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDistLateralGPS1.LostFocus
        rutpunto(txtDistLateralGPS1.Text)
        ' Same ±width rule as the tracking lateral offset, reported with frase6.
        If Val(txtDistLateralGPS1.Text) > 0 And Val(txtDistLateralGPS1.Text) > Val(txtAnchoGrua.Text) Then
            MsgBox(frase6, vbOKOnly + vbInformation, frase0)
            txtDistLateralGPS1.Text = txtAnchoGrua.Text
        End If

        If Val(txtDistLateralGPS1.Text) < 0 And -Val(txtDistLateralGPS1.Text) > Val(txtAnchoGrua.Text) Then
            MsgBox(frase6, vbOKOnly + vbInformation, frase0)
            txtDistLateralGPS1.Text = Str(-Val(txtAnchoGrua.Text))
        End If

        txtDistLateralGPS1.Text = Format(Val(txtDistLateralGPS1.Text), "0.000")
        rut_dibuja_grua()
    End Sub

    Private Sub txtDistFrontalGPS2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDistFrontalGPS2.KeyPress
        ' Enter moves to the GPS2 lateral box.
        If e.KeyChar = Chr(13) Then txtDistLateralGPS2.Focus()
        If e.KeyChar = "." And InStr(1, txtDistFrontalGPS2.Text, ".", vbTextCompare) <> 0 Then
            e.Handled = True
        End If
        If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "," Or e.KeyChar = "-" Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtDistFrontalGPS2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDistFrontalGPS2.LostFocus
        rutpunto(txtDistFrontalGPS2.Text)
        ' Frontal limit against the length, reported with frase7.
        If Val(txtDistFrontalGPS2.Text) > Val(txtLargoGrua.Text) Then
            MsgBox(frase7, vbOKOnly + vbInformation, frase0)
            txtDistFrontalGPS2.Text = txtLargoGrua.Text
        End If

        ' With length 50, the furthest allowed value behind the front is -10.
        If Val(txtDistFrontalGPS2.Text) < 0 And -Val(txtDistFrontalGPS2.Text) > (Val(txtLargoGrua.Text) / 5) Then
            txtDistFrontalGPS2.Text = -(Val(txtLargoGrua.Text) / 5)
        End If

        txtDistFrontalGPS2.Text = Format(Val(txtDistFrontalGPS2.Text), "0.000")
        rut_dibuja_grua()
    End Sub

    Private Sub txtDistLateralGPS2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDistLateralGPS2.KeyPress

        ' This last box in the chain has no Enter handling. Enter still passes the filter below as
        ' a control key, but focus stays here.
        If e.KeyChar = "." And InStr(1, txtDistLateralGPS2.Text, ".", vbTextCompare) <> 0 Then
            e.Handled = True
        End If
        If Not (Char.IsNumber(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = "," Or e.KeyChar = "-" Or Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtDistLateralGPS2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDistLateralGPS2.LostFocus
        rutpunto(txtDistLateralGPS2.Text)
        ' Lateral limit against ±width, reported with frase8. With width 2.5, an entry of 4
        ' becomes "2.500".
        If Val(txtDistLateralGPS2.Text) > 0 And Val(txtDistLateralGPS2.Text) > Val(txtAnchoGrua.Text) Then
            MsgBox(frase8, vbOKOnly + vbInformation, frase0)
            txtDistLateralGPS2.Text = txtAnchoGrua.Text
        End If

        If Val(txtDistLateralGPS2.Text) < 0 And -Val(txtDistLateralGPS2.Text) > Val(txtAnchoGrua.Text) Then
            MsgBox(frase8, vbOKOnly + vbInformation, frase0)
            txtDistLateralGPS2.Text = Str(-Val(txtAnchoGrua.Text))
        End If

        ' Reformats to three decimals and redraws, as every other box does.
        txtDistLateralGPS2.Text = Format(Val(txtDistLateralGPS2.Text), "0.000")
        rut_dibuja_grua()
    End Sub

End Class
