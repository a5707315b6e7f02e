' Sets up a form that shows or edits a geodetic setup: ellipsoids, a projection (Transverse
' Mercator, or Lambert with one or two standard parallels), and datum shift parameters with a
' transformation method. On load it fills the selection lists, hides all three projection
' parameter groups and disables saving. It then reads the shared AplicaOrigen flag to choose a
' mode. When AplicaOrigen is True, every parameter box is made read-only and the ellipsoid and
' save controls stay off. Otherwise the projection, zone and datum fields open for input and
' saving is enabled. Both paths end with rut_VisualizarDatos, and Cancel only closes the form.
Partial Public Class FormEditCalGeo
    Inherits System.Windows.Forms.Form


    Private Sub FormEditCalGeo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rut_cargarIdioma()
        ' datosInicialesGuardados is reset to False on every load, so a saved state from an
        ' earlier opening of the form is not carried into this one.
        datosInicialesGuardados = False

        ' sep holds the current culture's decimal separator, for example ',' under a Spanish
        ' culture or '.' under en-US; CChar keeps only its first character.
        sep = CChar(Application.CurrentCulture.NumberFormat.NumberDecimalSeparator)

        rut_llenarlista_elipsoides()

        ' This runs after the ellipsoid list is filled, so when creating a country the list keeps
        ' its entries but no ellipsoid is shown as selected.
        If TipoUso = "creandopais" Then
            comboElipL.Text = ""
        End If


        ComboProyec.BackColor = Color.White
        ' The items are cleared before adding, so each fill leaves exactly three projection
        ' entries instead of appending to old ones.
        ComboProyec.Items.Clear()
        ComboProyec.Items.Add("Transversal Mercator")
        ComboProyec.Items.Add("Lambert (1SP)")
        ComboProyec.Items.Add("Lambert (2SP)")


        comboMetodo.BackColor = Color.White
        comboMetodo.Items.Clear()
        comboMetodo.Items.Add(frase9)
        comboMetodo.Items.Add("Molodensky")
        comboMetodo.Items.Add(frase10)

        ' Save starts disabled, and this method turns it back on only in the editable branch
        ' below.
        Button_Guardar.Enabled = False

        ' All three projection groups start hidden and disabled, and none of them is shown by this
        ' method.
        grupoTransVersa.Enabled = False
        grupoTransVersa.Visible = False
        grupoLambert1.Enabled = False
        grupoLambert1.Visible = False
        grupoLambert2.Enabled = False
        grupoLambert2.Visible = False

        Dim aux As String
        Huso1.Items.Clear()
        For i As Integer = 1 To 60

            ' Str puts a leading space before positive numbers, so Str(7) gives " 7" and Trim
            ' turns it into "7", the form used in the zone list.
            aux = Trim(Str(i))

            Huso1.Items.Add(aux)
        Next i
        Huso1.Text = "1"


        checkUTM.Checked = False
        ' The box is ticked only when the stored value is exactly "si"; any other value, including
        ' an empty one, leaves it unticked.
        If mattabla(posi, 37) = "si" Then checkUTM.Checked = True

        ' In edit mode the lists are rebuilt and the ellipsoid combo becomes a DropDown, which
        ' lets the user type a name that is not in the list as well as pick one.
        If AplicaOrigen = False Then
            ComboProyec.BackColor = Color.White
            ComboProyec.Items.Clear()
            ComboProyec.Items.Add("Transversal Mercator")
            ComboProyec.Items.Add("Lambert (1SP)")
            ComboProyec.Items.Add("Lambert (2SP)")

            comboMetodo.BackColor = Color.White
            comboMetodo.Items.Clear()
            comboMetodo.Items.Add(frase9)
            comboMetodo.Items.Add("Molodensky")
            comboMetodo.Items.Add(frase10)

            comboElipL.DropDownStyle = ComboBoxStyle.DropDown

            rut_llenarlista_elipsoides()
        End If

        ' In read-only mode every parameter box and the UTM, zone and hemisphere controls are
        ' locked before rut_VisualizarDatos fills them, so the shown values cannot be changed.
        If AplicaOrigen Then

            textAglobal.ReadOnly = True
            textBglobal.ReadOnly = True
            textachataglobal.ReadOnly = True

            textAlocal.ReadOnly = True
            textBlocal.ReadOnly = True
            textachatalocal.ReadOnly = True

            checkUTM.Enabled = False
            Huso1.Enabled = False
            Hemi1.Enabled = False

            textZona.ReadOnly = True
            textLadCentral.ReadOnly = True
            textLonCentral.ReadOnly = True
            textFalsoN.ReadOnly = True
            textFalsoE.ReadOnly = True
            textFacEscala.ReadOnly = True

            textZona1sp.ReadOnly = True
            textLadCentral1sp.ReadOnly = True
            textLonCentral1sp.ReadOnly = True
            textFalsoN1sp.ReadOnly = True
            textFalsoE1sp.ReadOnly = True
            textFacEscala1sp.ReadOnly = True

            textZona2sp.ReadOnly = True
            textLadCentral2sp.ReadOnly = True
            textLonCentral2sp.ReadOnly = True
            textFalsoN2sp.ReadOnly = True
            textFalsoE2sp.ReadOnly = True
            textParalelo12sp.ReadOnly = True
            textParalelo22sp.ReadOnly = True

            textDatum.ReadOnly = True

            textXde.ReadOnly = True
            textYde.ReadOnly = True
            textZde.ReadOnly = True
            textRotXde.ReadOnly = True
            textRotYde.ReadOnly = True
            textRotZde.ReadOnly = True
            textSde.ReadOnly = True

            textXa.ReadOnly = True
            textYa.ReadOnly = True
            textZa.ReadOnly = True
            textRotXa.ReadOnly = True
            textRotYa.ReadOnly = True
            textRotZa.ReadOnly = True
            textSa.ReadOnly = True

            rut_VisualizarDatos()

            EditElipsoide.Enabled = False

        Else

            ' The ellipsoid a, b and flattening boxes stay read-only even in edit mode, while
            ' EditElipsoide is enabled below.
            textAglobal.ReadOnly = True
            textBglobal.ReadOnly = True
            textachataglobal.ReadOnly = True

            textAlocal.ReadOnly = True
            textBlocal.ReadOnly = True
            textachatalocal.ReadOnly = True

            checkUTM.Enabled = True
            Huso1.Enabled = True
            Hemi1.Enabled = True

            textZona.ReadOnly = False
            textLadCentral.ReadOnly = False
            textLonCentral.ReadOnly = False
            textFalsoN.ReadOnly = False
            textFalsoE.ReadOnly = False
            textFacEscala.ReadOnly = False

            textZona1sp.ReadOnly = False
            textLadCentral1sp.ReadOnly = False
            textLonCentral1sp.ReadOnly = False
            textFalsoN1sp.ReadOnly = False
            textFalsoE1sp.ReadOnly = False
            textFacEscala1sp.ReadOnly = False

            textZona2sp.ReadOnly = False
            textLadCentral2sp.ReadOnly = False
            textLonCentral2sp.ReadOnly = False
            textFalsoN2sp.ReadOnly = False
            textFalsoE2sp.ReadOnly = False
            textParalelo12sp.ReadOnly = False
            textParalelo22sp.ReadOnly = False

            textDatum.ReadOnly = False

            textXde.ReadOnly = False
            textYde.ReadOnly = False
            textZde.ReadOnly = False
            textRotXde.ReadOnly = False
            textRotYde.ReadOnly = False
            textRotZde.ReadOnly = False
            textSde.ReadOnly = False

            textXa.ReadOnly = False
            textYa.ReadOnly = False
            textZa.ReadOnly = False
            textRotXa.ReadOnly = False
            textRotYa.ReadOnly = False
            textRotZa.ReadOnly = False
            textSa.ReadOnly = False

            rut_VisualizarDatos()

            EditElipsoide.Enabled = True

            Button_Guardar.Enabled = True

        End If

    End Sub

    Private Sub Button_Cancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancelar.Click
        ' Closing here does not call any save routine.
        Me.Close()
    End Sub


End Class
