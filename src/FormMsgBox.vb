''' <summary>
''' Shows a custom message box titled from rotulo with body frase, both read in Load, so they must
''' be set first. Load centres the text, widens the form if needed and spaces one to three buttons;
''' each button writes its code (6, 7 or 8) to respuestaMSG and closes the form.
''' </summary>
Public Class FormMsgBox


    Private Sub Formmsgbox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim pos As Integer
        Dim pos2 As Integer
        Dim tA As Integer
        Dim dim1 As Integer
        Dim dim2 As Integer
        Dim ffin As Integer
        Dim tex As Integer
        ' Reset so that closing the form without pressing a button leaves 0.
        respuestaMSG = 0

        Me.Text = rotulo
        texto.Text = frase
        tex = texto.Width
        ' With a 35-pixel margin on each side, a 200-wide text on a wider form gets Left = (340 -
        ' 200) / 2 = 70; when the sum equals the width, neither branch runs.
        If (35 + tex + 35) < Me.Width Then
            dim2 = 340 - tex
            dim1 = dim2 / 2
            texto.Left = dim1
        End If
        If (35 + tex + 35) > Me.Width Then
            Me.Width = 35 + tex + 35
        End If

        dim1 = Me.Width
        pos = boton1.Width
        tA = 22
        ffin = 0
        ' Only contiguous patterns count: any other mix of blank texts leaves ffin at 0 and the
        ' buttons where the designer placed them.
        If Trim(boton1.Text) <> "" And Trim(boton2.Text) = "" And Trim(boton3.Text) = "" Then ffin = 1
        If Trim(boton1.Text) <> "" And Trim(boton2.Text) <> "" And Trim(boton3.Text) = "" Then ffin = 2
        If Trim(boton1.Text) <> "" And Trim(boton2.Text) <> "" And Trim(boton3.Text) <> "" Then ffin = 3

        If ffin = 1 Then boton1.Left = (dim1 / 2) - (pos / 2)
        If ffin = 2 Then

            boton1.Left = (dim1 / 2) - pos - tA / 2
            boton2.Left = (dim1 / 2) + tA / 2

        End If
        If ffin = 3 Then
            boton2.Left = (dim1 / 2) - (pos / 2)
            boton3.Left = (dim1 / 2) + (pos / 2) + tA
            boton1.Left = (dim1 / 2) - (pos / 2) - tA - pos
        End If
    End Sub

    Private Sub boton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles boton1.Click
        respuestaMSG = 6
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub boton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles boton2.Click
        respuestaMSG = 7
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub boton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles boton3.Click
        respuestaMSG = 8
        Me.Hide()
        Me.Close()
    End Sub

    Private Sub Formmsgbox_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Panel2.Focus()
    End Sub


    Public respuestaMSG As Integer
    Public rotulo As String
    Public frase As String


End Class
