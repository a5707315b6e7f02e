' Sets this crane configuration form's captions from localized labels, each fetched through
' leeretiqueta by a section and a key. It also stores further localized phrases in the frase
' fields for other code in the class. Calling it again re-applies all of these texts.
Partial Public Class Form_configGrua
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Most keys repeat the control's own name under section "cfgGrua", and the form title uses
    ''' "me". Renaming a control here does not rename its key in the label store.
    ''' </summary>
    Private Sub rut_cargarIdioma()
        Me.Text = leeretiqueta("cfgGrua", "me")
        Me.grupModoTrabajo.Text = leeretiqueta("cfgGrua", "grupModoTrabajo")
        Me.lab1.Text = leeretiqueta("cfgGrua", "lab1")
        Me.grupVisualizaGrua.Text = leeretiqueta("cfgGrua", "grupVisualizaGrua")
        Me.lab2.Text = leeretiqueta("cfgGrua", "lab2")
        Me.lab3.Text = leeretiqueta("cfgGrua", "lab3")
        Me.lab4.Text = leeretiqueta("cfgGrua", "lab4")
        Me.lab5.Text = leeretiqueta("cfgGrua", "lab5")
        Me.lab6.Text = leeretiqueta("cfgGrua", "lab6")
        Me.lab7.Text = leeretiqueta("cfgGrua", "lab7")
        Me.grupDimensionesGrua.Text = leeretiqueta("cfgGrua", "grupDimensionesGrua")
        Me.lab8.Text = leeretiqueta("cfgGrua", "lab8")
        Me.lab9.Text = leeretiqueta("cfgGrua", "lab9")
        Me.lab10.Text = leeretiqueta("cfgGrua", "lab10")
        Me.grupTracking.Text = leeretiqueta("cfgGrua", "grupTracking")
        Me.lab11.Text = leeretiqueta("cfgGrua", "lab11")
        Me.lab12.Text = leeretiqueta("cfgGrua", "lab12")
        Me.lab13.Text = leeretiqueta("cfgGrua", "lab13")
        Me.grupGPS1.Text = leeretiqueta("cfgGrua", "grupGPS1")
        Me.lab14.Text = leeretiqueta("cfgGrua", "lab14")
        Me.lab15.Text = leeretiqueta("cfgGrua", "lab15")
        Me.lab16.Text = leeretiqueta("cfgGrua", "lab16")
        Me.grupGPS2.Text = leeretiqueta("cfgGrua", "grupGPS2")
        Me.lab17.Text = leeretiqueta("cfgGrua", "lab17")
        Me.lab18.Text = leeretiqueta("cfgGrua", "lab18")
        Me.lab19.Text = leeretiqueta("cfgGrua", "lab19")
        Me.grupUbicacionGrua.Text = leeretiqueta("cfgGrua", "grupUbicacionGrua")
        Me.lab20.Text = leeretiqueta("cfgGrua", "lab20")
        Me.lab21.Text = leeretiqueta("cfgGrua", "lab21")
        Me.lab22.Text = leeretiqueta("cfgGrua", "lab22")
        Me.lab23.Text = leeretiqueta("cfgGrua", "lab23")
        Me.lab24.Text = leeretiqueta("cfgGrua", "lab24")
        Me.lab25.Text = leeretiqueta("cfgGrua", "lab25")
        Me.lab26.Text = leeretiqueta("cfgGrua", "lab26")
        ' These two buttons break the name-to-key pattern: their keys are "Asistente" and
        ' "Calcular".
        Me.Button_Asistente.Text = leeretiqueta("cfgGrua", "Asistente")
        Me.Button_CalculaCentro.Text = leeretiqueta("cfgGrua", "Calcular")

        Me.lab27.Text = leeretiqueta("cfgGrua", "lab27")
        Me.lab28.Text = leeretiqueta("cfgGrua", "lab28")

        ' The phrases are only stored here, not shown. Code that reads frase0 through frase11 gets
        ' the text from the latest call, so this method must run before those phrases are used.
        frase0 = leeretiqueta("cfgGrua", "frase0")
        frase1 = leeretiqueta("cfgGrua", "frase1")
        frase2 = leeretiqueta("cfgGrua", "frase2")
        frase3 = leeretiqueta("cfgGrua", "frase3")
        frase4 = leeretiqueta("cfgGrua", "frase4")
        frase5 = leeretiqueta("cfgGrua", "frase5")
        frase6 = leeretiqueta("cfgGrua", "frase6")
        frase7 = leeretiqueta("cfgGrua", "frase7")
        frase8 = leeretiqueta("cfgGrua", "frase8")
        frase9 = leeretiqueta("cfgGrua", "frase9")
        frase10 = leeretiqueta("cfgGrua", "frase10")
        frase11 = leeretiqueta("cfgGrua", "frase11")
        ' Accept and Cancel take their wording from the "cfgGeodesia" section, so they share those
        ' labels instead of having cfgGrua keys.
        Button_Aceptar.Text = leeretiqueta("cfgGeodesia", "Aceptar")
        Button_Cancelar.Text = leeretiqueta("cfgGeodesia", "Cancelar")
    End Sub

End Class
