' Partial form class that holds the control fields, drawing state and teardown logic for a
' configuration window. The constructor builds the controls through InitializeComponent, and the
' Dispose override releases the designer's component container before handing off to the base
' form. Other parts of the class share the public Graphics and Bitmap fields, the scale, the
' flags, the string fields and the four increment values.
Imports System.Drawing.Graphics
Imports System.Math
Imports System.Drawing.Drawing2D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_configGrua
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in this partial class bind to these controls with Handles
    ''' clauses; the instances are assigned when the constructor runs InitializeComponent.
    ''' </summary>
    Friend WithEvents comboModalidad As System.Windows.Forms.ComboBox
    Friend WithEvents lab1 As System.Windows.Forms.Label
    Friend WithEvents Button_Cancelar As System.Windows.Forms.Button
    Friend WithEvents Button_Aceptar As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents LabCoordenadas As System.Windows.Forms.Label
    Friend WithEvents lab27 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents lab26 As System.Windows.Forms.Label
    Friend WithEvents lab25 As System.Windows.Forms.Label
    Friend WithEvents lab24 As System.Windows.Forms.Label
    ''' <summary>
    ''' Three X/Y text box pairs, one pair per numbered point.
    ''' </summary>
    Friend WithEvents txtYpunto3 As System.Windows.Forms.TextBox
    Friend WithEvents txtXpunto3 As System.Windows.Forms.TextBox
    Friend WithEvents txtYpunto2 As System.Windows.Forms.TextBox
    Friend WithEvents txtXpunto2 As System.Windows.Forms.TextBox
    Friend WithEvents txtYpunto1 As System.Windows.Forms.TextBox
    Friend WithEvents txtXpunto1 As System.Windows.Forms.TextBox
    Friend WithEvents Button_CalculaCentro As System.Windows.Forms.Button
    Friend WithEvents lab23 As System.Windows.Forms.Label
    Friend WithEvents lab22 As System.Windows.Forms.Label

    ''' <summary>
    ''' These public drawing objects have no initial value, so they stay Nothing until code assigns
    ''' them.
    ''' </summary>
    Public g_grua As Graphics
    Public gmom_grua As Graphics
    Public bmp_grua As Bitmap
    ''' <summary>
    ''' Defaults to 0 until assigned.
    ''' </summary>
    Private escalaGrua As Double
    Private dibujogruaEnabled As Boolean = False ' se activa solo cuando las medidas de la grua están completas
    Private asistente As Boolean = False

    ''' <summary>
    ''' The twelve string fields start as Nothing.
    ''' </summary>
    Private frase0, frase1, frase2, frase3, frase4, frase5, frase6, frase7, frase8, frase9 As String
    Private frase10, frase11 As String

    ' Parámetros para el cálculo de coordenadas
    Private increXdefini, increYdefini, increXantdefini, increYantdefini As Double


    ''********************************************************************************************************
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose call, not on the
            ' finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running this in Finally means the base form is still disposed even if
            ' components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
