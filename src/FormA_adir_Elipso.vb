''' <summary>
''' Lets the user define a new reference ellipsoid by name, semi-major axis a, and either semi-minor
''' axis b or inverse flattening 1/f, and stores it in the Elipsoide2.tab random-access file. Two
''' radio buttons choose which of b or 1/f is typed in; the TextChanged handlers then compute the
''' other one. The LostFocus handlers move out-of-range values to the nearest limit. Guardar repeats
''' those limits, rejects a name already present in the shared table mattablaelipsoides, and writes
''' a record. The shared vcadena1 is left as "guardar" or "cancelar" for whoever opened the form.
''' </summary>
Public Class FormAñadir_Elipso
    ''' <summary>
    ''' Message strings set in Load; frase0 is the title of every message box.
    ''' </summary>
    Dim frase0 As String
    Dim frase1 As String
    Dim frase2 As String
    Dim frase3 As String
    Dim frase4 As String
    Dim frase5 As String
    Dim frase6 As String
    Dim frase7 As String
    Dim frase8 As String
    Dim frase9 As String
    Dim frase10 As String
    Dim frase11 As String
    Private Sub FormAñadir_Elipso_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Editor Elipsoides"
        Label41.Text = "Nombre Elipsoide : "
        Button_Guardar.Text = "Guardar"
        Button_Cancelar.Text = "Cancelar"

        frase0 = "Atención."
        frase1 = "Faltan datos en la definición de Elipsoide."
        frase2 = " El valor de (a)  esta fuera de margenes."
        frase3 = " El valor de (b)  esta fuera de margenes."
        frase4 = "Este nombre de Elipsoide ya existe, debe cambiarlo."
        frase5 = "Elipsoide Guardado."
        frase6 = "El valor minimo de A es  6375000  ."
        frase7 = "El valor máximo de A es  6381000  ."
        frase8 = "El valor minimo de B es  6354000  ."
        frase9 = "El valor máximo de B es  6359000  ."
        frase10 = "El valor minimo de 1/f es  236  ."
        frase11 = "El valor máximo de 1/f es  398  ."

        textNomElip.Text = ""
        textAlocal.Text = ""
        textBlocal.Text = ""
        textachatalocal.Text = ""
        textNomElip.Focus()
        ' Selects 1/f mode, where b is computed and its box greyed by opcion1F_CheckedChanged.
        opcion1F.Checked = True
    End Sub
    Private Sub Button_Guardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Guardar.Click
        Dim registpastur1 As regisElipsoide = New regisElipsoide()
        ' Set before any check, so it reads "guardar" even when the save is aborted below.
        vcadena1 = "guardar"

        ' An empty 1/f box is not caught here, but Val gives 0, so it fails the minimum 1/f check
        ' further down.
        If Trim(textNomElip.Text) = "" Or Trim(textAlocal.Text) = "" Or Trim(textBlocal.Text) = "" Then
            MsgBox(frase1, vbExclamation, frase0)
            GoTo salir
        End If

        ' Each out-of-range value is replaced by the nearest limit and the save stops, so the user
        ' sees the corrected value and must press Guardar again. Writing the box also fires its
        ' TextChanged, which recomputes the derived value.
        If Val(textAlocal.Text) < 6375000 Then
            textAlocal.Text = "6375000"
            MsgBox(frase6, vbInformation, frase0)
            GoTo salir
        End If
        If Val(textAlocal.Text) > 6381000 Then
            textAlocal.Text = "6381000"
            MsgBox(frase7, vbInformation, frase0)
            GoTo salir
        End If

        If Val(textBlocal.Text) < 6354000 Then
            textBlocal.Text = "6354000"
            MsgBox(frase8, vbInformation, frase0)
            GoTo salir
        End If
        If Val(textBlocal.Text) > 6359000 Then
            textBlocal.Text = "6359000"
            MsgBox(frase9, vbInformation, frase0)
            GoTo salir
        End If

        ' The 1/f limits apply in both modes. In b mode the box holds the computed value, so an
        ' a/b pair is rejected when its 1/f falls outside 236 to 398.
        If Val(textachatalocal.Text) < 236 Then
            textachatalocal.Text = "236"
            MsgBox(frase10, vbInformation, frase0)
            GoTo salir
        End If

        If Val(textachatalocal.Text) > 398 Then
            textachatalocal.Text = "398"
            MsgBox(frase11, vbInformation, frase0)
            GoTo salir
        End If

        If Val(textAlocal.Text) < 6375000 Or Val(textAlocal.Text) > 6381000 Then
            MsgBox(frase2, vbInformation, frase0)
            GoTo salir
        End If
        If Val(textBlocal.Text) < 6354000 Or Val(textBlocal.Text) > 6359000 Then
            MsgBox(frase3, vbInformation, frase0)
            GoTo salir
        End If
        Dim ssA, ssB As String
        Dim posicionset As Integer = -1
        ssA = ""
        ssB = ""
        ' posicionset stays -1 when the name is not in the table, because the lookup only writes
        ' it on a match.
        rut_localizadatos_elipsoide(Trim(textNomElip.Text), ssA, ssB, posicionset)
        If posicionset <> -1 Then
            MsgBox(frase4, vbInformation, frase0)
            GoTo salir
        End If
        If posicionset = -1 Then
            ' Dir returns an empty string when the file does not exist. The file is then created
            ' with header record 1, whose ecgElipsoide field holds "1" as the number of the last
            ' used record.
            Dim Ax As String = Dir(oProyecto.direccionbase + "\Geoides\Elipsoide2.tab")
            If Ax = "" Then
                ' Len of the structure gives the fixed record length needed for random access; the
                ' same length is used when reopening.
                Dim longitudreg1 As Integer = Len(registpastur1)
                Dim nufich1 As Integer = FreeFile()
                FileOpen(nufich1, oProyecto.direccionbase + "\Geoides\Elipsoide2.tab", OpenMode.Random, OpenAccess.ReadWrite, , longitudreg1)
                registpastur1.ecgElipsoide = "1"
                FilePut(nufich1, registpastur1, 1)
                FileClose(nufich1)
            End If

            Dim longitudreg As Integer = Len(registpastur1)
            Dim nufich As Integer = FreeFile()
            FileOpen(nufich, oProyecto.direccionbase + "\Geoides\Elipsoide2.tab", OpenMode.Random, OpenAccess.ReadWrite, , longitudreg)
            FileGet(nufich, registpastur1, 1)

            ' The header's name field holds the last used record number. The new ellipsoid goes in
            ' the next record and the header is then rewritten. Example: on a fresh file the
            ' header holds "1", so the record goes to 2 and the header becomes " 2". Str adds a
            ' leading space, which Val ignores.
            Dim posicion As Integer = Val(registpastur1.ecgElipsoide)
            If posicionset = -1 Then
                registpastur1.ecgElipsoide = Trim(textNomElip.Text)
                ' Only the name, a and b are stored; 1/f is not written. In 1/f mode the stored b
                ' is the value computed from a and 1/f.
                registpastur1.ecgA = Trim(textAlocal.Text)
                registpastur1.ecgB = Trim(textBlocal.Text)
                posicion = posicion + 1
                FilePut(nufich, registpastur1, posicion)
                registpastur1.ecgElipsoide = Str(posicion)
                FilePut(nufich, registpastur1, 1)
                FileClose(nufich)
            End If
            MsgBox(frase5, vbInformation, frase0)
            Me.Close()
        End If
salir:
    End Sub
    Private Sub Button_Cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancelar.Click
        vcadena1 = "cancelar"
        Me.Close()
    End Sub
    ''' <summary>
    ''' Searches rows 1 to totmattablaelipsoides of the shared table by name; column 1 is the name,
    ''' column 2 is a and column 3 is b, and both sides are trimmed. The first match fills ssA, ssB
    ''' and posicion. When there is no match, posicion is left as the caller passed it.
    ''' </summary>
    Private Sub rut_localizadatos_elipsoide(ByVal elipsoide As String, ByRef ssA As String, ByRef ssB As String, ByRef posicion As Integer)

        ssA = ""
        ssB = ""

        For irut = 1 To totmattablaelipsoides
            If Trim(mattablaelipsoides(irut, 1)) = Trim(elipsoide) Then
                ssA = mattablaelipsoides(irut, 2)
                ssB = mattablaelipsoides(irut, 3)
                posicion = irut
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' b mode: a and b are typed, and 1/f is computed and greyed out.
    ''' </summary>
    Private Sub opcionB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opcionB.CheckedChanged
        If opcionB.Checked = True Then
            textAlocal.Enabled = True
            textAlocal.BackColor = Color.White
            textBlocal.Enabled = True
            textBlocal.BackColor = Color.White
            textachatalocal.Enabled = False
            textachatalocal.BackColor = Color.Silver
        End If
    End Sub
    ''' <summary>
    ''' 1/f mode: a and 1/f are typed, and b is computed and greyed out.
    ''' </summary>
    Private Sub opcion1F_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opcion1F.CheckedChanged
        If opcion1F.Checked = True Then
            textAlocal.Enabled = True
            textAlocal.BackColor = Color.White
            textBlocal.Enabled = False
            textBlocal.BackColor = Color.Silver
            textachatalocal.Enabled = True
            textachatalocal.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' An empty box is left alone, so the missing-data message in Guardar reports it instead.
    ''' </summary>
    Private Sub textAlocal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textAlocal.LostFocus

        If Trim(textAlocal.Text) <> "" And Val(textAlocal.Text) < 6375000 Then
            textAlocal.Text = "6375000"
            MsgBox(frase6, vbInformation, frase0)
        ElseIf Trim(textAlocal.Text) <> "" And Val(textAlocal.Text) > 6381000 Then
            textAlocal.Text = "6381000"
            MsgBox(frase7, vbInformation, frase0)
        End If

    End Sub
    ''' <summary>
    ''' In 1/f mode b = a − a/(1/f). Example: a = 6378137 and 1/f = 298.257223563 give a/(1/f) ≈
    ''' 21384.6858, so b ≈ 6356752.3142. Both zero checks keep the division away from a zero
    ''' divisor.
    ''' </summary>
    Private Sub textAlocal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textAlocal.TextChanged
        Dim Elocal As Double, A, B As String
        If opcion1F.Checked = True Then
            If Val(textAlocal.Text) <> 0 And Val(textachatalocal.Text) <> 0 Then
                A = textAlocal.Text
                B = textachatalocal.Text
                Elocal = Val(A) - (Val(A) / Val(B))
                textBlocal.Text = Format(Elocal, "0.0000")
            End If
        End If
        ' In b mode f = (a − b)/a and its reciprocal is shown. Example: a = 6378137 and b =
        ' 6356752.3142 give f ≈ 0.00335281, shown as 1/f ≈ 298.257.
        If opcionB.Checked = True Then
            If Val(textAlocal.Text) <> 0 And Val(textBlocal.Text) <> 0 Then
                A = textAlocal.Text
                B = textBlocal.Text
                Elocal = (Val(A) - Val(B)) / Val(A)
                textachatalocal.Text = Format(1 / Elocal, "0.000000")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checked only in b mode, because in 1/f mode this box is computed and disabled.
    ''' </summary>
    Private Sub textBlocal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textBlocal.LostFocus
        If opcionB.Checked = True And Trim(textBlocal.Text) <> "" And Val(textBlocal.Text) < 6354000 Then
            textBlocal.Text = "6354000"
            MsgBox(frase8, vbInformation, frase0)
        ElseIf opcionB.Checked = True And Trim(textBlocal.Text) <> "" And Val(textBlocal.Text) > 6359000 Then
            textBlocal.Text = "6359000"
            MsgBox(frase9, vbInformation, frase0)
        End If
    End Sub
    ''' <summary>
    ''' Writing textachatalocal here fires its TextChanged, but that handler acts only in 1/f mode,
    ''' so the two boxes do not update each other in a loop.
    ''' </summary>
    Private Sub textBlocal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles textBlocal.TextChanged

        If opcionB.Checked = True Then
            Dim Elocal As Double, A, B As String
            If Val(textAlocal.Text) <> 0 And Val(textBlocal.Text) <> 0 Then
                A = textAlocal.Text
                B = textBlocal.Text
                Elocal = (Val(A) - Val(B)) / Val(A)
                textachatalocal.Text = Format(1 / Elocal, "0.000000")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Checked only in 1/f mode, because in b mode this box is computed and disabled.
    ''' </summary>
    Private Sub textachatalocal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles textachatalocal.LostFocus
        If opcion1F.Checked = True And Trim(textachatalocal.Text) <> "" And Val(textachatalocal.Text) < 236 Then
            textachatalocal.Text = "236"
            MsgBox(frase10, vbInformation, frase0)
        ElseIf opcion1F.Checked = True And Trim(textachatalocal.Text) <> "" And Val(textachatalocal.Text) > 398 Then
            textachatalocal.Text = "398"
            MsgBox(frase11, vbInformation, frase0)
        End If
    End Sub

    ''' <summary>
    ''' Same formula as textAlocal_TextChanged in 1/f mode. The write to textBlocal fires its
    ''' TextChanged, which does nothing outside b mode.
    ''' </summary>
    Private Sub textachatalocal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles textachatalocal.TextChanged
        If opcion1F.Checked = True Then
            If Val(textAlocal.Text) <> 0 And Val(textachatalocal.Text) <> 0 Then
                Dim Elocal As Double, A, B As String
                A = textAlocal.Text
                B = textachatalocal.Text
                Elocal = Val(A) - (Val(A) / Val(B))
                textBlocal.Text = Format(Elocal, "0.0000")
            End If
        End If
    End Sub
End Class
